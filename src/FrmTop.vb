' Startup, shutdown and the settings toggle of the main window. On load it creates the child
' windows and links them back to this form, fills the image-format list and reads every numbered
' profile file into the profile combo. It then selects profile 0, toggles the settings panel and
' applies the start-up options held in checkboxes. Timer2 writes the clock once a second into a
' label owned by the monitor window, so that label is captured before the timer starts. On close
' the timer is stopped first, the server loop is told to stop, and the child windows are disposed
' last.
Imports System
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Threading

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        ' Designer-time value changes must not run the handlers (flag_change_panel is False
        ' until the form is built).
        flag_change_panel = False
        InitializeComponent()
        flag_change_panel = True
    End Sub

    ''' <summary>
    ''' Button4_Click shows and hides this panel, and its height is added to Panel2's to size the
    ''' window.
    ''' </summary>
    Friend WithEvents Panel_config As System.Windows.Forms.Panel
    Friend WithEvents Btn_Device As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Filled in FrmTop_Load with the four image-format names; the entry that gets selected is
    ''' whichever one equals DF_IMAGE_DEFAULT_FORMAT.
    ''' </summary>
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Holds profile numbers as boxed Integers, sorted ascending and always including 0, so
    ''' selections must be made with Integer values, not strings.
    ''' </summary>
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' Runs at a 1000 ms interval once FrmTop_Load enables it; each tick writes the current time
    ''' into label_time.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox33 As System.Windows.Forms.CheckBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox38 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown17 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox39 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents CheckBox41 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents CheckBox46 As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker8 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label208 As System.Windows.Forms.Label
    Friend WithEvents CheckBox99 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox98 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox116 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox102 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox122 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox123 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox120 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox121 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox124 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox49 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox125 As System.Windows.Forms.CheckBox
    Friend WithEvents Label209 As System.Windows.Forms.Label
    Friend WithEvents CheckBox126 As System.Windows.Forms.CheckBox
    Friend WithEvents Button78 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Label210 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown47 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents CheckBox127 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox128 As System.Windows.Forms.CheckBox
    Friend WithEvents Label212 As System.Windows.Forms.Label
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox130 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox129 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents CheckBox131 As System.Windows.Forms.CheckBox
    Friend WithEvents Label213 As System.Windows.Forms.Label
    Friend WithEvents Label215 As System.Windows.Forms.Label
    Friend WithEvents Label214 As System.Windows.Forms.Label
    Friend WithEvents CheckBox132 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox133 As System.Windows.Forms.CheckBox
    Friend WithEvents Label216 As System.Windows.Forms.Label
    Friend WithEvents CheckBox134 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox135 As System.Windows.Forms.CheckBox
    Friend WithEvents Label217 As System.Windows.Forms.Label
    Friend WithEvents CheckBox136 As System.Windows.Forms.CheckBox
    Friend WithEvents Label218 As System.Windows.Forms.Label
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label219 As System.Windows.Forms.Label

    ''' <summary>
    ''' Assigned Me at the start of FrmTop_Load, so it is Nothing until the form has begun loading.
    ''' </summary>
    Dim _form As FrmTop


    Private previous_bmp As Bitmap
    Friend detect_bmp As Bitmap
    Private init_flag As Boolean
    Private base_interval_led As Boolean  '基本タイマー
    Private user_interval_led As Boolean  'ユーザー指定タイマー
    Private interval_snap_date As DateTime 'インターバル撮影の次の時刻
    ''' <summary>
    ''' Points at frmMon.Label35, so Timer2 writes into the monitor window rather than into this
    ''' form.
    ''' </summary>
    Private label_time As System.Windows.Forms.Label '時刻を書き込むラベル
    Friend move_condition() As DetectCondition  'ビデオカメラから転送したい動体検知対象の領域

    Public detect_start_date As DateTime '動体検知のスタート時刻
    Public detect_start_flag As Boolean '動体検知のスタートフラグ
    Public detect_time_start As String '動体検知の開始時刻(yyyy-MM-dd HH:mm:ss)
    Public detect_frame As Integer '変化(無変化)がこの秒数続いたら動体検知
    Public detect_flag As Boolean '変化がある時に動体検知する場合True(RadioButton20)
    Public detect_mciplayclass As MciPlayClass
    Public compose_capture_width As Integer
    Public compose_capture_height As Integer
    Public compose_capture_image As System.Drawing.Bitmap
    Public compose_net_image As System.Drawing.Bitmap
    ''' <summary>
    ''' COM interface references of the DirectShow filter-graph builder and sample-grabber types.
    ''' </summary>
    Private mGrp As DirectShowDefine.IGraphBuilder
    Private mSmp As DirectShowDefine.ISampleGrabber
    ''' <summary>
    ''' Each child-window field is created in FrmTop_Load and disposed in FrmTop_FormClosed, so all
    ''' of them live exactly as long as this form.
    ''' </summary>
    Private frmMon As FrmMonitor
    Friend frmStat As FrmStatistics
    Private frmServer As FrmSnapServer
    Private frmMovingResult As FrmMotionDetect
    Public animation_frame() As String 'デジタルアニメのフレームファイル名
    Public animation_bmp() As Bitmap 'デジタルアニメのフレーム（読み込み後）
    Public animation_pos As Integer 'デジタルアニメに使用したファイル番号
    Public capture_struct() As CaptureStruct 'キャプチャー設定用配列
    Public capture_pos As Integer 'キャプチャー中のカメラ番号（初期値=0）

    Private character_bmp As Bitmap 'キャラクター用ビットマップ
    Private character_bmp_arr() As Bitmap 'キャラクター用ビットマップのテーブル
    Private character_bmp_idx As Integer 'キャラクター用ビットマップの読み込み済み数（連番）
    Private character_bmp_max As Integer 'キャラクター用ビットマップの総数

    ''' <summary>
    ''' Maps to RtlMoveMemory, which copies length bytes from src to dst like memmove, so
    ''' overlapping ranges are allowed; IntPtr for length keeps the count pointer-sized on both 32-
    ''' and 64-bit.
    ''' </summary>
    Public Declare Auto Function CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal dst As IntPtr, ByVal src As IntPtr, ByVal length As IntPtr) As Integer
    ''' <summary>
    ''' Only the address reaches the native side, so the memory behind ptr must stay fixed and
    ''' valid, for example a locked bitmap's Scan0, for the whole call.
    ''' </summary>
    Public Declare Function median_arr Lib "median32.dll" (ByVal ptr As IntPtr, ByVal w As Integer, ByVal h As Integer) As Integer
    Public Declare Function add Lib "median32.dll" (ByVal a As Integer, ByVal b As Integer) As Integer

    ''' <summary>
    ''' 起動時の処理。子ウィンドウを作成し、設定ファイルを読み込んでプロファイル0を選択した後、
    ''' 起動タブの指定に従ってカメラ・モニター・撮影・インターバル・動き検出を開始する。
    ''' </summary>
    Private Sub FrmTop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before the child windows are created, so anything they reach through this form
        ' already sees a non-Nothing reference.
        _form = Me

        ' 子ウィンドウ
        frmMon = New FrmMonitor
        ' Each child that needs to call back into this window gets it through p_form, set right
        ' after construction and before any of them is shown.
        frmMon.p_form = Me
        frmServer = New FrmSnapServer
        frmServer.p_form = Me
        ' The server window is also exposed through globalServer, and its timer starts at once,
        ' before any profile has been read.
        globalServer = frmServer
        frmServer.Timer1.Enabled = True
        frmStat = New FrmStatistics
        frmMovingResult = New FrmMotionDetect
        frmMovingResult.p_form = Me
        detect_mciplayclass = New MciPlayClass

        ' 画像の保存形式
        ComboBox1.Items.AddRange(New Object() {"JPG", "PNG", "BMP", "GIF"})
        ' ComboBox matches SelectedItem against the added strings with Equals, so the default must
        ' be spelled exactly as one of the four names, for example "PNG", to be selected.
        ComboBox1.SelectedItem = DF_IMAGE_DEFAULT_FORMAT

        ' ライセンス
        If ApplicationLicenseMode Then
            Label143.Text = "製品版"
        Else
            Label143.Text = "評価版"
        End If

        ' モニター画面の時刻表示
        label_time = frmMon.Label35
        Timer2.Interval = 1000
        Timer2.Enabled = True

        ' 設定ファイル(ApplicationName_番号.ini)をすべて読み込む
        InitValue.Clear()
        ' Starts with 0 so profile 0 is always offered, even when no file for it exists.
        Dim numbers As New List(Of Integer)
        numbers.Add(0)
        For Each fname As String In IO.Directory.GetFiles(ApplicationPath, ApplicationName & "_*.ini")
            Dim no As Integer
            ' Drops the application name plus the underscore, e.g. ApplicationName "App" and file
            ' "App_12.ini" leave "12".
            Dim s As String = IO.Path.GetFileNameWithoutExtension(fname).Substring(ApplicationName.Length + 1)
            ' AndAlso short-circuits, so read_profile runs only for names that parse as
            ' non-negative integers; "App_x.ini" or "App_-1.ini" are skipped, and a file is listed
            ' only when read_profile returns True.
            If Integer.TryParse(s, no) AndAlso no >= 0 AndAlso read_profile(no) Then
                ' "App_3.ini" and "App_03.ini" both parse to 3, and this check keeps the number in
                ' the list only once.
                If Not numbers.Contains(no) Then numbers.Add(no)
            End If
        Next
        ' Sorts numerically, so files for 10 and 2 appear as 0, 2, 10 rather than in file-name
        ' order.
        numbers.Sort()
        ComboBox2.Items.Clear()
        For Each no As Integer In numbers
            ComboBox2.Items.Add(no)
        Next

        ' プロファイル0を選択する(ファイルがなければ初期値で作成して保存する)
        flag_profile_combo = True
        ' Boxed Integer 0 equals the Integer 0 item added above, so this selects the first entry;
        ' a string "0" would match nothing.
        ComboBox2.SelectedItem = 0

        ' 設定パネルを表示する
        Button4_Click(Button4, EventArgs.Empty)

        ' 起動時の動作
        If CheckBox9.Checked Then CheckBox10.Checked = True
        If CheckBox7.Checked Then set_monitor_flag(True)
        ' Called directly instead of through a checkbox, so a snapshot is taken once at start
        ' whenever CheckBox8 is checked.
        If CheckBox8.Checked Then Snap("", "", False)
        If CheckBox14.Checked Then CheckBox12.Checked = True
        If CheckBox37.Checked Then CheckBox46.Checked = True
    End Sub

    ' 終了時にカメラとサーバーを止め、子ウィンドウを閉じる
    Private Sub FrmTop_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Stopped first because label_time belongs to frmMon, which is disposed below; a tick
        ' after that would write to a disposed label.
        Timer2.Enabled = False
        If CheckBox74.Checked Then delete_report_pictures()
        ' Clearing the box through Checked lets its change handling run as if the user had
        ' unticked it, and only when it was ticked.
        If CheckBox10.Checked Then CheckBox10.Checked = False
        ' frmServer is only assigned in FrmTop_Load, so Nothing here means loading stopped early
        ' and the children below cannot be relied on.
        If frmServer Is Nothing Then Exit Sub
        frmServer.Timer1.Enabled = False
        ' Clearing isRunning asks the server side to stop; its timer is disabled just above so it
        ' does not start work again during teardown.
        If frmServer.isRunning Then frmServer.isRunning = False
        ' Disposed after the server has been asked to stop and the timers are off, so nothing
        ' running from this form still refers to these windows.
        frmMon.Dispose()
        frmServer.Dispose()
        frmStat.Dispose()
        frmMovingResult.Dispose()
    End Sub

    ' 設定表示[ボタン]
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Height is recomputed from the panel heights on each toggle, e.g. Panel2 at 100 and
        ' Panel_config at 400 give 500 when shown and 100 when hidden; the width is kept.
        Panel_config.Visible = Not Panel_config.Visible
        If Panel_config.Visible Then
            Button4.Text = "設定非表示"
            Me.ClientSize = New Size(Me.ClientSize.Width, Panel2.Height + Panel_config.Height)
        Else
            Button4.Text = "設定表示"
            Me.ClientSize = New Size(Me.ClientSize.Width, Panel2.Height)
        End If
    End Sub

    ' モニター画面の時刻を更新する
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' In a .NET custom format '/' and ':' are replaced by the current culture's date and time
        ' separators, so the shown text follows regional settings.
        label_time.Text = Now.ToString("yyyy/MM/dd HH:mm:ss")
    End Sub
End Class
