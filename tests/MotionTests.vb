''' <summary>
''' Motion detection, sounds and Button29: the first test runs the stand-in camera's
''' frames through Timer1; the tests of the detection's rules hand frames to detect_moving_frame as
''' the base-capture tick does.
''' </summary>
Public Class MotionTests
    Private t0 As DateTime

    ''' <summary>
    ''' Makes a uniform 320x240 frame stamped t0 plus seconds. Frame times are therefore relative to
    ''' the moment StartDetection finished.
    ''' </summary>
    Private Function Frame(ByVal c As Color, ByVal seconds As Integer) As CaptureStruct
        Dim fr As New CaptureStruct
        fr.bmp = New Bitmap(320, 240)
        Using g As Graphics = Graphics.FromImage(fr.bmp)
            g.Clear(c)
        End Using
        fr.dt = t0.AddSeconds(seconds)
        Return fr
    End Function

    ' Detection on with the camera running, a 60 s start delay that CheckBox77 skips unless wait;
    ' the detected pictures go to a folder of their own. With frames, the stand-in camera is turned
    ' on with that folder's pictures.
    Private Function StartDetection(ByVal no_change As Boolean, Optional ByVal wait As Boolean = False, Optional ByVal frames As String = Nothing) As FrmTop
        Dim f As FrmTop = StartProgram()
        f.TextBox38.Text = NewFolder()
        f.CheckBox50.Checked = True
        f.CheckBox77.Checked = Not wait
        f.NumericUpDown20.Value = 60
        f.NumericUpDown14.Value = 1
        f.RadioButton21.Checked = no_change
        If frames Is Nothing Then
            ' Without stub frames, only the running flag is set. The tests then feed frames by
            ' hand, and no camera produces any.
            CameraRunning = True
        Else
            Environment.SetEnvironmentVariable("WEBCAMERASNAP_FRAMES", frames)
            f.TextBox5.Text = "Stub Camera"
            f.TextBox7.Text = "320x240"
            f.NumericUpDown1.Value = 100
            f.CheckBox10.Checked = True
        End If
        f.CheckBox46.Checked = True
        ' t0 is one second after start, so a frame at 61 is 62 s after detection was switched on,
        ' past the 60 s delay.
        t0 = Now.AddSeconds(1)
        Return f
    End Function

    Private Sub Feed(ByVal f As FrmTop, ByVal ParamArray frames() As CaptureStruct)
        ' Consecutive frames are compared pairwise, so n frames give n-1 comparisons, each against
        ' the frame before it.
        For i As Integer = 1 To frames.Length - 1
            f.detect_moving_frame(frames(i - 1), frames(i))
        Next
    End Sub

    Private Function Log(ByVal f As FrmTop) As String
        Return File.ReadAllText(Path.Combine(ApplicationPath, ApplicationLogCurrent))
    End Function

    Private Sub Finish(ByVal f As FrmTop)
        f.Close()
        CameraRunning = False
        ' CameraRunning is shared state, so it is reset here together with the frames variable, so
        ' that later tests start with the camera off.
        Environment.SetEnvironmentVariable("WEBCAMERASNAP_FRAMES", Nothing)
    End Sub

    <Fact>
    Public Sub Changing_camera_frames_report_and_save_motion()
        Dim frames As String = NewFolder()
        ' The stub camera gets one all-black and one all-white frame. Consecutive captures can
        ' then differ, and detection has motion to report.
        For Each c As Color In {Color.Black, Color.White}
            Using bmp As New Bitmap(320, 240)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(c)
                End Using
                bmp.Save(Path.Combine(frames, c.Name & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        Dim f As FrmTop = StartDetection(False, False, frames)
        MailReportTests.WaitFor(Function() Directory.GetFiles(f.TextBox38.Text, "*.jpg", SearchOption.AllDirectories).Length > 0)
        Assert.Contains("動きあり：開始", Log(f))
        Assert.Equal(Color.Red, f.Label92.BackColor)
        Assert.NotEmpty(Directory.GetFiles(f.TextBox38.Text, "*.jpg", SearchOption.AllDirectories))
        MailReportTests.Click(f.Button27)
        Dim m As FrmMotionDetect = Application.OpenForms.OfType(Of FrmMotionDetect)().First()
        ' Button27 opens the motion view, and at least one of its panel controls must show red for
        ' the detected area.
        Assert.Contains(m.Panel1.Controls.Cast(Of Control)(), Function(c) c.BackColor = Color.Red)
        m.Dispose()
        Finish(f)
    End Sub

    <Fact>
    Public Sub Identical_frames_report_none()
        Dim f As FrmTop = StartDetection(False)
        Feed(f, Frame(Color.Gray, 0), Frame(Color.Gray, 1), Frame(Color.Gray, 2))
        Assert.DoesNotContain("動きあり", Log(f))
        Assert.Equal(Color.Lime, f.Label92.BackColor)
        ' Identical frames give no motion: the indicator stays lime, and the detection folder
        ' stays empty.
        Assert.Empty(Directory.GetFiles(f.TextBox38.Text, "*", SearchOption.AllDirectories))
        Finish(f)
    End Sub

    <Fact>
    Public Sub RadioButton21_reports_no_change()
        Dim f As FrmTop = StartDetection(True)
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 0), Frame(Color.Black, 1))
        Assert.DoesNotContain("動き無し：開始", Log(f))
        ' Only the unchanged black frames from 1 to 3 s produce the no-change notice. The changing
        ' sequence before them must not produce it.
        Feed(f, Frame(Color.Black, 1), Frame(Color.Black, 2), Frame(Color.Black, 3))
        Assert.Contains("動き無し：開始", Log(f))
        Finish(f)
    End Sub

    <Fact>
    Public Sub Start_delay_waits_before_comparing()
        Dim f As FrmTop = StartDetection(False, True)
        ' While the start delay runs, the indicator is yellow. Differences among frames at 0 to 2
        ' s are ignored.
        Assert.Equal(Color.Yellow, f.Label92.BackColor)
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 1), Frame(Color.Black, 2))
        Assert.DoesNotContain("動きあり", Log(f))
        Feed(f, Frame(Color.Black, 61), Frame(Color.White, 61), Frame(Color.Black, 62))
        Assert.Contains("動きあり：開始", Log(f))
        Finish(f)
    End Sub

    <Fact>
    Public Sub Notices_continue_stop_restart_and_end()
        Dim f As FrmTop = StartDetection(False)
        f.CheckBox33.Checked = True
        f.NumericUpDown16.Value = 1
        f.CheckBox25.Checked = True
        f.NumericUpDown15.Value = 2
        f.CheckBox39.Checked = True
        f.NumericUpDown17.Value = 1
        ' The frames alternate until 181, and the last pair (181 and 182) is unchanged. The large
        ' gaps between them let the continuing, stop and restart notices fire before the final end
        ' notice.
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 0), Frame(Color.Black, 1), Frame(Color.White, 30), _
             Frame(Color.Black, 61), Frame(Color.White, 121), Frame(Color.Black, 181), Frame(Color.Black, 182))
        Dim notices As String = ""
        For Each l As String In Log(f).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            ' Each log line's first 20 characters are cut off, so only the notice texts are
            ' compared in their order.
            If l.Contains("動きあり") Or l.Contains("継続しているため") Then notices &= "|" & l.Substring(20)
        Next
        Assert.Equal("|動きあり：開始|動きあり：継続中|動きが継続しているため通知を停止します|動きが継続しているため通知を再開します|動きあり：継続中|動きあり：終了", notices)
        Assert.Equal(Color.Lime, f.Label92.BackColor)
        Finish(f)
    End Sub

    <Fact>
    Public Sub Play_button_and_detection_play_the_slot_sound()
        Dim f As FrmTop = StartDetection(False)
        Dim wav As String = Path.Combine(NewFolder(), "start.wav")
        ' The file is 44 zero bytes, enough to exist as a sound path. Message staying empty shows
        ' that playback was started without an error.
        File.WriteAllBytes(wav, New Byte(43) {})
        f.TextBox14.Text = wav
        MailReportTests.Click(f.Button24)
        Assert.Equal(wav, f.detect_mciplayclass.fname)
        Assert.Equal("", f.detect_mciplayclass.Message)
        ' An empty box plays nothing, not the sound before it.
        f.TextBox13.Text = ""
        MailReportTests.Click(f.Button25)
        Assert.Equal("", f.detect_mciplayclass.fname)
        f.CheckBox30.Checked = True
        ' The window runs from midnight to 23:59 today, so detection happens inside it and plays
        ' the slot sound.
        f.DateTimePicker3.Value = Today
        f.DateTimePicker4.Value = Today.AddHours(23).AddMinutes(59)
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 0), Frame(Color.Black, 1))
        Assert.Equal(wav, f.detect_mciplayclass.fname)
        ' Switching detection off stops playback, which shows as fname being cleared.
        f.CheckBox46.Checked = False
        Assert.Equal("", f.detect_mciplayclass.fname)
        Finish(f)
    End Sub

    <Fact>
    Public Sub Detection_mails_the_picture()
        Dim smtp As New SmtpListener
        Dim f As FrmTop = StartDetection(False)
        smtp.Use(f)
        f.CheckBox81.Checked = True
        f.CheckBox27.Checked = True
        f.CheckBox133.Checked = True
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 0), Frame(Color.Black, 1))
        MailReportTests.WaitFor(Function() smtp.Messages.Count > 0)
        ' With these options the mailed message carries a thumbnail, whose attachment name
        ' contains _thumb.
        Assert.Contains("_thumb.", smtp.Messages(0))
        smtp.Stop()
        Finish(f)
    End Sub

    <Fact>
    Public Sub Button29_drops_the_base_frame()
        Dim f As FrmTop = StartProgram()
        ' The shared base frame and its array are filled by hand. Button29 must drop both, so the
        ' next comparison starts from a new base.
        base_capture_bmp = New Bitmap(2, 2)
        base_capture_arr = New Integer(3) {}
        MailReportTests.Click(f.Button29)
        Assert.Null(base_capture_bmp)
        Assert.Null(base_capture_arr)
        f.Close()
    End Sub
End Class
