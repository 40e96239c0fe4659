Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeStartIntervalMotionTabs()

        '
        'CheckBox53
        '
        Me.CheckBox53.Location = New System.Drawing.Point(191, 14)
        Me.CheckBox53.Name = "CheckBox53"
        Me.CheckBox53.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox53.TabIndex = 39
        Me.CheckBox53.Text = "終了時刻"
        Me.CheckBox53.UseVisualStyleBackColor = True
        '
        'RadioButton29
        '
        Me.RadioButton29.AutoSize = True
        Me.RadioButton29.Location = New System.Drawing.Point(334, 38)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.Size = New System.Drawing.Size(45, 16)
        Me.RadioButton29.TabIndex = 43
        Me.RadioButton29.Text = "無い"
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'CheckBox54
        '
        Me.CheckBox54.AutoSize = True
        Me.CheckBox54.Location = New System.Drawing.Point(9, 13)
        Me.CheckBox54.Name = "CheckBox54"
        Me.CheckBox54.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox54.TabIndex = 38
        Me.CheckBox54.Text = "開始時刻"
        Me.CheckBox54.UseVisualStyleBackColor = True
        '
        'RadioButton30
        '
        Me.RadioButton30.AutoSize = True
        Me.RadioButton30.Checked = True
        Me.RadioButton30.Location = New System.Drawing.Point(288, 38)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton30.TabIndex = 42
        Me.RadioButton30.TabStop = True
        Me.RadioButton30.Text = "ある"
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'NumericUpDown23
        '
        Me.NumericUpDown23.Location = New System.Drawing.Point(93, 37)
        Me.NumericUpDown23.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown23.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown23.Name = "NumericUpDown23"
        Me.NumericUpDown23.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown23.TabIndex = 151
        Me.NumericUpDown23.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label124
        '
        Me.Label124.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label124.Location = New System.Drawing.Point(284, 35)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(109, 22)
        Me.Label124.TabIndex = 156
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.DateTimePicker9)
        Me.GroupBox19.Controls.Add(Me.CheckBox120)
        Me.GroupBox19.Controls.Add(Me.CheckBox121)
        Me.GroupBox19.Controls.Add(Me.Label117)
        Me.GroupBox19.Controls.Add(Me.Label118)
        Me.GroupBox19.Controls.Add(Me.Label119)
        Me.GroupBox19.Controls.Add(Me.RadioButton27)
        Me.GroupBox19.Controls.Add(Me.RadioButton28)
        Me.GroupBox19.Controls.Add(Me.NumericUpDown22)
        Me.GroupBox19.Controls.Add(Me.Label121)
        Me.GroupBox19.Controls.Add(Me.Label113)
        Me.GroupBox19.Controls.Add(Me.CheckBox51)
        Me.GroupBox19.Controls.Add(Me.DateTimePicker10)
        Me.GroupBox19.Controls.Add(Me.CheckBox52)
        Me.GroupBox19.Location = New System.Drawing.Point(8, 153)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(533, 84)
        Me.GroupBox19.TabIndex = 157
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "タイマー２"
        '
        'DateTimePicker9
        '
        Me.DateTimePicker9.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker9.Location = New System.Drawing.Point(269, 12)
        Me.DateTimePicker9.Name = "DateTimePicker9"
        Me.DateTimePicker9.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker9.TabIndex = 31
        Me.DateTimePicker9.Value = New Date(2008, 7, 18, 23, 59, 59, 0)
        '
        'CheckBox120
        '
        Me.CheckBox120.AutoSize = True
        Me.CheckBox120.Location = New System.Drawing.Point(21, 38)
        Me.CheckBox120.Name = "CheckBox120"
        Me.CheckBox120.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox120.TabIndex = 160
        Me.CheckBox120.Text = "動き検出"
        Me.CheckBox120.UseVisualStyleBackColor = True
        '
        'CheckBox121
        '
        Me.CheckBox121.AutoSize = True
        Me.CheckBox121.Location = New System.Drawing.Point(21, 60)
        Me.CheckBox121.Name = "CheckBox121"
        Me.CheckBox121.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox121.TabIndex = 159
        Me.CheckBox121.Text = "インターバル"
        Me.CheckBox121.UseVisualStyleBackColor = True
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(394, 40)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(80, 12)
        Me.Label117.TabIndex = 155
        Me.Label117.Text = "時に動きを検出"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(196, 40)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(85, 12)
        Me.Label118.TabIndex = 154
        Me.Label118.Text = "秒以上の変化が"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(141, 40)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(55, 12)
        Me.Label119.TabIndex = 153
        Me.Label119.Text = "(1～3600)"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Location = New System.Drawing.Point(334, 38)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(45, 16)
        Me.RadioButton27.TabIndex = 43
        Me.RadioButton27.Text = "無い"
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.Checked = True
        Me.RadioButton28.Location = New System.Drawing.Point(288, 38)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton28.TabIndex = 42
        Me.RadioButton28.TabStop = True
        Me.RadioButton28.Text = "ある"
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'NumericUpDown22
        '
        Me.NumericUpDown22.Location = New System.Drawing.Point(93, 37)
        Me.NumericUpDown22.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown22.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown22.Name = "NumericUpDown22"
        Me.NumericUpDown22.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown22.TabIndex = 151
        Me.NumericUpDown22.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label121
        '
        Me.Label121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label121.Location = New System.Drawing.Point(284, 35)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(109, 22)
        Me.Label121.TabIndex = 156
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(164, 15)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(20, 17)
        Me.Label113.TabIndex = 34
        Me.Label113.Text = "～"
        '
        'CheckBox51
        '
        Me.CheckBox51.AutoSize = True
        Me.CheckBox51.Location = New System.Drawing.Point(191, 14)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox51.TabIndex = 33
        Me.CheckBox51.Text = "終了時刻"
        Me.CheckBox51.UseVisualStyleBackColor = True
        '
        'DateTimePicker10
        '
        Me.DateTimePicker10.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker10.Location = New System.Drawing.Point(87, 12)
        Me.DateTimePicker10.Name = "DateTimePicker10"
        Me.DateTimePicker10.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker10.TabIndex = 30
        Me.DateTimePicker10.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'CheckBox52
        '
        Me.CheckBox52.AutoSize = True
        Me.CheckBox52.Location = New System.Drawing.Point(9, 13)
        Me.CheckBox52.Name = "CheckBox52"
        Me.CheckBox52.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox52.TabIndex = 32
        Me.CheckBox52.Text = "開始時刻"
        Me.CheckBox52.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox18.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox18.Controls.Add(Me.CheckBox99)
        Me.GroupBox18.Controls.Add(Me.CheckBox98)
        Me.GroupBox18.Controls.Add(Me.NumericUpDown21)
        Me.GroupBox18.Controls.Add(Me.Label111)
        Me.GroupBox18.Controls.Add(Me.Label112)
        Me.GroupBox18.Controls.Add(Me.RadioButton25)
        Me.GroupBox18.Controls.Add(Me.RadioButton26)
        Me.GroupBox18.Controls.Add(Me.Label103)
        Me.GroupBox18.Controls.Add(Me.CheckBox45)
        Me.GroupBox18.Controls.Add(Me.CheckBox44)
        Me.GroupBox18.Controls.Add(Me.Label116)
        Me.GroupBox18.Controls.Add(Me.Label114)
        Me.GroupBox18.Location = New System.Drawing.Point(8, 61)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(533, 84)
        Me.GroupBox18.TabIndex = 44
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "タイマー１"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker2.Location = New System.Drawing.Point(269, 12)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker2.TabIndex = 30
        Me.DateTimePicker2.Value = New Date(2008, 7, 18, 23, 59, 59, 0)
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker1.Location = New System.Drawing.Point(87, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker1.TabIndex = 29
        Me.DateTimePicker1.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'CheckBox99
        '
        Me.CheckBox99.AutoSize = True
        Me.CheckBox99.Location = New System.Drawing.Point(21, 38)
        Me.CheckBox99.Name = "CheckBox99"
        Me.CheckBox99.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox99.TabIndex = 158
        Me.CheckBox99.Text = "動き検出"
        Me.CheckBox99.UseVisualStyleBackColor = True
        '
        'CheckBox98
        '
        Me.CheckBox98.AutoSize = True
        Me.CheckBox98.Location = New System.Drawing.Point(21, 60)
        Me.CheckBox98.Name = "CheckBox98"
        Me.CheckBox98.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox98.TabIndex = 157
        Me.CheckBox98.Text = "インターバル"
        Me.CheckBox98.UseVisualStyleBackColor = True
        '
        'NumericUpDown21
        '
        Me.NumericUpDown21.Location = New System.Drawing.Point(93, 37)
        Me.NumericUpDown21.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown21.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown21.Name = "NumericUpDown21"
        Me.NumericUpDown21.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown21.TabIndex = 151
        Me.NumericUpDown21.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(196, 40)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(85, 12)
        Me.Label111.TabIndex = 154
        Me.Label111.Text = "秒以上の変化が"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(140, 40)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(55, 12)
        Me.Label112.TabIndex = 153
        Me.Label112.Text = "(1～3600)"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton25
        '
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Location = New System.Drawing.Point(333, 38)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(45, 16)
        Me.RadioButton25.TabIndex = 43
        Me.RadioButton25.Text = "無い"
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Checked = True
        Me.RadioButton26.Location = New System.Drawing.Point(287, 38)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton26.TabIndex = 42
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "ある"
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(164, 15)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(20, 17)
        Me.Label103.TabIndex = 33
        Me.Label103.Text = "～"
        '
        'CheckBox45
        '
        Me.CheckBox45.AutoSize = True
        Me.CheckBox45.Location = New System.Drawing.Point(191, 14)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox45.TabIndex = 32
        Me.CheckBox45.Text = "終了時刻"
        Me.CheckBox45.UseVisualStyleBackColor = True
        '
        'CheckBox44
        '
        Me.CheckBox44.AutoSize = True
        Me.CheckBox44.Location = New System.Drawing.Point(9, 13)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox44.TabIndex = 31
        Me.CheckBox44.Text = "開始時刻"
        Me.CheckBox44.UseVisualStyleBackColor = True
        '
        'Label116
        '
        Me.Label116.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label116.Location = New System.Drawing.Point(284, 35)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(109, 22)
        Me.Label116.TabIndex = 156
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(394, 40)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(80, 12)
        Me.Label114.TabIndex = 155
        Me.Label114.Text = "時に動きを検出"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(341, 32)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(200, 18)
        Me.Label33.TabIndex = 25
        Me.Label33.Text = "停止中"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Location = New System.Drawing.Point(6, 0)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox26.TabIndex = 2
        Me.CheckBox26.Text = "タイマー起動"
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CheckBox37)
        Me.GroupBox7.Controls.Add(Me.CheckBox7)
        Me.GroupBox7.Controls.Add(Me.CheckBox14)
        Me.GroupBox7.Controls.Add(Me.CheckBox9)
        Me.GroupBox7.Controls.Add(Me.CheckBox8)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(555, 43)
        Me.GroupBox7.TabIndex = 40
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "起動時の動作"
        '
        'CheckBox37
        '
        Me.CheckBox37.AutoSize = True
        Me.CheckBox37.Checked = True
        Me.CheckBox37.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox37.Location = New System.Drawing.Point(380, 18)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Size = New System.Drawing.Size(85, 16)
        Me.CheckBox37.TabIndex = 4
        Me.CheckBox37.Text = "動き検出ON"
        Me.CheckBox37.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(88, 18)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(76, 16)
        Me.CheckBox7.TabIndex = 0
        Me.CheckBox7.Text = "モニターON"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(170, 18)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox14.TabIndex = 3
        Me.CheckBox14.Text = "インターバルON"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(12, 18)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(65, 16)
        Me.CheckBox9.TabIndex = 2
        Me.CheckBox9.Text = "カメラON"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(273, 18)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(93, 16)
        Me.CheckBox8.TabIndex = 1
        Me.CheckBox8.Text = "撮影(1回だけ)"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 38)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(566, 470)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "インターバル"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox134)
        Me.GroupBox3.Controls.Add(Me.CheckBox132)
        Me.GroupBox3.Controls.Add(Me.CheckBox131)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown24)
        Me.GroupBox3.Controls.Add(Me.Label172)
        Me.GroupBox3.Controls.Add(Me.Label156)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown29)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Button64)
        Me.GroupBox3.Controls.Add(Me.TextBox40)
        Me.GroupBox3.Controls.Add(Me.Button60)
        Me.GroupBox3.Controls.Add(Me.Label145)
        Me.GroupBox3.Controls.Add(Me.Button42)
        Me.GroupBox3.Controls.Add(Me.Label136)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker13)
        Me.GroupBox3.Controls.Add(Me.Label133)
        Me.GroupBox3.Controls.Add(Me.Label131)
        Me.GroupBox3.Controls.Add(Me.CheckBox64)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.CheckBox2)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.CheckBox3)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(555, 284)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "インターバル"
        '
        'CheckBox134
        '
        Me.CheckBox134.AutoSize = True
        Me.CheckBox134.Location = New System.Drawing.Point(33, 182)
        Me.CheckBox134.Name = "CheckBox134"
        Me.CheckBox134.Size = New System.Drawing.Size(164, 16)
        Me.CheckBox134.TabIndex = 186
        Me.CheckBox134.Text = "保存する時に画像処理を行う"
        Me.CheckBox134.UseVisualStyleBackColor = True
        '
        'CheckBox132
        '
        Me.CheckBox132.AutoSize = True
        Me.CheckBox132.Location = New System.Drawing.Point(8, 44)
        Me.CheckBox132.Name = "CheckBox132"
        Me.CheckBox132.Size = New System.Drawing.Size(172, 16)
        Me.CheckBox132.TabIndex = 185
        Me.CheckBox132.Text = "キャプチャーした画像を保存する"
        Me.CheckBox132.UseVisualStyleBackColor = True
        '
        'CheckBox131
        '
        Me.CheckBox131.AutoSize = True
        Me.CheckBox131.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox131.Location = New System.Drawing.Point(8, 222)
        Me.CheckBox131.Name = "CheckBox131"
        Me.CheckBox131.Size = New System.Drawing.Size(210, 16)
        Me.CheckBox131.TabIndex = 184
        Me.CheckBox131.Text = "キャプチャーした画像をメールで送信する"
        Me.CheckBox131.UseVisualStyleBackColor = True
        '
        'NumericUpDown24
        '
        Me.NumericUpDown24.Location = New System.Drawing.Point(209, 135)
        Me.NumericUpDown24.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDown24.Name = "NumericUpDown24"
        Me.NumericUpDown24.Size = New System.Drawing.Size(41, 19)
        Me.NumericUpDown24.TabIndex = 76
        Me.NumericUpDown24.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(29, 65)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(348, 12)
        Me.Label172.TabIndex = 94
        Me.Label172.Text = "保存先のフォルダー名(レポートの画像、一時保存ファイルも保存されます)"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(160, 22)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(67, 12)
        Me.Label156.TabIndex = 90
        Me.Label156.Text = "(1～3600秒)"
        '
        'NumericUpDown29
        '
        Me.NumericUpDown29.Location = New System.Drawing.Point(83, 19)
        Me.NumericUpDown29.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown29.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown29.Name = "NumericUpDown29"
        Me.NumericUpDown29.Size = New System.Drawing.Size(72, 19)
        Me.NumericUpDown29.TabIndex = 89
        Me.NumericUpDown29.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 12)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "撮影周期(秒)"
        '
        'Button64
        '
        Me.Button64.Location = New System.Drawing.Point(257, 259)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(128, 19)
        Me.Button64.TabIndex = 85
        Me.Button64.Text = "SnapViewerフルパス名"
        Me.Button64.UseVisualStyleBackColor = True
        Me.Button64.Visible = False
        '
        'TextBox40
        '
        Me.TextBox40.Location = New System.Drawing.Point(391, 259)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(158, 19)
        Me.TextBox40.TabIndex = 84
        Me.TextBox40.Visible = False
        '
        'Button60
        '
        Me.Button60.Enabled = False
        Me.Button60.Location = New System.Drawing.Point(391, 14)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(158, 48)
        Me.Button60.TabIndex = 83
        Me.Button60.Text = "SnapViewerでキャプチャーした画像を連続再生する"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Label145
        '
        Me.Label145.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label145.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label145.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label145.ForeColor = System.Drawing.Color.Red
        Me.Label145.Location = New System.Drawing.Point(283, 136)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(266, 41)
        Me.Label145.TabIndex = 82
        Me.Label145.Text = "(！注意！）指定フォルダーの下にあるファイルを削除します。くれぐれも重要なファイルを保存しないようご注意ください。"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(209, 157)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(68, 20)
        Me.Button42.TabIndex = 81
        Me.Button42.Text = "今すぐ削除"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(50, 160)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(77, 12)
        Me.Label136.TabIndex = 80
        Me.Label136.Text = "削除開始時刻"
        '
        'DateTimePicker13
        '
        Me.DateTimePicker13.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker13.Location = New System.Drawing.Point(133, 157)
        Me.DateTimePicker13.Name = "DateTimePicker13"
        Me.DateTimePicker13.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker13.TabIndex = 79
        Me.DateTimePicker13.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(223, 115)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(203, 12)
        Me.Label133.TabIndex = 78
        Me.Label133.Text = "(年月日フォルダーを作成しファイルを保存)"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(256, 139)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(17, 12)
        Me.Label131.TabIndex = 77
        Me.Label131.Text = "日"
        '
        'CheckBox64
        '
        Me.CheckBox64.AutoSize = True
        Me.CheckBox64.Location = New System.Drawing.Point(34, 138)
        Me.CheckBox64.Name = "CheckBox64"
        Me.CheckBox64.Size = New System.Drawing.Size(177, 16)
        Me.CheckBox64.TabIndex = 75
        Me.CheckBox64.Text = "次の日数を経過したら自動削除"
        Me.CheckBox64.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 12)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "フォルダー作成"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(111, 114)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "時"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(34, 84)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(58, 20)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "開く"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(147, 114)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox2.TabIndex = 10
        Me.CheckBox2.Text = "分"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(97, 85)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(283, 19)
        Me.TextBox1.TabIndex = 3
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(183, 114)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox3.TabIndex = 11
        Me.CheckBox3.Text = "秒"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(380, 84)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(37, 20)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "選択"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox17)
        Me.TabPage6.Controls.Add(Me.GroupBox15)
        Me.TabPage6.Location = New System.Drawing.Point(4, 38)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(566, 470)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "動き検出1"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label219)
        Me.GroupBox17.Controls.Add(Me.Label32)
        Me.GroupBox17.Controls.Add(Me.CheckBox135)
        Me.GroupBox17.Controls.Add(Me.CheckBox133)
        Me.GroupBox17.Controls.Add(Me.Button53)
        Me.GroupBox17.Controls.Add(Me.Button54)
        Me.GroupBox17.Controls.Add(Me.Label175)
        Me.GroupBox17.Controls.Add(Me.Label176)
        Me.GroupBox17.Controls.Add(Me.Label177)
        Me.GroupBox17.Controls.Add(Me.Label179)
        Me.GroupBox17.Controls.Add(Me.NumericUpDown34)
        Me.GroupBox17.Controls.Add(Me.TrackBar8)
        Me.GroupBox17.Controls.Add(Me.Label169)
        Me.GroupBox17.Controls.Add(Me.Label171)
        Me.GroupBox17.Controls.Add(Me.NumericUpDown32)
        Me.GroupBox17.Controls.Add(Me.Label150)
        Me.GroupBox17.Controls.Add(Me.Button61)
        Me.GroupBox17.Controls.Add(Me.Button43)
        Me.GroupBox17.Controls.Add(Me.Label139)
        Me.GroupBox17.Controls.Add(Me.Label138)
        Me.GroupBox17.Controls.Add(Me.NumericUpDown26)
        Me.GroupBox17.Controls.Add(Me.Label137)
        Me.GroupBox17.Controls.Add(Me.DateTimePicker14)
        Me.GroupBox17.Controls.Add(Me.Label134)
        Me.GroupBox17.Controls.Add(Me.NumericUpDown25)
        Me.GroupBox17.Controls.Add(Me.CheckBox68)
        Me.GroupBox17.Controls.Add(Me.Label132)
        Me.GroupBox17.Controls.Add(Me.CheckBox65)
        Me.GroupBox17.Controls.Add(Me.CheckBox66)
        Me.GroupBox17.Controls.Add(Me.CheckBox67)
        Me.GroupBox17.Controls.Add(Me.CheckBox50)
        Me.GroupBox17.Controls.Add(Me.CheckBox89)
        Me.GroupBox17.Controls.Add(Me.CheckBox69)
        Me.GroupBox17.Controls.Add(Me.TextBox38)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 198)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(557, 266)
        Me.GroupBox17.TabIndex = 171
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "検出後の動作"
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.Location = New System.Drawing.Point(280, 79)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(246, 12)
        Me.Label219.TabIndex = 215
        Me.Label219.Text = "（時分をチェックすると年月日フォルダーを自動生成）"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(30, 36)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(108, 12)
        Me.Label32.TabIndex = 214
        Me.Label32.Text = "保存先のフォルダー名"
        '
        'CheckBox135
        '
        Me.CheckBox135.AutoSize = True
        Me.CheckBox135.Location = New System.Drawing.Point(40, 139)
        Me.CheckBox135.Name = "CheckBox135"
        Me.CheckBox135.Size = New System.Drawing.Size(164, 16)
        Me.CheckBox135.TabIndex = 213
        Me.CheckBox135.Text = "保存する時に画像処理を行う"
        Me.CheckBox135.UseVisualStyleBackColor = True
        '
        'CheckBox133
        '
        Me.CheckBox133.AutoSize = True
        Me.CheckBox133.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox133.Location = New System.Drawing.Point(8, 244)
        Me.CheckBox133.Name = "CheckBox133"
        Me.CheckBox133.Size = New System.Drawing.Size(210, 16)
        Me.CheckBox133.TabIndex = 212
        Me.CheckBox133.Text = "動きを検出した画像をメールで送信する"
        Me.CheckBox133.UseVisualStyleBackColor = True
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(29, 53)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(58, 20)
        Me.Button53.TabIndex = 173
        Me.Button53.Text = "開く"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button54
        '
        Me.Button54.Location = New System.Drawing.Point(371, 53)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(37, 20)
        Me.Button54.TabIndex = 174
        Me.Button54.Text = "選択"
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(287, 227)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(53, 12)
        Me.Label175.TabIndex = 211
        Me.Label175.Text = "不透明度"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(421, 204)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(41, 12)
        Me.Label176.TabIndex = 210
        Me.Label176.Text = "不透明"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(286, 204)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(29, 12)
        Me.Label177.TabIndex = 209
        Me.Label177.Text = "透明"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(396, 227)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(49, 12)
        Me.Label179.TabIndex = 207
        Me.Label179.Text = "(0～100)"
        '
        'NumericUpDown34
        '
        Me.NumericUpDown34.Location = New System.Drawing.Point(342, 223)
        Me.NumericUpDown34.Name = "NumericUpDown34"
        Me.NumericUpDown34.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown34.TabIndex = 206
        Me.NumericUpDown34.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'TrackBar8
        '
        Me.TrackBar8.AutoSize = False
        Me.TrackBar8.Location = New System.Drawing.Point(313, 198)
        Me.TrackBar8.Maximum = 100
        Me.TrackBar8.Name = "TrackBar8"
        Me.TrackBar8.Size = New System.Drawing.Size(111, 20)
        Me.TrackBar8.TabIndex = 208
        Me.TrackBar8.TickFrequency = 10
        Me.TrackBar8.Value = 80
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(25, 222)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(53, 12)
        Me.Label169.TabIndex = 194
        Me.Label169.Text = "表示枚数"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(135, 223)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(37, 12)
        Me.Label171.TabIndex = 193
        Me.Label171.Text = "(1～5)"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown32
        '
        Me.NumericUpDown32.Location = New System.Drawing.Point(82, 219)
        Me.NumericUpDown32.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown32.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown32.Name = "NumericUpDown32"
        Me.NumericUpDown32.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown32.TabIndex = 192
        Me.NumericUpDown32.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label150
        '
        Me.Label150.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label150.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label150.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.Red
        Me.Label150.Location = New System.Drawing.Point(291, 96)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(260, 42)
        Me.Label150.TabIndex = 190
        Me.Label150.Text = "(！注意！）指定フォルダーの下にあるファイルを削除します。くれぐれも重要なファイルを保存しないようご注意ください。"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button61
        '
        Me.Button61.Enabled = False
        Me.Button61.Location = New System.Drawing.Point(414, 25)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(135, 48)
        Me.Button61.TabIndex = 189
        Me.Button61.Text = "SnapViewerで検出した画像を連続再生する"
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(217, 115)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(68, 20)
        Me.Button43.TabIndex = 188
        Me.Button43.Text = "今すぐ削除"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(26, 183)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(54, 12)
        Me.Label139.TabIndex = 187
        Me.Label139.Text = "フレーム数"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(143, 184)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(55, 12)
        Me.Label138.TabIndex = 186
        Me.Label138.Text = "(1～3600)"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown26
        '
        Me.NumericUpDown26.Location = New System.Drawing.Point(83, 179)
        Me.NumericUpDown26.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown26.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown26.Name = "NumericUpDown26"
        Me.NumericUpDown26.Size = New System.Drawing.Size(55, 19)
        Me.NumericUpDown26.TabIndex = 185
        Me.NumericUpDown26.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(61, 118)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(77, 12)
        Me.Label137.TabIndex = 184
        Me.Label137.Text = "削除開始時刻"
        '
        'DateTimePicker14
        '
        Me.DateTimePicker14.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker14.Location = New System.Drawing.Point(141, 115)
        Me.DateTimePicker14.Name = "DateTimePicker14"
        Me.DateTimePicker14.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker14.TabIndex = 183
        Me.DateTimePicker14.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(268, 97)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(17, 12)
        Me.Label134.TabIndex = 181
        Me.Label134.Text = "日"
        '
        'NumericUpDown25
        '
        Me.NumericUpDown25.Location = New System.Drawing.Point(223, 93)
        Me.NumericUpDown25.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericUpDown25.Name = "NumericUpDown25"
        Me.NumericUpDown25.Size = New System.Drawing.Size(41, 19)
        Me.NumericUpDown25.TabIndex = 180
        Me.NumericUpDown25.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'CheckBox68
        '
        Me.CheckBox68.AutoSize = True
        Me.CheckBox68.Location = New System.Drawing.Point(40, 96)
        Me.CheckBox68.Name = "CheckBox68"
        Me.CheckBox68.Size = New System.Drawing.Size(177, 16)
        Me.CheckBox68.TabIndex = 179
        Me.CheckBox68.Text = "次の日数を経過したら自動削除"
        Me.CheckBox68.UseVisualStyleBackColor = True
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(42, 79)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(74, 12)
        Me.Label132.TabIndex = 178
        Me.Label132.Text = "フォルダー作成"
        '
        'CheckBox65
        '
        Me.CheckBox65.AutoSize = True
        Me.CheckBox65.Checked = True
        Me.CheckBox65.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox65.Location = New System.Drawing.Point(128, 78)
        Me.CheckBox65.Name = "CheckBox65"
        Me.CheckBox65.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox65.TabIndex = 175
        Me.CheckBox65.Text = "年月日"
        Me.CheckBox65.UseVisualStyleBackColor = True
        '
        'CheckBox66
        '
        Me.CheckBox66.AutoSize = True
        Me.CheckBox66.Location = New System.Drawing.Point(192, 78)
        Me.CheckBox66.Name = "CheckBox66"
        Me.CheckBox66.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox66.TabIndex = 176
        Me.CheckBox66.Text = "時"
        Me.CheckBox66.UseVisualStyleBackColor = True
        '
        'CheckBox67
        '
        Me.CheckBox67.AutoSize = True
        Me.CheckBox67.Location = New System.Drawing.Point(234, 78)
        Me.CheckBox67.Name = "CheckBox67"
        Me.CheckBox67.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox67.TabIndex = 177
        Me.CheckBox67.Text = "分"
        Me.CheckBox67.UseVisualStyleBackColor = True
        '
        'CheckBox50
        '
        Me.CheckBox50.Location = New System.Drawing.Point(8, 15)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Size = New System.Drawing.Size(177, 21)
        Me.CheckBox50.TabIndex = 171
        Me.CheckBox50.Text = "動きを検出した画像を保存する"
        Me.CheckBox50.UseVisualStyleBackColor = True
        '
        'CheckBox89
        '
        Me.CheckBox89.AutoSize = True
        Me.CheckBox89.Checked = True
        Me.CheckBox89.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox89.Location = New System.Drawing.Point(28, 202)
        Me.CheckBox89.Name = "CheckBox89"
        Me.CheckBox89.Size = New System.Drawing.Size(254, 16)
        Me.CheckBox89.TabIndex = 191
        Me.CheckBox89.Text = "保存済みの画像をﾓﾆﾀｰ画面に半透明表示する"
        Me.CheckBox89.UseVisualStyleBackColor = True
        '
        'CheckBox69
        '
        Me.CheckBox69.AutoSize = True
        Me.CheckBox69.Location = New System.Drawing.Point(8, 161)
        Me.CheckBox69.Name = "CheckBox69"
        Me.CheckBox69.Size = New System.Drawing.Size(254, 16)
        Me.CheckBox69.TabIndex = 182
        Me.CheckBox69.Text = "アニメーション用に動きを検出した画像を保存する"
        Me.CheckBox69.UseVisualStyleBackColor = True
        '
        'TextBox38
        '
        Me.TextBox38.Location = New System.Drawing.Point(87, 54)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(283, 19)
        Me.TextBox38.TabIndex = 172
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.NumericUpDown20)
        Me.GroupBox15.Controls.Add(Me.Label55)
        Me.GroupBox15.Controls.Add(Me.Label135)
        Me.GroupBox15.Controls.Add(Me.Label29)
        Me.GroupBox15.Controls.Add(Me.Label30)
        Me.GroupBox15.Controls.Add(Me.Label76)
        Me.GroupBox15.Controls.Add(Me.Label77)
        Me.GroupBox15.Controls.Add(Me.NumericUpDown17)
        Me.GroupBox15.Controls.Add(Me.CheckBox39)
        Me.GroupBox15.Controls.Add(Me.Button27)
        Me.GroupBox15.Controls.Add(Me.Label71)
        Me.GroupBox15.Controls.Add(Me.Label70)
        Me.GroupBox15.Controls.Add(Me.Label69)
        Me.GroupBox15.Controls.Add(Me.NumericUpDown16)
        Me.GroupBox15.Controls.Add(Me.CheckBox33)
        Me.GroupBox15.Controls.Add(Me.Label67)
        Me.GroupBox15.Controls.Add(Me.Label68)
        Me.GroupBox15.Controls.Add(Me.NumericUpDown15)
        Me.GroupBox15.Controls.Add(Me.CheckBox25)
        Me.GroupBox15.Controls.Add(Me.Label65)
        Me.GroupBox15.Controls.Add(Me.Label64)
        Me.GroupBox15.Controls.Add(Me.Label63)
        Me.GroupBox15.Controls.Add(Me.Label62)
        Me.GroupBox15.Controls.Add(Me.NumericUpDown14)
        Me.GroupBox15.Controls.Add(Me.RadioButton21)
        Me.GroupBox15.Controls.Add(Me.RadioButton20)
    End Sub

#End Region

End Class
