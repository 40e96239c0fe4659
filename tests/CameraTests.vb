Public Class CameraTests
    Private Shared Function Monitor(ByVal f As FrmTop) As FrmMonitor
        ' First throws InvalidOperationException when no open FrmMonitor has p_form set to f.
        Return Application.OpenForms.OfType(Of FrmMonitor)().First(Function(m) m.p_form Is f)
    End Function

    ''' <summary>Raises a mouse event on the control as the pointer would.</summary>
    Private Shared Sub Mouse(ByVal c As Control, ByVal what As String, ByVal x As Integer, ByVal y As Integer)
        ' what must be MouseMove, MouseDown or MouseUp, naming Control's protected On… method; the
        ' handlers attached to that event then run with the left button, one click and no wheel
        ' delta.
        GetType(Control).GetMethod("On" & what, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>カメラ変更 as the user does it: the stand-in camera at the given size.</summary>
    Private Shared Sub PickCamera(ByVal f As FrmTop, ByVal size As String)
        Dim d As New FrmDevice
        d.p_form = f
        d.Show()
        d.ComboBox2.SelectedItem = size
        d.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub Device_dialog_OK_fills_camera_and_size()
        Dim f As FrmTop = StartProgram()
        PickCamera(f, "640x480")
        Assert.Equal("Stub Camera", f.TextBox5.Text)
        Assert.Equal("640x480", f.TextBox7.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Camera_turns_on_with_the_folder_frames_and_off()
        Dim frames As String = NewFolder()
        Using bmp As New Bitmap(320, 240)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Red)
                g.FillRectangle(Brushes.Blue, 160, 0, 160, 240)
            End Using
            ' The left half (x 0 to 159) is red and the right half (x 160 to 319) is blue, so the
            ' sample points 80 and 240 lie in the middle of each half.
            bmp.Save(Path.Combine(frames, "a.png"))
        End Using
        Environment.SetEnvironmentVariable("WEBCAMERASNAP_FRAMES", frames)
        Try
            Dim f As FrmTop = StartProgram()
            PickCamera(f, "320x240")
            f.Button10.PerformClick()
            f.CheckBox10.Checked = True
            Assert.Equal(Color.Lime, f.Label18.BackColor)
            Assert.NotNull(Monitor(f).mSmp)
            Assert.Equal(f.get_camera_text(), Monitor(f).Text)
            Assert.Contains("カメラはONです", File.ReadAllText(Path.Combine(ApplicationPath, "WebCameraSnap.log")))
            ' A picture taken now is the folder's image: red on the left, blue on the right.
            Dim folder As String = ""
            Dim fname As String = ""
            f.Snap(folder, fname, False)
            Using pic As New Bitmap(Path.Combine(folder, fname))
                Assert.True(pic.GetPixel(80, 120).R > 200 And pic.GetPixel(80, 120).B < 50)
                Assert.True(pic.GetPixel(240, 120).B > 200 And pic.GetPixel(240, 120).R < 50)
            End Using
            f.CheckBox10.Checked = False
            Assert.Equal(Color.LightGray, f.Label18.BackColor)
            Assert.Null(Monitor(f).mGrp)
            f.Close()
        Finally
            Environment.SetEnvironmentVariable("WEBCAMERASNAP_FRAMES", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub A_size_the_camera_lacks_leaves_it_off()
        Dim f As FrmTop = StartProgram()
        PickCamera(f, "320x240")
        f.TextBox7.Text = "800x600"
        f.CheckBox10.Checked = True
        Assert.False(f.CheckBox10.Checked)
        Assert.Equal(Color.LightGray, f.Label18.BackColor)
        Assert.False(f.Button12.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub Dragging_an_area_edge_on_the_monitor_resizes_it()
        Dim f As FrmTop = StartProgram()
        PickCamera(f, "640x480")
        f.Button6.PerformClick()
        f.Button10.PerformClick()
        f.CheckBox88.Checked = True
        Dim pb As PictureBox = Monitor(f).PictureBox2
        ' With the camera off, Timer5 draws the areas on the monitor's right view.
        Dim t As DateTime = Now.AddSeconds(5)
        ' Messages are pumped so that the form timers can tick, and the five-second deadline ends
        ' the wait if no image appears.
        While pb.Image Is Nothing And Now < t
            Application.DoEvents()
        End While
        Dim r As Rectangle = condition_area(f.move_condition(0), 640, 480)
        Dim c As Color = CType(pb.Image, Bitmap).GetPixel(r.X + r.Width \ 2, r.Y + r.Height \ 2)
        Assert.True(c.R > c.G)
        ' Area 0 on the view: the view is the 640x480 frame fitted into PictureBox2, centred.
        Dim scale As Double = Math.Max(640 / pb.ClientSize.Width, 480 / pb.ClientSize.Height)
        Dim ox As Integer = CInt((pb.ClientSize.Width - 640 / scale) / 2)
        Dim oy As Integer = CInt((pb.ClientSize.Height - 480 / scale) / 2)
        ' Three frame pixels inside the right edge, at the area's vertical middle, both mapped to
        ' view pixels.
        Dim x As Integer = ox + CInt((r.Right - 3) / scale)
        Dim y As Integer = oy + CInt((r.Top + r.Height / 2) / scale)
        Mouse(pb, "MouseMove", ox + CInt((r.Left + r.Width / 2) / scale), y)
        ' TextBox44 is expected to read "0" inside the area, "8" near its top-left corner, "2" at
        ' the right edge and, further on, "4" at the left edge.
        Assert.Equal("0", f.TextBox44.Text)
        Mouse(pb, "MouseMove", ox + CInt((r.Left + 3) / scale), oy + CInt((r.Top + 3) / scale))
        Assert.Equal("8", f.TextBox44.Text)
        Mouse(pb, "MouseMove", x, y)
        Assert.Equal("2", f.TextBox44.Text)
        Dim width_before As Integer = f.move_condition(0).width
        ' The right edge is dragged 4 view pixels to the left in two steps.
        Mouse(pb, "MouseDown", x, y)
        Mouse(pb, "MouseMove", x - 2, y)
        Mouse(pb, "MouseMove", x - 4, y)
        Mouse(pb, "MouseUp", x - 4, y)
        Assert.Equal(0, f.ComboBox3.SelectedIndex)
        ' The right edge followed the pointer: the area is narrower, in the 動き検出2 tab's pixels too.
        Assert.True(f.move_condition(0).width < width_before)
        ' NumericUpDown10 is expected to equal the area's width in 640x480 frame pixels.
        Assert.Equal(condition_area(f.move_condition(0), 640, 480).Width, CInt(f.NumericUpDown10.Value))
        ' Its left edge moved right, the area's right edge still stops at the frame's edge.
        r = condition_area(f.move_condition(0), 640, 480)
        x = ox + CInt((r.Left + 1) / scale)
        Mouse(pb, "MouseMove", x, y)
        Assert.Equal("4", f.TextBox44.Text)
        Mouse(pb, "MouseDown", x, y)
        ' The left edge is dragged 20 view pixels to the right, and then the right edge is dragged
        ' 10 pixels outward.
        Mouse(pb, "MouseMove", x + 20, y)
        Mouse(pb, "MouseUp", x + 20, y)
        r = condition_area(f.move_condition(0), 640, 480)
        x = ox + CInt((r.Right - 3) / scale)
        Mouse(pb, "MouseMove", x, y)
        Mouse(pb, "MouseDown", x, y)
        Mouse(pb, "MouseMove", x + 10, y)
        Mouse(pb, "MouseUp", x + 10, y)
        ' r was taken before the last drag; the next assert expects NumericUpDown6 plus
        ' NumericUpDown10 to stay within the 640-pixel frame width.
        Assert.True(r.X > 0)
        Assert.True(f.NumericUpDown6.Value + f.NumericUpDown10.Value <= 640)
        f.Close()
    End Sub
End Class
