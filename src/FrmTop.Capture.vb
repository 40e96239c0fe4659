' Runs the camera side of the main form: connecting and releasing the capture graph, grabbing
' frames, taking and saving pictures, processing images for the monitor, and the minute and second
' schedules. CheckBox10's handler connects or releases the device, clears the frame buffers and
' sets CameraRunning, which Timer1_Tick and manage_base_capture check before grabbing. Timer1_Tick
' pulls a frame from mSmp, pushes it into the capture_struct ring and the raw previous/current
' pair, runs motion detection, paints the monitor's right view and takes interval pictures. Snap
' and timer_picture grab a frame of their own through get_snap_image and save it through
' save_snap_image. Timer3 and Timer4 drive the schedules by toggling the same check boxes a user
' would, so their handlers do the work.
Imports System.Threading
Imports System.IO


Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting Checked raises CheckBox11_CheckedChanged only when the value really changes, and
    ''' that handler does all of the showing, hiding and placing of the monitor.
    ''' </summary>
    Sub set_monitor_flag(ByVal flag As Boolean)
        CheckBox11.Checked = flag
    End Sub

    'モニターＯＮ／ＯＦＦ
    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        ' Both captions name the action the next click performs: while checked (monitor shown)
        ' they read "モニターOFF".
        Dim str As String = "モニターON"
        If CheckBox11.Checked Then
            str = "モニターOFF"
        End If
        CheckBox11.Text = str
        Button10.Text = str

        ' The monitor's visibility follows the box, and its title is refreshed on each toggle so
        ' it shows the current camera name and size.
        frmMon.Visible = CheckBox11.Checked
        frmMon.Text = get_camera_text()
        ' A monitor that was minimised before being hidden is restored when shown again.
        If frmMon.Visible Then
            frmMon.WindowState = FormWindowState.Normal
        End If

        ' The monitor is docked under _form, left edges aligned, on every toggle, whether it is
        ' being shown or hidden.
        frmMon.Form.Top = _form.Bottom
        frmMon.Form.Left = _form.Left
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' The button has no state of its own; it flips CheckBox11 so both controls go through one
        ' handler and keep the same caption.
        set_monitor_flag(Not CheckBox11.Checked)
    End Sub

    ' モニター画面のタイトル(カメラ名と出力サイズ)
    Public Function get_camera_text() As String
        ' Trim only drops spaces at the ends: empty TextBox2 with "cam" and "320x240" gives "cam
        ' 320x240", while an empty middle box leaves two spaces, as in "a  b".
        Return String.Format("{0} {1} {2}", TextBox2.Text, TextBox5.Text, TextBox7.Text).Trim()
    End Function

    'フォント設定[ボタン]
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click, Button8.Click, Button9.Click
        'フォントダイアローグの設定
        FontDialog1.ShowColor = True
        ' Effects and colour are shown so the dialog returns both the font and the colour stored
        ' together in a ComposeStringStruct.
        FontDialog1.ShowEffects = True
        FontDialog1.ShowHelp = False      'ヘルプ
        FontDialog1.ShowApply = False     'Applyボタン

        ' One handler serves three buttons; the button's Name picks which ComposeString entry the
        ' dialog edits, and any other sender leaves key empty so nothing is loaded or stored.
        Dim btn As Button = sender
        Dim fm As Font = Nothing
        Dim cl As Color = Nothing
        Dim key As String = ""
        Select Case btn.Name
            Case "Button7"
                key = "timestamp"
            Case "Button8"
                key = "camera"
            Case "Button9"
                key = "place"
        End Select

        If key <> "" Then
            ' The stored font and colour seed the dialog, so it opens on the current setting
            ' instead of the dialog's previous choice.
            Dim compose As ComposeStringStruct = CType(ComposeString(key), ComposeStringStruct)
            fm = compose.font
            cl = compose.color
        End If

        ' Without a stored font the dialog keeps whatever font and colour it last showed.
        If Not fm Is Nothing Then
            FontDialog1.Font = fm
            FontDialog1.Color = cl
        End If

        'ダイアログを表示する
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            '選択されたフォントを表示する
            fm = FontDialog1.Font
            cl = FontDialog1.Color

            ' A new struct replaces the entry and the save button is enabled; cancelling the
            ' dialog leaves the entry and the save button as they were.
            If key <> "" Then
                Dim comp As ComposeStringStruct
                comp.font = fm
                comp.color = cl

                ComposeString(key) = comp
                enable_save()
            End If
        End If
    End Sub

    'キャプチャー画像の分解能を設定する
    Private Sub set_capture_resolution(ByVal resolution As String)
        ' Static keeps the last size that was applied across calls, so asking again for the same
        ' size skips rebuilding both overlay images; it is only updated after a size parses to two
        ' positive numbers.
        Static old_resolution As String = ""

        If old_resolution <> resolution Then
            ' "640x480" splits into "640" and "480"; a string without "x" gives one part and is
            ' ignored, and a non-numeric part makes CInt throw.
            Dim res() As String = Split(resolution, "x")
            If res.Length > 1 Then
                Dim width_ As Integer
                Dim height_ As Integer
                width_ = CInt(res(0))
                height_ = CInt(res(1))
                If width_ > 0 And height_ > 0 Then
                    old_resolution = resolution

                    ' The new size is stored first because set_compose_image reads these fields to
                    ' scale both overlays.
                    compose_capture_width = width_
                    compose_capture_height = height_
                    set_compose_image("capture")
                    set_compose_image("net")


                    ' The label shows the size actually applied, not the raw text that was passed
                    ' in.
                    Label35.Text = "キャプチャー画像:" & width_ & "x" & height_ & "ピクセル"
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the overlay file named by TextBox41 ("capture") or TextBox29 ("net") and keeps it
    ''' scaled to compose_capture_width by compose_capture_height; with no size yet, an unknown mode
    ''' or a missing file, the previous overlay stays as it was.
    ''' </summary>
    Private Sub set_compose_image(ByVal mode As String)
        If compose_capture_width > 0 Then
            If compose_capture_height > 0 Then
                Dim source_file As String = ""
                ' ToUpper makes the mode case-insensitive, so "capture" and "CAPTURE" pick the
                ' same file.
                Select Case mode.ToUpper
                    Case "CAPTURE"
                        source_file = TextBox41.Text
                    Case "NET"
                        source_file = TextBox29.Text
                    Case Else
                        Exit Sub
                End Select

                If Not IO.File.Exists(source_file) Then
                    Exit Sub
                End If

                Dim source_bmp As Drawing.Bitmap
                source_bmp = draw_picture(source_file)
                Dim scaled_bmp As Drawing.Bitmap
                scaled_bmp = trans_compose_image(source_bmp, compose_capture_width, compose_capture_height)
                ' source_bmp is disposed right after scaling, so trans_compose_image must return a
                ' bitmap that does not depend on it.
                source_bmp.Dispose()
                source_bmp = Nothing

                ' The form field owns its overlay bitmap, so the old one is disposed before the
                ' freshly scaled one takes its place.
                Select Case mode.ToUpper
                    Case "CAPTURE"
                        If Not compose_capture_image Is Nothing Then
                            compose_capture_image.Dispose()
                            compose_capture_image = Nothing
                        End If
                        compose_capture_image = scaled_bmp
                    Case "NET"
                        If Not compose_net_image Is Nothing Then
                            compose_net_image.Dispose()
                            compose_net_image = Nothing
                        End If
                        compose_net_image = scaled_bmp
                End Select
            End If
        End If
    End Sub

    'DirectShowのデバイスを接続する
    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged

        ' The monitor gets the current graph objects before anything else, and they are copied
        ' again at the end so it holds whatever mGrp and mSmp are after connecting or releasing.
        frmMon.mGrp = mGrp
        frmMon.mSmp = mSmp

        ' Every toggle, on or off, starts from empty frame buffers: the base bitmap and both raw
        ' frames are disposed so no frame from an earlier session reaches motion detection.
        If Not base_capture_bmp Is Nothing Then
            base_capture_bmp.Dispose()
            base_capture_bmp = Nothing
        End If
        ' A raw frame slot counts as filled only when fname is set and not empty; only then are
        ' its bitmap disposed and its fields reset.
        If Not raw_previous_frame.fname Is Nothing Then
            If raw_previous_frame.fname <> "" Then
                raw_previous_frame.bmp.Dispose()
                raw_previous_frame.bmp = Nothing
                raw_previous_frame.fname = ""
                raw_previous_frame.arr = Nothing
            End If
        End If
        If Not raw_current_frame.fname Is Nothing Then
            If raw_current_frame.fname <> "" Then
                raw_current_frame.bmp.Dispose()
                raw_current_frame.bmp = Nothing
                raw_current_frame.fname = ""
                raw_current_frame.arr = Nothing
            End If
        End If

        ' The ring keeps its length, but every slot is emptied and the same-frame counter goes
        ' back to zero.
        clear_capture_frame()

        CompareSameTimes = CType(NumericUpDown33.Value, Integer)

        Dim flag_result As Boolean
        Dim connected As Boolean = False

        If CheckBox10.Checked Then
            Dim camera_name As String = ""
            Dim size_str As String = "320x240"
            camera_name = TextBox5.Text
            size_str = TextBox7.Text

            ' Index 1 selects the branch of TextBoxChanged in which NumericUpDown6, 9, 10 and 11
            ' are mirrored on their track bars times 100.
            ComboBox3.SelectedIndex = 1

            set_capture_resolution(size_str)

            'マスクチェックボックスの初期化(起動時に有効にすると、物体が認識されない。）
            Dim bakup_change_panel As Boolean
            ' While flag_change_panel is False, TextBoxChanged returns at once, so control changes
            ' raised inside DetectMovingCondition_ValueChanged neither run side effects nor enable
            ' the save button; the previous value is put back afterwards.
            bakup_change_panel = flag_change_panel
            flag_change_panel = False
            DetectMovingCondition_ValueChanged(sender, e)
            flag_change_panel = bakup_change_panel

            ' Both a camera name and a size are needed. Unchecking CheckBox10 here raises this
            ' same handler again with Checked False, which runs the release branch before this
            ' call goes on.
            If (camera_name <> "") And (size_str <> "") Then
                Dim device_name As String
                device_name = ""
                connected = connect_device(camera_name, size_str, device_name)
                ' On a failed connect the monitor loses its graph references and the handler ends
                ' early, skipping the LED, control and log updates below; those were already done
                ' by the nested call that unchecking CheckBox10 raises.
                If connected = False Then

                    frmMon.mGrp = Nothing
                    frmMon.mSmp = Nothing

                    CheckBox10.Checked = False
                    CameraRunning = False
                    Exit Sub
                End If
            Else
                CheckBox10.Checked = False
            End If
        Else
            ' Turning off releases the graph, stops the base capture timer and stops frmStat's
            ' interval state.
            ReleaseGraph()

            frmMon.mGrp = Nothing
            frmMon.mSmp = Nothing

            If Timer1.Enabled Then
                Timer1.Enabled = False
            End If

            frmStat.is_interval = False

        End If

        flag_result = False
        ' The LED and the Button12, CheckBox12, CheckBox46 and Label19 controls follow CheckBox10
        ' as it stands now, which a failed or refused connect may already have cleared.
        init_camera_power_led()

        If CheckBox10.Checked Then
            flag_result = True
        End If
        Button12.Enabled = flag_result
        CheckBox12.Enabled = flag_result
        CheckBox46.Enabled = flag_result
        Label19.Enabled = flag_result

        frmMon.Button12.Enabled = flag_result


        If flag_result = True Then
            ' The form is blocked for three seconds on the UI thread before CameraRunning is set
            ' and the snap routines start.
            Thread.Sleep(3000)
        End If


        CameraRunning = flag_result

        If CameraRunning Then
            write_log("カメラはONです")
            ' The buffer size cannot be edited while the camera runs; TextBoxChanged likewise only
            ' resizes the ring when CameraRunning is False.
            NumericUpDown35.Enabled = False

            IntervalSnap(sender, e)
            MotionSnap(sender, e)
        Else
            write_log("カメラはOFFです")
            NumericUpDown35.Enabled = True
            ' With the camera off, the motion and interval LEDs are set to their off colours.
            set_motion_detect_led(get_moving_color(False))
            set_user_interval_led(get_interval_color("off", True))
        End If


        frmMon.mGrp = mGrp
        frmMon.mSmp = mSmp

    End Sub

    ''' <summary>
    ''' Label18 is the camera's LED: lit while CheckBox10 is on, grey when off.
    ''' </summary>
    Private Sub init_camera_power_led()
        ' Called after each camera toggle, so the LED shows the check box's final state, including
        ' after a failed connect.
        If CheckBox10.Checked Then
            Label18.BackColor = Color.Lime
        Else
            Label18.BackColor = Color.LightGray
        End If
    End Sub

    'ベースキャプチャー(Timer1)を必要な時だけ動かす
    Private Sub manage_base_capture()
        ' Frames are needed by the interval, by motion detection and by the monitor's right view;
        ' without the camera nothing is grabbed.
        Dim flag As Boolean = False
        ' Frames are grabbed only while the camera runs and at least one consumer wants them: the
        ' interval (CheckBox12), motion detection (CheckBox46), or a right view that is not hidden
        ' (RadioButton33 unchecked).
        If CameraRunning Then
            If CheckBox12.Checked Or CheckBox46.Checked Or Not RadioButton33.Checked Then
                flag = True
            End If
        End If
        If flag Then
            ' Timer.Interval is in milliseconds, so NumericUpDown1 holds the grab period in ms; it
            ' is only applied when the timer is about to run.
            Timer1.Interval = CInt(NumericUpDown1.Value)
        End If
        Timer1.Enabled = flag
    End Sub

    'キャプチャーバッファを解放する(枚数はそのまま)
    Private Sub clear_capture_frame()
        ' Before the first redim_capture_frame there is no array, and nothing needs clearing.
        If capture_struct Is Nothing Then
            Exit Sub
        End If
        Dim i As Integer
        For i = 0 To capture_struct.GetUpperBound(0)
            If Not capture_struct(i).bmp Is Nothing Then
                capture_struct(i).bmp.Dispose()
            End If
            ' Each slot gets a fresh empty CaptureStruct after its bitmap is disposed, so an
            ' emptied slot has no bitmap and no fname.
            capture_struct(i) = New CaptureStruct
        Next
        compare_same_times = 0
    End Sub

    'キャプチャーバッファをCaptureBufSize枚で作り直す
    Private Sub redim_capture_frame()
        ' Clearing first disposes the old bitmaps; ReDim without Preserve then makes a new array
        ' of CaptureBufSize empty slots, indexes 0 to CaptureBufSize - 1.
        clear_capture_frame()
        ReDim capture_struct(CaptureBufSize - 1)
    End Sub

    'サンプルグラバーから現在のフレームを取り出す(カメラOFFの時はNothing)
    Private Function get_capture_frame(ByRef arr() As Int32) As Bitmap
        ' Returns a new ARGB bitmap of the grabber's current frame and fills arr with the same
        ' pixels, top row first, for comparison and motion detection; Nothing means no camera or
        ' no frame yet.
        If mSmp Is Nothing Then
            Return Nothing
        End If
        Dim size As Integer = 0
        ' The first call, with a null pointer, only asks for the buffer size; a failing HRESULT or
        ' a size of 0 means no frame is ready.
        If mSmp.GetCurrentBuffer(size, IntPtr.Zero) <> 0 Or size <= 0 Then
            Return Nothing
        End If
        Dim mt As New DirectShowDefine.AMMediaType
        mSmp.GetConnectedMediaType(mt)
        ' Width and height come from the grabber's connected media type, not from the size text
        ' the camera was opened with.
        Dim width As Integer = mt.width
        Dim height As Integer = mt.height
        Dim raw(size - 1) As Byte
        ' The unmanaged buffer is freed in Finally, so a failed copy does not leak it.
        Dim ptr As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(size)
        Try
            mSmp.GetCurrentBuffer(size, ptr)
            System.Runtime.InteropServices.Marshal.Copy(ptr, raw, 0, size)
        Finally
            System.Runtime.InteropServices.Marshal.FreeHGlobal(ptr)
        End Try

        ' 24ビット、下から上への行並び(stride = width * 3)を上から下のARGB配列にする
        ReDim arr(width * height - 1)
        ' The ReDim sizes arr to exactly one Int32 per pixel, row by row; a 320x240 frame gives
        ' 76800 entries.
        Dim x As Integer
        Dim y As Integer
        Dim src_row As Integer
        For y = 0 To height - 1
            ' Output row y reads source row height - 1 - y: for 320x240, y = 0 starts at byte 239
            ' * 320 * 3 = 229440, so the bottom-up buffer comes out top-down.
            src_row = (height - 1 - y) * width * 3
            For x = 0 To width - 1
                arr(y * width + x) = rgb2argb(raw, src_row + x * 3)
            Next
        Next
        Dim bmp As New Bitmap(width, height, Imaging.PixelFormat.Format32bppArgb)
        ' The same arr is returned through the ByRef parameter, so the caller gets the bitmap and
        ' its pixel array without reading the bitmap again.
        copy_arr2bmp(bmp, arr)
        Return bmp
    End Function

    ''' <summary>
    ''' Frames are the same only if both arrays have the same length and every pixel matches
    ''' exactly; a change of resolution gives different lengths and so False.
    ''' </summary>
    Private Function same_frame(ByVal arr1() As Int32, ByVal arr2() As Int32) As Boolean
        If arr1.Length <> arr2.Length Then
            Return False
        End If
        Dim i As Integer
        For i = 0 To arr1.GetUpperBound(0)
            If arr1(i) <> arr2(i) Then
                Return False
            End If
        Next
        Return True
    End Function

    'ベースキャプチャー
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Once the camera is off, the tick turns the timer off itself through manage_base_capture.
        If Not CameraRunning Then
            manage_base_capture()
            Exit Sub
        End If
        Dim arr() As Int32 = Nothing
        Dim bmp As Bitmap = get_capture_frame(arr)
        ' A missing frame skips this tick only; the timer keeps running.
        If bmp Is Nothing Then
            Exit Sub
        End If

        ' 更新の検証: an unchanged frame is dropped until CompareSameTimes frames in a row were
        ' unchanged; then frames are taken as they come until the picture changes again.
        If CheckBox90.Checked And Not raw_current_frame.arr Is Nothing Then
            ' The comparison is against the last kept frame, since raw_current_frame only changes
            ' for frames that pass. With CompareSameTimes 3, three identical frames in a row are
            ' dropped (counter 1, 2, 3), the fourth is kept, and later identical ones are kept too
            ' until a change sets the counter back to 0.
            If same_frame(arr, raw_current_frame.arr) Then
                If compare_same_times < CompareSameTimes Then
                    compare_same_times = compare_same_times + 1
                    DropFrameCounter = DropFrameCounter + 1
                    bmp.Dispose()
                    Exit Sub
                End If
            Else
                compare_same_times = 0
            End If
        End If

        Dim dt As Date = Now
        Dim frame As New CaptureStruct
        frame.bmp = bmp
        frame.arr = arr
        frame.dt = dt
        ' fname is the capture time to the millisecond, and a non-empty fname is what marks a raw
        ' frame slot as filled.
        frame.fname = dt.ToString("yyyyMMddHHmmssfff")
        frame.timestamp = dt.ToString("yyyy/MM/dd HH:mm:ss")
        frame.save_fname = ""

        ' リングバッファ: the oldest frame drops out at index 0, the newest goes to the end.
        Dim last As Integer = capture_struct.GetUpperBound(0)
        ' With slots [A, B, C] and new frame D, A's bitmap is disposed, B and C move down one
        ' place and D goes last, giving [B, C, D]; the ring owns bmp from here on.
        If Not capture_struct(0).bmp Is Nothing Then
            capture_struct(0).bmp.Dispose()
        End If
        Dim i As Integer
        For i = 0 To last - 1
            capture_struct(i) = capture_struct(i + 1)
        Next
        capture_struct(last) = frame

        ' 直前・現在のフレーム(each holds its own bitmap, apart from the ring)
        If Not raw_previous_frame.bmp Is Nothing Then
            raw_previous_frame.bmp.Dispose()
        End If
        raw_previous_frame = raw_current_frame
        raw_current_frame = frame
        raw_current_frame.bmp = New Bitmap(bmp)

        '動き検出
        detect_moving_frame(raw_previous_frame, raw_current_frame)

        'モニターの右側の表示
        If RadioButton31.Checked Then
            ' The view is drawn on a copy, so animation and status text never land in the ring
            ' frame.
            Dim view As New Bitmap(bmp)
            If CheckBox89.Checked Then
                compose_animation_frame(view)
            End If
            compose_monitor_status(view, dt)
            frmMon.disp_view(view)
        ElseIf RadioButton32.Checked Then
            ' get_processing_image already returns a new bitmap, so the ring frame is again left
            ' untouched.
            Dim view As Bitmap = get_processing_image(bmp)
            compose_monitor_status(view, dt)
            frmMon.disp_view(view)
        End If

        If CheckBox12.Checked Then
            ' With a 10 s period due at 12:00:00 and a tick at 12:00:00.3, the next time becomes
            ' 12:00:10; if ticks stall until 12:00:25, 12:00:10 is already past, so the next
            ' becomes 12:00:35.
            If dt >= interval_snap_date Then
                ' The next time follows the previous one, so the period does not drift with the
                ' tick; after a stall it starts again from now.
                interval_snap_date = interval_snap_date.AddSeconds(CDbl(NumericUpDown29.Value))
                If interval_snap_date <= dt Then
                    interval_snap_date = dt.AddSeconds(CDbl(NumericUpDown29.Value))
                End If
                ' The ring's bitmap is handed over as is; it is disposed later when it drops out
                ' of slot 0.
                interval_picture(bmp, dt)
            End If
        End If
    End Sub

    '撮影[ボタン]
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' The empty strings only fill the ByRef parameters; preview True opens the picture in
        ' FrmPreview.
        Snap("", "", True)
    End Sub

    ''' <summary>
    ''' The camera's current frame made into a picture (make_snap_image) taken at dt; Nothing, with
    ''' a log line, while the camera is off.
    ''' </summary>
    Private Function get_snap_image(ByRef dt As Date) As Bitmap
        ' A frame is grabbed on its own, so pictures do not depend on Timer1 running; dt is set
        ' only once a frame exists.
        Dim arr() As Int32 = Nothing
        Dim frame As Bitmap = get_capture_frame(arr)
        If frame Is Nothing Then
            write_log("カメラがOFFのため撮影できません")
            Return Nothing
        End If
        dt = Now
        Dim bmp As Bitmap = make_snap_image(frame, dt)
        ' make_snap_image draws on a copy, so the grabbed frame is no longer needed and is
        ' disposed here.
        frame.Dispose()
        Return bmp
    End Function

    ''' <summary>
    ''' Takes one picture from the camera: rotated, flipped, overlaid and stamped, saved under
    ''' TextBox1's dated folders. folder and file return where it went ("" when the camera is off).
    ''' </summary>
    Public Sub Snap(ByRef folder As String, ByRef file As String, ByVal preview As Boolean)
        ' Both outputs are cleared first, so a call made while the camera is off returns them
        ' empty.
        folder = ""
        file = ""
        Dim dt As Date
        Dim bmp As Bitmap = get_snap_image(dt)
        If bmp Is Nothing Then
            Exit Sub
        End If

        ' dated True puts the picture in TextBox1's date folders; folder and file come back filled
        ' for the upload and the log.
        save_snap_image(bmp, dt, True, folder, file)
        TextBox30.Text = Path.Combine(folder, file)
        write_log("撮影しました(" & TextBox30.Text & ")")

        If CheckBox80.Checked Then
            upload_picture(folder, file)
        End If

        ' With preview the bitmap goes to FrmPreview and is not disposed here; otherwise it is
        ' disposed after saving.
        If preview Then
            Dim f As New FrmPreview
            f.show_picture(bmp, file, CInt(NumericUpDown2.Value))
        Else
            bmp.Dispose()
        End If
    End Sub

    '回転・反転、画像ファイルの合成、文字の合成をした新しい画像を返す
    Private Function make_snap_image(ByVal frame As Bitmap, ByVal dt As Date) As Bitmap
        ' Works on a copy so the caller's frame is unchanged; rotation, flips, the overlay and the
        ' text are applied in that order.
        Dim bmp As New Bitmap(frame)
        ' Only 90, 180 and 270 turn the picture; any other value leaves it as it is.
        Select Case get_rotate_value()
            Case 90
                bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Case 180
                bmp.RotateFlip(RotateFlipType.Rotate180FlipNone)
            Case 270
                bmp.RotateFlip(RotateFlipType.Rotate270FlipNone)
        End Select
        ' Mono's libgdiplus leaves RotateNoneFlipX / RotateNoneFlipY undone, so each flip is made
        ' as a turn with a flip followed by a turn back: (90 + X, 90) mirrors, (90 + X, 270)
        ' turns upside down.
        If CheckBox23.Checked Then
            ' CheckBox23 gives a left-right mirror and CheckBox24 an upside-down picture; both
            ' together amount to a 180 degree turn.
            bmp.RotateFlip(RotateFlipType.Rotate90FlipX)
            bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
        End If
        If CheckBox24.Checked Then
            bmp.RotateFlip(RotateFlipType.Rotate90FlipX)
            bmp.RotateFlip(RotateFlipType.Rotate270FlipNone)
        End If

        If CheckBox75.Checked Then
            ' The percent box becomes a fraction, so 50 gives an alpha of 0.5 for the capture
            ' overlay.
            compose_picture(bmp, compose_capture_image, CSng(NumericUpDown31.Value) / 100)
        End If

        ' The timestamp, TextBox2 and TextBox3 are drawn with their own positions and borders,
        ' each taken from its own group of controls.
        compose_string(bmp, _
                       dt.ToString("yyyy/MM/dd HH:mm:ss"), _
                       TextBox2.Text, _
                       TextBox3.Text, _
                       string_position(CheckBox4.Checked, RadioButton5.Checked, RadioButton6.Checked, RadioButton7.Checked, RadioButton8.Checked, RadioButton13.Checked), _
                       string_position(CheckBox5.Checked, RadioButton1.Checked, RadioButton2.Checked, RadioButton3.Checked, RadioButton4.Checked, RadioButton14.Checked), _
                       string_position(CheckBox6.Checked, RadioButton9.Checked, RadioButton10.Checked, RadioButton11.Checked, RadioButton12.Checked, RadioButton15.Checked), _
                       get_border(CheckBox16, Label22, NumericUpDown3), _
                       get_border(CheckBox21, Label23, NumericUpDown4), _
                       get_border(CheckBox22, Label24, NumericUpDown5))
        Return bmp
    End Function

    ''' <summary>
    ''' Uploads folder\file to pic_mail; a failure is logged.
    ''' </summary>
    Private Sub upload_picture(ByVal folder As String, ByVal file As String)
        ' A failed upload is only logged; callers go on as if it had worked.
        If Not frmServer.upload_pic_mail(folder, file) Then
            write_log("画像を送信できませんでした(" & file & ")")
        End If
    End Sub

    ''' <summary>
    ''' モニター画面の右側の表示に時刻(CheckBox49、左上)と動作状態(CheckBox42、右上)を描く。
    ''' </summary>
    Private Sub compose_monitor_status(ByVal view As Bitmap, ByVal dt As DateTime)
        ' The status is picked in order: motion found wins, then detection running, then detection
        ' waiting, else off.
        Dim status As String = "動き検出OFF"
        If detect_moving_flag Then
            status = "動きあり"
        ElseIf CheckBox46.Checked And detect_start_flag Then
            status = "動き検出中"
        ElseIf CheckBox46.Checked Then
            status = "動き検出待機中"
        End If
        ' Position 1 puts the time top left and 3 the status top right; an unchecked box passes 0
        ' for that text, and the three empty BorderStructs draw no borders.
        compose_string(view, dt.ToString("yyyy/MM/dd HH:mm:ss"), status, "", _
                       If(CheckBox49.Checked, 1, 0), If(CheckBox42.Checked, 3, 0), 0, _
                       New BorderStruct, New BorderStruct, New BorderStruct)
    End Sub

    ''' <summary>
    ''' The label's Text holds the colour as a signed ARGB integer; text that does not parse falls
    ''' back to black, and the width comes from the NumericUpDown as a whole number.
    ''' </summary>
    Private Function get_border(ByVal chk As CheckBox, ByVal color_label As Label, ByVal width As NumericUpDown) As BorderStruct
        Dim b As BorderStruct
        Dim argb As Integer
        b.flag = chk.Checked
        b.color = Color.Black
        If Integer.TryParse(color_label.Text, argb) Then
            b.color = Color.FromArgb(argb)
        End If
        b.width = CInt(width.Value)
        Return b
    End Function

    '保存先: TextBox1\yyyyMMdd(\時(\分(\秒))) (dated=Falseの時はTextBox1の直下) に
    'TextBox4 + yyyyMMddHHmmssfff . ComboBox1の形式
    Private Sub save_snap_image(ByVal bmp As Bitmap, ByVal dt As Date, ByVal dated As Boolean, ByRef folder As String, ByRef file As String)
        ' Builds TextBox1 plus yyyyMMdd, then HH, mm and ss levels for whichever of CheckBox1-3
        ' are checked; with CheckBox1 and CheckBox3 only, the path is TextBox1\yyyyMMdd\HH\ss.
        folder = TextBox1.Text
        If dated Then
            folder = Path.Combine(folder, dt.ToString("yyyyMMdd"))
        End If
        If dated And CheckBox1.Checked Then
            folder = Path.Combine(folder, dt.ToString("HH"))
        End If
        If dated And CheckBox2.Checked Then
            folder = Path.Combine(folder, dt.ToString("mm"))
        End If
        If dated And CheckBox3.Checked Then
            folder = Path.Combine(folder, dt.ToString("ss"))
        End If
        ' CreateDirectory makes every missing level and does nothing when the folder already
        ' exists.
        Directory.CreateDirectory(folder)
        Dim format As String = CStr(ComboBox1.SelectedItem)
        ' With nothing selected, CStr gives Nothing and DF_IMAGE_DEFAULT_FORMAT is used.
        If format Is Nothing Then
            format = DF_IMAGE_DEFAULT_FORMAT
        End If
        ' The extension is the format in lower case, so "JPG" gives ".jpg"; the name carries the
        ' time to the millisecond after TextBox4's prefix.
        file = TextBox4.Text & dt.ToString("yyyyMMddHHmmssfff") & "." & format.ToLower
        save_image(bmp, Path.Combine(folder, file), format, TrackBar1.Value)
    End Sub

    ''' <summary>
    ''' Saves bmp as format (JPG/JPEG with quality 0-100, BMP, PNG, GIF, TIF/TIFF; anything else as
    ''' JPEG).
    ''' </summary>
    Public Sub save_image(ByVal bmp As Bitmap, ByVal fname As String, ByVal format As String, ByVal quality As Integer)
        ' "JPG", "JPEG" and any unknown or empty format all fall to the JPEG branch, the only one
        ' that applies a quality.
        Select Case format.ToUpper
            Case "BMP"
                bmp.Save(fname, Imaging.ImageFormat.Bmp)
            Case "PNG"
                bmp.Save(fname, Imaging.ImageFormat.Png)
            Case "GIF"
                bmp.Save(fname, Imaging.ImageFormat.Gif)
            Case "TIF", "TIFF"
                bmp.Save(fname, Imaging.ImageFormat.Tiff)
            Case Else
                Dim codec As Imaging.ImageCodecInfo = Nothing
                ' Every installed encoder is checked; the JPEG one is found by comparing its
                ' FormatID with ImageFormat.Jpeg's Guid.
                For Each c As Imaging.ImageCodecInfo In Imaging.ImageCodecInfo.GetImageEncoders()
                    If c.FormatID = Imaging.ImageFormat.Jpeg.Guid Then
                        codec = c
                    End If
                Next
                Dim eps As New Imaging.EncoderParameters(1)
                ' The quality parameter is passed as a Long, 0 to 100, taken from TrackBar1 by the
                ' callers in this file.
                eps.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, CLng(quality))
                bmp.Save(fname, codec, eps)
                eps.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' 画像処理: a new bitmap with the 画像処理 tab's net overlay, then grayscale, mosaic, sharp,
    ''' soft, edge, two-value and negative, each when checked.
    ''' </summary>
    Public Function get_processing_image(ByVal src As Bitmap) As Bitmap
        ' Works on a copy of src; the overlay is drawn on the bitmap, then every filter works in
        ' place on one Int32 pixel array that is written back once at the end.
        Dim bmp As New Bitmap(src)
        If CheckBox70.Checked Then
            compose_picture(bmp, compose_net_image, CSng(NumericUpDown28.Value) / 100)
        End If
        Dim w As Integer = bmp.Width
        Dim h As Integer = bmp.Height
        ' The filter order is fixed: grayscale, mosaic, sharpen, soften, edge, two-value,
        ' negative, so, for example, the negative of a two-value picture is inverted black and
        ' white.
        Dim arr() As Int32 = get_bmp2int32(bmp)
        If CheckBox109.Checked Then
            func_grayscale_arr32(arr, w, h, get_grayscale_mode())
        End If
        If CheckBox96.Checked Then
            func_mozaic_arr32(arr, w, h, CInt(NumericUpDown38.Value), CInt(NumericUpDown40.Value))
        End If
        If CheckBox117.Checked Then
            func_filter_arr32(arr, w, h, MASK_PATTERN.sharp)
        End If
        If CheckBox118.Checked Then
            func_soft_arr32(arr, w, h)
        End If
        If CheckBox119.Checked Then
            ' 実行前にグレースケール処理を実施します (Label149)
            If Not CheckBox109.Checked Then func_grayscale_arr32(arr, w, h, get_grayscale_mode())
            ' Edge detection runs on gray pixels, so grayscale is applied here when CheckBox109
            ' has not already done it.
            func_edge_arr32(arr, w, h)
        End If
        If CheckBox112.Checked Then
            ' A picture already made gray is thresholded as it is.
            func_2value_arr32(arr, w, h, 0, CInt(NumericUpDown46.Value), CheckBox109.Checked)
        End If
        If CheckBox114.Checked Then
            func_nega_arr32(arr, w, h)
        End If
        ' Nothing reaches the bitmap until this copy, so every step above sees the previous step's
        ' output only through arr.
        copy_arr2bmp(bmp, arr)
        Return bmp
    End Function

    ''' <summary>
    ''' Writes file with overlay drawn over it at alpha beside it as compose_&lt;name&gt; and returns
    ''' that name in temp_file for the caller to send and delete; temp_file stays "" when there is
    ''' no overlay or the file cannot be read.
    ''' </summary>
    Public Sub compose_image(ByRef temp_file As String, ByVal file As String, ByVal overlay As Bitmap, ByVal alpha As Single)
        ' temp_file stays empty until the composed file is written, so a caller can test it for ""
        ' to tell whether there is a file to send and delete.
        temp_file = ""
        If overlay Is Nothing Then
            Exit Sub
        End If
        Dim org As Bitmap = draw_picture(file)
        If org Is Nothing Then
            Exit Sub
        End If
        ' The overlay is drawn on a copy; the loaded original is disposed right after copying.
        Dim bmp As New Bitmap(org)
        org.Dispose()
        compose_picture(bmp, overlay, alpha)
        ' For dir\a.jpg the result is dir\compose_a.jpg, next to the source.
        Dim fname As String = Path.Combine(Path.GetDirectoryName(file), "compose_" & Path.GetFileName(file))
        ' The format is the source's extension without its dot, so ".png" saves as PNG and ".jpg"
        ' or no extension as JPEG with TrackBar1's quality.
        save_image(bmp, fname, Path.GetExtension(file).TrimStart("."c), TrackBar1.Value)
        bmp.Dispose()
        temp_file = fname
    End Sub

    ''' <summary>
    ''' The caption names the mode the next click switches to: while it reads 詳細設定 the detail
    ''' controls are hidden, and clicking shows them and changes it to 簡易設定.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim str As String = "詳細設定"
        Dim flag As Boolean = False
        If Button13.Text = str Then
            str = "簡易設定"
            flag = True
        End If

        CheckBox15.Visible = flag
        Button13.Text = str
        Label15.Visible = flag
        TextBox6.Visible = flag
        Label17.Visible = flag
        TextBox8.Visible = flag
        ' ComboBox2 stays visible in simple mode but cannot be changed there.
        ComboBox2.Enabled = flag
        Button1.Visible = flag
        Button5.Visible = flag
        Button55.Visible = flag
        Button59.Visible = flag
        Label178.Visible = flag
        TextBox30.Visible = flag
        Label146.Visible = flag
        TextBox31.Visible = flag
        Button63.Visible = flag
        Button64.Visible = flag

        TextBox40.Visible = flag
        Label173.Visible = flag
        Label174.Visible = flag
        NumericUpDown1.Visible = flag
        CheckBox90.Visible = flag
        NumericUpDown33.Visible = flag
        Label128.Visible = flag

        Label180.Visible = flag
        NumericUpDown35.Visible = flag

        Label181.Visible = flag
        Label182.Visible = flag

        Label191.Visible = flag

        TextBox46.Visible = flag

    End Sub

    '設定ファイル保存ボタンを上書き・セーブ可にする
    Sub enable_save()
        ' Button6 saves the settings file; it is enabled whenever a setting changes.
        Button6.Enabled = True
    End Sub

    '設定ファイル保存ボタンを無効にする
    Sub disable_save()
        Button6.Enabled = False
    End Sub

    '設定値が変わった場合
    Private Sub TextBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    TextBox1.TextChanged, _
    NumericUpDown2.ValueChanged, _
    TrackBar1.ValueChanged, _
    Label10.TextChanged, _
    TextBox4.TextChanged, _
    CheckBox7.CheckedChanged, _
    CheckBox8.CheckedChanged, _
    CheckBox9.CheckedChanged, _
    CheckBox14.CheckedChanged, _
    TextBox7.TextChanged, _
    TextBox5.TextChanged, _
    CheckBox17.CheckedChanged, _
    CheckBox26.CheckedChanged, _
    NumericUpDown9.ValueChanged, _
    NumericUpDown10.ValueChanged, _
    NumericUpDown13.ValueChanged, _
    CheckBox20.CheckedChanged, _
    NumericUpDown12.ValueChanged, _
    NumericUpDown6.ValueChanged, _
    NumericUpDown11.ValueChanged, _
    CheckBox34.CheckedChanged, _
    CheckBox35.CheckedChanged, _
    CheckBox36.CheckedChanged, _
    CheckBox29.CheckedChanged, _
    TextBox11.TextChanged, _
    CheckBox28.CheckedChanged, _
    TextBox10.TextChanged, _
    CheckBox27.CheckedChanged, _
    TextBox9.TextChanged, _
    NumericUpDown14.ValueChanged, _
    RadioButton21.CheckedChanged, _
    RadioButton20.CheckedChanged, _
    NumericUpDown15.ValueChanged, _
    CheckBox25.CheckedChanged, _
    NumericUpDown16.ValueChanged, _
    CheckBox33.CheckedChanged, _
    TextBox15.TextChanged, _
    CheckBox38.CheckedChanged, _
    TextBox18.TextChanged, _
    TextBox17.TextChanged, _
    TextBox16.TextChanged, _
    NumericUpDown17.ValueChanged, _
    CheckBox39.CheckedChanged, _
    CheckBox41.CheckedChanged, _
    TextBox20.TextChanged, _
    TextBox21.TextChanged, _
    TextBox22.TextChanged, _
    TextBox23.TextChanged, _
    TextBox24.TextChanged, _
    TextBox25.TextChanged, _
    DateTimePicker7.ValueChanged, _
    DateTimePicker8.ValueChanged, _
    DateTimePicker5.ValueChanged, _
    DateTimePicker6.ValueChanged, _
    DateTimePicker4.ValueChanged, _
    DateTimePicker3.ValueChanged, _
    CheckBox30.CheckedChanged, _
    TextBox12.TextChanged, _
    CheckBox31.CheckedChanged, _
    TextBox13.TextChanged, _
    CheckBox32.CheckedChanged, _
    TextBox14.TextChanged, _
    TextBox26.TextChanged, _
    TextBox27.TextChanged, _
    TextBox28.TextChanged, _
    CheckBox42.CheckedChanged, _
    CheckBox43.CheckedChanged, _
    NumericUpDown19.ValueChanged, _
    NumericUpDown18.ValueChanged, _
    TrackBar2.ValueChanged, _
    TextBox32.TextChanged, _
    CheckBox47.CheckedChanged, _
    CheckBox49.CheckedChanged, _
    CheckBox48.CheckedChanged, _
    TextBox33.TextChanged, _
    TextBox35.TextChanged, _
    RadioButton24.CheckedChanged, _
    TextBox3.TextChanged, _
    TextBox38.TextChanged, _
    CheckBox50.CheckedChanged, _
    TextBox39.TextChanged, _
    NumericUpDown20.ValueChanged, _
    CheckBox37.CheckedChanged, _
    CheckBox53.CheckedChanged, _
    CheckBox54.CheckedChanged, _
    DateTimePicker11.ValueChanged, _
    DateTimePicker12.ValueChanged, _
    CheckBox51.CheckedChanged, _
    CheckBox52.CheckedChanged, _
    DateTimePicker9.ValueChanged, _
    DateTimePicker10.ValueChanged, _
    RadioButton25.CheckedChanged, _
    RadioButton26.CheckedChanged, _
    NumericUpDown21.ValueChanged, _
    CheckBox45.CheckedChanged, _
    CheckBox44.CheckedChanged, _
    DateTimePicker2.ValueChanged, _
    DateTimePicker1.ValueChanged, _
    RadioButton29.CheckedChanged, _
    RadioButton30.CheckedChanged, _
    NumericUpDown23.ValueChanged, _
    RadioButton27.CheckedChanged, _
    RadioButton28.CheckedChanged, _
    NumericUpDown22.ValueChanged, _
    CheckBox1.CheckedChanged, _
    CheckBox2.CheckedChanged, _
    CheckBox3.CheckedChanged, _
    CheckBox60.CheckedChanged, _
    CheckBox59.CheckedChanged, _
    CheckBox58.CheckedChanged, _
    CheckBox63.CheckedChanged, _
    CheckBox62.CheckedChanged, _
    CheckBox61.CheckedChanged, _
    NumericUpDown24.ValueChanged, _
    CheckBox64.CheckedChanged, _
    CheckBox65.CheckedChanged, _
    CheckBox66.CheckedChanged, _
    CheckBox67.CheckedChanged, _
    NumericUpDown25.ValueChanged, _
    CheckBox68.CheckedChanged, _
    CheckBox69.CheckedChanged, _
    DateTimePicker13.ValueChanged, _
    NumericUpDown26.ValueChanged, _
    DateTimePicker14.ValueChanged, _
    NumericUpDown27.ValueChanged, _
    TextBox29.TextChanged, _
    CheckBox72.CheckedChanged, _
    CheckBox71.CheckedChanged, _
    NumericUpDown28.ValueChanged, _
    NumericUpDown30.ValueChanged, _
    DateTimePicker15.ValueChanged, _
    CheckBox74.CheckedChanged, _
    TextBox40.TextChanged, _
    CheckBox70.CheckedChanged, _
    CheckBox78.CheckedChanged, _
    CheckBox80.CheckedChanged, _
    CheckBox79.CheckedChanged, _
    NumericUpDown31.ValueChanged, _
    TextBox41.TextChanged, _
    CheckBox75.CheckedChanged, _
    CheckBox86.CheckedChanged, _
    CheckBox83.CheckedChanged, _
    CheckBox84.CheckedChanged, _
    CheckBox85.CheckedChanged, _
    CheckBox81.CheckedChanged, _
    CheckBox82.CheckedChanged, _
    CheckBox18.CheckedChanged, _
    CheckBox89.CheckedChanged, _
    NumericUpDown32.ValueChanged, _
    NumericUpDown33.ValueChanged, _
    CheckBox90.CheckedChanged, _
    NumericUpDown1.ValueChanged, _
    NumericUpDown34.ValueChanged, _
    NumericUpDown35.ValueChanged, _
    NumericUpDown36.ValueChanged, _
    NumericUpDown7.ValueChanged, _
    CheckBox93.CheckedChanged, _
    CheckBox96.CheckedChanged, _
    NumericUpDown38.ValueChanged, _
    RadioButton32.CheckedChanged, _
    RadioButton31.CheckedChanged, _
    CheckBox100.CheckedChanged, _
    RadioButton33.CheckedChanged, _
    CheckBox101.CheckedChanged, _
    CheckBox103.CheckedChanged, _
    NumericUpDown40.ValueChanged, _
    CheckBox104.CheckedChanged, _
    CheckBox109.CheckedChanged, _
    RadioButton38.CheckedChanged, _
    RadioButton37.CheckedChanged, _
    RadioButton36.CheckedChanged, _
    RadioButton35.CheckedChanged, _
    RadioButton34.CheckedChanged, _
    CheckBox113.CheckedChanged, _
    NumericUpDown46.ValueChanged, _
    CheckBox112.CheckedChanged, _
    CheckBox111.CheckedChanged, _
    CheckBox114.CheckedChanged, _
    CheckBox115.CheckedChanged, _
    CheckBox117.CheckedChanged, _
    CheckBox118.CheckedChanged, _
    CheckBox119.CheckedChanged
        ' Every listed control comes here; while flag_change_panel is False the change is ignored
        ' completely, including the save button and the profile's _init_flag.
        If Not flag_change_panel Then
            Exit Sub
        End If

        ' Controls are told apart by exact type name, then by control Name, so one handler can
        ' apply each control's side effect.
        If sender.GetType().Name = "CheckBox" Then
            Dim chk As CheckBox
            chk = CType(sender, CheckBox)
            ' Checking CheckBox8, 14 or 37 also checks CheckBox9; unchecking them leaves CheckBox9
            ' as it is.
            If chk.Name = "CheckBox8" Or _
               chk.Name = "CheckBox14" Or _
               chk.Name = "CheckBox37" Then
                If chk.Checked Then
                    CheckBox9.Checked = True
                End If
            End If

            If chk.Name = "CheckBox26" Then
                If chk.Checked Then
                    ' The first Timer3 tick lands on the next whole minute: at second 45 the
                    ' interval is 15000 ms and the label says 15秒後; at second 0 it waits a full 60
                    ' s.
                    Timer3.Interval = (60 - Now.Second) * 1000 '秒数 * 1000ミリ秒
                    Label33.Text = "待機中(" & CInt(Timer3.Interval / 1000) & "秒後に起動)"
                    Label33.ForeColor = Color.Yellow
                Else
                    Label33.Text = "停止中"
                    Label33.ForeColor = SystemColors.ControlText
                End If
                Timer3.Enabled = chk.Checked
            End If

            If chk.Name = "CheckBox17" Then
                frmServer.isRunning = CheckBox17.Checked
            End If

            If chk.Name = "CheckBox71" Or _
               chk.Name = "CheckBox78" Or _
               chk.Name = "CheckBox64" Or _
               chk.Name = "CheckBox68" Then
                ' Each of the four boxes can start or stop Timer4, so set_report_timer checks all
                ' of them again.
                set_report_timer()
            End If

            If chk.Name = "CheckBox89" Then
                clear_animation_frame()
            End If

            If chk.Name = "CheckBox100" Then
                ' The monitor form's copy of the setting follows this one.
                frmMon.CheckBox100.Checked = chk.Checked
            End If

            If chk.Name = "CheckBox66" Or _
               chk.Name = "CheckBox67" Then
                ' Checking or unchecking CheckBox66 or CheckBox67 checks CheckBox65.
                CheckBox65.Checked = True
            End If


        End If

        ' CheckedChanged fires for both the radio button turning off and the one turning on, so
        ' the mirroring and manage_base_capture run twice per switch.
        If sender.GetType().Name = "RadioButton" Then
            Dim radio As RadioButton
            radio = CType(sender, RadioButton)

            If radio.Name = "RadioButton31" Then
                frmMon.RadioButton31.Checked = RadioButton31.Checked
            End If

            If radio.Name = "RadioButton32" Then
                frmMon.RadioButton32.Checked = RadioButton32.Checked
            End If

            If radio.Name = "RadioButton33" Then
                frmMon.RadioButton33.Checked = RadioButton33.Checked
            End If

            If radio.Name = "RadioButton33" Then
                If RadioButton33.Checked Then
                    ' Hiding the right view also clears what the monitor last showed there.
                    frmMon.disp_view(Nothing)
                End If
            End If

            ' The right view needs frames unless it is hidden.
            manage_base_capture()
        End If

        If sender.GetType().Name = "NumericUpDown" Then
            Dim num As NumericUpDown
            num = CType(sender, NumericUpDown)

            If num.Name = "NumericUpDown12" Then
                TrackBar7.Value = CInt(NumericUpDown12.Value)
            End If
            If num.Name = "NumericUpDown7" Then
                TrackBar10.Value = CInt(NumericUpDown7.Value)
            End If

            If num.Name = "NumericUpDown13" Then
                ' The track bar holds the value times 100 as an integer: 0.25 becomes 25.
                TrackBar4.Value = CInt(NumericUpDown13.Value * 100)

                ' With CheckBox104 the two values are kept equal; the copied value raises the
                ' other box's ValueChanged, which sets this box to the value it already has, and a
                ' NumericUpDown raises no event for an unchanged value, so it stops there.
                If CheckBox104.Checked Then
                    NumericUpDown30.Value = NumericUpDown13.Value
                End If

            End If
            If num.Name = "NumericUpDown30" Then
                TrackBar3.Value = CInt(NumericUpDown30.Value * 100)

                If CheckBox104.Checked Then
                    NumericUpDown13.Value = NumericUpDown30.Value
                End If

            End If

            If num.Name = "NumericUpDown6" Then
                ' ComboBox3 index 0 mirrors the raw value on the track bar; any other index
                ' mirrors it times 100.
                If ComboBox3.SelectedIndex = 0 Then
                    TrackBar11.Value = CInt(NumericUpDown6.Value)
                Else
                    TrackBar11.Value = CInt(NumericUpDown6.Value * 100)
                End If
            End If
            If num.Name = "NumericUpDown11" Then
                If ComboBox3.SelectedIndex = 0 Then
                    TrackBar12.Value = NumericUpDown11.Value
                Else
                    TrackBar12.Value = NumericUpDown11.Value * 100
                End If
            End If
            If num.Name = "NumericUpDown10" Then
                If ComboBox3.SelectedIndex = 0 Then
                    TrackBar13.Value = NumericUpDown10.Value
                Else
                    TrackBar13.Value = NumericUpDown10.Value * 100
                End If
            End If
            If num.Name = "NumericUpDown9" Then
                If ComboBox3.SelectedIndex = 0 Then
                    TrackBar14.Value = NumericUpDown9.Value
                Else
                    TrackBar14.Value = NumericUpDown9.Value * 100
                End If
            End If

            If num.Name = "NumericUpDown31" Then
                TrackBar5.Value = NumericUpDown31.Value
            End If

            If num.Name = "NumericUpDown28" Then
                TrackBar6.Value = NumericUpDown28.Value
            End If

            If num.Name = "NumericUpDown34" Then
                TrackBar8.Value = NumericUpDown34.Value
            End If

            If num.Name = "NumericUpDown46" Then
                TrackBar17.Value = NumericUpDown46.Value
            End If

            If num.Name = "NumericUpDown33" Then
                ' A new same-frame limit takes effect at the next Timer1 tick without restarting
                ' the camera.
                CompareSameTimes = CType(NumericUpDown33.Value, Integer)
            End If

            If num.Name = "NumericUpDown35" Then
                ' The ring is only resized while the camera is off, and resizing throws away every
                ' buffered frame.
                If Not CameraRunning Then
                    CaptureBufSize = CType(NumericUpDown35.Value, Integer)
                    redim_capture_frame()
                End If
            End If

            If num.Name = "NumericUpDown36" Then
                TrackBar9.Value = NumericUpDown36.Value
            End If


            If num.Name = "NumericUpDown38" Then
                TrackBar15.Value = NumericUpDown38.Value
                ' With CheckBox103 the two mosaic sizes follow each other, stopping after one
                ' round as with CheckBox104.
                If CheckBox103.Checked Then
                    NumericUpDown40.Value = NumericUpDown38.Value
                End If
            End If
            If num.Name = "NumericUpDown40" Then
                TrackBar16.Value = NumericUpDown40.Value
                If CheckBox103.Checked Then
                    NumericUpDown38.Value = NumericUpDown40.Value
                End If
            End If

        End If

        If sender.GetType().Name = "TextBox" Then
            Dim txt As TextBox
            txt = CType(sender, TextBox)

            If txt.Name = "TextBox40" Then
                ' The viewer path is stored even when the file does not exist; only Button60 and
                ' Button61 depend on File.Exists.
                ApplicationSnapViewer = TextBox40.Text
                Dim flag As Boolean = File.Exists(ApplicationSnapViewer)
                Button60.Enabled = flag
                Button61.Enabled = flag
            End If

            If txt.Name = "TextBox41" Then
                ' Changing either overlay path reloads and rescales that overlay at once, provided
                ' a capture size has been set.
                set_compose_image("capture")
            End If

            If txt.Name = "TextBox29" Then
                set_compose_image("net")
            End If

        End If

        Dim ht As Hashtable
        ' The current profile's table in InitValue gets _init_flag set to True and is stored back
        ' under the same key; with no table for the profile nothing is stored.
        ht = CType(InitValue(ApplicationCurrentProfile), Hashtable)
        If Not ht Is Nothing Then
            ht("_init_flag") = True
            InitValue(ApplicationCurrentProfile) = ht
        End If

        enable_save()

    End Sub

    ''' <summary>
    ''' The four boxes are exactly the ones Timer4_Tick serves, so Timer4 runs only while one of
    ''' them is checked.
    ''' </summary>
    Sub set_report_timer()
        If CheckBox71.Checked Or _
           CheckBox78.Checked Or _
           CheckBox64.Checked Or _
           CheckBox68.Checked Then

            ' Ticks once a second while the report, the pic_mail times or an auto-delete is checked.
            Timer4.Interval = 1000
            ' Timer4_Tick compares each time against the previous tick, so a one-second period
            ' needs no alignment to whole seconds.
            Timer4.Enabled = True
        Else
            Timer4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Starts at DateTime.MinValue, which Timer3_Tick treats like a long pause on the first tick.
    ''' </summary>
    Private timer3_last As DateTime '前回のタイマー判定時刻
    ''' <summary>
    ''' Shown in Label33; a start sets it to that timer's number, any end sets it back to 0.
    ''' </summary>
    Private timer3_no As Integer = 0 '実行中のタイマー番号(0:なし)
    ''' <summary>
    ''' Starts at DateTime.MinValue, so Timer4's first tick only looks back one second.
    ''' </summary>
    Private timer4_last As DateTime '前回のレポート判定時刻

    ''' <summary>
    ''' True when the time of day of t lies after last and no later than cur, so each set time is
    ''' acted on once even when a tick comes late: 12:00:00 with last 11:59:59.9 and cur
    ''' 12:00:00.9 gives True, and the next tick gives False.
    ''' </summary>
    Private Function is_timer_time(ByVal t As DateTime, ByVal last As DateTime, ByVal cur As DateTime) As Boolean
        ' Only t's time of day is used, placed on cur's date and moved back a day when that is
        ' still ahead: for t 00:00:00, last 23:59:59.5 and cur 00:00:00.5 the target is today's
        ' midnight, which is after last, so True.
        Dim target As DateTime = cur.Date.Add(t.TimeOfDay)
        If target > cur Then
            target = target.AddDays(-1)
        End If
        Return target > last
    End Function

    ''' <summary>
    ''' Ticks at each whole minute while CheckBox26 is on. Timers 1-3 turn the camera on at their
    ''' start time, with interval and motion detection when asked (motion with the timer's own
    ''' detect settings), and off at their end time; ends are handled before starts.
    ''' </summary>
    Friend Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Dim cur As DateTime = Now
        ' At the first tick, or after a pause, only the last minute counts.
        If timer3_last < cur.AddMinutes(-2) Then
            ' Times in the minute before this tick can still fire, but nothing older does, so a
            ' long pause does not start every timer that was missed.
            timer3_last = cur.AddMinutes(-1)
        End If
        ' Each tick recomputes its interval to land on the next whole minute: a tick at second 2
        ' waits 58 s.
        Timer3.Interval = (60 - cur.Second) * 1000
        ' Index k in each array is timer k+1's control, so all of the loops below work on the
        ' three timers alike.
        Dim start_flag() As CheckBox = {CheckBox44, CheckBox52, CheckBox54}
        Dim end_flag() As CheckBox = {CheckBox45, CheckBox51, CheckBox53}
        Dim start_time() As DateTimePicker = {DateTimePicker1, DateTimePicker10, DateTimePicker12}
        Dim end_time() As DateTimePicker = {DateTimePicker2, DateTimePicker9, DateTimePicker11}
        Dim interval_flag() As CheckBox = {CheckBox98, CheckBox121, CheckBox123}
        Dim motion_flag() As CheckBox = {CheckBox99, CheckBox120, CheckBox122}
        Dim timer_detect_flag() As RadioButton = {RadioButton26, RadioButton28, RadioButton30}
        Dim timer_detect_frame() As NumericUpDown = {NumericUpDown21, NumericUpDown22, NumericUpDown23}
        Dim k As Integer
        For k = 0 To 2
            ' All ends are handled before any start, so when one timer ends at the minute another
            ' starts, the camera is switched off and then on again.
            If end_flag(k).Checked And is_timer_time(end_time(k).Value, timer3_last, cur) Then
                write_log("タイマー#" & (k + 1) & "を終了します")
                If interval_flag(k).Checked Then
                    CheckBox12.Checked = False
                End If
                If motion_flag(k).Checked Then
                    CheckBox46.Checked = False
                End If
                ' Unchecking raises CheckBox10's handler, which releases the graph and stops
                ' Timer1.
                CheckBox10.Checked = False
                timer3_no = 0
                send_timer_stop_end("終了", k + 1)
            End If
        Next
        For k = 0 To 2
            If start_flag(k).Checked And is_timer_time(start_time(k).Value, timer3_last, cur) Then
                write_log("タイマー#" & (k + 1) & "を開始します")
                If motion_flag(k).Checked Then
                    ' A motion timer copies its own detect choice and frame count into the main
                    ' settings before the camera starts.
                    RadioButton20.Checked = timer_detect_flag(k).Checked
                    RadioButton21.Checked = Not timer_detect_flag(k).Checked
                    NumericUpDown14.Value = timer_detect_frame(k).Value
                End If
                ' Checking runs the connect handler, including its 3 s wait; a failed connect
                ' unchecks the box again, so interval and motion are only switched on when the
                ' camera really came on.
                CheckBox10.Checked = True
                If CheckBox10.Checked Then
                    If interval_flag(k).Checked Then
                        CheckBox12.Checked = True
                    End If
                    If motion_flag(k).Checked Then
                        CheckBox46.Checked = True
                    End If
                End If
                ' When several timers start in the same minute, the last one's number is shown.
                timer3_no = k + 1
                send_timer_stop_end("開始", k + 1)
            End If
        Next
        ' Set after the work, so the next tick looks from this tick onward.
        timer3_last = cur
        If timer3_no > 0 Then
            Label33.Text = "タイマー#" & timer3_no & "実行中"
            Label33.ForeColor = Color.Green
        Else
            Label33.Text = "起動中"
            Label33.ForeColor = Color.Blue
        End If
    End Sub

    ''' <summary>
    ''' Ticks each second (set_report_timer): report pictures at ListBox1's times and the report
    ''' mail at DateTimePicker15 (CheckBox71), pic_mail uploads at ListBox2's times (CheckBox78),
    ''' and the auto-deletes of TextBox1 (CheckBox64) and TextBox38 (CheckBox68).
    ''' </summary>
    Friend Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' Each scheduled time fires once, on the first tick whose (last, cur] span contains it.
        Dim cur As DateTime = Now
        Dim last As DateTime = timer4_last
        ' On the first tick, or after a gap of over a minute, only the last second counts, so
        ' missed times are not made up.
        If last < cur.AddMinutes(-1) Then
            last = cur.AddSeconds(-1)
        End If
        ' Set before the work, so a slow picture or mail does not make the next tick miss a time.
        timer4_last = cur
        Dim s As String
        If CheckBox71.Checked Then
            For Each s In ListBox1.Items
                ' The list strings are parsed with CDate; only their time of day is used by
                ' is_timer_time.
                If is_timer_time(CDate(s), last, cur) Then
                    timer_picture(True)
                End If
            Next
            If is_timer_time(DateTimePicker15.Value, last, cur) Then
                do_send_report(True)
            End If
        End If
        If CheckBox78.Checked Then
            For Each s In ListBox2.Items
                If is_timer_time(CDate(s), last, cur) Then
                    timer_picture(False)
                End If
            Next
        End If
        If CheckBox64.Checked And is_timer_time(DateTimePicker13.Value, last, cur) Then
            ' The day counts come from the NumericUpDowns as whole numbers; auto True lets
            ' FrmDeleteFiles delete without waiting for its button.
            delete_old_files(TextBox1.Text, NumericUpDown24.Value, True)
        End If
        If CheckBox68.Checked And is_timer_time(DateTimePicker14.Value, last, cur) Then
            delete_old_files(TextBox38.Text, NumericUpDown25.Value, True)
        End If
    End Sub

    ''' <summary>
    ''' Takes a picture as Snap does. A report picture (report True) is processed with CheckBox136,
    ''' kept in TextBox1's dated folders, listed in TextBox31 for the report mail and uploaded to
    ''' pic_mail with CheckBox18; a pic_mail time's picture is written under TextBox1, uploaded and
    ''' deleted.
    ''' </summary>
    Private Sub timer_picture(ByVal report As Boolean)
        Dim dt As Date
        Dim bmp As Bitmap = get_snap_image(dt)
        If bmp Is Nothing Then
            Exit Sub
        End If
        ' Only report pictures go through get_processing_image; the unprocessed bitmap is disposed
        ' and the processed one saved instead.
        If report And CheckBox136.Checked Then
            Dim processed As Bitmap = get_processing_image(bmp)
            bmp.Dispose()
            bmp = processed
        End If
        Dim folder As String = ""
        Dim file As String = ""
        ' Report pictures go into the date folders; pic_mail pictures (dated False) go straight
        ' into TextBox1.
        save_snap_image(bmp, dt, report, folder, file)
        bmp.Dispose()
        If report Then
            ' Each report picture's full path is added as one line of TextBox31, the list that
            ' do_send_report mails and that delete_report_pictures reads.
            TextBox31.Text = TextBox31.Text & Path.Combine(folder, file) & vbCrLf
            write_log("レポート用の画像を撮影しました(" & file & ")")
        End If
        ' A pic_mail picture is always uploaded; a report picture only when CheckBox18 is checked.
        If report = False Or CheckBox18.Checked Then
            upload_picture(folder, file)
        End If
        If report = False Then
            ' The pic_mail file is deleted after the upload attempt, whether or not the upload
            ' worked.
            System.IO.File.Delete(Path.Combine(folder, file))
        End If
    End Sub

    ''' <summary>
    ''' Mails the report of TextBox31's pictures, with the log when CheckBox102. After the
    ''' scheduled send the log is emptied with CheckBox116, the pictures are deleted with
    ''' CheckBox74 and the list starts again; Button62's test send leaves them.
    ''' </summary>
    Private Sub do_send_report(ByVal scheduled As Boolean)
        Dim errmes As String = ""
        Dim log_file As String = Path.Combine(ApplicationPath, ApplicationLogCurrent)
        Dim attach As String = ""
        If CheckBox102.Checked Then
            ' An empty attach string sends no log file.
            attach = log_file
        End If
        ' A failed send keeps the picture list and the log, so the next send retries with
        ' everything that was collected.
        If send_report(errmes, TextBox31.Text, attach, "") = False Then
            write_log("レポートを送信できませんでした" & vbCrLf & errmes)
            Exit Sub
        End If
        If scheduled Then
            If CheckBox116.Checked Then
                Try
                    ' File.Create truncates the log to zero bytes; any error in doing so is
                    ' ignored and the report still counts as sent.
                    File.Create(log_file).Close()
                Catch ex As Exception
                End Try
            End If
            If CheckBox74.Checked Then
                ' The pictures are deleted before the list is cleared, because
                ' delete_report_pictures reads the paths from TextBox31.
                delete_report_pictures()
            End If
            TextBox31.Text = ""
        End If
        write_log("レポートを送信しました")
    End Sub

    ''' <summary>
    ''' Deletes the report pictures listed in TextBox31: after the scheduled report and, with
    ''' CheckBox74, when the program ends (Label162).
    ''' </summary>
    Private Sub delete_report_pictures()
        ' Each file is tried separately; blank lines and missing files are skipped and an error is
        ' logged, the rest go on, and TextBox31 itself is left as it was.
        For Each f As String In TextBox31.Lines
            Try
                If f <> "" And File.Exists(f) Then
                    File.Delete(f)
                End If
            Catch ex As Exception
                write_log(ex.Message)
            End Try
        Next
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        ' scheduled False sends the same report but keeps the log, the pictures and the list.
        do_send_report(False)
    End Sub

    ''' <summary>
    ''' Opens FrmDeleteFiles on folder for the files older than days. In auto mode it deletes what
    ''' it finds and closes itself; otherwise it waits for its 削除する button.
    ''' </summary>
    Private Sub delete_old_files(ByVal folder As String, ByVal days As Integer, ByVal auto As Boolean)
        ' FrmDeleteFiles' search leaves its window open without a word when the folder is missing.
        If Not Directory.Exists(folder) Then
            ' A missing folder is logged and no window is opened.
            write_log("フォルダーがありません(" & folder & ")")
            Exit Sub
        End If
        Dim f As New FrmDeleteFiles
        f.p_form = Me
        f.global_auto_delete = auto
        f.Text = "過去画像の削除(" & folder & ")"
        f.TextBox1.Text = folder
        f.TextBox2.Text = Path.GetFileName(folder)
        f.NumericUpDown1.Value = days
        f.Show()
        ' CheckBox1 is checked only after the window is shown, with the folder and days already
        ' filled in.
        f.CheckBox1.Checked = True
    End Sub

    '今すぐ削除
    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click, Button43.Click
        ' Button42 works on TextBox1 with NumericUpDown24's days and Button43 on TextBox38 with
        ' NumericUpDown25's, the same pairs the auto-delete uses.
        If sender Is Button42 Then
            delete_old_files(TextBox1.Text, NumericUpDown24.Value, False)
        Else
            delete_old_files(TextBox38.Text, NumericUpDown25.Value, False)
        End If
    End Sub

    ''' <summary>
    ''' Button57 adds DateTimePicker16's time to ListBox1 (report pictures), Button66 adds
    ''' DateTimePicker17's to ListBox2 (pic_mail), as "HH:mm:00" like the profile's other times.
    ''' </summary>
    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click, Button66.Click
        Dim lb As ListBox = ListBox1
        Dim t As DateTime = DateTimePicker16.Value
        If sender Is Button66 Then
            lb = ListBox2
            t = DateTimePicker17.Value
        End If
        ' The seconds are always 00: a picker at 07:05:42 gives "07:05:00", and a time already in
        ' the list is not added twice.
        Dim s As String = t.ToString("HH:mm") & ":00"
        If lb.Items.Contains(s) = False Then
            lb.Items.Add(s)
            enable_save()
        End If
    End Sub

    '選択した時刻を削除(Button56:ListBox1、Button67:ListBox2)
    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click, Button67.Click
        Dim lb As ListBox = ListBox1
        If sender Is Button67 Then
            lb = ListBox2
        End If
        ' With nothing selected SelectedIndex is -1, and nothing is removed or marked for saving.
        If lb.SelectedIndex >= 0 Then
            lb.Items.RemoveAt(lb.SelectedIndex)
            enable_save()
        End If
    End Sub

    ''' <summary>
    ''' Writes comma-separated name:value pairs that str2font reads back; size uses the E format, so
    ''' 12 pt is written as 1.200000E+001, and the colour is the signed ARGB value, -1 for opaque
    ''' white.
    ''' </summary>
    Function font2str(ByVal font As Font, ByVal color As Color) As String
        Dim ret As String = ""
        ret &= String.Format("name:{0:S}", font.Name)
        ret &= String.Format(",size:{0:E}", font.Size)
        ret &= String.Format(",bold:{0:D}", bool2int(font.Bold))
        ret &= String.Format(",italic:{0:D}", bool2int(font.Italic))
        ret &= String.Format(",strikeout:{0:D}", bool2int(font.Strikeout))
        ret &= String.Format(",underline:{0:D}", bool2int(font.Underline))
        ret &= String.Format(",color:{0:G}", color.ToArgb)
        Return ret
    End Function

    Sub str2font(ByVal str As String, ByRef font As Font, ByRef color As Color)
        Dim hash As New Hashtable
        Dim lists() As String
        ' Each comma-separated part is split at ":" and kept only when it gives exactly two
        ' pieces, so a font name containing a comma or colon is lost.
        lists = Split(str, ",")
        If lists Is Nothing Then
            Exit Sub
        End If
        Dim i As Integer
        For i = 0 To lists.GetUpperBound(0)
            Dim values() As String
            values = Split(lists(i), ":")

            If values.Length = 2 Then
                hash(values(0)) = values(1)
            End If
        Next

        Dim fstyle As Integer = 0
        ' A missing key reads as Nothing, which CType turns into 0, so an absent style flag leaves
        ' that style off.
        If int2bool(CType(hash("bold"), Integer)) Then
            ' Each style flag is a separate bit added at most once, so adding them gives the same
            ' result as Or.
            fstyle += FontStyle.Bold
        End If
        If int2bool(CType(hash("italic"), Integer)) Then
            fstyle += FontStyle.Italic
        End If
        If int2bool(CType(hash("strikeout"), Integer)) Then
            fstyle += FontStyle.Strikeout
        End If
        If int2bool(CType(hash("underline"), Integer)) Then
            fstyle += FontStyle.Underline
        End If

        ' The size text is converted back with the current culture, so "1.200000E+001" gives 12
        ' points.
        font = New Font(CType(hash("name"), String), _
                        CType(hash("size"), Single), _
                        CType(fstyle, Drawing.FontStyle), _
                        Drawing.GraphicsUnit.Point)
        color = Drawing.Color.FromArgb(CType(hash("color"), Integer))
    End Sub

    ''' <summary>
    ''' Parses a font2str string into a fresh ComposeStringStruct; str2font sets the font and colour
    ''' through its ByRef parameters.
    ''' </summary>
    Function str2ComposeStringStruct(ByVal str As String) As ComposeStringStruct
        Dim ret As ComposeStringStruct
        Dim fnt_color As Color
        Dim fnt As Font
        ret = New ComposeStringStruct
        fnt = Nothing
        str2font(str, fnt, fnt_color)
        ret.font = fnt
        ret.color = fnt_color
        Return ret
    End Function

    ''' <summary>
    ''' The inverse of str2ComposeStringStruct, going through font2str.
    ''' </summary>
    Function ComposeStringStruct2str(ByVal compose As ComposeStringStruct) As String
        Return font2str(compose.font, compose.color)
    End Function

    Sub init_compose_string(ByRef ht As Hashtable)
        Dim com As ComposeStringStruct

        ' A Nothing table is replaced by a new one, which the caller receives through ByRef.
        If ht Is Nothing Then
            ht = New Hashtable
        End If

        ' The keys are the same three that Button7_Click edits; existing entries are overwritten
        ' with 12 pt white regular defaults.
        com.font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point)
        com.color = Color.White
        ht("timestamp") = com

        com.font = New Font("MS UI Gothic", 12, FontStyle.Regular, GraphicsUnit.Point)
        com.color = Color.White
        ht("camera") = com

        com.font = New Font("MS UI Gothic", 12, FontStyle.Regular, GraphicsUnit.Point)
        com.color = Color.White
        ht("place") = com
    End Sub

End Class
