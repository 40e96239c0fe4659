Public Class FrmSnapServer
    Private myThread As System.Threading.Thread = Nothing
    Private SetCmdMarshaler As SetCmdDelegate = New SetCmdDelegate(AddressOf Me.set_cmd)
    Private SetStrMarshaler As SetStrDelegate = New SetStrDelegate(AddressOf Me.set_str)
    Private Shared _isRunning As Boolean = False
    Private Shared _form As FrmSnapServer = Nothing
    Private Shared _p_form As FrmTop = Nothing
    Public ReadOnly Property Form() As FrmSnapServer
        Get
            Return _form
        End Get
    End Property
    Public Property p_form() As FrmTop
        Set(ByVal Value As FrmTop)
            _p_form = Value
        End Set
        Get
            Return _p_form
        End Get
    End Property
    Private Sub FrmSnapServer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If (e.CloseReason = CloseReason.UserClosing) Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
    Public Property isRunning() As Boolean
        Set(ByVal Value As Boolean)
            If (Value = True) Then
                '開始
                disp_message("サービスを起動しています")
                If (start_service() = True) Then
                    '成功
                    _isRunning = Value
                    append_message(vbCrLf & "(o)起動しました")
                Else
                    append_message(vbCrLf & "(x)失敗しました")
                End If
            Else
                '停止
                disp_message("サービスを停止しています")
                If (stop_service() = True) Then
                    '成功
                    _isRunning = Value
                    append_message(vbCrLf & "(o)停止しました")
                Else
                    append_message(vbCrLf & "(x)失敗しました")
                End If
            End If
        End Set
        Get
            Return _isRunning
        End Get
    End Property
    Friend Function start_service() As Boolean
        Dim ret As Boolean = False
        If (myThread Is Nothing) Then
            '受信スレッドはInvokeで画面に渡すので、表示前でもウィンドウハンドルが要る
            If (Me.IsHandleCreated = False) Then Me.CreateHandle()
            'Threadオブジェクトを作成する
            myThread = New System.Threading.Thread( _
                New System.Threading.ThreadStart(AddressOf MyServiceLoop))
            '特別なスレッドにするためにBackgroundプロパティをTrueにする
            'フォアグラウンドスレッドの場合は廃止するのに時間がかかるので
            myThread.IsBackground = True
            '開始
            myThread.Start()
            ret = True
        End If
        Return ret
    End Function
    Friend Function stop_service() As Boolean
        Dim ret As Boolean = False
        If (myThread Is Nothing = False) Then
            Try
                '待ち受け中のAcceptを終わらせ、ポートを空ける
                If (IsNothing(listen_socket) = False) Then listen_socket.Close()
                myThread.Abort()
            Catch ex As Exception
            Finally
                myThread = Nothing
                ret = True
            End Try
        End If
        Return ret
    End Function
    Private Sub FrmSnapServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '自己インスタンス
        _form = Me

        '状態表示の更新
        disp_status()
    End Sub
    Private listen_socket As System.Net.Sockets.Socket = Nothing
    Public Sub MyServiceLoop()
        Dim listenSocket As System.Net.Sockets.Socket = Nothing
        Dim sessionSocket As System.Net.Sockets.Socket = Nothing

        Try
            'オブジェクトの作成
            '待ち受け用のソケットの作成
            listenSocket = New System.Net.Sockets.Socket( _
                System.Net.Sockets.AddressFamily.InterNetwork, _
                System.Net.Sockets.SocketType.Stream, _
                System.Net.Sockets.ProtocolType.Tcp)
            listen_socket = listenSocket
            MyPrint("待機ソケットを作成しました")

            'ローカルのIPアドレスとポート番号を指定する
            Dim ip As System.Net.IPAddress = System.Net.IPAddress.Any
            Dim port As Integer = Convert.ToInt32(_p_form.NumericUpDown27.Value)
            Dim ep As System.Net.EndPoint = New System.Net.IPEndPoint(ip, port)

            'バインドとリッスン
            'アドレスとポート番号を登録する
            listenSocket.Bind(ep)
            MyPrint("バインドしました")
            'リッスンする
            listenSocket.Listen(10)
            MyPrint("リッスンを開始しました")
            MyPrint("")

            'クライアントの処理ループ
            Do
                '受信
                sessionSocket = listenSocket.Accept()
                MyPrint("誰かが接続してきました。交信ソケットが作られました")

                'クライアントの処理メソッドを呼び出す
                MySession(sessionSocket)
            Loop
        Catch ex As Exception
            If (IsNothing(listenSocket) = False) Then
                listenSocket.Close()
            End If
            If (IsNothing(sessionSocket) = False) Then
                sessionSocket.Close()
            End If
            MyPrint("* " & ex.Message)
            MyPrint("* 再起動してください")
        End Try
    End Sub
    Public Function transfer_file(ByVal url As String, ByVal boundary As String, ByVal postData As String, ByVal fullpath As String) As Boolean
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
        Dim errmes As String = ""

        'HttpWebRequest作成
        Dim req As System.Net.HttpWebRequest = Nothing
        Try
            req = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
        Catch ex As Exception
            Return False
        End Try
        req.Method = "POST"
        req.ContentType = "multipart/form-data; boundary=" & boundary

        Dim postDataBytes() As Byte = encoding.GetBytes(postData)
        postData = vbCrLf & "--" & boundary & vbCrLf
        Dim footerBytes() As Byte = encoding.GetBytes(postData)

        '送信するファイルのファイルオブジェクトを取得する
        Dim fs As IO.FileStream = New System.IO.FileStream(fullpath, IO.FileMode.Open, IO.FileAccess.Read)

        '取得できたファイルオブジェクトはContentLengthプロパティに代入しておく
        req.ContentLength = postDataBytes.Length + footerBytes.Length + fs.Length

        errmes = ""
        'サーバーへのデータの書き込み
        Try
            Dim reqStream As System.IO.Stream = req.GetRequestStream()
            reqStream.Write(postDataBytes, 0, postDataBytes.Length)

            'ファイルの読み込みとサーバーへの書き込み
            Dim buffer(4096) As Byte
            Dim readCount As Integer = 0
            Do
                readCount = fs.Read(buffer, 0, buffer.Length)

                '読み込んだデータがなければ、ループを抜ける
                If readCount = 0 Then
                    Exit Do
                End If

                'サーバーへ書き込み
                Try
                    reqStream.Write(buffer, 0, readCount)
                Catch ex As Exception
                    errmes = "ファイル転送中にエラーが発生しました(1)" & vbCrLf & ex.Message & vbCrLf
                End Try
                If (errmes <> "") Then Exit Do
            Loop
            fs.Close()

            If (errmes = "") Then
                reqStream.Write(footerBytes, 0, footerBytes.Length)
                reqStream.Close()
            End If

            'サーバーからの応答受信
            Dim res As System.Net.HttpWebResponse = CType(req.GetResponse(), System.Net.HttpWebResponse)
            Dim resStream As System.IO.Stream = res.GetResponseStream()
            Dim sr As New System.IO.StreamReader(resStream, encoding)
            Dim result As String = sr.ReadToEnd()
            sr.Close()

            '結果の表示
            Dim ret As Boolean = False
            If (result = "OK") Then
                errmes = ""
                ret = True
            Else
                If (errmes <> "") Then
                    errmes = errmes & vbCrLf & result
                Else
                    errmes = errmes & result
                End If
                _p_form.write_log(errmes)
                ret = False
            End If

            Return ret
        Catch ex As Exception
            errmes = "ファイル転送中にエラーが発生しました(2)" & vbCrLf & ex.Message & vbCrLf
            fs.Close()
            req.Abort()
            _p_form.write_log(errmes)
        End Try
        Return False
    End Function
    Public Function upload_pic_mail(ByVal path As String, ByVal filename As String, Optional ByVal mode As String = "") As Boolean
        Dim boundary As String
        Dim postData As String
        Dim fullpath As String
        Dim del_file As String = ""

        If (filename = "") Then
            fullpath = path
        Else
            fullpath = System.IO.Path.Combine(path, filename)
        End If

        're-adjust image
        del_file = ""
        If (System.IO.File.Exists(fullpath) = False) Then
            Return False
        End If
        If (p_form.CheckBox70.Checked = True) Then
            p_form.compose_image(del_file, fullpath, _p_form.compose_net_image, Convert.ToSingle(_p_form.NumericUpDown28.Value) / 100)
            If (del_file <> "") Then
                fullpath = del_file
            End If
        End If

        '境界作成
        boundary = System.Environment.TickCount.ToString

        Dim total_ret As Boolean

        Dim server_file_valname As String = Me.TextBox27.Text
        Dim url As String = Me.TextBox4.Text

        postData = ""

        postData = postData & "--" & boundary & vbCrLf

        If (TextBox5.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox5.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox6.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If
        If (TextBox7.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox7.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox8.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If
        If (TextBox11.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox11.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox12.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If
        If (TextBox13.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox13.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox14.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If
        If (TextBox15.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox15.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox16.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If
        If (TextBox17.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox17.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox18.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If
        If (TextBox19.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox19.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox20.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If
        If (TextBox21.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox21.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox22.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If
        If (TextBox23.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox23.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox24.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If
        If (TextBox25.Text <> "") Then
            postData = postData & _
                    "Content-Disposition: form-data; name=""" & TextBox25.Text & """" & vbCrLf & _
                    vbCrLf & _
                    TextBox26.Text & vbCrLf & _
                    "--" & boundary & vbCrLf
        End If

        postData = postData & _
            "Content-Disposition: form-data; name=""" & server_file_valname & """; filename=""" & filename & """" & vbCrLf & _
            "Content-Type: application/octet-stream" & vbCrLf & _
            "Content-Transfer-Encoding: binary" & vbCrLf & _
            vbCrLf

        total_ret = transfer_file(url, boundary, postData, fullpath)
        If (del_file <> "") Then
            System.IO.File.Delete(del_file)
        End If
        Return total_ret
    End Function
    Public Function upload_server(ByVal path As String, ByVal filename As String, ByVal taskid As String) As Boolean
        Dim boundary As String
        Dim postData As String
        Dim fullpath, del_file As String
        Dim total_ret As Boolean

        del_file = ""

        fullpath = System.IO.Path.Combine(path, filename)
        If (System.IO.File.Exists(fullpath) = False) Then
            System.Windows.Forms.MessageBox.Show("ファイルが見つかりません(" & fullpath & ")")
            Return False
        End If

        're-adjust image
        If (p_form.CheckBox70.Checked = True) Then
            p_form.compose_image(del_file, fullpath, _p_form.compose_net_image, Convert.ToSingle(_p_form.NumericUpDown28.Value) / 100)
            If (del_file <> "") Then
                fullpath = del_file
            End If
        End If

        '境界作成
        boundary = System.Environment.TickCount.ToString

        postData = ""

        postData = "--" & boundary & vbCrLf & _
            "Content-Disposition: form-data; name=""taskid""" & vbCrLf & _
            vbCrLf & _
            taskid & vbCrLf & _
            "--" & boundary & vbCrLf & _
            "Content-Disposition: form-data; name=""upfile""; filename=""" & filename & """" & vbCrLf & _
            "Content-Type: application/octet-stream" & vbCrLf & _
            "Content-Transfer-Encoding: binary" & vbCrLf & _
            vbCrLf

        Dim url As String = SnapImageUploadUrl
        total_ret = transfer_file(url, boundary, postData, fullpath)
        If (del_file <> "") Then
            System.IO.File.Delete(del_file)
        End If
        Return total_ret
    End Function
    Public Delegate Sub SetCmdDelegate(ByVal cmd As String)
    Public Delegate Sub SetStrDelegate(ByVal cmd As String, ByVal val As String)
    Public Sub set_cmd(ByVal cmd As String)
        If (cmd = "PREVIEW") Then
            globalServer.CheckBox1.Checked = Not globalServer.CheckBox1.Checked
        ElseIf (cmd = "CAPTURE") Then
            globalServer.CheckBox2.Checked = Not globalServer.CheckBox2.Checked
        ElseIf (cmd = "REPORT") Then
            globalServer.CheckBox3.Checked = Not globalServer.CheckBox3.Checked
        ElseIf (cmd = "STATUS") Then
            globalServer.CheckBox4.Checked = Not globalServer.CheckBox4.Checked
        End If
    End Sub
    Public Sub set_str(ByVal cmd As String, ByVal val As String)
        If (cmd = "taskid") Then
            globalServer.TextBox3.Text = val
        ElseIf (cmd = "email") Then
            globalServer.TextBox10.Text = val
        End If
    End Sub
    Public Sub MySession(ByVal sock As System.Net.Sockets.Socket)
        Dim recvstr As String = ""
        Dim sendstr As String = ""

        Try
            'NetworkStreamの作成
            Dim ns As New System.Net.Sockets.NetworkStream(sock)
            'データを読み書きする
            Dim sr As New System.IO.StreamReader(ns, System.Text.Encoding.UTF8)
            Dim sw As New System.IO.StreamWriter(ns, New System.Text.UTF8Encoding(False))
            '改行コードを最後に送信
            sw.NewLine = vbCrLf
            sw.AutoFlush = True

            While (True)
                recvstr = sr.ReadLine()
                sendstr = ""

                'closeが来た時の対応
                If IsNothing(recvstr) Then
                    'クライアントがシャットダウンした
                    MyPrint("クライアントがシャットダウンを伝えてきました")
                    Exit While
                End If

                '受信データ処理
                MyPrint("received>> " + recvstr)
                '処理
                If (recvstr.StartsWith("PREVIEW")) Then
                    Dim [paramArray]() As Object = {"PREVIEW"}
                    Me.Invoke(SetCmdMarshaler, [paramArray])
                    sendstr = "OK"
                End If
                Dim cl() As String = {"CAPTURE", "REPORT", "STATUS"}
                Dim i As Integer
                Dim fin As Boolean = False
                Dim work_str As String = ""
                Dim work_cmd As String = ""
                For i = 0 To cl.GetUpperBound(0)
                    work_cmd = cl(i)
                    work_str = cl(i) & " "
                    If (recvstr.StartsWith(work_str) = True) Then
                        fin = True
                        Exit For
                    End If
                Next
                If (fin = True) Then
                    recvstr = recvstr.Substring(work_str.Length)
                    Dim pr() As String = Split(recvstr, ",")
                    If (pr.Length >= 2) Then
                        Dim taskid As String = ""
                        Dim email As String = ""
                        taskid = pr(0)
                        email = pr(1)
                        Try
                            Dim paramArray1() As Object = {work_cmd}
                            Dim paramArray2() As Object = {"taskid", taskid}
                            Dim paramArray3() As Object = {"email", email}
                            Me.Invoke(SetStrMarshaler, paramArray2)
                            Me.Invoke(SetStrMarshaler, paramArray3)
                            Me.Invoke(SetCmdMarshaler, paramArray1)
                        Catch ex As Exception
                        End Try
                        sendstr = "OK"
                    Else
                        sendstr = "NG"
                    End If
                End If
                'データを送信する
                sw.WriteLine(sendstr)
                MyPrint("送信<< " + sendstr)
            End While

            '閉じる
            sock.Shutdown(System.Net.Sockets.SocketShutdown.Send)
            MyPrint("クライアントへの送信をシャットダウンしました")
            sock.Close()
            MyPrint("交信ソケットを閉じました")
            MyPrint("")
        Catch ex As Exception
            MyPrint("* " + ex.Message)
            '閉じる
            sock.Close()
            MyPrint("交信ソケットを閉じました")
            MyPrint("")
        End Try
    End Sub
    Public Sub MyPrint(ByVal str As String)
        Return
    End Sub
    ''' <summary>
    ''' サーバの開始停止状況を表示する
    ''' </summary>
    Public Sub disp_status()
        If (isRunning = True) Then
            '動作中
            Label4.Text = "動作中"
            Me.Label4.ForeColor = System.Drawing.Color.Green
        Else
            '停止中
            Label4.Text = "停止中"
            Me.Label4.ForeColor = System.Drawing.Color.Red
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        isRunning = Not isRunning
        disp_status()
    End Sub
    Private Sub disp_message(ByVal mes As String)
        Label5.Text = mes
        Label5.Refresh()
    End Sub
    Private Sub append_message(ByVal mes As String)
        Label5.Text = Label5.Text & mes
        Label5.Refresh()
    End Sub
    Private Function connect_url_test(ByVal url As String, ByRef message As String) As Boolean
        Dim req As System.Net.WebRequest
        Dim res As System.Net.WebResponse
        Try
            'WebRequestオブジェクトの作成
            req = System.Net.WebRequest.Create(url)
            'サーバーからの応答を受信するためのWebResponseオブジェクトの作成
            res = req.GetResponse()
        Catch ex As Exception
            message = ex.Message
            Return False
        End Try
        '内容をテキストとして読み込む
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("euc-jp")
        Dim st As System.IO.Stream = res.GetResponseStream()
        Dim sr As New System.IO.StreamReader(st, enc)
        message = sr.ReadToEnd()
        '閉じる
        sr.Close()
        res.Close()
        Return True
    End Function
    '接続テスト
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim url As String = TextBox9.Text
        Dim message As String

        If (url = "") Then
            disp_message("URLを指定してください")
            Return
        End If

        disp_message("テスト接続を開始します")
        message = ""
        If (connect_url_test(url, message) = True) Then
            append_message(vbCrLf & "(o)接続できました" & vbCrLf & message)
        Else
            append_message(vbCrLf & "(x)接続できません" & vbCrLf & message)
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim folder As String = ""
        Dim file As String = ""
        p_form.Snap(folder, file, False)
    End Sub
    'CAPTURE/REPORT/STATUSをtaskid(TextBox3)、email(TextBox10)でこの場で実行する(Timer1が処理)
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, Button4.Click, Button5.Click
        If (sender Is Button3) Then
            CheckBox2.Checked = True
        ElseIf (sender Is Button4) Then
            CheckBox3.Checked = True
        Else
            CheckBox4.Checked = True
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If (CheckBox1.Checked = True) Then
            CheckBox1.Checked = False
            p_form.Snap("", "", False)
            TextBox28.Text = TextBox28.Text & Now & ":PREVIEWを実行しました" & vbCrLf
        End If

        If (CheckBox2.Checked = True) Then
            CheckBox2.Checked = False
            Dim path As String = ""
            Dim filename As String = ""
            Dim taskid As String = ""
            Dim email As String = ""
            taskid = Me.TextBox3.Text
            email = TextBox10.Text
            If (is_listed_email(email, p_form.TextBox22.Text) = True) Then
                p_form.Snap(path, filename, False)
                Dim ret As Boolean = upload_server(path, filename, taskid)
                Me.TextBox3.Text = ""
                TextBox10.Text = ""
                If (ret = True) Then
                    TextBox28.Text = TextBox28.Text & Now & ":taskid(" & taskid & "),email(" & email & ")にCAPTURE結果を連携しました" & vbCrLf
                Else
                    TextBox28.Text = TextBox28.Text & Now & ":taskid(" & taskid & "),email(" & email & ")へのCAPTURE結果連携失敗" & vbCrLf
                End If
            Else
                TextBox28.Text = TextBox28.Text & Now & ":メールアドレスがマッチしないのでCAPTUREしません" & vbCrLf
            End If
        End If

        If (CheckBox3.Checked = True) Then
            CheckBox3.Checked = False
            Dim taskid As String = ""
            Dim email As String = ""
            taskid = Me.TextBox3.Text
            email = TextBox10.Text
            If (is_listed_email(email, p_form.TextBox22.Text) = True) Then
                Dim repstr As String = p_form.TextBox31.Text
                Dim errmes As String = ""
                Dim ret As Boolean = p_form.send_report(errmes, repstr, "", email)
                Me.TextBox3.Text = ""
                TextBox10.Text = ""
                If (ret = True) Then
                    TextBox28.Text = TextBox28.Text & Now & ":taskid(" & taskid & "),email(" & email & ")に定期レポートを送信しました" & vbCrLf
                Else
                    TextBox28.Text = TextBox28.Text & Now & ":taskid(" & taskid & "),email(" & email & ")への定期レポート送信失敗" & vbCrLf & errmes & vbCrLf
                End If
            Else
                TextBox28.Text = TextBox28.Text & Now & ":メールアドレスがマッチしないのでREPORTしません" & vbCrLf
            End If
        End If

        If (CheckBox4.Checked = True) Then
            CheckBox4.Checked = False
        End If
    End Sub
    Private Function is_listed_email(ByVal email As String, ByVal list As String) As Boolean
        If (list = "") Then Return True
        Dim target As String = email.Trim()
        If (target = "") Then Return False
        For Each entry As String In list.Split(","c)
            If (entry.Trim() = target) Then Return True
        Next
        Return False
    End Function
    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
        SnapImageUploadUrl = TextBox9.Text
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

    End Sub
End Class
