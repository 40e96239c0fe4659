''' <summary>
''' Scans a folder tree for files whose last write time is at least a given number of days old, then
''' deletes them on a worker thread while the form shows progress. Ticking CheckBox1 copies the
''' inputs into the public global_ fields and starts confirm_delete_file as a scan; Button2 starts
''' it again with global_check cleared, so the same walk deletes. The worker reaches the UI only
''' through Invoke on the three marshaler delegates. Clearing global_search_flag (Button1) makes the
''' recursive walk return early with its partial count. With global_auto_delete set, the form goes
''' from scan to delete to close on its own and logs its last message to the owning form.
''' </summary>
Public Class FrmDeleteFiles
    ''' <summary>
    ''' Owner form that receives the final message as a log line through write_log.
    ''' </summary>
    Private _p_form As FrmTop = Nothing
    Public Property p_form() As FrmTop
        Get
            Return _p_form
        End Get
        Set(ByVal value As FrmTop)
            _p_form = value
        End Set
    End Property

    ''' <summary>
    ''' Each delegate is bound to one UI method, so the worker thread can run that method on the
    ''' form's thread through Invoke.
    ''' </summary>
    Delegate Sub SetMsgDelegate(ByVal msg As String)
    Dim SetMsgMarshaler As New SetMsgDelegate(AddressOf set_msg)
    Delegate Sub SetButtonDelegate(ByVal sum As Integer)
    Dim SetButtonMarshaler As New SetButtonDelegate(AddressOf set_button)
    Delegate Sub ReSetButtonDelegate()
    Dim ReSetButtonMarshaler As New ReSetButtonDelegate(AddressOf reset_button)

    Private Sub FrmDeleteFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Enabled = False
        Button3.Visible = False
    End Sub

    ''' <summary>
    ''' Stops a running worker so it does not go on walking folders or calling Invoke after the form
    ''' closes.
    ''' </summary>
    Private Sub FrmDeleteFiles_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not (thr_delete Is Nothing) Then
            If thr_delete.IsAlive Then
                thr_delete.Abort()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared between the UI thread and the worker; the worker copies the inputs at its start, but
    ''' global_search_flag, global_check and global_found_sum are also read during the walk.
    ''' </summary>
    Public global_path As String
    Public global_name As String
    Public global_before As Integer
    Public global_latest As Date
    ''' <summary>
    ''' True means scan only (count, no delete); Button2 clears it for the deleting pass.
    ''' </summary>
    Public global_check As Boolean = True
    Public global_search_flag As Boolean = False
    ''' <summary>
    ''' Match count from the last completed scan, used as the denominator in delete progress.
    ''' </summary>
    Public global_found_sum As Integer = 0
    Public global_auto_delete As Boolean = False

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            global_path = TextBox1.Text
            global_name = TextBox2.Text
            global_before = CInt(NumericUpDown1.Value)
            ' A value of 7 puts latest exactly seven days before now, so a file written eight days
            ' ago matches and one written six days ago does not.
            global_latest = Now.Subtract(TimeSpan.FromDays(global_before))
            global_check = True
            ' Any earlier worker is aborted so a new scan does not run alongside it on the same
            ' fields.
            If Not thr_delete Is Nothing Then
                If thr_delete.IsAlive Then
                    Try
                        thr_delete.Abort()
                    Catch ex As Exception

                    End Try
                End If
            End If
            thr_delete = New Threading.Thread(AddressOf confirm_delete_file)
            Button1.Enabled = True
            ' global_name only labels the thread; the walk itself is given the pattern *.*.
            thr_delete.Name = "confirm_delete_file_" & global_name
            thr_delete.Start()
        End If
    End Sub

    Sub set_msg(ByVal msg As String)
        Label1.Text = msg
    End Sub

    ''' <summary>
    ''' Runs after a scan that was not stopped. With matches it offers Button2, and in auto mode it
    ''' logs and ticks CheckBox2, whose handler starts the delete pass. With no matches, auto mode
    ''' goes to reset_button, which closes the form.
    ''' </summary>
    Sub set_button(ByVal sum As Integer)
        Button3.Visible = True
        Button3.Enabled = True
        If sum > 0 Then
            Button1.Visible = False
            Button2.Visible = True
            Button2.Enabled = True
            If global_auto_delete Then
                _p_form.write_log(Me.Text & "," & Label1.Text)
                CheckBox2.Checked = True
            End If
        Else
            Button1.Visible = False
            Button2.Visible = False
            If global_auto_delete Then
                Call reset_button()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends a pass; unchecking CheckBox1 starts nothing, because its handler acts only when
    ''' checked.
    ''' </summary>
    Sub reset_button()
        CheckBox1.Checked = False
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = True
        Button3.Enabled = True
        If global_auto_delete Then
            _p_form.write_log(Me.Text & "," & Label1.Text)
            Me.Close()
        End If
    End Sub

    '指定したＩＤのファイル削除
    Sub confirm_delete_file()
        ' Copied once, so edits on the form during the walk do not change this pass.
        Dim path As String = global_path
        Dim before As Integer = global_before
        Dim check As Boolean = global_check
        Dim latest As Date = global_latest

        Dim sum As Integer = 0

        ' If the folder is missing, the worker says so and ends the pass as a stop does.
        If Not System.IO.Directory.Exists(path) Then
            Console.WriteLine("ディレクトリがありません")
            Invoke(SetMsgMarshaler, New Object() {"ディレクトリがありません"})
            Invoke(ReSetButtonMarshaler)
            Exit Sub
        End If

        '表示相当
        global_search_flag = True
        ' The top folder is passed with parent True, so it is never removed even when left empty.
        sum = delete_file_from_path(path, "*.*", latest, True, check)
        Dim msg As String = ""
        Dim set_flag As Boolean = False
        ' A stopped scan reports its partial count and resets; only a completed scan saves
        ' global_found_sum and enables deleting.
        If check Then
            If Not global_search_flag Then
                msg = "中断しました" & vbCrLf & "(" & sum & "件の削除ファイルが見つかりました)"
            Else
                msg = sum & "件の削除ファイルが見つかりました"
                global_found_sum = sum
                set_flag = True
            End If

            Dim invoke_param_msg() As Object = {msg}
            Dim invoke_param_sum() As Object = {sum}
            Invoke(SetMsgMarshaler, invoke_param_msg)
            If set_flag Then
                Invoke(SetButtonMarshaler, invoke_param_sum)
            Else
                Invoke(ReSetButtonMarshaler)
            End If

        Else
            ' The message pairs files deleted with the last scan's count, e.g. 12/40 if stopped
            ' after twelve deletions.
            If Not global_search_flag Then
                msg = "中断" & vbCrLf & "(" & sum & "/" & global_found_sum & " 件のファイルを削除しました)"
            Else
                msg = sum & "/" & global_found_sum & " 件のファイルを削除しました"
            End If

            Dim invoke_param() As Object = {msg}
            Invoke(SetMsgMarshaler, invoke_param)
            Invoke(ReSetButtonMarshaler)
        End If

    End Sub

    ''' <summary>
    ''' Returns how many files in this folder and its subfolders were last written at or before
    ''' latest (and, unless check, deleted). offset is the count reached before this folder, so
    ''' progress runs on across the tree: if the top folder had 3 matches, its first subfolder gets
    ''' offset 3 and shows its first match as the 4th; if it returns 2, the next subfolder gets
    ''' offset 5.
    ''' </summary>
    Public Function delete_file_from_path(ByVal path As String, ByVal pattern As String, ByVal latest As Date, _
                              Optional ByVal parent As Boolean = False, _
                              Optional ByVal check As Boolean = False, _
                              Optional ByVal offset As Integer = 0) As Integer
        Dim sum As Integer = 0
        Dim files() As String
        Try
            files = System.IO.Directory.GetFiles(path, pattern)
        Catch ex As Exception
            ' A folder that cannot be read is passed over.
            Return 0
        End Try

        For Each filename As String In files
            ' Checked before each file and each subfolder, so a stop returns the partial count at
            ' once.
            If Not global_search_flag Then
                Return sum
            End If
            Dim timestamp As DateTime = System.IO.File.GetLastWriteTime(filename)
            Dim del As String = "－"
            If timestamp <= latest Then
                sum += 1
                del = "○"
                Try
                    ' In check mode nothing is deleted, but matches are counted the same way. A
                    ' file whose delete throws is not counted.
                    If Not check Then
                        System.IO.File.Delete(filename)
                    End If
                Catch ex As Exception
                    sum -= 1
                End Try
                Try
                    Dim s As String = ""
                    ' The wording follows the shared global_check, not the check argument.
                    If global_check Then
                        s = "検索中:" & sum + offset & "個目のファイル"
                    Else
                        s = "削除中:" & sum + offset & "/" & global_found_sum
                    End If
                    Dim invoke_param() As Object = {s}
                    Me.Invoke(SetMsgMarshaler, invoke_param)
                Catch ex As Exception

                End Try

            End If
            Console.WriteLine(del & "," & (sum + offset) & ":" & timestamp & "," & filename)
        Next
        ' Counted after this folder's files are handled; subfolders count as entries too.
        Dim count As Integer = System.IO.Directory.GetFileSystemEntries(path).Length
        System.Console.WriteLine(path & " has " & count & " (files)")
        If count = 0 Then
            ' Only an empty subfolder is removed, and only when deleting.
            If Not parent Then
                Try
                    If Not check Then
                        System.IO.Directory.Delete(path)
                    End If
                Catch ex As Exception

                End Try
            End If
        Else
            For Each p As String In System.IO.Directory.GetDirectories(path)
                If Not global_search_flag Then
                    Return sum
                End If
                ' Each subfolder starts from the running total, and its matches are added to this
                ' folder's count.
                sum += delete_file_from_path(p, pattern, latest, False, check, sum + offset)
            Next
        End If
        Return sum
    End Function

    ''' <summary>
    ''' Only one worker is kept; starting a new pass aborts the old one.
    ''' </summary>
    Dim thr_delete As Threading.Thread = Nothing

    ''' <summary>
    ''' Clearing global_search_flag makes the walk return early, and confirm_delete_file then
    ''' reports the pass as stopped.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If global_search_flag Then
            global_search_flag = False
            CheckBox1.Checked = False
        End If
        Button1.Enabled = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The worker reads this at its start, so it must be set before the thread starts.
        global_check = False
        If Not thr_delete Is Nothing Then
            If thr_delete.IsAlive Then
                thr_delete.Abort()
            End If
        End If
        thr_delete = New Threading.Thread(AddressOf confirm_delete_file)
        Button1.Enabled = True
        thr_delete.Name = "confirm_delete_file"
        thr_delete.Start()
        Button2.Visible = False
        Button1.Visible = True
        Button1.Enabled = True
        Button3.Visible = False
    End Sub

    ''' <summary>
    ''' Aborts any running pass, logs the last message to the owner form and closes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not thr_delete Is Nothing Then
            If thr_delete.IsAlive Then
                thr_delete.Abort()
            End If
        End If
        If Not _p_form Is Nothing Then
            _p_form.write_log(Me.Text & "," & Label1.Text)
        End If
        Me.Close()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Lets set_button start deleting in auto mode; Button2 is enabled there after a scan with
        ' matches.
        If CheckBox2.Checked And Button2.Enabled Then
            Call Button2_Click(sender, e)
        End If
    End Sub
End Class
