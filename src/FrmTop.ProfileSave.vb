' Copies every setting shown on the form into a per-profile Hashtable kept in InitValue, writes
' such tables to "<ApplicationName>_<no>.ini" files under ApplicationPath through
' lib_common.write_ini_file, and deletes those files. Two marker keys in each table carry the save
' state: "_init_flag" means the cached settings have not been written, and "_file_flag" means they
' have. The profile combo handler reads these markers to decide whether to ask about saving before
' it switches profiles. It then loads the chosen profile, falling back to profile 0, and enables
' or disables the save button. flag_profile_combo and flag_change_panel are cleared around
' programmatic control changes and set again afterwards.
Imports System.Collections.Generic
Imports System.Threading
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 現時点の入力情報を設定キャッシュに反映する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub save_profile2InitValue(ByVal no As Integer)

        ' ComposeString must be filled before the three font entries further down read its
        ' "timestamp", "camera" and "place" items, so it is initialised on first use here.
        If ComposeString Is Nothing Then
            ' init_compose_string receives the field itself, so after this call ComposeString is
            ' expected to hold the three entries read below.
            init_compose_string(ComposeString)
        End If

        ' 現時点の入力情報をハッシュテーブルに設定する
        Dim table As Hashtable = CType(InitValue.Item(no), Hashtable)
        ' A table already cached for this profile is reused as it is, so any "_init_flag" or
        ' "_file_flag" it carries is kept, and keys this method no longer writes stay in it.
        If table Is Nothing Then
            ' No cached table exists for this profile number yet, so a fresh one is started and
            ' filled from the controls below.
            table = New Hashtable()
            ' A new table has never been written to a file, so it is marked unsaved; save_profile
            ' and the save buttons remove this marker once a write succeeds.
            table.Item("_init_flag") = True
        End If
        ' The running application's version always overwrites whatever version was cached or read
        ' from the file.
        table.Item("common.version.str") = ApplicationVersion
        ' The same version string is shown in TextBox46, so the screen matches what will be saved.
        Me.TextBox46.Text = ApplicationVersion

        ' カメラ名は再起動で利用するため常に書き込む
        table.Item("device.name.str") = Me.TextBox5.Text
        ' デバイスのキャプチャサイズ
        table.Item("device.size.str") = Me.TextBox7.Text

        ' 画像ファイルの保存ディレクトリ
        table.Item("image.path.str") = Me.TextBox1.Text
        ' 画像の保存形式
        table.Item("image.format.str") = Me.ComboBox1.SelectedItem
        ' 画像ファイル名の先頭文字列
        table.Item("image.header.str") = Me.TextBox4.Text
        ' JPEG保存形式時の画像品質
        table.Item("image.quality.int") = Me.TrackBar1.Value
        ' 回転
        table.Item("image.rotate.int") = get_rotate_value()
        ' 上下反転
        table.Item("image.updown.bool") = Me.CheckBox24.Checked
        ' 左右反転
        table.Item("image.leftright.bool") = Me.CheckBox23.Checked

        '' 過去画像の自動削除を行うかどうか
        table.Item("image.auto_delete_flag.bool") = Me.CheckBox64.Checked

        ' 何日間保存するか
        table.Item("image.auto_delete_day.int") = Me.NumericUpDown24.Value
        ' 自動削除実行時刻
        Dim basic_time As DateTime = Me.DateTimePicker13.Value
        ' Only hour and minute are kept, without zero padding, and seconds are fixed at 00: a
        ' picker value of 9:05 becomes "9:5:00".
        table.Item("image.auto_delete_time.str") = String.Format("{0}:{1}:00", basic_time.Hour, basic_time.Minute)

        ' 撮影画面へのコメント合成設定(カメラ名)
        table.Item("compose.camera_name.str") = Me.TextBox2.Text
        ' 撮影画面へのコメント合成設定(設置場所)
        table.Item("compose.place_name.str") = Me.TextBox3.Text
        ' 日時情報の表示
        table.Item("compose.timestamp_disp.bool") = Me.CheckBox4.Checked
        ' タイトルの表示
        table.Item("compose.camera_disp.bool") = Me.CheckBox5.Checked
        ' 設置場所の表示
        table.Item("compose.place_disp.bool") = Me.CheckBox6.Checked
        ' 日時情報のフォント
        table.Item("compose.timestamp_font.str") = ComposeStringStruct2str(ComposeString.Item("timestamp"))
        ' タイトルのフォント
        table.Item("compose.camera_font.str") = ComposeStringStruct2str(ComposeString.Item("camera"))
        ' 設置場所のフォント
        table.Item("compose.place_font.str") = ComposeStringStruct2str(ComposeString.Item("place"))
        ' 日時情報の表示位置
        table.Item("compose.timestamp_pos.int") = string_position(True, _
                                                                  Me.RadioButton5.Checked, _
                                                                  Me.RadioButton6.Checked, _
                                                                  Me.RadioButton7.Checked, _
                                                                  Me.RadioButton8.Checked,
                                                                  Me.RadioButton13.Checked)
        ' タイトルの表示位置
        table.Item("compose.camera_pos.int") = string_position(True, _
                                                               Me.RadioButton1.Checked, _
                                                               Me.RadioButton2.Checked, _
                                                               Me.RadioButton3.Checked, _
                                                               Me.RadioButton4.Checked, _
                                                               Me.RadioButton14.Checked)
        ' 設置場所の表示位置
        table.Item("compose.place_pos.int") = string_position(True, _
                                                              Me.RadioButton9.Checked, _
                                                              Me.RadioButton10.Checked, _
                                                              Me.RadioButton11.Checked, _
                                                              Me.RadioButton12.Checked, _
                                                              Me.RadioButton15.Checked)
        ' 日時情報の縁取り有効
        table.Item("compose.timestamp_border.bool") = Me.CheckBox16.Checked
        ' タイトルの縁取り有効
        table.Item("compose.camera_border.bool") = Me.CheckBox21.Checked
        ' 設置場所の縁取り有効
        table.Item("compose.place_border.bool") = Me.CheckBox22.Checked
        ' 日時情報の縁取り色
        table.Item("compose.timestamp_border_color.str") = Me.Label22.Text
        ' タイトルの縁取り色
        table.Item("compose.camera_border_color.str") = Me.Label23.Text
        ' 設置場所の縁取り色
        table.Item("compose.place_border_color.str") = Me.Label24.Text
        ' 日時情報の縁取り幅
        table.Item("compose.timestamp_border_width.int") = Me.NumericUpDown3.Value
        ' タイトルの縁取り幅
        table.Item("compose.camera_border_width.int") = Me.NumericUpDown4.Value
        ' 設置場所の縁取り幅
        table.Item("compose.place_border_width.int") = Me.NumericUpDown5.Value

        ' 撮影画面への合成設定(画面キャプチャ)
        table.Item("compose.capture_flag.bool") = Me.CheckBox75.Checked
        ' 撮影画面への合成設定(合成元ファイル名)
        table.Item("compose.capture_image.str") = Me.TextBox41.Text
        ' 撮影画面への合成設定(不透明度)
        table.Item("compose.capture_alpha.int") = Me.NumericUpDown31.Value

        ' 撮影画面への合成設定(画像合成有効無効)
        table.Item("compose.net_flag.bool") = Me.CheckBox70.Checked
        ' 撮影画面への合成設定(合成元ファイル名)
        table.Item("compose.net_image.str") = Me.TextBox29.Text
        ' 撮影画面への合成設定(不透明度)
        table.Item("compose.net_alpha.int") = Me.NumericUpDown28.Value

        ' 撮影画面へのモザイク設定(有効無効)
        table.Item("compose.net_mozaic_flag.bool") = Me.CheckBox96.Checked
        ' 撮影画面へのモザイク設定モザイク幅
        table.Item("compose.net_mozaic_width.int") = Me.NumericUpDown38.Value
        ' 撮影画面へのモザイク設定モザイク高さ
        table.Item("compose.net_mozaic_height.int") = Me.NumericUpDown40.Value
        ' 動体検知画面も合わせてモザイク設定
        table.Item("compose.net_mozaic_both.bool") = Me.CheckBox103.Checked

        ' グレイスケール有効無効
        table.Item("compose.net_grayscale_flag.bool") = Me.CheckBox109.Checked
        ' グレイスケール合成方法
        table.Item("compose.net_grayscale_mode.int") = get_grayscale_mode()

        ' 画像処理(鮮鋭化)
        table.Item("compose.net_sharp_flag.bool") = Me.CheckBox117.Checked
        ' 画像処理(平滑化)
        table.Item("compose.net_soft_flag.bool") = Me.CheckBox118.Checked
        ' 画像処理(エッジ検出)
        table.Item("compose.net_edge_flag.bool") = Me.CheckBox119.Checked
        ' 画像処理(2値化)
        table.Item("compose.net_2value_flag.bool") = Me.CheckBox112.Checked
        ' 画像処理(2値化閾値)
        table.Item("compose.net_2value_value.int") = Me.NumericUpDown46.Value
        ' 画像処理(ネガポジ反転)
        table.Item("compose.net_nega_flag.bool") = Me.CheckBox114.Checked

        '' 起動時に電源を投入するかどうか
        table.Item("start.power.bool") = Me.CheckBox9.Checked
        '' 起動時に監視を開始するかどうか
        table.Item("start.monitor.bool") = Me.CheckBox7.Checked
        '' 起動時にキャプチャを開始するかどうか
        table.Item("start.capture.bool") = Me.CheckBox8.Checked
        '' 指定時間間隔でのキャプチャを有効無効
        table.Item("start.interval.bool") = Me.CheckBox14.Checked
        '' 動体検知を有効無効
        table.Item("start.motion.bool") = Me.CheckBox37.Checked

        ' キャプチャした静止画のファイル名に********.jpgの「*」の部分を日時情報に使用する場合の桁数
        table.Item("capture.close.int") = Me.NumericUpDown2.Value
        '' スナップショット撮影の感覚
        table.Item("capture.interval.int") = Me.NumericUpDown1.Value
        ' 動体検知以外で静止画を保存する間隔
        table.Item("capture.user_interval.int") = Me.NumericUpDown29.Value

        ' 一定時間、静止画が変化しない場合、画像を送信しない
        table.Item("capture.compare.bool") = Me.CheckBox90.Checked
        ' 一定時間、静止画が変化しない場合、画像を送信しない(判定時間(秒))
        table.Item("capture.compare_time.int") = Me.NumericUpDown33.Value
        ' バッファサイズ
        table.Item("capture.buffer_size.int") = Me.NumericUpDown35.Value

        ' 保存ディレクトリを時刻ディレクトリ化する場合にディレクトリを年/月/日/時で作るか
        table.Item("capture.dirhour.bool") = Me.CheckBox1.Checked
        ' 保存ディレクトリを時刻ディレクトリ化する場合にディレクトリを年/月/日/時/分で作るか
        table.Item("capture.dirmin.bool") = Me.CheckBox2.Checked
        ' 保存ディレクトリを時刻ディレクトリ化する場合にディレクトリを年/月/日/時/分/秒で作るか
        table.Item("capture.dirsec.bool") = Me.CheckBox3.Checked

        ' キャプチャするイメージサイズを変更する
        If Me.TextBox7.Text <> "" Then
            ' Besides caching the size text, this applies it to the capture device right away. An
            ' empty size text skips the call, but the empty string is still stored under
            ' "device.size.str".
            set_capture_resolution(Me.TextBox7.Text)
        End If

        ' タイマー設定保存

        '' カスタムタイマー(起動時刻)を利用するかどうか
        table.Item("start.timer.bool") = Me.CheckBox26.Checked

        '' カスタムタイマー(タイマー操作でメール送信するかどうか)
        table.Item("start.timer_email.bool") = Me.CheckBox125.Checked

        ' タイマー1
        table.Item("start.timer_1_start_flag.bool") = Me.CheckBox44.Checked
        ' The end flag is stored independently of the start flag, so a timer may have only a start
        ' action, only an end action, or both.
        table.Item("start.timer_1_end_flag.bool") = Me.CheckBox45.Checked
        ' timer_value is one variable reused for every later time picker, so each assignment must
        ' come right before the String.Format that reads it.
        Dim timer_value As DateTime = Me.DateTimePicker1.Value
        ' Same "H:M:00" form as the other times: 18:30 is stored as "18:30:00" and 7:00 as
        ' "7:0:00".
        table.Item("start.timer_1_start.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        timer_value = Me.DateTimePicker2.Value
        table.Item("start.timer_1_end.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        ' Detection frame count used by this timer, stored with the flag on the next line.
        table.Item("start.timer_1_detect_frame.int") = Me.NumericUpDown21.Value
        ' True only when RadioButton26 is selected; any other choice in its group is stored as
        ' False.
        table.Item("start.timer_1_detect_flag.bool") = Me.RadioButton26.Checked
        '' タイマー設定の判定に動体検知を追加する
        table.Item("start.timer_1_motion_flag.bool") = Me.CheckBox99.Checked
        '' タイマー設定の判定にインターバルを追加する
        table.Item("start.timer_1_interval_flag.bool") = Me.CheckBox98.Checked

        ' タイマー2
        table.Item("start.timer_2_start_flag.bool") = Me.CheckBox52.Checked
        ' Timer 2 reads DateTimePicker10 for its start and DateTimePicker9 for its end, the
        ' reverse of their numeric order.
        table.Item("start.timer_2_end_flag.bool") = Me.CheckBox51.Checked
        ' Start time of timer 2, taken from DateTimePicker10.
        timer_value = Me.DateTimePicker10.Value
        ' Stored as "H:M:00", like timer 1.
        table.Item("start.timer_2_start.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        ' End time of timer 2, taken from DateTimePicker9.
        timer_value = Me.DateTimePicker9.Value
        ' Stored as "H:M:00", like timer 1.
        table.Item("start.timer_2_end.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        ' Frame count for timer 2's detection condition.
        table.Item("start.timer_2_detect_frame.int") = Me.NumericUpDown22.Value
        ' True only when RadioButton28 is selected.
        table.Item("start.timer_2_detect_flag.bool") = Me.RadioButton28.Checked
        '' タイマー設定の判定に動体検知を追加する
        table.Item("start.timer_2_motion_flag.bool") = Me.CheckBox120.Checked
        '' タイマー設定の判定にインターバルを追加する
        table.Item("start.timer_2_interval_flag.bool") = Me.CheckBox121.Checked

        ' タイマー3
        table.Item("start.timer_3_start_flag.bool") = Me.CheckBox54.Checked
        ' Timer 3 reads DateTimePicker12 for its start and DateTimePicker11 for its end.
        table.Item("start.timer_3_end_flag.bool") = Me.CheckBox53.Checked
        ' Start time of timer 3.
        timer_value = Me.DateTimePicker12.Value
        ' Stored as "H:M:00".
        table.Item("start.timer_3_start.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        ' End time of timer 3.
        timer_value = Me.DateTimePicker11.Value
        ' Stored as "H:M:00".
        table.Item("start.timer_3_end.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        ' Frame count for timer 3's detection condition.
        table.Item("start.timer_3_detect_frame.int") = Me.NumericUpDown23.Value
        ' True only when RadioButton30 is selected.
        table.Item("start.timer_3_detect_flag.bool") = Me.RadioButton30.Checked
        '' タイマー設定の判定に動体検知を追加する
        table.Item("start.timer_3_motion_flag.bool") = Me.CheckBox122.Checked
        '' タイマー設定の判定にインターバルを追加する
        table.Item("start.timer_3_interval_flag.bool") = Me.CheckBox123.Checked


        '' サウンド処理の1時間帯目を実施するかどうか
        table.Item("sound.time_1_flag.bool") = Me.CheckBox30.Checked
        '' サウンド処理の1時間帯目の開始時刻
        timer_value = Me.DateTimePicker3.Value
        ' Sound window 1 start stored as unpadded "H:M:00".
        table.Item("sound.time_1_start.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        '' サウンド処理の1時間帯目の終了時刻
        timer_value = Me.DateTimePicker4.Value
        ' Sound window 1 end, same form. No check is made that the end falls after the start.
        table.Item("sound.time_1_end.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        '' サウンド処理の1時間帯目のファイル名1
        table.Item("sound.time_1_file1.str") = Me.TextBox14.Text
        '' サウンド処理の1時間帯目のファイル名2
        table.Item("sound.time_1_file2.str") = Me.TextBox13.Text
        '' サウンド処理の1時間帯目のファイル名3
        table.Item("sound.time_1_file3.str") = Me.TextBox12.Text
        '' サウンド処理の1時間帯目をファイルベースで処理するかどうか
        table.Item("sound.time_1_folder.bool") = Me.CheckBox55.Checked
        '' サウンド処理の1時間帯目の連続再生するかどうか
        table.Item("sound.time_1_cont_flag.bool") = Me.CheckBox58.Checked
        '' サウンド処理の1時間帯目の無限ループ再生するかどうか
        table.Item("sound.time_1_loop_flag.bool") = Me.CheckBox61.Checked

        '' サウンド処理の2時間帯目を実施するかどうか
        table.Item("sound.time_2_flag.bool") = Me.CheckBox31.Checked
        '' サウンド処理の2時間帯目の開始時刻
        timer_value = Me.DateTimePicker5.Value
        ' Sound window 2 start from DateTimePicker5.
        table.Item("sound.time_2_start.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        '' サウンド処理の2時間帯目の終了時刻
        timer_value = Me.DateTimePicker6.Value
        ' Sound window 2 end from DateTimePicker6.
        table.Item("sound.time_2_end.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        '' サウンド処理の2時間帯目のファイル名1
        table.Item("sound.time_2_file1.str") = Me.TextBox25.Text
        '' サウンド処理の2時間帯目のファイル名2
        table.Item("sound.time_2_file2.str") = Me.TextBox24.Text
        '' サウンド処理の2時間帯目のファイル名3
        table.Item("sound.time_2_file3.str") = Me.TextBox23.Text
        '' サウンド処理の2時間帯目をファイルベースで処理するかどうか
        table.Item("sound.time_2_folder.bool") = Me.CheckBox56.Checked
        '' サウンド処理の2時間帯目の連続再生するかどうか
        table.Item("sound.time_2_cont_flag.bool") = Me.CheckBox59.Checked
        '' サウンド処理の2時間帯目の無限ループ再生するかどうか
        table.Item("sound.time_2_loop_flag.bool") = Me.CheckBox62.Checked

        '' サウンド処理の3時間帯目を実施するかどうか
        table.Item("sound.time_3_flag.bool") = Me.CheckBox32.Checked
        '' サウンド処理の3時間帯目の開始時刻
        timer_value = Me.DateTimePicker7.Value
        ' Sound window 3 start from DateTimePicker7.
        table.Item("sound.time_3_start.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        '' サウンド処理の3時間帯目の終了時刻
        timer_value = Me.DateTimePicker8.Value
        ' Sound window 3 end from DateTimePicker8.
        table.Item("sound.time_3_end.str") = String.Format("{0}:{1}:00", timer_value.Hour, timer_value.Minute)
        '' サウンド処理の3時間帯目のファイル名1
        table.Item("sound.time_3_file1.str") = Me.TextBox28.Text
        '' サウンド処理の3時間帯目のファイル名2
        table.Item("sound.time_3_file2.str") = Me.TextBox27.Text
        '' サウンド処理の3時間帯目のファイル名3
        table.Item("sound.time_3_file3.str") = Me.TextBox26.Text
        '' サウンド処理の3時間帯目をファイルベースで処理するかどうか
        table.Item("sound.time_3_folder.bool") = Me.CheckBox57.Checked
        '' サウンド処理の3時間帯目の連続再生するかどうか
        table.Item("sound.time_3_cont_flag.bool") = Me.CheckBox60.Checked
        '' サウンド処理の3時間帯目の無限ループ再生するかどうか
        table.Item("sound.time_3_loop_flag.bool") = Me.CheckBox63.Checked


        '' サウンド処理の起動時処理を実施するかどうか
        table.Item("sound.wait_flag.bool") = Me.CheckBox47.Checked
        '' サウンド処理の起動時処理で利用するファイル名
        table.Item("sound.wait_file.str") = Me.TextBox32.Text

        '' サウンド処理の処理引き上げ時処理を実施するかどうか
        table.Item("sound.start_flag.bool") = Me.CheckBox48.Checked
        '' サウンド処理の処理引き上げ時処理で利用するファイル名
        table.Item("sound.start_file.str") = Me.TextBox33.Text

        '' インターバルで静止画保存した時に別ディレクトリにも静止画をコピーするかどうか
        table.Item("interval.copy_image.bool") = Me.CheckBox132.Checked
        '' インターバルで静止画保存した時にメール送信を行うかどうか
        table.Item("interval.send_email.bool") = Me.CheckBox131.Checked

        '' インターバルで静止画保存する画像に対して画像処理を有効にするかどうか
        table.Item("interval.image_processing.bool") = Me.CheckBox134.Checked
        '' 動体検知で静止画保存する画像に対して画像処理を有効にするかどうか
        table.Item("motion.image_processing.bool") = Me.CheckBox135.Checked

        ' 動体検知についての設定


        '' 動体検知の産出を行った場合にメールを送信するかどうか
        table.Item("motion.send_email.bool") = Me.CheckBox133.Checked

        ' 起動時に開始する動体検知画面の生存期間
        table.Item("motion.start_time.int") = Me.NumericUpDown20.Value
        ' 検知フレームを連続にするか不連続にするか
        table.Item("motion.detect_flag.bool") = Me.RadioButton20.Checked
        ' Frame count that goes with the continuous or non-continuous choice stored just above.
        table.Item("motion.detect_frame.int") = Me.NumericUpDown14.Value
        ' 連続する時間処理を行うかどうか
        table.Item("motion.cont_flag.bool") = Me.CheckBox33.Checked
        ' 連続時間
        table.Item("motion.cont_time.int") = Me.NumericUpDown16.Value
        ' 停止処理を行うかどうか
        table.Item("motion.stop_flag.bool") = Me.CheckBox25.Checked
        ' 停止時間
        table.Item("motion.stop_time.int") = Me.NumericUpDown15.Value
        '  再開止処理を行うかどうか
        table.Item("motion.restart_flag.bool") = Me.CheckBox39.Checked
        ' 再開時間
        table.Item("motion.restart_time.int") = Me.NumericUpDown17.Value
        ' 判定方法(0. 割合、1. キャパシティ値、２. キャパシティ数値)
        table.Item("motion.unit.int") = Me.ComboBox3.SelectedIndex
        ' 不透明度
        table.Item("motion.alpha.int") = Me.NumericUpDown36.Value

        ' モザイク部分の動体検出条件を合わせる
        table.Item("motion.common_flag.bool") = Me.CheckBox93.Checked
        ' 重複した領域が合った場合に両方のカウンタを増加させる
        table.Item("motion.point_sum_both.bool") = Me.CheckBox104.Checked

        ' 閾値を表示する
        table.Item("motion.disp_threshold_flag.bool") = Me.CheckBox91.Checked
        ' 検知領域を表示する
        table.Item("motion.disp_resion_flag.bool") = Me.CheckBox88.Checked

        ' 条件設定の数
        table.Item("motion.sum.int") = Me.ComboBox6.Items.Count

        ' 条件別の設定
        Dim i As Integer
        ' One group of keys is written per element of move_condition, indexed from 0 to its upper
        ' bound: with three elements the keys run from "motion0.*" to "motion2.*". The count saved
        ' in "motion.sum.int" comes from ComboBox6, not from this array. Keys for higher indexes
        ' already present in a reused table are left in place.
        For i = 0 To move_condition.GetUpperBound(0)
            ' Left edge of condition i's detection area.
            table.Item("motion" & CStr(i) & ".x.int") = move_condition(i).x
            ' Top edge of condition i's detection area.
            table.Item("motion" & CStr(i) & ".y.int") = move_condition(i).y
            ' Width of condition i's area.
            table.Item("motion" & CStr(i) & ".width.int") = move_condition(i).width
            ' Height of condition i's area.
            table.Item("motion" & CStr(i) & ".height.int") = move_condition(i).height
            ' Display name of condition i.
            table.Item("motion" & CStr(i) & ".name.str") = move_condition(i).name
            ' Whether condition i takes part in detection.
            table.Item("motion" & CStr(i) & ".enabled_flag.bool") = move_condition(i).enabled_flag
            ' Intensity flag of condition i.
            table.Item("motion" & CStr(i) & ".intensity_flag.bool") = move_condition(i).intensity_flag
            ' Precision value of condition i.
            table.Item("motion" & CStr(i) & ".precision.int") = move_condition(i).precision
            ' Level value of condition i.
            table.Item("motion" & CStr(i) & ".level.int") = move_condition(i).level
            ' Point-sum value of condition i.
            table.Item("motion" & CStr(i) & ".point_sum.int") = move_condition(i).point_sum
            ' Detection threshold that goes with point_sum.
            table.Item("motion" & CStr(i) & ".point_sum_detect.int") = _
                             move_condition(i).point_sum_detect
            ' Layer index of condition i.
            table.Item("motion" & CStr(i) & ".layer_index.int") = _
                             move_condition(i).layer_index
        Next

        ' 動体検知部分の設定

        '' 動体検知した時に情報をコメント合成するかどうか
        table.Item("motion.compose_status.bool") = Me.CheckBox42.Checked
        '' 動体検知した時に時刻情報をコメント合成するかどうか
        table.Item("motion.compose_time.bool") = Me.CheckBox49.Checked

        ' 動体検知した場合に別ディレクトリにも静止画を保存するか
        table.Item("motion.copy_image.bool") = Me.CheckBox50.Checked
        ' コピー先のイメージファイルのパス
        table.Item("motion.copy_image_path.str") = Me.TextBox38.Text
        ' コピー先のイメージファイルの形式
        table.Item("motion.format.str") = Me.ComboBox4.SelectedItem
        ' JPEG保存形式時の画像品質
        table.Item("motion.quality.int") = Me.TrackBar2.Value
        ' 回転
        table.Item("motion.rotate_flag.bool") = Me.CheckBox43.Checked

        ' サムネイル処理をする場合には高さを指定する
        table.Item("motion.thumb_height.int") = Me.NumericUpDown18.Value
        ' サムネイル処理をする場合には幅を指定する
        table.Item("motion.thumb_width.int") = Me.NumericUpDown19.Value

        ' アニメーション処理をする
        table.Item("motion.animation_flag.bool") = Me.CheckBox69.Checked
        ' アニメーション処理を行う場合のフレーム数
        table.Item("motion.animation_frame.int") = Me.NumericUpDown26.Value

        ' アニメーション動体検知結果をコメント合成する
        table.Item("motion.animation_compose_flag.bool") = Me.CheckBox89.Checked
        ' アニメーション動体検知結果をコメント合成する場合のフレーム数
        table.Item("motion.animation_compose_frame.int") = Me.NumericUpDown32.Value
        ' アニメーション動体検知結果をコメント合成する場合の不透明度
        table.Item("motion.animation_compose_alpha.int") = Me.NumericUpDown34.Value

        ' 過去画像の自動削除を行うかどうか
        table.Item("motion.auto_delete_flag.bool") = Me.CheckBox68.Checked
        ' 動体検知画像を何日間保存するか
        table.Item("motion.auto_delete_day.int") = Me.NumericUpDown25.Value
        ' 動体検知での自動削除実行時刻
        basic_time = Me.DateTimePicker14.Value
        table.Item("motion.auto_delete_time.str") = String.Format("{0}:{1}:00", basic_time.Hour, basic_time.Minute)

        ' 保存ディレクトリを時刻ディレクトリ化する場合にディレクトリを年/月/日で作るか
        table.Item("motion.dirymd.bool") = Me.CheckBox65.Checked
        ' 保存ディレクトリを時刻ディレクトリ化する場合にディレクトリを年/月/日/時で作るか
        table.Item("motion.dirhour.bool") = Me.CheckBox66.Checked
        ' 保存ディレクトリを時刻ディレクトリ化する場合にディレクトリを年/月/日/時/分で作るか
        table.Item("motion.dirmin.bool") = Me.CheckBox67.Checked

        ' メール設定
        ' メールの題名
        table.Item("mail.subject.str") = Me.TextBox15.Text
        ' SMTP認証を行うかどうか
        table.Item("mail.smtp_auth_flag.bool") = Me.CheckBox38.Checked
        ' SMTP認証を行う場合の方式
        If RadioButton22.Checked Then
            ' Each authentication radio button is tested separately. If none is checked, the key
            ' keeps its earlier value, or stays absent in a new table.
            table.Item("mail.smtp_auth_type.int") = 0
        End If
        ' Type 1 is stored when RadioButton23 is checked.
        If RadioButton23.Checked Then
            ' Overwrites any value written above, so the last checked button in this sequence
            ' decides.
            table.Item("mail.smtp_auth_type.int") = 1
        End If
        ' Type 2 is stored when RadioButton24 is checked.
        If RadioButton24.Checked Then
            ' Type 2, written last, wins if more than one of these buttons were checked.
            table.Item("mail.smtp_auth_type.int") = 2
        End If

        ' SMTPサーバーのポート
        Try
            ' CInt throws on empty or non-numeric text, which drops into the fallback below.
            table.Item("mail.smtp_port.int") = CInt(TextBox21.Text)
        Catch ex As Exception
            ' Text that is not a number is stored as the standard SMTP port 25 instead of stopping
            ' the save. The text box itself is left unchanged.
            table.Item("mail.smtp_port.int") = 25
        End Try

        ' メールの送信元
        table.Item("mail.from.str") = Me.TextBox20.Text
        ' メールの送信元の名称
        table.Item("mail.from_name.str") = Me.TextBox35.Text
        ' SMTPサーバー
        table.Item("mail.smtp_server.str") = Me.TextBox18.Text
        ' SMTPユーザー(SMTP認証を行う場合に利用)
        table.Item("mail.user.str") = Me.TextBox16.Text
        ' SMTPパスワード(SMTP認証を行う場合に利用)
        table.Item("mail.pass.str") = Me.TextBox17.Text

        ' 送信先メールアドレスの設定
        ' メール送信先1を有効にするかどうか
        table.Item("mail.email_1_flag.bool") = Me.CheckBox36.Checked
        ' メール送信先1が画像添付可能かどうか
        table.Item("mail.email_1_attach.bool") = Me.CheckBox27.Checked
        ' メール送信先1がインターバル実行時に通知を受けられるかどうか
        table.Item("mail.email_1_interval_flag.bool") = Me.CheckBox19.Checked
        ' メール送信先1が動体検知実行時に通知を受けられるかどうか
        table.Item("mail.email_1_motion_flag.bool") = Me.CheckBox81.Checked
        ' メール送信先1が動体検知レポートを受けられるかどうか
        table.Item("mail.email_1_report_flag.bool") = Me.CheckBox84.Checked
        ' メール送信先1のメールアドレス
        table.Item("mail.email_1.str") = Me.TextBox9.Text

        ' メール送信先2を有効にするかどうか
        table.Item("mail.email_2_flag.bool") = Me.CheckBox35.Checked
        ' メール送信先2が画像添付可能かどうか
        table.Item("mail.email_2_attach.bool") = Me.CheckBox28.Checked
        ' メール送信先2がインターバル実行時に通知を受けられるかどうか
        table.Item("mail.email_2_interval_flag.bool") = Me.CheckBox129.Checked
        ' メール送信先2が動体検知実行時に通知を受けられるかどうか
        table.Item("mail.email_2_motion_flag.bool") = Me.CheckBox82.Checked
        ' メール送信先2が動体検知レポートを受けられるかどうか
        table.Item("mail.email_2_report_flag.bool") = Me.CheckBox85.Checked
        ' メール送信先2のメールアドレス
        table.Item("mail.email_2.str") = Me.TextBox10.Text

        ' メール送信先3を有効にするかどうか
        table.Item("mail.email_3_flag.bool") = Me.CheckBox34.Checked
        ' メール送信先3が画像添付可能かどうか
        table.Item("mail.email_3_attach.bool") = Me.CheckBox29.Checked
        ' メール送信先3がインターバル実行時に通知を受けられるかどうか
        table.Item("mail.email_3_interval_flag.bool") = Me.CheckBox130.Checked
        ' メール送信先3が動体検知実行時に通知を受けられるかどうか
        table.Item("mail.email_3_motion_flag.bool") = Me.CheckBox83.Checked
        ' メール送信先3が動体検知レポートを受けられるかどうか
        table.Item("mail.email_3_report_flag.bool") = Me.CheckBox86.Checked
        ' メール送信先3のメールアドレス
        table.Item("mail.email_3.str") = Me.TextBox11.Text

        ' メール送信時のタイムアウト(10000 > 指定されたタイムアウト時間[ms])
        Try
            ' Same pattern as the port: text that cannot be converted throws and falls back.
            table.Item("mail.timeout.int") = CInt(Me.TextBox39.Text)
        Catch ex As Exception
            ' Text that is not a number is stored as 10000 ms.
            table.Item("mail.timeout.int") = 10000
        End Try

        ' 静止画送信機能を有効にするか
        table.Item("server.snap_flag.bool") = Me.CheckBox17.Checked
        ' 静止画送信機能のポート番号
        table.Item("server.snap_port.int") = Me.NumericUpDown27.Value
        ' 静止画送信機能を有効にするメールアドレス
        Me.TextBox22.Text = Me.TextBox22.Text.Replace(vbCrLf, ",")
        ' The line breaks in TextBox22 were replaced by commas on the line before, so one address
        ' per line ends up saved as a single comma-separated string. The text box is rewritten
        ' too, so after saving it shows the comma form.
        table.Item("server.snap_email.str") = Me.TextBox22.Text

        ' 日時指定で画像を送信する場合の時刻情報
        table.Item("server.pic_time_flag.bool") = Me.CheckBox78.Checked
        ' The times listed in ListBox2 are turned into one string by get_listbox_time_str before
        ' being stored.
        table.Item("server.pic_time_time.str") = get_listbox_time_str(Me.ListBox2)
        ' インターバルタイマーでの静止画を送信
        table.Item("server.pic_interval_flag.bool") = Me.CheckBox79.Checked
        ' 動体検知で静止画を送信
        table.Item("server.pic_motion_flag.bool") = Me.CheckBox41.Checked
        ' スナップショットで画像を送信
        table.Item("server.pic_snap_flag.bool") = Me.CheckBox80.Checked
        ' メールの自動実行結果で送信
        table.Item("server.pic_report_flag.bool") = Me.CheckBox18.Checked

        ' 定時メール通知を送信するか
        table.Item("report.flag.bool") = Me.CheckBox71.Checked
        ' 定時メール通知にイメージを添付するか
        table.Item("report.attach.bool") = Me.CheckBox72.Checked
        ' 定時メール通知で添付したイメージファイルを削除するか
        table.Item("report.delete.bool") = Me.CheckBox74.Checked
        ' 定時実行時刻
        table.Item("report.capture_time.str") = get_listbox_time_str(Me.ListBox1)
        ' 定時メール送信時刻
        basic_time = Me.DateTimePicker15.Value
        ' Report send time from DateTimePicker15, stored as unpadded "H:M:00".
        table.Item("report.send_time.str") = String.Format("{0}:{1}:00", basic_time.Hour, basic_time.Minute)
        ' 定時メール送信情報にログを添付するか
        table.Item("report.log_send.bool") = Me.CheckBox102.Checked
        ' 定時メール送信時にログをクリアするか
        table.Item("report.log_clear.bool") = Me.CheckBox116.Checked
        ' 定時実行レポートメール送信時に画像処理が行われている状態にするかどうか
        table.Item("report.image_processing.bool") = Me.CheckBox136.Checked

        ' プレビュー連動
        ' プレビュー連動にチェックを入れているかどうか
        Dim disp_name As String = ""
        ' disp_name is built up from the checkbox and the radio buttons below, with "/" between
        ' parts.
        disp_name = ""
        ' "VIDEO" is the first part when CheckBox100 is checked.
        If Me.CheckBox100.Checked Then
            ' Starts the name; the block below may append a capture or net part.
            disp_name = "VIDEO"
        End If
        ' RadioButton31 takes priority over RadioButton32 because of the ElseIf.
        If Me.RadioButton31.Checked Then
            ' The separator is added only when "VIDEO" is already present, so there is never a
            ' leading "/".
            If disp_name <> "" Then
                ' For example, CheckBox100 with RadioButton31 gives "VIDEO/CAPTURE".
                disp_name = disp_name & "/"
            End If
            ' Without CheckBox100 the result is just "CAPTURE".
            disp_name = disp_name & "CAPTURE"
        ElseIf Me.RadioButton32.Checked Then
            ' Same separator rule for the net choice.
            If disp_name <> "" Then
                ' Gives "VIDEO/NET" when CheckBox100 is also checked.
                disp_name = disp_name & "/"
            End If
            ' Without CheckBox100 the result is just "NET".
            disp_name = disp_name & "NET"
        End If
        ' Can be an empty string when no checkbox or radio button above is selected.
        table.Item("monitor.disp_name.str") = disp_name

        ' プレビュー起動コマンド
        table.Item("snapviewer.cmd.str") = Me.TextBox40.Text

        ' ログサイズ
        table.Item("log.logsize.int") = Me.NumericUpDown47.Value

        ' ファイルにログを出力する
        table.Item("log.file_flag.bool") = Me.CheckBox127.Checked
        ' テキストボックスにログを出力する
        table.Item("log.text_flag.bool") = Me.CheckBox128.Checked
        ' すべてのログを出力する
        table.Item("log.disp_all_log.bool") = Me.CheckBox101.Checked

        ' Needed for a newly created table. A reused table is the same object, so this re-stores
        ' the same reference.
        InitValue.Item(no) = table
    End Sub

    ''' <summary>
    ''' 指定された設定情報をファイルに書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Public Function save_profile(ByVal no As Integer) As Boolean
        ' The screen is copied into the cache first, so the file receives what is currently shown
        ' rather than older cached values.
        save_profile2InitValue(no)
        Dim profile_filename As String

        ' Reads back the table that save_profile2InitValue just stored for this number.
        Dim table As Hashtable = CType(InitValue.Item(no), Hashtable)

        ' String-format specifiers such as S have no effect on strings, and D prints the number in
        ' decimal: with ApplicationName X and no 2 the path is ApplicationPath\X_2.ini.
        profile_filename = Path.Combine(ApplicationPath, String.Format("{0:S}_{1:D}.ini", ApplicationName, no))
        ' The whole table, including any marker keys it holds at this point, is passed to the
        ' writer. Its Boolean result decides whether the markers change.
        Dim ret As Boolean = lib_common.write_ini_file(profile_filename, table)
        ' 書き込みに成功した場合にはキャッシュに反映
        If ret = True Then
            ' On success the table is marked as written.
            table.Item("_file_flag") = True
            ' On success the unsaved marker is removed. The ContainsKey check avoids depending on
            ' Remove for a missing key.
            If table.ContainsKey("_init_flag") Then
                ' Removes the marker, so the combo handler no longer asks to save this profile.
                table.Remove("_init_flag")
            End If
            ' Same object as already cached; stored again to keep the cache entry explicit.
            InitValue.Item(no) = table
        End If
        ' On failure the cache still holds the screen values, and any "_init_flag" is kept.
        Return ret
    End Function

    ''' <summary>
    ''' 指定された設定ファイルを削除する
    ''' </summary>
    ''' <remarks></remarks>
    Public Function delete_profile(ByVal no As Integer) As Boolean
        ' Uses the same naming rule as save_profile, so it targets the file that save_profile
        ' writes for this number.
        Dim profile_filename As String = Path.Combine(ApplicationPath, String.Format("{0:S}_{1:D}.ini", ApplicationName, no))
        ' A missing file returns False with nothing deleted.
        If Not File.Exists(profile_filename) Then
            ' The cache in InitValue is not touched either way.
            Return False
        Else
            ' File.Delete throws on failures such as denied access or a locked file; those
            ' exceptions are not caught here.
            File.Delete(profile_filename)
        End If

        ' Success is judged by the file no longer existing afterwards.
        Return Not File.Exists(profile_filename)
    End Function




    ''' <summary>
    ''' Runs when the user picks another profile number. It may save or discard the current profile,
    ''' then loads the chosen one and refreshes the save button and capture.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Code that changes ComboBox2 itself, as in the failed-save branch below, clears
        ' flag_profile_combo so this handler returns at once instead of running again.
        If flag_profile_combo = False Then
            ' Nothing is saved or loaded while the flag is cleared.
            Exit Sub
        End If

        ' The selected item is converted to an Integer profile number; non-numeric items make CInt
        ' throw.
        Dim profile_no As Integer = CInt(Me.ComboBox2.SelectedItem)

        ' table first holds the current profile's cache, then the cache of the newly loaded
        ' profile.
        Dim table As Hashtable

        ' 現在のプロファイルの設定を読み込む
        table = CType(InitValue.Item(ApplicationCurrentProfile), Hashtable)

        ' 設定が変更されている場合には保存をうながす
        If table IsNot Nothing AndAlso _
           profile_no <> ApplicationCurrentProfile AndAlso _
           table.ContainsKey("_init_flag") Then
            ' The prompt appears only when the current profile has a cached table, a different
            ' number was chosen, and that table is still marked unsaved.
            Dim message As String = ""
            ' The message names the current profile number, not the newly selected one.
            message = "プロファイル番号[" & ApplicationCurrentProfile & "]の設定が変更されています。設定をファイルに保存しますか？"
            ' Yes writes the file.
            message = message & vbCrLf & "(1)保存する場合は「はい(Y)」"
            ' No copies the screen into the cache only.
            message = message & vbCrLf & "(2)保存せずキャッシュに反映する時は「いいえ(N)」"
            ' Cancel returns to the cached values.
            message = message & vbCrLf & "(3)キャッシュの情報に戻したい場合は「キャンセル」"
            ' Continues the explanation of option (2).
            message = message & vbCrLf & "のどれかをクリックしてください。なお、いったん(2)でキャッシュに反映した後に"
            ' Warns that the save button may end up disabled, which matches the Cancel branch
            ' removing "_init_flag".
            message = message & vbCrLf & "プロファイル番号を変更して(3)を選択した場合は「保存」ボタンが無効になります。ご容赦ください。"
            ' Yes, No or Cancel.
            Dim res As System.Windows.Forms.DialogResult = MessageBox.Show(message, ApplicationName,
                                                      MessageBoxButtons.YesNoCancel)

            ' Closing the dialog with the window button also yields Cancel, so it takes the Case
            ' Else path.
            Select Case res
                ' Writes the current profile, including what is on screen, before switching.
                Case Windows.Forms.DialogResult.Yes
                    ' 「はい」が選択された時の処理
                    If Not save_profile(ApplicationCurrentProfile) Then
                        ' Disables this handler while the combo box is set back programmatically.
                        flag_profile_combo = False
                        ' プロファイル番号をもとに戻す
                        Me.ComboBox2.SelectedItem = ApplicationCurrentProfile
                        ' Tells the user the save failed.
                        MessageBox.Show("設定を保存できませんでした", _
                                        ApplicationName)
                        ' Re-enabled only after the selection has been restored.
                        flag_profile_combo = True
                        ' The profile does not switch when the save fails.
                        Exit Sub
                    End If
                ' The screen values are kept in memory only; the table keeps "_init_flag" and the
                ' save button state follows from it later.
                Case Windows.Forms.DialogResult.No
                    ' 「いいえ」が選択された時の処理
                    ' キャッシュに情報を反映
                    save_profile2InitValue(ApplicationCurrentProfile)
                ' The screen edits are not copied into the cache, and removing the marker makes
                ' the cached table count as saved, so switching back later leaves the save button
                ' disabled.
                Case Else
                    '' 以前のキャッシュ情報を捨てる
                    table.Remove("_init_flag")
                    ' Re-stores the same table object.
                    InitValue.Item(ApplicationCurrentProfile) = table
            End Select
        End If

        ' パネル操作が無効な状態にする
        flag_change_panel = False

        '' プロファイル番号のプロファイル情報を読み込む
        If Not Me.load_profile(profile_no) Then
            ' Profile 0 is the fallback for every other number, so when it cannot be loaded it is
            ' rebuilt from init_profile, shown, and written to its file.
            If profile_no = 0 Then
                ' 最初の場合には例外
                InitValue.Item(profile_no) = Me.init_profile()
                ' Fills the controls from the default table.
                Me.load_profile(profile_no)
                ' Writes the defaults; save_profile first copies the just-loaded controls back
                ' into the cache.
                Me.save_profile(profile_no)
            Else
                ' Remembered only for the message, because profile_no is replaced.
                Dim failed_no As Integer = profile_no
                ' Falls back to profile 0, which also becomes the current profile below.
                profile_no = 0
                ' The result of this load is not checked.
                Me.load_profile(profile_no)
                ' Tells the user which number failed to load.
                MessageBox.Show("指定されたプロファイル(" & failed_no & ")を読み込めなかったのでデフォルトプロファイルを読み込みました", _
                                ApplicationName)
            End If
        End If

        ' 現在のプロファイル番号を設定
        ApplicationCurrentProfile = profile_no

        '' パネル操作が有効な状態にする
        flag_change_panel = True

        ' The monitor form's title is refreshed from the newly loaded settings.
        frmMon.Text = get_camera_text()

        ' 未保存の設定かどうかで保存ボタンの状態を切り替える
        table = CType(InitValue.Item(profile_no), Hashtable)
        ' Assumes a table for profile_no is cached after loading. Unsaved settings enable the save
        ' button, and saved ones disable it.
        If table.ContainsKey("_init_flag") Then
            ' The profile still holds settings that have not been written.
            enable_save()
        Else
            ' The cached profile matches its file.
            disable_save()
        End If

        ' プレビュー画面でキャプチャしている場合にキャプチャ処理をやり直す
        If CheckBox12.Checked Then
            ' Setting Checked to False and then True raises CheckedChanged twice, so capture stops
            ' and starts again with the new profile's settings.
            CheckBox12.Checked = False
            ' Restarts capture with the newly loaded settings.
            CheckBox12.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' 保存ボタンを押した時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub do_save_button()
        ' save_profile copies the screen into the cache first, then writes the file.
        If Not save_profile(ApplicationCurrentProfile) Then
            ' On failure the cache keeps the screen values and the save button stays as it was.
            MessageBox.Show("プロファイル番号(" & ApplicationCurrentProfile & ")の設定情報を書き込めませんでした", ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' 現在のプロファイル番号にイニシャライズフラグを持たない設定を追加
            Dim table As Hashtable = _
                 CType(InitValue.Item(ApplicationCurrentProfile), Hashtable)
            ' Leaves the current profile's table marked as written with no unsaved marker before
            ' the button is disabled.
            table.Item("_file_flag") = True
            ' Hashtable.Remove does nothing when the key is missing.
            table.Remove("_init_flag")
            ' Same object as already cached.
            InitValue.Item(ApplicationCurrentProfile) = table

            ' The save button stays disabled until something marks the settings unsaved again.
            disable_save()
        End If
    End Sub
    ''' <summary>
    ''' 保存ボタンを押した時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' All the save logic is in do_save_button.
        do_save_button()
    End Sub

    ''' <summary>
    ''' 読込ボタン: 現在のプロファイルの設定ファイルを読み直して画面に反映する
    ''' </summary>
    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        ' On failure the controls and the save button are left as they were.
        If Not read_profile(ApplicationCurrentProfile) Then
            ' Shows an error naming the profile number that could not be read.
            MessageBox.Show("プロファイル番号(" & ApplicationCurrentProfile & ")の設定ファイルを読み込めませんでした", ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Nothing on screen changes when reading fails.
            Exit Sub
        End If
        ' flag_change_panel is cleared while load_profile fills the controls and set again right
        ' after.
        flag_change_panel = False
        ' The result of this load is not checked.
        load_profile(ApplicationCurrentProfile)
        ' Panel handling is active again.
        flag_change_panel = True
        ' Title refreshed to match the reloaded settings.
        frmMon.Text = get_camera_text()
        ' The screen now matches the file, so there is nothing to save.
        disable_save()
    End Sub

    ''' <summary>
    ''' 書込ボタン: 設定キャッシュのすべてのプロファイルをそれぞれの設定ファイルに書き込む
    ''' </summary>
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        ' 現在のプロファイルは画面の内容をキャッシュに反映してから書き込む
        save_profile2InitValue(ApplicationCurrentProfile)
        ' Collects the numbers of profiles that failed, each with a leading space: failures on 1
        ' and 3 give " 1 3", trimmed to "1 3" in the message.
        Dim failed As String = ""
        ' Loops over a copied list of InitValue's keys, each converted to Integer. Every cached
        ' profile is written, not only the current one.
        For Each no As Integer In New ArrayList(InitValue.Keys)
            ' The cached table for this profile number.
            Dim table As Hashtable = CType(InitValue.Item(no), Hashtable)
            ' Same file naming as save_profile and delete_profile.
            Dim profile_filename As String = Path.Combine(ApplicationPath, String.Format("{0:S}_{1:D}.ini", ApplicationName, no))
            ' A write that fails leaves that table's markers unchanged, so the profile still
            ' counts as unsaved.
            If lib_common.write_ini_file(profile_filename, table) Then
                ' Marks a successfully written table.
                table.Item("_file_flag") = True
                ' Hashtable.Remove does nothing when the key is missing.
                table.Remove("_init_flag")
            Else
                ' Profiles that failed are listed in the message afterwards.
                failed = failed & " " & no
            End If
        Next
        ' The save button is disabled only when every profile was written.
        If failed <> "" Then
            ' Lists the failed profile numbers.
            MessageBox.Show("プロファイル番号(" & failed.Trim() & ")の設定情報を書き込めませんでした", ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Every cached profile now matches its file.
            disable_save()
        End If
    End Sub

    ''' <summary>
    ''' タイマー情報ボタン: 各タイマーの状態を表示する
    ''' </summary>
    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        ' Shows the text built by get_timer_info in a plain message box.
        MessageBox.Show(get_timer_info(), ApplicationName)
    End Sub

    ''' <summary>
    ''' Builds one line per timer, in the form name:state(Interval ms), for example
    ''' "時刻表示(Timer2):動作中(1000ミリ秒)". timers and names are paired by index, so both arrays must keep
    ''' the same order and length.
    ''' </summary>
    Function get_timer_info() As String
        ' The last entry is a timer on frmServer, not on this form.
        Dim timers() As System.Windows.Forms.Timer = {Timer1, Timer2, Timer3, Timer4, Timer5, frmServer.Timer1}
        ' Labels in the same order as the timers array.
        Dim names() As String = {"基本キャプチャ(Timer1)", "時刻表示(Timer2)", "スケジュール(Timer3)", _
                                 "レポート・自動削除(Timer4)", "検知領域表示(Timer5)", "静止画サーバー(Timer1)"}
        ' Lines are appended to ret.
        Dim ret As String = ""
        ' Walks the paired arrays by index.
        For i As Integer = 0 To timers.Length - 1
            ' Defaults to the stopped label.
            Dim state As String = "停止中"
            ' Enabled decides between the running and stopped labels.
            If timers(i).Enabled Then state = "動作中"
            ' Interval is shown even for stopped timers; each line ends with a CRLF.
            ret &= String.Format("{0}:{1}({2}ミリ秒)", names(i), state, timers(i).Interval) & vbCrLf
        Next
        ' The text ends with a trailing CRLF.
        Return ret
    End Function

End Class
