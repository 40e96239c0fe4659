Partial Public Class FrmTop
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeMotionTabs()
        'GroupBox15
        Me.GroupBox15.Controls.Add(Me.Label66)
        Me.GroupBox15.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(557, 189)
        Me.GroupBox15.TabIndex = 134
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "検出条件"
        'NumericUpDown20
        Me.NumericUpDown20.Location = New System.Drawing.Point(278, 13)
        Me.NumericUpDown20.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown20.Name = "NumericUpDown20"
        Me.NumericUpDown20.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown20.TabIndex = 174
        'Label55
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(330, 18)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(17, 12)
        Me.Label55.TabIndex = 175
        Me.Label55.Text = "秒"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label135
        Me.Label135.ForeColor = System.Drawing.Color.Red
        Me.Label135.Location = New System.Drawing.Point(5, 168)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(385, 17)
        Me.Label135.TabIndex = 176
        Me.Label135.Text = "動き検出中に検出条件を変更した時は動き検出をONし直してください"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(350, 18)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(83, 12)
        Me.Label29.TabIndex = 173
        Me.Label29.Text = "(0秒はすぐ開始)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label30
        Me.Label30.Location = New System.Drawing.Point(6, 15)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(264, 17)
        Me.Label30.TabIndex = 172
        Me.Label30.Text = "インターバルONから動き検出開始までの遅延時間"
        'Label76
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(344, 145)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(55, 12)
        Me.Label76.TabIndex = 165
        Me.Label76.Text = "(1～1440)"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label77
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(325, 145)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(17, 12)
        Me.Label77.TabIndex = 164
        Me.Label77.Text = "分"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'NumericUpDown17
        Me.NumericUpDown17.Location = New System.Drawing.Point(272, 140)
        Me.NumericUpDown17.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.NumericUpDown17.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown17.Name = "NumericUpDown17"
        Me.NumericUpDown17.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown17.TabIndex = 163
        Me.NumericUpDown17.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'CheckBox39
        Me.CheckBox39.AutoSize = True
        Me.CheckBox39.Checked = True
        Me.CheckBox39.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox39.Location = New System.Drawing.Point(49, 143)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Size = New System.Drawing.Size(221, 16)
        Me.CheckBox39.TabIndex = 162
        Me.CheckBox39.Text = "停止後、次の時間継続したら通知を再開"
        Me.CheckBox39.UseVisualStyleBackColor = True
        'Button27
        Me.Button27.AutoSize = True
        Me.Button27.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button27.Location = New System.Drawing.Point(472, 162)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(79, 21)
        Me.Button27.TabIndex = 161
        Me.Button27.Text = "検出結果"
        Me.Button27.UseVisualStyleBackColor = True
        Me.Button27.Visible = False
        'Label71
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(37, 101)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(219, 12)
        Me.Label71.TabIndex = 159
        Me.Label71.Text = "(指定がない場合は動きを検出する毎に通知)"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label70
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(279, 103)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(47, 12)
        Me.Label70.TabIndex = 158
        Me.Label70.Text = "1～3600"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label69
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(332, 86)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(17, 12)
        Me.Label69.TabIndex = 157
        Me.Label69.Text = "秒"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'NumericUpDown16
        Me.NumericUpDown16.Location = New System.Drawing.Point(281, 81)
        Me.NumericUpDown16.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown16.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown16.Name = "NumericUpDown16"
        Me.NumericUpDown16.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown16.TabIndex = 156
        Me.NumericUpDown16.Value = New Decimal(New Integer() {10, 0, 0, 0})
        'CheckBox33
        Me.CheckBox33.AutoSize = True
        Me.CheckBox33.Checked = True
        Me.CheckBox33.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox33.Location = New System.Drawing.Point(20, 82)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.Size = New System.Drawing.Size(226, 16)
        Me.CheckBox33.TabIndex = 155
        Me.CheckBox33.Text = "動き検出後、継続中は次の時間毎に通知"
        Me.CheckBox33.UseVisualStyleBackColor = True
        'Label67
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(281, 124)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(49, 12)
        Me.Label67.TabIndex = 154
        Me.Label67.Text = "(1～600)"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label68
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(266, 124)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(17, 12)
        Me.Label68.TabIndex = 153
        Me.Label68.Text = "分"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'NumericUpDown15
        Me.NumericUpDown15.Location = New System.Drawing.Point(215, 119)
        Me.NumericUpDown15.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDown15.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown15.Name = "NumericUpDown15"
        Me.NumericUpDown15.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown15.TabIndex = 152
        Me.NumericUpDown15.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'CheckBox25
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Checked = True
        Me.CheckBox25.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox25.Location = New System.Drawing.Point(34, 122)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(177, 16)
        Me.CheckBox25.TabIndex = 148
        Me.CheckBox25.Text = "次の時間継続したら通知を停止"
        Me.CheckBox25.UseVisualStyleBackColor = True
        'Label65
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(213, 38)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(80, 12)
        Me.Label65.TabIndex = 150
        Me.Label65.Text = "時に動きを検出"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label64
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(10, 32)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(131, 12)
        Me.Label64.TabIndex = 149
        Me.Label64.Text = "以下の秒数以上の変化が"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label63
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(88, 54)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(55, 12)
        Me.Label63.TabIndex = 148
        Me.Label63.Text = "(1～3600)"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label62
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(66, 54)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(17, 12)
        Me.Label62.TabIndex = 141
        Me.Label62.Text = "秒"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'NumericUpDown14
        Me.NumericUpDown14.Location = New System.Drawing.Point(14, 49)
        Me.NumericUpDown14.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown14.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown14.Name = "NumericUpDown14"
        Me.NumericUpDown14.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown14.TabIndex = 139
        Me.NumericUpDown14.Value = New Decimal(New Integer() {3, 0, 0, 0})
        'RadioButton21
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(156, 52)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(45, 16)
        Me.RadioButton21.TabIndex = 1
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.Text = "無い"
        Me.RadioButton21.UseVisualStyleBackColor = True
        'RadioButton20
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Checked = True
        Me.RadioButton20.Location = New System.Drawing.Point(156, 36)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton20.TabIndex = 0
        Me.RadioButton20.TabStop = True
        Me.RadioButton20.Text = "ある"
        Me.RadioButton20.UseVisualStyleBackColor = True
        'Label66
        Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label66.Location = New System.Drawing.Point(148, 32)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(59, 40)
        Me.Label66.TabIndex = 151
        'TabPage10
        Me.TabPage10.Controls.Add(Me.Label216)
        Me.TabPage10.Controls.Add(Me.TextBox44)
        Me.TabPage10.Controls.Add(Me.GroupBox12)
        Me.TabPage10.Controls.Add(Me.Label185)
        Me.TabPage10.Controls.Add(Me.Label186)
        Me.TabPage10.Controls.Add(Me.TextBox34)
        Me.TabPage10.Controls.Add(Me.TextBox43)
        Me.TabPage10.Controls.Add(Me.Label187)
        Me.TabPage10.Controls.Add(Me.CheckBox92)
        Me.TabPage10.Location = New System.Drawing.Point(4, 38)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(566, 470)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "動き検出2"
        Me.TabPage10.UseVisualStyleBackColor = True
        'Label216
        Me.Label216.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label216.ForeColor = System.Drawing.Color.Red
        Me.Label216.Location = New System.Drawing.Point(204, 344)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(357, 27)
        Me.Label216.TabIndex = 242
        Me.Label216.Text = "動き検出方式は不可視にしています"
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label216.Visible = False
        'TextBox44
        Me.TextBox44.Location = New System.Drawing.Point(331, 294)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(22, 19)
        Me.TextBox44.TabIndex = 239
        Me.TextBox44.Text = "0"
        Me.TextBox44.Visible = False
        'GroupBox12
        Me.GroupBox12.Controls.Add(Me.NumericUpDown36)
        Me.GroupBox12.Controls.Add(Me.Button81)
        Me.GroupBox12.Controls.Add(Me.CheckBox88)
        Me.GroupBox12.Controls.Add(Me.Label38)
        Me.GroupBox12.Controls.Add(Me.ComboBox5)
        Me.GroupBox12.Controls.Add(Me.CheckBox91)
        Me.GroupBox12.Controls.Add(Me.Label39)
        Me.GroupBox12.Controls.Add(Me.TrackBar9)
        Me.GroupBox12.Controls.Add(Me.Label37)
        Me.GroupBox12.Controls.Add(Me.Label36)
        Me.GroupBox12.Controls.Add(Me.Label44)
        Me.GroupBox12.Controls.Add(Me.Panel1)
        Me.GroupBox12.Controls.Add(Me.Panel3)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(555, 272)
        Me.GroupBox12.TabIndex = 133
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "監視条件"
        'NumericUpDown36
        Me.NumericUpDown36.Location = New System.Drawing.Point(255, 244)
        Me.NumericUpDown36.Name = "NumericUpDown36"
        Me.NumericUpDown36.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown36.TabIndex = 206
        Me.NumericUpDown36.Value = New Decimal(New Integer() {50, 0, 0, 0})
        'Button81
        Me.Button81.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button81.Location = New System.Drawing.Point(6, 18)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(67, 22)
        Me.Button81.TabIndex = 238
        Me.Button81.Text = "領域設定"
        Me.Button81.UseVisualStyleBackColor = True
        'CheckBox88
        Me.CheckBox88.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox88.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox88.Location = New System.Drawing.Point(6, 232)
        Me.CheckBox88.Name = "CheckBox88"
        Me.CheckBox88.Size = New System.Drawing.Size(68, 34)
        Me.CheckBox88.TabIndex = 172
        Me.CheckBox88.Text = "領域表示ON"
        Me.CheckBox88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox88.UseVisualStyleBackColor = True
        'Label38
        Me.Label38.Location = New System.Drawing.Point(421, 226)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(79, 16)
        Me.Label38.TabIndex = 219
        Me.Label38.Text = "動き検出方式"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label38.Visible = False
        'ComboBox5
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"v1.00(標準)"})
        Me.ComboBox5.Location = New System.Drawing.Point(419, 245)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(86, 20)
        Me.ComboBox5.TabIndex = 218
        Me.ComboBox5.Visible = False
        'CheckBox91
        Me.CheckBox91.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox91.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox91.Location = New System.Drawing.Point(6, 192)
        Me.CheckBox91.Name = "CheckBox91"
        Me.CheckBox91.Size = New System.Drawing.Size(68, 34)
        Me.CheckBox91.TabIndex = 174
        Me.CheckBox91.Text = "閾値レベル表示OFF"
        Me.CheckBox91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox91.UseVisualStyleBackColor = True
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(307, 248)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(49, 12)
        Me.Label39.TabIndex = 217
        Me.Label39.Text = "(0～100)"
        'TrackBar9
        Me.TrackBar9.AutoSize = False
        Me.TrackBar9.Location = New System.Drawing.Point(120, 242)
        Me.TrackBar9.Maximum = 100
        Me.TrackBar9.Name = "TrackBar9"
        Me.TrackBar9.Size = New System.Drawing.Size(91, 20)
        Me.TrackBar9.TabIndex = 214
        Me.TrackBar9.TickFrequency = 10
        Me.TrackBar9.Value = 50
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(94, 248)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 12)
        Me.Label37.TabIndex = 215
        Me.Label37.Text = "透明"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(208, 248)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(41, 12)
        Me.Label36.TabIndex = 216
        Me.Label36.Text = "不透明"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(142, 228)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 12)
        Me.Label44.TabIndex = 207
        Me.Label44.Text = "不透明度"
        'Panel1
        Me.Panel1.Controls.Add(Me.CheckBox108)
        Me.Panel1.Controls.Add(Me.Label204)
        Me.Panel1.Controls.Add(Me.Label203)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.TrackBar3)
        Me.Panel1.Controls.Add(Me.CheckBox107)
        Me.Panel1.Controls.Add(Me.CheckBox93)
        Me.Panel1.Controls.Add(Me.Label196)
        Me.Panel1.Controls.Add(Me.Label99)
        Me.Panel1.Controls.Add(Me.CheckBox104)
        Me.Panel1.Controls.Add(Me.NumericUpDown13)
        Me.Panel1.Controls.Add(Me.NumericUpDown30)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Button84)
        Me.Panel1.Controls.Add(Me.NumericUpDown12)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.Label184)
        Me.Panel1.Controls.Add(Me.TrackBar4)
        Me.Panel1.Controls.Add(Me.TrackBar10)
        Me.Panel1.Controls.Add(Me.NumericUpDown7)
        Me.Panel1.Controls.Add(Me.TrackBar7)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.CheckBox20)
        Me.Panel1.Controls.Add(Me.Label157)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Location = New System.Drawing.Point(79, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(470, 214)
        Me.Panel1.TabIndex = 177
        'CheckBox108
        Me.CheckBox108.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox108.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox108.Location = New System.Drawing.Point(288, 163)
        Me.CheckBox108.Name = "CheckBox108"
        Me.CheckBox108.Size = New System.Drawing.Size(64, 22)
        Me.CheckBox108.TabIndex = 245
        Me.CheckBox108.Text = "変化数"
        Me.CheckBox108.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox108.UseVisualStyleBackColor = True
        'Label204
        Me.Label204.Location = New System.Drawing.Point(217, 168)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(70, 12)
        Me.Label204.TabIndex = 247
        Me.Label204.Text = "閾値数"
        Me.Label204.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label203
        Me.Label203.Location = New System.Drawing.Point(3, 168)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(70, 12)
        Me.Label203.TabIndex = 246
        Me.Label203.Text = "閾値数"
        Me.Label203.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'PictureBox2
        Me.PictureBox2.BackColor = System.Drawing.Color.Gray
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Location = New System.Drawing.Point(288, 141)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(122, 18)
        Me.PictureBox2.TabIndex = 241
        Me.PictureBox2.TabStop = False
        'TrackBar3
        Me.TrackBar3.AutoSize = False
        Me.TrackBar3.LargeChange = 100
        Me.TrackBar3.Location = New System.Drawing.Point(280, 114)
        Me.TrackBar3.Maximum = 10000
        Me.TrackBar3.Minimum = 1
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(140, 20)
        Me.TrackBar3.TabIndex = 170
        Me.TrackBar3.TickFrequency = 1000
        Me.TrackBar3.Value = 5000
        'CheckBox107
        Me.CheckBox107.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox107.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox107.Location = New System.Drawing.Point(74, 163)
        Me.CheckBox107.Name = "CheckBox107"
        Me.CheckBox107.Size = New System.Drawing.Size(65, 22)
        Me.CheckBox107.TabIndex = 239
        Me.CheckBox107.Text = "変化数"
        Me.CheckBox107.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox107.UseVisualStyleBackColor = True
        'CheckBox93
        Me.CheckBox93.AutoSize = True
        Me.CheckBox93.Location = New System.Drawing.Point(74, 4)
        Me.CheckBox93.Name = "CheckBox93"
        Me.CheckBox93.Size = New System.Drawing.Size(167, 16)
        Me.CheckBox93.TabIndex = 233
        Me.CheckBox93.Text = "全領域で同じ閾値を適用する"
        Me.CheckBox93.UseVisualStyleBackColor = True
        'Label196
        Me.Label196.Location = New System.Drawing.Point(217, 144)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(70, 12)
        Me.Label196.TabIndex = 244
        Me.Label196.Text = "--.--%"
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label99
        Me.Label99.Location = New System.Drawing.Point(3, 145)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(70, 12)
        Me.Label99.TabIndex = 243
        Me.Label99.Text = "--.--%"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'CheckBox104
        Me.CheckBox104.Checked = True
        Me.CheckBox104.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox104.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox104.Location = New System.Drawing.Point(117, 193)
        Me.CheckBox104.Name = "CheckBox104"
        Me.CheckBox104.Size = New System.Drawing.Size(255, 16)
        Me.CheckBox104.TabIndex = 242
        Me.CheckBox104.Text = "動きを検出する前後の閾値設定を連動"
        Me.CheckBox104.UseVisualStyleBackColor = True
        'NumericUpDown13
        Me.NumericUpDown13.AutoSize = True
        Me.NumericUpDown13.DecimalPlaces = 2
        Me.NumericUpDown13.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown13.Location = New System.Drawing.Point(7, 115)
        Me.NumericUpDown13.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown13.Name = "NumericUpDown13"
        Me.NumericUpDown13.Size = New System.Drawing.Size(57, 19)
        Me.NumericUpDown13.TabIndex = 146
        Me.NumericUpDown13.Value = New Decimal(New Integer() {20, 0, 0, 0})
        'NumericUpDown30
        Me.NumericUpDown30.AutoSize = True
        Me.NumericUpDown30.DecimalPlaces = 2
        Me.NumericUpDown30.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown30.Location = New System.Drawing.Point(218, 116)
        Me.NumericUpDown30.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown30.Name = "NumericUpDown30"
        Me.NumericUpDown30.Size = New System.Drawing.Size(57, 19)
        Me.NumericUpDown30.TabIndex = 169
        Me.NumericUpDown30.Value = New Decimal(New Integer() {20, 0, 0, 0})
        'PictureBox1
        Me.PictureBox1.BackColor = System.Drawing.Color.Gray
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(74, 142)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(122, 18)
        Me.PictureBox1.TabIndex = 240
        Me.PictureBox1.TabStop = False
        'Button84
        Me.Button84.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button84.Location = New System.Drawing.Point(357, 3)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(68, 22)
        Me.Button84.TabIndex = 239
        Me.Button84.Text = "標準値"
        Me.Button84.UseVisualStyleBackColor = True
        'NumericUpDown12
        Me.NumericUpDown12.Location = New System.Drawing.Point(19, 67)
        Me.NumericUpDown12.Maximum = New Decimal(New Integer() {441, 0, 0, 0})
        Me.NumericUpDown12.Name = "NumericUpDown12"
        Me.NumericUpDown12.Size = New System.Drawing.Size(57, 19)
        Me.NumericUpDown12.TabIndex = 142
        Me.NumericUpDown12.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(5, 32)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(136, 12)
        Me.Label50.TabIndex = 143
        Me.Label50.Text = "明るさ変化の閾値(0～441)"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label184
        Me.Label184.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label184.Location = New System.Drawing.Point(4, 4)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(81, 16)
        Me.Label184.TabIndex = 231
        Me.Label184.Text = "[閾値設定]"
        Me.Label184.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TrackBar4
        Me.TrackBar4.AutoSize = False
        Me.TrackBar4.LargeChange = 100
        Me.TrackBar4.Location = New System.Drawing.Point(66, 114)
        Me.TrackBar4.Maximum = 10000
        Me.TrackBar4.Minimum = 1
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(140, 20)
        Me.TrackBar4.TabIndex = 171
        Me.TrackBar4.TickFrequency = 1000
        Me.TrackBar4.Value = 5000
        'TrackBar10
        Me.TrackBar10.AutoSize = False
        Me.TrackBar10.Location = New System.Drawing.Point(280, 63)
        Me.TrackBar10.Maximum = 100
        Me.TrackBar10.Minimum = 1
        Me.TrackBar10.Name = "TrackBar10"
        Me.TrackBar10.Size = New System.Drawing.Size(128, 19)
        Me.TrackBar10.TabIndex = 220
        Me.TrackBar10.TickFrequency = 10
        Me.TrackBar10.Value = 100
        'NumericUpDown7
        Me.NumericUpDown7.Location = New System.Drawing.Point(225, 63)
        Me.NumericUpDown7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDown7.TabIndex = 219
        Me.NumericUpDown7.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'TrackBar7
        Me.TrackBar7.AutoSize = False
        Me.TrackBar7.Location = New System.Drawing.Point(81, 67)
        Me.TrackBar7.Maximum = 441
        Me.TrackBar7.Name = "TrackBar7"
        Me.TrackBar7.Size = New System.Drawing.Size(128, 19)
        Me.TrackBar7.TabIndex = 173
        Me.TrackBar7.TickFrequency = 50
        Me.TrackBar7.Value = 20
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(221, 45)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(131, 12)
        Me.Label40.TabIndex = 218
        Me.Label40.Text = "監視領域の精度(1-100%)"
        'CheckBox20
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Checked = True
        Me.CheckBox20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox20.Location = New System.Drawing.Point(15, 47)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(149, 16)
        Me.CheckBox20.TabIndex = 144
        Me.CheckBox20.Text = "RGBすべての明るさを調査"
        Me.CheckBox20.UseVisualStyleBackColor = True
        'Label157
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(226, 94)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(187, 12)
        Me.Label157.TabIndex = 168
        Me.Label157.Text = "動きを検出した後の閾値(0.01～100%)"
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(11, 95)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(188, 12)
        Me.Label51.TabIndex = 145
        Me.Label51.Text = "動きを検出する前の閾値(0.01～100%)"
        'Panel3
        Me.Panel3.Controls.Add(Me.Label205)
        Me.Panel3.Controls.Add(Me.TrackBar14)
        Me.Panel3.Controls.Add(Me.TrackBar13)
        Me.Panel3.Controls.Add(Me.TrackBar12)
        Me.Panel3.Controls.Add(Me.TrackBar11)
        Me.Panel3.Controls.Add(Me.TextBox42)
        Me.Panel3.Controls.Add(Me.Button80)
        Me.Panel3.Controls.Add(Me.Button79)
        Me.Panel3.Controls.Add(Me.CheckBox97)
        Me.Panel3.Controls.Add(Me.Label183)
        Me.Panel3.Controls.Add(Me.Label79)
        Me.Panel3.Controls.Add(Me.Label46)
        Me.Panel3.Controls.Add(Me.Label45)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Controls.Add(Me.ComboBox3)
        Me.Panel3.Controls.Add(Me.Label49)
        Me.Panel3.Controls.Add(Me.ComboBox6)
        Me.Panel3.Controls.Add(Me.Label47)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.NumericUpDown9)
        Me.Panel3.Controls.Add(Me.NumericUpDown11)
        Me.Panel3.Controls.Add(Me.NumericUpDown6)
        Me.Panel3.Controls.Add(Me.NumericUpDown10)
        Me.Panel3.Location = New System.Drawing.Point(79, 11)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(470, 212)
        Me.Panel3.TabIndex = 224
        Me.Panel3.Visible = False
        'Label205
        Me.Label205.Location = New System.Drawing.Point(209, 25)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(203, 20)
        Me.Label205.TabIndex = 241
        Me.Label205.Text = "領域個数：評価版2個、製品版10個"
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TrackBar14
        Me.TrackBar14.AutoSize = False
        Me.TrackBar14.Location = New System.Drawing.Point(103, 154)
        Me.TrackBar14.Maximum = 10000
        Me.TrackBar14.Minimum = 1
        Me.TrackBar14.Name = "TrackBar14"
        Me.TrackBar14.Size = New System.Drawing.Size(97, 14)
        Me.TrackBar14.TabIndex = 237
        Me.TrackBar14.TickFrequency = 1000
        Me.TrackBar14.Value = 50
        'TrackBar13
        Me.TrackBar13.AutoSize = False
        Me.TrackBar13.Location = New System.Drawing.Point(103, 112)
        Me.TrackBar13.Maximum = 10000
        Me.TrackBar13.Minimum = 1
        Me.TrackBar13.Name = "TrackBar13"
        Me.TrackBar13.Size = New System.Drawing.Size(97, 14)
        Me.TrackBar13.TabIndex = 236
        Me.TrackBar13.TickFrequency = 1000
        Me.TrackBar13.Value = 50
        'TrackBar12
        Me.TrackBar12.AutoSize = False
        Me.TrackBar12.Location = New System.Drawing.Point(4, 154)
        Me.TrackBar12.Maximum = 10000
        Me.TrackBar12.Name = "TrackBar12"
        Me.TrackBar12.Size = New System.Drawing.Size(97, 14)
        Me.TrackBar12.TabIndex = 235
        Me.TrackBar12.TickFrequency = 1000
        'TrackBar11
        Me.TrackBar11.AutoSize = False
        Me.TrackBar11.Location = New System.Drawing.Point(4, 112)
        Me.TrackBar11.Maximum = 10000
        Me.TrackBar11.Name = "TrackBar11"
        Me.TrackBar11.Size = New System.Drawing.Size(97, 14)
        Me.TrackBar11.TabIndex = 234
        Me.TrackBar11.TickFrequency = 1000
        'TextBox42
        Me.TextBox42.Location = New System.Drawing.Point(102, 49)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(148, 19)
        Me.TextBox42.TabIndex = 224
        'Button80
        Me.Button80.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button80.Location = New System.Drawing.Point(160, 23)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(44, 22)
        Me.Button80.TabIndex = 233
        Me.Button80.Text = "削除"
        Me.Button80.UseVisualStyleBackColor = True
        'Button79
        Me.Button79.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button79.Location = New System.Drawing.Point(111, 23)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(45, 22)
        Me.Button79.TabIndex = 232
        Me.Button79.Text = "追加"
        Me.Button79.UseVisualStyleBackColor = True
        'CheckBox97
        Me.CheckBox97.Checked = True
        Me.CheckBox97.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox97.Location = New System.Drawing.Point(4, 51)
        Me.CheckBox97.Name = "CheckBox97"
        Me.CheckBox97.Size = New System.Drawing.Size(49, 16)
        Me.CheckBox97.TabIndex = 231
        Me.CheckBox97.Text = "有効"
        Me.CheckBox97.UseVisualStyleBackColor = True
        'Label183
        Me.Label183.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label183.Location = New System.Drawing.Point(4, 4)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(73, 17)
        Me.Label183.TabIndex = 230
        Me.Label183.Text = "[領域設定]"
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label79
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(256, 53)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(49, 12)
        Me.Label79.TabIndex = 229
        Me.Label79.Text = "(省略可)"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Label46
        Me.Label46.Location = New System.Drawing.Point(195, 69)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(98, 17)
        Me.Label46.TabIndex = 228
        Me.Label46.Text = "領域指定の単位"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label45
        Me.Label45.Location = New System.Drawing.Point(108, 72)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(72, 17)
        Me.Label45.TabIndex = 227
        Me.Label45.Text = "領域の広さ"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label43
        Me.Label43.Location = New System.Drawing.Point(4, 72)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(95, 17)
        Me.Label43.TabIndex = 226
        Me.Label43.Text = "領域左上の座標"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label42
        Me.Label42.Location = New System.Drawing.Point(62, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(43, 19)
        Me.Label42.TabIndex = 225
        Me.Label42.Text = "領域名"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label35
        Me.Label35.Location = New System.Drawing.Point(85, 4)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(257, 18)
        Me.Label35.TabIndex = 212
        Me.Label35.Text = "キャプチャー画像の大きさ:640x480ピクセル"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox3
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"ピクセル", "パーセント"})
        Me.ComboBox3.Location = New System.Drawing.Point(198, 88)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(75, 20)
        Me.ComboBox3.TabIndex = 210
        'Label49
        Me.Label49.Location = New System.Drawing.Point(12, 90)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(18, 19)
        Me.Label49.TabIndex = 135
        Me.Label49.Text = "X"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox6
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(61, 25)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox6.TabIndex = 222
        'Label47
        Me.Label47.Location = New System.Drawing.Point(13, 134)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(18, 17)
        Me.Label47.TabIndex = 139
        Me.Label47.Text = "Y"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label41
        Me.Label41.Location = New System.Drawing.Point(5, 26)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(58, 17)
        Me.Label41.TabIndex = 223
        Me.Label41.Text = "領域番号"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label11
        Me.Label11.Location = New System.Drawing.Point(101, 134)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 17)
        Me.Label11.TabIndex = 174
        Me.Label11.Text = "高さ"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label34
        Me.Label34.Location = New System.Drawing.Point(99, 90)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 19)
        Me.Label34.TabIndex = 175
        Me.Label34.Text = "幅"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'NumericUpDown9
        Me.NumericUpDown9.DecimalPlaces = 2
        Me.NumericUpDown9.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown9.Location = New System.Drawing.Point(133, 132)
        Me.NumericUpDown9.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown9.Size = New System.Drawing.Size(56, 19)
        Me.NumericUpDown9.TabIndex = 120
        Me.NumericUpDown9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown9.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'NumericUpDown11
        Me.NumericUpDown11.DecimalPlaces = 2
        Me.NumericUpDown11.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown11.Location = New System.Drawing.Point(34, 132)
        Me.NumericUpDown11.Name = "NumericUpDown11"
        Me.NumericUpDown11.Size = New System.Drawing.Size(56, 19)
        Me.NumericUpDown11.TabIndex = 133
        'NumericUpDown6
        Me.NumericUpDown6.DecimalPlaces = 2
        Me.NumericUpDown6.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown6.Location = New System.Drawing.Point(34, 90)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(56, 19)
        Me.NumericUpDown6.TabIndex = 138
        'NumericUpDown10
        Me.NumericUpDown10.DecimalPlaces = 2
        Me.NumericUpDown10.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown10.Location = New System.Drawing.Point(133, 90)
        Me.NumericUpDown10.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.NumericUpDown10.Size = New System.Drawing.Size(56, 19)
        Me.NumericUpDown10.TabIndex = 121
        Me.NumericUpDown10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown10.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'Label185
        Me.Label185.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label185.ForeColor = System.Drawing.Color.Red
        Me.Label185.Location = New System.Drawing.Point(204, 317)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(357, 27)
        Me.Label185.TabIndex = 227
        Me.Label185.Text = "右側に「領域設定」と「閾値設定」の2つのパネルがあるので注意してください"
        Me.Label185.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label185.Visible = False
        'Label186
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(313, 297)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(17, 12)
        Me.Label186.TabIndex = 240
        Me.Label186.Text = "辺"
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label186.Visible = False
        'TextBox34
        Me.TextBox34.Location = New System.Drawing.Point(7, 294)
        Me.TextBox34.MaxLength = 0
        Me.TextBox34.Multiline = True
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox34.Size = New System.Drawing.Size(200, 20)
        Me.TextBox34.TabIndex = 72
        Me.TextBox34.Visible = False
        'TextBox43
        Me.TextBox43.Location = New System.Drawing.Point(288, 294)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(22, 19)
        Me.TextBox43.TabIndex = 238
        Me.TextBox43.Text = "0"
        Me.TextBox43.Visible = False
        'Label187
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(267, 297)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(19, 12)
        Me.Label187.TabIndex = 241
        Me.Label187.Text = "No"
        Me.Label187.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label187.Visible = False
        'CheckBox92
        Me.CheckBox92.AutoSize = True
        Me.CheckBox92.Location = New System.Drawing.Point(209, 297)
        Me.CheckBox92.Name = "CheckBox92"
        Me.CheckBox92.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox92.TabIndex = 178
        Me.CheckBox92.Text = "選択中"
        Me.CheckBox92.UseVisualStyleBackColor = True
        Me.CheckBox92.Visible = False
        'TabPage9
        Me.TabPage9.Controls.Add(Me.GroupBox14)
        Me.TabPage9.Location = New System.Drawing.Point(4, 38)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(566, 470)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "音声"
        Me.TabPage9.UseVisualStyleBackColor = True
        'GroupBox14
        Me.GroupBox14.Controls.Add(Me.CheckBox63)
        Me.GroupBox14.Controls.Add(Me.CheckBox62)
    End Sub

End Class
