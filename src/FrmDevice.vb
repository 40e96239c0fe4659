''' <summary>
''' Chooses the camera and its size for TextBox5 and TextBox7 of the main window, which can be
''' filled only here. Devices and sizes come from DirectShowUtility.
''' </summary>
Public Class FrmDevice
    Private _p_form As FrmTop = Nothing
    Public Property p_form() As FrmTop
        Get
            Return _p_form
        End Get
        Set(ByVal value As FrmTop)
            _p_form = value
        End Set
    End Property

    ''' <summary>
    ''' Lists the video input devices. The n-th device of a name that occurs more than once is
    ''' listed as "name#n" (the first keeps the plain name), as check_camera_name reads it. The
    ''' current camera of TextBox5 is selected, else the first device.
    ''' </summary>
    Private Sub FrmDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim name_count As New Dictionary(Of String, Integer)
        Dim n As Integer
        ComboBox1.Items.Clear()
        For Each device_name As String In DirectShowUtility.EnumDevices(DirectShowDefine.GUIDString.FilterCategory.CLSID_VideoInputDeviceCategory)
            n = 1
            If name_count.ContainsKey(device_name) Then
                n = name_count(device_name) + 1
            End If
            name_count(device_name) = n
            If n = 1 Then
                ComboBox1.Items.Add(device_name)
            Else
                ComboBox1.Items.Add(device_name & "#" & n)
            End If
        Next
        If ComboBox1.Items.Count > 0 Then
            ComboBox1.SelectedIndex = Math.Max(0, ComboBox1.Items.IndexOf(_p_form.TextBox5.Text))
        End If
    End Sub

    ''' <summary>
    ''' Lists the sizes ("WIDTHxHEIGHT") of the selected device's capture pin, selecting the one of
    ''' TextBox7 when the device has it.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim pGraph As DirectShowDefine.IGraphBuilder
        Dim pVCap As DirectShowDefine.IBaseFilter
        Dim pVCapPin As DirectShowDefine.IPin
        Dim skp_pos As Integer
        Dim c_name As String
        Dim size_str As String
        ComboBox2.Items.Clear()
        pGraph = DirectShowUtility.CreateNewGraph
        If pGraph Is Nothing Then
            Exit Sub
        End If
        ' The graph only probes the device, so it is released on every way out.
        Try
            c_name = _p_form.check_camera_name(ComboBox1.Text, skp_pos)
            pVCap = DirectShowUtility.AddFilter(pGraph, DirectShowDefine.GUIDString.FilterCategory.CLSID_VideoInputDeviceCategory, c_name, skp_pos, "")
            If pVCap Is Nothing Then
                Exit Sub
            End If
            pVCapPin = DirectShowUtility.FindPin(pVCap, "キャプチャ")
            If pVCapPin Is Nothing Then
                Exit Sub
            End If
            For Each fi As DirectShowUtility.FORMATINFORMATION In DirectShowUtility.EnumFormat(pVCapPin)
                size_str = String.Format("{0}x{1}", fi.Size.Width, fi.Size.Height)
                ' A size offered in several formats is listed once.
                If ComboBox2.Items.Contains(size_str) = False Then
                    ComboBox2.Items.Add(size_str)
                End If
            Next
        Finally
            If Runtime.InteropServices.Marshal.IsComObject(pGraph) Then Runtime.InteropServices.Marshal.ReleaseComObject(pGraph)
        End Try
        If ComboBox2.Items.Count > 0 Then
            ComboBox2.SelectedIndex = Math.Max(0, ComboBox2.Items.IndexOf(_p_form.TextBox7.Text))
        End If
    End Sub

    ''' <summary>
    ''' OK: the chosen device goes to TextBox5 and its size to TextBox7. Nothing changes while
    ''' either list has no selection.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.SelectedIndex < 0 Or ComboBox2.SelectedIndex < 0 Then
            Exit Sub
        End If
        _p_form.TextBox5.Text = ComboBox1.Text
        _p_form.TextBox7.Text = ComboBox2.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
