''' <summary>
''' Tests the main window's schedule timer and its snap TCP server, each test starting the program
''' in a new working folder through StartProgram. StartWithCamera writes profile 0 into that folder
''' before the window loads, so INI lines passed as extra, such as a [server] section, apply from
''' start-up. FreePort supplies loopback ports, and Command sends one request line and waits for one
''' answer line. Uploads go to an UploadServer whose address is typed into globalServer.TextBox9,
''' and results are checked in its log TextBox28 and in the upload folder.
''' </summary>
Public Class ScheduleServerTests
    ''' <summary>
    ''' Binding to port 0 lets the system choose an unused port, which is read back from the local
    ''' endpoint before the listener is released.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>Starts the program with a profile 0 naming the stand-in camera, plus extra INI lines.</summary>
    Friend Shared Function StartWithCamera(Optional ByVal extra As String = "") As FrmTop
        Dim folder As String = NewFolder()
        ' Pictures are saved to a second new folder, not the working folder; extra is appended
        ' after the [image] lines, so its keys must start their own section headers.
        File.WriteAllText(Path.Combine(folder, "WebCameraSnap_0.ini"), "[device]" & vbCrLf & "name=Stub Camera" & vbCrLf & _
            "size=320x240" & vbCrLf & "[image]" & vbCrLf & "path=" & NewFolder() & vbCrLf & extra)
        Return StartProgram(folder)
    End Function

    <Fact>
    Public Sub Schedule_turns_camera_and_interval_on_then_off_and_mails()
        Dim smtp As New SmtpListener
        Dim f As FrmTop = StartWithCamera()
        smtp.Use(f)
        f.CheckBox125.Checked = True
        f.CheckBox44.Checked = True
        f.CheckBox45.Checked = True
        f.CheckBox98.Checked = True
        f.DateTimePicker1.Value = Now
        f.DateTimePicker2.Value = Now.AddHours(1)
        ' Timer3_Tick is called directly instead of waiting on the timer; with a window from now
        ' to one hour ahead, the current time is inside timer #1, so the camera and CheckBox12
        ' turn on.
        f.Timer3_Tick(Nothing, EventArgs.Empty)
        Assert.True(CameraRunning)
        Assert.True(f.CheckBox12.Checked)
        Assert.Equal("タイマー#1実行中", f.Label33.Text)

        ' Moving the end to now ends the window, so the next tick turns both off and the label
        ' shows the idle text; by then the listener holds two messages.
        f.DateTimePicker2.Value = Now
        f.Timer3_Tick(Nothing, EventArgs.Empty)
        Assert.False(CameraRunning)
        Assert.False(f.CheckBox12.Checked)
        Assert.Equal("起動中", f.Label33.Text)
        Assert.Equal(2, smtp.Messages.Count)
        smtp.Stop()
        f.Close()
    End Sub

    ''' <summary>Sends one line to the snap server and returns its answer, pumping the window meanwhile.</summary>
    Private Shared Function Command(ByVal port As Integer, ByVal line As String) As String
        Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
            Dim w As New StreamWriter(c.GetStream())
            w.WriteLine(line)
            w.Flush()
            ' The read is asynchronous so that WaitFor can keep the window's message loop running
            ' while the program answers.
            Dim answer As Threading.Tasks.Task(Of String) = New StreamReader(c.GetStream()).ReadLineAsync()
            MailReportTests.WaitFor(Function() answer.IsCompleted)
            Return answer.Result
        End Using
    End Function

    <Fact>
    Public Sub Capture_over_tcp_answers_ok_and_uploads_the_picture()
        Dim uploads As String = NewFolder()
        Dim up_port As Integer = FreePort()
        Dim up As New UploadServer(up_port, uploads)
        Dim port As Integer = FreePort()
        ' After start with these [start] and [server] lines, the test expects the camera to be
        ' running and the server to be reachable on port.
        Dim f As FrmTop = StartWithCamera("[start]" & vbCrLf & "power=1" & vbCrLf & "[server]" & vbCrLf & "snap_flag=1" & vbCrLf & "snap_port=" & port & vbCrLf)
        Assert.True(CameraRunning)
        globalServer.TextBox9.Text = "http://127.0.0.1:" & up_port & "/"
        ' The request is CAPTURE followed by a task id and an address; OK arrives before the
        ' upload finishes, which is why the upload folder is polled afterwards.
        Assert.Equal("OK", Command(port, "CAPTURE 12,a@b.c"))
        MailReportTests.WaitFor(Function() Directory.GetFiles(uploads).Length > 0)
        Assert.Equal(1, Directory.GetFiles(uploads).Length)
        Assert.Contains("taskid(12)", globalServer.TextBox28.Text)
        ' Stopped and started again, the server listens on its port; a failed upload is logged as such.
        f.CheckBox17.Checked = False
        f.CheckBox17.Checked = True
        ' With the upload server stopped, the capture still answers OK, but the log line for task
        ' 14 carries the failure text.
        up.Stop()
        Assert.Equal("OK", Command(port, "CAPTURE 14,a@b.c"))
        MailReportTests.WaitFor(Function() globalServer.TextBox28.Text.Contains("taskid(14)"))
        Assert.Contains("taskid(14),email(a@b.c)へのCAPTURE結果連携失敗", globalServer.TextBox28.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Capture_for_an_address_not_listed_sends_nothing()
        Dim uploads As String = NewFolder()
        Dim up_port As Integer = FreePort()
        Dim up As New UploadServer(up_port, uploads)
        Dim f As FrmTop = StartProgram()
        f.TextBox22.Text = "x@y.z"
        globalServer.TextBox9.Text = "http://127.0.0.1:" & up_port & "/"
        globalServer.TextBox3.Text = "13"
        globalServer.TextBox10.Text = "a@b.c"
        MailReportTests.Click(globalServer.Button3)
        MailReportTests.WaitFor(Function() globalServer.TextBox28.Text <> "")
        Assert.Contains("CAPTUREしません", globalServer.TextBox28.Text)
        Assert.Empty(Directory.GetFiles(uploads))
        globalServer.Hide()
        up.Stop()
        f.Close()
    End Sub
End Class
