' Shows the camera's video window beside a processed still in PictureBox2, on which detection
' areas can be moved or resized with the mouse. Mouse points are mapped into capture pixels by
' v2r_point. is_inner_area finds the area under the point and flag_edit_set decides whether it
' lies on an edge, a corner or inside. During a drag, zoom_superviser_area or move_superviser_area
' apply the change since previous_real_point and write the new rectangle into the owning FrmTop's
' numeric controls, not into move_condition itself. Most handlers read p_form without a check, so
' it must be assigned before the form is used.
Imports DirectShowDefine
Imports WebCameraSnap.Module1
Public Class FrmMonitor
    ''' <summary>
    ''' Applied in Load as a percentage: at 100, column 0 and row 0 take the whole table and the
    ''' second column and row get 0.
    ''' </summary>
    Private monitor_ratio As Single = 100

    ''' <summary>
    ''' Set to Me in Load, so Form returns Nothing until the form has loaded; Button2_Click and
    ''' Statistics_close read it.
    ''' </summary>
    Private _form As FrmMonitor
    Public ReadOnly Property Form() As FrmMonitor
        Get
            Return _form
        End Get
    End Property

    ''' <summary>
    ''' Owning form; it supplies the capture size, detection conditions and bitmaps, and holds the
    ''' controls this form mirrors.
    ''' </summary>
    Private _p_form As FrmTop
    Public Property p_form() As FrmTop
        Get
            Return _p_form
        End Get
        Set(ByVal Value As FrmTop)
            _p_form = Value
        End Set
    End Property

    ''' <summary>
    ''' DirectShow graph; it is cast to IVideoWindow and IMediaControl where the video window is
    ''' shown or run.
    ''' </summary>
    Public mGrp As DirectShowDefine.IGraphBuilder
    ''' <summary>
    ''' Sample grabber; here it is only tested for Nothing before a snap.
    ''' </summary>
    Public mSmp As DirectShowDefine.ISampleGrabber

    ''' <summary>
    ''' Refreshes the layout through the parent, then shows the video window if it is hidden and
    ''' polls its state until it is visible.
    ''' </summary>
    Private Sub FrmMonitor_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Call disp_view()

        If mGrp Is Nothing = False Then
            Dim ret As Integer
            Dim state As OABool
            Dim VidWin As IVideoWindow = TryCast(mGrp, IVideoWindow)

            ret = VidWin.get_WindowState(state)

            If state = OABool.OAFALSE Then
                '1: Show the Video window
                ret = VidWin.put_WindowState(WindowStateValue.Normal)
                ' A zero HRESULT means the call succeeded.
                If ret = 0 Then
                    ' Ten polls 100 ms apart wait at most about one second, and the UI thread is
                    ' blocked meanwhile.
                    Dim count As Integer = 10
                    While count > 0
                        ret = VidWin.get_WindowState(state)
                        If state <> OABool.OAFALSE Then
                            Exit While
                        End If
                        count = count - 1
                        System.Threading.Thread.Sleep(100)
                    End While
                Else
                    ' The failed HRESULT is appended to the message so the code can be read from
                    ' it.
                    System.Windows.Forms.MessageBox.Show("FrmPic_Activated,設定に失敗しました,put_WindowState:" & ret)
                End If
            End If
        End If
    End Sub

    Private Sub FrmMonitor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling the close keeps the form and its controls for reuse; it is only hidden, and
        ' the parent's CheckBox11 is flipped to match. An application exit or shutdown closes it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            _p_form.CheckBox11.Checked = Not _p_form.CheckBox11.Checked
            Me.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Layout is computed by the parent; while p_form is still Nothing, early resize and activate
    ''' events do nothing.
    ''' </summary>
    Public Sub disp_view()
        If _p_form Is Nothing Then
        Else
            _p_form.ViewSizeChange()
        End If
    End Sub

    Private Sub PictureBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Resize
        Call disp_view()
    End Sub

    ''' <summary>
    ''' Puts the video window in full-screen mode and runs the graph, using the same graph object as
    ''' IVideoWindow and as IMediaControl.
    ''' </summary>
    Private Sub fullscreen()
        If mGrp Is Nothing = False Then

            Dim VidWin As IVideoWindow
            Dim control As IMediaControl

            VidWin = TryCast(mGrp, IVideoWindow)
            VidWin.put_FullScreenMode(OABool.OATRUE)

            control = mGrp
            Call control.Run()

        End If
    End Sub

    ''' <summary>
    ''' A snap is taken only when both the graph and the sample grabber exist; the arguments go to
    ''' the parent's Snap unchanged.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If mGrp Is Nothing Then
        Else
            If mSmp Is Nothing Then
            Else
                _p_form.Snap("", "", False)
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        _p_form.set_monitor_flag(False)
    End Sub

    ''' <summary>
    ''' Toggles the statistics window. When it becomes visible it is placed level with this form's
    ''' top and against its right edge.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        _p_form.frmStat.show_change(Me.Button2)
        If _p_form.frmStat.is_visible() Then
            _p_form.frmStat._form.Top = Me._form.Top
            _p_form.frmStat._form.Left = Me._form.Right
            ' The close hook is added when the window is shown and removed when it is hidden, so
            ' repeated toggles never stack handlers.
            AddHandler _p_form.frmStat.FormClosing, AddressOf Statistics_close
        Else
            RemoveHandler _p_form.frmStat.FormClosing, AddressOf Statistics_close
        End If
    End Sub

    ''' <summary>
    ''' Unhooks itself first, so one close resets Button2 through show_change only once.
    ''' </summary>
    Private Sub Statistics_close(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        RemoveHandler _p_form.frmStat.FormClosing, AddressOf Statistics_close
        _p_form.frmStat.show_change(Me._form.Button2)
    End Sub

    ''' <summary>
    ''' Draws the parent's detect_bmp scaled to fit with its aspect kept and centred. Example: box
    ''' 200x100, bitmap 640x480: ratio = min(0.3125, 0.2083) = 0.2083, size about 133x100, drawn at
    ''' x about 33, y 0.
    ''' </summary>
    Private Sub PictureBox5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox5.Paint
        Dim g As Graphics = e.Graphics

        If _p_form.detect_bmp Is Nothing Then
            Return
        End If

        Dim outRect As New Rectangle(0, 0, PictureBox5.Width, PictureBox5.Height)
        Dim originalSize As New SizeF(_p_form.detect_bmp.Width, _p_form.detect_bmp.Height)
        Dim ratio As Single = Math.Min(outRect.Width / originalSize.Width, _
            outRect.Height / originalSize.Height)
        originalSize.Width = originalSize.Width * ratio
        originalSize.Height = originalSize.Height * ratio
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.DrawImage(_p_form.detect_bmp, _
            outRect.X + (outRect.Width - originalSize.Width) / 2, _
            outRect.Y + (outRect.Height - originalSize.Height) / 2, _
            originalSize.Width, originalSize.Height)
    End Sub

    Private Sub FrmMonitor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must come first, because other members read _form for positioning.
        _form = Me

        TableLayoutPanel1.ColumnStyles(0) = New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, monitor_ratio)
        TableLayoutPanel1.ColumnStyles(1) = New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100 - monitor_ratio)
        TableLayoutPanel1.RowStyles(0) = New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, monitor_ratio)
        TableLayoutPanel1.RowStyles(1) = New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100 - monitor_ratio)

    End Sub

    ''' <summary>
    ''' Lays out the two columns for a new processed frame. Without a bitmap, only the live view may
    ''' show, and PictureBox2's image is released. With one, the split is 50/50 when CheckBox100
    ''' shows the live view and 0/100 when it does not.
    ''' </summary>
    Public Sub disp_view(ByVal bmp As Bitmap)
        Dim left_fg As Boolean = _p_form.CheckBox100.Checked
        If bmp Is Nothing Then
            TableLayoutPanel1.ColumnStyles(0) = New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100)
            TableLayoutPanel1.ColumnStyles(1) = New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0)
            PictureBox1.Visible = left_fg
            PictureBox2.Visible = False

            If PictureBox2.Image Is Nothing Then
            Else
                PictureBox2.Image.Dispose()
                PictureBox2.Image = Nothing
            End If
        Else
            Dim left_width As Single
            Dim right_width As Single
            If left_fg = True Then
                left_width = 50
                right_width = 50
            Else
                left_width = 0
                right_width = 100
            End If
            TableLayoutPanel1.ColumnStyles(0) = New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, left_width)
            TableLayoutPanel1.ColumnStyles(1) = New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, right_width)
            PictureBox1.Visible = left_fg
            PictureBox2.Visible = True
            ' The detection areas are drawn over the view while 領域表示 (CheckBox88) is on.
            If _p_form.CheckBox88.Checked Then
                ' The overlay is applied to bmp before it is shown, so the areas appear in the
                ' displayed image.
                _p_form.draw_superviser_area(bmp)
            End If

            ' The old image is kept until the new one is in place, so the box never paints a
            ' disposed image. PictureBox2 then owns bmp, and the next call disposes it, so callers
            ' must not reuse it.
            Dim old_img As Image = PictureBox2.Image
            PictureBox2.Image = bmp

            If old_img Is Nothing = False Then
                old_img.Dispose()
                old_img = Nothing
            End If
        End If
    End Sub

#Region "マウス操作"
    Private Sub dsp_super_mouse(ByVal msg As String)
    End Sub


    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Call dsp_super_mouse("Click")
    End Sub

    Private Sub PictureBox2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseClick
        Call dsp_super_mouse("MouseClick")
    End Sub

    Private Sub PictureBox2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDoubleClick
        Call dsp_super_mouse("MouseDoubleClick")
    End Sub

    ''' <summary>
    ''' Starts a drag only when the press lands in an area. The edit mode is the one flag_edit_set
    ''' stored on the last move, so it matches the cursor shown at press time.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        Dim pt As Point = v2r_point(e.Location.X, e.Location.Y)
        Dim layer_no As Integer = is_inner_area(pt.X, pt.Y)
        If layer_no >= 0 Then
            ' Also checks the parent's CheckBox92, which layer_edit then uses to keep the resize
            ' edge during the drag.
            flag_drag = True
            Me.layer_no = layer_no
            Call set_new_layer_index(_p_form.move_condition, layer_no)
        End If
        Call dsp_super_mouse("MouseDown")
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        Call dsp_super_mouse("MouseEnter")
    End Sub

    Private Sub PictureBox2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseHover
        Call dsp_super_mouse("MouseHover")
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        ' Leaving the box ends any drag, so a release outside it cannot leave dragging on.
        flag_drag = False
        Call dsp_super_mouse("MouseLeave")
    End Sub

    ''' <summary>
    ''' Returns the move_condition index of the first area in layer_order that contains the
    ''' capture-pixel point, or -1 for no hit or no conditions. Rectangle.Contains excludes the
    ''' right and bottom edges.
    ''' </summary>
    Private Function is_inner_area(ByVal real_x As Integer, ByVal real_y As Integer) As Integer
        Dim result As Integer = -1
        Dim rect As Rectangle
        Dim condition() As DetectCondition = _p_form.move_condition
        If condition Is Nothing Then Return result

        Dim i As Integer
        ' Sorts the indices by layer_index, so the area with the lowest layer_index is tested
        ' first and wins where areas overlap.
        Dim temp_order() As Integer = layer_order(condition)
        For n As Integer = 0 To temp_order.GetUpperBound(0)
            i = temp_order(n)
            rect = condition_area(condition(i), _p_form.compose_capture_width, _p_form.compose_capture_height)
            If rect.Contains(real_x, real_y) = True Then
                result = i
                Exit For
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' The drag state is mirrored into the parent's CheckBox92, and layer_edit reads it back from
    ''' there.
    ''' </summary>
    Public Property flag_drag() As Boolean
        Set(ByVal value As Boolean)
            _flag_drag = value
            _p_form.CheckBox92.Checked = value
        End Set
        Get
            Return _flag_drag
        End Get
    End Property
    Private _flag_drag As Boolean
    ''' <summary>
    ''' Holds the edit mode found by flag_edit_set and copies it to the parent's TextBox44, which
    ''' zoom and move read.
    ''' </summary>
    Public Property layer_edit() As Integer
        Set(ByVal value As Integer)
            _layer_edit = value
            ' While dragging, only edge or corner modes reach TextBox44. A resize begun on an edge
            ' therefore keeps resizing, and move_superviser_area keeps refusing, even if the
            ' pointer passes inside the area.
            If _p_form.CheckBox92.Checked = True Then
                If value > 0 Then _p_form.TextBox44.Text = value
            Else
                _p_form.TextBox44.Text = value
            End If
        End Set
        Get
            Return _layer_edit
        End Get
    End Property
    ''' <summary>
    ''' Pushes the index to the parent's TextBox43 and ComboBox6. SelectedIndex throws for values
    ''' other than -1 or a valid item index.
    ''' </summary>
    Public Property layer_no() As Integer
        Set(ByVal value As Integer)
            _layer_no = value
            _p_form.TextBox43.Text = value
            _p_form.ComboBox6.SelectedIndex = value
        End Set
        Get
            Return _layer_no
        End Get
    End Property
    Private _layer_no As Integer
    Private _layer_edit As Integer
    ''' <summary>
    ''' Last mouse position in capture pixels; each drag step uses only the change since it.
    ''' </summary>
    Private previous_real_point As Point

    ''' <summary>
    ''' Tells where the point (capture pixels) lies in area layer_no: on an edge band 4 view pixels
    ''' wide, 1 top, 2 right, 3 bottom, 4 left, or a corner, 5 top right, 6 bottom right, 7 bottom
    ''' left, 8 top left; 0 further inside. The result is also set to layer_edit.
    ''' </summary>
    Private Function flag_edit_set(ByVal layer_no As Integer, ByVal x As Integer, ByVal y As Integer) As Integer
        Dim rect As Rectangle = condition_area(_p_form.move_condition(layer_no), _p_form.compose_capture_width, _p_form.compose_capture_height)
        ' The view is fitted into PictureBox2, so one view pixel is this many capture pixels.
        Dim scale As Single = Math.Max(_p_form.compose_capture_width / PictureBox2.ClientSize.Width, _p_form.compose_capture_height / PictureBox2.ClientSize.Height)
        ' Example: capture 1280x720 in a 640x480 box: scale = max(2, 1.5) = 2, so the band is 8
        ' capture pixels. The band never falls below 1.
        Dim band As Integer = Math.Max(1, CInt(4 * scale))
        Dim top As Boolean = (y - rect.Top < band)
        Dim bottom As Boolean = (rect.Bottom - 1 - y < band)
        Dim left As Boolean = (x - rect.Left < band)
        Dim right As Boolean = (rect.Right - 1 - x < band)
        Dim mode As Integer = 0
        ' Corners are tested before plain edges, so a point near two edges gets the corner mode.
        ' In an area narrower than two bands, top beats bottom and right beats left.
        If top And right Then
            mode = 5
        ElseIf bottom And right Then
            mode = 6
        ElseIf bottom And left Then
            mode = 7
        ElseIf top And left Then
            mode = 8
        ElseIf top Then
            mode = 1
        ElseIf right Then
            mode = 2
        ElseIf bottom Then
            mode = 3
        ElseIf left Then
            mode = 4
        End If
        layer_edit = mode
        Return mode
    End Function

    ''' <summary>
    ''' Resizes the selected area by the mouse change, on the edge or corner numbered 1 to 8 in
    ''' TextBox44. Example: X 100, Width 200, left edge, diff_x -30 gives X 70 and Width 230, with
    ''' the right edge still at 300.
    ''' </summary>
    Public Sub zoom_superviser_area(ByVal real_x As Integer, ByVal real_y As Integer)
        Dim diff_x As Integer
        Dim diff_y As Integer
        Dim detect_area As Rectangle
        Dim target As Integer

        ' A negative mode stops here. Mode 0 matches no case and writes back the unchanged
        ' rectangle.
        If CInt(_p_form.TextBox44.Text) < 0 Then Return

        diff_x = real_x - previous_real_point.X
        diff_y = real_y - previous_real_point.Y

        detect_area = condition_area(_p_form.move_condition(Me.layer_no), _p_form.compose_capture_width, _p_form.compose_capture_height)
        target = CInt(_p_form.TextBox44.Text)
        ' A step is applied only if the size stays positive and the area stays inside the capture
        ' frame. For corners, both axes must pass or the whole step is dropped; nothing is
        ' clamped, unlike moving.
        Select Case target
            Case 1 '上
                If detect_area.Height - diff_y > 0 And detect_area.Y + diff_y >= 0 Then
                    detect_area.Y = detect_area.Y + diff_y : detect_area.Height = detect_area.Height - diff_y
                End If
            Case 2 '右
                If detect_area.Width + diff_x > 0 And detect_area.X + detect_area.Width + diff_x <= _p_form.compose_capture_width Then
                    detect_area.Width = detect_area.Width + diff_x
                End If
            Case 3 '下
                If detect_area.Height + diff_y > 0 And detect_area.Y + detect_area.Height + diff_y <= _p_form.compose_capture_height Then
                    detect_area.Height = detect_area.Height + diff_y
                End If
            Case 4 '左
                If detect_area.Width - diff_x > 0 And detect_area.X + diff_x >= 0 Then
                    detect_area.X = detect_area.X + diff_x : detect_area.Width = detect_area.Width - diff_x
                End If
            Case 5 '右上
                If detect_area.Width + diff_x > 0 And detect_area.X + detect_area.Width + diff_x <= _p_form.compose_capture_width Then
                    If detect_area.Height - diff_y > 0 And detect_area.Y + diff_y >= 0 Then
                        detect_area.Width = detect_area.Width + diff_x
                        detect_area.Y = detect_area.Y + diff_y : detect_area.Height = detect_area.Height - diff_y
                    End If
                End If
            Case 6 '右下
                If detect_area.Width + diff_x > 0 And detect_area.X + detect_area.Width + diff_x <= _p_form.compose_capture_width Then
                    If detect_area.Height + diff_y > 0 And detect_area.Y + detect_area.Height + diff_y <= _p_form.compose_capture_height Then
                        detect_area.Width = detect_area.Width + diff_x
                        detect_area.Height = detect_area.Height + diff_y
                    End If
                End If
            Case 7 '左下 
                If detect_area.Width - diff_x > 0 And detect_area.X + diff_x >= 0 Then
                    If detect_area.Height + diff_y > 0 And detect_area.Y + detect_area.Height + diff_y <= _p_form.compose_capture_height Then
                        detect_area.X = detect_area.X + diff_x : detect_area.Width = detect_area.Width - diff_x
                        detect_area.Height = detect_area.Height + diff_y
                    End If
                End If
            Case 8 '左上
                If detect_area.Width - diff_x > 0 And detect_area.X + diff_x >= 0 Then
                    If detect_area.Height - diff_y > 0 And detect_area.Y + diff_y >= 0 Then
                        detect_area.X = detect_area.X + diff_x : detect_area.Width = detect_area.Width - diff_x
                        detect_area.Y = detect_area.Y + diff_y : detect_area.Height = detect_area.Height - diff_y
                    End If
                End If
        End Select
        ' Results go to the parent's controls, after setting ComboBox3 to its first item. Each
        ' value must lie within that control's Minimum and Maximum, or the assignment throws.
        With _p_form
            .ComboBox3.SelectedIndex = 0
            .NumericUpDown6.Value = detect_area.X
            .NumericUpDown11.Value = detect_area.Y
            .NumericUpDown10.Value = detect_area.Width
            .NumericUpDown9.Value = detect_area.Height
        End With
    End Sub
    ''' <summary>
    ''' Shifts the selected area by the mouse change, clamped so it stays inside the capture frame.
    ''' This happens only when an area is selected and TextBox44 names no resize. Example: width
    ''' 640, X 600, Width 30, diff_x 20: the right edge would reach 649, so diff_x becomes 10 and X
    ''' becomes 610.
    ''' </summary>
    Public Sub move_superviser_area(ByVal real_x As Integer, ByVal real_y As Integer)

        Dim diff_x As Integer
        Dim diff_y As Integer
        Dim detect_area As Rectangle

        If Me.layer_no < 0 Then Return
        If CInt(_p_form.TextBox44.Text) > 0 Then Return

        diff_x = real_x - previous_real_point.X
        diff_y = real_y - previous_real_point.Y

        detect_area = condition_area(_p_form.move_condition(Me.layer_no), _p_form.compose_capture_width, _p_form.compose_capture_height)
        If detect_area.X + diff_x < 0 Then
            diff_x = -detect_area.X
        ElseIf detect_area.X + diff_x + detect_area.Width - 1 > _p_form.compose_capture_width - 1 Then
            diff_x = _p_form.compose_capture_width - detect_area.Width - detect_area.X
        End If
        If detect_area.Y + diff_y < 0 Then
            diff_y = -detect_area.Y
        ElseIf detect_area.Y + diff_y + detect_area.Height - 1 > _p_form.compose_capture_height - 1 Then
            diff_y = _p_form.compose_capture_height - detect_area.Height - detect_area.Y
        End If
        detect_area.X = detect_area.X + diff_x : detect_area.Y = detect_area.Y + diff_y
        With _p_form
            .ComboBox3.SelectedIndex = 0
            .NumericUpDown6.Value = detect_area.X
            .NumericUpDown11.Value = detect_area.Y
        End With
    End Sub
    ''' <summary>
    ''' Only works while the area overlay (CheckBox88) is on. Each move applies any drag step,
    ''' records the point, then hit-tests again to choose the cursor and edit mode for the next
    ''' event.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        If _p_form.CheckBox88.Checked = False Then
            PictureBox2.Cursor = Cursors.Default
            Return
        End If
        Dim new_cursor As System.Windows.Forms.Cursor
        Dim layer_no As Integer
        Dim mode As Integer
        Dim pt As Point = v2r_point(e.Location.X, e.Location.Y)

        If flag_drag Then
            If layer_edit > 0 Then
                zoom_superviser_area(pt.X, pt.Y)
            Else
                move_superviser_area(pt.X, pt.Y)
            End If
        End If
        ' Updated after the drag step so each delta covers exactly one move event.
        previous_real_point = pt

        layer_no = is_inner_area(pt.X, pt.Y)
        new_cursor = Cursors.Default
        If layer_no >= 0 Then
            ' flag_edit_set also stores the mode in layer_edit, which decides resize or move on
            ' the next move.
            mode = flag_edit_set(layer_no, pt.X, pt.Y)
            If mode > 0 Then
                Select Case mode
                    Case 1
                        new_cursor = Cursors.SizeNS '上辺
                    Case 2
                        new_cursor = Cursors.SizeWE '右辺
                    Case 3
                        new_cursor = Cursors.SizeNS '下辺
                    Case 4
                        new_cursor = Cursors.SizeWE '左辺
                    Case 5
                        new_cursor = Cursors.SizeNESW '右上
                    Case 6
                        new_cursor = Cursors.SizeNWSE '右下
                    Case 7
                        new_cursor = Cursors.SizeNESW '左下
                    Case 8
                        new_cursor = Cursors.SizeNWSE '左上
                End Select
            Else
                ' Inside an area but away from its edges, the cursor shows that a drag moves the
                ' whole area.
                new_cursor = Cursors.SizeAll
            End If

        Else
            dsp_super_mouse("")
        End If
        PictureBox2.Cursor = new_cursor
    End Sub

    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        flag_drag = False
        Call dsp_super_mouse("MouseUp")
    End Sub

    Private Sub PictureBox2_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseWheel
        Call dsp_super_mouse("MouseWheel")
    End Sub

    ''' <summary>
    ''' Maps a PictureBox2 client point to capture pixels, assuming the image is fitted and centred.
    ''' Example: capture 640x480, box 400x400: view height 300, margin 50, so y 250 becomes 200 and
    ''' real_y = 479*200/299, about 320.
    ''' </summary>
    Public Function v2r_point(ByVal x As Integer, ByVal y As Integer) As Point
        Dim real_x As Integer
        Dim real_y As Integer

        Dim real_width As Integer = _p_form.compose_capture_width
        Dim real_height As Integer = _p_form.compose_capture_height
        Dim view_width As Integer = PictureBox2.ClientSize.Width
        Dim view_height As Integer = view_width * real_height / real_width
        ' When the fitted image is shorter than the box, bands lie above and below, so only y is
        ' shifted. When it would be taller, it is fitted to the height instead and x is shifted by
        ' the side margin.
        If view_height < PictureBox2.ClientSize.Height Then
            Dim vacancy As Integer = (PictureBox2.ClientSize.Height - view_height) \ 2
            y = y - vacancy
        ElseIf view_height > PictureBox2.ClientSize.Height Then
            view_height = PictureBox2.ClientSize.Height
            view_width = view_height * real_width / real_height
            Dim vacancy As Integer = (PictureBox2.ClientSize.Width - view_width) \ 2
            x = x - vacancy
        End If
        ' Scales so that 0 maps to 0 and the last view pixel maps to the last capture pixel.
        real_x = (real_width - 1) * (x / (view_width - 1))
        real_y = (real_height - 1) * (y / (view_height - 1))
        ' Points up to two pixels outside the image snap to its border. Points further out stay
        ' out of range, so is_inner_area finds no area for them.
        If -2 <= real_x And (real_x < 0) Then real_x = 0
        If (real_width - 1 < real_x) And (real_x <= real_width - 1 + 2) Then real_x = real_width - 1
        If -2 <= real_y And (real_y < 0) Then real_y = 0
        If (real_height - 1 < real_y) And (real_y <= real_height - 1 + 2) Then real_y = real_height - 1

        Return New Point(real_x, real_y)
    End Function

#End Region

    ''' <summary>
    ''' Copies the processed image to the clipboard, or the raw frame when none is shown. If
    ''' send_clipboard fails, its error text is displayed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dto As New DataObject
        Dim img As Image = Nothing
        If PictureBox2.Image Is Nothing Then
            img = raw_current_frame.bmp
        Else
            img = PictureBox2.Image
        End If

        If img Is Nothing Then Exit Sub
        dto.SetData(img)
        Dim result As Boolean
        Dim err_msg As String = ""
        result = send_clipboard(dto, err_msg, True)

        If result = False Then
            MessageBox.Show("クリップボードへ転送失敗しました" & vbCrLf & err_msg, Module1.ApplicationName)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors this control's state onto the parent's control of the same name; the comparison
    ''' skips the write when both already agree.
    ''' </summary>
    Private Sub CheckBox100_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox100.CheckedChanged
        If p_form.CheckBox100.Checked <> CheckBox100.Checked Then
            p_form.CheckBox100.Checked = CheckBox100.Checked
        End If
    End Sub

    ''' <summary>
    ''' Each radio button raises CheckedChanged both when it is checked and when it is cleared, so
    ''' the parent's group follows both changes.
    ''' </summary>
    Private Sub RadioButton31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton31.CheckedChanged
        If p_form.RadioButton31.Checked <> RadioButton31.Checked Then
            p_form.RadioButton31.Checked = RadioButton31.Checked
        End If
    End Sub

    Private Sub RadioButton32_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton32.CheckedChanged
        If p_form.RadioButton32.Checked <> RadioButton32.Checked Then
            p_form.RadioButton32.Checked = RadioButton32.Checked
        End If
    End Sub

    Private Sub RadioButton33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton33.CheckedChanged
        If p_form.RadioButton33.Checked <> RadioButton33.Checked Then
            p_form.RadioButton33.Checked = RadioButton33.Checked
        End If
    End Sub
End Class
