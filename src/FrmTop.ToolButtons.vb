' Implements a tool tab's handlers: a timing benchmark that compares ways of reading, writing,
' copying and drawing 32-bit pixel data and logs each result to TextBox47 through disp_TextBox47;
' pickers and shell launchers for files and folders held in text boxes; the loader that fills
' character_bmp or character_bmp_arr from a chosen image; and a few settings and licence controls.
' Most file and folder buttons go through shell_open, which swallows failures, and several
' handlers serve two or three buttons by testing sender. After a reload, refresh_character_bmp
' leaves the shared fields holding either a numbered image set or one single image. The licence
' path runs Button45, then set_license_key, then CheckBox40, whose CheckedChanged handler sets
' ApplicationLicenseMode and the label.
Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every timing section in turn on the UI thread and disables its own button until the
    ''' last one finishes. Each line it logs is "name:average,total", with both values in
    ''' milliseconds.
    ''' </summary>
    Private Sub Button92_Click(sender As Object, e As EventArgs) Handles Button92.Click
        Me.Button92.Enabled = False
        Dim bmp As Bitmap, bmp2 As Bitmap
        Dim i As Long, t As Long
        Dim times As Integer
        Dim msg As String = ""

        Dim sw As New Stopwatch()
        ' The test image is 1024 x 768, which is 786,432 pixels. Every pixel loop below visits
        ' each of them once per pass.
        Dim w As Integer = 1024, h As Integer = 768
        bmp = New Bitmap(w, h)
        bmp2 = New Bitmap(w, h)

        Dim rect As New Rectangle(0, 0, w, h)
        ' The repeat count comes from NumericUpDown39 and is shared by every section.
        times = CInt(Me.NumericUpDown39.Value)
        msg = String.Format("{0} x {1} ピクセルの画像を用いたテスト、{2}回繰り返し、ミリ秒単位", w, h, times)
        disp_TextBox47(msg)

        ' This section times only the cost of locking and unlocking the whole bitmap, with no
        ' pixel access in between.
        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            Dim bmpd As Imaging.BitmapData = bmp.LockBits(rect, Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppRgb)
            bmp.UnlockBits(bmpd)
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        ' The average is the total divided by the passes and rounded by CInt to even on a tie. For
        ' example, t = 25 and times = 10 give 2.5, which is logged as 2. The loop counter i is
        ' reused to hold the average, and every later For loop resets it to 0.
        i = CInt(t / times)
        msg = String.Format("LockBits～UnlockBitsの所要時間:{0},{1}", i, t)
        disp_TextBox47(msg)


        ' This lock is held for both Marshal tests and is released before the bitmap is locked
        ' again.
        Dim bmpData As Imaging.BitmapData = bmp.LockBits(rect, Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppRgb)

        'ロックしたBitmapData内のビットマップイメージの左上ピクセルを指すポインタ（アンマネージオブジェクト）を得る
        Dim pPtr As IntPtr = bmpData.Scan0

        Dim stride As Integer = bmpData.Stride
        ' This is the bytes per pixel. For Format32bppRgb at width 1024 the stride is 4096, so
        ' p_offset is 4096 / 1024 = 4.
        Dim p_offset As Integer = CInt(stride / bmpData.Width)

        Dim y As Integer, row_offset As Integer, offset As Integer
        Dim x As Integer, color As Integer
        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            For y = 0 To h - 1
                ' The byte offset is stride * y + x * 4. For example, y = 2 and x = 3 give 8192 +
                ' 12 = 8204.
                row_offset = stride * y
                For x = 0 To w - 1
                    offset = row_offset + x * p_offset
                    ' The value read is thrown away, because only the time taken counts.
                    color = Runtime.InteropServices.Marshal.ReadInt32(pPtr, offset)
                Next
            Next
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times) 'ループ一回（1024*768件のread(x,y)含む）にかかった時間
        msg = String.Format("Marshal.ReadInt32:{0},{1}", i, t)
        disp_TextBox47(msg)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            For y = 0 To h - 1
                row_offset = stride * y
                For x = 0 To w - 1
                    offset = row_offset + x * p_offset
                    ' Writing -1 sets all 32 bits of every pixel, so bmp is left filled with that
                    ' value.
                    Call Runtime.InteropServices.Marshal.WriteInt32(pPtr, offset, -1)
                Next
            Next
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times) 'ループ一回（1024*768件のPW(x,y)含む）にかかった時間
        msg = String.Format("Marshal.WriteInt32:{0},{1}", i, t)
        disp_TextBox47(msg)


        'ロックを解除する
        bmp.UnlockBits(bmpData)

        '32ビット配列を用いる方法
        Dim bmpData2 As Imaging.BitmapData = bmp.LockBits(rect, Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppRgb)
        ' The array copies below treat the locked memory as one packed block of w * h Integers.
        ' That holds only because the stride equals w * 4 here, so the rows have no padding
        ' between them.
        Dim pPtr2 As IntPtr = bmpData2.Scan0

        Dim v As Integer = w * h
        Dim tmparr(v - 1) As Integer
        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            ' Marshal.Copy counts Integers, not bytes. Here v = 786,432 elements, which is
            ' 3,145,728 bytes.
            Runtime.InteropServices.Marshal.Copy(pPtr2, tmparr, 0, v)
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("アンマネージメモリから配列へ一括コピー:{0},{1}", i, t)
        disp_TextBox47(msg)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            Runtime.InteropServices.Marshal.Copy(tmparr, 0, pPtr2, v)
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("配列からアンマネージメモリへ一括コピー:{0},{1}", i, t)
        disp_TextBox47(msg)

        ' Every later array test works only on managed memory, so the bitmap can be unlocked here.
        bmp.UnlockBits(bmpData2)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            For y = 0 To h - 1
                ' The managed array is packed, so each row starts at w * y rather than at stride *
                ' y.
                row_offset = w * y
                For x = 0 To w - 1
                    offset = row_offset + x
                    color = tmparr(offset)
                Next
            Next
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("配列の読み出し:{0},{1}", i, t)
        disp_TextBox47(msg)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            For y = 0 To h - 1
                row_offset = w * y
                For x = 0 To w - 1
                    offset = row_offset + x
                    ' In VB the literal &HFFFFFFFF is the Integer -1, the same value the
                    ' WriteInt32 loop writes.
                    tmparr(offset) = &HFFFFFFFF
                Next
            Next
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("配列に書き込み:{0},{1}", i, t)
        disp_TextBox47(msg)

        ' A second array of the same size is the target, so a per-element copy can be compared
        ' with the bulk CopyTo below.
        Dim tmparr2(v - 1) As Integer
        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            For y = 0 To h - 1
                row_offset = w * y
                For x = 0 To w - 1
                    offset = row_offset + x
                    'tmparr1をtmparr2にコピー
                    tmparr2(offset) = tmparr(offset)
                Next
            Next
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("配列の読み書き(1ピクセル単位):{0},{1}", i, t)
        disp_TextBox47(msg)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            tmparr.CopyTo(tmparr2, 0)
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("配列の一括コピー:{0},{1}", i, t)
        disp_TextBox47(msg)

        'API(RtlMoveMemory)によるコピー
        Dim dst_ptr As IntPtr, src_ptr As IntPtr
        ' Each block is v * 4 = 3,145,728 bytes. The source block is never filled, because only
        ' the copy time is measured.
        Dim v2 As Integer = v * 4
        dst_ptr = Runtime.InteropServices.Marshal.AllocHGlobal(v2)
        src_ptr = Runtime.InteropServices.Marshal.AllocHGlobal(v2)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            ' The byte count is passed wrapped in an IntPtr.
            CopyMemory(dst_ptr, src_ptr, New IntPtr(v2))
        Next
        sw.Stop()

        'アンマネージメモリ解放
        Runtime.InteropServices.Marshal.FreeHGlobal(dst_ptr)
        Runtime.InteropServices.Marshal.FreeHGlobal(src_ptr)
        ' The stopwatch was stopped before the blocks were freed, so freeing them is not part of
        ' the time.
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("APIによるアンマネージメモリの一括コピー:{0},{1}", i, t)
        disp_TextBox47(msg)

        ' From here on, bmp2 (a blank bitmap of the same size) is drawn onto bmp through g2.
        Dim g2 As Graphics = Graphics.FromImage(bmp)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            g2.DrawImage(bmp2, New Rectangle(0, 0, w, h), 0, 0, w, h, GraphicsUnit.Pixel)
        Next
        sw.Stop()

        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("Graphics.DrawImageコピー(非透過、全体):{0},{1}", i, t)
        disp_TextBox47(msg)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            ' This copies only the top row, 1024 x 1, to show the fixed cost of each DrawImage
            ' call.
            g2.DrawImage(bmp2, New Rectangle(0, 0, w, 1), 0, 0, w, 1, GraphicsUnit.Pixel)
        Next
        sw.Stop()

        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("Graphics.DrawImageコピー(非透過、1行):{0},{1}", i, t)
        disp_TextBox47(msg)

        'αブレンド
        Dim cm As System.Drawing.Imaging.ColorMatrix = New System.Drawing.Imaging.ColorMatrix()
        'α値(0～1.0)
        Dim a As Single = 1
        ' With every diagonal entry 1 and a = 1, the matrix leaves colours and alpha unchanged.
        ' The draw below therefore differs from the earlier one only by going through
        ' ImageAttributes.
        cm.Matrix00 = 1
        cm.Matrix11 = 1
        cm.Matrix22 = 1
        cm.Matrix33 = a
        cm.Matrix44 = 1
        'ImageAttributesオブジェクトの作成
        Dim ia As Imaging.ImageAttributes = New Imaging.ImageAttributes()
        '作成したColorMatrixを設定する
        ia.SetColorMatrix(cm)

        'Graphicsオブジェクトに描画する
        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            g2.DrawImage(bmp2, New Rectangle(0, 0, w, h), 0, 0, w, h, GraphicsUnit.Pixel, ia)
        Next
        sw.Stop()

        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("Graphics.DrawImageコピー(透過):{0},{1}", i, t)
        disp_TextBox47(msg)

        'int32 配列、再確保
        ia.Dispose()
        ' ia and g2 are released here because no later section draws through them.
        ia = Nothing
        g2.Dispose()
        g2 = Nothing
        Dim nn As Integer = w * h
        Dim iiarr(nn - 1) As Integer
        Dim b_count As Integer = 4
        ' The block size in bytes is 786,432 * 4 = 3,145,728.
        Dim p1 As Integer = nn * b_count
        Dim pPtr1 As IntPtr
        pPtr1 = Runtime.InteropServices.Marshal.AllocHGlobal(p1)

        '再Bitmap割り当て(配列経由)
        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            Runtime.InteropServices.Marshal.Copy(iiarr, 0, pPtr1, nn)
            ' This constructor wraps pPtr1 without copying it. Disposing bb1 leaves the block
            ' alive, so the block is freed only once, after the loop.
            Dim bb1 As New Bitmap(w, h, w * 4, Imaging.PixelFormat.Format32bppArgb, pPtr1)
            bb1.Dispose()
            bb1 = Nothing
        Next
        sw.Stop()
        'ポインタ経由のメモリを解放
        Runtime.InteropServices.Marshal.FreeHGlobal(pPtr1)


        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("int32配列からポインタ経由でBitmapを生成:{0},{1}", i, t)
        disp_TextBox47(msg)

        '再Bitmap割り当て(配列経由)
        Dim bb3 As Bitmap, bmpd3 As Imaging.BitmapData
        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            bb3 = New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
            bmpd3 = bb3.LockBits(rect, Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppRgb)
            ' pPtr1 is reused here only to hold the locked bitmap's Scan0. The block it held
            ' earlier has already been freed.
            pPtr1 = bmpd3.Scan0
            Runtime.InteropServices.Marshal.Copy(iiarr, 0, pPtr1, nn)
            bb3.UnlockBits(bmpd3)
            bb3.Dispose()
            bb3 = Nothing
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("int32配列からBitmapのScan0にマーシャルコピー:{0},{1}", i, t)
        disp_TextBox47(msg)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            ' This section creates and disposes an empty bitmap as a baseline for the two sections
            ' above.
            Dim bb4 As New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
            bb4.Dispose()
            bb4 = Nothing
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("空白のbitmapを生成:{0},{1}", i, t)
        disp_TextBox47(msg)

        sw.Reset()
        sw.Start()
        For i = 0 To times - 1
            ' New Bitmap(bmp) makes an independent copy of the pixels, and that copy is what this
            ' section times.
            Dim bb5 As New Bitmap(bmp)
            bb5.Dispose()
            bb5 = Nothing
        Next
        sw.Stop()
        t = sw.ElapsedMilliseconds
        i = CInt(t / times)
        msg = String.Format("既存のbitmapからNew Bitmap()でコピーを生成:{0},{1}", i, t)
        disp_TextBox47(msg)
        ' Both test bitmaps are released before the button is enabled again.
        bmp.Dispose()
        bmp2.Dispose()

        Me.Button92.Enabled = True
    End Sub
    ''' <summary>
    ''' Appends one line to the log box and moves the caret to its end so the box scrolls to the
    ''' newest line. Refresh repaints the box at once, so lines appear while a long handler such as
    ''' Button92 is still running.
    ''' </summary>
    Public Sub disp_TextBox47(ByVal msg As String)
        Me.TextBox47.Text &= msg & vbCrLf
        Me.TextBox47.SelectionStart = TextBox47.TextLength
        Me.TextBox47.ScrollToCaret()
        Me.TextBox47.Refresh()
    End Sub
    Private Sub Button93_Click(sender As Object, e As EventArgs) Handles Button93.Click
        Try
            ' The second argument True keeps the text on the clipboard after the program exits.
            ' Any failure, such as a busy clipboard, is only shown in a message box.
            System.Windows.Forms.Clipboard.SetDataObject(Me.TextBox47.Text, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CheckBox91_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox91.CheckedChanged
        ' The caption names the action the next click will take, so it reads "OFF" while the box
        ' is checked.
        If Me.CheckBox91.Checked Then
            Me.CheckBox91.Text = "閾値レベル表示OFF"
        Else
            Me.CheckBox91.Text = "閾値レベル表示ON"
        End If
        ' Both threshold bars are redrawn with their current values, 1 from NumericUpDown13 and 2
        ' from NumericUpDown30.
        Call draw_threshold_bar(1, 0, 1, Me.NumericUpDown13.Value)
        Call draw_threshold_bar(2, 0, 1, Me.NumericUpDown30.Value)
        ' Saving is enabled only while flag_change_panel is set.
        If flag_change_panel Then
            Call enable_save()
        End If
    End Sub

    Private Sub TrackBar15_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar15.Scroll
        ' Each of these Scroll handlers copies its track bar's value into its paired control,
        ' converted to Decimal for NumericUpDown.
        Me.NumericUpDown38.Value = CDec(Me.TrackBar15.Value)
    End Sub

    Private Sub TrackBar16_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar16.Scroll
        Me.NumericUpDown40.Value = CDec(Me.TrackBar16.Value)
    End Sub

    Private Sub TrackBar17_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar17.Scroll
        Me.NumericUpDown46.Value = CDec(Me.TrackBar17.Value)
    End Sub

    Private Sub TrackBar2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar2.Scroll
        Me.Label100.Text = CStr(Me.TrackBar2.Value)
    End Sub

    Private Sub TrackBar5_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar5.Scroll
        Me.NumericUpDown31.Value = CDec(Me.TrackBar5.Value)
    End Sub

    Private Sub TrackBar6_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar6.Scroll
        Me.NumericUpDown28.Value = CDec(Me.TrackBar6.Value)
    End Sub

    Private Sub TrackBar8_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar8.Scroll
        Me.NumericUpDown34.Value = CDec(Me.TrackBar8.Value)
    End Sub

    Private Sub Button94_Click(sender As Object, e As EventArgs) Handles Button94.Click
        Dim fn As String = IO.Path.GetDirectoryName(Me.TextBox48.Text)
        ' Opens the folder that contains the file named in TextBox48, if that folder exists.
        If IO.Directory.Exists(fn) Then shell_open(fn)
    End Sub

    Private Sub Button95_Click(sender As Object, e As EventArgs) Handles Button95.Click
        Dim fn As String = Me.TextBox48.Text
        If IO.File.Exists(fn) Then shell_open(fn)
    End Sub

    Private Sub Button89_Click(sender As Object, e As EventArgs) Handles Button89.Click
        Dim dlg As New OpenFileDialog()
        ' The dialog starts in the folder of the current file whenever TextBox48 is not empty.
        If Me.TextBox48.Text <> "" Then dlg.InitialDirectory = IO.Path.GetDirectoryName(Me.TextBox48.Text)
        dlg.Filter = "すべてのファイル(*.*)|*.*|" & _
        "PNG(*.png)|*.png|" & _
        "JPEG(*.jpg)|*.jpg"
        ' FilterIndex is 1-based, so 2 preselects the PNG filter.
        dlg.FilterIndex = 2
        'ダイアログを表示する
        If dlg.ShowDialog() = DialogResult.OK Then
            Try
                Me.TextBox48.Text = dlg.FileName
            Catch ex As Exception
                MessageBox.Show("ファイル選択に失敗しました" & ControlChars.CrLf & _
                "理由：" & ex.Message, ApplicationName)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens a file or folder through the shell; a failure is ignored.
    ''' </summary>
    Public Sub shell_open(ByVal fn As String)
        ' Process.Start on a path opens it the way the shell does, so a folder opens in Explorer
        ' and a file in its associated program.
        Try
            System.Diagnostics.Process.Start(fn)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Chooses a file: Button65 the capture overlay image (TextBox41), Button46 the net image
    ''' (TextBox29), Button64 the SnapViewer program (TextBox40).
    ''' </summary>
    Private Sub Button65_Click(sender As Object, e As EventArgs) Handles Button65.Click, Button46.Click, Button64.Click
        Dim dlg As New OpenFileDialog()
        ' TextBox41 is the default target. The Select below changes it only for Button46 and
        ' Button64.
        Dim box As TextBox = Me.TextBox41
        dlg.Filter = "すべてのファイル(*.*)|*.*|" & _
        "PNG(*.png)|*.png|" & _
        "JPEG(*.jpg)|*.jpg"
        dlg.FilterIndex = 2
        Select Case CType(sender, Button).Name
            Case "Button46"
                box = Me.TextBox29
            Case "Button64"
                box = Me.TextBox40
                dlg.Filter = "プログラム(*.exe)|*.exe|すべてのファイル(*.*)|*.*"
                ' For Button64, FilterIndex 1 preselects the .exe filter.
                dlg.FilterIndex = 1
        End Select
        ' The start folder is taken from the box only when the file it names exists. Otherwise the
        ' dialog uses its own default.
        If IO.File.Exists(box.Text) Then dlg.InitialDirectory = IO.Path.GetDirectoryName(box.Text)
        If dlg.ShowDialog() = DialogResult.OK Then
            box.Text = dlg.FileName
        End If
    End Sub

    ''' <summary>
    ''' 表示: Button68 opens the file in TextBox41, Button69 the one in TextBox29.
    ''' </summary>
    Private Sub Button68_Click(sender As Object, e As EventArgs) Handles Button68.Click, Button69.Click
        Dim fn As String = Me.TextBox41.Text
        If sender Is Me.Button69 Then fn = Me.TextBox29.Text
        If IO.File.Exists(fn) Then shell_open(fn)
    End Sub

    ''' <summary>
    ''' 開く: Button75 opens the folder of TextBox41's file, Button76 that of TextBox29's.
    ''' </summary>
    Private Sub Button75_Click(sender As Object, e As EventArgs) Handles Button75.Click, Button76.Click
        Dim fn As String = Me.TextBox41.Text
        If sender Is Me.Button76 Then fn = Me.TextBox29.Text
        If IO.File.Exists(fn) Then shell_open(IO.Path.GetDirectoryName(fn))
    End Sub

    ''' <summary>
    ''' 開く: Button2 and Button58 open the picture folder (TextBox1), Button53 the detection folder
    ''' (TextBox38).
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click, Button53.Click, Button58.Click
        Dim folder As String = Me.TextBox1.Text
        If sender Is Me.Button53 Then folder = Me.TextBox38.Text
        If IO.Directory.Exists(folder) Then shell_open(folder)
    End Sub

    ''' <summary>
    ''' 選択: Button3 chooses the picture folder (TextBox1), Button54 the detection folder (TextBox38).
    ''' Cancel leaves the text unchanged.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click, Button54.Click
        Dim box As TextBox = Me.TextBox1
        If sender Is Me.Button54 Then box = Me.TextBox38
        Dim dlg As New FolderBrowserDialog
        ' The dialog opens at the path currently in the box.
        dlg.SelectedPath = box.Text
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            box.Text = dlg.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Starts the viewer TextBox40 names on the picture folder (Button60) or the detection folder
    ''' (Button61); TextBox40's TextChanged enables both only while that file exists.
    ''' </summary>
    Private Sub Button60_Click(sender As Object, e As EventArgs) Handles Button60.Click, Button61.Click
        Dim folder As String = Me.TextBox1.Text
        If sender Is Me.Button61 Then folder = Me.TextBox38.Text
        Try
            ' The folder is wrapped in double quotes so that a path containing spaces reaches the
            ' viewer as one argument.
            System.Diagnostics.Process.Start(ApplicationSnapViewer, """" & folder & """")
        Catch ex As Exception
            MessageBox.Show(ex.Message, ApplicationName)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the character images only when the file in TextBox48 exists. If it does not, the
    ''' images already loaded stay in place.
    ''' </summary>
    Sub refresh_character_bmp()
        Dim fn As String = Me.TextBox48.Text
        If IO.File.Exists(fn) Then
            ' Both the single image and the numbered set are released first, so after the reload
            ' only the form that was loaded is set.
            If Not character_bmp Is Nothing Then
                'キャラ素材解放
                character_bmp.Dispose()
                character_bmp = Nothing
            End If
            If Not character_bmp_arr Is Nothing Then
                Dim i As Integer
                For i = 0 To character_bmp_arr.GetUpperBound(0)
                    character_bmp_arr(i).Dispose()
                    character_bmp_arr(i) = Nothing
                Next
                character_bmp_arr = Nothing
            End If

            '補充
            Dim i2 As Integer
            ' The index into the numbered set restarts at 0 because the set is being rebuilt.
            character_bmp_idx = 0
            Dim j As Integer = 0
            '拡張子外したファイル名部分を取得
            Dim file_onlyname_out_ext As String = _
                System.IO.Path.GetFileNameWithoutExtension(fn)
            Dim ext As String = IO.Path.GetExtension(fn)
            Dim targetDir As String = IO.Path.GetDirectoryName(fn)

            ' The first pass only counts numbered siblings, from 0 to character_bmp_max inclusive.
            ' For example, C:\a\chara.png is looked up as C:\a\chara_0.png, C:\a\chara_1.png and
            ' so on. Gaps in the numbering are allowed.
            If Me.CheckBox126.Checked Then
                For i2 = 0 To character_bmp_max
                    If IO.File.Exists(targetDir & "\" & file_onlyname_out_ext & "_" & i2 & ext) Then
                        j += 1
                    End If
                Next
            End If
            ' When no numbered files were found, or CheckBox126 is off, the chosen file itself is
            ' loaded as the single image instead.
            If j > 0 Then
                ReDim character_bmp_arr(j - 1)
                j = 0
                Dim bmp2 As Bitmap, bmp3 As Bitmap
                For i2 = 0 To character_bmp_max
                    Dim fn2 As String = targetDir & "\" & file_onlyname_out_ext & "_" & i2 & ext
                    If IO.File.Exists(fn2) Then
                        bmp2 = draw_picture(fn2)
                        If Not bmp2 Is Nothing Then
                            ' An image wider or taller than 120 pixels is replaced by the result
                            ' of get_thumbnail_image with 120, and the original is disposed.
                            If bmp2.Width > 120 Or bmp2.Height > 120 Then
                                bmp3 = get_thumbnail_image(bmp2, 120, True)
                                bmp2.Dispose()
                                bmp2 = Nothing
                                bmp2 = bmp3
                            End If
                            character_bmp_arr(j) = bmp2
                            j += 1
                            ' The loop stops once the array is full, so a numbered file added
                            ' between the two passes cannot overrun it.
                            If j = character_bmp_arr.Length Then Exit For
                        End If
                    End If
                Next
                ' This trims the array to the images actually loaded when draw_picture returned
                ' Nothing for some files. If none loaded, j is 0 and the array becomes empty.
                ReDim Preserve character_bmp_arr(j - 1)
            Else
                Dim bmp4 As Bitmap, bmp5 As Bitmap
                bmp4 = draw_picture(fn)
                If Not bmp4 Is Nothing Then
                    If bmp4.Width > 120 Or bmp4.Height > 120 Then
                        bmp5 = get_thumbnail_image(bmp4, 120, True)
                        bmp4.Dispose()
                        bmp4 = Nothing
                        bmp4 = bmp5
                    End If
                    character_bmp = bmp4
                End If
            End If
        End If
    End Sub

    Private Sub CheckBox76_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox76.CheckedChanged
        ' Images are reloaded only when the box is turned on. Turning it off leaves them in
        ' memory.
        If Me.CheckBox76.Checked Then
            Call refresh_character_bmp()
        End If
    End Sub

    Private Sub Button96_Click(sender As Object, e As EventArgs) Handles Button96.Click
        Me.TextBox47.Clear()
    End Sub

  
    Private Sub Button97_Click(sender As Object, e As EventArgs) Handles Button97.Click
        Dim iArrayAddr As IntPtr
        Dim p_offset As Integer = 4
        Dim w As Integer, h As Integer
        w = 1024
        h = 768

        Dim array_count As Integer
        array_count = w * h
        ' The array holds 786,432 pixels, and the block that receives it is 786,432 * 4 =
        ' 3,145,728 bytes.
        Dim iarr(array_count - 1) As Integer

        Dim x As Integer, y As Integer, tmp As Integer
        For y = 0 To h - 1
            For x = 0 To w - 1
                tmp = y * w + x
                ' In ARGB, &HFFFF0000 is opaque red, which matches filename_red.
                iarr(tmp) = &HFFFF0000
            Next
        Next
        iArrayAddr = Runtime.InteropServices.Marshal.AllocHGlobal(array_count * p_offset)
        Runtime.InteropServices.Marshal.Copy(iarr, 0, iArrayAddr, array_count)

        ' The bitmap uses iArrayAddr directly as its pixel memory, with a stride of 1024 * 4 =
        ' 4096 bytes and no copy.
        Dim bmp As New Bitmap(w, h, w * p_offset, Imaging.PixelFormat.Format32bppArgb, iArrayAddr)
        Dim filename_red As String = "C:\tmp\snap\オプティカルフロー実験用\street\result1.png"
        Dim filename_blck As String = "C:\tmp\snap\オプティカルフロー実験用\street\result2.png"
        bmp.Save(filename_red)

        bmp.Save(filename_blck)

        ' Rotate180FlipX is the same as a vertical flip, so applying it twice gives back the
        ' original orientation.
        bmp.RotateFlip(RotateFlipType.Rotate180FlipX)
        bmp.RotateFlip(RotateFlipType.Rotate180FlipX)

        bmp.Save(filename_blck)

        ' bmp2 copies the pixels into its own memory, so the changes made to the block below do
        ' not reach it.
        Dim bmp2 As New Bitmap(bmp)

        bmp2.Save(filename_blck)


        For y = 0 To h - 1
            For x = 0 To w - 1
                tmp = y * w + x
                ' This fills the array with opaque black. Copying it back into the block changes
                ' bmp's pixels, so the next save of filename_red writes black.
                iarr(tmp) = &HFF000000
            Next
        Next
        Runtime.InteropServices.Marshal.Copy(iarr, 0, iArrayAddr, array_count)

        bmp.Save(filename_red)

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.Black)
        ' Reading the block back after Clear shows what GDI+ wrote into the shared memory, and the
        ' first and last pixels are printed.
        Runtime.InteropServices.Marshal.Copy(iArrayAddr, iarr, 0, array_count)
        Console.WriteLine("{0},{1}", iarr(0), iarr(array_count - 1))
        ' bmp draws on the block, so it is freed once, after the bitmaps are gone.
        g.Dispose()
        bmp2.Dispose()
        bmp.Dispose()
        Runtime.InteropServices.Marshal.FreeHGlobal(iArrayAddr)
    End Sub


    ''' <summary>
    ''' Serves both check boxes. The caption shows the current display mode, percent when checked
    ''' and change count otherwise.
    ''' </summary>
    Private Sub CheckBox107_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox107.CheckedChanged, CheckBox108.CheckedChanged
        Dim cb As CheckBox = DirectCast(sender, CheckBox)
        If cb.Checked Then
            cb.Text = "%表示"
        Else
            cb.Text = "変化数"
        End If
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        ' 背景をリフレッシュ: the shared base frame is taken again from the next frame.
        If Not base_capture_bmp Is Nothing Then
            base_capture_bmp.Dispose()
            base_capture_bmp = Nothing
        End If
        ' The array is cleared together with the bitmap, so neither one survives from the old
        ' background.
        base_capture_arr = Nothing
    End Sub

    Private Sub TrackBar9_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar9.Scroll
        Me.NumericUpDown36.Value = CDec(Me.TrackBar9.Value)
    End Sub

    Private Sub Button84_Click(sender As Object, e As EventArgs) Handles Button84.Click
        Me.CheckBox20.Checked = True
        Me.NumericUpDown12.Value = 100
        Me.NumericUpDown7.Value = 20
        ' New Decimal(2, 0, 0, False, 2) is 2 with scale 2, which is 0.02.
        Me.NumericUpDown13.Value = New Decimal(2, 0, 0, False, 2)
        Me.NumericUpDown30.Value = New Decimal(2, 0, 0, False, 2)
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Dim w As Integer = 10, h As Integer = 10
        Dim image_cnt As Integer = w * h
        Dim d_cnt As Integer = 4
        Dim c_total As Integer = image_cnt * d_cnt
        ' The block is 10 * 10 * 4 = 400 bytes and is not filled before median_arr reads it. It is
        ' freed before the result is shown.
        Dim ptr As System.IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(c_total)
        Dim value As Integer = median_arr(ptr, w, h)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ptr)
        MessageBox.Show(value)

        value = add(w, h)
        MessageBox.Show(value)
    End Sub

    Private Sub Button47_Click(sender As System.Object, e As System.EventArgs) Handles Button47.Click
        ' Opens the current log file under ApplicationPath, if that file exists.
        Dim fn As String = IO.Path.Combine(ApplicationPath, ApplicationLogCurrent)
        If IO.File.Exists(fn) Then shell_open(fn)
    End Sub

    Private Sub Button78_Click(sender As Object, e As EventArgs) Handles Button78.Click
        Dim fn As String = ApplicationPath
        If IO.Directory.Exists(fn) Then shell_open(fn)
    End Sub

    Private Sub GroupBox10_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBox40_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox40.CheckedChanged
        ' This handler also runs when set_license_key checks the box, so an accepted key updates
        ' ApplicationLicenseMode and the label through this path.
        ApplicationLicenseMode = Me.CheckBox40.Checked
        If Me.CheckBox40.Checked Then
            Me.Label143.Text = "製品版"
        Else
            Me.Label143.Text = "評価版"
        End If
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        ' The input box starts with the key currently stored.
        Dim key As String = InputBox("ライセンスキーを入力してください", ApplicationName, ApplicationLicenseKey)
        ' Cancel gives an empty string and leaves the licence as it was.
        If key = "" Then Exit Sub
        If set_license_key(key) Then
            MessageBox.Show("ライセンスキーを登録しました", ApplicationName)
        Else
            MessageBox.Show("ライセンスキーが正しくありません", ApplicationName)
        End If
    End Sub

    ''' <summary>
    ''' Takes the key only when check_key accepts it (a key it cannot read counts as wrong); a
    ''' refused key leaves the licence state as it was.
    ''' </summary>
    Function set_license_key(ByVal key As String) As Boolean
        Dim flag As Boolean = False
        Try
            flag = check_key(key)
        Catch ex As Exception
        End Try
        If flag Then
            ApplicationLicenseKey = key
            ' Checking the box raises CheckedChanged only if it was unchecked, and that handler
            ' then switches the mode to the product edition.
            Me.CheckBox40.Checked = True
        End If
        Return flag
    End Function
End Class
