''' <summary>
''' A small SMTP listener on loopback for the mail tests; it keeps the command lines and the DATA
''' text of each message, and answers the end of DATA with DataReply.
''' </summary>
Public Class SmtpListener
    ''' <summary>
    ''' Port 0 lets the operating system choose a free loopback port, which the constructor reads
    ''' back into Port.
    ''' </summary>
    Private ReadOnly listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    Public ReadOnly Messages As New Collections.Generic.List(Of String)
    Public ReadOnly Lines As New Collections.Generic.List(Of String)
    Public DataReply As String = "250 ok"
    Public ReadOnly Port As Integer

    Public Sub New()
        listener.Start()
        Port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        ' The accept loop runs on a background thread so that it cannot keep the test process
        ' alive.
        Dim t As New Threading.Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub Serve()
        Try
            Do
                ' Clients are served one at a time. Each gets a 220 greeting, and every command
                ' line up to QUIT is recorded.
                Using c As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                    Dim r As New StreamReader(c.GetStream(), Text.Encoding.ASCII)
                    Dim w As New StreamWriter(c.GetStream(), Text.Encoding.ASCII)
                    w.NewLine = vbCrLf
                    w.AutoFlush = True
                    w.WriteLine("220 test")
                    Dim line As String = r.ReadLine()
                    While line IsNot Nothing AndAlso Not line.ToUpper().StartsWith("QUIT")
                        ' The lists are filled on the server thread while tests read them, so
                        ' additions are made under a lock.
                        SyncLock Lines
                            Lines.Add(line)
                        End SyncLock
                        Dim reply As String = "250 ok"
                        If line.ToUpper().StartsWith("DATA") Then
                            w.WriteLine("354 go")
                            Dim sb As New Text.StringBuilder
                            line = r.ReadLine()
                            ' The DATA text is kept exactly as received, up to the lone dot, with
                            ' no dot-unstuffing. This lets a test check the client's doubled dots.
                            While line IsNot Nothing AndAlso line <> "."
                                sb.AppendLine(line)
                                line = r.ReadLine()
                            End While
                            SyncLock Messages
                                Messages.Add(sb.ToString())
                            End SyncLock
                            reply = DataReply
                        End If
                        w.WriteLine(reply)
                        line = r.ReadLine()
                    End While
                    w.WriteLine("221 bye")
                End Using
            Loop
        Catch ex As Exception
        End Try
    End Sub

    Public Sub [Stop]()
        listener.Stop()
    End Sub

    ''' <summary>Points the mail tab at this listener, address slot 1 (a@b.c) enabled.</summary>
    Public Sub Use(ByVal f As FrmTop)
        f.TextBox18.Text = "127.0.0.1"
        f.TextBox21.Text = Port.ToString()
        ' CheckBox38 is cleared here. The TLS test sets it again after calling Use.
        f.CheckBox38.Checked = False
        f.TextBox20.Text = "cam@test.local"
        f.TextBox9.Text = "a@b.c"
        f.CheckBox36.Checked = True
    End Sub
End Class

Public Class MailReportTests
    Private Shared Function Picture(ByVal folder As String, ByVal name As String) As String
        Dim p As String = Path.Combine(folder, name)
        Using b As New Bitmap(8, 8)
            b.Save(p, Imaging.ImageFormat.Jpeg)
        End Using
        Return p
    End Function

    ''' <summary>Brings the button's tab pages and panels to the front, enables it and clicks it.</summary>
    Friend Shared Sub Click(ByVal b As Button)
        ' PerformClick only raises Click when the button can be selected. That needs the button
        ' and every parent to be visible, and its tab page to be the selected one, so the walk
        ' goes up the whole parent chain.
        Dim c As Control = b
        While c IsNot Nothing
            c.Visible = True
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        b.Enabled = True
        b.PerformClick()
    End Sub

    Friend Shared Sub WaitFor(ByVal cond As Func(Of Boolean))
        ' Polls the condition for up to 15 s while pumping messages. On timeout it returns
        ' quietly, so the assertion that follows reports the failure.
        Dim t As DateTime = Now.AddSeconds(15)
        While Not cond() And Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub Md5_button_and_test_mail_with_a_fresh_picture()
        Dim smtp As New SmtpListener
        Dim f As FrmTop = ScheduleServerTests.StartWithCamera("[start]" & vbCrLf & "power=1" & vbCrLf)
        smtp.Use(f)
        ' Button77 sends a test mail with a newly taken picture. Its attachment name must begin
        ' with the TextBox4 prefix.
        Click(f.Button77)
        Assert.Equal(1, smtp.Messages.Count)
        Assert.Contains("filename=" & f.TextBox4.Text, smtp.Messages(0))
        ' RFC 2195's example: challenge, user tim, password tanstaaftanstaaf.
        f.TextBox36.Text = Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("<1896.697170952@postoffice.reston.mci.net>"))
        f.TextBox16.Text = "tim"
        f.TextBox17.Text = "tanstaaftanstaaf"
        Click(f.Button52)
        ' The expected text is the Base64 of the user name followed by the keyed digest for that
        ' challenge and password.
        Assert.Equal("dGltIGI5MTNhNjAyYzdlZGE3YTQ5NWI0ZTZlNzMzNGQzODkw", f.TextBox37.Text)
        smtp.Stop()
        f.Close()
    End Sub

    <Fact>
    Public Sub Report_mail_and_auto_delete_at_their_times()
        Dim smtp As New SmtpListener
        Dim images As String = NewFolder()
        Dim old_file As String = Picture(images, "old.jpg")
        ' old.jpg is backdated ten days, beyond the limit of 3 in NumericUpDown24, so auto-delete
        ' must remove it and keep new.jpg.
        File.SetLastWriteTime(old_file, Now.AddDays(-10))
        Dim new_file As String = Picture(images, "new.jpg")
        Dim f As FrmTop = ScheduleServerTests.StartWithCamera("[start]" & vbCrLf & "power=1" & vbCrLf)
        smtp.Use(f)
        f.TextBox1.Text = images
        f.CheckBox84.Checked = True
        f.CheckBox27.Checked = True
        f.CheckBox72.Checked = True
        f.CheckBox74.Checked = True
        f.CheckBox71.Checked = True
        f.NumericUpDown24.Value = 3
        f.CheckBox64.Checked = True
        ' Waits until the first half of a second. The time added to ListBox1, the picker values
        ' and the direct Timer4_Tick call then all fall within the same clock second.
        While Now.Millisecond > 500
            Threading.Thread.Sleep(10)
        End While
        f.ListBox1.Items.Add(Now.ToString("HH:mm:ss"))
        f.DateTimePicker15.Value = Now
        f.DateTimePicker13.Value = Now
        f.Timer4_Tick(Nothing, EventArgs.Empty)

        Assert.Equal(1, smtp.Messages.Count)
        Assert.Contains("filename=" & f.TextBox4.Text, smtp.Messages(0))
        Assert.Equal("", f.TextBox31.Text)
        ' The deletion finishes after Timer4_Tick returns, so the test polls for it instead of
        ' checking at once.
        WaitFor(Function() Not File.Exists(old_file))
        Assert.Equal(New String() {new_file}, Directory.GetFiles(images, "*", SearchOption.AllDirectories))
        smtp.Stop()
        f.Close()
    End Sub

    <Fact>
    Public Sub Password_goes_only_over_TLS_and_a_bad_port_is_refused()
        Dim smtp As New SmtpListener
        Dim f As FrmTop = ScheduleServerTests.StartWithCamera("[start]" & vbCrLf & "power=1" & vbCrLf)
        smtp.Use(f)
        f.CheckBox38.Checked = True
        f.RadioButton24.Checked = True
        f.TextBox16.Text = "user"
        f.TextBox17.Text = "secret"
        ' The listener offers no STARTTLS: neither the connection test nor the test mail signs in.
        Using d As New SettingsControlsTests.DialogAnswer
            Click(f.Button28)
            Click(f.Button77)
            f.TextBox21.Text = ""
            Click(f.Button28)
            Assert.StartsWith("(x)接続できませんでした", d.Texts(0))
            Assert.Equal("(x)ポート番号が不正です", d.Texts(1))
        End Using
        Assert.Empty(smtp.Messages)
        ' The client asks for STARTTLS, and because the listener only answers 250 ok, it must
        ' never go on to send AUTH in clear text.
        Assert.Contains("STARTTLS", smtp.Lines)
        Assert.DoesNotContain(smtp.Lines, Function(l) l.StartsWith("AUTH"))
        smtp.Stop()
        f.Close()
    End Sub

    <Fact>
    Public Sub Smtp_brackets_addresses_doubles_dots_and_reads_each_reply()
        ' Every DATA is answered with 554, so Send returns False and s.message holds the server's
        ' reply.
        Dim smtp As New SmtpListener With {.DataReply = "554 rejected"}
        Dim s As New Valritia.Mail.Smtp With {.SmtpServer = "127.0.0.1", .SmtpPort = smtp.Port}
        Dim m As New Valritia.Mail.SmtpMailMessage With {.From = "cam@test.local", .To = "a@b.c", .Subject = "s", .Body = ".x" & vbCrLf & "." & vbCrLf & "end"}
        Assert.True(s.connect())
        Assert.False(s.Send(m))
        Assert.StartsWith("554", s.message)
        s.disconnect()
        Assert.Contains("MAIL FROM:<cam@test.local>", smtp.Lines)
        Assert.Contains("RCPT TO:<a@b.c>", smtp.Lines)
        ' The body lines ".x" and "." go out dot-doubled. The leading empty entry is the blank
        ' line after the headers, and the trailing one comes from AppendLine ending the last line.
        Assert.Contains(String.Join(Environment.NewLine, {"", "..x", "..", "end", ""}), smtp.Messages(0))
        smtp.Stop()
        ' A server that closes in the middle of its greeting ends the dialogue.
        Dim closing As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        closing.Start()
        s.SmtpPort = CType(closing.LocalEndpoint, Net.IPEndPoint).Port
        Assert.True(s.connect())
        Using c As Net.Sockets.TcpClient = closing.AcceptTcpClient()
            ' The server sends "220" without a line end and closes the connection. Send must give
            ' up and return False within the 10 s wait instead of hanging.
            c.GetStream().Write(Text.Encoding.ASCII.GetBytes("220"), 0, 3)
        End Using
        Dim sent As Threading.Tasks.Task(Of Boolean) = Threading.Tasks.Task.Run(Function() s.Send(m))
        Assert.True(sent.Wait(10000))
        Assert.False(sent.Result)
        closing.Stop()
    End Sub

    <Fact>
    Public Sub Report_without_addresses_fails()
        Dim f As FrmTop = StartProgram()
        Dim errmes As String = ""
        ' Address slot 1 is disabled, so the report has no recipient and send_report fails with
        ' that message.
        f.CheckBox36.Checked = False
        Assert.False(f.send_report(errmes, "x.jpg" & vbCrLf, "", ""))
        Assert.Equal("レポートの送信先がありません", errmes)
        f.Close()
    End Sub
End Class
