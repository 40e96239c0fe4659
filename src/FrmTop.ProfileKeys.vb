' Builds the form's default settings table and converts setting values to and from form controls.
' init_profile returns a new Hashtable of defaults whose keys read "section.name.type". Defaults
' that cannot be written as literals come from init_compose_string and string_position. The
' remaining helpers map selections between controls and stored values: five radio buttons to a
' position number, rotation buttons to an angle, grayscale buttons to an index, and a ListBox to a
' comma-separated string. Each getter is paired with a setter, so a value read from the controls
' can be written back.
Imports System.IO

Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every key with a literal or computed default and returns the table. The suffix of most
    ''' keys names the intended type, but the stored value does not always match it: the border
    ''' colour keys end in ".str" and hold an Integer. Code that reads these values back must take
    ''' them as they are stored here.
    ''' </summary>
    Public Function init_profile() As Hashtable
        ' compose_hash is only a scratch table. init_compose_string must fill it before the font
        ' defaults below are built, because they read its "timestamp", "camera" and "place"
        ' entries. The table is not returned.
        Dim compose_hash As Hashtable = New Hashtable
        init_compose_string(compose_hash)

        Dim profile_hash As Hashtable = New Hashtable
        'device
        profile_hash.Item("common.version.str") = ""
        profile_hash.Item("device.name.str") = ""
        profile_hash.Item("device.size.str") = ""
        'image
        profile_hash.Item("image.path.str") = Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), ApplicationShortName)
        profile_hash.Item("image.format.str") = DF_IMAGE_DEFAULT_FORMAT
        profile_hash.Item("image.header.str") = ""
        profile_hash.Item("image.quality.int") = DF_JPEG_DEFAULT_QUALITY
        profile_hash.Item("image.rotate.int") = 0
        profile_hash.Item("image.updown.bool") = False
        profile_hash.Item("image.leftright.bool") = False
        profile_hash.Item("image.auto_delete_flag.bool") = False
        profile_hash.Item("image.auto_delete_day.int") = 3
        ' String.Format with no arguments returns its text unchanged. Times are therefore stored
        ' as plain "HH:mm:ss" strings, not as DateTime values.
        profile_hash.Item("image.auto_delete_time.str") = String.Format("00:00:00")
        'compose
        profile_hash.Item("compose.camera_name.str") = ""
        profile_hash.Item("compose.place_name.str") = ""
        profile_hash.Item("compose.timestamp_disp.bool") = True
        profile_hash.Item("compose.camera_disp.bool") = True
        profile_hash.Item("compose.place_disp.bool") = True
        ' Each font default is the string form of the matching compose_hash entry. If
        ' init_compose_string leaves out a key, Nothing is passed to ComposeStringStruct2str.
        profile_hash.Item("compose.timestamp_font.str") = ComposeStringStruct2str(compose_hash.Item("timestamp"))
        profile_hash.Item("compose.camera_font.str") = ComposeStringStruct2str(compose_hash.Item("camera"))
        profile_hash.Item("compose.place_font.str") = ComposeStringStruct2str(compose_hash.Item("place"))
        ' The flag is True and the second of the five options is set, so the array is {False,
        ' True, False, False, False}. The first True is at index 1, and the result is 1 + 1 = 2.
        ' The camera and place calls below give 3 and 4 in the same way, so the three strings
        ' start in different positions.
        profile_hash.Item("compose.timestamp_pos.int") = string_position(True, False, True, False, False, False)
        profile_hash.Item("compose.camera_pos.int") = string_position(True, False, False, True, False, False)
        profile_hash.Item("compose.place_pos.int") = string_position(True, False, False, False, True, False)
        profile_hash.Item("compose.timestamp_border.bool") = True
        profile_hash.Item("compose.camera_border.bool") = True
        profile_hash.Item("compose.place_border.bool") = True
        ' Color.ToArgb stores black as an Integer ARGB value, even though the key ends in ".str".
        profile_hash.Item("compose.timestamp_border_color.str") = Color.Black.ToArgb
        profile_hash.Item("compose.camera_border_color.str") = Color.Black.ToArgb
        profile_hash.Item("compose.place_border_color.str") = Color.Black.ToArgb
        ' A width of 1 is the lowest value conv_border_width allows, so these defaults already
        ' fall within its 1 to 100 range.
        profile_hash.Item("compose.timestamp_border_width.int") = 1
        profile_hash.Item("compose.camera_border_width.int") = 1
        profile_hash.Item("compose.place_border_width.int") = 1
        profile_hash.Item("compose.capture_flag.bool") = False
        profile_hash.Item("compose.capture_image.str") = ""
        profile_hash.Item("compose.capture_alpha.int") = 50
        profile_hash.Item("compose.net_flag.bool") = False
        profile_hash.Item("compose.net_image.str") = ""
        profile_hash.Item("compose.net_alpha.int") = 50
        profile_hash.Item("compose.net_mozaic_flag.bool") = False
        profile_hash.Item("compose.net_mozaic_width.int") = 8
        profile_hash.Item("compose.net_mozaic_height.int") = 8
        profile_hash.Item("compose.net_mozaic_both.bool") = True
        profile_hash.Item("compose.net_grayscale_flag.bool") = False
        profile_hash.Item("compose.net_grayscale_mode.int") = 0
        profile_hash.Item("compose.net_sharp_flag.bool") = False
        profile_hash.Item("compose.net_soft_flag.bool") = False
        profile_hash.Item("compose.net_edge_flag.bool") = False
        profile_hash.Item("compose.net_2value_flag.bool") = False
        profile_hash.Item("compose.net_2value_value.int") = 127
        profile_hash.Item("compose.net_nega_flag.bool") = False

        'start
        profile_hash.Item("start.power.bool") = False
        profile_hash.Item("start.monitor.bool") = False
        profile_hash.Item("start.capture.bool") = False
        profile_hash.Item("start.interval.bool") = False
        profile_hash.Item("start.motion.bool") = False
        profile_hash.Item("capture.close.int") = 5 '確認画面表示時間
        profile_hash.Item("capture.interval.int") = 100
        profile_hash.Item("capture.user_interval.int") = 1
        profile_hash.Item("capture.compare.bool") = True
        profile_hash.Item("capture.compare_time.int") = 5
        profile_hash.Item("capture.buffer_size.int") = 5
        profile_hash.Item("capture.dirhour.bool") = True
        profile_hash.Item("capture.dirmin.bool") = False
        profile_hash.Item("capture.dirsec.bool") = False
        'timer
        profile_hash.Item("start.timer.bool") = False
        profile_hash.Item("start.timer_email.bool") = False
        ' The three timer slots share one layout. Each has start and end times with their own
        ' enable flags. The text defaults run from 00:00:00 to 23:59:59, and the detect frame
        ' count is 3. Only the slot number in the key changes.
        profile_hash.Item("start.timer_1_start_flag.bool") = False
        profile_hash.Item("start.timer_1_start.str") = String.Format("00:00:00")
        profile_hash.Item("start.timer_1_end_flag.bool") = False
        profile_hash.Item("start.timer_1_end.str") = String.Format("23:59:59")
        profile_hash.Item("start.timer_1_detect_frame.int") = 3
        profile_hash.Item("start.timer_1_detect_flag.bool") = True
        profile_hash.Item("start.timer_1_motion_flag.bool") = False
        profile_hash.Item("start.timer_1_interval_flag.bool") = False
        profile_hash.Item("start.timer_2_start_flag.bool") = False
        profile_hash.Item("start.timer_2_start.str") = String.Format("00:00:00")
        profile_hash.Item("start.timer_2_end_flag.bool") = False
        profile_hash.Item("start.timer_2_end.str") = String.Format("23:59:59")
        profile_hash.Item("start.timer_2_detect_frame.int") = 3
        profile_hash.Item("start.timer_2_detect_flag.bool") = True
        profile_hash.Item("start.timer_2_motion_flag.bool") = False
        profile_hash.Item("start.timer_2_interval_flag.bool") = False
        profile_hash.Item("start.timer_3_start_flag.bool") = False
        profile_hash.Item("start.timer_3_start.str") = String.Format("00:00:00")
        profile_hash.Item("start.timer_3_end_flag.bool") = False
        profile_hash.Item("start.timer_3_end.str") = String.Format("23:59:59")
        profile_hash.Item("start.timer_3_detect_frame.int") = 3
        profile_hash.Item("start.timer_3_detect_flag.bool") = True
        profile_hash.Item("start.timer_3_motion_flag.bool") = False
        profile_hash.Item("start.timer_3_interval_flag.bool") = False
        'sound
        profile_hash.Item("sound.time_1_flag.bool") = False
        profile_hash.Item("sound.time_1_start.str") = String.Format("00:00:00")
        profile_hash.Item("sound.time_1_end.str") = String.Format("00:00:00")
        profile_hash.Item("sound.time_1_file1.str") = ""
        profile_hash.Item("sound.time_1_file2.str") = ""
        profile_hash.Item("sound.time_1_file3.str") = ""
        profile_hash.Item("sound.time_1_folder.bool") = False
        profile_hash.Item("sound.time_1_cont_flag.bool") = False
        profile_hash.Item("sound.time_1_loop_flag.bool") = False
        profile_hash.Item("sound.time_2_flag.bool") = False
        profile_hash.Item("sound.time_2_start.str") = String.Format("00:00:00")
        profile_hash.Item("sound.time_2_end.str") = String.Format("00:00:00")
        profile_hash.Item("sound.time_2_file1.str") = ""
        profile_hash.Item("sound.time_2_file2.str") = ""
        profile_hash.Item("sound.time_2_file3.str") = ""
        profile_hash.Item("sound.time_2_folder.bool") = False
        profile_hash.Item("sound.time_2_cont_flag.bool") = False
        profile_hash.Item("sound.time_2_loop_flag.bool") = False
        profile_hash.Item("sound.time_3_flag.bool") = False
        profile_hash.Item("sound.time_3_start.str") = String.Format("00:00:00")
        profile_hash.Item("sound.time_3_end.str") = String.Format("00:00:00")
        profile_hash.Item("sound.time_3_file1.str") = ""
        profile_hash.Item("sound.time_3_file2.str") = ""
        profile_hash.Item("sound.time_3_file3.str") = ""
        profile_hash.Item("sound.time_3_folder.bool") = False
        profile_hash.Item("sound.time_3_cont_flag.bool") = False
        profile_hash.Item("sound.time_3_loop_flag.bool") = False
        profile_hash.Item("sound.wait_flag.bool") = False
        profile_hash.Item("sound.wait_file.str") = ""
        profile_hash.Item("sound.start_flag.bool") = False
        profile_hash.Item("sound.start_file.str") = ""
        'interval
        profile_hash.Item("interval.copy_image.bool") = True
        profile_hash.Item("interval.send_email.bool") = True
        profile_hash.Item("interval.image_processing.bool") = False
        'motion
        profile_hash.Item("motion.image_processing.bool") = False
        profile_hash.Item("motion.send_email.bool") = True
        profile_hash.Item("motion.start_time.int") = 60
        profile_hash.Item("motion.detect_flag.bool") = True
        profile_hash.Item("motion.detect_frame.int") = 3
        profile_hash.Item("motion.cont_flag.bool") = True
        profile_hash.Item("motion.cont_time.int") = 10
        profile_hash.Item("motion.stop_flag.bool") = True
        profile_hash.Item("motion.stop_time.int") = 1
        profile_hash.Item("motion.restart_flag.bool") = True
        profile_hash.Item("motion.restart_time.int") = 1
        profile_hash.Item("motion.unit.int") = 1
        profile_hash.Item("motion.sum.int") = 0
        profile_hash.Item("motion.alpha.int") = 50
        profile_hash.Item("motion.common_flag.bool") = False
        profile_hash.Item("motion.point_sum_both.bool") = True
        profile_hash.Item("motion.disp_threshold_flag.bool") = True
        profile_hash.Item("motion.disp_resion_flag.bool") = False
        profile_hash.Item("motion.compose_status.bool") = False
        profile_hash.Item("motion.compose_time.bool") = False
        profile_hash.Item("motion.copy_image.bool") = False
        profile_hash.Item("motion.copy_image_path.str") = ""
        profile_hash.Item("motion.format.str") = "JPEG"
        profile_hash.Item("motion.quality.int") = DF_JPEG_DEFAULT_QUALITY
        profile_hash.Item("motion.rotate_flag.bool") = False
        ' The default thumbnail is 240 wide by 180 high. The height key is set before the width
        ' key, but the order does not matter in a Hashtable.
        profile_hash.Item("motion.thumb_height.int") = 180
        profile_hash.Item("motion.thumb_width.int") = 240
        profile_hash.Item("motion.animation_flag.bool") = False
        profile_hash.Item("motion.animation_frame.int") = 1
        profile_hash.Item("motion.animation_compose_flag.bool") = True
        profile_hash.Item("motion.animation_compose_frame.int") = 1
        profile_hash.Item("motion.animation_compose_alpha.int") = 80
        profile_hash.Item("motion.auto_delete_flag.bool") = False
        profile_hash.Item("motion.auto_delete_day.int") = 3
        profile_hash.Item("motion.auto_delete_time.str") = String.Format("00:00:00")
        profile_hash.Item("motion.dirymd.bool") = False
        profile_hash.Item("motion.dirhour.bool") = False
        profile_hash.Item("motion.dirmin.bool") = False

        'mail
        profile_hash.Item("mail.subject.str") = ""
        ' SMTP authentication is on by default with type 0 and port 25. The server, user and
        ' password are empty strings.
        profile_hash.Item("mail.smtp_auth_flag.bool") = True
        profile_hash.Item("mail.smtp_auth_type.int") = 0
        profile_hash.Item("mail.smtp_port.int") = 25
        profile_hash.Item("mail.from.str") = ""
        profile_hash.Item("mail.from_name.str") = ""
        profile_hash.Item("mail.smtp_server.str") = ""
        profile_hash.Item("mail.user.str") = ""
        profile_hash.Item("mail.pass.str") = ""
        ' The three e-mail recipient slots repeat one layout. Each slot starts disabled, with its
        ' motion and report flags True and its interval flag False.
        profile_hash.Item("mail.email_1_flag.bool") = False
        profile_hash.Item("mail.email_1_attach.bool") = False
        profile_hash.Item("mail.email_1_interval_flag.bool") = False
        profile_hash.Item("mail.email_1_motion_flag.bool") = True
        profile_hash.Item("mail.email_1_report_flag.bool") = True
        profile_hash.Item("mail.email_1.str") = ""
        profile_hash.Item("mail.email_2_flag.bool") = False
        profile_hash.Item("mail.email_2_attach.bool") = False
        profile_hash.Item("mail.email_2_interval_flag.bool") = False
        profile_hash.Item("mail.email_2_motion_flag.bool") = True
        profile_hash.Item("mail.email_2_report_flag.bool") = True
        profile_hash.Item("mail.email_2.str") = ""
        profile_hash.Item("mail.email_3_flag.bool") = False
        profile_hash.Item("mail.email_3_attach.bool") = False
        profile_hash.Item("mail.email_3_interval_flag.bool") = False
        profile_hash.Item("mail.email_3_motion_flag.bool") = True
        profile_hash.Item("mail.email_3_report_flag.bool") = True
        profile_hash.Item("mail.email_3.str") = ""
        profile_hash.Item("mail.timeout.int") = 1000
        'server
        profile_hash.Item("server.snap_flag.bool") = False
        profile_hash.Item("server.snap_port.int") = DF_LISTEN_PORT
        profile_hash.Item("server.snap_email.str") = ""
        profile_hash.Item("server.pic_time_flag.bool") = False
        profile_hash.Item("server.pic_time_time.str") = ""
        profile_hash.Item("server.pic_interval_flag.bool") = False
        profile_hash.Item("server.pic_motion_flag.bool") = False
        profile_hash.Item("server.pic_snap_flag.bool") = False
        profile_hash.Item("server.pic_report_flag.bool") = False
        'report
        profile_hash.Item("report.flag.bool") = False
        profile_hash.Item("report.attach.bool") = False
        profile_hash.Item("report.delete.bool") = True
        profile_hash.Item("report.send_time.str") = String.Format("00:00:00")
        profile_hash.Item("report.capture_time.str") = ""
        profile_hash.Item("report.log_send.bool") = True
        profile_hash.Item("report.log_clear.bool") = True
        'monitor
        profile_hash.Item("monitor.disp_name.str") = "VIDEO"
        'snapviewer
        profile_hash.Item("snapviewer.cmd.str") = ApplicationSnapViewer
        'log
        profile_hash.Item("log.logsize.int") = 50
        profile_hash.Item("log.file_flag.bool") = True
        profile_hash.Item("log.text_flag.bool") = True
        profile_hash.Item("log.disp_all_log.bool") = False
        'report
        profile_hash.Item("report.image_processing.bool") = False
        'flag
        profile_hash.Item("_init_flag") = True

        ' A new table is built on every call, so a caller can change the result without affecting
        ' later calls.
        Return profile_hash
    End Function

    ''' <summary>
    ''' Clamps a border width to the range 1 to 100. For example, 0 or a negative value becomes 1,
    ''' 250 becomes 100, and 7 is returned unchanged.
    ''' </summary>
    Public Function conv_border_width(ByVal width As Integer) As Integer
        If (width < 1) Then
            width = 1
        End If
        If (width > 100) Then
            width = 100
        End If
        Return width
    End Function

    ''' <summary>
    ''' 文字列の表示位置(compose_stringの位置番号)を得る。flagがFalseなら0(表示しない)、
    ''' それ以外はチェックされたラジオボタンr1～r5(左上,左下,右上,右下,中央)の順に1～5。
    ''' </summary>
    Private Function string_position(ByVal flag As Boolean, ByVal r1 As Boolean, ByVal r2 As Boolean, ByVal r3 As Boolean, ByVal r4 As Boolean, ByVal r5 As Boolean) As Integer
        ' When flag is False, the method returns 0 at once and ignores the five options.
        If Not flag Then Return 0
        Dim list() As Boolean = {r1, r2, r3, r4, r5}
        ' The first True wins. If r2 and r4 are both True, the result is 2.
        For i As Integer = 0 To list.Length - 1
            If list(i) Then Return i + 1
        Next
        ' When flag is True but none of the five options is True, the result is 0, the same as a
        ' disabled flag.
        Return 0
    End Function

    ' 文字列の表示位置(1～5)をラジオボタンに反映する
    Private Sub set_radio_position(ByVal pos As Integer, ByVal r1 As RadioButton, ByVal r2 As RadioButton, ByVal r3 As RadioButton, ByVal r4 As RadioButton, ByVal r5 As RadioButton)
        Dim list() As RadioButton = {r1, r2, r3, r4, r5}
        ' Values outside 1 to 5, including 0, change nothing. The buttons keep whatever state they
        ' had before. For example, pos 3 checks r3, and pos 6 is ignored.
        If pos >= 1 And pos <= list.Length Then
            list(pos - 1).Checked = True
        End If
    End Sub

    ' 回転角度(0,90,180,270)
    Private Function get_rotate_value() As Integer
        ' Only buttons 17 to 19 are tested. If none of them is checked, the method returns 0,
        ' which set_rotate_value maps to RadioButton16.
        If RadioButton17.Checked Then Return 90
        If RadioButton18.Checked Then Return 180
        If RadioButton19.Checked Then Return 270
        Return 0
    End Function

    Private Sub set_rotate_value(ByVal v As Integer)
        ' Any value other than 90, 180 or 270 checks RadioButton16. For example, 45 is stored back
        ' as 0 the next time get_rotate_value runs.
        Select Case v
            Case 90
                RadioButton17.Checked = True
            Case 180
                RadioButton18.Checked = True
            Case 270
                RadioButton19.Checked = True
            Case Else
                RadioButton16.Checked = True
        End Select
    End Sub

    ' グレイスケール合成方法(0:高品位 1:通常 2:赤 3:緑 4:青)
    Private Function get_grayscale_mode() As Integer
        ' The array index is the stored mode. Reordering this array, or the one in
        ' set_grayscale_mode, changes what saved values mean, so the two arrays must stay in the
        ' same order.
        Dim list() As RadioButton = {RadioButton34, RadioButton35, RadioButton36, RadioButton37, RadioButton38}
        For i As Integer = 0 To list.Length - 1
            ' The first checked button gives the result. If none is checked, the mode is 0.
            If list(i).Checked Then Return i
        Next
        Return 0
    End Function

    Private Sub set_grayscale_mode(ByVal v As Integer)
        Dim list() As RadioButton = {RadioButton34, RadioButton35, RadioButton36, RadioButton37, RadioButton38}
        ' A mode outside 0 to 4 is replaced with 0. For example, 7 checks RadioButton34, so an
        ' out-of-range saved value never causes an index error.
        If v < 0 Or v >= list.Length Then v = 0
        list(v).Checked = True
    End Sub

    ' リストボックスの時刻をカンマ区切りの文字列にする
    Private Function get_listbox_time_str(ByVal lb As ListBox) As String
        ' Each item is converted with CStr and joined with commas and no spaces. The items
        ' "08:00:00" and "12:30:00" give "08:00:00,12:30:00", and an empty ListBox gives "".
        Dim list As New List(Of String)
        For Each item As Object In lb.Items
            list.Add(CStr(item))
        Next
        Return String.Join(",", list.ToArray())
    End Function

    ' カンマ区切りの時刻をリストボックスに設定する
    Private Sub set_listbox_time_str(ByVal lb As ListBox, ByVal str As String)
        ' The list is cleared first, so the string replaces the current items instead of adding to
        ' them.
        lb.Items.Clear()
        ' Empty and blank pieces are skipped, and the rest are trimmed. For example, " 08:00:00,
        ' ,09:00:00" adds two items, and an empty string adds none. Duplicate times are kept.
        For Each item As String In Split(str, ",")
            If item.Trim() <> "" Then lb.Items.Add(item.Trim())
        Next
    End Sub

End Class
