Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeMailImageReportTabs()

        Me.GroupBox13.Controls.Add(Me.Label96)
        Me.GroupBox13.Controls.Add(Me.TextBox35)
        Me.GroupBox13.Controls.Add(Me.Label95)
        Me.GroupBox13.Controls.Add(Me.Label85)
        Me.GroupBox13.Controls.Add(Me.Label88)
        Me.GroupBox13.Controls.Add(Me.TextBox21)
        Me.GroupBox13.Controls.Add(Me.Label87)
        Me.GroupBox13.Controls.Add(Me.TextBox20)
        Me.GroupBox13.Controls.Add(Me.Label86)
        Me.GroupBox13.Controls.Add(Me.Button28)
        Me.GroupBox13.Controls.Add(Me.CheckBox38)
        Me.GroupBox13.Controls.Add(Me.TextBox18)
        Me.GroupBox13.Controls.Add(Me.Label75)
        Me.GroupBox13.Controls.Add(Me.TextBox17)
        Me.GroupBox13.Controls.Add(Me.TextBox16)
        Me.GroupBox13.Controls.Add(Me.Label74)
        Me.GroupBox13.Controls.Add(Me.Label73)
        Me.GroupBox13.Controls.Add(Me.Label72)
        Me.GroupBox13.Controls.Add(Me.TextBox15)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(553, 197)
        Me.GroupBox13.TabIndex = 150
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "メール送信設定"
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(309, 175)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(239, 12)
        Me.Label93.TabIndex = 185
        Me.Label93.Text = "画像形式がBMP,PNGの時は長めにしてください"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(146, 175)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(161, 12)
        Me.Label110.TabIndex = 184
        Me.Label110.Text = "ミリ秒(0～100000) (標準:10000)"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox39
        '
        Me.TextBox39.Location = New System.Drawing.Point(88, 171)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(54, 19)
        Me.TextBox39.TabIndex = 182
        Me.TextBox39.Text = "10000"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(6, 174)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(82, 12)
        Me.Label105.TabIndex = 181
        Me.Label105.Text = "接続タイムアウト"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(266, 118)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(281, 16)
        Me.Label98.TabIndex = 180
        Me.Label98.Text = "(*)テスト接続時のみSMTP認証種別の設定が有効"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RadioButton24
        '
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Location = New System.Drawing.Point(332, 92)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(55, 16)
        Me.RadioButton24.TabIndex = 179
        Me.RadioButton24.Text = "PLAIN"
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'RadioButton23
        '
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Location = New System.Drawing.Point(332, 74)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(56, 16)
        Me.RadioButton23.TabIndex = 178
        Me.RadioButton23.Text = "LOGIN"
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Checked = True
        Me.RadioButton22.Location = New System.Drawing.Point(331, 55)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(85, 16)
        Me.RadioButton22.TabIndex = 177
        Me.RadioButton22.TabStop = True
        Me.RadioButton22.Text = "CRAM-MD5"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Enabled = False
        Me.Label97.Location = New System.Drawing.Point(437, 170)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(17, 12)
        Me.Label97.TabIndex = 176
        Me.Label97.Text = "→"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label97.Visible = False
        '
        'TextBox37
        '
        Me.TextBox37.Enabled = False
        Me.TextBox37.Location = New System.Drawing.Point(454, 167)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(94, 19)
        Me.TextBox37.TabIndex = 175
        Me.TextBox37.Visible = False
        '
        'TextBox36
        '
        Me.TextBox36.Enabled = False
        Me.TextBox36.Location = New System.Drawing.Point(308, 166)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(94, 19)
        Me.TextBox36.TabIndex = 174
        Me.TextBox36.Visible = False
        '
        'Button52
        '
        Me.Button52.Enabled = False
        Me.Button52.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button52.Location = New System.Drawing.Point(400, 166)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(37, 19)
        Me.Button52.TabIndex = 173
        Me.Button52.Text = "MD5"
        Me.Button52.UseVisualStyleBackColor = True
        Me.Button52.Visible = False
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(406, 96)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(111, 12)
        Me.Label96.TabIndex = 172
        Me.Label96.Text = "サブミッションポート:587"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox35
        '
        Me.TextBox35.Location = New System.Drawing.Point(138, 70)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(174, 19)
        Me.TextBox35.TabIndex = 171
        Me.TextBox35.Text = "WebCameraSnap"
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(8, 70)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(75, 12)
        Me.Label95.TabIndex = 170
        Me.Label95.Text = "差出人の名前"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(297, 17)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(180, 12)
        Me.Label85.TabIndex = 169
        Me.Label85.Text = "「開始」「継続」「終了」の文字を付加"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(406, 74)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(101, 12)
        Me.Label88.TabIndex = 168
        Me.Label88.Text = "SMTP標準ポート:25"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(454, 49)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(54, 19)
        Me.TextBox21.TabIndex = 167
        Me.TextBox21.Text = "587"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(421, 35)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(87, 12)
        Me.Label87.TabIndex = 166
        Me.Label87.Text = "SMTPポート番号"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(138, 41)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(174, 19)
        Me.TextBox20.TabIndex = 165
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(8, 41)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(125, 19)
        Me.Label86.TabIndex = 164
        Me.Label86.Text = "差出人のアドレス(From)"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button28
        '
        Me.Button28.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button28.Location = New System.Drawing.Point(316, 137)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(185, 23)
        Me.Button28.TabIndex = 163
        Me.Button28.Text = "SMTPサーバにテスト接続"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'CheckBox38
        '
        Me.CheckBox38.AutoSize = True
        Me.CheckBox38.Checked = True
        Me.CheckBox38.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox38.Location = New System.Drawing.Point(328, 35)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.Size = New System.Drawing.Size(78, 16)
        Me.CheckBox38.TabIndex = 162
        Me.CheckBox38.Text = "SMTP認証"
        Me.CheckBox38.UseVisualStyleBackColor = True
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(138, 96)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(174, 19)
        Me.TextBox18.TabIndex = 161
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(8, 99)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(109, 12)
        Me.Label75.TabIndex = 160
        Me.Label75.Text = "SMTPサーバ名(送信)"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(64, 147)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox17.Size = New System.Drawing.Size(191, 19)
        Me.TextBox17.TabIndex = 159
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(64, 121)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(191, 19)
        Me.TextBox16.TabIndex = 158
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(5, 150)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(52, 12)
        Me.Label74.TabIndex = 157
        Me.Label74.Text = "パスワード"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(5, 124)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(56, 12)
        Me.Label73.TabIndex = 156
        Me.Label73.Text = "ユーザーID"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(8, 17)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(29, 12)
        Me.Label72.TabIndex = 155
        Me.Label72.Text = "件名"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(47, 14)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(243, 19)
        Me.TextBox15.TabIndex = 154
        Me.TextBox15.Text = "WebCameraSnap"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label52)
        Me.GroupBox16.Controls.Add(Me.Label130)
        Me.GroupBox16.Controls.Add(Me.Label129)
        Me.GroupBox16.Controls.Add(Me.Label100)
        Me.GroupBox16.Controls.Add(Me.Label106)
        Me.GroupBox16.Controls.Add(Me.Label107)
        Me.GroupBox16.Controls.Add(Me.Label108)
        Me.GroupBox16.Controls.Add(Me.ComboBox4)
        Me.GroupBox16.Controls.Add(Me.Label109)
        Me.GroupBox16.Controls.Add(Me.TrackBar2)
        Me.GroupBox16.Controls.Add(Me.Label82)
        Me.GroupBox16.Controls.Add(Me.CheckBox43)
        Me.GroupBox16.Controls.Add(Me.Label84)
        Me.GroupBox16.Controls.Add(Me.NumericUpDown19)
        Me.GroupBox16.Controls.Add(Me.Label83)
        Me.GroupBox16.Controls.Add(Me.Label81)
        Me.GroupBox16.Controls.Add(Me.NumericUpDown18)
        Me.GroupBox16.Location = New System.Drawing.Point(8, 333)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(553, 134)
        Me.GroupBox16.TabIndex = 24
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "メールに添付する画像"
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(255, 96)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(247, 34)
        Me.Label52.TabIndex = 198
        Me.Label52.Text = "縮小画像の一時保存場所は、インターバル＞「画像を保存するフォルダー名」のフォルダーです"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(124, 113)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(49, 12)
        Me.Label130.TabIndex = 138
        Me.Label130.Text = "(1～640)"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(193, 85)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(49, 12)
        Me.Label129.TabIndex = 137
        Me.Label129.Text = "(1～640)"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(286, 43)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(17, 12)
        Me.Label100.TabIndex = 136
        Me.Label100.Text = "75"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(339, 17)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(41, 12)
        Me.Label106.TabIndex = 133
        Me.Label106.Text = "高画質"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(146, 17)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(41, 12)
        Me.Label107.TabIndex = 131
        Me.Label107.Text = "低画質"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(225, 43)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(66, 12)
        Me.Label108.TabIndex = 134
        Me.Label108.Text = "JPEG品質  "
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"JPEG", "PNG", "BMP"})
        Me.ComboBox4.Location = New System.Drawing.Point(66, 20)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(72, 20)
        Me.ComboBox4.TabIndex = 129
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(9, 25)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(53, 12)
        Me.Label109.TabIndex = 130
        Me.Label109.Text = "画像形式"
        '
        'TrackBar2
        '
        Me.TrackBar2.AutoSize = False
        Me.TrackBar2.Location = New System.Drawing.Point(188, 11)
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(151, 42)
        Me.TrackBar2.TabIndex = 132
        Me.TrackBar2.TickFrequency = 5
        Me.TrackBar2.Value = 75
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(253, 61)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(250, 30)
        Me.Label82.TabIndex = 127
        Me.Label82.Text = "(*)横長の原画を携帯電話などの縦長の画面で見る場合に有効です"
        '
        'CheckBox43
        '
        Me.CheckBox43.AutoSize = True
        Me.CheckBox43.Checked = True
        Me.CheckBox43.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox43.Location = New System.Drawing.Point(10, 56)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Size = New System.Drawing.Size(237, 16)
        Me.CheckBox43.TabIndex = 126
        Me.CheckBox43.Text = "検出した画像を90度右に回転させてから縮小"
        Me.CheckBox43.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(152, 85)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(42, 12)
        Me.Label84.TabIndex = 125
        Me.Label84.Text = "ピクセル"
        '
        'NumericUpDown19
        '
        Me.NumericUpDown19.Location = New System.Drawing.Point(31, 111)
        Me.NumericUpDown19.Maximum = New Decimal(New Integer() {640, 0, 0, 0})
        Me.NumericUpDown19.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown19.Name = "NumericUpDown19"
        Me.NumericUpDown19.Size = New System.Drawing.Size(44, 19)
        Me.NumericUpDown19.TabIndex = 124
        Me.NumericUpDown19.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label83
        '
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.Location = New System.Drawing.Point(9, 75)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(92, 34)
        Me.Label83.TabIndex = 123
        Me.Label83.Text = "縮小画像サイズ"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(81, 113)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(42, 12)
        Me.Label81.TabIndex = 17
        Me.Label81.Text = "ピクセル"
        '
        'NumericUpDown18
        '
        Me.NumericUpDown18.Location = New System.Drawing.Point(108, 83)
        Me.NumericUpDown18.Maximum = New Decimal(New Integer() {640, 0, 0, 0})
        Me.NumericUpDown18.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown18.Name = "NumericUpDown18"
        Me.NumericUpDown18.Size = New System.Drawing.Size(44, 19)
        Me.NumericUpDown18.TabIndex = 15
        Me.NumericUpDown18.Value = New Decimal(New Integer() {240, 0, 0, 0})
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox22)
        Me.TabPage2.Controls.Add(Me.TextBox31)
        Me.TabPage2.Controls.Add(Me.Label146)
        Me.TabPage2.Location = New System.Drawing.Point(4, 38)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(566, 470)
        Me.TabPage2.TabIndex = 10
        Me.TabPage2.Text = "レポート"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.CheckBox136)
        Me.GroupBox22.Controls.Add(Me.CheckBox116)
        Me.GroupBox22.Controls.Add(Me.CheckBox102)
        Me.GroupBox22.Controls.Add(Me.CheckBox71)
        Me.GroupBox22.Controls.Add(Me.Label151)
        Me.GroupBox22.Controls.Add(Me.CheckBox74)
        Me.GroupBox22.Controls.Add(Me.CheckBox72)
        Me.GroupBox22.Controls.Add(Me.Button62)
        Me.GroupBox22.Controls.Add(Me.Label154)
        Me.GroupBox22.Controls.Add(Me.DateTimePicker15)
        Me.GroupBox22.Controls.Add(Me.Label160)
        Me.GroupBox22.Controls.Add(Me.ListBox1)
        Me.GroupBox22.Controls.Add(Me.Button56)
        Me.GroupBox22.Controls.Add(Me.Button58)
        Me.GroupBox22.Controls.Add(Me.Button57)
        Me.GroupBox22.Controls.Add(Me.Label163)
        Me.GroupBox22.Controls.Add(Me.DateTimePicker16)
        Me.GroupBox22.Controls.Add(Me.Label162)
        Me.GroupBox22.Controls.Add(Me.Label161)
        Me.GroupBox22.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(558, 265)
        Me.GroupBox22.TabIndex = 205
        Me.GroupBox22.TabStop = False
        '
        'CheckBox136
        '
        Me.CheckBox136.AutoSize = True
        Me.CheckBox136.Location = New System.Drawing.Point(21, 161)
        Me.CheckBox136.Name = "CheckBox136"
        Me.CheckBox136.Size = New System.Drawing.Size(164, 16)
        Me.CheckBox136.TabIndex = 207
        Me.CheckBox136.Text = "保存する時に画像処理を行う"
        Me.CheckBox136.UseVisualStyleBackColor = True
        '
        'CheckBox116
        '
        Me.CheckBox116.AutoSize = True
        Me.CheckBox116.Checked = True
        Me.CheckBox116.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox116.Location = New System.Drawing.Point(21, 243)
        Me.CheckBox116.Name = "CheckBox116"
        Me.CheckBox116.Size = New System.Drawing.Size(167, 16)
        Me.CheckBox116.TabIndex = 206
        Me.CheckBox116.Text = "メール送信後にログをクリアする"
        Me.CheckBox116.UseVisualStyleBackColor = True
        '
        'CheckBox102
        '
        Me.CheckBox102.AutoSize = True
        Me.CheckBox102.Checked = True
        Me.CheckBox102.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox102.Location = New System.Drawing.Point(7, 221)
        Me.CheckBox102.Name = "CheckBox102"
        Me.CheckBox102.Size = New System.Drawing.Size(128, 16)
        Me.CheckBox102.TabIndex = 205
        Me.CheckBox102.Text = "ログの内容も通知する"
        Me.CheckBox102.UseVisualStyleBackColor = True
        '
        'CheckBox71
        '
        Me.CheckBox71.AutoSize = True
        Me.CheckBox71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox71.Location = New System.Drawing.Point(10, 0)
        Me.CheckBox71.Name = "CheckBox71"
        Me.CheckBox71.Size = New System.Drawing.Size(177, 16)
        Me.CheckBox71.TabIndex = 183
        Me.CheckBox71.Text = "レポートを定期的にメールで送信"
        Me.CheckBox71.UseVisualStyleBackColor = True
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(170, 15)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(298, 12)
        Me.Label151.TabIndex = 185
        Me.Label151.Text = "メール送信先の有効にチェックが入っているアドレスに通知します"
        '
        'CheckBox74
        '
        Me.CheckBox74.AutoSize = True
        Me.CheckBox74.Checked = True
        Me.CheckBox74.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox74.Location = New System.Drawing.Point(21, 185)
        Me.CheckBox74.Name = "CheckBox74"
        Me.CheckBox74.Size = New System.Drawing.Size(154, 16)
        Me.CheckBox74.TabIndex = 204
        Me.CheckBox74.Text = "メール送信後に画像を削除"
        Me.CheckBox74.UseVisualStyleBackColor = True
        '
        'CheckBox72
        '
        Me.CheckBox72.AutoSize = True
        Me.CheckBox72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox72.Location = New System.Drawing.Point(7, 55)
        Me.CheckBox72.Name = "CheckBox72"
        Me.CheckBox72.Size = New System.Drawing.Size(210, 16)
        Me.CheckBox72.TabIndex = 184
        Me.CheckBox72.Text = "指定時刻にキャプチャーした画像を添付"
        Me.CheckBox72.UseVisualStyleBackColor = True
        '
        'Button62
        '
        Me.Button62.Location = New System.Drawing.Point(438, 221)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(114, 37)
        Me.Button62.TabIndex = 203
        Me.Button62.Text = "レポートをテスト送信"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(170, 33)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(309, 12)
        Me.Label154.TabIndex = 186
        Me.Label154.Text = "メール送信先の添付が有効になっている場合、画像を添付します"
        '
        'DateTimePicker15
        '
        Me.DateTimePicker15.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker15.Location = New System.Drawing.Point(91, 28)
        Me.DateTimePicker15.Name = "DateTimePicker15"
        Me.DateTimePicker15.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker15.TabIndex = 189
        Me.DateTimePicker15.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(25, 80)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(83, 12)
        Me.Label160.TabIndex = 190
        Me.Label160.Text = "キャプチャー時刻"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(193, 73)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(77, 136)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 191
        '
        'Button56
        '
        Me.Button56.Location = New System.Drawing.Point(141, 131)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(40, 23)
        Me.Button56.TabIndex = 192
        Me.Button56.Text = "削除"
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Button58
        '
        Me.Button58.Location = New System.Drawing.Point(277, 165)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(146, 44)
        Me.Button58.TabIndex = 198
        Me.Button58.Text = "指定時刻にキャプチャーした画像の保存先を開く"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button57
        '
        Me.Button57.Location = New System.Drawing.Point(141, 102)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(40, 23)
        Me.Button57.TabIndex = 193
        Me.Button57.Text = "追加"
        Me.Button57.UseVisualStyleBackColor = True
        '
        'Label163
        '
        Me.Label163.Location = New System.Drawing.Point(277, 111)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(266, 34)
        Me.Label163.TabIndex = 197
        Me.Label163.Text = "画像はインターバル＞「画像を保存するフォルダー名」のフォルダーに保存します"
        '
        'DateTimePicker16
        '
        Me.DateTimePicker16.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker16.Location = New System.Drawing.Point(111, 77)
        Me.DateTimePicker16.Name = "DateTimePicker16"
        Me.DateTimePicker16.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker16.TabIndex = 194
        Me.DateTimePicker16.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'Label162
        '
        Me.Label162.Location = New System.Drawing.Point(277, 56)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(266, 44)
        Me.Label162.TabIndex = 196
        Me.Label162.Text = "「メール送信後に画像を削除」にチェックを入れると、レポート送信後とプログラム終了時に指定時刻にキャプ" & _
            "チャーした画像を削除します"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(8, 31)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(81, 12)
        Me.Label161.TabIndex = 195
        Me.Label161.Text = "メール送信時刻"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(6, 310)
        Me.TextBox31.Multiline = True
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox31.Size = New System.Drawing.Size(509, 154)
        Me.TextBox31.TabIndex = 201
        Me.TextBox31.Visible = False
        '
        'Label146
        '
        Me.Label146.Location = New System.Drawing.Point(11, 291)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(246, 16)
        Me.Label146.TabIndex = 202
        Me.Label146.Text = "指定時刻に撮影した画像ファイル名"
        Me.Label146.Visible = False
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label218)
        Me.TabPage12.Controls.Add(Me.Label217)
        Me.TabPage12.Controls.Add(Me.Label212)
        Me.TabPage12.Controls.Add(Me.GroupBox2)
        Me.TabPage12.Location = New System.Drawing.Point(4, 38)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(566, 470)
        Me.TabPage12.TabIndex = 12
        Me.TabPage12.Text = "画像処理"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label218
        '
        Me.Label218.ForeColor = System.Drawing.Color.Red
        Me.Label218.Location = New System.Drawing.Point(20, 381)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(309, 33)
        Me.Label218.TabIndex = 248
        Me.Label218.Text = "(*)レポートの画像に画像処理を行うよう指定されている場合は、レポートメールの送信時に画像処理を行いま" & _
            "せん。"
        '
        'Label217
        '
        Me.Label217.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label217.Location = New System.Drawing.Point(5, 339)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(459, 42)
        Me.Label217.TabIndex = 247
        Me.Label217.Text = "インターバルで取得した画像、動き検出で取得した画像、レポートで取得した画像については、それぞれの設定" & _
            "画面において「保存する時に画像処理を行う」にチェックが入っていると画像処理を行います。"
        '
        'Label212
        '
        Me.Label212.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label212.Location = New System.Drawing.Point(5, 319)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(550, 18)
        Me.Label212.TabIndex = 246
        Me.Label212.Text = "メールに添付する画像、モニター画面に表示する画像に対して指定された画像処理を行います。"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label125)
        Me.GroupBox2.Controls.Add(Me.Label102)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown46)
        Me.GroupBox2.Controls.Add(Me.TrackBar17)
        Me.GroupBox2.Controls.Add(Me.Label208)
        Me.GroupBox2.Controls.Add(Me.Label148)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.CheckBox114)
        Me.GroupBox2.Controls.Add(Me.CheckBox112)
        Me.GroupBox2.Controls.Add(Me.RadioButton38)
        Me.GroupBox2.Controls.Add(Me.RadioButton37)
        Me.GroupBox2.Controls.Add(Me.RadioButton36)
        Me.GroupBox2.Controls.Add(Me.RadioButton35)
        Me.GroupBox2.Controls.Add(Me.RadioButton34)
        Me.GroupBox2.Controls.Add(Me.CheckBox109)
        Me.GroupBox2.Controls.Add(Me.CheckBox103)
        Me.GroupBox2.Controls.Add(Me.TrackBar6)
        Me.GroupBox2.Controls.Add(Me.Label194)
        Me.GroupBox2.Controls.Add(Me.CheckBox70)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown40)
        Me.GroupBox2.Controls.Add(Me.Button76)
        Me.GroupBox2.Controls.Add(Me.TrackBar16)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown28)
        Me.GroupBox2.Controls.Add(Me.Label193)
        Me.GroupBox2.Controls.Add(Me.Label170)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown38)
        Me.GroupBox2.Controls.Add(Me.Button69)
        Me.GroupBox2.Controls.Add(Me.Label192)
        Me.GroupBox2.Controls.Add(Me.Label168)
        Me.GroupBox2.Controls.Add(Me.TrackBar15)
        Me.GroupBox2.Controls.Add(Me.Label153)
        Me.GroupBox2.Controls.Add(Me.CheckBox96)
        Me.GroupBox2.Controls.Add(Me.TextBox29)
        Me.GroupBox2.Controls.Add(Me.Label189)
        Me.GroupBox2.Controls.Add(Me.Label152)
        Me.GroupBox2.Controls.Add(Me.Button46)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(553, 304)
        Me.GroupBox2.TabIndex = 211
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "画像処理"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(345, 158)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(192, 12)
        Me.Label125.TabIndex = 247
        Me.Label125.Text = "(閾値より明るいピクセルを白色にします)"
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(297, 157)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(50, 15)
        Me.Label102.TabIndex = 235
        Me.Label102.Text = "(0-255)"
        '
        'NumericUpDown46
        '
        Me.NumericUpDown46.Location = New System.Drawing.Point(240, 155)
        Me.NumericUpDown46.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown46.Name = "NumericUpDown46"
        Me.NumericUpDown46.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown46.TabIndex = 233
        Me.NumericUpDown46.Value = New Decimal(New Integer() {127, 0, 0, 0})
        '
        'TrackBar17
        '
        Me.TrackBar17.AutoSize = False
        Me.TrackBar17.LargeChange = 8
        Me.TrackBar17.Location = New System.Drawing.Point(130, 154)
        Me.TrackBar17.Maximum = 255
        Me.TrackBar17.Name = "TrackBar17"
        Me.TrackBar17.Size = New System.Drawing.Size(111, 20)
        Me.TrackBar17.SmallChange = 4
        Me.TrackBar17.TabIndex = 234
        Me.TrackBar17.TickFrequency = 32
        Me.TrackBar17.Value = 127
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Location = New System.Drawing.Point(102, 158)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(29, 12)
        Me.Label208.TabIndex = 246
        Me.Label208.Text = "閾値"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(14, 58)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(202, 12)
        Me.Label148.TabIndex = 245
        Me.Label148.Text = "(*)以下の画像処理を行う前に合成します"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label149)
        Me.Panel4.Controls.Add(Me.CheckBox119)
        Me.Panel4.Controls.Add(Me.CheckBox117)
        Me.Panel4.Controls.Add(Me.Label126)
        Me.Panel4.Controls.Add(Me.CheckBox118)
        Me.Panel4.Location = New System.Drawing.Point(6, 200)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(541, 97)
        Me.Panel4.TabIndex = 244
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(79, 70)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(209, 12)
        Me.Label149.TabIndex = 244
        Me.Label149.Text = "(実行前にグレースケール処理を実施します)"
        '
        'CheckBox119
        '
        Me.CheckBox119.AutoSize = True
        Me.CheckBox119.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox119.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox119.Location = New System.Drawing.Point(6, 68)
        Me.CheckBox119.Name = "CheckBox119"
        Me.CheckBox119.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox119.TabIndex = 242
        Me.CheckBox119.Text = "輪郭抽出"
        Me.CheckBox119.UseVisualStyleBackColor = True
        '
        'CheckBox117
        '
        Me.CheckBox117.AutoSize = True
        Me.CheckBox117.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox117.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox117.Location = New System.Drawing.Point(6, 46)
        Me.CheckBox117.Name = "CheckBox117"
        Me.CheckBox117.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox117.TabIndex = 240
        Me.CheckBox117.Text = "シャープネス"
        Me.CheckBox117.UseVisualStyleBackColor = True
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(5, 5)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(166, 12)
        Me.Label126.TabIndex = 243
        Me.Label126.Text = "以下の機能は実験的なものです。"
        '
        'CheckBox118
        '
        Me.CheckBox118.AutoSize = True
        Me.CheckBox118.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox118.Location = New System.Drawing.Point(6, 24)
        Me.CheckBox118.Name = "CheckBox118"
        Me.CheckBox118.Size = New System.Drawing.Size(68, 16)
        Me.CheckBox118.TabIndex = 241
        Me.CheckBox118.Text = "ソフトネス"
        Me.CheckBox118.UseVisualStyleBackColor = True
        '
        'CheckBox114
        '
        Me.CheckBox114.AutoSize = True
        Me.CheckBox114.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox114.Location = New System.Drawing.Point(12, 178)
        Me.CheckBox114.Name = "CheckBox114"
        Me.CheckBox114.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox114.TabIndex = 237
        Me.CheckBox114.Text = "ネガティブ"
        Me.CheckBox114.UseVisualStyleBackColor = True
        '
        'CheckBox112
        '
        Me.CheckBox112.AutoSize = True
        Me.CheckBox112.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox112.Location = New System.Drawing.Point(12, 156)
        Me.CheckBox112.Name = "CheckBox112"
        Me.CheckBox112.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox112.TabIndex = 232
        Me.CheckBox112.Text = "二値化"
        Me.CheckBox112.UseVisualStyleBackColor = True
        '
        'RadioButton38
        '
        Me.RadioButton38.AutoSize = True
        Me.RadioButton38.Location = New System.Drawing.Point(303, 132)
        Me.RadioButton38.Name = "RadioButton38"
        Me.RadioButton38.Size = New System.Drawing.Size(35, 16)
        Me.RadioButton38.TabIndex = 230
        Me.RadioButton38.TabStop = True
        Me.RadioButton38.Text = "青"
        Me.RadioButton38.UseVisualStyleBackColor = True
        '
        'RadioButton37
        '
        Me.RadioButton37.AutoSize = True
        Me.RadioButton37.Location = New System.Drawing.Point(262, 132)
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton37.Size = New System.Drawing.Size(35, 16)
        Me.RadioButton37.TabIndex = 229
        Me.RadioButton37.TabStop = True
        Me.RadioButton37.Text = "緑"
        Me.RadioButton37.UseVisualStyleBackColor = True
        '
        'RadioButton36
        '
        Me.RadioButton36.AutoSize = True
        Me.RadioButton36.Location = New System.Drawing.Point(221, 132)
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton36.Size = New System.Drawing.Size(35, 16)
        Me.RadioButton36.TabIndex = 228
        Me.RadioButton36.TabStop = True
        Me.RadioButton36.Text = "赤"
        Me.RadioButton36.UseVisualStyleBackColor = True
        '
        'RadioButton35
        '
        Me.RadioButton35.AutoSize = True
        Me.RadioButton35.Location = New System.Drawing.Point(170, 132)
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton35.TabIndex = 227
        Me.RadioButton35.TabStop = True
        Me.RadioButton35.Text = "通常"
        Me.RadioButton35.UseVisualStyleBackColor = True
        '
        'RadioButton34
        '
        Me.RadioButton34.AutoSize = True
        Me.RadioButton34.Checked = True
        Me.RadioButton34.Location = New System.Drawing.Point(109, 132)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton34.TabIndex = 226
        Me.RadioButton34.TabStop = True
        Me.RadioButton34.Text = "高品位"
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'CheckBox109
        '
        Me.CheckBox109.AutoSize = True
        Me.CheckBox109.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox109.Location = New System.Drawing.Point(12, 131)
        Me.CheckBox109.Name = "CheckBox109"
        Me.CheckBox109.Size = New System.Drawing.Size(90, 16)
        Me.CheckBox109.TabIndex = 224
        Me.CheckBox109.Text = "グレースケール"
        Me.CheckBox109.UseVisualStyleBackColor = True
        '
        'CheckBox103
        '
        Me.CheckBox103.AutoSize = True
        Me.CheckBox103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox103.Location = New System.Drawing.Point(368, 96)
        Me.CheckBox103.Name = "CheckBox103"
        Me.CheckBox103.Size = New System.Drawing.Size(128, 16)
        Me.CheckBox103.TabIndex = 223
        Me.CheckBox103.Text = "縦と横のサイズを連動"
        Me.CheckBox103.UseVisualStyleBackColor = True
        '
        'TrackBar6
        '
        Me.TrackBar6.AutoSize = False
        Me.TrackBar6.Location = New System.Drawing.Point(347, 16)
        Me.TrackBar6.Maximum = 100
        Me.TrackBar6.Name = "TrackBar6"
        Me.TrackBar6.Size = New System.Drawing.Size(111, 20)
        Me.TrackBar6.TabIndex = 199
        Me.TrackBar6.TickFrequency = 10
        Me.TrackBar6.Value = 50
        '
        'Label194
        '
        Me.Label194.Location = New System.Drawing.Point(317, 109)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(50, 15)
        Me.Label194.TabIndex = 222
        Me.Label194.Text = "(2-500)"
        '
        'CheckBox70
        '
        Me.CheckBox70.AutoSize = True
        Me.CheckBox70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox70.Location = New System.Drawing.Point(9, 14)
        Me.CheckBox70.Name = "CheckBox70"
        Me.CheckBox70.Size = New System.Drawing.Size(115, 16)
        Me.CheckBox70.TabIndex = 180
        Me.CheckBox70.Text = "画像ファイルを合成"
        Me.CheckBox70.UseVisualStyleBackColor = True
        '
        'NumericUpDown40
        '
        Me.NumericUpDown40.Location = New System.Drawing.Point(260, 107)
        Me.NumericUpDown40.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown40.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown40.Name = "NumericUpDown40"
        Me.NumericUpDown40.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown40.TabIndex = 219
        Me.NumericUpDown40.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Button76
        '
        Me.Button76.Location = New System.Drawing.Point(11, 32)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(44, 20)
        Me.Button76.TabIndex = 210
        Me.Button76.Text = "開く"
        Me.Button76.UseVisualStyleBackColor = True
        '
        'TrackBar16
        '
        Me.TrackBar16.AutoSize = False
        Me.TrackBar16.LargeChange = 2
        Me.TrackBar16.Location = New System.Drawing.Point(146, 106)
        Me.TrackBar16.Maximum = 500
        Me.TrackBar16.Minimum = 1
        Me.TrackBar16.Name = "TrackBar16"
        Me.TrackBar16.Size = New System.Drawing.Size(111, 20)
        Me.TrackBar16.SmallChange = 2
        Me.TrackBar16.TabIndex = 221
        Me.TrackBar16.TickFrequency = 50
        Me.TrackBar16.Value = 8
        '
        'NumericUpDown28
        '
        Me.NumericUpDown28.Location = New System.Drawing.Point(378, 41)
        Me.NumericUpDown28.Name = "NumericUpDown28"
        Me.NumericUpDown28.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown28.TabIndex = 181
        Me.NumericUpDown28.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label193
        '
        Me.Label193.Location = New System.Drawing.Point(102, 110)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(52, 15)
        Me.Label193.TabIndex = 220
        Me.Label193.Text = "縦サイズ"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(435, 45)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(49, 12)
        Me.Label170.TabIndex = 198
        Me.Label170.Text = "(0～100)"
        '
        'NumericUpDown38
        '
        Me.NumericUpDown38.Location = New System.Drawing.Point(260, 84)
        Me.NumericUpDown38.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown38.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown38.Name = "NumericUpDown38"
        Me.NumericUpDown38.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown38.TabIndex = 213
        Me.NumericUpDown38.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Button69
        '
        Me.Button69.Location = New System.Drawing.Point(57, 32)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(44, 20)
        Me.Button69.TabIndex = 209
        Me.Button69.Text = "表示"
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Label192
        '
        Me.Label192.Location = New System.Drawing.Point(317, 87)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(50, 15)
        Me.Label192.TabIndex = 218
        Me.Label192.Text = "(2-500)"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(320, 22)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(29, 12)
        Me.Label168.TabIndex = 200
        Me.Label168.Text = "透明"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TrackBar15
        '
        Me.TrackBar15.AutoSize = False
        Me.TrackBar15.LargeChange = 2
        Me.TrackBar15.Location = New System.Drawing.Point(146, 83)
        Me.TrackBar15.Maximum = 500
        Me.TrackBar15.Minimum = 1
        Me.TrackBar15.Name = "TrackBar15"
    End Sub
End Class
