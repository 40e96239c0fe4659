''' <summary>
''' Shows a day as a grid of 96 quarter-hour cells whose colour gives a state: 0 gray, 1 green, 2
''' red. Load builds the cells in four rows of six hours, each hour titled over four cells. The
''' conditions array holds each cell's state by index hour × 4 + quarter, which is also the label's
''' Name. set_result only raises a state and may run before Load, since Load paints each new cell
''' from conditions, while a click cycles a cell through all three states. save_grid writes the
''' panel as drawn to an image file.
''' </summary>
Public Class FrmMotionDetect

    Private Sub FrmMotionDetect_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling and hiding keeps this instance, so the grid and its conditions survive
        ' closing and reopening; an application exit or shutdown closes it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Both arrays are indexed hour × 4 + minute \ 15, from 0 to 95; labels stays Nothing until
    ''' Load runs.
    ''' </summary>
    Private labels(24 * 4 - 1) As Label
    Private conditions(24 * 4 - 1) As Integer
    Private titles(23) As Label

    Private Sub FrmMotionDetect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'グリッドの大きさ
        Dim cell_height, cell_gap As Integer
        Dim cell_width As Integer = 10
        Dim X, Y As Integer
        cell_height = 20
        cell_gap = 1
        ' Each pass builds one row for hours i × 6 to i × 6 + 5, 42 pixels below the previous one,
        ' with the titles placed just above the cells.
        For i = 0 To 3
            'Construct Hour Controller
            Y = 42 * i + 26
            For h = 0 To 5
                ' A title spans four cells plus their gaps, so hour h of a row starts at 44h + 6:
                ' for h = 2 that is 94, the same X as its first cell s = 8.
                X = (cell_width + cell_gap) * 4 * h + 6
                titles(h) = New Label
                Me.Panel1.Controls.Add(titles(h))
                Application.DoEvents()
                titles(h).BackColor = System.Drawing.SystemColors.Control
                titles(h).BorderStyle = BorderStyle.FixedSingle
                titles(h).Location = New System.Drawing.Point(X, Y - 16 - 1)
                titles(h).Name = "Titles"
                titles(h).Size = New System.Drawing.Size((cell_width + cell_gap) * 4 - 1, 16)
                titles(h).TabIndex = 1
                titles(h).Text = CStr(i * 6 + h) & ":00"
            Next
            For s = 0 To 23
                'Construct Label
                X = (cell_width + cell_gap) * s + 6
                ' Row i, column s is hour i × 6 + s \ 4, quarter s mod 4, so this equals the index
                ' set_result computes: row 2, s = 6 is 13:30, index 54.
                Dim linerIndex As Integer = i * 24 + s
                labels(linerIndex) = New Label
                Me.Panel1.Controls.Add(labels(linerIndex))
                Application.DoEvents()
                ' Results set before the window was first shown are kept.
                paint_cell(linerIndex)
                labels(linerIndex).BorderStyle = BorderStyle.None
                labels(linerIndex).Location = New System.Drawing.Point(X, Y)
                ' Label_Click reads the index back from Name, so it must stay the plain number.
                labels(linerIndex).Name = CStr(linerIndex)
                labels(linerIndex).Size = New System.Drawing.Size(cell_width, cell_height)
                labels(linerIndex).TabIndex = 1
                AddHandler labels(linerIndex).Click, AddressOf Me.Label_Click
            Next
        Next
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Hide()
    End Sub

    Private _p_form As FrmTop = Nothing
    ''' <summary>
    ''' The owning main window; until it is set, the folder button does nothing.
    ''' </summary>
    Public Property p_form() As FrmTop
        Get
            Return _p_form
        End Get
        Set(ByVal value As FrmTop)
            _p_form = value
        End Set
    End Property

    'フォルダを開く: the folder motion pictures are saved to (the main window's TextBox38)
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If _p_form Is Nothing Then Exit Sub
        Dim folder As String = _p_form.TextBox38.Text
        If IO.Directory.Exists(folder) Then _p_form.shell_open(folder)
    End Sub

    '名前を付けて保存
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim s As New SaveFileDialog()
        s.Filter = "PNG(*.png)|*.png|JPEG(*.jpg)|*.jpg|BMP(*.bmp)|*.bmp"
        s.FileName = "motion_" & Now.ToString("yyyyMMdd") & ".png"
        If s.ShowDialog() = DialogResult.OK Then
            save_grid(s.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Saves the grid (Panel1: hour titles, the 96 cells and the legend in their colours) as a
    ''' picture, in the format the file's extension names (JPEG, BMP), PNG otherwise. The labels
    ''' are drawn one by one, as the panel shows them.
    ''' </summary>
    Public Sub save_grid(ByVal fname As String)
        ' The bitmap matches the panel and each control is drawn at its own Bounds, so the picture
        ' keeps the on-screen layout; later controls in the collection draw over earlier ones.
        Using bmp As New Bitmap(Panel1.Width, Panel1.Height), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Panel1.BackColor)
            For Each c As Control In Panel1.Controls
                If c.Visible Then
                    Using b As New SolidBrush(c.BackColor)
                        g.FillRectangle(b, c.Bounds)
                    End Using
                    g.DrawString(c.Text, c.Font, Brushes.Black, c.Left, c.Top)
                    If TypeOf c Is Label AndAlso CType(c, Label).BorderStyle <> BorderStyle.None Then
                        g.DrawRectangle(Pens.Black, c.Left, c.Top, c.Width - 1, c.Height - 1)
                    End If
                End If
            Next
            Select Case IO.Path.GetExtension(fname).ToLower()
                Case ".jpg", ".jpeg"
                    bmp.Save(fname, Imaging.ImageFormat.Jpeg)
                Case ".bmp"
                    bmp.Save(fname, Imaging.ImageFormat.Bmp)
                Case Else
                    bmp.Save(fname, Imaging.ImageFormat.Png)
            End Select
        End Using
    End Sub
    Private Sub Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim targetLabel As Label
        targetLabel = CType(sender, Label)
        ' Val of the numeric Name set in Load gives back the cell index.
        Dim i As Integer = CInt(Val(targetLabel.Name))
        Dim state As Integer = conditions(i)
        state += 1
        ' Clicks cycle 0 → 1 → 2 → 0, replacing whatever result set_result had recorded.
        If state > 2 Then state = 0
        conditions(i) = state
        paint_cell(i)
        ' Refresh repaints the label at once rather than at the next paint.
        Me.labels(i).Refresh()
    End Sub
    Private Sub paint_cell(ByVal i As Integer)
        Select Case conditions(i)
            Case 0 : Me.labels(i).BackColor = System.Drawing.Color.Gray
            Case 1 : Me.labels(i).BackColor = System.Drawing.Color.Green
            Case 2 : Me.labels(i).BackColor = System.Drawing.Color.Red
        End Select
    End Sub
    ''' <summary>
    ''' Marks the 15-minute cell of dt with result (1 no motion, 2 motion); a cell keeps its
    ''' highest result.
    ''' </summary>
    Public Sub set_result(ByVal dt As DateTime, ByVal result As Integer)
        ' For 13:40 this gives 13 × 4 + 40 \ 15 = 52 + 2 = 54.
        Dim i As Integer = dt.Hour * 4 + dt.Minute \ 15
        ' Only a higher result is stored, so a 2 is never lowered to 1, and a result of 0 or below
        ' changes nothing.
        If result > conditions(i) Then
            conditions(i) = result
            ' Before Load the labels don't exist; the stored state is painted when Load creates
            ' the cell.
            If Not labels(i) Is Nothing Then
                paint_cell(i)
            End If
        End If
    End Sub
End Class
