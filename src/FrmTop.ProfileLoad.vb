' Loads numbered settings profiles from INI files into the in-memory InitValue cache, then copies
' one cached profile onto the form's controls and into several shared fields. read_profile reads
' the file in two passes. The detection-area keys depend on motion.sum.int, so they can only be
' built after the first pass has read that count. load_profile only works after an entry for the
' same number exists in InitValue. It reads that Hashtable key by key and writes each value to its
' control, clamping a value or falling back to a fixed default where a stored number could fall
' outside a control's range. Besides the controls, it rebuilds move_condition and ComposeString,
' sets CaptureBufSize, CompareSameTimes, detect_flag, detect_frame and ApplicationSnapViewer, may
' start Timer3 or change frmServer.isRunning, and mirrors the monitor choice onto frmMon.
Imports System.IO


Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 設定ファイルを読み込んで設定キャッシュに反映する。init_profileのキーと、motion.sum.intの数だけの
    ''' 検知領域のキーを読む。ファイルがなければFalse。
    ''' </summary>
    Public Function read_profile(ByVal no As Integer) As Boolean
        ' The file sits in ApplicationPath and is named from ApplicationName and the profile
        ' number. For no = 3 the name is ApplicationName followed by "_3.ini". No zero padding is
        ' applied, so profile 10 reads "_10.ini".
        Dim profile_filename As String = Path.Combine(ApplicationPath, String.Format("{0:S}_{1:D}.ini", ApplicationName, no))
        ' The Hashtable from init_profile serves twice. Its keys are the list to look up, and the
        ' table itself is what read_ini_file is given to write the found values into.
        Dim table As Hashtable = init_profile()
        ' The array is sized from the table's count before reading, so the first pass asks only
        ' for the keys init_profile created.
        Dim keys(table.Count - 1) As String
        table.Keys.CopyTo(keys, 0)
        ' When the first pass fails, the method returns before InitValue is touched, so any
        ' profile already cached under this number stays as it was.
        If Not lib_common.read_ini_file(profile_filename, keys, table) Then Return False

        ' 検知領域別の設定
        Dim names() As String = {"x.int", "y.int", "width.int", "height.int", "name.str", "enabled_flag.bool", _
                                 "intensity_flag.bool", "precision.int", "level.int", "point_sum.int", _
                                 "point_sum_detect.int", "layer_index.int"}
        Dim area_keys As New List(Of String)
        ' The count is only known after the first pass, which is why a second read is needed. With
        ' a count of 2, this builds 24 keys, from motion0.x.int through motion1.layer_index.int. A
        ' count of 0 or less builds none.
        For i As Integer = 0 To CInt(table("motion.sum.int")) - 1
            For Each name As String In names
                area_keys.Add("motion" & CStr(i) & "." & name)
            Next
        Next
        ' The second pass is skipped when no area keys were built. Its return value is not
        ' checked, because the first pass already read the same file.
        If area_keys.Count > 0 Then
            lib_common.read_ini_file(profile_filename, area_keys.ToArray(), table)
        End If

        ' 読み込んだ設定はファイルにあるので、メモリ上だけの印(_init_flag)は外す
        table.Remove("_init_flag")
        ' _file_flag marks the cached table as having come from a file.
        table.Item("_file_flag") = True
        ' The whole table replaces any earlier entry for this number. load_profile later reads
        ' both the fixed keys and the per-area keys from this same table.
        InitValue.Item(no) = table
        Return True
    End Function

    ''' <summary>
    ''' Copies cached profile number no onto the form's controls and into shared state. It returns
    ''' False, doing nothing, only when InitValue has no entry for that number; otherwise it returns
    ''' True. Values come out of the table as Object and are converted on assignment. A value that
    ''' cannot be converted, or that lies outside a control's range, raises an exception at that
    ''' line unless a Try block around it supplies a fallback.
    ''' </summary>
    Function load_profile(ByVal no As Integer) As Boolean
        ' ComposeString is created on first use so that the three font entries below always have a
        ' table to go into.
        If ComposeString Is Nothing Then ComposeString = New Hashtable

        ' In this code read_profile is what fills InitValue, so it must have succeeded for this
        ' number first.
        If InitValue.ContainsKey(no) = False Then Return False

        Dim TmpConf As Hashtable = DirectCast(InitValue(no), Hashtable)

        'common
        TextBox46.Text = TmpConf("common.version.str")

        'device
        TextBox5.Text = TmpConf("device.name.str")
        TextBox7.Text = TmpConf("device.size.str")

        'image
        TextBox1.Text = TmpConf("image.path.str")
        ComboBox1.SelectedItem = CStr(TmpConf("image.format.str"))
        TextBox4.Text = TmpConf("image.header.str")
        ' The quality is written to both the slider and Label10, so the label shows the same
        ' number as the slider.
        TrackBar1.Value = TmpConf("image.quality.int")
        Label10.Text = TmpConf("image.quality.int")
        set_rotate_value(TmpConf("image.rotate.int"))
        CheckBox24.Checked = TmpConf("image.updown.bool")
        CheckBox23.Checked = TmpConf("image.leftright.bool")
        TextBox2.Text = TmpConf("compose.camera_name.str")
        TextBox3.Text = TmpConf("compose.place_name.str")
        CheckBox4.Checked = TmpConf("compose.timestamp_disp.bool")
        CheckBox5.Checked = TmpConf("compose.camera_disp.bool")
        CheckBox6.Checked = TmpConf("compose.place_disp.bool")

        ' Each stored font string is converted by str2ComposeStringStruct and stored under a fixed
        ' key. This replaces whatever the previous profile left under timestamp, camera or place.
        ComposeString("timestamp") = str2ComposeStringStruct(TmpConf("compose.timestamp_font.str"))
        ComposeString("camera") = str2ComposeStringStruct(TmpConf("compose.camera_font.str"))
        ComposeString("place") = str2ComposeStringStruct(TmpConf("compose.place_font.str"))

        ' set_radio_position chooses among five radio buttons from the stored position number,
        ' with one group of buttons per overlay text.
        set_radio_position(TmpConf("compose.timestamp_pos.int"), RadioButton5, RadioButton6, RadioButton7, RadioButton8, RadioButton13)
        set_radio_position(TmpConf("compose.camera_pos.int"), RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton14)
        set_radio_position(TmpConf("compose.place_pos.int"), RadioButton9, RadioButton10, RadioButton11, RadioButton12, RadioButton15)

        CheckBox16.Checked = TmpConf("compose.timestamp_border.bool")
        CheckBox21.Checked = TmpConf("compose.camera_border.bool")
        CheckBox22.Checked = TmpConf("compose.place_border.bool")
        Label22.Text = TmpConf("compose.timestamp_border_color.str")
        Label23.Text = TmpConf("compose.camera_border_color.str")
        Label24.Text = TmpConf("compose.place_border_color.str")
        ' Border widths pass through conv_border_width before reaching the NumericUpDown controls,
        ' rather than being written as stored.
        NumericUpDown3.Value = conv_border_width(TmpConf("compose.timestamp_border_width.int"))
        NumericUpDown4.Value = conv_border_width(TmpConf("compose.camera_border_width.int"))
        NumericUpDown5.Value = conv_border_width(TmpConf("compose.place_border_width.int"))

        CheckBox75.Checked = TmpConf("compose.capture_flag.bool")
        TextBox41.Text = TmpConf("compose.capture_image.str")
        ' The capture alpha goes to both the numeric box and its slider with no clamping, so both
        ' controls must accept the stored value.
        NumericUpDown31.Value = CInt(TmpConf("compose.capture_alpha.int"))
        TrackBar5.Value = TmpConf("compose.capture_alpha.int")

        CheckBox70.Checked = TmpConf("compose.net_flag.bool")
        TextBox29.Text = TmpConf("compose.net_image.str")
        NumericUpDown28.Value = CInt(TmpConf("compose.net_alpha.int"))
        TrackBar6.Value = TmpConf("compose.net_alpha.int")
        CheckBox96.Checked = TmpConf("compose.net_mozaic_flag.bool")
        Dim TmpNumericValue As Integer
        ' Mosaic sizes are clamped to NumericUpDown38's own Minimum and Maximum. For example, with
        ' a range of 1 to 100, a stored 250 becomes 100 and a stored 0 becomes 1. The same clamped
        ' number then goes to TrackBar15, so the slider's range has to cover the box's.
        TmpNumericValue = TmpConf("compose.net_mozaic_width.int")
        If TmpNumericValue < NumericUpDown38.Minimum Then TmpNumericValue = NumericUpDown38.Minimum
        If TmpNumericValue > NumericUpDown38.Maximum Then TmpNumericValue = NumericUpDown38.Maximum
        NumericUpDown38.Value = TmpNumericValue
        TrackBar15.Value = TmpNumericValue
        TmpNumericValue = TmpConf("compose.net_mozaic_height.int")
        If TmpNumericValue < NumericUpDown40.Minimum Then TmpNumericValue = NumericUpDown40.Minimum
        If TmpNumericValue > NumericUpDown40.Maximum Then TmpNumericValue = NumericUpDown40.Maximum
        NumericUpDown40.Value = TmpNumericValue
        TrackBar16.Value = TmpNumericValue
        CheckBox103.Checked = TmpConf("compose.net_mozaic_both.bool")

        CheckBox109.Checked = TmpConf("compose.net_grayscale_flag.bool")
        ' set_grayscale_mode receives the stored mode number; the on/off flag is loaded separately
        ' into CheckBox109.
        set_grayscale_mode(TmpConf("compose.net_grayscale_mode.int"))
        CheckBox117.Checked = TmpConf("compose.net_sharp_flag.bool")
        CheckBox118.Checked = TmpConf("compose.net_soft_flag.bool")
        CheckBox119.Checked = TmpConf("compose.net_edge_flag.bool")
        CheckBox112.Checked = TmpConf("compose.net_2value_flag.bool")
        ' The two-value threshold is clamped to NumericUpDown46's range the same way as the mosaic
        ' sizes, and the result is mirrored to TrackBar17.
        TmpNumericValue = TmpConf("compose.net_2value_value.int")
        If TmpNumericValue < NumericUpDown46.Minimum Then TmpNumericValue = NumericUpDown46.Minimum
        If TmpNumericValue > NumericUpDown46.Maximum Then TmpNumericValue = NumericUpDown46.Maximum
        NumericUpDown46.Value = TmpNumericValue
        TrackBar17.Value = TmpNumericValue
        CheckBox114.Checked = TmpConf("compose.net_nega_flag.bool")

        'start
        CheckBox9.Checked = TmpConf("start.power.bool")
        CheckBox7.Checked = TmpConf("start.monitor.bool")
        CheckBox8.Checked = TmpConf("start.capture.bool")
        CheckBox14.Checked = TmpConf("start.interval.bool")
        CheckBox37.Checked = TmpConf("start.motion.bool")

        'capture
        NumericUpDown2.Value = CInt(TmpConf("capture.close.int"))
        ' Intervals stored below the control's Minimum are raised to it. There is no upper-bound
        ' check here.
        NumericUpDown1.Value = Math.Max(NumericUpDown1.Minimum, CInt(TmpConf("capture.interval.int")))
        NumericUpDown29.Value = Math.Max(NumericUpDown29.Minimum, CInt(TmpConf("capture.user_interval.int")))
        CheckBox90.Checked = TmpConf("capture.compare.bool")
        Dim TmpIntValue As Integer
        TmpIntValue = TmpConf("capture.compare_time.int")
        ' Unlike the clamped values above, an out-of-range compare time is replaced by the Minimum
        ' even when it is too large. With a range of 1 to 10, a stored 15 becomes 1, not 10. The
        ' accepted value is also copied into CompareSameTimes.
        If (TmpIntValue < NumericUpDown33.Minimum) Or (TmpIntValue > NumericUpDown33.Maximum) Then
            TmpIntValue = NumericUpDown33.Minimum
        End If
        NumericUpDown33.Value = TmpIntValue
        CompareSameTimes = TmpIntValue

        ' The buffer size box can be edited only while the camera is stopped, but the stored value
        ' is applied either way.
        NumericUpDown35.Enabled = Not CameraRunning
        TmpIntValue = TmpConf("capture.buffer_size.int")
        ' The buffer size uses the same replace-with-Minimum rule as the compare time, not
        ' clamping.
        If (TmpIntValue < NumericUpDown35.Minimum) Or (TmpIntValue > NumericUpDown35.Maximum) Then
            TmpIntValue = NumericUpDown35.Minimum
        End If
        NumericUpDown35.Value = TmpIntValue
        ' CaptureBufSize is set before redim_capture_frame runs; keep this order when editing.
        CaptureBufSize = TmpIntValue
        redim_capture_frame()

        CheckBox1.Checked = TmpConf("capture.dirhour.bool")
        CheckBox2.Checked = TmpConf("capture.dirmin.bool")
        CheckBox3.Checked = TmpConf("capture.dirsec.bool")

        'timer
        CheckBox26.Checked = TmpConf("start.timer.bool")
        CheckBox125.Checked = TmpConf("start.timer_email.bool")
        ' NowTime is read once, so every stored time of day below is combined with the same date.
        Dim NowTime As DateTime = Now
        Dim TmpString As String
        Dim TmpTime As DateTime
        'timer 1
        CheckBox44.Checked = TmpConf("start.timer_1_start_flag.bool")
        CheckBox45.Checked = TmpConf("start.timer_1_end_flag.bool")
        ' Stored times hold only a time of day, so today's year, month and day are put in front
        ' before parsing; a stored "07:30" becomes today's date followed by " 07:30". When parsing
        ' fails, TryParse sets TmpTime to DateTime.MinValue, which lies below the picker's
        ' MinDate. The assignment then throws, the empty Catch swallows the error, and the picker
        ' keeps its previous value. Every picker below follows this same pattern.
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("start.timer_1_start.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker1.Value = TmpTime
        Catch ex As Exception
        End Try
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("start.timer_1_end.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker2.Value = TmpTime
        Catch ex As Exception
        End Try
        NumericUpDown21.Value = CInt(TmpConf("start.timer_1_detect_frame.int"))
        ' The pair is set as opposites, so exactly one of the two buttons ends up checked whatever
        ' the stored flag is.
        RadioButton26.Checked = TmpConf("start.timer_1_detect_flag.bool")
        RadioButton25.Checked = Not RadioButton26.Checked
        CheckBox99.Checked = TmpConf("start.timer_1_motion_flag.bool")
        CheckBox98.Checked = TmpConf("start.timer_1_interval_flag.bool")
        'timer 2
        CheckBox52.Checked = TmpConf("start.timer_2_start_flag.bool")
        CheckBox51.Checked = TmpConf("start.timer_2_end_flag.bool")
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("start.timer_2_start.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker10.Value = TmpTime
        Catch ex As Exception
        End Try
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("start.timer_2_end.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker9.Value = TmpTime
        Catch ex As Exception
        End Try
        NumericUpDown22.Value = CInt(TmpConf("start.timer_2_detect_frame.int"))
        RadioButton28.Checked = TmpConf("start.timer_2_detect_flag.bool")
        RadioButton27.Checked = Not RadioButton28.Checked
        CheckBox120.Checked = TmpConf("start.timer_2_motion_flag.bool")
        CheckBox121.Checked = TmpConf("start.timer_2_interval_flag.bool")
        'timer3
        CheckBox54.Checked = TmpConf("start.timer_3_start_flag.bool")
        CheckBox53.Checked = TmpConf("start.timer_3_end_flag.bool")
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("start.timer_3_start.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker12.Value = TmpTime
        Catch ex As Exception
        End Try
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("start.timer_3_end.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker11.Value = TmpTime
        Catch ex As Exception
        End Try
        NumericUpDown23.Value = CInt(TmpConf("start.timer_3_detect_frame.int"))
        RadioButton30.Checked = TmpConf("start.timer_3_detect_flag.bool")
        RadioButton29.Checked = Not RadioButton30.Checked
        CheckBox122.Checked = TmpConf("start.timer_3_motion_flag.bool")
        CheckBox123.Checked = TmpConf("start.timer_3_interval_flag.bool")

        ' When the timer start flag is on, Timer3's first tick is aimed at the next whole minute,
        ' using a fresh reading of Now. At 45 seconds past the minute, the interval is (60 - 45) *
        ' 1000 = 15000 ms and the label reads 15 seconds. At 0 seconds it is a full 60000 ms.
        If CheckBox26.Checked Then
            Timer3.Interval = (60 - Now.Second) * 1000
            Label33.Text = "待機中(" & CInt(Timer3.Interval / 1000) & "秒後に起動)"
            Label33.ForeColor = Color.Yellow
            Timer3.Enabled = True
        End If

        'alarm
        CheckBox30.Checked = TmpConf("sound.time_1_flag.bool")
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("sound.time_1_start.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker3.Value = TmpTime
        Catch ex As Exception
        End Try
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("sound.time_1_end.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker4.Value = TmpTime
        Catch ex As Exception
        End Try
        TextBox14.Text = TmpConf("sound.time_1_file1.str")
        TextBox13.Text = TmpConf("sound.time_1_file2.str")
        TextBox12.Text = TmpConf("sound.time_1_file3.str")
        CheckBox55.Checked = TmpConf("sound.time_1_folder.bool")
        CheckBox58.Checked = TmpConf("sound.time_1_cont_flag.bool")
        CheckBox61.Checked = TmpConf("sound.time_1_loop_flag.bool")

        CheckBox31.Checked = TmpConf("sound.time_2_flag.bool")
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("sound.time_2_start.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker5.Value = TmpTime
        Catch ex As Exception
        End Try
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("sound.time_2_end.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker6.Value = TmpTime
        Catch ex As Exception
        End Try
        TextBox25.Text = TmpConf("sound.time_2_file1.str")
        TextBox24.Text = TmpConf("sound.time_2_file2.str")
        TextBox23.Text = TmpConf("sound.time_2_file3.str")
        CheckBox56.Checked = TmpConf("sound.time_2_folder.bool")
        CheckBox59.Checked = TmpConf("sound.time_2_cont_flag.bool")
        CheckBox62.Checked = TmpConf("sound.time_2_loop_flag.bool")

        CheckBox32.Checked = TmpConf("sound.time_3_flag.bool")
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("sound.time_3_start.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker7.Value = TmpTime
        Catch ex As Exception
        End Try
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("sound.time_3_end.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker8.Value = TmpTime
        Catch ex As Exception
        End Try
        TextBox28.Text = TmpConf("sound.time_3_file1.str")
        TextBox27.Text = TmpConf("sound.time_3_file2.str")
        TextBox26.Text = TmpConf("sound.time_3_file3.str")
        CheckBox57.Checked = TmpConf("sound.time_3_folder.bool")
        CheckBox60.Checked = TmpConf("sound.time_3_cont_flag.bool")
        CheckBox63.Checked = TmpConf("sound.time_3_loop_flag.bool")

        CheckBox47.Checked = TmpConf("sound.wait_flag.bool")
        TextBox32.Text = TmpConf("sound.wait_file.str")
        CheckBox48.Checked = TmpConf("sound.start_flag.bool")
        TextBox33.Text = TmpConf("sound.start_file.str")

        'interval
        CheckBox132.Checked = TmpConf("interval.copy_image.bool")
        CheckBox131.Checked = TmpConf("interval.send_email.bool")
        CheckBox134.Checked = TmpConf("interval.image_processing.bool")

        'detect
        CheckBox135.Checked = TmpConf("motion.image_processing.bool")
        CheckBox133.Checked = TmpConf("motion.send_email.bool")
        NumericUpDown20.Value = CInt(TmpConf("motion.start_time.int"))
        ' Only one of the two radio buttons is set here. detect_flag is then copied from
        ' RadioButton20, so the field matches the control.
        If TmpConf("motion.detect_flag.bool") Then
            RadioButton20.Checked = True
        Else
            RadioButton21.Checked = True
        End If
        detect_flag = RadioButton20.Checked
        'tracking
        Try
            ' Each Try block in this section guards a stored value that cannot be converted or
            ' lies outside the box's range. The Catch writes a fixed fallback, 3 frames here. That
            ' fallback is not guarded itself, so it must lie within the box's range.
            NumericUpDown14.Value = CInt(TmpConf("motion.detect_frame.int"))
        Catch ex As Exception
            NumericUpDown14.Value = 3
        End Try
        ' detect_frame takes the box's final value, whether it came from the profile or from the
        ' fallback.
        detect_frame = NumericUpDown14.Value
        CheckBox33.Checked = TmpConf("motion.cont_flag.bool")
        Try
            NumericUpDown16.Value = CInt(TmpConf("motion.cont_time.int"))
        Catch ex As Exception
            NumericUpDown16.Value = 10
        End Try
        CheckBox25.Checked = TmpConf("motion.stop_flag.bool")
        Try
            NumericUpDown15.Value = CInt(TmpConf("motion.stop_time.int"))
        Catch ex As Exception
            NumericUpDown15.Value = 1
        End Try
        CheckBox39.Checked = TmpConf("motion.restart_flag.bool")
        Try
            NumericUpDown17.Value = CInt(TmpConf("motion.restart_time.int"))
        Catch ex As Exception
            NumericUpDown17.Value = 1
        End Try

        Dim TmpValue As Integer

        ' Only 0 and 1 are accepted as unit indices; any other stored number selects index 0.
        TmpValue = TmpConf("motion.unit.int")
        If ((TmpValue <> 0) And (TmpValue <> 1)) Then TmpValue = 0
        ComboBox3.SelectedIndex = TmpValue

        ' Alpha is clamped to a fixed 0 to 100 rather than to the controls' own bounds, then
        ' written to both the box and TrackBar9.
        TmpValue = TmpConf("motion.alpha.int")
        If TmpValue < 0 Then TmpValue = 0
        If TmpValue > 100 Then TmpValue = 100
        NumericUpDown36.Value = TmpValue
        TrackBar9.Value = TmpValue

        CheckBox93.Checked = TmpConf("motion.common_flag.bool")
        CheckBox104.Checked = TmpConf("motion.point_sum_both.bool")
        CheckBox91.Checked = TmpConf("motion.disp_threshold_flag.bool")
        CheckBox88.Checked = TmpConf("motion.disp_resion_flag.bool")
        ' This is the same count read_profile used to build the per-area keys, so the keys read in
        ' the loop below are the ones read_profile requested.
        Dim TmpMoveSum As Integer = TmpConf("motion.sum.int")
        ' Every area is given a reference to this one array, so all areas share it rather than
        ' each holding a copy.
        Dim CheckValues() As Integer = New Integer() {0, 5, 10, 20, 30, 50, 80, 100, 200, 300, 400}
        ComboBox6.Items.Clear()
        If TmpMoveSum >= 1 Then
            ' ReDim without Preserve discards the previous profile's areas. ComboBox6 gets one
            ' entry for each area index, starting at 0.
            ReDim move_condition(TmpMoveSum - 1)
            For i As Integer = 0 To TmpMoveSum - 1
                ComboBox6.Items.Add(i)

                ' These twelve fields correspond one for one to the names list in read_profile.
                move_condition(i).x = TmpConf("motion" & CStr(i) & ".x.int")
                move_condition(i).y = TmpConf("motion" & CStr(i) & ".y.int")
                move_condition(i).width = TmpConf("motion" & CStr(i) & ".width.int")
                move_condition(i).height = TmpConf("motion" & CStr(i) & ".height.int")
                move_condition(i).name = TmpConf("motion" & CStr(i) & ".name.str")
                move_condition(i).enabled_flag = TmpConf("motion" & CStr(i) & ".enabled_flag.bool")
                move_condition(i).intensity_flag = TmpConf("motion" & CStr(i) & ".intensity_flag.bool")
                move_condition(i).precision = TmpConf("motion" & CStr(i) & ".precision.int")
                move_condition(i).level = TmpConf("motion" & CStr(i) & ".level.int")
                move_condition(i).point_sum = TmpConf("motion" & CStr(i) & ".point_sum.int")
                move_condition(i).point_sum_detect = TmpConf("motion" & CStr(i) & ".point_sum_detect.int")
                move_condition(i).layer_index = TmpConf("motion" & CStr(i) & ".layer_index.int")
                move_condition(i).check_value = CheckValues
            Next
        Else
            ' With no stored areas, one default area is built so that move_condition and ComboBox6
            ' are never empty. It has its origin at 0,0, a size of 10000 by 10000, is enabled, and
            ' uses precision 20, level 100, both point sums 2 and layer 0.
            ComboBox6.Items.Add(0)
            TmpMoveSum = 1
            ReDim move_condition(0)
            move_condition(0).x = 0
            move_condition(0).y = 0
            move_condition(0).width = 10000
            move_condition(0).height = 10000
            move_condition(0).name = "新しい領域(0)"
            move_condition(0).enabled_flag = True
            move_condition(0).intensity_flag = True
            move_condition(0).precision = 20
            move_condition(0).level = 100
            move_condition(0).point_sum = 2
            move_condition(0).point_sum_detect = 2
            move_condition(0).layer_index = 0
            move_condition(0).check_value = CheckValues
        End If
        ' Index 0 always exists here, because both branches above add at least one item.
        ComboBox6.SelectedIndex = 0
        'pic
        CheckBox42.Checked = TmpConf("motion.compose_status.bool")
        CheckBox49.Checked = TmpConf("motion.compose_time.bool")
        CheckBox50.Checked = TmpConf("motion.copy_image.bool")
        TextBox38.Text = TmpConf("motion.copy_image_path.str")

        ComboBox4.SelectedItem = CStr(TmpConf("motion.format.str"))
        TrackBar2.Value = TmpConf("motion.quality.int")
        Label100.Text = TmpConf("motion.quality.int")
        CheckBox43.Checked = TmpConf("motion.rotate_flag.bool")
        Try
            ' Thumbnail sizes fall back to 240 high and 180 wide when the stored value cannot be
            ' applied.
            NumericUpDown18.Value = CInt(TmpConf("motion.thumb_height.int"))
        Catch ex As Exception
            NumericUpDown18.Value = 240
        End Try
        Try
            NumericUpDown19.Value = CInt(TmpConf("motion.thumb_width.int"))
        Catch ex As Exception
            NumericUpDown19.Value = 180
        End Try
        CheckBox69.Checked = TmpConf("motion.animation_flag.bool")
        Try
            NumericUpDown26.Value = CInt(TmpConf("motion.animation_frame.int"))
        Catch ex As Exception
            NumericUpDown26.Value = 1
        End Try
        CheckBox89.Checked = TmpConf("motion.animation_compose_flag.bool")
        Try
            NumericUpDown32.Value = CInt(TmpConf("motion.animation_compose_frame.int"))
        Catch ex As Exception
            NumericUpDown32.Value = 1
        End Try
        ' The box and the slider share one Try. If either assignment fails, both are reset to 80,
        ' so the two controls stay in step.
        Try
            NumericUpDown34.Value = CInt(TmpConf("motion.animation_compose_alpha.int"))
            TrackBar8.Value = TmpConf("motion.animation_compose_alpha.int")
        Catch ex As Exception
            NumericUpDown34.Value = 80
            TrackBar8.Value = 80
        End Try

        CheckBox65.Checked = TmpConf("motion.dirymd.bool")
        CheckBox66.Checked = TmpConf("motion.dirhour.bool")
        CheckBox67.Checked = TmpConf("motion.dirmin.bool")

        'email
        TextBox15.Text = TmpConf("mail.subject.str")
        CheckBox38.Checked = TmpConf("mail.smtp_auth_flag.bool")
        ' Only auth types 0, 1 and 2 select a radio button. Any other number leaves the three
        ' buttons as the previous profile set them.
        Select Case CInt(TmpConf("mail.smtp_auth_type.int"))
            Case 0
                RadioButton22.Checked = True
            Case 1
                RadioButton23.Checked = True
            Case 2
                RadioButton24.Checked = True
        End Select
        ' Port and timeout are shown as plain text, so no range check is made on them here.
        TextBox21.Text = TmpConf("mail.smtp_port.int")
        TextBox20.Text = TmpConf("mail.from.str")
        TextBox35.Text = TmpConf("mail.from_name.str")
        TextBox18.Text = TmpConf("mail.smtp_server.str")
        TextBox16.Text = TmpConf("mail.user.str")
        TextBox17.Text = TmpConf("mail.pass.str")
        CheckBox36.Checked = TmpConf("mail.email_1_flag.bool")
        CheckBox27.Checked = TmpConf("mail.email_1_attach.bool")
        CheckBox19.Checked = TmpConf("mail.email_1_interval_flag.bool")
        CheckBox81.Checked = TmpConf("mail.email_1_motion_flag.bool")
        CheckBox84.Checked = TmpConf("mail.email_1_report_flag.bool")
        TextBox9.Text = TmpConf("mail.email_1.str")
        CheckBox35.Checked = TmpConf("mail.email_2_flag.bool")
        CheckBox28.Checked = TmpConf("mail.email_2_attach.bool")
        CheckBox129.Checked = TmpConf("mail.email_2_interval_flag.bool")
        CheckBox82.Checked = TmpConf("mail.email_2_motion_flag.bool")
        CheckBox85.Checked = TmpConf("mail.email_2_report_flag.bool")
        TextBox10.Text = TmpConf("mail.email_2.str")
        CheckBox29.Checked = TmpConf("mail.email_3_attach.bool")
        CheckBox34.Checked = TmpConf("mail.email_3_flag.bool")
        CheckBox130.Checked = TmpConf("mail.email_3_interval_flag.bool")
        CheckBox83.Checked = TmpConf("mail.email_3_motion_flag.bool")
        CheckBox86.Checked = TmpConf("mail.email_3_report_flag.bool")
        TextBox11.Text = TmpConf("mail.email_3.str")
        TextBox39.Text = TmpConf("mail.timeout.int")

        'server
        CheckBox17.Checked = TmpConf("server.snap_flag.bool")
        Try
            ' A port that cannot be applied falls back to DF_LISTEN_PORT.
            NumericUpDown27.Value = CInt(TmpConf("server.snap_port.int"))
        Catch ex As Exception
            NumericUpDown27.Value = DF_LISTEN_PORT
        End Try
        ' TextBoxChanged does not run while a profile loads, so the server follows the flag here.
        If frmServer.isRunning <> CheckBox17.Checked Then
            frmServer.isRunning = CheckBox17.Checked
        End If
        TextBox22.Text = TmpConf("server.snap_email.str")
        CheckBox78.Checked = TmpConf("server.pic_time_flag.bool")
        ' set_listbox_time_str fills the list box from one stored string of times.
        set_listbox_time_str(ListBox2, TmpConf("server.pic_time_time.str"))
        CheckBox79.Checked = TmpConf("server.pic_interval_flag.bool")
        CheckBox41.Checked = TmpConf("server.pic_motion_flag.bool")
        CheckBox80.Checked = TmpConf("server.pic_snap_flag.bool")
        CheckBox18.Checked = TmpConf("server.pic_report_flag.bool")

        CheckBox71.Checked = TmpConf("report.flag.bool")
        CheckBox72.Checked = TmpConf("report.attach.bool")
        CheckBox74.Checked = TmpConf("report.delete.bool")
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("report.send_time.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker15.Value = TmpTime
        Catch ex As Exception
        End Try
        set_listbox_time_str(ListBox1, TmpConf("report.capture_time.str"))
        CheckBox102.Checked = TmpConf("report.log_send.bool")
        CheckBox116.Checked = TmpConf("report.log_clear.bool")
        CheckBox136.Checked = TmpConf("report.image_processing.bool")

        CheckBox64.Checked = TmpConf("image.auto_delete_flag.bool")
        Try
            NumericUpDown24.Value = CInt(TmpConf("image.auto_delete_day.int"))
        Catch ex As Exception
            NumericUpDown24.Value = 3
        End Try
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("image.auto_delete_time.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker13.Value = TmpTime
        Catch ex As Exception
        End Try
        CheckBox68.Checked = TmpConf("motion.auto_delete_flag.bool")
        Try
            NumericUpDown25.Value = CInt(TmpConf("motion.auto_delete_day.int"))
        Catch ex As Exception
            NumericUpDown25.Value = 3
        End Try
        TmpString = String.Format("{0}/{1}/{2} {3}", NowTime.Year, NowTime.Month, NowTime.Day, TmpConf("motion.auto_delete_time.str"))
        Date.TryParse(TmpString, TmpTime)
        Try
            DateTimePicker14.Value = TmpTime
        Catch ex As Exception
        End Try

        ' set_report_timer is called only after the report and auto-delete pickers above hold this
        ' profile's values.
        set_report_timer()

        'monitor
        CheckBox100.Checked = False
        ' The monitor choices on this form and on frmMon are first reset to the default, with
        ' RadioButton33 on and the others off. This stops a choice left by the previous profile
        ' from surviving, since CheckBox100 is not cleared by choosing a radio button.
        RadioButton31.Checked = False
        RadioButton32.Checked = False
        RadioButton33.Checked = True
        frmMon.CheckBox100.Checked = False
        frmMon.RadioButton31.Checked = False
        frmMon.RadioButton32.Checked = False
        frmMon.RadioButton33.Checked = True
        ' The stored name is compared in upper case, so "video" and "VIDEO" are treated alike.
        ' VIDEO sets only the check box, CAPTURE and NET each pick a radio button, and
        ' VIDEO/CAPTURE and VIDEO/NET set both. Any other name keeps the default.
        Dim TmpUpperName As String = CStr(TmpConf("monitor.disp_name.str")).ToUpper
        If TmpUpperName = "VIDEO" Then
            CheckBox100.Checked = True
            frmMon.CheckBox100.Checked = True
        ElseIf TmpUpperName = "CAPTURE" Then
            RadioButton31.Checked = True
            frmMon.RadioButton31.Checked = True
        ElseIf TmpUpperName = "NET" Then
            RadioButton32.Checked = True
            frmMon.RadioButton32.Checked = True
        ElseIf TmpUpperName = "VIDEO/CAPTURE" Then
            CheckBox100.Checked = True
            RadioButton31.Checked = True
            frmMon.CheckBox100.Checked = True
            frmMon.RadioButton31.Checked = True
        ElseIf TmpUpperName = "VIDEO/NET" Then
            CheckBox100.Checked = True
            RadioButton32.Checked = True
            frmMon.CheckBox100.Checked = True
            frmMon.RadioButton32.Checked = True
        End If

        'snapviewer
        TextBox40.Text = TmpConf("snapviewer.cmd.str")
        ' An empty stored command keeps the current ApplicationSnapViewer and shows it in the box.
        ' A non-empty command replaces the shared value.
        If TextBox40.Text = "" Then
            TextBox40.Text = ApplicationSnapViewer
        Else
            ApplicationSnapViewer = TextBox40.Text
        End If

        'その他
        Dim TmpLogSize As Integer
        ' The log size is clamped to NumericUpDown47's Minimum and Maximum, the same way as the
        ' mosaic sizes.
        TmpLogSize = TmpConf("log.logsize.int")
        If TmpLogSize < NumericUpDown47.Minimum Then TmpLogSize = NumericUpDown47.Minimum
        If TmpLogSize > NumericUpDown47.Maximum Then TmpLogSize = NumericUpDown47.Maximum
        NumericUpDown47.Value = TmpLogSize

        CheckBox127.Checked = TmpConf("log.file_flag.bool")
        CheckBox128.Checked = TmpConf("log.text_flag.bool")
        CheckBox101.Checked = TmpConf("log.disp_all_log.bool")

        ' The two viewer buttons are enabled only when the viewer path names an existing file. The
        ' check uses the path as it stands after the snapviewer step above.
        Dim ExistSnapViewer As Boolean = File.Exists(ApplicationSnapViewer)
        Button60.Enabled = ExistSnapViewer
        Button61.Enabled = ExistSnapViewer

        Return True
    End Function

End Class
