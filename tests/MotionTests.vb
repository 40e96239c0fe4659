''' <summary>
''' Motion detection (J7), sounds (J10) and Button29: frames go through detect_moving_frame as the
''' base-capture tick hands them over.
''' </summary>
Public Class MotionTests
    Private t0 As DateTime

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
    ' the detected pictures go to a folder of their own.
    Private Function StartDetection(ByVal no_change As Boolean, Optional ByVal wait As Boolean = False) As FrmTop
        Dim f As FrmTop = StartProgram()
        f.TextBox38.Text = NewFolder()
        f.CheckBox50.Checked = True
        f.CheckBox77.Checked = Not wait
        f.NumericUpDown20.Value = 60
        f.NumericUpDown14.Value = 1
        f.RadioButton21.Checked = no_change
        CameraRunning = True
        f.CheckBox46.Checked = True
        t0 = Now.AddSeconds(1)
        Return f
    End Function

    Private Sub Feed(ByVal f As FrmTop, ByVal ParamArray frames() As CaptureStruct)
        For i As Integer = 1 To frames.Length - 1
            f.detect_moving_frame(frames(i - 1), frames(i))
        Next
    End Sub

    ' A hidden button takes no click: it and its tabs are brought forward first (Button27 is
    ' hidden by the designer).
    Private Sub Click(ByVal b As Button)
        Dim c As Control = b
        While Not c.Parent Is Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = c
            c.Visible = True
            c = c.Parent
        End While
        b.PerformClick()
    End Sub

    Private Function Log(ByVal f As FrmTop) As String
        Return File.ReadAllText(Path.Combine(ApplicationPath, ApplicationLogCurrent))
    End Function

    Private Sub Finish(ByVal f As FrmTop)
        CameraRunning = False
        f.Close()
    End Sub

    <Fact>
    Public Sub Changing_frames_report_motion()
        Dim f As FrmTop = StartDetection(False)
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 0), Frame(Color.Black, 1))
        Assert.Contains("動きあり：開始", Log(f))
        Assert.Equal(Color.Red, f.Label92.BackColor)
        Assert.Single(Directory.GetFiles(f.TextBox38.Text, "*.jpg", SearchOption.AllDirectories))
        Click(f.Button27)
        Dim m As FrmMotionDetect = Nothing
        For Each o As Form In Application.OpenForms
            If TypeOf o Is FrmMotionDetect Then m = o
        Next
        Dim cell As String = CStr(t0.AddSeconds(1).Hour * 4 + t0.AddSeconds(1).Minute \ 15)
        Assert.Equal(Color.Red, m.Panel1.Controls(cell).BackColor)
        m.Dispose()
        Finish(f)
    End Sub

    <Fact>
    Public Sub Identical_frames_report_none()
        Dim f As FrmTop = StartDetection(False)
        Feed(f, Frame(Color.Gray, 0), Frame(Color.Gray, 1), Frame(Color.Gray, 2))
        Assert.DoesNotContain("動きあり", Log(f))
        Assert.Equal(Color.Lime, f.Label92.BackColor)
        Assert.Empty(Directory.GetFiles(f.TextBox38.Text, "*", SearchOption.AllDirectories))
        Finish(f)
    End Sub

    <Fact>
    Public Sub RadioButton21_reports_no_change()
        Dim f As FrmTop = StartDetection(True)
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 0), Frame(Color.Black, 1))
        Assert.DoesNotContain("動き無し：開始", Log(f))
        Feed(f, Frame(Color.Black, 1), Frame(Color.Black, 2), Frame(Color.Black, 3))
        Assert.Contains("動き無し：開始", Log(f))
        Finish(f)
    End Sub

    <Fact>
    Public Sub Start_delay_waits_before_comparing()
        Dim f As FrmTop = StartDetection(False, True)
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
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 0), Frame(Color.Black, 1), Frame(Color.White, 30), _
             Frame(Color.Black, 61), Frame(Color.White, 121), Frame(Color.Black, 181), Frame(Color.Black, 182))
        Dim notices As String = ""
        For Each l As String In Log(f).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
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
        File.WriteAllBytes(wav, New Byte(43) {})
        f.TextBox14.Text = wav
        Click(f.Button24)
        Assert.Equal(wav, f.detect_mciplayclass.fname)
        Assert.Equal("", f.detect_mciplayclass.Message)
        f.detect_mciplayclass.StopSoundFile()
        f.CheckBox30.Checked = True
        f.DateTimePicker3.Value = Today
        f.DateTimePicker4.Value = Today.AddHours(23).AddMinutes(59)
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 0), Frame(Color.Black, 1))
        Assert.Equal(wav, f.detect_mciplayclass.fname)
        f.CheckBox46.Checked = False
        Assert.Equal("", f.detect_mciplayclass.fname)
        Finish(f)
    End Sub

    ' A one-mail SMTP listener on loopback; returns the DATA it received.
    Private Function ReceiveMail(ByVal listener As Net.Sockets.TcpListener) As Threading.Tasks.Task(Of String)
        Return Threading.Tasks.Task.Run(Function()
                                            Using c As Net.Sockets.TcpClient = listener.AcceptTcpClient(), st As Net.Sockets.NetworkStream = c.GetStream()
                                                Dim r As New StreamReader(st)
                                                Dim w As New StreamWriter(st) With {.NewLine = vbCrLf, .AutoFlush = True}
                                                Dim data As String = ""
                                                w.WriteLine("220 test")
                                                Do
                                                    Dim l As String = r.ReadLine()
                                                    If l Is Nothing OrElse l.StartsWith("QUIT") Then Exit Do
                                                    If l.StartsWith("DATA") Then
                                                        w.WriteLine("354 go")
                                                        Do
                                                            l = r.ReadLine()
                                                            If l = "." Then Exit Do
                                                            data &= l & vbCrLf
                                                        Loop
                                                    End If
                                                    w.WriteLine("250 ok")
                                                Loop
                                                Return data
                                            End Using
                                        End Function)
    End Function

    <Fact>
    Public Sub Detection_mails_the_picture()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim mail As Threading.Tasks.Task(Of String) = ReceiveMail(listener)
        Dim f As FrmTop = StartDetection(False)
        f.TextBox18.Text = "127.0.0.1"
        f.TextBox21.Text = CStr(CType(listener.LocalEndpoint, Net.IPEndPoint).Port)
        f.CheckBox38.Checked = False
        f.TextBox9.Text = "watch@example.com"
        f.CheckBox36.Checked = True
        f.CheckBox81.Checked = True
        f.CheckBox27.Checked = True
        f.CheckBox133.Checked = True
        Feed(f, Frame(Color.Black, 0), Frame(Color.White, 0), Frame(Color.Black, 1))
        Assert.True(mail.Wait(10000))
        Assert.Contains("_thumb.", mail.Result)
        listener.Stop()
        Finish(f)
    End Sub

    <Fact>
    Public Sub Button29_drops_the_base_frame()
        Dim f As FrmTop = StartProgram()
        base_capture_bmp = New Bitmap(2, 2)
        base_capture_arr = New Integer(3) {}
        Click(f.Button29)
        Assert.Null(base_capture_bmp)
        Assert.Null(base_capture_arr)
        f.Close()
    End Sub
End Class
