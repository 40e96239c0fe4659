' Sends one plain-text mail over SMTP on a TcpClient and echoes the dialogue to the console.
' connect only opens the socket and its stream. Send then runs the whole session on that stream:
' greeting, EHLO, optional STARTTLS and AUTH, MAIL FROM, RCPT TO, DATA and QUIT. It checks each
' reply code and stores the failing reply in message. SendData and ReceiveData share _stream, and
' each command is followed by a read that leaves the full reply in _recMsg for the next check. All
' text is encoded with code page 50220 (ISO-2022-JP) in both directions.
Imports System.Text

Namespace Valritia.Mail
''' <summary>
''' One outgoing message. From and To go into the MAIL FROM/RCPT TO commands in angle brackets and
''' unchanged into the From:/To: headers.
''' </summary>
Public Class SmtpMailMessage
    Public Property From As String
    Public Property [To] As String
    Public Property Subject As String
    Public Property Body As String
End Class

Public Class Smtp
    ''' <summary>
    ''' Md5 sends AUTH CRAM-MD5. None skips AUTH altogether. Plain and Login also make Send switch
    ''' to TLS before authenticating.
    ''' </summary>
    Public Enum SmtpAuthMethod
        None = 0
        Plain = 1
        Login = 2
        Md5 = 3
    End Enum

    ''' <summary>
    ''' Holds the reply or exception text of the step that failed. connect clears it, but Send
    ''' leaves it unchanged when it succeeds.
    ''' </summary>
    Private _message As String = ""
    Public ReadOnly Property message() As String
        Get
            Return _message
        End Get
    End Property

    ''' <summary>
    ''' This name is sent with EHLO. Send falls back to "localhost" when it is empty.
    ''' </summary>
    Private _hostname As String = "localhost"
    Public Property hostname() As String
        Get
            Return _hostname
        End Get
        Set(ByVal value As String)
            _hostname = value
        End Set
    End Property

    Private _smtpServer As String
    Public Property SmtpServer() As String
        Get
            Return _smtpServer
        End Get
        Set(ByVal value As String)
            _smtpServer = value
        End Set
    End Property

    Private _smtpPort As Integer = 25
    Public Property SmtpPort() As Integer
        Get
            Return _smtpPort
        End Get
        Set(ByVal value As Integer)
            _smtpPort = value
        End Set
    End Property

    Private _authUserName As String
    Public Property AuthUserName() As String
        Get
            Return _authUserName
        End Get
        Set(ByVal value As String)
            _authUserName = value
        End Set
    End Property

    Private _authPassword As String
    Public Property AuthPassword() As String
        Get
            Return _authPassword
        End Get
        Set(ByVal value As String)
            _authPassword = value
        End Set
    End Property


    ''' <summary>
    ''' When set and a method other than None is chosen, Send returns True right after AUTH without
    ''' sending the mail. The outcome is then read from AuthResult.
    ''' </summary>
    Private _authCheck As Boolean = False
    Public Property AuthCheck() As Boolean
        Get
            Return _authCheck
        End Get
        Set(ByVal value As Boolean)
            _authCheck = value
        End Set
    End Property

    ''' <summary>
    ''' True after AUTH is accepted, after a 502 reply to the AUTH command, or when no method is
    ''' set.
    ''' </summary>
    Private _authResult As Boolean = False
    Public ReadOnly Property AuthResult() As Boolean
        Get
            Return _authResult
        End Get
    End Property

    Private _authMethod As SmtpAuthMethod = SmtpAuthMethod.None
    Public Property AuthMethod() As SmtpAuthMethod
        Get
            Return _authMethod
        End Get
        Set(ByVal value As SmtpAuthMethod)
            _authMethod = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as the socket's stream and is replaced by an SslStream after STARTTLS. All later
    ''' reads and writes go through the replacement.
    ''' </summary>
    Private _stream As System.IO.Stream

    ''' <summary>
    ''' Sample run: connect, send one message with PLAIN auth over STARTTLS, disconnect, then wait
    ''' for a line of console input.
    ''' </summary>
    Public Shared Sub Main()

        Dim mail As New SmtpMailMessage()
        mail.From = "xxx@xxx.xxx"
        mail.To = "xxx@xxx.xxx"
        mail.Subject = "テスト"
        mail.Body = "これはテストです。"

        Dim smtp As New Smtp()
        smtp.SmtpServer = "xxx.xxx.xxx"
        smtp.SmtpPort = 25

        smtp.AuthMethod = SmtpAuthMethod.Plain
        smtp.AuthUserName = "xxxxx"
        smtp.AuthPassword = "xxxxx"

        If smtp.connect() Then
            smtp.Send(mail)
            smtp.disconnect()
            Console.ReadLine()
        End If
    End Sub


    ''' <summary>
    ''' Full text of the latest reply, including every line of a multi-line reply.
    ''' </summary>
    Private _recMsg As String

    Private boundary As String

    Private _soc As System.Net.Sockets.TcpClient = Nothing

    ''' <summary>
    ''' Any socket left open is closed first. No SMTP exchange happens here: returning True only
    ''' means TCP is connected, and the greeting is read later in Send.
    ''' </summary>
    Public Function connect() As Boolean
        _authResult = False

        _message = ""
        Dim ret As Boolean = False

        If Not (_soc Is Nothing) Then
            disconnect()
        End If

        Try
            _soc = New System.Net.Sockets.TcpClient()
            _soc.Connect(SmtpServer, SmtpPort)
            _stream = _soc.GetStream

            ret = True

        Catch ex As Exception
            _message = ex.Message
            _soc.Close()
        End Try

        Return ret
    End Function

    Public Sub disconnect()
        If Not (_soc Is Nothing) Then
            _soc.Close()
        End If
    End Sub

    ''' <summary>
    ''' Requires a successful connect. Returns True only once the message is accepted with 250 and
    ''' QUIT has been sent, and QUIT's own reply is not checked. An exception leaves False with its
    ''' text in message.
    ''' </summary>
    Public Function Send(ByVal mail As SmtpMailMessage) As Boolean

        Dim result As Boolean = False

        Try
            '応答確認
            ReceiveData()
            ' The server speaks first, and any greeting other than 220 ends the session.
            If Not (_recMsg.StartsWith("220")) Then
                _message = _recMsg
                Return False
            End If

            Dim namehost As String = _hostname

            If namehost = "" Then namehost = "localhost"
            SendData("EHLO " & namehost & vbCrLf)
            '応答確認
            ReceiveData()

            If Not (_recMsg.StartsWith("250")) Then
                _message = _recMsg
                Return False
            End If
            If AuthMethod = SmtpAuthMethod.Plain Or AuthMethod = SmtpAuthMethod.Login Then
                ' PLAIN and LOGIN carry the password itself, so they go over TLS (STARTTLS).
                SendData("STARTTLS" & vbCrLf)
                ReceiveData()
                If Not (_recMsg.StartsWith("220")) Then
                    _message = _recMsg
                    Return False
                End If
                Dim ssl As New System.Net.Security.SslStream(_stream)
                ssl.AuthenticateAsClient(SmtpServer)
                _stream = ssl
                ' TLS starts a fresh session, so EHLO is sent again. Its reply is read but not
                ' checked.
                SendData("EHLO " & namehost & vbCrLf)
                ReceiveData()
            End If
            If AuthMethod <> SmtpAuthMethod.None Then
                If Authenticate() Then
                    _authResult = True
                Else
                    _authResult = False
                End If
                If (_authCheck) Then
                    Return True
                End If
            Else
                _authResult = True
            End If

            ' Reached with False only when Authenticate failed and AuthCheck is off.
            If Not (_authResult) Then
                Return False
            End If

            'MAIL FROM応答確認
            SendData("MAIL FROM:<" & mail.From & ">" & vbCrLf)
            ReceiveData()
            If Not (_recMsg.StartsWith("250")) Then
                _message = _recMsg
                Return False
            End If

            'RCPT TO応答確認
            SendData("RCPT TO:<" & mail.To & ">" & vbCrLf)
            ReceiveData()
            If Not (_recMsg.StartsWith("250")) Then
                _message = _recMsg
                Return False
            End If

            'DATA応答確認
            SendData("DATA" & vbCrLf)
            ReceiveData()
            If Not (_recMsg.StartsWith("354")) Then
                _message = _recMsg
                Return False
            End If

            Dim mailString As String = ""
            mailString &= "From: " & mail.From & vbCrLf
            mailString &= "To: " & mail.To & vbCrLf

            ' The subject goes out as a MIME encoded-word: its ISO-2022-JP bytes in Base64,
            ' wrapped in "=?ISO-2022-JP?B?" and "?=".
            mailString &= "Subject: =?ISO-2022-JP?B?" & GetBase64String(mail.Subject) & "?=" & vbCrLf
            mailString &= "MIME-Version: 1.0" & vbCrLf
            mailString &= "Content-Transfer-Encoding: 7bit" & vbCrLf
            mailString &= "Content-Type: text/plain; charset=ISO-2022-JP" & vbCrLf

            mailString &= vbCrLf
            ' A body line starting with "." would lose it or end DATA early, so the dot is doubled;
            ' the server strips the extra dot.
            mailString &= (vbLf & mail.Body).Replace(vbLf & ".", vbLf & "..").Substring(1) & vbCrLf
            ' A line holding only "." ends the DATA section.
            mailString &= "." & vbCrLf

            SendData(mailString)
            ReceiveData()
            If Not (_recMsg.StartsWith("250")) Then
                _message = _recMsg
                Return False
            End If

            'Quit応答確認
            SendData("QUIT" & vbCrLf)
            ReceiveData()

            result = True

        Catch ex As Exception
            _message = ex.Message
        Finally

        End Try

        Return result
    End Function

    Private Sub ReceiveData()
        Dim enc As System.Text.Encoding = Encoding.GetEncoding(50220)
        ' VB array bounds are upper indexes, so this buffer holds 1025 bytes.
        Dim resBytes As Byte() = New Byte(1024) {}
        Dim size As Integer
        Dim resText As String = ""

        Dim ms As New System.IO.MemoryStream()

        ' The whole buffer is decoded again on each pass, so a multibyte sequence split across two
        ' reads is never decoded alone. Reading stops once the text ends in CRLF and its last line
        ' is not a "code-" continuation. For example, "250-host\r\n" matches the pattern and keeps
        ' the loop reading, while "250-host\r\n250 OK\r\n" stops it.
        Do
            size = _stream.Read(resBytes, 0, resBytes.Length)
            ' 0 bytes: the server closed the connection, so the reply ends here.
            If size = 0 Then Exit Do
            ms.Write(resBytes, 0, size)
            resText = enc.GetString(ms.ToArray())
        Loop While Not (resText.EndsWith(vbCrLf)) _
            OrElse Text.RegularExpressions.Regex.IsMatch(resText, "(?:^|\n)\d+-[^\r\n]*\r\n$")

        ms.Close()

        Console.Write("S: " & resText)
        _recMsg = resText
    End Sub

    ''' <summary>
    ''' isSecret only masks the console echo for credential lines; the bytes sent are unchanged.
    ''' </summary>
    Private Sub SendData(ByVal str As String, Optional ByVal isSecret As Boolean = False)
        Dim enc As System.Text.Encoding = Encoding.GetEncoding(50220)
        Dim sendBytes As Byte() = enc.GetBytes(str)
        _stream.Write(sendBytes, 0, sendBytes.Length)

        If isSecret Then
            Console.Write("C: ********" & vbCrLf)
        Else
            Console.Write("C: " & str)
        End If
    End Sub

    ''' <summary>
    ''' Encodes to ISO-2022-JP bytes and then to Base64. Used for the subject and the AUTH
    ''' credentials.
    ''' </summary>
    Private Function GetBase64String(ByVal str As String) As String
        Dim enc As System.Text.Encoding = Encoding.GetEncoding(50220)
        Return Convert.ToBase64String(enc.GetBytes(str))
    End Function


    ''' <summary>
    ''' Returns True when the server answers 235. A 502 reply to the AUTH command also returns True,
    ''' so sending goes on without authentication. For Md5, any other rejection of the AUTH command
    ''' is thrown, and Send's Catch turns it into False.
    ''' </summary>
    Private Function Authenticate() As Boolean
        Dim ret As Boolean = False
        If AuthMethod = SmtpAuthMethod.Plain Then

            SendData("AUTH PLAIN" & vbCrLf)
            ReceiveData()
            If Not _recMsg.StartsWith("334") Then
                If _recMsg.StartsWith("502") Then
                    Return True
                Else
                    _message = _recMsg
                    Return False
                End If
            End If

            Dim credentials As String = ""
            ' The PLAIN payload is authorization id, NUL, user, NUL, password, and the user name
            ' fills both ids. With user "u" and password "p" it is "u" NUL "u" NUL "p" before
            ' Base64.
            credentials = AuthUserName & Chr(0) & AuthUserName & Chr(0) & AuthPassword
            SendData(GetBase64String(credentials) & vbCrLf, True)
            ReceiveData()
            If Not _recMsg.StartsWith("235") Then
                _message = _recMsg
                Return False
            End If

            ret = True

        ElseIf AuthMethod = SmtpAuthMethod.Login Then

            SendData("AUTH LOGIN" & vbCrLf)
            ReceiveData()

            If Not _recMsg.StartsWith("334") Then
                If _recMsg.StartsWith("502") Then
                    Return True
                Else
                    _message = _recMsg
                    Return False
                End If
            End If

            ' LOGIN sends the user name and the password separately, each in Base64, and each must
            ' follow a 334 prompt.
            SendData(GetBase64String(AuthUserName) & vbCrLf)
            ReceiveData()

            If Not _recMsg.StartsWith("334") Then
                _message = _recMsg
                Return False
            End If

            SendData(GetBase64String(AuthPassword) & vbCrLf, True)
            ReceiveData()

            If Not _recMsg.StartsWith("235") Then
                _message = _recMsg
                Return False
            End If

            ret = True

        ElseIf AuthMethod = SmtpAuthMethod.Md5 Then

            SendData("AUTH CRAM-MD5" & vbCrLf)
            ReceiveData()
            If Not _recMsg.StartsWith("334") Then
                If _recMsg.StartsWith("502") Then
                    Return True
                Else
                    Throw New ApplicationException(_recMsg)
                End If
            End If

            ' The challenge is the reply text after "334 ". lib_common turns it, together with the
            ' user and password, into the response that is sent as is.
            Dim authstring As String = lib_common.AuthenticateCRAM_MD5(_recMsg.Substring("334 ".Length), AuthUserName, AuthPassword)
            SendData(authstring & vbCrLf, True)
            ReceiveData()

            If Not _recMsg.StartsWith("235") Then
                _message = _recMsg
                Return False
            End If

            ret = True
        End If

        Return ret
    End Function

End Class
End Namespace
