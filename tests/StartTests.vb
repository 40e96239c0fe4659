''' <summary>
''' Checks the main window's start-up and profile handling. Each test starts the program in a new
''' folder, so the WebCameraSnap_N.ini profile files are written and read there, and restarting in
''' the same folder reloads what was saved. Settings are changed through the window's controls and
''' buttons. The last tests cover the helper windows, which hide on a user close but allow an
''' application exit, and the monitor's statistics toggle and clock.
''' </summary>
Public Class StartTests
    Private Function ProfileFile(ByVal folder As String, ByVal no As Integer) As String
        Return Path.Combine(folder, "WebCameraSnap_" & no & ".ini")
    End Function

    <Fact>
    Public Sub Start_shows_settings_panel_and_writes_profile_0()
        Dim folder As String = NewFolder()
        Dim f As FrmTop = StartProgram(folder)
        Assert.True(f.Visible)
        Assert.True(f.Panel_config.Visible)
        Assert.Equal(0, f.ComboBox2.SelectedItem)
        Assert.Equal("JPG", f.ComboBox1.SelectedItem)
        Assert.Equal("評価版", f.Label143.Text)
        Assert.Contains("[image]", File.ReadAllText(ProfileFile(folder, 0)))
        ' Button4 hides the settings panel and its caption switches to the show-settings text.
        f.Button4.PerformClick()
        Assert.False(f.Panel_config.Visible)
        Assert.Equal("設定表示", f.Button4.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Saved_profile_shows_after_restart()
        Dim folder As String = NewFolder()
        Dim f As FrmTop = StartProgram(folder)
        f.Button13.PerformClick() ' 詳細設定: shows 書込
        f.TextBox2.Text = "玄関カメラ"
        f.TextBox4.Text = "snap_"
        f.RadioButton18.Checked = True
        f.RadioButton36.Checked = True
        f.RadioButton4.Checked = True
        f.ListBox1.Items.Add("9:30")
        f.CheckBox136.Checked = True
        ' The changes are written before closing; after a restart in the same folder all of them
        ' reappear, and Button6 is disabled right after loading.
        f.Button55.PerformClick()
        f.Close()

        f = StartProgram(folder)
        Assert.Equal("玄関カメラ", f.TextBox2.Text)
        Assert.Equal("snap_", f.TextBox4.Text)
        Assert.True(f.RadioButton18.Checked)
        Assert.True(f.RadioButton36.Checked)
        Assert.True(f.RadioButton4.Checked)
        Assert.Equal("9:30", f.ListBox1.Items(0))
        Assert.True(f.CheckBox136.Checked)
        Assert.False(f.Button6.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub Missing_profile_falls_back_to_profile_0()
        Dim folder As String = NewFolder()
        Dim f As FrmTop = StartProgram(folder)
        f.TextBox4.Text = "zero_"
        f.Button6.PerformClick()
        ' Profile 5 has no file, so selecting it falls back to profile 0 and shows a message box.
        ' The assignment does not return until that box closes, and the timer closes it from
        ' within the box's modal loop.
        f.ComboBox2.Items.Add(5)
        ' The fallback tells the user with a message box; close it when it shows.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each frm As Form In Application.OpenForms
                                   If frm.GetType().Name = "MessageBoxForm" Then
                                       t.Stop()
                                       frm.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        f.ComboBox2.SelectedItem = 5
        t.Dispose()
        Assert.Equal(0, ApplicationCurrentProfile)
        Assert.Equal("zero_", f.TextBox4.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Windows_hide_when_closed_but_let_the_program_exit()
        Dim f As FrmTop = StartProgram()
        f.Button10.PerformClick()
        ' Button10 opens a monitor; First picks the one whose p_form is this window.
        Dim mon As FrmMonitor = Application.OpenForms.OfType(Of FrmMonitor)().First(Function(m) m.p_form Is f)
        For Each w As Form In New Form() {New FrmMotionDetect, mon, globalServer}
            Dim closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
            Dim exiting As New FormClosingEventArgs(CloseReason.ApplicationExitCall, False)
            ' OnFormClosing is protected, so it is called through reflection: a user close must be
            ' cancelled, while an application exit must go through.
            GetType(Form).GetMethod("OnFormClosing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, {closing})
            GetType(Form).GetMethod("OnFormClosing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, {exiting})
            Assert.True(closing.Cancel)
            Assert.False(exiting.Cancel)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub Statistics_window_toggles_from_the_monitor()
        Dim f As FrmTop = StartProgram()
        ' set_monitor_flag(True) shows the monitor, which is then found by type among the open
        ' forms.
        f.set_monitor_flag(True)
        Dim mon As FrmMonitor = Nothing
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is FrmMonitor Then mon = frm
        Next
        mon.Button2.PerformClick()
        Assert.True(f.frmStat.is_visible())
        Assert.Equal("統計情報OFF", mon.Button2.Text)
        Assert.Equal("起動時刻", f.frmStat.ListView1.Items(0).Text)
        mon.Button2.PerformClick()
        Assert.False(f.frmStat.is_visible())
        Assert.Equal("統計情報ON", mon.Button2.Text)
        ' Timer2 keeps the monitor's clock current.
        Dim until As Date = Now.AddSeconds(3)
        ' Label35 is updated only by the monitor's timer, so messages are pumped for up to three
        ' seconds until it shows today's date.
        While Not mon.Label35.Text.StartsWith(Now.ToString("yyyy/MM/dd")) And Now < until
            Application.DoEvents()
        End While
        Assert.StartsWith(Now.ToString("yyyy/MM/dd"), mon.Label35.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Reload_button_rereads_the_profile_file()
        Dim folder As String = NewFolder()
        Dim f As FrmTop = StartProgram(folder)
        f.Button13.PerformClick() ' 詳細設定: shows 読込
        f.TextBox4.Text = "zero_"
        f.Button6.PerformClick()
        Dim fname As String = ProfileFile(folder, 0)
        ' The file is edited outside the window, so Button59 can only show one_ by reading the
        ' file again; Button6 is disabled after the reload.
        File.WriteAllText(fname, File.ReadAllText(fname).Replace("header=zero_", "header=one_"))
        f.Button59.PerformClick()
        Assert.Equal("one_", f.TextBox4.Text)
        Assert.False(f.Button6.Enabled)
        f.Close()
    End Sub
End Class
