Partial Class FrmTop
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeExperimentTabs()
        '
        'TrackBar15
        '
        Me.TrackBar15.Size = New System.Drawing.Size(111, 20)
        Me.TrackBar15.SmallChange = 2
        Me.TrackBar15.TabIndex = 217
        Me.TrackBar15.TickFrequency = 50
        Me.TrackBar15.Value = 8
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(455, 22)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(41, 12)
        Me.Label153.TabIndex = 201
        Me.Label153.Text = "不透明"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CheckBox96
        '
        Me.CheckBox96.AutoSize = True
        Me.CheckBox96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox96.Location = New System.Drawing.Point(12, 83)
        Me.CheckBox96.Name = "CheckBox96"
        Me.CheckBox96.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox96.TabIndex = 215
        Me.CheckBox96.Text = "モザイク"
        Me.CheckBox96.UseVisualStyleBackColor = True
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(103, 32)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(134, 19)
        Me.TextBox29.TabIndex = 178
        '
        'Label189
        '
        Me.Label189.Location = New System.Drawing.Point(102, 87)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(52, 15)
        Me.Label189.TabIndex = 214
        Me.Label189.Text = "横サイズ"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(321, 45)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(53, 12)
        Me.Label152.TabIndex = 202
        Me.Label152.Text = "不透明度"
        '
        'Button46
        '
        Me.Button46.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button46.Location = New System.Drawing.Point(240, 31)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(70, 22)
        Me.Button46.TabIndex = 179
        Me.Button46.Text = "画像選択"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox1)
        Me.TabPage8.Controls.Add(Me.NumericUpDown27)
        Me.TabPage8.Controls.Add(Me.Button17)
        Me.TabPage8.Controls.Add(Me.CheckBox115)
        Me.TabPage8.Controls.Add(Me.CheckBox111)
        Me.TabPage8.Controls.Add(Me.Label140)
        Me.TabPage8.Controls.Add(Me.Label141)
        Me.TabPage8.Controls.Add(Me.CheckBox113)
        Me.TabPage8.Controls.Add(Me.Label90)
        Me.TabPage8.Controls.Add(Me.Label89)
        Me.TabPage8.Controls.Add(Me.TextBox22)
        Me.TabPage8.Controls.Add(Me.Label80)
        Me.TabPage8.Controls.Add(Me.CheckBox17)
        Me.TabPage8.Controls.Add(Me.Label207)
        Me.TabPage8.Location = New System.Drawing.Point(4, 38)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(566, 470)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "実験1"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button74)
        Me.GroupBox1.Controls.Add(Me.CheckBox18)
        Me.GroupBox1.Controls.Add(Me.Label155)
        Me.GroupBox1.Controls.Add(Me.Button73)
        Me.GroupBox1.Controls.Add(Me.Button72)
        Me.GroupBox1.Controls.Add(Me.Button71)
        Me.GroupBox1.Controls.Add(Me.Button70)
        Me.GroupBox1.Controls.Add(Me.CheckBox80)
        Me.GroupBox1.Controls.Add(Me.CheckBox79)
        Me.GroupBox1.Controls.Add(Me.Label78)
        Me.GroupBox1.Controls.Add(Me.CheckBox78)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker17)
        Me.GroupBox1.Controls.Add(Me.CheckBox41)
        Me.GroupBox1.Controls.Add(Me.Button66)
        Me.GroupBox1.Controls.Add(Me.ListBox2)
        Me.GroupBox1.Controls.Add(Me.Button67)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(9, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(503, 120)
        Me.GroupBox1.TabIndex = 208
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "pic_mail転送"
        '
        'Button74
        '
        Me.Button74.Enabled = False
        Me.Button74.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button74.Location = New System.Drawing.Point(159, 97)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(56, 16)
        Me.Button74.TabIndex = 217
        Me.Button74.Text = "サーバ設定"
        Me.Button74.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(6, 97)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(150, 16)
        Me.CheckBox18.TabIndex = 216
        Me.CheckBox18.Text = "レポートキャプチャ時に送信"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'Label155
        '
        Me.Label155.Location = New System.Drawing.Point(344, 64)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(154, 45)
        Me.Label155.TabIndex = 215
        Me.Label155.Text = "サーバは各送信毎に設定できるのが好ましいですが当面は共通の１つとします"
        '
        'Button73
        '
        Me.Button73.Enabled = False
        Me.Button73.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button73.Location = New System.Drawing.Point(131, 78)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(56, 16)
        Me.Button73.TabIndex = 214
        Me.Button73.Text = "サーバ設定"
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Button72
        '
        Me.Button72.Enabled = False
        Me.Button72.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button72.Location = New System.Drawing.Point(131, 59)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(56, 16)
        Me.Button72.TabIndex = 213
        Me.Button72.Text = "サーバ設定"
        Me.Button72.UseVisualStyleBackColor = True
        '
        'Button71
        '
        Me.Button71.Enabled = False
        Me.Button71.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button71.Location = New System.Drawing.Point(131, 40)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(56, 16)
        Me.Button71.TabIndex = 212
        Me.Button71.Text = "サーバ設定"
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Button70
        '
        Me.Button70.Enabled = False
        Me.Button70.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button70.Location = New System.Drawing.Point(131, 21)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(56, 16)
        Me.Button70.TabIndex = 210
        Me.Button70.Text = "サーバ設定"
        Me.Button70.UseVisualStyleBackColor = True
        '
        'CheckBox80
        '
        Me.CheckBox80.AutoSize = True
        Me.CheckBox80.Location = New System.Drawing.Point(6, 78)
        Me.CheckBox80.Name = "CheckBox80"
        Me.CheckBox80.Size = New System.Drawing.Size(123, 16)
        Me.CheckBox80.TabIndex = 211
        Me.CheckBox80.Text = "撮影クリック時に送信"
        Me.CheckBox80.UseVisualStyleBackColor = True
        '
        'CheckBox79
        '
        Me.CheckBox79.AutoSize = True
        Me.CheckBox79.Location = New System.Drawing.Point(6, 41)
        Me.CheckBox79.Name = "CheckBox79"
        Me.CheckBox79.Size = New System.Drawing.Size(125, 16)
        Me.CheckBox79.TabIndex = 210
        Me.CheckBox79.Text = "インターバル時に送信"
        Me.CheckBox79.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(343, 19)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(154, 45)
        Me.Label78.TabIndex = 209
        Me.Label78.Text = "定期的に観測記録を付ける時に利用。pic_mail転送の設定は、「サーバ設定」をクリック。"
        '
        'CheckBox78
        '
        Me.CheckBox78.AutoSize = True
        Me.CheckBox78.Location = New System.Drawing.Point(6, 22)
        Me.CheckBox78.Name = "CheckBox78"
        Me.CheckBox78.Size = New System.Drawing.Size(123, 16)
        Me.CheckBox78.TabIndex = 208
        Me.CheckBox78.Text = "指定した時刻に送信"
        Me.CheckBox78.UseVisualStyleBackColor = True
        '
        'DateTimePicker17
        '
        Me.DateTimePicker17.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker17.Location = New System.Drawing.Point(188, 20)
        Me.DateTimePicker17.Name = "DateTimePicker17"
        Me.DateTimePicker17.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker17.TabIndex = 207
        Me.DateTimePicker17.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'CheckBox41
        '
        Me.CheckBox41.AutoSize = True
        Me.CheckBox41.Location = New System.Drawing.Point(6, 59)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.Size = New System.Drawing.Size(114, 16)
        Me.CheckBox41.TabIndex = 161
        Me.CheckBox41.Text = "動き検出時に送信"
        Me.CheckBox41.UseVisualStyleBackColor = True
        '
        'Button66
        '
        Me.Button66.Location = New System.Drawing.Point(217, 42)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(40, 22)
        Me.Button66.TabIndex = 206
        Me.Button66.Text = "追加"
        Me.Button66.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(261, 19)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(77, 76)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 204
        '
        'Button67
        '
        Me.Button67.Location = New System.Drawing.Point(217, 66)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(40, 22)
        Me.Button67.TabIndex = 205
        Me.Button67.Text = "削除"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'NumericUpDown27
        '
        Me.NumericUpDown27.Location = New System.Drawing.Point(305, 147)
        Me.NumericUpDown27.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown27.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown27.Name = "NumericUpDown27"
        Me.NumericUpDown27.Size = New System.Drawing.Size(66, 19)
        Me.NumericUpDown27.TabIndex = 172
        Me.NumericUpDown27.Value = New Decimal(New Integer() {48918, 0, 0, 0})
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(436, 143)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(79, 23)
        Me.Button17.TabIndex = 71
        Me.Button17.Text = "サーバ設定"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'CheckBox115
        '
        Me.CheckBox115.AutoSize = True
        Me.CheckBox115.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox115.Location = New System.Drawing.Point(401, 413)
        Me.CheckBox115.Name = "CheckBox115"
        Me.CheckBox115.Size = New System.Drawing.Size(58, 16)
        Me.CheckBox115.TabIndex = 238
        Me.CheckBox115.Text = "イラスト"
        Me.CheckBox115.UseVisualStyleBackColor = True
        '
        'CheckBox111
        '
        Me.CheckBox111.AutoSize = True
        Me.CheckBox111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox111.Location = New System.Drawing.Point(401, 368)
        Me.CheckBox111.Name = "CheckBox111"
        Me.CheckBox111.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox111.TabIndex = 231
        Me.CheckBox111.Text = "平滑処理"
        Me.CheckBox111.UseVisualStyleBackColor = True
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(376, 149)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(55, 12)
        Me.Label140.TabIndex = 171
        Me.Label140.Text = "(1-65535)"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(215, 149)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(81, 12)
        Me.Label141.TabIndex = 169
        Me.Label141.Text = "受付ポート番号"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox113
        '
        Me.CheckBox113.AutoSize = True
        Me.CheckBox113.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox113.Location = New System.Drawing.Point(401, 390)
        Me.CheckBox113.Name = "CheckBox113"
        Me.CheckBox113.Size = New System.Drawing.Size(104, 16)
        Me.CheckBox113.TabIndex = 236
        Me.CheckBox113.Text = "オプティカルフロー"
        Me.CheckBox113.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(32, 149)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(175, 17)
        Me.Label90.TabIndex = 165
        Me.Label90.Text = "コマンドを受け付けるメールアドレス"
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(39, 229)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(473, 17)
        Me.Label89.TabIndex = 164
        Me.Label89.Text = "カンマ(,)で区切って複数個記述できます。制限しない場合は空白のままにしてください。"
        '
        'TextBox22
        '
        Me.TextBox22.AcceptsReturn = True
        Me.TextBox22.Location = New System.Drawing.Point(34, 168)
        Me.TextBox22.MaxLength = 0
        Me.TextBox22.Multiline = True
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox22.Size = New System.Drawing.Size(404, 59)
        Me.TextBox22.TabIndex = 163
        '
        'Label80
        '
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.Location = New System.Drawing.Point(87, 129)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(328, 15)
        Me.Label80.TabIndex = 162
        Me.Label80.Text = "外部からの指示でキャプチャしたり、動きを検出する際に設定します"
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox17.Location = New System.Drawing.Point(6, 129)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(75, 16)
        Me.CheckBox17.TabIndex = 70
        Me.CheckBox17.Text = "ｻｰﾊﾞ起動"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'Label207
        '
        Me.Label207.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label207.Location = New System.Drawing.Point(2, 2)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(517, 466)
        Me.Label207.TabIndex = 252
        Me.Label207.Text = "テスト版にだけ存在するタブです"
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.CheckBox126)
        Me.TabPage11.Controls.Add(Me.Button44)
        Me.TabPage11.Controls.Add(Me.CheckBox106)
        Me.TabPage11.Controls.Add(Me.CheckBox105)
        Me.TabPage11.Controls.Add(Me.NumericUpDown44)
        Me.TabPage11.Controls.Add(Me.NumericUpDown45)
        Me.TabPage11.Controls.Add(Me.Label201)
        Me.TabPage11.Controls.Add(Me.CheckBox110)
        Me.TabPage11.Controls.Add(Me.Label202)
        Me.TabPage11.Controls.Add(Me.Button97)
        Me.TabPage11.Controls.Add(Me.NumericUpDown43)
        Me.TabPage11.Controls.Add(Me.Label200)
        Me.TabPage11.Controls.Add(Me.NumericUpDown42)
        Me.TabPage11.Controls.Add(Me.Label199)
        Me.TabPage11.Controls.Add(Me.Label190)
        Me.TabPage11.Controls.Add(Me.Label101)
        Me.TabPage11.Controls.Add(Me.Button96)
        Me.TabPage11.Controls.Add(Me.NumericUpDown37)
        Me.TabPage11.Controls.Add(Me.NumericUpDown41)
        Me.TabPage11.Controls.Add(Me.Label198)
        Me.TabPage11.Controls.Add(Me.Label197)
        Me.TabPage11.Controls.Add(Me.Button95)
        Me.TabPage11.Controls.Add(Me.Button89)
        Me.TabPage11.Controls.Add(Me.TextBox48)
        Me.TabPage11.Controls.Add(Me.Button94)
        Me.TabPage11.Controls.Add(Me.Button93)
        Me.TabPage11.Controls.Add(Me.Label195)
        Me.TabPage11.Controls.Add(Me.Button92)
        Me.TabPage11.Controls.Add(Me.NumericUpDown39)
        Me.TabPage11.Controls.Add(Me.TextBox47)
        Me.TabPage11.Controls.Add(Me.Button91)
        Me.TabPage11.Controls.Add(Me.TextBox45)
        Me.TabPage11.Controls.Add(Me.Button90)
        Me.TabPage11.Controls.Add(Me.CheckBox87)
        Me.TabPage11.Controls.Add(Me.CheckBox76)
        Me.TabPage11.Controls.Add(Me.Button88)
        Me.TabPage11.Controls.Add(Me.NumericUpDown8)
        Me.TabPage11.Controls.Add(Me.Button87)
        Me.TabPage11.Controls.Add(Me.Button77)
        Me.TabPage11.Controls.Add(Me.CheckBox73)
        Me.TabPage11.Controls.Add(Me.Button29)
        Me.TabPage11.Controls.Add(Me.Label188)
        Me.TabPage11.Controls.Add(Me.CheckBox94)
        Me.TabPage11.Controls.Add(Me.CheckBox95)
        Me.TabPage11.Controls.Add(Me.Button86)
        Me.TabPage11.Controls.Add(Me.Label48)
        Me.TabPage11.Controls.Add(Me.Label206)
        Me.TabPage11.Location = New System.Drawing.Point(4, 38)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(566, 470)
        Me.TabPage11.TabIndex = 11
        Me.TabPage11.Text = "実験2"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'CheckBox126
        '
        Me.CheckBox126.AutoSize = True
        Me.CheckBox126.BackColor = System.Drawing.Color.Red
        Me.CheckBox126.Checked = True
        Me.CheckBox126.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox126.Location = New System.Drawing.Point(6, 238)
        Me.CheckBox126.Name = "CheckBox126"
        Me.CheckBox126.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox126.TabIndex = 253
        Me.CheckBox126.Text = "回転対応"
        Me.CheckBox126.UseVisualStyleBackColor = False
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(73, 409)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(75, 23)
        Me.Button44.TabIndex = 252
        Me.Button44.Text = "median"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'CheckBox106
        '
        Me.CheckBox106.AutoSize = True
        Me.CheckBox106.Checked = True
        Me.CheckBox106.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox106.Location = New System.Drawing.Point(177, 175)
        Me.CheckBox106.Name = "CheckBox106"
        Me.CheckBox106.Size = New System.Drawing.Size(54, 16)
        Me.CheckBox106.TabIndex = 250
        Me.CheckBox106.Text = "street"
        Me.CheckBox106.UseVisualStyleBackColor = True
        '
        'CheckBox105
        '
        Me.CheckBox105.AutoSize = True
        Me.CheckBox105.Location = New System.Drawing.Point(119, 175)
        Me.CheckBox105.Name = "CheckBox105"
        Me.CheckBox105.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox105.TabIndex = 249
        Me.CheckBox105.Text = "RGB"
        Me.CheckBox105.UseVisualStyleBackColor = True
        '
        'NumericUpDown44
        '
        Me.NumericUpDown44.Location = New System.Drawing.Point(180, 191)
        Me.NumericUpDown44.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.NumericUpDown44.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown44.Name = "NumericUpDown44"
        Me.NumericUpDown44.Size = New System.Drawing.Size(42, 19)
        Me.NumericUpDown44.TabIndex = 245
        Me.NumericUpDown44.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown45
        '
        Me.NumericUpDown45.Location = New System.Drawing.Point(289, 192)
        Me.NumericUpDown45.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.NumericUpDown45.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown45.Name = "NumericUpDown45"
        Me.NumericUpDown45.Size = New System.Drawing.Size(44, 19)
        Me.NumericUpDown45.TabIndex = 246
        Me.NumericUpDown45.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label201
        '
        Me.Label201.Location = New System.Drawing.Point(226, 194)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(66, 18)
        Me.Label201.TabIndex = 248
        Me.Label201.Text = "block_range"
        '
        'CheckBox110
        '
        Me.CheckBox110.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox110.Location = New System.Drawing.Point(6, 336)
        Me.CheckBox110.Name = "CheckBox110"
        Me.CheckBox110.Size = New System.Drawing.Size(150, 16)
        Me.CheckBox110.TabIndex = 225
        Me.CheckBox110.Text = "オプティカルフロー（テスト）"
        Me.CheckBox110.UseVisualStyleBackColor = True
        '
        'Label202
        '
        Me.Label202.Location = New System.Drawing.Point(123, 193)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(70, 18)
        Me.Label202.TabIndex = 247
        Me.Label202.Text = "block_size"
        '
        'Button97
        '
        Me.Button97.Location = New System.Drawing.Point(73, 358)
        Me.Button97.Name = "Button97"
        Me.Button97.Size = New System.Drawing.Size(75, 23)
        Me.Button97.TabIndex = 244
        Me.Button97.Text = "Button97"
        Me.Button97.UseVisualStyleBackColor = True
        '
        'NumericUpDown43
        '
        Me.NumericUpDown43.Location = New System.Drawing.Point(362, 35)
        Me.NumericUpDown43.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown43.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown43.Name = "NumericUpDown43"
        Me.NumericUpDown43.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown43.TabIndex = 241
        Me.NumericUpDown43.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label200
        '
        Me.Label200.Location = New System.Drawing.Point(319, 36)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(55, 18)
        Me.Label200.TabIndex = 243
        Me.Label200.Text = "間引き"
        Me.Label200.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown42
        '
        Me.NumericUpDown42.Location = New System.Drawing.Point(260, 36)
        Me.NumericUpDown42.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.NumericUpDown42.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown42.Name = "NumericUpDown42"
        Me.NumericUpDown42.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown42.TabIndex = 240
        Me.NumericUpDown42.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label199
        '
        Me.Label199.Location = New System.Drawing.Point(223, 37)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(55, 18)
        Me.Label199.TabIndex = 242
        Me.Label199.Text = "ブロック"
        Me.Label199.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label190
        '
        Me.Label190.Location = New System.Drawing.Point(439, 93)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(76, 18)
        Me.Label190.TabIndex = 218
        Me.Label190.Text = "ブロックサイズ"
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(315, 77)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(187, 16)
        Me.Label101.TabIndex = 210
        Me.Label101.Text = "所要時間はコンソール出力されます"
        '
        'Button96
        '
        Me.Button96.Location = New System.Drawing.Point(351, 264)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(40, 20)
        Me.Button96.TabIndex = 239
        Me.Button96.Text = "クリア"
        Me.Button96.UseVisualStyleBackColor = True
        '
        'NumericUpDown37
        '
        Me.NumericUpDown37.Location = New System.Drawing.Point(352, 115)
        Me.NumericUpDown37.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown37.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown37.Name = "NumericUpDown37"
        Me.NumericUpDown37.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown37.TabIndex = 211
        Me.NumericUpDown37.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown41
        '
        Me.NumericUpDown41.Location = New System.Drawing.Point(463, 115)
        Me.NumericUpDown41.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown41.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown41.Name = "NumericUpDown41"
        Me.NumericUpDown41.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown41.TabIndex = 232
        Me.NumericUpDown41.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label198
        '
        Me.Label198.Location = New System.Drawing.Point(411, 117)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(53, 18)
        Me.Label198.TabIndex = 238
        Me.Label198.Text = "x Height:"
        '
        'Label197
        '
        Me.Label197.Location = New System.Drawing.Point(318, 117)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(33, 18)
        Me.Label197.TabIndex = 237
        Me.Label197.Text = "Width:"
        '
        'Button95
        '
        Me.Button95.Location = New System.Drawing.Point(197, 213)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(40, 20)
        Me.Button95.TabIndex = 236
        Me.Button95.Text = "表示"
        Me.Button95.UseVisualStyleBackColor = True
        '
        'Button89
        '
        Me.Button89.Location = New System.Drawing.Point(446, 213)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(70, 20)
        Me.Button89.TabIndex = 235
        Me.Button89.Text = "画像選択"
        Me.Button89.UseVisualStyleBackColor = True
        '
        'TextBox48
        '
        Me.TextBox48.Location = New System.Drawing.Point(279, 213)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(166, 19)
        Me.TextBox48.TabIndex = 234
        Me.TextBox48.Text = "C:\tmp\snap\オプティカルフロー実験用\picture\mi.png"
        '
        'Button94
        '
        Me.Button94.Location = New System.Drawing.Point(237, 213)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(40, 20)
        Me.Button94.TabIndex = 233
        Me.Button94.Text = "開く"
        Me.Button94.UseVisualStyleBackColor = True
        '
        'Button93
        '
        Me.Button93.Location = New System.Drawing.Point(171, 264)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(174, 20)
        Me.Button93.TabIndex = 230
        Me.Button93.Text = "結果をクリップボードに転送"
        Me.Button93.UseVisualStyleBackColor = True
        '
        'Label195
        '
        Me.Label195.Location = New System.Drawing.Point(37, 291)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(123, 17)
        Me.Label195.TabIndex = 229
        Me.Label195.Text = "繰り返し回数(2-1000)"
        '
        'Button92
        '
        Me.Button92.BackColor = System.Drawing.Color.Red
        Me.Button92.Location = New System.Drawing.Point(8, 264)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(152, 24)
        Me.Button92.TabIndex = 228
        Me.Button92.Text = "アクセス時間調査"
        Me.Button92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button92.UseVisualStyleBackColor = False
        '
        'NumericUpDown39
        '
        Me.NumericUpDown39.Location = New System.Drawing.Point(88, 311)
        Me.NumericUpDown39.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown39.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown39.Name = "NumericUpDown39"
        Me.NumericUpDown39.Size = New System.Drawing.Size(68, 19)
        Me.NumericUpDown39.TabIndex = 225
        Me.NumericUpDown39.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'TextBox47
        '
        Me.TextBox47.Location = New System.Drawing.Point(171, 288)
        Me.TextBox47.MaxLength = 0
        Me.TextBox47.Multiline = True
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(339, 176)
        Me.TextBox47.TabIndex = 223
        '
        'Button91
        '
        Me.Button91.Location = New System.Drawing.Point(479, 165)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(37, 20)
        Me.Button91.TabIndex = 222
        Me.Button91.Text = "選択"
        Me.Button91.UseVisualStyleBackColor = True
        '
        'TextBox45
        '
        Me.TextBox45.Location = New System.Drawing.Point(298, 165)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(179, 19)
        Me.TextBox45.TabIndex = 221
        Me.TextBox45.Text = "C:\tmp\snap\オプティカルフロー実験用"
        '
        'Button90
        '
        Me.Button90.Location = New System.Drawing.Point(256, 165)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(40, 20)
        Me.Button90.TabIndex = 220
        Me.Button90.Text = "開く"
        Me.Button90.UseVisualStyleBackColor = True
        '
        'CheckBox87
        '
        Me.CheckBox87.AutoSize = True
        Me.CheckBox87.Location = New System.Drawing.Point(331, 144)
        Me.CheckBox87.Name = "CheckBox87"
        Me.CheckBox87.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox87.TabIndex = 217
        Me.CheckBox87.Text = "クリップボード転送"
        Me.CheckBox87.UseVisualStyleBackColor = True
        '
        'CheckBox76
        '
        Me.CheckBox76.AutoSize = True
        Me.CheckBox76.BackColor = System.Drawing.Color.Red
        Me.CheckBox76.Location = New System.Drawing.Point(7, 216)
        Me.CheckBox76.Name = "CheckBox76"
        Me.CheckBox76.Size = New System.Drawing.Size(186, 16)
        Me.CheckBox76.TabIndex = 216
        Me.CheckBox76.Text = "キャプチャー画面にキャラクタを表示"
        Me.CheckBox76.UseVisualStyleBackColor = False
        '
        'Button88
        '
        Me.Button88.BackColor = System.Drawing.Color.Red
        Me.Button88.Location = New System.Drawing.Point(7, 174)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(112, 24)
        Me.Button88.TabIndex = 214
        Me.Button88.Text = "(3)オプティカルフロー"
        Me.Button88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button88.UseVisualStyleBackColor = False
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.Location = New System.Drawing.Point(209, 119)
        Me.NumericUpDown8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown8.TabIndex = 208
        Me.NumericUpDown8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button87
        '
        Me.Button87.BackColor = System.Drawing.Color.Red
        Me.Button87.Location = New System.Drawing.Point(7, 144)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(112, 24)
        Me.Button87.TabIndex = 213
        Me.Button87.Text = "(2)モザイク処理"
        Me.Button87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button87.UseVisualStyleBackColor = False
        '
        'Button77
        '
        Me.Button77.BackColor = System.Drawing.Color.Red
        Me.Button77.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button77.Location = New System.Drawing.Point(5, 3)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(189, 24)
        Me.Button77.TabIndex = 98
        Me.Button77.Text = "画像添付メールをテスト送信"
        Me.Button77.UseVisualStyleBackColor = False
        '
        'CheckBox73
        '
        Me.CheckBox73.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox73.BackColor = System.Drawing.Color.Red
        Me.CheckBox73.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox73.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox73.Location = New System.Drawing.Point(5, 33)
        Me.CheckBox73.Name = "CheckBox73"
        Me.CheckBox73.Size = New System.Drawing.Size(109, 24)
        Me.CheckBox73.TabIndex = 178
        Me.CheckBox73.Text = "動きに色をつける"
        Me.CheckBox73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox73.UseVisualStyleBackColor = False
        '
        'Button29
        '
        Me.Button29.BackColor = System.Drawing.Color.Red
        Me.Button29.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button29.Location = New System.Drawing.Point(120, 33)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(102, 24)
        Me.Button29.TabIndex = 177
        Me.Button29.Text = "背景をリフレッシュ"
        Me.Button29.UseVisualStyleBackColor = False
        '
        'Label188
        '
        Me.Label188.Location = New System.Drawing.Point(315, 62)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(181, 18)
        Me.Label188.TabIndex = 212
        Me.Label188.Text = "(1)(2)(3)で共用するパラメータ"
        '
        'CheckBox94
        '
        Me.CheckBox94.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox94.BackColor = System.Drawing.Color.Red
        Me.CheckBox94.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox94.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox94.Location = New System.Drawing.Point(5, 63)
        Me.CheckBox94.Name = "CheckBox94"
        Me.CheckBox94.Size = New System.Drawing.Size(77, 24)
        Me.CheckBox94.TabIndex = 201
        Me.CheckBox94.Text = "フレーム合成"
        Me.CheckBox94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox94.UseVisualStyleBackColor = False
        '
        'CheckBox95
        '
        Me.CheckBox95.AutoSize = True
        Me.CheckBox95.Location = New System.Drawing.Point(88, 68)
        Me.CheckBox95.Name = "CheckBox95"
        Me.CheckBox95.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox95.TabIndex = 54
        Me.CheckBox95.Text = "縦方向"
        Me.CheckBox95.UseVisualStyleBackColor = True
        '
        'Button86
        '
        Me.Button86.BackColor = System.Drawing.Color.Red
        Me.Button86.Location = New System.Drawing.Point(6, 93)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(188, 24)
        Me.Button86.TabIndex = 207
        Me.Button86.Text = "(1)テンプレートマッチング"
        Me.Button86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button86.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(5, 124)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(212, 17)
        Me.Label48.TabIndex = 209
        Me.Label48.Text = "p0.png画像中から発見する小部分のファイル名"
        '
        'Label206
        '
        Me.Label206.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label206.Location = New System.Drawing.Point(2, 2)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(517, 466)
        Me.Label206.TabIndex = 251
        Me.Label206.Text = "テスト版にだけ存在するタブです"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(209, 23)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(40, 23)
        Me.Button6.TabIndex = 54
        Me.Button6.Text = "保存"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(168, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(40, 23)
        Me.Button5.TabIndex = 53
        Me.Button5.Text = "削除"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(127, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 23)
        Me.Button1.TabIndex = 52
        Me.Button1.Text = "追加"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Enabled = False
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(67, 25)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(58, 20)
        Me.ComboBox2.TabIndex = 42
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 12)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "プロファイル"
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.Location = New System.Drawing.Point(360, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(74, 22)
        Me.Button4.TabIndex = 40
        Me.Button4.Text = "設定表示"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.CheckBox77)
        Me.Panel2.Controls.Add(Me.Label92)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.CheckBox46)
        Me.Panel2.Controls.Add(Me.Button10)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.CheckBox10)
        Me.Panel2.Controls.Add(Me.Button12)
        Me.Panel2.Controls.Add(Me.CheckBox12)
        Me.Panel2.Controls.Add(Me.CheckBox11)
        Me.Panel2.Controls.Add(Me.Button11)
        Me.Panel2.Controls.Add(Me.CheckBox13)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(579, 27)
        Me.Panel2.TabIndex = 4
        '
        'CheckBox77
        '
        Me.CheckBox77.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox77.Location = New System.Drawing.Point(438, 7)
        Me.CheckBox77.Name = "CheckBox77"
        Me.CheckBox77.Size = New System.Drawing.Size(94, 15)
        End Sub
End Class
