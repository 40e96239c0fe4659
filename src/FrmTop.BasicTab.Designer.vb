Partial Class FrmTop
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeBasicTab()
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(8, 17)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(44, 19)
        Me.NumericUpDown2.TabIndex = 15
        Me.NumericUpDown2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(55, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(242, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "秒数経過後にウィンドウを閉じる(0秒で閉じません)"
        '
        'NumericUpDown33
        '
        Me.NumericUpDown33.Location = New System.Drawing.Point(180, 451)
        Me.NumericUpDown33.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown33.Name = "NumericUpDown33"
        Me.NumericUpDown33.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown33.TabIndex = 93
        Me.NumericUpDown33.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown33.Visible = False
        '
        'Button45
        '
        Me.Button45.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button45.Location = New System.Drawing.Point(249, 386)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(196, 23)
        Me.Button45.TabIndex = 181
        Me.Button45.Text = "ライセンスキーの確認/変更"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Label191
        '
        Me.Label191.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label191.Location = New System.Drawing.Point(420, 38)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(138, 24)
        Me.Label191.TabIndex = 215
        Me.Label191.Text = "設定ファイルを保存したバージョン"
        Me.Label191.Visible = False
        '
        'Label178
        '
        Me.Label178.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label178.Location = New System.Drawing.Point(418, 5)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(142, 24)
        Me.Label178.TabIndex = 200
        Me.Label178.Text = "直前に手動キャプチャーしたファイル名"
        Me.Label178.Visible = False
        '
        'Label144
        '
        Me.Label144.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label144.Location = New System.Drawing.Point(5, 388)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(88, 19)
        Me.Label144.TabIndex = 178
        Me.Label144.Text = "ライセンス状態"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.ForeColor = System.Drawing.Color.Red
        Me.Label182.Location = New System.Drawing.Point(407, 453)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(153, 12)
        Me.Label182.TabIndex = 102
        Me.Label182.Text = "キャプチャー中は枚数変更不可"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label182.Visible = False
        '
        'Label142
        '
        Me.Label142.Location = New System.Drawing.Point(7, 412)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(269, 14)
        Me.Label142.TabIndex = 180
        Me.Label142.Text = "評価版は一部の機能が制限されています"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(533, 432)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(17, 12)
        Me.Label181.TabIndex = 101
        Me.Label181.Text = "枚"
        Me.Label181.Visible = False
        '
        'Label143
        '
        Me.Label143.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label143.Location = New System.Drawing.Point(102, 387)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(137, 20)
        Me.Label143.TabIndex = 179
        Me.Label143.Text = "評価版"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumericUpDown35
        '
        Me.NumericUpDown35.Location = New System.Drawing.Point(475, 429)
        Me.NumericUpDown35.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown35.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown35.Name = "NumericUpDown35"
        Me.NumericUpDown35.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown35.TabIndex = 100
        Me.NumericUpDown35.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown35.Visible = False
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(286, 432)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(183, 12)
        Me.Label180.TabIndex = 99
        Me.Label180.Text = "一時保存するフレーム枚数(5～1000)"
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label180.Visible = False
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(201, 432)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(31, 12)
        Me.Label174.TabIndex = 97
        Me.Label174.Text = "ミリ秒"
        Me.Label174.Visible = False
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(239, 455)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(158, 12)
        Me.Label128.TabIndex = 96
        Me.Label128.Text = "回、未更新の場合は検証しない"
        Me.Label128.Visible = False
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label147)
        Me.GroupBox21.Controls.Add(Me.Button75)
        Me.GroupBox21.Controls.Add(Me.Button68)
        Me.GroupBox21.Controls.Add(Me.Label158)
        Me.GroupBox21.Controls.Add(Me.Label167)
        Me.GroupBox21.Controls.Add(Me.Label165)
        Me.GroupBox21.Controls.Add(Me.Label164)
        Me.GroupBox21.Controls.Add(Me.NumericUpDown31)
        Me.GroupBox21.Controls.Add(Me.Button65)
        Me.GroupBox21.Controls.Add(Me.TextBox41)
        Me.GroupBox21.Controls.Add(Me.TrackBar5)
        Me.GroupBox21.Controls.Add(Me.CheckBox75)
        Me.GroupBox21.Location = New System.Drawing.Point(6, 269)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(554, 68)
        Me.GroupBox21.TabIndex = 63
        Me.GroupBox21.TabStop = False
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(6, 49)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(274, 12)
        Me.Label147.TabIndex = 208
        Me.Label147.Text = "(*)キャプチャー画像の回転と反転を行った後に合成します"
        '
        'Button75
        '
        Me.Button75.Location = New System.Drawing.Point(5, 20)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(44, 20)
        Me.Button75.TabIndex = 207
        Me.Button75.Text = "開く"
        Me.Button75.UseVisualStyleBackColor = True
        '
        'Button68
        '
        Me.Button68.Location = New System.Drawing.Point(49, 20)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(44, 20)
        Me.Button68.TabIndex = 206
        Me.Button68.Text = "表示"
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(313, 47)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(53, 12)
        Me.Label158.TabIndex = 205
        Me.Label158.Text = "不透明度"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(447, 24)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(41, 12)
        Me.Label167.TabIndex = 204
        Me.Label167.Text = "不透明"
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(312, 24)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(29, 12)
        Me.Label165.TabIndex = 203
        Me.Label165.Text = "透明"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(426, 47)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(49, 12)
        Me.Label164.TabIndex = 201
        Me.Label164.Text = "(0～100)"
        '
        'NumericUpDown31
        '
        Me.NumericUpDown31.Location = New System.Drawing.Point(368, 43)
        Me.NumericUpDown31.Name = "NumericUpDown31"
        Me.NumericUpDown31.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown31.TabIndex = 200
        Me.NumericUpDown31.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Button65
        '
        Me.Button65.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button65.Location = New System.Drawing.Point(242, 20)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(64, 22)
        Me.Button65.TabIndex = 199
        Me.Button65.Text = "画像選択"
        Me.Button65.UseVisualStyleBackColor = True
        '
        'TextBox41
        '
        Me.TextBox41.Location = New System.Drawing.Point(93, 21)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(147, 19)
        Me.TextBox41.TabIndex = 198
        '
        'TrackBar5
        '
        Me.TrackBar5.AutoSize = False
        Me.TrackBar5.Location = New System.Drawing.Point(339, 18)
        Me.TrackBar5.Maximum = 100
        Me.TrackBar5.Name = "TrackBar5"
        Me.TrackBar5.Size = New System.Drawing.Size(111, 20)
        Me.TrackBar5.TabIndex = 202
        Me.TrackBar5.TickFrequency = 10
        Me.TrackBar5.Value = 50
        '
        'CheckBox75
        '
        Me.CheckBox75.AutoSize = True
        Me.CheckBox75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox75.Location = New System.Drawing.Point(7, 0)
        Me.CheckBox75.Name = "CheckBox75"
        Me.CheckBox75.Size = New System.Drawing.Size(202, 16)
        Me.CheckBox75.TabIndex = 188
        Me.CheckBox75.Text = "キャプチャー画像に画像ファイルを合成"
        Me.CheckBox75.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton19)
        Me.GroupBox10.Controls.Add(Me.RadioButton18)
        Me.GroupBox10.Controls.Add(Me.RadioButton17)
        Me.GroupBox10.Controls.Add(Me.Label20)
        Me.GroupBox10.Controls.Add(Me.CheckBox24)
        Me.GroupBox10.Controls.Add(Me.Label21)
        Me.GroupBox10.Controls.Add(Me.CheckBox23)
        Me.GroupBox10.Controls.Add(Me.RadioButton16)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 209)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(259, 58)
        Me.GroupBox10.TabIndex = 62
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "キャプチャー画像の回転と反転"
        '
        'RadioButton19
        '
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton19.Location = New System.Drawing.Point(208, 13)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton19.TabIndex = 50
        Me.RadioButton19.Text = "270°"
        Me.RadioButton19.UseVisualStyleBackColor = False
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton18.Location = New System.Drawing.Point(162, 13)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton18.TabIndex = 49
        Me.RadioButton18.Text = "180°"
        Me.RadioButton18.UseVisualStyleBackColor = False
        '
        'RadioButton17
        '
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton17.Location = New System.Drawing.Point(116, 13)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton17.TabIndex = 48
        Me.RadioButton17.Text = "90°"
        Me.RadioButton17.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(32, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "反転"
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Location = New System.Drawing.Point(171, 35)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox24.TabIndex = 52
        Me.CheckBox24.Text = "上下反転"
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "回転角度"
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Location = New System.Drawing.Point(69, 35)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(92, 16)
        Me.CheckBox23.TabIndex = 51
        Me.CheckBox23.Text = "左右反転(鏡)"
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton16.Checked = True
        Me.RadioButton16.Location = New System.Drawing.Point(70, 13)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton16.TabIndex = 39
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "なし"
        Me.RadioButton16.UseVisualStyleBackColor = False
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(6, 432)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(112, 12)
        Me.Label173.TabIndex = 95
        Me.Label173.Text = "ベースキャプチャー周期"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label173.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox5)
        Me.GroupBox8.Controls.Add(Me.GroupBox4)
        Me.GroupBox8.Controls.Add(Me.GroupBox6)
        Me.GroupBox8.Controls.Add(Me.TextBox2)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.TextBox3)
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 72)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(380, 131)
        Me.GroupBox8.TabIndex = 61
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "キャプチャー画像に合成する文字"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button7)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox5.Controls.Add(Me.Button14)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.CheckBox16)
        Me.GroupBox5.Controls.Add(Me.RadioButton13)
        Me.GroupBox5.Controls.Add(Me.RadioButton8)
        Me.GroupBox5.Controls.Add(Me.RadioButton6)
        Me.GroupBox5.Controls.Add(Me.RadioButton5)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.Controls.Add(Me.RadioButton7)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 44)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(120, 81)
        Me.GroupBox5.TabIndex = 39
        Me.GroupBox5.TabStop = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(61, 61)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(15, 16)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "幅"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(78, 58)
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(38, 19)
        Me.NumericUpDown3.TabIndex = 44
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button14.Location = New System.Drawing.Point(43, 56)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(18, 21)
        Me.Button14.TabIndex = 42
        Me.Button14.Text = "色"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(52, 44)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 16)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "縁取色"
        Me.Label22.Visible = False
        '
        'CheckBox16
        '
        Me.CheckBox16.Checked = True
        Me.CheckBox16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox16.Location = New System.Drawing.Point(4, 55)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(46, 24)
        Me.CheckBox16.TabIndex = 41
        Me.CheckBox16.Text = "ふち"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        Me.RadioButton13.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton13.Location = New System.Drawing.Point(52, 28)
        Me.RadioButton13.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(13, 17)
        Me.RadioButton13.TabIndex = 40
        Me.RadioButton13.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.Location = New System.Drawing.Point(49, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(48, 18)
        Me.Button7.TabIndex = 39
        Me.Button7.Text = "フォント"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton8.Location = New System.Drawing.Point(75, 38)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton8.TabIndex = 35
        Me.RadioButton8.Text = "右下"
        Me.RadioButton8.UseVisualStyleBackColor = False
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(4, 38)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton6.TabIndex = 37
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "左下"
        Me.RadioButton6.UseVisualStyleBackColor = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton5.Location = New System.Drawing.Point(3, 18)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton5.TabIndex = 38
        Me.RadioButton5.Text = "左上"
        Me.RadioButton5.UseVisualStyleBackColor = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(3, 0)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox4.TabIndex = 29
        Me.CheckBox4.Text = "時刻"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton7.Location = New System.Drawing.Point(75, 18)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton7.TabIndex = 36
        Me.RadioButton7.Text = "右上"
        Me.RadioButton7.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown4)
        Me.GroupBox4.Controls.Add(Me.Button15)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.CheckBox21)
        Me.GroupBox4.Controls.Add(Me.RadioButton14)
        Me.GroupBox4.Controls.Add(Me.Button8)
        Me.GroupBox4.Controls.Add(Me.RadioButton4)
        Me.GroupBox4.Controls.Add(Me.RadioButton3)
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Controls.Add(Me.CheckBox5)
        Me.GroupBox4.Location = New System.Drawing.Point(130, 44)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(120, 81)
        Me.GroupBox4.TabIndex = 36
        Me.GroupBox4.TabStop = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(61, 61)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(15, 16)
        Me.Label26.TabIndex = 47
        Me.Label26.Text = "幅"
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(78, 58)
        Me.NumericUpDown4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(38, 19)
        Me.NumericUpDown4.TabIndex = 46
        Me.NumericUpDown4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button15.Location = New System.Drawing.Point(43, 56)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(18, 21)
        Me.Button15.TabIndex = 44
        Me.Button15.Text = "色"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(52, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 16)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "縁取色"
        Me.Label23.Visible = False
        '
        'CheckBox21
        '
        Me.CheckBox21.Checked = True
        Me.CheckBox21.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox21.Location = New System.Drawing.Point(4, 54)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(44, 24)
        Me.CheckBox21.TabIndex = 43
        Me.CheckBox21.Text = "ふち"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton14.Location = New System.Drawing.Point(51, 28)
        Me.RadioButton14.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(13, 17)
        Me.RadioButton14.TabIndex = 41
        Me.RadioButton14.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button8.Location = New System.Drawing.Point(64, 0)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(48, 18)
        Me.Button8.TabIndex = 40
        Me.Button8.Text = "フォント"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton4.Location = New System.Drawing.Point(75, 38)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton4.TabIndex = 38
        Me.RadioButton4.Text = "右下"
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(75, 18)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton3.TabIndex = 37
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "右上"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Location = New System.Drawing.Point(3, 38)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 36
        Me.RadioButton2.Text = "左下"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Location = New System.Drawing.Point(3, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 35
        Me.RadioButton1.Text = "左上"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Location = New System.Drawing.Point(6, -1)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(61, 16)
        Me.CheckBox5.TabIndex = 30
        Me.CheckBox5.Text = "カメラ名"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.NumericUpDown5)
        Me.GroupBox6.Controls.Add(Me.Button16)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.CheckBox22)
        Me.GroupBox6.Controls.Add(Me.RadioButton15)
        Me.GroupBox6.Controls.Add(Me.Button9)
        Me.GroupBox6.Controls.Add(Me.RadioButton12)
        Me.GroupBox6.Controls.Add(Me.RadioButton11)
        Me.GroupBox6.Controls.Add(Me.RadioButton10)
        Me.GroupBox6.Controls.Add(Me.RadioButton9)
        Me.GroupBox6.Controls.Add(Me.CheckBox6)
        Me.GroupBox6.Location = New System.Drawing.Point(255, 44)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(120, 81)
        Me.GroupBox6.TabIndex = 39
        Me.GroupBox6.TabStop = False
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(61, 61)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(15, 16)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "幅"
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Location = New System.Drawing.Point(78, 58)
        Me.NumericUpDown5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(38, 19)
        Me.NumericUpDown5.TabIndex = 47
        Me.NumericUpDown5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button16.Location = New System.Drawing.Point(43, 56)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(18, 21)
        Me.Button16.TabIndex = 44
        Me.Button16.Text = "色"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(52, 44)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 17)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "縁取色"
        Me.Label24.Visible = False
        '
        'CheckBox22
        '
        Me.CheckBox22.Checked = True
        Me.CheckBox22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox22.Location = New System.Drawing.Point(4, 54)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(46, 24)
        Me.CheckBox22.TabIndex = 43
        Me.CheckBox22.Text = "ふち"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton15.Location = New System.Drawing.Point(51, 27)
        Me.RadioButton15.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(13, 17)
        Me.RadioButton15.TabIndex = 42
        Me.RadioButton15.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button9.Location = New System.Drawing.Point(50, 0)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(48, 18)
        Me.Button9.TabIndex = 41
        Me.Button9.Text = "フォント"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton12.Checked = True
        Me.RadioButton12.Location = New System.Drawing.Point(75, 38)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton12.TabIndex = 39
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "右下"
        Me.RadioButton12.UseVisualStyleBackColor = False
        '
        'RadioButton11
        '
        Me.RadioButton11.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton11.Location = New System.Drawing.Point(75, 18)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton11.TabIndex = 38
        Me.RadioButton11.Text = "右上"
        Me.RadioButton11.UseVisualStyleBackColor = False
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton10.Location = New System.Drawing.Point(3, 38)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton10.TabIndex = 37
        Me.RadioButton10.Text = "左下"
        Me.RadioButton10.UseVisualStyleBackColor = False
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton9.Location = New System.Drawing.Point(3, 18)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton9.TabIndex = 36
        Me.RadioButton9.Text = "左上"
        Me.RadioButton9.UseVisualStyleBackColor = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Location = New System.Drawing.Point(5, 0)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox6.TabIndex = 31
        Me.CheckBox6.Text = "場所"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(49, 18)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(140, 19)
        Me.TextBox2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "カメラ名"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(236, 19)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(140, 19)
        Me.TextBox3.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(201, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "場所"
        '
        'CheckBox90
        '
        Me.CheckBox90.AutoSize = True
        Me.CheckBox90.Location = New System.Drawing.Point(6, 451)
        Me.CheckBox90.Name = "CheckBox90"
        Me.CheckBox90.Size = New System.Drawing.Size(169, 16)
        Me.CheckBox90.TabIndex = 92
        Me.CheckBox90.Text = "キャプチャー画像の更新を検証"
        Me.CheckBox90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox90.UseVisualStyleBackColor = True
        Me.CheckBox90.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.Btn_Device)
        Me.GroupBox9.Controls.Add(Me.TextBox7)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.TextBox5)
        Me.GroupBox9.Controls.Add(Me.TextBox6)
        Me.GroupBox9.Controls.Add(Me.Label16)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.TextBox8)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 5)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(406, 63)
        Me.GroupBox9.TabIndex = 60
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Webカメラ"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 12)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "カメラ名"
        '
        'Btn_Device
        '
        Me.Btn_Device.Location = New System.Drawing.Point(179, 34)
        Me.Btn_Device.Name = "Btn_Device"
        Me.Btn_Device.Size = New System.Drawing.Size(67, 23)
        Me.Btn_Device.TabIndex = 0
        Me.Btn_Device.Text = "カメラ変更"
        Me.Btn_Device.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(69, 36)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(104, 19)
        Me.TextBox7.TabIndex = 57
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(275, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 12)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "出力ピン"
        Me.Label15.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(69, 11)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(177, 19)
        Me.TextBox5.TabIndex = 56
        '
        'TextBox6
        '
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(324, 11)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(66, 19)
        Me.TextBox6.TabIndex = 45
        Me.TextBox6.Text = "キャプチャ"
        Me.TextBox6.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 12)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "出力サイズ"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(251, 39)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 12)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "色空間/圧縮"
        Me.Label17.Visible = False
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Location = New System.Drawing.Point(324, 36)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(66, 19)
        Me.TextBox8.TabIndex = 49
        Me.TextBox8.Text = "RGB 24"
        Me.TextBox8.Visible = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(123, 429)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(72, 19)
        Me.NumericUpDown1.TabIndex = 86
        Me.NumericUpDown1.Value = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown1.Visible = False
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.GroupBox23)
        Me.TabPage13.Location = New System.Drawing.Point(4, 38)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(566, 470)
        Me.TabPage13.TabIndex = 13
        Me.TabPage13.Text = "モニター"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.CheckBox42)
        Me.GroupBox23.Controls.Add(Me.CheckBox49)
        Me.GroupBox23.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(556, 47)
        Me.GroupBox23.TabIndex = 172
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "モニター画面"
        '
        'CheckBox42
        '
        Me.CheckBox42.AutoSize = True
        Me.CheckBox42.Checked = True
        Me.CheckBox42.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox42.Location = New System.Drawing.Point(10, 18)
        Me.CheckBox42.Name = "CheckBox42"
        Me.CheckBox42.Size = New System.Drawing.Size(105, 16)
        Me.CheckBox42.TabIndex = 169
        Me.CheckBox42.Text = "動作状態を表示"
        Me.CheckBox42.UseVisualStyleBackColor = True
        '
        'CheckBox49
        '
        Me.CheckBox49.AutoSize = True
        Me.CheckBox49.Checked = True
        Me.CheckBox49.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox49.Location = New System.Drawing.Point(122, 18)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Size = New System.Drawing.Size(81, 16)
        Me.CheckBox49.TabIndex = 170
        Me.CheckBox49.Text = "時刻を表示"
        Me.CheckBox49.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox11)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Location = New System.Drawing.Point(4, 38)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(566, 470)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "起動"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Controls.Add(Me.CheckBox125)
        Me.GroupBox11.Controls.Add(Me.GroupBox20)
        Me.GroupBox11.Controls.Add(Me.GroupBox19)
        Me.GroupBox11.Controls.Add(Me.GroupBox18)
        Me.GroupBox11.Controls.Add(Me.Label33)
        Me.GroupBox11.Controls.Add(Me.CheckBox26)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 58)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(555, 347)
        Me.GroupBox11.TabIndex = 41
        Me.GroupBox11.TabStop = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(400, 14)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(75, 12)
        Me.Label31.TabIndex = 159
        Me.Label31.Text = "タイマーの状態"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox125
        '
        Me.CheckBox125.AutoSize = True
        Me.CheckBox125.Location = New System.Drawing.Point(8, 30)
        Me.CheckBox125.Name = "CheckBox125"
        Me.CheckBox125.Size = New System.Drawing.Size(275, 16)
        Me.CheckBox125.TabIndex = 160
        Me.CheckBox125.Text = "タイマーを開始した時、終了した時にメールで通知する"
        Me.CheckBox125.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.DateTimePicker11)
        Me.GroupBox20.Controls.Add(Me.DateTimePicker12)
        Me.GroupBox20.Controls.Add(Me.CheckBox122)
        Me.GroupBox20.Controls.Add(Me.CheckBox123)
        Me.GroupBox20.Controls.Add(Me.Label120)
        Me.GroupBox20.Controls.Add(Me.Label122)
        Me.GroupBox20.Controls.Add(Me.Label123)
        Me.GroupBox20.Controls.Add(Me.Label115)
        Me.GroupBox20.Controls.Add(Me.CheckBox53)
        Me.GroupBox20.Controls.Add(Me.RadioButton29)
        Me.GroupBox20.Controls.Add(Me.CheckBox54)
        Me.GroupBox20.Controls.Add(Me.RadioButton30)
        Me.GroupBox20.Controls.Add(Me.NumericUpDown23)
        Me.GroupBox20.Controls.Add(Me.Label124)
        Me.GroupBox20.Location = New System.Drawing.Point(8, 246)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(533, 84)
        Me.GroupBox20.TabIndex = 158
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "タイマー３"
        '
        'DateTimePicker11
        '
        Me.DateTimePicker11.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker11.Location = New System.Drawing.Point(269, 12)
        Me.DateTimePicker11.Name = "DateTimePicker11"
        Me.DateTimePicker11.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker11.TabIndex = 37
        Me.DateTimePicker11.Value = New Date(2008, 7, 18, 23, 59, 59, 0)
        '
        'DateTimePicker12
        '
        Me.DateTimePicker12.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker12.Location = New System.Drawing.Point(87, 12)
        Me.DateTimePicker12.Name = "DateTimePicker12"
        Me.DateTimePicker12.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker12.TabIndex = 36
        Me.DateTimePicker12.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'CheckBox122
        '
        Me.CheckBox122.AutoSize = True
        Me.CheckBox122.Location = New System.Drawing.Point(21, 38)
        Me.CheckBox122.Name = "CheckBox122"
        Me.CheckBox122.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox122.TabIndex = 162
        Me.CheckBox122.Text = "動き検出"
        Me.CheckBox122.UseVisualStyleBackColor = True
        '
        'CheckBox123
        '
        Me.CheckBox123.AutoSize = True
        Me.CheckBox123.Location = New System.Drawing.Point(21, 60)
        Me.CheckBox123.Name = "CheckBox123"
        Me.CheckBox123.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox123.TabIndex = 161
        Me.CheckBox123.Text = "インターバル"
        Me.CheckBox123.UseVisualStyleBackColor = True
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(394, 40)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(80, 12)
        Me.Label120.TabIndex = 155
        Me.Label120.Text = "時に動きを検出"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(196, 40)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(85, 12)
        Me.Label122.TabIndex = 154
        Me.Label122.Text = "秒以上の変化が"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(141, 40)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(55, 12)
        Me.Label123.TabIndex = 153
        Me.Label123.Text = "(1～3600)"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label115
        '
        Me.Label115.Location = New System.Drawing.Point(164, 15)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(20, 17)
        Me.Label115.TabIndex = 40
        Me.Label115.Text = "～"
        '
        'CheckBox53
        '
        Me.CheckBox53.AutoSize = True
    End Sub
End Class
