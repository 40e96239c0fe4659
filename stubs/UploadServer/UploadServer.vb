' Stand-in for the web server that receives the pictures the snap server (upload_server, the
' capture URL) and pic_mail (upload_pic_mail, the pic_mail URL) post. It listens on loopback,
' stores the file of each multipart/form-data upload in a folder and answers "OK", the word
' transfer_file checks; a post without a file gets "NG". Any GET (the connection test) gets "OK".
' Run: mono UploadServer.exe PORT FOLDER
Public Class UploadServer
    Private listener As System.Net.HttpListener
    Private folder As String
    Private count As Integer = 0

    Public Shared Sub Main(ByVal args() As String)
        If args.Length < 2 Then
            Console.WriteLine("usage: UploadServer PORT FOLDER")
            Return
        End If
        Dim s As New UploadServer(CInt(args(0)), args(1))
        Console.WriteLine("listening on 127.0.0.1:" & args(0) & ", storing in " & args(1))
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Starts listening on 127.0.0.1:port in the background.</summary>
    Public Sub New(ByVal port As Integer, ByVal folder As String)
        Me.folder = folder
        System.IO.Directory.CreateDirectory(folder)
        listener = New System.Net.HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim t As New System.Threading.Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        Do
            Dim ctx As System.Net.HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim answer As String = "OK"
            Try
                If ctx.Request.HttpMethod = "POST" Then
                    Dim ms As New System.IO.MemoryStream()
                    ctx.Request.InputStream.CopyTo(ms)
                    If Not Store(ctx.Request.ContentType, ms.ToArray()) Then answer = "NG"
                End If
            Catch ex As Exception
                answer = "NG " & ex.Message
            End Try
            Dim b() As Byte = System.Text.Encoding.UTF8.GetBytes(answer)
            ctx.Response.ContentLength64 = b.Length
            ctx.Response.OutputStream.Write(b, 0, b.Length)
            ctx.Response.Close()
        Loop
    End Sub

    ' Finds the part with a filename and writes its bytes (up to the next boundary line) to the folder.
    Private Function Store(ByVal contentType As String, ByVal body() As Byte) As Boolean
        Dim p As Integer = contentType.IndexOf("boundary=")
        If p < 0 Then Return False
        Dim latin As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        Dim text As String = latin.GetString(body) ' one char per byte, so indexes match the bytes
        Dim delim As String = "--" & contentType.Substring(p + 9).Trim(""""c)
        Dim pos As Integer = text.IndexOf(delim)
        While pos >= 0
            Dim head_end As Integer = text.IndexOf(vbCrLf & vbCrLf, pos)
            If head_end < 0 Then Exit While
            Dim head As String = text.Substring(pos, head_end - pos)
            Dim data_start As Integer = head_end + 4
            Dim next_pos As Integer = text.IndexOf(vbCrLf & delim, data_start)
            If next_pos < 0 Then next_pos = text.Length
            Dim f As Integer = head.IndexOf("filename=""")
            If f >= 0 Then
                Dim name As String = head.Substring(f + 10, head.IndexOf(""""c, f + 10) - f - 10)
                name = System.IO.Path.GetFileName(System.Text.Encoding.UTF8.GetString(latin.GetBytes(name)))
                count += 1
                If name = "" Then name = "upload_" & count
                Dim data(next_pos - data_start - 1) As Byte
                Array.Copy(body, data_start, data, 0, data.Length)
                System.IO.File.WriteAllBytes(System.IO.Path.Combine(folder, name), data)
                Return True
            End If
            pos = text.IndexOf(delim, next_pos + 2)
        End While
        Return False
    End Function
End Class
