''' <summary>
''' Snapshot, base capture and interval, image processing.
''' </summary>
Public Class CaptureTests

    ''' <summary>
    ''' Builds a 16x12 bitmap filled with one colour. Tests use it where only a single pixel or a
    ''' uniform area is checked.
    ''' </summary>
    Private Shared Function Plain(ByVal c As Color) As Bitmap
        Dim bmp As New Bitmap(16, 12)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(c)
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub Two_value_thresholds_and_edges_on_gray()
        Dim f As FrmTop = StartProgram()
        Dim src As Bitmap = Plain(Color.FromArgb(255, 100, 100, 100))
        f.CheckBox112.Checked = True
        ' The source grey is 100 in every channel. With the threshold at 100 the pixel becomes
        ' black, and at 99 it becomes white, so only values strictly above the threshold turn
        ' white.
        f.NumericUpDown46.Value = 100
        Assert.Equal(Color.Black.ToArgb, f.get_processing_image(src).GetPixel(3, 3).ToArgb)
        f.NumericUpDown46.Value = 99
        Assert.Equal(Color.White.ToArgb, f.get_processing_image(src).GetPixel(3, 3).ToArgb)
        ' 輪郭抽出 grays the picture first: red beside green, equal in blue, gives an edge.
        Dim rg As Bitmap = Plain(Color.Red)
        ' The left half (x 0 to 7) stays red and the right half (x 8 to 15) becomes lime, so the
        ' boundary falls between columns 7 and 8.
        Using g As Graphics = Graphics.FromImage(rg)
            g.FillRectangle(Brushes.Lime, 8, 0, 8, 12)
        End Using
        ' Two-value thresholding is switched off first, so that only CheckBox119's processing
        ' shapes the result.
        f.CheckBox112.Checked = False
        f.CheckBox119.Checked = True
        Dim edge As Bitmap = f.get_processing_image(rg)
        ' Either column next to the boundary may carry the edge, so the sum of their blue values
        ' only has to be non-zero.
        Assert.True(edge.GetPixel(7, 6).B + edge.GetPixel(8, 6).B > 0)
        f.Close()
    End Sub

    <Fact>
    Public Sub Mosaic_palette_colour_nearest_above_or_below()
        ' 150 is 140 away from 10, 50 away from 200 and 100 away from 250, so index 1 (the 200) is
        ' nearest even though a farther entry lies above it.
        Assert.Equal(1, get_nearest_color(New Byte() {10, 200, 250}, 150))
    End Sub

    <Fact>
    Public Sub Compose_image_writes_an_overlaid_copy_beside_the_file()
        Dim f As FrmTop = StartProgram()
        Dim pic As String = Path.Combine(NewFolder(), "a.png")
        Plain(Color.Blue).Save(pic, Imaging.ImageFormat.Png)
        Dim temp As String = ""
        ' At opacity 1.0 the red overlay fully covers the blue picture. The result is written as
        ' compose_ plus the source name in the source's folder, and its path comes back through
        ' temp.
        f.compose_image(temp, pic, Plain(Color.Red), 1.0F)
        Assert.Equal(Path.Combine(Path.GetDirectoryName(pic), "compose_a.png"), temp)
        Using b As New Bitmap(temp)
            Assert.Equal(Color.Red.ToArgb, b.GetPixel(5, 5).ToArgb)
        End Using
        ' Without an overlay, temp is reset to an empty string, so a caller can tell that no copy
        ' was made.
        f.compose_image(temp, pic, Nothing, 1.0F)
        Assert.Equal("", temp)
        f.Close()
    End Sub

    <Fact>
    Public Sub Snap_without_the_camera_writes_nothing()
        Dim f As FrmTop = StartProgram()
        ' The camera is off, so Snap must leave both out-arguments empty, write nothing into the
        ' save folder and post its message to TextBox19.
        f.CheckBox128.Checked = True
        f.TextBox1.Text = NewFolder()
        Dim folder As String = "x"
        Dim file As String = "x"
        f.Snap(folder, file, False)
        Assert.Equal("", folder & file)
        Assert.Empty(Directory.GetFileSystemEntries(f.TextBox1.Text))
        Assert.Contains("カメラがOFFのため撮影できません", f.TextBox19.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Buffer_size_resizes_the_capture_ring_while_the_camera_is_off()
        Dim f As FrmTop = StartProgram()
        ' While the camera is off, changing NumericUpDown35 resizes capture_struct straight away,
        ' so its length matches the value.
        f.NumericUpDown35.Value = 7
        Assert.Equal(7, f.capture_struct.Length)
        f.Close()
    End Sub

    ' ---- with the stand-in camera on, from the program's start ----

    Private Shared ReadOnly FrameColor As Color = Color.FromArgb(255, 60, 90, 120)

    ' Starts the program and turns the camera on; its frames are one picture, top half top and
    ' bottom half bottom.
    Private Shared Function StartCamera(ByVal top As Color, ByVal bottom As Color) As FrmTop
        ' Builds a 320x240 frame whose rows 0 to 119 are top and rows 120 to 239 are bottom. The
        ' folder path is published through WEBCAMERASNAP_FRAMES before the program starts.
        Dim frames As String = NewFolder()
        Using bmp As New Bitmap(320, 240)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(bottom)
                g.FillRectangle(New SolidBrush(top), 0, 0, 320, 120)
            End Using
            bmp.Save(Path.Combine(frames, "0.png"), Imaging.ImageFormat.Png)
        End Using
        Environment.SetEnvironmentVariable("WEBCAMERASNAP_FRAMES", frames)
        Dim f As FrmTop = StartProgram()
        f.TextBox5.Text = "Stub Camera"
        f.TextBox7.Text = "320x240"
        f.CheckBox10.Checked = True
        f.TextBox1.Text = NewFolder()
        f.ComboBox1.SelectedItem = "PNG"
        Return f
    End Function

    ''' <summary>
    ''' Sleeping alone would starve the form's timers, because they fire through the message loop.
    ''' DoEvents every 10 ms lets them run while the time passes.
    ''' </summary>
    Private Shared Sub Pump(ByVal ms As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' The environment variable is cleared after closing, so later tests in the same process do not
    ''' pick up these frames.
    ''' </summary>
    Private Shared Sub Finish(ByVal f As FrmTop)
        f.Close()
        Environment.SetEnvironmentVariable("WEBCAMERASNAP_FRAMES", Nothing)
    End Sub

    <Fact>
    Public Sub Snapshot_writes_a_stamped_turned_overlaid_picture_in_dated_folders()
        Dim other As Color = Color.FromArgb(255, 200, 180, 40)
        Dim f As FrmTop = StartCamera(FrameColor, other)
        Dim root As String = f.TextBox1.Text
        Dim overlay As String = Path.Combine(NewFolder(), "o.png")
        Using o As New Bitmap(32, 24)
            Using g As Graphics = Graphics.FromImage(o)
                ' The 32x24 overlay holds a 4x4 red square at (14,10). Stretched to 240x320, it
                ' covers about x 105 to 135 and y 133 to 187, which contains the centre (120,160)
                ' checked below.
                g.FillRectangle(Brushes.Red, 14, 10, 4, 4)
            End Using
            o.Save(overlay, Imaging.ImageFormat.Png)
        End Using
        f.TextBox41.Text = overlay
        f.CheckBox75.Checked = True
        f.NumericUpDown31.Value = 100
        f.TextBox4.Text = "snap"
        f.CheckBox1.Checked = True
        f.CheckBox2.Checked = True
        f.RadioButton17.Checked = True
        f.CheckBox23.Checked = True
        f.CheckBox4.Checked = True
        f.RadioButton5.Checked = True
        f.CheckBox5.Checked = False
        f.CheckBox6.Checked = False
        f.NumericUpDown2.Value = 0
        f.Button12.PerformClick()

        ' The saved path must start with the root plus a separator. The separators are normalised
        ' so the pattern can use forward slashes.
        Dim rel As String = f.TextBox30.Text.Substring(root.Length + 1).Replace("\", "/")
        ' The pattern requires an eight-digit folder, then two two-digit folders, then the
        ' TextBox4 prefix followed by seventeen digits.
        Assert.Matches("^\d{8}/\d{2}/\d{2}/snap\d{17}\.png$", rel)
        Using b As New Bitmap(f.TextBox30.Text)
            ' 90° turns the top half to the right, the mirror brings it back to the left.
            Assert.Equal(New Size(240, 320), b.Size)
            Assert.Equal(FrameColor.ToArgb, b.GetPixel(40, 250).ToArgb)
            Assert.Equal(other.ToArgb, b.GetPixel(200, 250).ToArgb)
            Assert.Equal(Color.Red.ToArgb, b.GetPixel(120, 160).ToArgb)
            ' The top-left 101x21 block is plain FrameColor after the turn and mirror. More than
            ' 20 differing pixels there shows that a stamp was drawn.
            Dim stamped As Integer = 0
            For x As Integer = 0 To 100
                For y As Integer = 0 To 20
                    If b.GetPixel(x, y).ToArgb <> FrameColor.ToArgb Then stamped += 1
                Next
            Next
            Assert.True(stamped > 20)
        End Using
        ' A snapshot taken with Button12 opens exactly one preview. It is closed here so that the
        ' check for no preview further down starts from zero.
        Dim preview As FrmPreview = Application.OpenForms.OfType(Of FrmPreview)().Single()
        preview.Close()

        ' upside down, not turned, without overlay; the monitor's and the server's way: no preview
        f.RadioButton16.Checked = True
        f.CheckBox23.Checked = False
        f.CheckBox24.Checked = True
        f.CheckBox75.Checked = False
        Dim folder As String = ""
        Dim file As String = ""
        f.Snap(folder, file, False)
        Using b As New Bitmap(Path.Combine(folder, file))
            ' Turned upside down with no rotation, the frame keeps its 320x240 size, and the top
            ' colour moves to the lower half (y 200).
            Assert.Equal(FrameColor.ToArgb, b.GetPixel(160, 200).ToArgb)
            Assert.Equal(other.ToArgb, b.GetPixel(160, 60).ToArgb)
        End Using
        ' Calling Snap with False produces the picture without opening a preview.
        Assert.Empty(Application.OpenForms.OfType(Of FrmPreview)())
        Finish(f)
    End Sub

    <Fact>
    Public Sub Interval_saves_one_picture_per_period_and_stops()
        Dim f As FrmTop = StartCamera(FrameColor, FrameColor)
        f.CheckBox132.Checked = True
        f.NumericUpDown1.Value = 100
        ' With a 1 s period, a 2.5 s pump should give about two pictures. The range 2 to 4 allows
        ' for timer jitter and for a capture at the start.
        f.NumericUpDown29.Value = 1
        f.CheckBox12.Checked = True
        Assert.True(f.frmStat.is_interval)
        Assert.True(f.Timer1.Enabled)
        Pump(2500)
        f.CheckBox12.Checked = False
        Dim n As Integer = Directory.GetFiles(f.TextBox1.Text, "*.png", SearchOption.AllDirectories).Length
        Assert.InRange(n, 2, 4)
        Assert.False(f.frmStat.is_interval)
        ' After interval saving is switched off, the flag clears and the indicator turns light
        ' grey. A further 1.2 s must add no file.
        Assert.Equal(Color.LightGray, f.Label19.BackColor)
        Pump(1200)
        Assert.Equal(n, Directory.GetFiles(f.TextBox1.Text, "*.png", SearchOption.AllDirectories).Length)
        Finish(f)
    End Sub

    <Fact>
    Public Sub Unchanged_frames_are_dropped_up_to_the_compare_count()
        Dim f As FrmTop = StartCamera(FrameColor, FrameColor)
        f.CheckBox90.Checked = True
        f.NumericUpDown33.Value = 3
        f.NumericUpDown1.Value = 50
        ' DropFrameCounter is shared across tests, so only the increase since this point is
        ' measured.
        Dim before As Integer = DropFrameCounter
        f.RadioButton31.Checked = True
        Pump(1000)
        ' All frames are identical, so the compare limit of 3 caps the drops at exactly 3. The
        ' last ring slot still ends up holding a bitmap.
        Assert.Equal(3, DropFrameCounter - before)
        Assert.NotNull(f.capture_struct(f.capture_struct.Length - 1).bmp)
        Finish(f)
    End Sub

    <Fact>
    Public Sub Processing_option_changes_the_processed_view_and_saved_copy()
        Dim f As FrmTop = StartCamera(FrameColor, FrameColor)
        ' The expected negative subtracts each FrameColor channel from 255: 255-60 = 195, 255-90 =
        ' 165 and 255-120 = 135.
        Dim nega As Integer = Color.FromArgb(255, 195, 165, 135).ToArgb
        f.CheckBox114.Checked = True
        f.CheckBox11.Checked = True
        f.RadioButton32.Checked = True
        f.CheckBox132.Checked = True
        f.CheckBox134.Checked = True
        ' A 60 s period within a 1 s pump leaves exactly one saved file, which lets Single() below
        ' pick it.
        f.NumericUpDown29.Value = 60
        f.CheckBox12.Checked = True
        Pump(1000)
        f.CheckBox12.Checked = False
        Dim view As Bitmap = Application.OpenForms.OfType(Of FrmMonitor)().Single().PictureBox2.Image
        Assert.Equal(nega, view.GetPixel(160, 120).ToArgb)
        Dim saved As String = Directory.GetFiles(f.TextBox1.Text, "*.png", SearchOption.AllDirectories).Single()
        Using b As New Bitmap(saved)
            Assert.Equal(nega, b.GetPixel(160, 120).ToArgb)
        End Using
        Finish(f)
    End Sub

    <Fact>
    Public Sub Monitor_view_shows_the_time_only_when_asked()
        Dim f As FrmTop = StartCamera(FrameColor, FrameColor)
        f.CheckBox11.Checked = True
        f.CheckBox49.Checked = True
        f.CheckBox42.Checked = False
        f.RadioButton31.Checked = True
        Pump(1000)
        Dim view As Bitmap = Application.OpenForms.OfType(Of FrmMonitor)().Single().PictureBox2.Image
        Dim stamped As Integer = 0
        ' Only the top 40 rows are scanned. Every changed pixel must lie left of x 200, and at
        ' least one must change.
        For x As Integer = 0 To 319
            For y As Integer = 0 To 39
                If view.GetPixel(x, y).ToArgb <> FrameColor.ToArgb Then
                    Assert.True(x < 200, "右上には何も描かない")
                    stamped += 1
                End If
            Next
        Next
        Assert.True(stamped > 0)
        Finish(f)
    End Sub
End Class
