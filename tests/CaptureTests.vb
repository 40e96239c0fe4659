''' <summary>
''' Issue 4: snapshot, base capture and interval, image processing.
''' </summary>
Public Class CaptureTests

    Private Shared Function Plain(ByVal c As Color) As Bitmap
        Dim bmp As New Bitmap(16, 12)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(c)
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub Two_value_thresholds_at_NumericUpDown46()
        Dim f As FrmTop = StartProgram()
        Dim src As Bitmap = Plain(Color.FromArgb(255, 100, 100, 100))
        f.CheckBox112.Checked = True
        f.NumericUpDown46.Value = 100
        Assert.Equal(Color.Black.ToArgb, f.get_processing_image(src).GetPixel(3, 3).ToArgb)
        f.NumericUpDown46.Value = 99
        Assert.Equal(Color.White.ToArgb, f.get_processing_image(src).GetPixel(3, 3).ToArgb)
        f.Close()
    End Sub

    <Fact>
    Public Sub Compose_image_writes_an_overlaid_copy_beside_the_file()
        Dim f As FrmTop = StartProgram()
        Dim pic As String = Path.Combine(NewFolder(), "a.png")
        Plain(Color.Blue).Save(pic, Imaging.ImageFormat.Png)
        Dim temp As String = ""
        f.compose_image(temp, pic, Plain(Color.Red), 1.0F)
        Assert.Equal(Path.Combine(Path.GetDirectoryName(pic), "compose_a.png"), temp)
        Using b As New Bitmap(temp)
            Assert.Equal(Color.Red.ToArgb, b.GetPixel(5, 5).ToArgb)
        End Using
        f.compose_image(temp, pic, Nothing, 1.0F)
        Assert.Equal("", temp)
        f.Close()
    End Sub

    <Fact>
    Public Sub Snap_without_the_camera_writes_nothing()
        Dim f As FrmTop = StartProgram()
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
        f.NumericUpDown35.Value = 7
        Assert.Equal(7, f.capture_struct.Length)
        f.Close()
    End Sub
End Class
