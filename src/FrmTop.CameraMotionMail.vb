' Drives the camera and what is done with its frames: connect_device builds and runs a DirectShow
' capture graph that CreateGraph completes with a sample grabber and a renderer shown in the
' monitor's PictureBox1, WndProc watches the graph's events and ReleaseGraph takes it down.
' detect_moving_frame compares the enabled areas of successive frames, decides when a change or
' stillness has lasted long enough, and passes each judged frame to alert_detect_result.
' alert_detect_result keeps the detection state in the form's fields and saves, uploads, mails and
' plays sounds for each notice. Interval pictures follow a shorter path through interval_picture.
' Detection, interval, timer and report mails go through send_attach_email with the mail tab's
' SMTP settings, and write_log stamps messages for the log file, which rotates by size, and for
' the screen.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the current profile after a Yes/No confirmation. Profile numbers of 0 and below are
    ''' refused, so profile 0 always remains. The entry removed from ComboBox2 is found by
    ''' SelectedIndex rather than by value, so the combo's selected entry is taken to be
    ''' ApplicationCurrentProfile.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If ApplicationCurrentProfile <= 0 Then
            Dim s As String
            s = "プロファイル番号0は削除できません"
            MessageBox.Show(s, ApplicationName)
            Exit Sub
        End If
        Dim h As Hashtable
        Dim sel_idx As Integer
        Dim result As DialogResult
        result = MessageBox.Show("プロファイル番号(" & ApplicationCurrentProfile & ")の設定情報を削除してもよろしいですか？" & vbCrLf & "本操作はやり直しできませんのでご注意ください", ApplicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
        If result <> DialogResult.Yes Then
            Exit Sub
        End If
        ' InitValue maps a profile number to its settings Hashtable, and the "_file_flag" key
        ' marks a profile that has a file on disk. When that file can't be deleted, the handler
        ' returns before InitValue or the combo is touched, so memory and disk stay matched.
        h = InitValue(ApplicationCurrentProfile)
        If h.ContainsKey("_file_flag") Then
            If delete_profile(ApplicationCurrentProfile) = False Then
                Dim s As String
                s = "プロファイルファイルを削除できません(存在しないか、削除する権限がありません)"
                MessageBox.Show(s, ApplicationName)
                Exit Sub
            End If
        End If
        InitValue.Remove(ApplicationCurrentProfile)
        sel_idx = ComboBox2.SelectedIndex
        ComboBox2.Items.RemoveAt(sel_idx)
        ' After the removal, the entry before the deleted one is selected. When the first entry
        ' was deleted, the code sets no selection.
        If sel_idx > 0 Then
            ComboBox2.SelectedIndex = sel_idx - 1
        End If
    End Sub

    ''' <summary>
    ''' Adds a profile numbered one above the highest number listed in ComboBox2, so gaps are not
    ''' reused: entries 0, 1 and 3 give 4. With an empty list max_prof_num stays -1 and nothing is
    ''' added. The defaults from init_profile are stored in InitValue before the number is added to
    ''' the combo and selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim max_prof_num As Integer
        Dim i As Integer
        Dim v As Integer
        Dim h As Hashtable
        Dim new_prof_num As Integer
        Dim idx As Integer
        max_prof_num = -1
        For i = 0 To ComboBox2.Items.Count - 1
            ' Each combo item is a profile number, and this assignment converts it to Integer for
            ' the comparison.
            v = ComboBox2.Items.Item(i)
            If v > max_prof_num Then
                max_prof_num = v
            End If
        Next
        If max_prof_num < 0 Then
            Exit Sub
        End If
        new_prof_num = max_prof_num + 1
        h = init_profile()
        InitValue.Item(new_prof_num) = h
        idx = ComboBox2.Items.Add(new_prof_num)
        If idx >= 0 Then
            ComboBox2.SelectedIndex = idx
        End If
    End Sub

    Private Sub disp_version()
        Dim s As String
        s = ""
        s = ApplicationName & " Version" & ApplicationVersion
        s = s & vbCrLf
        s = s & vbCrLf & ApplicationCopyright
        MessageBox.Show(s, ApplicationName)
    End Sub

    ''' <summary>
    ''' Opens the device form modally with this form as its p_form, and disposes it once it closes.
    ''' </summary>
    Private Sub Btn_Device_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Device.Click
        Dim f As New FrmDevice
        f.p_form = Me
        f.ShowDialog(Me)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Splits a device name of the form name#n into the name and a skip count for AddFilter.
    ''' "Cam#3" gives "Cam" and 2; values of 2 or more are lowered by one, so "#1" and "#2" both
    ''' give 1. A name without "#", or with more than one, is returned whole with skp 0.
    ''' </summary>
    Public Function check_camera_name(ByVal camera_name As String, ByRef skp As Integer) As String
        Dim r As String
        Dim v() As String
        r = camera_name
        skp = 0
        v = Split(camera_name, "#")
        If v.Length = 2 Then
            r = v(0)
            skp = v(1)
            If skp >= 2 Then
                skp = skp - 1
            End If
        End If
        check_camera_name = r
    End Function

    ''' <summary>
    ''' Opens camera_name at resolution, written "WxH" such as "640x480", and runs it. The steps
    ''' are: new graph, capture filter added by name and skip count, its capture pin found, the
    ''' matching format set, CreateGraph adding grabber and renderer, graph events routed to this
    ''' window, then Run. On False, mes carries the reason for the early failures; a Run failure
    ''' shows a message box instead, and a CreateGraph failure is only logged.
    ''' </summary>
    Public Function connect_device(ByVal camera_name As String, ByVal resolution As String, ByRef mes As String) As Boolean
        Dim pGraph As DirectShowDefine.IGraphBuilder = Nothing
        Dim pVCap As DirectShowDefine.IBaseFilter = Nothing
        Dim pVCapPin As DirectShowDefine.IPin = Nothing
        Dim vih As DirectShowDefine.AMMediaType
        Dim format_idx As Integer
        Dim temp_format As String
        Dim cnt As Integer
        Dim hr As Integer
        Dim hr_run As Integer
        Dim pMediaEvent As DirectShowDefine.IMediaEventEx
        Dim pMediaCtrl As DirectShowDefine.IMediaControl
        pGraph = DirectShowUtility.CreateNewGraph
        If pGraph Is Nothing Then
            Return False
        End If
        Try
            Dim skp_pos As Integer
            Dim c_name As String
            skp_pos = 0
            ' check_camera_name strips any #n suffix, so devices sharing one name are told apart
            ' by skp_pos.
            c_name = check_camera_name(camera_name, skp_pos)
            pVCap = DirectShowUtility.AddFilter(pGraph, _
                                                DirectShowDefine.GUIDString.FilterCategory.CLSID_VideoInputDeviceCategory, _
                                                c_name, _
                                                skp_pos, _
                                                "")
            If pVCap Is Nothing Then
                Throw New System.Exception("選択したデバイスは使用できません。")
            End If
        Catch ex As Exception
            mes = ex.Message
        End Try
        ' A failure while adding the device gives False with its message in mes.
        If pVCap Is Nothing Then
            If Marshal.IsComObject(pGraph) Then Marshal.ReleaseComObject(pGraph)
            Return False
        End If
        pVCapPin = DirectShowUtility.FindPin(pVCap, "キャプチャ")
        If pVCapPin Is Nothing Then
            mes = "出力ピンが見つかりません"
            If Marshal.IsComObject(pGraph) Then Marshal.ReleaseComObject(pGraph)
            Return False
        End If
        ' format_idx stays -1 unless a listed format's size matches. vih is freed in Finally
        ' whether or not SetFormat succeeded.
        vih = Nothing
        format_idx = -1
        cnt = 0
        Try
            Dim format_list As Collection
            format_list = DirectShowUtility.EnumFormat(pVCapPin)
            For Each fi As DirectShowUtility.FORMATINFORMATION In format_list
                ' Formats are compared as "WxH" text, so resolution must be written the same way:
                ' a 1280 by 720 entry matches only "1280x720". The first match wins.
                temp_format = String.Format("{0}x{1}", fi.Size.Width, fi.Size.Height)
                If temp_format = resolution Then
                    format_idx = cnt
                    Exit For
                End If
                cnt = cnt + 1
            Next
            vih = DirectShowUtility.GetFormat(pVCapPin, format_idx)
            DirectShowUtility.SetFormat(pVCapPin, vih)
        Catch ex As Exception
            ' A failure while listing formats only shows a box; format_idx keeps whatever was
            ' found, and the check below decides.
            MsgBox("フォーマットの列挙中に問題が発生しました。" & vbCrLf & "理由：" & ex.Message)
        Finally
            If vih Is Nothing = False Then
                DirectShowUtility.DeleteMediaType(vih)
            End If
        End Try
        ' A resolution the device doesn't offer ends here, and the graph is released.
        If format_idx < 0 Then
            mes = "フォーマットを取得できませんでした"
            If Marshal.IsComObject(pGraph) Then Marshal.ReleaseComObject(pGraph)
            Return False
        End If
        ' CreateGraph sets pGraph to Nothing on failure, so this check tells success from failure.
        CreateGraph(pGraph, pVCapPin)
        If pGraph Is Nothing Then
        Else
            pMediaEvent = pGraph
            ' Graph events are posted to this form as message &H8001, which WndProc reads.
            ' ReleaseGraph removes this notification.
            hr = pMediaEvent.SetNotifyWindow(Me.Handle, &H8001, IntPtr.Zero)
            If hr < 0 Then
                Marshal.ThrowExceptionForHR(hr)
            End If

            pMediaCtrl = pGraph
            hr_run = pMediaCtrl.Run
            pMediaCtrl = Nothing
            ' S_OK (0) and S_FALSE (1, still starting) count as a started camera; a negative
            ' HRESULT releases the graph and reports failure.
            If hr_run < 0 Then
                MessageBox.Show("カメラのONに失敗しました", ApplicationName)
                ReleaseGraph()
                Return False
            Else
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Completes the graph on the capture pin: a sample grabber taking RGB 24 that keeps the last
    ''' sample (mSmp, read with GetCurrentBuffer), then the renderer, whose video window is owned by
    ''' the monitor's PictureBox1, titled with get_camera_text. On success mGrp and mSmp hold the
    ''' graph; on failure pGraph becomes Nothing.
    ''' </summary>
    Private Sub CreateGraph(ByRef pGraph As DirectShowDefine.IGraphBuilder, ByVal pin As DirectShowDefine.IPin)
        Dim pGrabberFilter As DirectShowDefine.IBaseFilter
        Dim pGrabber As DirectShowDefine.ISampleGrabber
        Dim pGrabberIn As DirectShowDefine.IPin
        Dim pGrabberOut As DirectShowDefine.IPin
        Dim mt As DirectShowDefine.AMMediaType
        Dim VidWin As DirectShowDefine.IVideoWindow
        Dim hr As Integer

        ' Grabber setup order: the media type is set before Connect, so the pin negotiates RGB 24.
        ' Render then lets the graph add the renderer after the grabber, and SetBufferSamples
        ' comes last. Each step runs only while hr is non-negative, so the HRESULT logged is the
        ' first one that failed.
        pGrabberFilter = DirectShowUtility.CreateFilter(DirectShowDefine.GUIDString.CLSID_SampleGrabber)
        If pGrabberFilter Is Nothing Then
            write_log("サンプルグラバーを作成できません")
            pGraph = Nothing
            Exit Sub
        End If
        pGrabber = pGrabberFilter
        mt = New DirectShowDefine.AMMediaType
        mt.majorType = DirectShowDefine.GUIDString.MediaType.MEDIATYPE_Video
        mt.subType = DirectShowDefine.GUIDString.MediaSubType.MEDIASUBTYPE_RGB24
        hr = pGrabber.SetMediaType(mt)
        If hr >= 0 Then
            hr = pGraph.AddFilter(pGrabberFilter, "Sample Grabber")
        End If
        If hr >= 0 Then
            pGrabberIn = DirectShowUtility.FindPin(pGrabberFilter, "Input")
            pGrabberOut = DirectShowUtility.FindPin(pGrabberFilter, "Output")
            hr = pGraph.Connect(pin, pGrabberIn)
            If hr >= 0 Then
                hr = pGraph.Render(pGrabberOut)
            End If
        End If
        If hr >= 0 Then
            hr = pGrabber.SetBufferSamples(True)
        End If
        If hr < 0 Then
            write_log("グラフを作成できません(" & Hex(hr) & ")")
            pGraph = Nothing
            Exit Sub
        End If

        ' The graph is cast to its video window interface. Owning that window by PictureBox1 makes
        ' the renderer draw inside the monitor rather than in a window of its own.
        VidWin = pGraph
        VidWin.put_Owner(frmMon.PictureBox1.Handle)
        VidWin.put_Visible(DirectShowDefine.OABool.OATRUE)
        frmMon.Text = get_camera_text()

        ' mGrp and mSmp are set only after every step has succeeded, so ReleaseGraph and
        ' ViewSizeChange see either a complete graph or nothing.
        mGrp = pGraph
        mSmp = pGrabber
        ViewSizeChange()
    End Sub

    ''' <summary>
    ''' Stops the graph, takes the video window off the monitor and drops mGrp and mSmp.
    ''' </summary>
    Private Sub ReleaseGraph()
        ' Stop comes before the notify window and the owner are cleared, so no event or frame is
        ' sent to a detached window. Clearing the owner keeps the renderer window from remaining a
        ' child of PictureBox1.
        If mGrp Is Nothing = False Then
            Dim pMediaCtrl As DirectShowDefine.IMediaControl = mGrp
            Dim pMediaEvent As DirectShowDefine.IMediaEventEx = mGrp
            Dim VidWin As DirectShowDefine.IVideoWindow = mGrp
            pMediaCtrl.Stop()
            pMediaEvent.SetNotifyWindow(IntPtr.Zero, 0, IntPtr.Zero)
            VidWin.put_Visible(DirectShowDefine.OABool.OAFALSE)
            VidWin.put_Owner(IntPtr.Zero)
        End If
        ' Both COM references are released and the fields cleared, so a later connect_device
        ' starts from Nothing. A second call with both fields already Nothing does nothing.
        If mSmp Is Nothing = False AndAlso Marshal.IsComObject(mSmp) Then
            Marshal.ReleaseComObject(mSmp)
        End If
        If mGrp Is Nothing = False AndAlso Marshal.IsComObject(mGrp) Then
            Marshal.ReleaseComObject(mGrp)
        End If
        mSmp = Nothing
        mGrp = Nothing
    End Sub

    ''' <summary>
    ''' Fits the video window into the monitor's PictureBox1 with the frame's aspect, centred.
    ''' </summary>
    Public Sub ViewSizeChange()
        If mGrp Is Nothing Then
            Exit Sub
        End If
        Dim VidWin As DirectShowDefine.IVideoWindow = mGrp
        Dim box_width As Integer = frmMon.PictureBox1.ClientSize.Width
        Dim box_height As Integer = frmMon.PictureBox1.ClientSize.Height
        Dim view_width As Integer = box_width
        Dim view_height As Integer = box_height
        ' The view takes the box width and the frame's height ratio; if that is too tall, it takes
        ' the box height instead. Box 640x480 with frame 1280x720 gives height 640*720\1280 = 360,
        ' placed at (0, 60). Box 800x300 gives height 450, which is too tall, so the view is 300
        ' high and 300*1280\720 = 533 wide, placed at (133, 0). With no known frame size the view
        ' fills the box.
        If compose_capture_width > 0 And compose_capture_height > 0 Then
            view_height = box_width * compose_capture_height \ compose_capture_width
            If view_height > box_height Then
                view_height = box_height
                view_width = box_height * compose_capture_width \ compose_capture_height
            End If
        End If
        VidWin.SetWindowPosition((box_width - view_width) \ 2, (box_height - view_height) \ 2, view_width, view_height)
    End Sub

    ''' <summary>
    ''' Graph events arrive as message &H8001 (SetNotifyWindow in connect_device). Each event is read
    ''' and freed; a lost device turns the camera off.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = &H8001 And mGrp Is Nothing = False Then
            Dim pMediaEvent As DirectShowDefine.IMediaEventEx = mGrp
            Dim lEventCode As Integer
            Dim lParam1 As IntPtr
            Dim lParam2 As IntPtr
            Dim device_lost As Boolean = False
            ' GetEvent with a zero timeout returns a negative HRESULT once the queue is empty, so
            ' one message drains every queued event. FreeEventParams must follow each GetEvent.
            While pMediaEvent.GetEvent(lEventCode, lParam1, lParam2, 0) >= 0
                ' EC_DEVICE_LOST (&H1F) with lParam2 0: the device was removed.
                If lEventCode = &H1F And lParam2 = IntPtr.Zero Then
                    device_lost = True
                End If
                pMediaEvent.FreeEventParams(lEventCode, lParam1, lParam2)
            End While
            If device_lost Then
                write_log("カメラが切断されました")
                CheckBox10.Checked = False
            End If
        End If
        ' The base handler runs for every message, &H8001 included.
        MyBase.WndProc(m)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim f As New FormBorderTest
        f.Show()
    End Sub

    ''' <summary>
    ''' Buttons 14 to 16 pick the colours kept in Label22, Label23 and Label24. Each label's text
    ''' holds a colour as a signed ARGB integer, so opaque red is stored as -65536. Text that isn't
    ''' an integer opens the dialog at black.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click, Button15.Click, Button16.Click
        Dim btn As Button
        btn = sender
        Dim ccl As Color = Drawing.Color.Black
        Dim tmp_label As Label = Nothing
        Dim argb As Integer
        Select Case btn.Name
            Case "Button14"
                tmp_label = Label22
            Case "Button15"
                tmp_label = Label23
            Case "Button16"
                tmp_label = Label24
        End Select
        If tmp_label Is Nothing Then
        Else
            If Integer.TryParse(tmp_label.Text, argb) Then
                ccl = Color.FromArgb(argb)
            End If
        End If
        ColorDialog1.Color = ccl
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ccl = ColorDialog1.Color
            ' Storing ToArgb keeps the alpha. enable_save marks the settings as changed only when
            ' a colour was actually chosen.
            tmp_label.Text = ccl.ToArgb()
            enable_save()
        End If
    End Sub

    Private Sub Label28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label28.Click
        disp_version()
    End Sub

    ''' <summary>
    ''' All six buttons open the same frmServer form.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click, _
            Button70.Click, Button71.Click, Button72.Click, Button73.Click, Button74.Click
        frmServer.Show()
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        frmMovingResult.Show()
    End Sub
    ''' <summary>
    ''' Writes the panel's values into the area selected in ComboBox6. Positions and sizes are kept
    ''' in hundredths of a percent of the frame, from 0 to 10000.
    ''' </summary>
    Private Sub DetectMovingCondition_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            NumericUpDown6.ValueChanged, _
            NumericUpDown7.ValueChanged, _
            NumericUpDown9.ValueChanged, _
            NumericUpDown10.ValueChanged, _
            NumericUpDown11.ValueChanged, _
            NumericUpDown12.ValueChanged, _
            NumericUpDown13.ValueChanged, _
            NumericUpDown30.ValueChanged, _
            TextBox42.TextChanged, _
            CheckBox20.CheckedChanged, _
            CheckBox97.CheckedChanged
        Dim cur_idx As Integer
        Dim c As DetectCondition
        If ComboBox6.Items.Count = 0 Then
            Exit Sub
        End If
        cur_idx = ComboBox6.SelectedIndex
        c = move_condition(cur_idx)
        ' ComboBox3 index 0 means the boxes hold pixels of the compose capture size; any other
        ' index means percent. With a 640-wide frame, a width of 320 px gives 320/640*10000 =
        ' 5000. x divides by width-1, so x 639 gives 10000. In percent, 50 gives 5000.
        If ComboBox3.SelectedIndex = 0 Then
            c.width = NumericUpDown10.Value / compose_capture_width * 10000
            c.height = NumericUpDown9.Value / compose_capture_height * 10000
            c.x = NumericUpDown6.Value / (compose_capture_width - 1) * 10000
            c.y = NumericUpDown11.Value / (compose_capture_height - 1) * 10000
        Else
            c.width = NumericUpDown10.Value * 100
            c.height = NumericUpDown9.Value * 100
            c.x = NumericUpDown6.Value * 100
            c.y = NumericUpDown11.Value * 100
        End If
        ' Sizes are clamped to 1..10000, so an area never has zero size; positions are clamped to
        ' 0..10000.
        If c.width < 1 Then
            c.width = 1
        End If
        If c.width > 10000 Then
            c.width = 10000
        End If
        If c.height < 1 Then
            c.height = 1
        End If
        If c.height > 10000 Then
            c.height = 10000
        End If
        If c.x < 0 Then
            c.x = 0
        End If
        If c.x > 10000 Then
            c.x = 10000
        End If
        If c.y < 0 Then
            c.y = 0
        End If
        If c.y > 10000 Then
            c.y = 10000
        End If
        c.enabled_flag = CheckBox97.Checked
        c.name = TextBox42.Text
        c.intensity_flag = CheckBox20.Checked
        c.level = NumericUpDown12.Value
        c.precision = NumericUpDown7.Value
        ' point_sum and point_sum_detect are NumericUpDown13 and NumericUpDown30 times 100.
        ' detect_moving_frame hands these same two boxes to draw_threshold_bar as the thresholds
        ' it shows.
        c.point_sum = NumericUpDown13.Value * 100
        c.point_sum_detect = NumericUpDown30.Value * 100
        ' With CheckBox93 on, editing any area other than 0 also copies its sensitivity values to
        ' area 0: the intensity flag, level, precision and both point sums. Position, size, name
        ' and enabled flag are not copied.
        If CheckBox93.Checked Then
            If cur_idx <> 0 Then
                move_condition(0).intensity_flag = c.intensity_flag
                move_condition(0).level = c.level
                move_condition(0).precision = c.precision
                move_condition(0).point_sum = c.point_sum
                move_condition(0).point_sum_detect = c.point_sum_detect
            End If
        End If
        move_condition(cur_idx) = c
        ' The settings are marked changed only while flag_change_panel is True; otherwise the edit
        ' is stored without calling enable_save.
        If flag_change_panel = True Then
            enable_save()
        End If
    End Sub
    ''' <summary>
    ''' Starts or stops detection when CheckBox46 changes. Starting reads the mode (RadioButton20
    ''' reports a change, otherwise stillness is reported) and the seconds a state must last. It
    ''' clears the compared areas and the detection state, and schedules the start
    ''' get_detect_moving_delay seconds ahead, or at once with CheckBox77. The start itself happens
    ''' in detect_moving_frame once a frame's time reaches detect_start_date. Both branches end with
    ''' manage_base_capture.
    ''' </summary>
    Private Sub MotionSnap(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox46.CheckedChanged
        If CheckBox46.Checked Then
            detect_flag = RadioButton20.Checked
            detect_frame = NumericUpDown14.Value
            If CameraRunning Then
                MovingXX.Clear()
                Dim kind As String = ""
                Dim saved_file As String = ""
                alert_detect_result(False, "", Nothing, kind, saved_file, True)
                Dim delay_sec As Integer
                delay_sec = get_detect_moving_delay()
                If CheckBox77.Checked Then
                    delay_sec = 0
                End If
                ' With a delay of 30, detect_start_date is set 30 s from now; frames before then
                ' are skipped and the LED stays yellow.
                detect_start_date = Now.AddSeconds(delay_sec)
                detect_start_flag = False
                If delay_sec > 0 Then
                    write_log(delay_sec & "秒後に動き検出を開始します")
                Else
                    write_log("動き検出を開始します")
                End If
            End If
        Else
            Dim kind As String = ""
            Dim saved_file As String = ""
            ' alert_detect_result with reset clears the state and stops the sounds, but it sets
            ' the LED only while detection is on, so the LED is set again here for the stopped
            ' state.
            alert_detect_result(False, "", Nothing, kind, saved_file, True)
            set_motion_detect_led(get_moving_color(False))
            If CameraRunning Then
                Dim c As CheckBox
                c = sender
                ' The log wording depends on the sender: CheckBox46 itself logs 停止します, and any
                ' other sender logs 停止しています.
                If c.Name = "CheckBox46" Then
                    write_log("動き検出を停止します")
                Else
                    write_log("動き検出を停止しています")
                End If
            End If
        End If
        manage_base_capture()
    End Sub

    ''' <summary>
    ''' These fields carry the detection state from one frame to the next, shared by
    ''' detect_moving_frame and alert_detect_result. alert_detect_result with reset clears the
    ''' flags, detect_change_date and detect_animation_rest.
    ''' </summary>
    Private detect_change_date As DateTime '変化(RadioButton21では無変化)が続いている最初の時刻
    Private detect_moving_date As DateTime '通知を開始(再開)した時刻
    Private detect_notify_date As DateTime '最後に通知した時刻
    Private detect_stop_date As DateTime '通知を停止した時刻
    Private detect_notify_stop As Boolean '通知を停止している間True
    Private detect_frame_date As DateTime '判定中のフレームの時刻
    Private detect_animation_rest As Integer 'アニメーション用に残り保存するフレーム数

    ''' <summary>
    ''' One detection step for the base-capture tick: compares each enabled area of the previous
    ''' and the current frame. The previous areas are kept in MovingXX from the last step and are
    ''' read from previous_frame only when MovingXX is empty (MotionSnap clears it). The frame's
    ''' dt is the time used; a change (RadioButton20), or no change (RadioButton21), that lasts
    ''' detect_frame seconds is reported to alert_detect_result.
    ''' </summary>
    Friend Sub detect_moving_frame(ByVal previous_frame As CaptureStruct, ByVal current_frame As CaptureStruct)
        If CheckBox46.Checked = False Or current_frame.bmp Is Nothing Then
            Exit Sub
        End If
        ' The frame's own capture time is used, with Now only when it is unset, so durations
        ' follow capture timestamps rather than handling time. detect_frame_date passes this time
        ' on to alert_detect_result and play_detect_sound.
        Dim t As DateTime = current_frame.dt
        If t = DateTime.MinValue Then
            t = Now
        End If
        detect_frame_date = t
        If detect_start_flag = False Then
            ' get_detect_moving_delay's wait: nothing is compared until detect_start_date.
            If t < detect_start_date Then
                Exit Sub
            End If
            ' Once detection starts, the stored areas are dropped, so the first comparison uses
            ' frames from after the wait. The LED and CheckBox48's sound mark the moment.
            detect_start_flag = True
            MovingXX.Clear()
            write_log("動き検出を開始しました")
            set_motion_detect_led(get_moving_color(False))
            If CheckBox48.Checked Then
                play_sound(TextBox33.Text, False)
            End If
        End If

        ' current_xx is read once per frame and, after the comparison, becomes the previous areas
        ' for the next step.
        Dim current_xx As Hashtable = get_moving_xx(current_frame.bmp)
        If MovingXX.Count = 0 Then
            ' The first frame after the start has nothing before it to compare with.
            If previous_frame.bmp Is Nothing Then
                MovingXX = current_xx
                Exit Sub
            End If
            ' When MovingXX is empty but a previous frame is given, that frame is read, so
            ' comparing can begin at once.
            MovingXX = get_moving_xx(previous_frame.bmp)
        End If
        Dim msg As String = ""
        Dim ht As New Hashtable
        Dim moving As Boolean
        ' diff_image_xx_bmp returns whether the frame counts as moving, places any message in msg
        ' and fills ht with per-area figures keyed by area index.
        moving = diff_image_xx_bmp(MovingXX, current_xx, move_condition, CheckBox93.Checked, msg, ht)
        MovingXX = current_xx
        If msg <> "" Then
            write_log(msg)
        End If

        ' The bars show the area selected in ComboBox6 against the thresholds before (1) and
        ' after (2) detection.
        If CheckBox91.Checked And ht.ContainsKey(ComboBox6.SelectedIndex) Then
            Dim ht_area As Hashtable = ht(ComboBox6.SelectedIndex)
            draw_threshold_bar(1, ht_area("target_sum"), ht_area("check_total"), NumericUpDown13.Value)
            draw_threshold_bar(2, ht_area("target_sum"), ht_area("check_total"), NumericUpDown30.Value)
        End If

        ' flag needs the judged state (moving equal to detect_flag) to hold for detect_frame
        ' seconds without a break. With detect_frame 3 and matching frames at 0, 1, 2 and 3 s,
        ' detect_change_date is set at 0 s and flag turns True at 3 s. One non-matching frame
        ' resets the clock to MinValue. With detect_frame 0, the first matching frame sets flag.
        Dim flag As Boolean = False
        If moving = detect_flag Then
            If detect_change_date = DateTime.MinValue Then
                detect_change_date = t
            End If
            flag = (t - detect_change_date).TotalSeconds >= detect_frame
        Else
            detect_change_date = DateTime.MinValue
        End If
        If flag Then
            ' frmMovingResult gets 2 for a frame that reached the reporting state and 1 for any
            ' other judged frame.
            frmMovingResult.set_result(t, 2)
        Else
            frmMovingResult.set_result(t, 1)
        End If
        Dim kind As String = ""
        Dim saved_file As String = ""
        ' alert_detect_result runs for every judged frame, not only flagged ones, because it also
        ' ends a detection and saves the frames that follow a notice. The millisecond timestamp is
        ' used as the file name.
        alert_detect_result(flag, t.ToString("yyyyMMddHHmmssfff"), current_frame.bmp, kind, saved_file, False)
    End Sub

    ''' <summary>
    ''' The pixels of each enabled area of bmp, keyed by the area's index as diff_image_xx_bmp reads
    ''' them.
    ''' </summary>
    Private Function get_moving_xx(ByVal bmp As Bitmap) As Hashtable
        ' Areas whose enabled_flag is off get no entry, so the table holds one array per enabled
        ' area. Each array's length is the area's pixel count from condition_area at this bitmap's
        ' size: an area of 64x48 gives 3072 values.
        Dim xx As New Hashtable
        For i As Integer = 0 To move_condition.GetUpperBound(0)
            If move_condition(i).enabled_flag Then
                Dim rect As Rectangle = condition_area(move_condition(i), bmp.Width, bmp.Height)
                Dim arr(rect.Width * rect.Height - 1) As Integer
                bitmap2xx(bmp, move_condition(i), arr)
                xx(i) = arr
            End If
        Next
        Return xx
    End Function

    ''' <summary>
    ''' Acts on one judged frame: flag starts a detection, or continues one (a notice every
    ''' NumericUpDown16 minutes with CheckBox33, else at each frame; with CheckBox25 the notices
    ''' stop after NumericUpDown15 minutes and with CheckBox39 resume NumericUpDown17 minutes after
    ''' that); no flag after a detection ends it. A notice sets the LED, logs, saves the picture
    ''' into the TextBox38 folders (CheckBox50), mails (CheckBox133), uploads (CheckBox41) and
    ''' plays the slot's sound. kind returns 開始, 継続中 or 終了 and saved_file the saved picture. reset clears
    ''' the state and stops the sounds.
    ''' </summary>
    Private Sub alert_detect_result(ByVal flag As Boolean, ByVal fname As String, ByVal bmp As Bitmap, ByRef kind As String, ByRef saved_file As String, ByVal reset As Boolean)
        ' mode values: 0 means nothing to report, 1 a start, 2 a continuing notice and 3 an end.
        ' kinds() below maps 1 to 3 onto the words logged and returned in kind.
        kind = ""
        saved_file = ""
        If reset Then
            detect_moving_flag = False
            detect_notify_stop = False
            detect_start_flag = False
            detect_change_date = DateTime.MinValue
            detect_animation_rest = 0
            detect_mciplayclass.StopSoundFile()
            If CheckBox46.Checked And CameraRunning Then
                set_motion_detect_led(get_moving_color(False))
                If CheckBox47.Checked Then
                    play_sound(TextBox32.Text, False)
                End If
            End If
            Exit Sub
        End If
        Dim t As DateTime = detect_frame_date
        Dim mode As Integer = 0
        ' Trace with CheckBox25 on (NumericUpDown15 = 10) and CheckBox39 on (NumericUpDown17 = 5),
        ' for motion from minute 0. Minute 0 starts the detection (mode 1). At minute 10 notices
        ' stop, with mode 0. At minute 15 they resume with mode 2, and because detect_moving_date
        ' is reset then, they stop again at minute 25. The stop test comes before the interval
        ' test, so once a stop is due it takes precedence.
        If flag Then
            If detect_moving_flag = False Then
                detect_moving_flag = True
                detect_moving_date = t
                detect_notify_date = t
                detect_time_start = t.ToString("yyyy-MM-dd HH:mm:ss")
                mode = 1
            ElseIf detect_notify_stop Then
                If CheckBox39.Checked And (t - detect_stop_date).TotalMinutes >= NumericUpDown17.Value Then
                    detect_notify_stop = False
                    detect_moving_date = t
                    detect_notify_date = t
                    write_log("動きが継続しているため通知を再開します")
                    mode = 2
                End If
            ElseIf CheckBox25.Checked And (t - detect_moving_date).TotalMinutes >= NumericUpDown15.Value Then
                detect_notify_stop = True
                detect_stop_date = t
                write_log("動きが継続しているため通知を停止します")
            ElseIf CheckBox33.Checked = False Or (t - detect_notify_date).TotalMinutes >= NumericUpDown16.Value Then
                detect_notify_date = t
                mode = 2
            End If
        ElseIf detect_moving_flag Then
            detect_moving_flag = False
            detect_notify_stop = False
            mode = 3
        End If

        If mode = 0 Then
            ' CheckBox69: the frames after a notice are saved too, NumericUpDown26 in all.
            If detect_animation_rest > 0 And Not bmp Is Nothing Then
                detect_animation_rest = detect_animation_rest - 1
                Dim frame As Bitmap = make_snap_image(bmp, t)
                saved_file = save_detect_picture(frame, get_detect_folder(t), fname)
                frame.Dispose()
            End If
            Exit Sub
        End If

        Dim kinds() As String = {"", "開始", "継続中", "終了"}
        kind = kinds(mode)
        If RadioButton20.Checked Then
            write_log("動きあり：" & kind)
        Else
            write_log("動き無し：" & kind)
        End If
        ' The LED turns red for start and continuing notices and returns to the idle colour at the
        ' end.
        set_motion_detect_led(get_moving_color(mode <> 3))

        Dim mail_files() As String = Nothing
        ' The end notice (mode 3) carries no picture, so nothing is saved, uploaded or attached;
        ' the end mail and sound still go out.
        If mode <> 3 And Not bmp Is Nothing Then
            ' The picture is stamped and turned as snapshots are.
            bmp = make_snap_image(bmp, t)
            ' CheckBox69 on its own also saves this picture, because the animation sequence starts
            ' with it.
            If CheckBox50.Checked Or CheckBox69.Checked Then
                saved_file = save_detect_picture(bmp, get_detect_folder(t), fname)
            End If
            If CheckBox69.Checked Then
                detect_animation_rest = NumericUpDown26.Value - 1
            End If
            If CheckBox41.Checked Then
                ' The upload needs a file on disk. The saved picture is reused when there is one;
                ' otherwise a copy is written to the temp folder and deleted after upload_picture.
                Dim up_file As String = saved_file
                If up_file = "" Then
                    up_file = save_detect_image(bmp, Path.GetTempPath(), fname, CStr(ComboBox1.SelectedItem), TrackBar1.Value)
                End If
                upload_picture(Path.GetDirectoryName(up_file), Path.GetFileName(up_file))
                If saved_file = "" Then
                    File.Delete(up_file)
                End If
            End If
            If CheckBox133.Checked Then
                ' The mail carries a NumericUpDown19 x NumericUpDown18 copy in ComboBox4's format,
                ' turned with CheckBox43.
                Dim thumb As Bitmap = get_thumbnail_image2(New Bitmap(bmp), NumericUpDown19.Value, NumericUpDown18.Value, CheckBox43.Checked)
                ' mail_files stays Nothing when there is no picture, so send_detect_picture sends
                ' without an attachment. The temporary thumbnail is deleted once the mail has been
                ' sent.
                ReDim mail_files(0)
                mail_files(0) = save_detect_image(thumb, Path.GetTempPath(), fname & "_thumb", CStr(ComboBox4.SelectedItem), TrackBar2.Value)
                thumb.Dispose()
            End If
            ' This bmp is the stamped picture returned by make_snap_image, not the caller's frame.
            ' It is disposed after saving, uploading and mailing.
            bmp.Dispose()
        End If
        If CheckBox133.Checked Then
            send_detect_picture(mail_files, mode)
            If Not mail_files Is Nothing Then
                File.Delete(mail_files(0))
            End If
        End If
        ' A sound follows every notice, including the end.
        play_detect_sound(mode)
    End Sub

    ''' <summary>
    ''' TextBox38 plus the CheckBox65 (yyyyMMdd), CheckBox66 (HH) and CheckBox67 (mm) folders.
    ''' </summary>
    Private Function get_detect_folder(ByVal t As DateTime) As String
        Dim folder As String = TextBox38.Text
        If CheckBox65.Checked Then
            folder = Path.Combine(folder, t.ToString("yyyyMMdd"))
        End If
        If CheckBox66.Checked Then
            folder = Path.Combine(folder, t.ToString("HH"))
        End If
        If CheckBox67.Checked Then
            folder = Path.Combine(folder, t.ToString("mm"))
        End If
        Return folder
    End Function

    ''' <summary>
    ''' Saves a detected picture in ComboBox1's format (TrackBar1 quality), processed with
    ''' CheckBox135, and, with CheckBox89, keeps it among the monitor's animation frames.
    ''' </summary>
    Private Function save_detect_picture(ByVal bmp As Bitmap, ByVal folder As String, ByVal fname As String) As String
        ' The processed copy is disposed after saving only when one was made; otherwise pic is the
        ' caller's bitmap and is left open.
        Dim pic As Bitmap = bmp
        If CheckBox135.Checked Then
            pic = get_processing_image(bmp)
        End If
        Dim file As String = save_detect_image(pic, folder, fname, CStr(ComboBox1.SelectedItem), TrackBar1.Value)
        If CheckBox135.Checked Then
            pic.Dispose()
        End If
        If CheckBox89.Checked Then
            add_animation_frame(file)
        End If
        Return file
    End Function

    ''' <summary>
    ''' Writes bmp as folder\fname.<format> with save_image and returns the file.
    ''' </summary>
    Private Function save_detect_image(ByVal bmp As Bitmap, ByVal folder As String, ByVal fname As String, ByVal format As String, ByVal quality As Integer) As String
        ' An empty format falls back to DF_IMAGE_DEFAULT_FORMAT, and the extension is the format
        ' in lower case, so "JPEG" gives fname.jpeg. The folder is created when needed. An empty
        ' folder leaves a bare file name, which is relative to the current directory.
        If format = "" Then
            format = DF_IMAGE_DEFAULT_FORMAT
        End If
        If folder <> "" Then
            Directory.CreateDirectory(folder)
        End If
        Dim file As String = Path.Combine(folder, fname & "." & format.ToLower)
        save_image(bmp, file, format, quality)
        Return file
    End Function

    ''' <summary>
    ''' Keeps the last NumericUpDown32 saved pictures, the oldest replaced first, for
    ''' compose_animation_frame.
    ''' </summary>
    Private Sub add_animation_frame(ByVal file As String)
        ' The buffers are created on first use. animation_pos wraps at NumericUpDown32, so with 3
        ' the fourth picture replaces the first. The bitmap read back from the saved file stays
        ' open until it is replaced or cleared.
        If animation_bmp Is Nothing Then
            clear_animation_frame()
        End If
        If animation_pos >= NumericUpDown32.Value Then
            animation_pos = 0
        End If
        If Not animation_bmp(animation_pos) Is Nothing Then
            animation_bmp(animation_pos).Dispose()
        End If
        animation_frame(animation_pos) = file
        animation_bmp(animation_pos) = read_bmp(file)
        animation_pos = animation_pos + 1
    End Sub

    Private Sub clear_animation_frame()
        If Not animation_bmp Is Nothing Then
            For i As Integer = 0 To animation_bmp.GetUpperBound(0)
                If Not animation_bmp(i) Is Nothing Then
                    animation_bmp(i).Dispose()
                End If
            Next
        End If
        ' init_str and init_bmp give AnimationFrameBufSize fresh slots; every bitmap held before
        ' is disposed first.
        animation_frame = init_str(AnimationFrameBufSize)
        animation_bmp = init_bmp(AnimationFrameBufSize)
        animation_pos = 0
    End Sub

    ''' <summary>
    ''' Draws the kept animation frames over bmp at the NumericUpDown34 opacity, for the monitor's
    ''' view while CheckBox89 is on.
    ''' </summary>
    Public Sub compose_animation_frame(ByVal bmp As Bitmap)
        If animation_bmp Is Nothing Then
            Exit Sub
        End If
        ' Every slot of the buffer is passed, with the NumericUpDown34 percentage scaled to 0..1:
        ' 40 gives 0.4.
        For i As Integer = 0 To animation_bmp.GetUpperBound(0)
            compose_picture(bmp, animation_bmp(i), NumericUpDown34.Value / 100)
        Next
    End Sub

    ''' <summary>
    ''' Returns the wait in seconds before detection starts. MotionSnap replaces it with 0 when
    ''' CheckBox77 is on.
    ''' </summary>
    Private Function get_detect_moving_delay() As Integer
        Return NumericUpDown20.Value
    End Function

    Private Sub set_motion_detect_led(ByVal c As Color)
        Label92.BackColor = c
    End Sub

    ''' <summary>
    ''' Red while motion is reported; otherwise yellow while detection waits to start, lime while
    ''' it runs, light gray when it is off.
    ''' </summary>
    Private Function get_moving_color(ByVal flag As Boolean) As Color
        If flag Then
            Return Color.Red
        End If
        If CheckBox46.Checked And CameraRunning Then
            If detect_start_flag Then
                Return Color.Lime
            End If
            Return Color.Yellow
        End If
        Return Color.LightGray
    End Function

    ''' <summary>
    ''' 音声 tab: 開始/継続/終了/待機中 buttons choose the file of the box beside them.
    ''' </summary>
    Private Sub SoundFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            Button21.Click, Button22.Click, Button23.Click, Button35.Click, Button34.Click, Button33.Click, _
            Button41.Click, Button40.Click, Button39.Click, Button49.Click, Button51.Click
        ' btns lists the browse buttons in the same order as get_sound_boxes, so the sender's
        ' index picks its box: Button35 is index 3, which is TextBox25.
        Dim btns() As Button = {Button21, Button22, Button23, Button35, Button34, Button33, Button41, Button40, Button39, Button49, Button51}
        Dim tbox As TextBox = get_sound_boxes()(Array.IndexOf(btns, sender))
        Dim s As New OpenFileDialog()
        s.Filter = "サウンドファイル(*.wav;*.mp3;*.mid)|*.wav;*.mp3;*.mid|すべてのファイル(*.*)|*.*"
        If s.ShowDialog() = DialogResult.OK Then
            tbox.Text = s.FileName
        End If
    End Sub

    ''' <summary>
    ''' 再生 buttons play the file of the box on their row.
    ''' </summary>
    Private Sub SoundPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            Button24.Click, Button25.Click, Button26.Click, Button30.Click, Button31.Click, Button32.Click, _
            Button36.Click, Button37.Click, Button38.Click, Button48.Click, Button50.Click
        ' The play buttons pair with the boxes the same way: Button48 is index 9, which is
        ' TextBox32.
        Dim btns() As Button = {Button24, Button25, Button26, Button30, Button31, Button32, Button36, Button37, Button38, Button48, Button50}
        play_sound(get_sound_boxes()(Array.IndexOf(btns, sender)).Text, False)
    End Sub

    ''' <summary>
    ''' play_detect_sound relies on this order: three boxes per slot (start, continuing, end), with
    ''' slot 0 at 0-2, slot 1 at 3-5 and slot 2 at 6-8. Index 9 (TextBox32) plays on a reset and
    ''' index 10 (TextBox33) when detection starts.
    ''' </summary>
    Private Function get_sound_boxes() As TextBox()
        Return New TextBox() {TextBox14, TextBox13, TextBox12, TextBox25, TextBox24, TextBox23, TextBox28, TextBox27, TextBox26, TextBox32, TextBox33}
    End Function

    Private Sub play_sound(ByVal file As String, ByVal repeat As Boolean)
        ' The previous file is closed first, so an empty or missing file plays nothing.
        detect_mciplayclass.StopSoundFile()
        detect_mciplayclass.OpenSoundFile(file)
        detect_mciplayclass.PlaySoundFile(repeat)
        If detect_mciplayclass.Message <> "" Then
            write_log(detect_mciplayclass.Message)
        End If
    End Sub

    ''' <summary>
    ''' Plays the start (1), continuing (2) or end (3) sound of the first enabled slot whose time
    ''' window holds the frame's time: a random file of its folder with CheckBox55-57, in a loop
    ''' with CheckBox61-63. With CheckBox58-60 the start sound keeps playing over the continuing
    ''' and end sounds.
    ''' </summary>
    Private Sub play_detect_sound(ByVal mode As Integer)
        ' These arrays are parallel, one entry per sound slot. Slots are tried in order 0, 1, 2,
        ' and the first whose box is checked and whose window holds the frame's time decides, even
        ' when it then plays nothing.
        Dim flags() As CheckBox = {CheckBox30, CheckBox31, CheckBox32}
        Dim starts() As DateTimePicker = {DateTimePicker3, DateTimePicker5, DateTimePicker7}
        Dim ends() As DateTimePicker = {DateTimePicker4, DateTimePicker6, DateTimePicker8}
        Dim folders() As CheckBox = {CheckBox55, CheckBox56, CheckBox57}
        Dim conts() As CheckBox = {CheckBox58, CheckBox59, CheckBox60}
        Dim loops() As CheckBox = {CheckBox61, CheckBox62, CheckBox63}
        Dim boxes() As TextBox = get_sound_boxes()
        Dim tod As TimeSpan = detect_frame_date.TimeOfDay
        For i As Integer = 0 To 2
            ' The window is compared within one day: the start must be at or before the time of
            ' day, and the end at or after it.
            If flags(i).Checked And starts(i).Value.TimeOfDay <= tod And tod <= ends(i).Value.TimeOfDay Then
                ' For a continuing or end notice, a slot with its start-continues box on returns
                ' here and leaves the start sound playing.
                If conts(i).Checked And mode <> 1 Then
                    Exit Sub
                End If
                ' The box index is slot*3 + mode - 1: slot 1 with mode 2 gives 4, which is
                ' TextBox24.
                Dim f As String = boxes(i * 3 + mode - 1).Text
                If folders(i).Checked And f <> "" Then
                    ' With the folder box on, the file is replaced by a random file with the same
                    ' extension from its folder. Rnd lies in [0,1), so Rnd times the file count,
                    ' truncated, gives an index from 0 to count-1: 4 files and 0.8 pick index 3.
                    Dim fl() As String = get_fname_from_path(Path.GetDirectoryName(f), "*" & Path.GetExtension(f), False)
                    If Not fl Is Nothing Then
                        f = fl(Int(Rnd() * fl.Length))
                    End If
                End If
                play_sound(f, loops(i).Checked)
                Exit Sub
            End If
        Next
    End Sub

    'インターバル撮影の開始・停止
    Private Sub IntervalSnap(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        ' Interval shooting starts only while the camera runs. Otherwise the else branch turns the
        ' LED gray and clears is_interval, and manage_base_capture runs in either case.
        If CheckBox12.Checked And CameraRunning Then
            ' The first picture is taken at the next base capture, then one every NumericUpDown29 s.
            interval_snap_date = Now
            frmStat.is_interval = True
            set_user_interval_led(get_interval_color("on", True))
            write_log(NumericUpDown29.Value & "秒間隔でインターバル撮影を開始します")
        Else
            frmStat.is_interval = False
            set_user_interval_led(get_interval_color("off", True))
            If CameraRunning Then
                Dim c As Control = sender
                If c.Name = "CheckBox12" Then
                    write_log("インターバル撮影を停止します")
                Else
                    write_log("インターバル撮影を停止しています")
                End If
            End If
        End If
        manage_base_capture()
    End Sub

    'インターバル撮影1回分: 保存(CheckBox132、画像処理はCheckBox134)、メール(CheckBox131)、送信(CheckBox79)
    Private Sub interval_picture(ByVal frame As Bitmap, ByVal dt As Date)
        ' The LED alternates between lime and green with each interval picture, even when nothing
        ' is saved, mailed or uploaded.
        user_interval_led = Not user_interval_led
        set_user_interval_led(get_interval_color("on", user_interval_led))
        If Not (CheckBox132.Checked Or CheckBox131.Checked Or CheckBox79.Checked) Then
            Exit Sub
        End If

        Dim bmp As Bitmap = make_snap_image(frame, dt)
        If CheckBox134.Checked Then
            Dim processed As Bitmap = get_processing_image(bmp)
            bmp.Dispose()
            bmp = processed
        End If
        ' Not kept: written straight under TextBox1 for the mail and the upload, then deleted.
        Dim folder As String = ""
        Dim fname As String = ""
        save_snap_image(bmp, dt, CheckBox132.Checked, folder, fname)
        bmp.Dispose()
        Dim fullpath As String = Path.Combine(folder, fname)
        If CheckBox132.Checked Then
            write_log("インターバル撮影しました(" & fullpath & ")")
        End If

        If CheckBox131.Checked Then
            send_interval_picture(fullpath)
        End If
        If CheckBox79.Checked Then
            upload_picture(folder, fname)
        End If
        ' The unkept file is removed only after the mail and the upload have used it.
        If Not CheckBox132.Checked Then
            File.Delete(fullpath)
        End If
    End Sub

    Private Sub set_user_interval_led(ByVal c As Color)
        Label19.BackColor = c
    End Sub

    ''' <summary>
    ''' "on": Lime, or Green when flag is False (the LED blinks at each interval picture); any
    ''' other state: LightGray.
    ''' </summary>
    Private Function get_interval_color(ByVal state As String, ByVal flag As Boolean) As Color
        If state = "on" Then
            If flag Then
                Return Color.Lime
            End If
            Return Color.Green
        End If
        Return Color.LightGray
    End Function

    ''' <summary>
    ''' Appends msg as given to the current log using Encoding.Default; write_log has already added
    ''' the timestamp and line end. The file is created first when missing. After each write, a log
    ''' larger than NumericUpDown47 megabytes is moved to the backup name, replacing any earlier
    ''' backup, and a new empty log is started: a setting of 5 gives a limit of 5*1024*1024 =
    ''' 5,242,880 bytes. Write errors are shown in a message box; a failed create just skips the
    ''' write.
    ''' </summary>
    Public Sub write_log_file(ByVal msg As String)
        Dim lfp As String
        lfp = Path.Combine(ApplicationPath, ApplicationLogCurrent)
        If File.Exists(lfp) = False Then
            Try
                Dim fs As FileStream = File.Create(lfp)
                fs.Close()
            Catch ex As Exception
            End Try
        End If
        If File.Exists(lfp) Then
            Try
                Dim sw As StreamWriter = New StreamWriter(lfp, True, Encoding.Default)
                sw.BaseStream.Seek(0, SeekOrigin.End)
                sw.Write("{0}", msg)
                sw.Flush()
                sw.Close()
                sw = Nothing
                If My.Computer.FileSystem.GetFileInfo(lfp).Length > NumericUpDown47.Value * 1024 * 1024 Then
                    Dim bfp As String
                    bfp = Path.Combine(ApplicationPath, ApplicationLogBackup)
                    If File.Exists(bfp) Then
                        File.Delete(bfp)
                    End If
                    File.Move(lfp, bfp)
                    Dim fs As FileStream = File.Create(lfp)
                    fs.Close()
                    ' This note goes through write_log, so it becomes the first line of the new
                    ' file. That file is small, so it does not rotate again.
                    write_log("ログファイルを新規作成しました")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, ApplicationName)
            End Try
        End If
    End Sub

    Public Sub write_log(ByVal msg As String)
        ' Nothing is stamped when both outputs are off. CheckBox127 writes to the log file and
        ' CheckBox128 to the screen.
        If CheckBox127.Checked = False And CheckBox128.Checked = False Then
            Exit Sub
        End If
        Dim cd As Date
        cd = Now
        Dim dts As String
        Dim log_msg As String
        ' Each line holds year/month/day hour:minute:second, a comma, the message and CRLF, e.g.
        ' "yyyy/MM/dd 09:05:07,動き検出を開始します".
        dts = String.Format("{0:D4}/{1:D2}/{2:D2} {3:D2}:{4:D2}:{5:D2}", cd.Year, cd.Month, cd.Day, cd.Hour, cd.Minute, cd.Second)
        log_msg = dts & "," & msg & vbCrLf
        If CheckBox127.Checked Then
            write_log_file(log_msg)
        End If
        If CheckBox128.Checked Then
            ' With CheckBox124 on, the line goes to TextBox49 without scrolling. Otherwise
            ' TextBox19 is scrolled to its end and repainted at once.
            If CheckBox124.Checked Then
                TextBox49.Text = TextBox49.Text & log_msg
            Else
                TextBox19.Text = TextBox19.Text & log_msg
                TextBox19.SelectionStart = TextBox19.TextLength
                TextBox19.ScrollToCaret()
                TextBox19.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends a test mail to the address on the pressed button's row (Button18 to Button20 map to
    ''' TextBox9 to TextBox11). It shows the result text from send_attach_email, or a prompt when
    ''' the address is empty.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click, Button19.Click, Button20.Click
        Dim attach_files() As String = Nothing
        Dim t_email As String
        Dim btn As Button
        t_email = ""
        btn = sender
        Dim do_attach As Boolean = False

        Dim btns() As String = {"Button18", "Button19", "Button20"}
        Dim tbox() As TextBox = {TextBox9, TextBox10, TextBox11}
        Dim chk() As CheckBox = {CheckBox27, CheckBox28, CheckBox29}
        Dim k As Integer

        For k = 0 To btns.GetUpperBound(0)
            If btns(k) = btn.Name Then
                t_email = tbox(k).Text
                If chk(k).Checked = False Then
                    Exit For
                End If
                do_attach = True
                Exit For
            End If
        Next k

        Dim dir_name As String = "C:\tmp\webcamerasnaptest"
        attach_files = {dir_name & "\20080804111730530_thumb.jpg"}
        do_attach = False
        Dim message As String
        message = ""
        Dim body As String

        Dim subject As String
        subject = TextBox15.Text

        body = "テストメール"

        Dim r As Boolean

        If t_email <> "" Then
            If do_attach = False Then
                attach_files = Nothing
            End If
            r = send_attach_email(attach_files, subject, body, t_email, message)
        Else
            message = "電子メールアドレスを指定してください"
        End If
        MessageBox.Show(message, ApplicationName)
    End Sub

    ''' <summary>
    ''' Mails an interval picture from each of the three address rows whose address box
    ''' (CheckBox36/35/34) and interval box (CheckBox19/129/130) are on and whose address is not
    ''' empty. The picture is attached only where that row's attach box (CheckBox27-29) is on.
    ''' Failures are logged; successes are not.
    ''' </summary>
    Public Sub send_interval_picture(ByVal fname As String)
        Dim ppos As Integer
        ' 現在のプロファイルで送信すればよし
        Dim do_enable() As Boolean
        Dim do_enable_attach() As Boolean
        Dim do_attach() As Boolean
        Dim to_mail_address() As String
        Dim body As String
        Dim base_subject As String
        Dim attach_files() As String
        ReDim do_enable(2)
        ReDim do_enable_attach(2)
        ReDim do_attach(2)
        ReDim to_mail_address(2)
        do_enable(0) = CheckBox36.Checked
        do_enable(1) = CheckBox35.Checked
        do_enable(2) = CheckBox34.Checked
        do_enable_attach(0) = CheckBox19.Checked
        do_enable_attach(1) = CheckBox129.Checked
        do_enable_attach(2) = CheckBox130.Checked
        do_attach(0) = CheckBox27.Checked
        do_attach(1) = CheckBox28.Checked
        do_attach(2) = CheckBox29.Checked
        to_mail_address(0) = TextBox9.Text
        to_mail_address(1) = TextBox10.Text
        to_mail_address(2) = TextBox11.Text
        body = ""
        base_subject = TextBox15.Text
        ' The body carries the time the mail was made, and the subject is TextBox15 plus
        ' "(インターバル)".
        body = body & "メール生成時刻:" & Now & vbCrLf
        base_subject = base_subject & String.Format("({0})", "インターバル")
        For ppos = 0 To do_enable.GetUpperBound(0)
            If do_enable(ppos) Then
                If do_enable_attach(ppos) Then
                    If to_mail_address(ppos) <> "" Then
                        Dim r As Boolean
                        Dim m As String
                        m = ""
                        attach_files = Nothing
                        If do_attach(ppos) Then
                            ReDim attach_files(0)
                            attach_files(0) = fname
                        End If
                        r = send_attach_email(attach_files, base_subject, body, to_mail_address(ppos), m)
                        If r = False Then
                            write_log(m)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Detection mail uses the same three rows as interval mail, but the rows are enabled by
    ''' CheckBox81-83. fname is the attachment list from alert_detect_result, which is Nothing for
    ''' an end notice or when there is no picture.
    ''' </summary>
    Public Sub send_detect_picture(ByVal fname() As String, ByVal detect_mode As Integer)
        Dim ppos As Integer
        ' 現在のプロファイルで送信すればよし

        Dim do_enable() As Boolean
        Dim do_enable_attach() As Boolean
        Dim do_attach() As Boolean
        Dim to_mail_address() As String
        Dim body As String
        Dim base_subject As String
        Dim moving_str As String
        Dim attach_files() As String
        ReDim do_enable(2)
        ReDim do_enable_attach(2)
        ReDim do_attach(2)
        ReDim to_mail_address(2)

        do_enable(0) = CheckBox36.Checked
        do_enable(1) = CheckBox35.Checked
        do_enable(2) = CheckBox34.Checked
        do_enable_attach(0) = CheckBox81.Checked
        do_enable_attach(1) = CheckBox82.Checked
        do_enable_attach(2) = CheckBox83.Checked
        do_attach(0) = CheckBox27.Checked
        do_attach(1) = CheckBox28.Checked
        do_attach(2) = CheckBox29.Checked
        to_mail_address(0) = TextBox9.Text
        to_mail_address(1) = TextBox10.Text
        to_mail_address(2) = TextBox11.Text
        body = ""
        moving_str = ""
        base_subject = TextBox15.Text
        If RadioButton20.Checked Then
            moving_str = "動きあり："
        Else
            moving_str = "動き無し："
        End If
        body = body & "メール生成時刻:" & Now & vbCrLf
        ' detect_time_start is the start of the current detection, set in alert_detect_result, so
        ' continuing and end mails carry the start time too. Its dashes become slashes:
        ' "yyyy-MM-dd HH:mm:ss" turns into "yyyy/MM/dd HH:mm:ss".
        body = body & "動き検出時刻　:" & detect_time_start.Replace("-", "/") & vbCrLf

        ' Modes 1, 2 and 3 add 開始, 継続中 or 終了 to both body and subject; any other value adds
        ' nothing.
        Select Case detect_mode
            Case 1
                body = body & moving_str & "開始"
                base_subject = base_subject & String.Format("({0})", "開始")
            Case 2
                body = body & moving_str & "継続中"
                base_subject = base_subject & String.Format("({0})", "継続中")
            Case 3
                body = body & moving_str & "終了"
                base_subject = base_subject & String.Format("({0})", "終了")
        End Select
        For ppos = 0 To do_enable.GetUpperBound(0)
            If do_enable(ppos) Then
                If do_enable_attach(ppos) Then
                    If to_mail_address(ppos) <> "" Then
                        Dim r As Boolean
                        Dim m As String
                        m = ""
                        attach_files = Nothing
                        If do_attach(ppos) Then
                            attach_files = fname
                        End If
                        r = send_attach_email(attach_files, base_subject, body, to_mail_address(ppos), m)
                        If r = False Then
                            write_log(m)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mails a timer's state change to every enabled row with an address, when CheckBox125 is on,
    ''' and never with an attachment. no adds "#n" to the timer's name, so 2 gives タイマー#2 in both
    ''' body and subject; the default -1 leaves it out.
    ''' </summary>
    Public Sub send_timer_stop_end(ByVal status As String, Optional ByVal no As Integer = -1)
        If CheckBox125.Checked = False Then
            Exit Sub
        End If
        Dim ppos As Integer
        ' 現在のプロファイルで送信すればよし

        Dim do_enable() As Boolean
        Dim to_mail_address() As String
        Dim body As String
        Dim base_subject As String
        Dim ns As String

        ReDim do_enable(2)
        ReDim to_mail_address(2)

        do_enable(0) = CheckBox36.Checked
        do_enable(1) = CheckBox35.Checked
        do_enable(2) = CheckBox34.Checked

        to_mail_address(0) = TextBox9.Text
        to_mail_address(1) = TextBox10.Text
        to_mail_address(2) = TextBox11.Text
        body = ""
        base_subject = TextBox15.Text
        ns = ""
        If no >= 0 Then
            ns = "#" & no.ToString()
        End If
        body = body & "タイマー" & ns & "を" & status & "しました" & vbCrLf
        body = body & "時刻:" & Now & vbCrLf
        base_subject = base_subject & "(タイマー" & ns & status & ")"
        For ppos = 0 To do_enable.GetUpperBound(0)
            If do_enable(ppos) Then
                If to_mail_address(ppos) <> "" Then
                    Dim r As Boolean
                    Dim m As String
                    m = ""
                    Dim attach_files() As String = Nothing
                    r = send_attach_email(attach_files, base_subject, body, to_mail_address(ppos), m)
                    If r = False Then
                        write_log(m)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mails the report: the pictures listed one per line in repstr, attached with CheckBox72 for
    ''' the addresses whose attach box is on, plus the file attach ("" for none; the log). With
    ''' email given it goes to that address only, otherwise to every enabled address with its
    ''' report box (CheckBox84-86) on. False, with errmes, when a send fails or nobody gets it.
    ''' </summary>
    Public Function send_report(ByRef errmes As String, ByVal repstr As String, ByVal attach As String, ByVal email As String) As Boolean
        Dim do_enable() As Boolean = {CheckBox36.Checked, CheckBox35.Checked, CheckBox34.Checked}
        Dim do_enable_report() As Boolean = {CheckBox84.Checked, CheckBox85.Checked, CheckBox86.Checked}
        Dim do_attach() As Boolean = {CheckBox27.Checked, CheckBox28.Checked, CheckBox29.Checked}
        Dim to_mail_address() As String = {TextBox9.Text, TextBox10.Text, TextBox11.Text}
        ' A given email replaces the three rows with a single row that is enabled with report and
        ' attach on, so the loop runs once, for that address.
        If email <> "" Then
            do_enable = {True}
            do_enable_report = {True}
            do_attach = {True}
            to_mail_address = {email}
        End If
        Dim pictures As New List(Of String)
        Dim body As String = "メール生成時刻:" & Now & vbCrLf
        ' repstr is split on CRLF, and empty pieces, such as the one after a trailing CRLF, are
        ' skipped: "a.jpg" CRLF "b.jpg" CRLF gives two pictures. Each picture is named in the body
        ' by its file name only.
        For Each f As String In Split(repstr, vbCrLf)
            If f <> "" Then
                pictures.Add(f)
                body = body & "画像:" & Path.GetFileName(f) & vbCrLf
            End If
        Next
        Dim base_subject As String = TextBox15.Text & String.Format("({0})", "レポート")
        Dim sent As Boolean = False
        Dim ppos As Integer
        errmes = ""
        For ppos = 0 To do_enable.GetUpperBound(0)
            If do_enable(ppos) And do_enable_report(ppos) And to_mail_address(ppos) <> "" Then
                Dim files As New List(Of String)
                ' Pictures are attached only when CheckBox72 and the row's attach box are both on;
                ' attach is added for every recipient.
                If CheckBox72.Checked And do_attach(ppos) Then
                    files.AddRange(pictures)
                End If
                If attach <> "" Then
                    files.Add(attach)
                End If
                Dim m As String = ""
                If send_attach_email(files.ToArray(), base_subject, body, to_mail_address(ppos), m) = False Then
                    errmes = errmes & to_mail_address(ppos) & ":" & m & vbCrLf
                End If
                ' sent records that some address was tried, whether or not it failed. Failures
                ' collect in errmes as "address:message" lines, and any one of them makes the
                ' result False.
                sent = True
            End If
        Next
        If sent = False Then
            errmes = "レポートの送信先がありません"
        End If
        Return errmes = ""
    End Function

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        connect_test2()
    End Sub

    ''' <summary>
    ''' TextBox36 takes a server's CRAM-MD5 challenge (base64); TextBox37 gets the answer for the
    ''' mail tab's user and password.
    ''' </summary>
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        TextBox37.Text = lib_common.AuthenticateCRAM_MD5(TextBox36.Text, TextBox16.Text, TextBox17.Text)
    End Sub

    ''' <summary>
    ''' Takes a picture now and mails it to every enabled address; the results go to the log.
    ''' </summary>
    Private Sub Button77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button77.Click
        ' Snap fills folder and file, and an empty file name means no picture was taken, so
        ' nothing is sent. Each enabled row with an address gets the picture, and each send's
        ' result text is logged, successes included.
        Dim folder As String = ""
        Dim file As String = ""
        Snap(folder, file, False)
        If file = "" Then
            Exit Sub
        End If
        Dim do_enable() As Boolean = {CheckBox36.Checked, CheckBox35.Checked, CheckBox34.Checked}
        Dim to_mail_address() As String = {TextBox9.Text, TextBox10.Text, TextBox11.Text}
        Dim fname() As String = {Path.Combine(folder, file)}
        Dim ppos As Integer
        For ppos = 0 To do_enable.GetUpperBound(0)
            If do_enable(ppos) And to_mail_address(ppos) <> "" Then
                Dim m As String = ""
                send_attach_email(fname, TextBox15.Text & "(テストメール)", "メール生成時刻:" & Now & vbCrLf, to_mail_address(ppos), m)
                write_log(to_mail_address(ppos) & ":" & m)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks only that a TCP connection to the SMTP host and port opens. Port text that isn't an
    ''' integer counts as 0 and is refused, along with anything outside 1-65535. The client is
    ''' closed on every path.
    ''' </summary>
    Public Sub connect_test1()
        Dim tcp As TcpClient
        tcp = New TcpClient()
        Dim sTmpSERVER As String
        Dim nTmpPORT As Integer
        sTmpSERVER = TextBox18.Text
        Try
            nTmpPORT = TextBox21.Text
        Catch ex As Exception
            nTmpPORT = 0
        End Try
        If 0 < nTmpPORT And nTmpPORT < 65536 Then
            Try
                tcp.Connect(sTmpSERVER, nTmpPORT)
                MessageBox.Show("(o)ok", ApplicationName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, ApplicationName)
            End Try
        Else
            MessageBox.Show("SMTPサーバ名またはポート番号が不正です", ApplicationName)
        End If
        tcp.Close()
    End Sub

    ''' <summary>
    ''' Connects to the SMTP server with the mail tab's settings. RadioButton22 picks Md5,
    ''' RadioButton23 picks Login, and RadioButton24 or no choice picks Plain.
    ''' </summary>
    Public Sub connect_test2()
        Dim msg As Valritia.Mail.SmtpMailMessage
        msg = New Valritia.Mail.SmtpMailMessage
        msg.From = "xxx@xxx.xxx"
        msg.To = "xxx@xxx.xxx"
        msg.Subject = "テスト"
        msg.Body = "これはテストです。"

        Dim smtp As Valritia.Mail.Smtp
        smtp = New Valritia.Mail.Smtp
        smtp.SmtpServer = TextBox18.Text
        smtp.SmtpPort = CInt(Val(TextBox21.Text))

        ' This test accepts ports 1 to 65534; text that is not a number gives 0.
        If smtp.SmtpPort <= 0 Or smtp.SmtpPort >= 65535 Then
            MessageBox.Show("(x)ポート番号が不正です", ApplicationName)
            Exit Sub
        End If

        smtp.AuthUserName = TextBox16.Text
        smtp.AuthPassword = TextBox17.Text
        If RadioButton22.Checked Then
            smtp.AuthMethod = Valritia.Mail.Smtp.SmtpAuthMethod.Md5
        ElseIf RadioButton23.Checked Then
            smtp.AuthMethod = Valritia.Mail.Smtp.SmtpAuthMethod.Login
        ElseIf RadioButton24.Checked Then
            smtp.AuthMethod = Valritia.Mail.Smtp.SmtpAuthMethod.Plain
        Else
            smtp.AuthMethod = Valritia.Mail.Smtp.SmtpAuthMethod.Plain
        End If
        Dim res As Boolean
        Dim err As String
        res = False
        err = ""
        ' With CheckBox38 on, the test sends the message with AuthCheck set and reports
        ' AuthResult; without it, a successful connect is enough. The server's message is shown
        ' only when the connect succeeded.
        If smtp.connect Then
            If CheckBox38.Checked Then
                smtp.AuthCheck = True
                smtp.Send(msg)
                res = smtp.AuthResult
            Else
                res = True
            End If
            smtp.disconnect()
            err = smtp.message
        End If
        If res = True Then
            MessageBox.Show("正常に接続できました", ApplicationName)
        Else
            MessageBox.Show("(x)接続できませんでした" & vbCrLf & err, ApplicationName)
        End If

    End Sub

    ''' <summary>
    ''' Sends one mail to e_to with the mail tab's settings. It returns True with the message
    ''' "(o)completed,port:" plus the port used, or False with "(x)" and the exception text.
    ''' </summary>
    Public Function send_attach_email(ByVal fname() As String, ByVal subject As String, ByVal body As String, ByVal e_to As String, ByRef message As String) As Boolean
        message = ""
        Dim attachment() As System.Net.Mail.Attachment
        Dim pos_s, pos_e As Integer
        Dim pos_w_s As Integer
        Dim from_email As String = ""
        from_email = TextBox20.Text
        ' Without a sender address in TextBox20, the recipient's address is used as the sender.
        If from_email = "" Then
            from_email = e_to
        End If
        ' Code page 50220 is ISO-2022-JP. The display name and subject are encoded with it through
        ' EncodeMailHeader, and the body uses it as its encoding.
        Dim encoding_jis As System.Text.Encoding = System.Text.Encoding.GetEncoding(50220)
        Dim err_flg As Boolean
        err_flg = False
        Dim err_mes As String
        err_mes = ""
        Dim msg As System.Net.Mail.MailMessage
        msg = New System.Net.Mail.MailMessage

        Dim org_display_name As String
        org_display_name = TextBox35.Text
        err_flg = False
        err_mes = ""
        ' Double quotes are removed from the display name before it is encoded.
        org_display_name = org_display_name.Replace("""", "")

        Try
            msg.From = New System.Net.Mail.MailAddress(from_email, lib_common.EncodeMailHeader(org_display_name, encoding_jis))
            msg.To.Add(New System.Net.Mail.MailAddress(e_to, lib_common.EncodeMailHeader("", encoding_jis)))
            msg.Subject = lib_common.EncodeMailHeader(subject, encoding_jis)
        Catch ex As Exception
            err_flg = True
            err_mes = ex.Message()
        End Try
        ' An address or header that can't be built ends the send here.
        If err_flg Then
            message = "(x)" & err_mes
            Return False
        End If

        msg.BodyEncoding = encoding_jis
        msg.Body = body
        Dim do_attach As Boolean
        do_attach = False
        pos_e = 0
        pos_s = 0
        ' Empty names and missing files are skipped, and the kept attachments are packed to the
        ' front. {"a.jpg", "", "gone.jpg", "b.jpg"} attaches a.jpg and b.jpg, leaving pos_s at 2
        ' and attachment shrunk to two entries. Nothing, or an empty array, sends without
        ' attachments.
        If fname Is Nothing = False Then
            If fname.Length > 0 Then
                pos_e = fname.GetUpperBound(0)
                do_attach = True
            End If
        End If
        ReDim attachment(pos_e)
        If do_attach Then
            For pos_w_s = 0 To attachment.GetUpperBound(0)
                If fname(pos_w_s) <> "" And IO.File.Exists(fname(pos_w_s)) Then
                    attachment(pos_s) = New System.Net.Mail.Attachment(fname(pos_w_s))
                    msg.Attachments.Add(attachment(pos_s))
                    pos_s = pos_s + 1
                End If
            Next
        End If

        If pos_s > 0 Then
            ReDim Preserve attachment(pos_s - 1)
        Else
            attachment = Nothing
        End If

        '接続先およびポートの設定
        Dim sc As System.Net.Mail.SmtpClient
        sc = New System.Net.Mail.SmtpClient()
        Dim port As Integer
        Try
            ' Val reads the leading number, so "587" gives 587 and plain text gives 0. A port
            ' outside 1..65535 leaves the SmtpClient's own default in place, and a number too
            ' large for Integer throws and sets 25.
            port = CInt(Val(TextBox21.Text))
            If 0 < port And port < 65536 Then
                sc.Port = port
            End If
        Catch ex As Exception
            sc.Port = 25
        End Try

        Try
            sc.Host = TextBox18.Text
            If CheckBox38.Checked Then
                sc.Credentials = New System.Net.NetworkCredential(TextBox16.Text, TextBox17.Text)
            End If
            ' The user name and password go only over TLS (STARTTLS).
            sc.EnableSsl = CheckBox38.Checked
            Try
                ' The timeout is in milliseconds: 0 to 1000000 is used as is, while any other
                ' value, or text that isn't an integer, gives 1000.
                Dim iTime As Integer = CType(TextBox39.Text, Integer)
                If iTime >= 0 And iTime <= 1000000 Then
                    sc.Timeout = iTime
                Else
                    sc.Timeout = 1000
                End If
            Catch ex As Exception
                sc.Timeout = 1000
            End Try

            sc.Send(msg)
        Catch ex As Exception
            err_flg = True
            err_mes = ex.Message
        Finally
            ' The message and its attachments are disposed in Finally whether or not Send
            ' succeeded, which releases the attached files. This lets callers delete temporary
            ' attachments afterwards, as alert_detect_result and interval_picture do.
            msg.Dispose()
            If do_attach Then
                If attachment Is Nothing = False Then
                    For pos_w_s = 0 To attachment.GetUpperBound(0)
                        attachment(pos_w_s).Dispose()
                    Next
                End If
            End If
        End Try
        If err_flg Then
            message = "(x)" & err_mes
        Else
            ' sc.Port reports the port actually used, including the default when TextBox21 was out
            ' of range.
            message = "(o)completed,port:" & sc.Port
        End If
        Return Not err_flg
    End Function
End Class
