' Edits the detection areas kept in move_condition and their thresholds, draws the threshold bars
' and the area overlay, and runs a few image-processing test buttons. ComboBox6 numbers the areas
' 0..n-1, and its handler copies the selected entry into the position, size and threshold
' controls. ComboBox3 switches those controls between pixels and percent. Button79 and Button80
' grow or shrink the array while keeping the combo items in step with it. Positions and sizes are
' stored in hundredths of a percent (0..10000) and turned into pixels through
' compose_capture_width and compose_capture_height. flag_change_panel decides whether a change
' marks the settings for saving and whether a selection is passed to set_new_layer_index.
Option Strict On
Imports System.IO
Imports System.Diagnostics

Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

    Private n() As Byte

    ''' <summary>
    ''' Draws bar no (1 or 2) and fills its two labels. The green part runs up to the smaller of the
    ''' value position and the threshold position, a black line marks the threshold, and red fills
    ''' from just past the line to the value position when the value passes the threshold.
    ''' </summary>
    Public Sub draw_threshold_bar(ByVal no As Integer, ByVal value As Integer, ByVal total As Integer, ByVal threshold As Decimal)
        Dim image As Bitmap = Nothing
        Dim g As Graphics
        Dim height As Integer
        Dim check_box As CheckBox
        Dim label_upper As Label
        Dim label_lower As Label
        Dim draw_width As Integer

        Dim area_width As Integer
        Dim draw_width_base As Integer
        Dim area_width_over As Integer
        Dim area_width_under As Integer


        Dim picture_box As PictureBox
        If no = 1 Then
            picture_box = PictureBox1
            check_box = CheckBox107
            label_upper = Label99
            label_lower = Label203
        Else
            picture_box = PictureBox2
            check_box = CheckBox108
            label_upper = Label196
            label_lower = Label204
        End If
        draw_width = picture_box.Size.Width
        height = picture_box.Size.Height
        ' The bitmap is created on the first call and then reused and redrawn in place on each
        ' later call.
        If picture_box.Image IsNot Nothing Then
            image = CType(picture_box.Image, Bitmap)
        Else
            image = New Bitmap(draw_width, height)
            picture_box.Image = image
        End If
        g = Graphics.FromImage(image)
        g.Clear(Color.Gray)
        draw_width_base = 0
        area_width = 0
        area_width_over = 0
        If total <> 0 Then
            ' The value's position in pixels. For example, width 200, value 30 and total 100 give
            ' 60. It stays 0 when total is 0, so an empty total draws no red.
            area_width_over = CInt(draw_width * value / total)
        End If

        ' The threshold is a percentage of the bar, so 10 on a 200-pixel bar puts the line at x =
        ' 20.
        area_width_under = CInt(draw_width * threshold / 100)
        If area_width_over < area_width_under Then
            draw_width_base = area_width_over
            area_width = 0
        Else
            draw_width_base = area_width_under
            ' The minus 1 leaves room for the line, so the red ends at area_width_over. In the
            ' example above, area_width = 60 - 20 - 1 = 39, which is red from x = 21 through 59.
            ' If the value is 5, its position is 10, below 20, so green covers 0..9 with no red.
            area_width = area_width_over - draw_width_base - 1
        End If
        '閾値
        If draw_width_base > 0 Then
            g.FillRectangle(Brushes.Green, New Rectangle(0, 0, draw_width_base, height))
        End If
        g.DrawLine(Pens.Black, area_width_under, 0, area_width_under, height - 1)

        If area_width > 0 Then
            g.FillRectangle(Brushes.Red, New Rectangle(area_width_under + 1, 0, area_width, height))
        End If
        g.Dispose()
        g = Nothing
        ' The box is repainted at once from the bitmap that was drawn into.
        picture_box.Refresh()

        '数字表示
        If check_box.Checked Then
            ' In count mode the upper label shows value/total and the lower label shows the
            ' threshold as a count, total * threshold / 100 rounded. For example, 100 and 10 give
            ' 10.
            label_upper.Text = String.Format("{0}/{1}", value, total)
            label_lower.Text = CStr(CInt(total * threshold / 100))
        Else
            If total <> 0 Then
                ' In percent mode the upper label shows two decimals, for example 30 of 100 as
                ' "30.00%". A zero total shows "--%" instead of a division by zero, and the lower
                ' label gets fixed text.
                label_upper.Text = String.Format("{0}%", (value / total * 100).ToString("0.00"))
            Else
                label_upper.Text = "--%"
            End If
            label_lower.Text = "閾値数"

        End If
        label_upper.Refresh()
        label_lower.Refresh()
    End Sub
    ''' <summary>
    ''' Runs while area display is on (see CheckBox88) and stops itself for good once the camera is
    ''' running.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As Object,
ByVal e As System.EventArgs) Handles Timer5.Tick
        test_superviser_monitor()
        If CameraRunning Then
            Timer5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' While the camera is off, shows an empty frame of the capture size on the monitor's right
    ''' view, where disp_view draws the detection areas, so that they can be placed with the mouse.
    ''' </summary>
    Private Sub test_superviser_monitor()
        If CameraRunning Then
            Exit Sub
        End If
        ' There is nothing to show until the area list exists and the capture size is at least 2
        ' by 2.
        If move_condition Is Nothing Or compose_capture_width < 2 Or compose_capture_height < 2 Then
            Exit Sub
        End If
        Dim bmp As New Bitmap(compose_capture_width, compose_capture_height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.DimGray)
        g.Dispose()
        frmMon.disp_view(bmp)
    End Sub

    ''' <summary>
    ''' Draws every detection area on bmp, filled at NumericUpDown36 percent opacity: enabled areas
    ''' red, disabled ones grey, the area selected in ComboBox6 outlined in yellow. Areas are drawn
    ''' from the highest layer_index down, so the front area (the one the mouse picks) is on top.
    ''' </summary>
    Public Sub draw_superviser_area(ByVal bmp As Bitmap)
        Dim order() As Integer = layer_order(move_condition)
        Dim i As Integer
        ' Percent to an alpha of 0..255. For example, 40 gives 102.
        Dim alpha As Integer = CInt(NumericUpDown36.Value * 255 / 100)
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' The label height is a thirtieth of the image height, never below 8 px. A 480-pixel image
        ' gives 16 px, and a 180-pixel image gives 6, raised to 8.
        Dim fnt As New Font(Me.Font.FontFamily, CSng(Math.Max(8, bmp.Height \ 30)), GraphicsUnit.Pixel)
        Dim n As Integer
        For n = order.GetUpperBound(0) To 0 Step -1
            i = order(n)
            Dim rect As Rectangle = condition_area(move_condition(i), bmp.Width, bmp.Height)
            Dim c As Color = Color.Gray
            If move_condition(i).enabled_flag Then
                c = Color.Red
            End If
            Using br As New SolidBrush(Color.FromArgb(alpha, c))
                g.FillRectangle(br, rect)
            End Using
            Dim pen_color As Color = c
            If i = ComboBox6.SelectedIndex Then
                pen_color = Color.Yellow
            End If
            Using pn As New Pen(pen_color, 2)
                ' The 2-pixel outline is inset by one pixel so it stays within the filled
                ' rectangle.
                g.DrawRectangle(pn, rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2)
            End Using
            ' Each area is labelled "index:name" just inside its top-left corner, for example "2:"
            ' followed by the name of area 2.
            g.DrawString(CStr(i) & ":" & move_condition(i).name, fnt, Brushes.White, rect.X + 3, rect.Y + 3)
        Next
        fnt.Dispose()
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Timer5 runs only when the camera is off and area display is checked. The interval is set in
    ''' both branches, so turning the box off only stops the timer.
    ''' </summary>
    Private Sub CheckBox88_CheckedChanged(ByVal sender As Object,
ByVal e As System.EventArgs) Handles CheckBox88.CheckedChanged
        If CameraRunning Then
            Timer5.Interval = 50
            Timer5.Enabled = False
        Else
            Timer5.Interval = 50
            Timer5.Enabled = CheckBox88.Checked
        End If
        If CheckBox88.Checked Then
            CheckBox88.Text = "領域表示OFF"
        Else
            CheckBox88.Text = "領域表示ON"
        End If

        ' A change made while flag_change_panel is False does not mark the settings as needing a
        ' save.
        If flag_change_panel = False Then
            Exit Sub
        End If
        enable_save()
    End Sub


    Private Sub Label18_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Label18.Click
        ' The second "=" is a comparison, so the box gets the opposite of its current state:
        ' clicking the label toggles it.
        CheckBox10.Checked = CheckBox10.Checked = False
    End Sub

    Private Sub Label19_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Label19.Click
        ' Unlike Label18, this label toggles its box only while that box is enabled.
        If CheckBox12.Enabled = False Then
            Exit Sub
        End If
        CheckBox12.Checked = CheckBox12.Checked = False
    End Sub

    Private Sub Label92_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Label92.Click
        ' Same toggle as Label19, for CheckBox46.
        If CheckBox46.Enabled = False Then
            Exit Sub
        End If
        CheckBox46.Checked = CheckBox46.Checked = False
    End Sub

    Private Sub Label106_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Label106.Click, Label107.Click
        ' 高画質 (Label106) moves the mail-image quality to its maximum, 低画質 (Label107) to its
        ' minimum, and only while the bar is enabled (JPEG).
        If TrackBar2.Enabled = False Then
            Exit Sub
        End If
        If sender Is Label106 Then
            TrackBar2.Value = TrackBar2.Maximum
        Else
            TrackBar2.Value = TrackBar2.Minimum
        End If
        ' Label100 mirrors the new bar value.
        Label100.Text = CStr(TrackBar2.Value)
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        ' The quality applies to JPEG only.
        TrackBar2.Enabled = (CStr(ComboBox4.SelectedItem) = "JPEG")
        ' The format change marks the settings as needing a save only while flag_change_panel is
        ' True.
        If flag_change_panel Then
            enable_save()
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected area into the panel: position and size from that area, and detection
    ''' parameters from area 0 when CheckBox93 is checked or from the area itself when it is not. A
    ''' negative index (no selection) does nothing.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        Dim detect_cond_tmp As DetectCondition
        Dim detect_cond_common As DetectCondition
        Dim layer_no_tmp As Integer
        layer_no_tmp = ComboBox6.SelectedIndex
        If layer_no_tmp < 0 Then
            Exit Sub
        End If

        ' The selection goes to set_new_layer_index only while areas are displayed and the change
        ' counts as a panel edit.
        If CheckBox88.Checked = True Then
            If flag_change_panel Then
                set_new_layer_index(move_condition, layer_no_tmp)
            End If
        End If

        detect_cond_tmp = move_condition(layer_no_tmp)
        If CheckBox93.Checked Then
            detect_cond_common = move_condition(0)
        Else
            detect_cond_common = move_condition(layer_no_tmp)
        End If


        ' Index 0 shows pixels. Stored values are hundredths of a percent.
        If ComboBox3.SelectedIndex = 0 Then
            Dim side_length_x As Integer
            Dim side_length_y As Integer
            Dim point_x_mod As Integer
            Dim point_y_mod As Integer
            ' The position scales by size - 1, so 10000 lands on the last pixel. For example, 2500
            ' on a 640-pixel width is 0.25 * 639 = 159.75, which rounds to 160. The clamps keep
            ' the result inside the box and bar ranges set by set_area_range, since values outside
            ' Minimum..Maximum raise an exception.
            point_x_mod = CInt(detect_cond_tmp.x / 10000 * (compose_capture_width - 1))
            If point_x_mod < 0 Then
                point_x_mod = 0
            End If
            If point_x_mod > compose_capture_width - 1 Then
                point_x_mod = compose_capture_width - 1
            End If
            point_y_mod = CInt(detect_cond_tmp.y / 10000 * (compose_capture_height - 1))
            If point_y_mod < 0 Then
                point_y_mod = 0
            End If
            If point_y_mod > compose_capture_height - 1 Then
                point_y_mod = compose_capture_height - 1
            End If
            ' The size scales by the full size, so 5000 on 640 gives 320. It is clamped to
            ' 1..width, matching the range of 1..capture size.
            side_length_x = CInt(detect_cond_tmp.width / 10000 * compose_capture_width)
            If side_length_x < 1 Then
                side_length_x = 1
            End If
            If side_length_x > compose_capture_width Then
                side_length_x = compose_capture_width
            End If
            side_length_y = CInt(detect_cond_tmp.height / 10000 * compose_capture_height)
            If side_length_y < 1 Then
                side_length_y = 1
            End If
            If side_length_y > compose_capture_height Then
                side_length_y = compose_capture_height
            End If

            NumericUpDown6.Value = point_x_mod
            NumericUpDown11.Value = point_y_mod
            NumericUpDown10.Value = side_length_x
            NumericUpDown9.Value = side_length_y

            TrackBar11.Value = point_x_mod
            TrackBar12.Value = point_y_mod
            TrackBar13.Value = side_length_x
            TrackBar14.Value = side_length_y
        Else
            ' In percent mode the boxes show the stored value over 100 (2500 as 25.00), while the
            ' bars take the raw hundredths.
            NumericUpDown6.Value = CDec(detect_cond_tmp.x / 100)
            NumericUpDown11.Value = CDec(detect_cond_tmp.y / 100)
            NumericUpDown10.Value = CDec(detect_cond_tmp.width / 100)
            NumericUpDown9.Value = CDec(detect_cond_tmp.height / 100)

            TrackBar11.Value = detect_cond_tmp.x
            TrackBar12.Value = detect_cond_tmp.y
            TrackBar13.Value = detect_cond_tmp.width
            TrackBar14.Value = detect_cond_tmp.height
        End If

        CheckBox97.Checked = detect_cond_tmp.enabled_flag

        TextBox42.Text = detect_cond_tmp.name


        ' level and precision are shown as they are stored. point_sum and point_sum_detect are
        ' stored times 100, so their boxes show the value over 100.
        CheckBox20.Checked = detect_cond_common.intensity_flag
        NumericUpDown12.Value = detect_cond_common.level
        TrackBar7.Value = detect_cond_common.level

        NumericUpDown7.Value = detect_cond_common.precision
        TrackBar10.Value = detect_cond_common.precision

        NumericUpDown13.Value = CDec(detect_cond_common.point_sum / 100)
        TrackBar4.Value = detect_cond_common.point_sum

        NumericUpDown30.Value = CDec(detect_cond_common.point_sum_detect / 100)
        TrackBar3.Value = detect_cond_common.point_sum_detect

        ' In common mode the shared parameters from area 0 are also copied into this area's entry,
        ' so any area that has been selected once carries area 0's values.
        If CheckBox93.Checked And layer_no_tmp <> 0 Then
            detect_cond_tmp.intensity_flag = detect_cond_common.intensity_flag
            detect_cond_tmp.level = detect_cond_common.level

            detect_cond_tmp.precision = detect_cond_common.precision
            detect_cond_tmp.point_sum = detect_cond_common.point_sum
            detect_cond_tmp.point_sum_detect = detect_cond_common.point_sum_detect
        End If

        move_condition(layer_no_tmp) = detect_cond_tmp
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Dim detect_cond_tmp As DetectCondition
        ' Switches the four area controls between pixels (index 0) and percent, then reloads the
        ' selected area in the new unit.
        Dim layer_no_tmp As Integer = ComboBox6.SelectedIndex
        If ComboBox3.SelectedIndex = 0 Then
            set_capture_resolution(TextBox7.Text)
            ' Pixels need the capture size; without one (no camera size chosen yet) the areas
            ' stay in percent.
            If compose_capture_width < 1 Or compose_capture_height < 1 Then
                ' Changing SelectedIndex raises this handler again in percent mode. That nested
                ' call does the work, so this one just leaves.
                ComboBox3.SelectedIndex = 1
                Exit Sub
            End If
        End If
        ' With no selection, detect_cond_tmp is neither read nor written back.
        If layer_no_tmp >= 0 Then
            detect_cond_tmp = move_condition(layer_no_tmp)
        End If
        ' A box clamped by its new range stores the area read in the new unit, so the area is put
        ' back before it is shown again in that unit.
        Dim bakup_change_panel As Boolean = flag_change_panel
        ' Cleared so that handlers checking flag_change_panel ignore the range changes. It is then
        ' restored to its earlier value rather than forced to True.
        flag_change_panel = False
        If ComboBox3.SelectedIndex = 0 Then
            set_area_range(NumericUpDown6, TrackBar11, 0, compose_capture_width - 1, 1)
            set_area_range(NumericUpDown11, TrackBar12, 0, compose_capture_height - 1, 1)
            set_area_range(NumericUpDown10, TrackBar13, 1, compose_capture_width, 1)
            set_area_range(NumericUpDown9, TrackBar14, 1, compose_capture_height, 1)
        Else
            set_area_range(NumericUpDown6, TrackBar11, 0, 10000, 100)
            set_area_range(NumericUpDown11, TrackBar12, 0, 10000, 100)
            set_area_range(NumericUpDown10, TrackBar13, 1, 10000, 100)
            set_area_range(NumericUpDown9, TrackBar14, 1, 10000, 100)
        End If
        If layer_no_tmp >= 0 Then
            move_condition(layer_no_tmp) = detect_cond_tmp
        End If
        flag_change_panel = bakup_change_panel
        ' Reloading runs under the restored flag, so with area display on it can also call
        ' set_new_layer_index.
        ComboBox6_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Gives an area box and its track bar the range min..max in the track bar's unit: scale 1
    ''' for pixels (no decimals), 100 for percent (the box shows two decimals, 2500 as 25.00).
    ''' </summary>
    Private Sub set_area_range(ByVal num As NumericUpDown, ByVal bar As TrackBar, ByVal min As Integer, ByVal max As Integer, ByVal scale As Integer)
        num.DecimalPlaces = If(scale = 1, 0, 2)
        ' The step is 1 for pixels and 0.01 for percent.
        num.Increment = CDec(1 / scale)
        num.Minimum = CDec(min / scale)
        num.Maximum = CDec(max / scale)
        bar.Minimum = min
        bar.Maximum = max
        ' Ticks fall every tenth of the range, at least 1. A max of 10000 gives 1000, a max of 639
        ' gives 64, and a max of 5 rounds 0.5 down to 0 and becomes 1.
        bar.TickFrequency = Math.Max(1, CInt(max / 10))
    End Sub

    ''' <summary>
    ''' Appends a new area, limited by AreaSumProductVersion in licensed mode or by
    ''' AreaSumFreeVersion otherwise.
    ''' </summary>
    Private Sub Button79_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button79.Click
        Dim detect_cond_new As DetectCondition
        Dim iLayer As Integer
        ' The item count is the index the new area will take.
        iLayer = ComboBox6.Items.Count
        If ApplicationLicenseMode Then
            If iLayer + 1 > AreaSumProductVersion Then
                MessageBox.Show(String.Format("設定できる領域は{0}個までです。", AreaSumProductVersion), ApplicationName)
                Exit Sub
            End If
        Else
            If iLayer + 1 > AreaSumFreeVersion Then
                MessageBox.Show(String.Format("評価版で設定できる領域は{0}個までです。{1}製品版は{2}個設定できます。", AreaSumFreeVersion, vbCrLf, AreaSumProductVersion), ApplicationName)
                Exit Sub
            End If
        End If

        ' The new area starts as a copy of area 0's settings, so it inherits area 0's detection
        ' parameters.
        detect_cond_new = move_condition(0)

        ' Hundredths of a percent: the area starts at 25%,25% and is half the frame in each
        ' direction, so it sits centred.
        detect_cond_new.x = 25 * 100
        detect_cond_new.y = 25 * 100
        detect_cond_new.width = 50 * 100
        detect_cond_new.height = 50 * 100

        detect_cond_new.enabled_flag = True
        detect_cond_new.name = "新しい領域(" & CStr(iLayer) & ")"

        ReDim Preserve move_condition(iLayer)
        move_condition(iLayer) = detect_cond_new
        ComboBox6.Items.Add(iLayer)
        ' Selecting the new item raises ComboBox6's handler, which loads the new area into the
        ' controls before set_new_layer_index is called with it.
        ComboBox6.SelectedIndex = iLayer
        set_new_layer_index(move_condition, iLayer)
    End Sub

    ''' <summary>
    ''' Removes the selected area. Area 0 can't be removed when it is the only one.
    ''' </summary>
    Private Sub Button80_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button80.Click

        Dim iLayer As Integer
        Dim iMax As Integer
        Dim iLoop As Integer

        iLayer = ComboBox6.SelectedIndex
        iMax = ComboBox6.Items.Count

        If iMax = 1 Then
            MessageBox.Show("領域番号0は必須のため削除できません", ApplicationName)
            Exit Sub
        End If

        ' Moves each later entry down one place over the deleted one before the array is shrunk by
        ' one.
        For iLoop = iLayer To iMax - 2
            move_condition(iLoop) = move_condition(iLoop + 1)
        Next


        ReDim Preserve move_condition(iMax - 2)


        ' The items are just the numbers 0..n-1, so the last item is removed rather than the
        ' selected one, which keeps the numbering in step with the array.
        ComboBox6.Items.RemoveAt(iMax - 1)

        ' Deleting the last area selects the one before it. Otherwise the index stays the same but
        ' now holds the next area, so it is first reset to -1 to make the assignment below raise
        ' the change event and reload the controls. For example, deleting 1 of 4 moves areas 2 and
        ' 3 into 1 and 2, and selection 1 then shows the old area 2.
        If iLayer = iMax - 1 Then
            iLayer = iLayer - 1
        Else
            If ComboBox6.SelectedIndex = iLayer Then
                ComboBox6.SelectedIndex = -1
            End If
        End If

        ComboBox6.SelectedIndex = iLayer


    End Sub

    ''' <summary>
    ''' Each area bar holds pixels or hundredths of a percent, so in percent mode its box gets the
    ''' value over 100.
    ''' </summary>
    Private Sub TrackBar11_Scroll(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles TrackBar11.Scroll
        If ComboBox3.SelectedIndex = 0 Then
            NumericUpDown6.Value = CDec(TrackBar11.Value)
        Else
            NumericUpDown6.Value = CDec(TrackBar11.Value / 100)
        End If
    End Sub

    Private Sub TrackBar12_Scroll(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles TrackBar12.Scroll
        If ComboBox3.SelectedIndex = 0 Then
            NumericUpDown11.Value = CDec(TrackBar12.Value)
        Else
            NumericUpDown11.Value = CDec(TrackBar12.Value / 100)
        End If
    End Sub

    Private Sub TrackBar13_Scroll(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles TrackBar13.Scroll
        If ComboBox3.SelectedIndex = 0 Then
            NumericUpDown10.Value = CDec(TrackBar13.Value)
        Else
            NumericUpDown10.Value = CDec(TrackBar13.Value / 100)
        End If
    End Sub

    Private Sub TrackBar14_Scroll(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles TrackBar14.Scroll
        If ComboBox3.SelectedIndex = 0 Then
            NumericUpDown9.Value = CDec(TrackBar14.Value)
        Else
            NumericUpDown9.Value = CDec(TrackBar14.Value / 100)
        End If
    End Sub

    ''' <summary>
    ''' Level and precision bars share their box's unit, so the value is copied as it is.
    ''' </summary>
    Private Sub TrackBar7_Scroll(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles TrackBar7.Scroll
        NumericUpDown12.Value = CDec(TrackBar7.Value)
    End Sub

    Private Sub TrackBar10_Scroll(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles TrackBar10.Scroll
        NumericUpDown7.Value = CDec(TrackBar10.Value)
    End Sub

    Private Sub TrackBar4_Scroll(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles TrackBar4.Scroll
        ' The track bar holds the value times 100, so 25 shows as 0.25.
        NumericUpDown13.Value = CDec(TrackBar4.Value / 100)
    End Sub

    ''' <summary>
    ''' Same scale as TrackBar4: the bar holds the value times 100.
    ''' </summary>
    Private Sub TrackBar3_Scroll(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        NumericUpDown30.Value = CDec(TrackBar3.Value / 100)
    End Sub

    ''' <summary>
    ''' Shows one of Panel1 and Panel3 at a time, and the button caption changes with the visible
    ''' panel.
    ''' </summary>
    Private Sub Button81_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button81.Click
        If Panel1.Visible = True Then

            Panel1.Visible = False
            Panel3.Visible = True
            Button81.Text = "閾値設定"
        Else
            Panel1.Visible = True
            Panel3.Visible = False
            Button81.Text = "領域設定"
        End If
    End Sub

    Private Sub Button82_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button82.Click
        TextBox19.Clear()
    End Sub

    Private Sub Button83_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button83.Click
        Dim default_error As String

        Dim data_object As DataObject
        Dim clipboard_string As String
        data_object = New DataObject()
        clipboard_string = TextBox19.Text

        ' Empty text is not sent. If send_clipboard returns False, the message shows whatever it
        ' left in default_error.
        If clipboard_string <> "" Then
            data_object.SetData(clipboard_string)
            Dim ret As Boolean
            default_error = ""
            ret = send_clipboard(data_object, default_error, True)

            If ret = False Then
                MessageBox.Show("クリップボードへ転送失敗しました" & vbNewLine & default_error, ApplicationName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs get_optical_flow on a fixed pair of sample images, a street pair or a skate pair, from
    ''' the folder in TextBox45. The button stays disabled while it runs.
    ''' </summary>
    Private Sub Button88_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button88.Click
        Button88.Enabled = False
        Dim window_size As Integer
        Dim cell_size As Integer
        Dim img_src As Bitmap
        Dim img_dst As Bitmap
        Dim img_result As Bitmap
        Dim src_image As String
        Dim dst_image As String
        Dim folder As String

        folder = TextBox45.Text
        If CheckBox106.Checked Then
            folder = Path.Combine(folder, "street")
            src_image = Path.Combine(folder, "street001.png")
            dst_image = Path.Combine(folder, "street004.png")
        Else
            folder = Path.Combine(folder, "skate")
            src_image = Path.Combine(folder, "skate027.png")
            dst_image = Path.Combine(folder, "skate028.png")
        End If
        ' The test runs only when both samples exist. Otherwise the button is simply re-enabled.
        If Not (File.Exists(src_image) And File.Exists(dst_image)) Then
            Button88.Enabled = True
            Exit Sub
        End If

        img_src = New Bitmap(src_image)
        img_dst = New Bitmap(dst_image)

        Dim msg As String
        msg = ""
        Dim interleaved As Boolean
        Dim resulting_image As String
        ' Only the get_optical_flow call is timed, and the milliseconds are appended to its
        ' message.
        Dim timer As New Stopwatch()
        timer.Reset()
        timer.Start()
        window_size = CInt(NumericUpDown44.Value)

        cell_size = CInt(NumericUpDown45.Value)
        interleaved = CheckBox105.Checked

        img_result = get_optical_flow(img_src, img_dst, msg, window_size, cell_size, interleaved)
        timer.Stop()
        msg = msg & vbNewLine & CStr(timer.ElapsedMilliseconds) & "ミリ秒"

        disp_TextBox47(msg)
        resulting_image = Path.Combine(folder, "result.png")
        ' Any earlier result.png in the sample folder is replaced.
        If File.Exists(resulting_image) Then
            File.Delete(resulting_image)
        End If

        img_result.Save(resulting_image)
        img_src.Dispose()
        img_dst.Dispose()
        img_result.Dispose()
        If File.Exists(resulting_image) Then
            Try
                ' The result opens in its default program. A failure to open it is ignored.
                System.Diagnostics.Process.Start(resulting_image)
            Catch ex As Exception

            End Try
        End If
        Button88.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs get_mozaic_arr on street001.png, optionally copies the bitmap to the clipboard, then
    ''' saves it as result.png and opens it. Without the sample file it only re-enables the button.
    ''' </summary>
    Private Sub Button87_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button87.Click
        Button87.Enabled = False
        Dim folder As String
        Dim street_image As String
        Dim result_image As String

        folder = TextBox45.Text


        folder = Path.Combine(folder, "street")
        street_image = Path.Combine(folder, "street001.png")
        result_image = Path.Combine(folder, "result.png")
        If File.Exists(street_image) = True Then
            If File.Exists(result_image) Then
                File.Delete(result_image)
            End If
            Dim img_src As Bitmap

            img_src = New Bitmap(street_image)

            ' The bitmap handed to get_mozaic_arr is the same one that is later copied to the
            ' clipboard and saved.
            Call get_mozaic_arr(img_src, CInt(NumericUpDown37.Value), _
                CInt(NumericUpDown41.Value), True)

            If CheckBox87.Checked Then
                Dim data_object As DataObject
                data_object = New DataObject()
                data_object.SetData(img_src)
                Dim default_error As String
                default_error = ""
                ' The result of send_clipboard is not checked here, so a failed copy goes
                ' unreported.
                Call send_clipboard(data_object, default_error, True)
            End If


            img_src.Save(result_image)
            img_src.Dispose()

            If File.Exists(result_image) = True Then
                Try
                    System.Diagnostics.Process.Start(result_image)
                Catch ex As Exception

                End Try
            End If

        End If
        Button87.Enabled = True
    End Sub

    Private Sub Button86_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button86.Click

    End Sub

    Private Sub Button90_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button90.Click
        Dim folder As String
        folder = TextBox45.Text
        ' Opens the sample folder in the shell only if it exists. A failure to open it is ignored.
        If Directory.Exists(folder) = True Then
            Try
                System.Diagnostics.Process.Start(folder)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Button91_Click(ByVal sender As Object,
 ByVal e As System.EventArgs) Handles Button91.Click
        Dim dlg As New FolderBrowserDialog

        ' The dialog starts at the current folder, and TextBox45 changes only when OK is pressed.
        dlg.SelectedPath = TextBox45.Text

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox45.Text = dlg.SelectedPath
        End If
    End Sub


End Class
