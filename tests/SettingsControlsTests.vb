''' <summary>
''' The settings controls, the licence and the tools of the 実験2 tab and the motion grid window.
''' </summary>
Public Class SettingsControlsTests

    ''' <summary>
    ''' Answers each modal window that opens while it lives (message boxes, colour and font
    ''' dialogs) with OK, after handing it to act.
    ''' </summary>
    Friend Class DialogAnswer
        Implements IDisposable
        ''' <summary>
        ''' Holds one entry per answered window: the value of a private msgbox_text field when the
        ''' form has one, otherwise its caption.
        ''' </summary>
        Public Texts As New List(Of String)
        Private WithEvents t As New Timer With {.Interval = 50}
        Private act As Action(Of Form)
        Public Sub New(Optional ByVal a As Action(Of Form) = Nothing)
            act = a
            t.Start()
        End Sub
        ''' <summary>
        ''' Every 50 ms, answers the first modal form found: its text is recorded, it is passed to
        ''' act so a test can set a value first, and then it is closed with OK. Only one form is
        ''' answered per tick, so successive dialogs are handled on later ticks.
        ''' </summary>
        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles t.Tick
            For Each d As Form In Application.OpenForms
                If d.Modal Then
                    Dim fi = d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Texts.Add(If(fi Is Nothing, d.Text, CStr(fi.GetValue(d))))
                    If act IsNot Nothing Then act(d)
                    d.DialogResult = DialogResult.OK
                    Exit For
                End If
            Next
        End Sub
        ''' <summary>
        ''' Disposing stops the polling, so the Using block sets which dialogs get answered.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            t.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Raises an event that has no public trigger, such as Click or Scroll, by invoking the
    ''' control's protected handler; the method must take exactly one EventArgs parameter.
    ''' </summary>
    Private Shared Sub Fire(ByVal c As Control, ByVal name As String)
        c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(c, {EventArgs.Empty})
    End Sub

    ' The program with its default profile (one area over the whole picture), on a 640x480 camera.
    Private Shared Function Start() As FrmTop
        Dim f As FrmTop = StartProgram()
        ' The pixel-unit tests convert against the capture size set in TextBox7.
        f.TextBox7.Text = "640x480"
        Return f
    End Function

    <Fact>
    Public Sub Units_switch_keeps_the_same_area()
        Dim f As FrmTop = Start()
        ' In percent, 25 of the 640 width becomes 160 with no decimals after switching to pixels
        ' (index 0), and the 50 shows as 320 on TrackBar13. The area from condition_area must stay
        ' the same after that switch and again after switching back to percent (index 1), where
        ' the maximum is 100.
        f.NumericUpDown6.Value = 25D
        f.NumericUpDown10.Value = 50D
        Dim area As Rectangle = condition_area(f.move_condition(0), 640, 480)
        f.ComboBox3.SelectedIndex = 0
        Assert.Equal(0, f.NumericUpDown6.DecimalPlaces)
        Assert.Equal(160D, f.NumericUpDown6.Value)
        Assert.Equal(320, f.TrackBar13.Value)
        Assert.Equal(area, condition_area(f.move_condition(0), 640, 480))
        f.ComboBox3.SelectedIndex = 1
        Assert.Equal(100D, f.NumericUpDown10.Maximum)
        Assert.Equal(area, condition_area(f.move_condition(0), 640, 480))
        f.Close()
    End Sub

    <Fact>
    Public Sub Pixels_without_a_capture_size_stay_percent()
        Dim f As FrmTop = Start()
        f.TextBox7.Text = ""
        ' With no size text and a zero capture width there is nothing to convert against, so the
        ' choice of pixels reverts to percent.
        f.compose_capture_width = 0
        f.ComboBox3.SelectedIndex = 0
        Assert.Equal(1, f.ComboBox3.SelectedIndex)
        f.Close()
    End Sub

    <Fact>
    Public Sub Quality_only_for_JPEG_and_its_labels_move_the_bar()
        Dim f As FrmTop = Start()
        Assert.Equal("JPEG", f.ComboBox4.SelectedItem)
        Assert.True(f.TrackBar2.Enabled)
        ' PNG disables the quality bar, so clicking Label106 leaves it at 75. Under JPEG the same
        ' label sets 100, and Label107 sets 0.
        f.ComboBox4.SelectedItem = "PNG"
        Assert.False(f.TrackBar2.Enabled)
        Fire(f.Label106, "OnClick")
        Assert.Equal(75, f.TrackBar2.Value)
        f.ComboBox4.SelectedItem = "JPEG"
        Fire(f.Label106, "OnClick")
        Assert.Equal("100", f.Label100.Text)
        Fire(f.Label107, "OnClick")
        Assert.Equal(0, f.TrackBar2.Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub Track_bars_mirror_into_their_boxes()
        Dim f As FrmTop = Start()
        f.TrackBar4.Value = 25
        Fire(f.TrackBar4, "OnScroll")
        ' TrackBar4 is copied in hundredths, so 25 becomes 0.25; the other two bars are copied one
        ' to one.
        Assert.Equal(0.25D, f.NumericUpDown13.Value)
        f.TrackBar7.Value = 30
        Fire(f.TrackBar7, "OnScroll")
        Assert.Equal(30D, f.NumericUpDown12.Value)
        f.TrackBar5.Value = 10
        Fire(f.TrackBar5, "OnScroll")
        Assert.Equal(10D, f.NumericUpDown31.Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub Colour_button_changes_the_stamp_colour()
        Dim f As FrmTop = Start()
        ' act sets the dialog's colour before OK; Label23 then shows that colour as its ARGB
        ' integer.
        Using New DialogAnswer(Sub(d) f.ColorDialog1.Color = Color.Red)
            MailReportTests.Click(f.Button15)
        End Using
        Assert.Equal(CStr(Color.Red.ToArgb()), f.Label23.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Font_button_changes_the_camera_stamp_font()
        Dim f As FrmTop = Start()
        Dim fnt As New Font(FontFamily.GenericSerif, 20)
        Using New DialogAnswer(Sub(d) f.FontDialog1.Font = fnt)
            MailReportTests.Click(f.Button8)
        End Using
        ' The size is read back from the camera entry of ComposeString, so the stamp setting
        ' itself must have changed.
        Assert.Equal(20.0F, CType(ComposeString("camera"), ComposeStringStruct).font.Size)
        f.Close()
    End Sub

    <Fact>
    Public Sub Wrong_licence_key_is_refused_and_two_areas_stay_the_limit()
        Dim f As FrmTop = Start()
        ' Both a malformed key and a too-short key are refused, and the label keeps the evaluation
        ' text.
        Assert.False(f.set_license_key("1234-5678-ABCD"))
        Assert.False(f.set_license_key("12"))
        Assert.Equal("評価版", f.Label143.Text)
        Using d As New DialogAnswer()
            ' The default profile has one area, so the first click adds a second one and the
            ' second click is refused with one message. ComboBox6 stays at two entries.
            MailReportTests.Click(f.Button79)
            MailReportTests.Click(f.Button79)
            Assert.Equal(1, d.Texts.Count)
        End Using
        Assert.Equal(2, f.ComboBox6.Items.Count)
        ' ApplicationLicenseMode is global, so the checkbox is cleared again before the window
        ' closes.
        f.CheckBox40.Checked = True
        Assert.True(ApplicationLicenseMode)
        Assert.Equal("製品版", f.Label143.Text)
        f.CheckBox40.Checked = False
        f.Close()
    End Sub

    <Fact>
    Public Sub Median_button_reaches_the_native_median()
        Dim f As FrmTop = Start()
        Using d As New DialogAnswer()
            ' Two messages are answered in order: a changed-pixel count first, then a text that is
            ' expected to read 20.
            MailReportTests.Click(f.Button44)
            ' The buffer is not filled, so any number of its 8x8 inner pixels may change.
            Assert.InRange(CInt(d.Texts(0)), 0, 64)
            Assert.Equal("20", d.Texts(1))
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub Memory_benchmark_reaches_RtlMoveMemory()
        Dim f As FrmTop = Start()
        f.NumericUpDown39.Value = 2
        MailReportTests.Click(f.Button92)
        ' The result text names the bulk copy through the API, and the button is enabled again
        ' once the run ends.
        Assert.Contains("APIによるアンマネージメモリの一括コピー", f.TextBox47.Text)
        Assert.True(f.Button92.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub Experiment_buttons_without_samples_or_path_and_on_own_memory()
        Dim f As FrmTop = Start()
        f.TextBox45.Text = ""
        ' With empty path boxes the buttons return without failing: Button88 comes back enabled
        ' and Button89 shows one message.
        MailReportTests.Click(f.Button88)
        Assert.True(f.Button88.Enabled)
        f.TextBox48.Text = ""
        Using d As New DialogAnswer()
            MailReportTests.Click(f.Button89)
            Assert.Equal(1, d.Texts.Count)
        End Using
        ' The bitmap on its own memory is saved while that memory lives; it is freed once.
        MailReportTests.Click(f.Button97)
        ' Button97 writes result2.png into this fixed folder, and its first pixel is expected to
        ' be red.
        Using bmp As New Bitmap("C:\tmp\snap\オプティカルフロー実験用\street\result2.png")
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(0, 0).ToArgb())
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub Motion_grid_saves_as_a_picture()
        Dim f As FrmTop = Start()
        MailReportTests.Click(f.Button27)
        ' Button27 opens the motion grid window, which is found among the open forms; the saved
        ' grid's pixel at (10,30) is expected to be gray.
        Dim m As FrmMotionDetect = Application.OpenForms.OfType(Of FrmMotionDetect)().First()
        Dim fn As String = Path.Combine(NewFolder(), "grid.png")
        m.save_grid(fn)
        Using bmp As New Bitmap(fn)
            Assert.Equal(Color.Gray.ToArgb(), bmp.GetPixel(10, 30).ToArgb())
        End Using
        f.Close()
    End Sub
End Class
