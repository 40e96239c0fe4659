''' <summary>
''' 統計情報の画面。モニター画面の統計情報ボタンで表示・非表示を切り替え、表示中は1秒ごとに
''' 起動時刻、カメラ、インターバル撮影、フレーム、ドロップフレーム、動体検知の状態を更新する。
''' </summary>
Public Class FrmStatistics
    ''' <summary>
    ''' Set to Me in Load; Nothing before the form has loaded.
    ''' </summary>
    Public _form As FrmStatistics

    ''' <summary>
    ''' Backing flag read by disp_statistics to show the interval-shooting row as ON or OFF; it
    ''' changes only through is_interval.
    ''' </summary>
    Private _is_interval As Boolean = False
    ' インターバル撮影中かどうか
    Public Property is_interval() As Boolean
        Get
            Return _is_interval
        End Get
        Set(ByVal value As Boolean)
            _is_interval = value
        End Set
    End Property

    Private Sub FrmStatistics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _form = Me
    End Sub

    ' 閉じるボタンでは破棄せず、モニター画面のボタン経由(show_change)で非表示にする
    Private Sub FrmStatistics_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is cancelled, so the window stays open; other close reasons still
        ' close it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' 表示・非表示を切り替え、ボタンの表示を次の操作にあわせる
    ''' </summary>
    Public Sub show_change(ByVal btn As Button)
        If is_visible() Then
            Timer1.Enabled = False
            Me.Hide()
            btn.Text = "統計情報ON"
        Else
            ' Filled before Show so the first view has current values instead of waiting for the
            ' first timer tick.
            disp_statistics()
            Me.Show()
            ' The timer runs only while the window is shown, so hidden statistics are not
            ' refreshed.
            Timer1.Enabled = True
            btn.Text = "統計情報OFF"
        End If
    End Sub

    Public Function is_visible() As Boolean
        Return Me.Visible
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        disp_statistics()
    End Sub

    ' 統計情報の表示
    Public Sub disp_statistics()
        ' Example: 1 day, 2 h, 3 min, 4 s since start shows as "1日 02:03:04".
        Dim elapsed As TimeSpan = Now - ApplicationStartTime
        Dim frame As String = "なし"
        ' An empty fname means no frame has arrived yet, so the row shows なし.
        If raw_current_frame.fname <> "" Then
            frame = raw_current_frame.dt.ToString("yyyy/MM/dd HH:mm:ss")
        End If
        Dim items(,) As String = { _
            {"起動時刻", ApplicationStartTime.ToString("yyyy/MM/dd HH:mm:ss")}, _
            {"経過時間", String.Format("{0}日 {1:D2}:{2:D2}:{3:D2}", elapsed.Days, elapsed.Hours, elapsed.Minutes, elapsed.Seconds)}, _
            {"カメラ", If(CameraRunning, "ON", "OFF")}, _
            {"インターバル撮影", If(_is_interval, "ON", "OFF")}, _
            {"最新フレーム", frame}, _
            {"ドロップフレーム", CStr(DropFrameCounter)}, _
            {"動体検知", If(detect_moving_flag, "検知中", "なし")}}
        ' The whole list is rebuilt on each call; BeginUpdate keeps it from redrawing once per
        ' added row.
        ListView1.BeginUpdate()
        ListView1.Items.Clear()
        For i As Integer = 0 To items.GetUpperBound(0)
            ListView1.Items.Add(New ListViewItem(New String() {items(i, 0), items(i, 1)}))
        Next
        ListView1.EndUpdate()
    End Sub
End Class
