Partial Class FrmTop
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeSoundMailLogTabs()
        Me.GroupBox14.Controls.Add(Me.CheckBox61)
        Me.GroupBox14.Controls.Add(Me.Label127)
        Me.GroupBox14.Controls.Add(Me.CheckBox60)
        Me.GroupBox14.Controls.Add(Me.CheckBox59)
        Me.GroupBox14.Controls.Add(Me.CheckBox58)
        Me.GroupBox14.Controls.Add(Me.CheckBox57)
        Me.GroupBox14.Controls.Add(Me.CheckBox56)
        Me.GroupBox14.Controls.Add(Me.CheckBox55)
        Me.GroupBox14.Controls.Add(Me.Label94)
        Me.GroupBox14.Controls.Add(Me.CheckBox48)
        Me.GroupBox14.Controls.Add(Me.Button50)
        Me.GroupBox14.Controls.Add(Me.Button51)
        Me.GroupBox14.Controls.Add(Me.TextBox33)
        Me.GroupBox14.Controls.Add(Me.CheckBox47)
        Me.GroupBox14.Controls.Add(Me.Button48)
        Me.GroupBox14.Controls.Add(Me.Button49)
        Me.GroupBox14.Controls.Add(Me.TextBox32)
        Me.GroupBox14.Controls.Add(Me.Button36)
        Me.GroupBox14.Controls.Add(Me.Button37)
        Me.GroupBox14.Controls.Add(Me.Button38)
        Me.GroupBox14.Controls.Add(Me.Button39)
        Me.GroupBox14.Controls.Add(Me.Button40)
        Me.GroupBox14.Controls.Add(Me.Button41)
        Me.GroupBox14.Controls.Add(Me.TextBox26)
        Me.GroupBox14.Controls.Add(Me.TextBox27)
        Me.GroupBox14.Controls.Add(Me.TextBox28)
        Me.GroupBox14.Controls.Add(Me.Button30)
        Me.GroupBox14.Controls.Add(Me.Button31)
        Me.GroupBox14.Controls.Add(Me.Button32)
        Me.GroupBox14.Controls.Add(Me.Button33)
        Me.GroupBox14.Controls.Add(Me.Button34)
        Me.GroupBox14.Controls.Add(Me.Button35)
        Me.GroupBox14.Controls.Add(Me.TextBox23)
        Me.GroupBox14.Controls.Add(Me.TextBox24)
        Me.GroupBox14.Controls.Add(Me.TextBox25)
        Me.GroupBox14.Controls.Add(Me.Label61)
        Me.GroupBox14.Controls.Add(Me.Label60)
        Me.GroupBox14.Controls.Add(Me.DateTimePicker7)
        Me.GroupBox14.Controls.Add(Me.DateTimePicker8)
        Me.GroupBox14.Controls.Add(Me.Label59)
        Me.GroupBox14.Controls.Add(Me.DateTimePicker5)
        Me.GroupBox14.Controls.Add(Me.DateTimePicker6)
        Me.GroupBox14.Controls.Add(Me.Label58)
        Me.GroupBox14.Controls.Add(Me.DateTimePicker4)
        Me.GroupBox14.Controls.Add(Me.DateTimePicker3)
        Me.GroupBox14.Controls.Add(Me.Button24)
        Me.GroupBox14.Controls.Add(Me.Button25)
        Me.GroupBox14.Controls.Add(Me.Button26)
        Me.GroupBox14.Controls.Add(Me.Button23)
        Me.GroupBox14.Controls.Add(Me.Button22)
        Me.GroupBox14.Controls.Add(Me.Button21)
        Me.GroupBox14.Controls.Add(Me.CheckBox30)
        Me.GroupBox14.Controls.Add(Me.TextBox12)
        Me.GroupBox14.Controls.Add(Me.CheckBox31)
        Me.GroupBox14.Controls.Add(Me.TextBox13)
        Me.GroupBox14.Controls.Add(Me.CheckBox32)
        Me.GroupBox14.Controls.Add(Me.Label56)
        Me.GroupBox14.Controls.Add(Me.TextBox14)
        Me.GroupBox14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(554, 328)
        Me.GroupBox14.TabIndex = 152
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "音声"
        '
        'CheckBox63
        '
        Me.CheckBox63.Location = New System.Drawing.Point(56, 238)
        Me.CheckBox63.Name = "CheckBox63"
        Me.CheckBox63.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox63.TabIndex = 229
        Me.CheckBox63.Text = "ループ"
        Me.CheckBox63.UseVisualStyleBackColor = True
        '
        'CheckBox62
        '
        Me.CheckBox62.Location = New System.Drawing.Point(56, 164)
        Me.CheckBox62.Name = "CheckBox62"
        Me.CheckBox62.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox62.TabIndex = 228
        Me.CheckBox62.Text = "ループ"
        Me.CheckBox62.UseVisualStyleBackColor = True
        '
        'CheckBox61
        '
        Me.CheckBox61.Location = New System.Drawing.Point(56, 92)
        Me.CheckBox61.Name = "CheckBox61"
        Me.CheckBox61.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox61.TabIndex = 227
        Me.CheckBox61.Text = "ループ"
        Me.CheckBox61.UseVisualStyleBackColor = True
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label127.Location = New System.Drawing.Point(354, 257)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(192, 12)
        Me.Label127.TabIndex = 226
        Me.Label127.Text = "(*)「動き検出」OFFで継続再生音停止"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox60
        '
        Me.CheckBox60.Location = New System.Drawing.Point(24, 223)
        Me.CheckBox60.Name = "CheckBox60"
        Me.CheckBox60.Size = New System.Drawing.Size(158, 17)
        Me.CheckBox60.TabIndex = 225
        Me.CheckBox60.Text = "継続再生(開始サウンド)"
        Me.CheckBox60.UseVisualStyleBackColor = True
        '
        'CheckBox59
        '
        Me.CheckBox59.Location = New System.Drawing.Point(24, 149)
        Me.CheckBox59.Name = "CheckBox59"
        Me.CheckBox59.Size = New System.Drawing.Size(158, 17)
        Me.CheckBox59.TabIndex = 224
        Me.CheckBox59.Text = "継続再生(開始サウンド)"
        Me.CheckBox59.UseVisualStyleBackColor = True
        '
        'CheckBox58
        '
        Me.CheckBox58.Location = New System.Drawing.Point(24, 74)
        Me.CheckBox58.Name = "CheckBox58"
        Me.CheckBox58.Size = New System.Drawing.Size(158, 17)
        Me.CheckBox58.TabIndex = 223
        Me.CheckBox58.Text = "継続再生(開始サウンド)"
        Me.CheckBox58.UseVisualStyleBackColor = True
        '
        'CheckBox57
        '
        Me.CheckBox57.Location = New System.Drawing.Point(24, 205)
        Me.CheckBox57.Name = "CheckBox57"
        Me.CheckBox57.Size = New System.Drawing.Size(158, 18)
        Me.CheckBox57.TabIndex = 222
        Me.CheckBox57.Text = "フォルダー内ランダム再生"
        Me.CheckBox57.UseVisualStyleBackColor = True
        '
        'CheckBox56
        '
        Me.CheckBox56.Location = New System.Drawing.Point(24, 131)
        Me.CheckBox56.Name = "CheckBox56"
        Me.CheckBox56.Size = New System.Drawing.Size(158, 18)
        Me.CheckBox56.TabIndex = 221
        Me.CheckBox56.Text = "フォルダー内ランダム再生"
        Me.CheckBox56.UseVisualStyleBackColor = True
        '
        'CheckBox55
        '
        Me.CheckBox55.Location = New System.Drawing.Point(24, 50)
        Me.CheckBox55.Name = "CheckBox55"
        Me.CheckBox55.Size = New System.Drawing.Size(158, 22)
        Me.CheckBox55.TabIndex = 220
        Me.CheckBox55.Text = "フォルダー内ランダム再生"
        Me.CheckBox55.UseVisualStyleBackColor = True
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label94.Location = New System.Drawing.Point(6, 257)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(132, 12)
        Me.Label94.TabIndex = 219
        Me.Label94.Text = "動き検出動作時の動作音"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox48
        '
        Me.CheckBox48.AutoSize = True
        Me.CheckBox48.Location = New System.Drawing.Point(17, 305)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox48.TabIndex = 218
        Me.CheckBox48.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button50.Location = New System.Drawing.Point(317, 303)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(37, 19)
        Me.Button50.TabIndex = 217
        Me.Button50.Text = "再生"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button51.Location = New System.Drawing.Point(38, 300)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(48, 19)
        Me.Button51.TabIndex = 216
        Me.Button51.Text = "開始"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'TextBox33
        '
        Me.TextBox33.Location = New System.Drawing.Point(92, 302)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(223, 19)
        Me.TextBox33.TabIndex = 215
        '
        'CheckBox47
        '
        Me.CheckBox47.AutoSize = True
        Me.CheckBox47.Location = New System.Drawing.Point(17, 275)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox47.TabIndex = 214
        Me.CheckBox47.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button48.Location = New System.Drawing.Point(317, 275)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(37, 19)
        Me.Button48.TabIndex = 213
        Me.Button48.Text = "再生"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button49.Location = New System.Drawing.Point(38, 275)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(48, 19)
        Me.Button49.TabIndex = 212
        Me.Button49.Text = "待機中"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(92, 275)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(223, 19)
        Me.TextBox32.TabIndex = 211
        '
        'Button36
        '
        Me.Button36.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button36.Location = New System.Drawing.Point(466, 179)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(37, 19)
        Me.Button36.TabIndex = 194
        Me.Button36.Text = "再生"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button37.Location = New System.Drawing.Point(466, 204)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(37, 19)
        Me.Button37.TabIndex = 193
        Me.Button37.Text = "再生"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button38.Location = New System.Drawing.Point(466, 227)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(37, 19)
        Me.Button38.TabIndex = 192
        Me.Button38.Text = "再生"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button39.Location = New System.Drawing.Point(189, 227)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(42, 19)
        Me.Button39.TabIndex = 191
        Me.Button39.Text = "終了"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button40.Location = New System.Drawing.Point(189, 204)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(42, 19)
        Me.Button40.TabIndex = 190
        Me.Button40.Text = "継続"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button41.Location = New System.Drawing.Point(189, 179)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(42, 19)
        Me.Button41.TabIndex = 189
        Me.Button41.Text = "開始"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(237, 227)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(223, 19)
        Me.TextBox26.TabIndex = 188
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(236, 204)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(223, 19)
        Me.TextBox27.TabIndex = 187
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(236, 179)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(223, 19)
        Me.TextBox28.TabIndex = 186
        '
        'Button30
        '
        Me.Button30.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button30.Location = New System.Drawing.Point(465, 105)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(37, 19)
        Me.Button30.TabIndex = 182
        Me.Button30.Text = "再生"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button31.Location = New System.Drawing.Point(465, 130)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(37, 19)
        Me.Button31.TabIndex = 181
        Me.Button31.Text = "再生"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button32.Location = New System.Drawing.Point(465, 153)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(37, 19)
        Me.Button32.TabIndex = 180
        Me.Button32.Text = "再生"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button33.Location = New System.Drawing.Point(188, 153)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(42, 19)
        Me.Button33.TabIndex = 179
        Me.Button33.Text = "終了"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button34.Location = New System.Drawing.Point(188, 130)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(42, 19)
        Me.Button34.TabIndex = 178
        Me.Button34.Text = "継続"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button35.Location = New System.Drawing.Point(188, 105)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(42, 19)
        Me.Button35.TabIndex = 177
        Me.Button35.Text = "開始"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(236, 153)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(223, 19)
        Me.TextBox23.TabIndex = 176
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(235, 130)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(223, 19)
        Me.TextBox24.TabIndex = 175
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(235, 105)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(223, 19)
        Me.TextBox25.TabIndex = 174
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label61.Location = New System.Drawing.Point(41, 14)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(190, 12)
        Me.Label61.TabIndex = 167
        Me.Label61.Text = "時間帯(日付をまたぐ指定はできません)"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(96, 189)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(17, 12)
        Me.Label60.TabIndex = 166
        Me.Label60.Text = "～"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateTimePicker7
        '
        Me.DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker7.Location = New System.Drawing.Point(24, 183)
        Me.DateTimePicker7.Name = "DateTimePicker7"
        Me.DateTimePicker7.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker7.TabIndex = 165
        Me.DateTimePicker7.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'DateTimePicker8
        '
        Me.DateTimePicker8.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker8.Location = New System.Drawing.Point(114, 183)
        Me.DateTimePicker8.Name = "DateTimePicker8"
        Me.DateTimePicker8.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker8.TabIndex = 164
        Me.DateTimePicker8.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(96, 112)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(17, 12)
        Me.Label59.TabIndex = 163
        Me.Label59.Text = "～"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateTimePicker5
        '
        Me.DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker5.Location = New System.Drawing.Point(24, 109)
        Me.DateTimePicker5.Name = "DateTimePicker5"
        Me.DateTimePicker5.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker5.TabIndex = 162
        Me.DateTimePicker5.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'DateTimePicker6
        '
        Me.DateTimePicker6.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker6.Location = New System.Drawing.Point(114, 109)
        Me.DateTimePicker6.Name = "DateTimePicker6"
        Me.DateTimePicker6.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker6.TabIndex = 161
        Me.DateTimePicker6.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(96, 35)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(17, 12)
        Me.Label58.TabIndex = 160
        Me.Label58.Text = "～"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker4.Location = New System.Drawing.Point(114, 32)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker4.TabIndex = 159
        Me.DateTimePicker4.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker3.Location = New System.Drawing.Point(24, 31)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(70, 19)
        Me.DateTimePicker3.TabIndex = 158
        Me.DateTimePicker3.Value = New Date(2008, 7, 18, 0, 0, 0, 0)
        '
        'Button24
        '
        Me.Button24.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button24.Location = New System.Drawing.Point(465, 31)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(37, 19)
        Me.Button24.TabIndex = 157
        Me.Button24.Text = "再生"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button25.Location = New System.Drawing.Point(465, 56)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(37, 19)
        Me.Button25.TabIndex = 156
        Me.Button25.Text = "再生"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button26.Location = New System.Drawing.Point(465, 79)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(37, 19)
        Me.Button26.TabIndex = 155
        Me.Button26.Text = "再生"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button23.Location = New System.Drawing.Point(188, 79)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(42, 19)
        Me.Button23.TabIndex = 154
        Me.Button23.Text = "終了"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button22.Location = New System.Drawing.Point(188, 56)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(42, 19)
        Me.Button22.TabIndex = 153
        Me.Button22.Text = "継続"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button21.Location = New System.Drawing.Point(188, 31)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(42, 19)
        Me.Button21.TabIndex = 152
        Me.Button21.Text = "開始"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.Location = New System.Drawing.Point(7, 34)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox30.TabIndex = 146
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(236, 79)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(223, 19)
        Me.TextBox12.TabIndex = 145
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.Location = New System.Drawing.Point(7, 112)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox31.TabIndex = 144
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(235, 56)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(223, 19)
        Me.TextBox13.TabIndex = 143
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.Location = New System.Drawing.Point(7, 185)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox32.TabIndex = 142
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label56.Location = New System.Drawing.Point(5, 14)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 12)
        Me.Label56.TabIndex = 140
        Me.Label56.Text = "有効"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(235, 31)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(223, 19)
        Me.TextBox14.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.CheckBox128)
        Me.TabPage4.Controls.Add(Me.CheckBox127)
        Me.TabPage4.Controls.Add(Me.CheckBox101)
        Me.TabPage4.Controls.Add(Me.NumericUpDown47)
        Me.TabPage4.Controls.Add(Me.Label211)
        Me.TabPage4.Controls.Add(Me.Label210)
        Me.TabPage4.Controls.Add(Me.Button78)
        Me.TabPage4.Controls.Add(Me.Button47)
        Me.TabPage4.Controls.Add(Me.TextBox49)
        Me.TabPage4.Controls.Add(Me.CheckBox124)
        Me.TabPage4.Controls.Add(Me.Button83)
        Me.TabPage4.Controls.Add(Me.Button82)
        Me.TabPage4.Controls.Add(Me.TextBox19)
        Me.TabPage4.Location = New System.Drawing.Point(4, 38)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(566, 470)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ログ"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'CheckBox128
        '
        Me.CheckBox128.AutoSize = True
        Me.CheckBox128.Checked = True
        Me.CheckBox128.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox128.Location = New System.Drawing.Point(133, 38)
        Me.CheckBox128.Name = "CheckBox128"
        Me.CheckBox128.Size = New System.Drawing.Size(127, 16)
        Me.CheckBox128.TabIndex = 205
        Me.CheckBox128.Text = "テキストボックスに表示"
        Me.CheckBox128.UseVisualStyleBackColor = True
        '
        'CheckBox127
        '
        Me.CheckBox127.AutoSize = True
        Me.CheckBox127.Checked = True
        Me.CheckBox127.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox127.Location = New System.Drawing.Point(11, 38)
        Me.CheckBox127.Name = "CheckBox127"
        Me.CheckBox127.Size = New System.Drawing.Size(109, 16)
        Me.CheckBox127.TabIndex = 204
        Me.CheckBox127.Text = "ログファイルに記録"
        Me.CheckBox127.UseVisualStyleBackColor = True
        '
        'CheckBox101
        '
        Me.CheckBox101.AutoSize = True
        Me.CheckBox101.Checked = True
        Me.CheckBox101.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox101.Location = New System.Drawing.Point(266, 38)
        Me.CheckBox101.Name = "CheckBox101"
        Me.CheckBox101.Size = New System.Drawing.Size(169, 16)
        Me.CheckBox101.TabIndex = 216
        Me.CheckBox101.Text = "すべてのエラーをログに出力する"
        Me.CheckBox101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox101.UseVisualStyleBackColor = True
        '
        'NumericUpDown47
        '
        Me.NumericUpDown47.Location = New System.Drawing.Point(87, 11)
        Me.NumericUpDown47.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NumericUpDown47.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown47.Name = "NumericUpDown47"
        Me.NumericUpDown47.Size = New System.Drawing.Size(53, 19)
        Me.NumericUpDown47.TabIndex = 137
        Me.NumericUpDown47.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Location = New System.Drawing.Point(5, 15)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(81, 12)
        Me.Label211.TabIndex = 203
        Me.Label211.Text = "ログファイル容量"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Location = New System.Drawing.Point(141, 15)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(22, 12)
        Me.Label210.TabIndex = 202
        Me.Label210.Text = "MB"
        '
        'Button78
        '
        Me.Button78.Location = New System.Drawing.Point(262, 7)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(88, 23)
        Me.Button78.TabIndex = 136
        Me.Button78.Text = "フォルダーを開く"
        Me.Button78.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(173, 7)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(88, 23)
        Me.Button47.TabIndex = 135
        Me.Button47.Text = "ファイルを開く"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'TextBox49
        '
        Me.TextBox49.Location = New System.Drawing.Point(423, 444)
        Me.TextBox49.MaxLength = 0
        Me.TextBox49.Multiline = True
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox49.Size = New System.Drawing.Size(96, 20)
        Me.TextBox49.TabIndex = 134
        Me.TextBox49.Visible = False
        '
        'CheckBox124
        '
        Me.CheckBox124.AutoSize = True
        Me.CheckBox124.Location = New System.Drawing.Point(288, 448)
        Me.CheckBox124.Name = "CheckBox124"
        Me.CheckBox124.Size = New System.Drawing.Size(121, 16)
        Me.CheckBox124.TabIndex = 133
        Me.CheckBox124.Text = "定期レポート送信中"
        Me.CheckBox124.UseVisualStyleBackColor = True
        Me.CheckBox124.Visible = False
        '
        'Button83
        '
        Me.Button83.Location = New System.Drawing.Point(392, 7)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(122, 23)
        Me.Button83.TabIndex = 132
        Me.Button83.Text = "クリップボードへ転送"
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Button82
        '
        Me.Button82.Location = New System.Drawing.Point(351, 7)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(40, 23)
        Me.Button82.TabIndex = 131
        Me.Button82.Text = "クリア"
        Me.Button82.UseVisualStyleBackColor = True
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(3, 60)
        Me.TextBox19.MaxLength = 0
        Me.TextBox19.Multiline = True
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox19.Size = New System.Drawing.Size(560, 396)
        Me.TextBox19.TabIndex = 5
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.Controls.Add(Me.GroupBox25)
        Me.TabPage7.Controls.Add(Me.GroupBox13)
        Me.TabPage7.Controls.Add(Me.GroupBox16)
        Me.TabPage7.Location = New System.Drawing.Point(4, 38)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(566, 470)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "メール"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Label215)
        Me.GroupBox25.Controls.Add(Me.Label214)
        Me.GroupBox25.Controls.Add(Me.Label213)
        Me.GroupBox25.Controls.Add(Me.CheckBox130)
        Me.GroupBox25.Controls.Add(Me.CheckBox129)
        Me.GroupBox25.Controls.Add(Me.CheckBox19)
        Me.GroupBox25.Controls.Add(Me.Label104)
        Me.GroupBox25.Controls.Add(Me.Button20)
        Me.GroupBox25.Controls.Add(Me.Label53)
        Me.GroupBox25.Controls.Add(Me.Label91)
        Me.GroupBox25.Controls.Add(Me.Label209)
        Me.GroupBox25.Controls.Add(Me.CheckBox86)
        Me.GroupBox25.Controls.Add(Me.TextBox9)
        Me.GroupBox25.Controls.Add(Me.CheckBox83)
        Me.GroupBox25.Controls.Add(Me.Label54)
        Me.GroupBox25.Controls.Add(Me.CheckBox84)
        Me.GroupBox25.Controls.Add(Me.CheckBox27)
        Me.GroupBox25.Controls.Add(Me.CheckBox85)
        Me.GroupBox25.Controls.Add(Me.TextBox10)
        Me.GroupBox25.Controls.Add(Me.Label166)
        Me.GroupBox25.Controls.Add(Me.CheckBox28)
        Me.GroupBox25.Controls.Add(Me.CheckBox81)
        Me.GroupBox25.Controls.Add(Me.TextBox11)
        Me.GroupBox25.Controls.Add(Me.CheckBox82)
        Me.GroupBox25.Controls.Add(Me.CheckBox29)
        Me.GroupBox25.Controls.Add(Me.Label159)
        Me.GroupBox25.Controls.Add(Me.Label57)
        Me.GroupBox25.Controls.Add(Me.CheckBox36)
        Me.GroupBox25.Controls.Add(Me.CheckBox35)
        Me.GroupBox25.Controls.Add(Me.CheckBox34)
        Me.GroupBox25.Controls.Add(Me.Button18)
        Me.GroupBox25.Controls.Add(Me.Button19)
        Me.GroupBox25.Location = New System.Drawing.Point(8, 207)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(553, 120)
        Me.GroupBox25.TabIndex = 135
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "メール送信先"
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label215.Location = New System.Drawing.Point(100, 32)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(16, 11)
        Me.Label215.TabIndex = 249
        Me.Label215.Text = "↓"
        Me.Label215.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label214.Location = New System.Drawing.Point(39, 32)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(16, 11)
        Me.Label214.TabIndex = 248
        Me.Label214.Text = "↓"
        Me.Label214.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.ForeColor = System.Drawing.Color.Red
        Me.Label213.Location = New System.Drawing.Point(151, 14)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(211, 12)
        Me.Label213.TabIndex = 186
        Me.Label213.Text = "添付する画像は画像処理が行われています"
        Me.Label213.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label213.Visible = False
        '
        'CheckBox130
        '
        Me.CheckBox130.AutoSize = True
        Me.CheckBox130.Enabled = False
        Me.CheckBox130.Location = New System.Drawing.Point(70, 96)
        Me.CheckBox130.Name = "CheckBox130"
        Me.CheckBox130.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox130.TabIndex = 247
        Me.CheckBox130.UseVisualStyleBackColor = True
        '
        'CheckBox129
        '
        Me.CheckBox129.AutoSize = True
        Me.CheckBox129.Enabled = False
        Me.CheckBox129.Location = New System.Drawing.Point(70, 73)
        Me.CheckBox129.Name = "CheckBox129"
        Me.CheckBox129.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox129.TabIndex = 246
        Me.CheckBox129.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(70, 48)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox19.TabIndex = 245
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label104.Location = New System.Drawing.Point(54, 33)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(47, 11)
        Me.Label104.TabIndex = 244
        Me.Label104.Text = "ｲﾝﾀｰﾊﾞﾙ"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button20
        '
        Me.Button20.Enabled = False
        Me.Button20.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button20.Location = New System.Drawing.Point(322, 93)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(61, 23)
        Me.Button20.TabIndex = 153
        Me.Button20.Text = "テスト送信"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(24, 19)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(49, 11)
        Me.Label53.TabIndex = 140
        Me.Label53.Text = "画像添付"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(391, 31)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(152, 32)
        Me.Label91.TabIndex = 242
        Me.Label91.Text = "指定できるメールアドレス個数：評価版1個、製品版3個"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label209
        '
        Me.Label209.Location = New System.Drawing.Point(389, 72)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(155, 43)
        Me.Label209.TabIndex = 243
        Me.Label209.Text = "タイマーの開始・終了を通知するのは、有効にチェックが入ったすべてのアドレスになり" & _
            "ます。"
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox86
        '
        Me.CheckBox86.AutoSize = True
        Me.CheckBox86.Enabled = False
        Me.CheckBox86.Location = New System.Drawing.Point(130, 96)
        Me.CheckBox86.Name = "CheckBox86"
        Me.CheckBox86.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox86.TabIndex = 194
        Me.CheckBox86.UseVisualStyleBackColor = True
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(151, 45)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(170, 19)
        Me.TextBox9.TabIndex = 1
        '
        'CheckBox83
        '
        Me.CheckBox83.AutoSize = True
        Me.CheckBox83.Enabled = False
        Me.CheckBox83.Location = New System.Drawing.Point(100, 96)
        Me.CheckBox83.Name = "CheckBox83"
        Me.CheckBox83.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox83.TabIndex = 193
        Me.CheckBox83.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(204, 30)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(69, 12)
        Me.Label54.TabIndex = 141
        Me.Label54.Text = "メールアドレス"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox84
        '
        Me.CheckBox84.AutoSize = True
        Me.CheckBox84.Location = New System.Drawing.Point(130, 48)
        Me.CheckBox84.Name = "CheckBox84"
        Me.CheckBox84.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox84.TabIndex = 192
        Me.CheckBox84.UseVisualStyleBackColor = True
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(40, 48)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox27.TabIndex = 142
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'CheckBox85
        '
        Me.CheckBox85.AutoSize = True
        Me.CheckBox85.Enabled = False
        Me.CheckBox85.Location = New System.Drawing.Point(130, 73)
        Me.CheckBox85.Name = "CheckBox85"
        Me.CheckBox85.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox85.TabIndex = 191
        Me.CheckBox85.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Enabled = False
        Me.TextBox10.Location = New System.Drawing.Point(151, 70)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(170, 19)
        Me.TextBox10.TabIndex = 143
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label166.Location = New System.Drawing.Point(83, 19)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(46, 11)
        Me.Label166.TabIndex = 190
        Me.Label166.Text = "動き検出"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Enabled = False
        Me.CheckBox28.Location = New System.Drawing.Point(40, 73)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox28.TabIndex = 144
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox81
        '
        Me.CheckBox81.AutoSize = True
        Me.CheckBox81.Location = New System.Drawing.Point(100, 48)
        Me.CheckBox81.Name = "CheckBox81"
        Me.CheckBox81.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox81.TabIndex = 188
        Me.CheckBox81.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.Enabled = False
        Me.TextBox11.Location = New System.Drawing.Point(151, 93)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(170, 19)
        Me.TextBox11.TabIndex = 145
        '
        'CheckBox82
        '
        Me.CheckBox82.AutoSize = True
        Me.CheckBox82.Enabled = False
        Me.CheckBox82.Location = New System.Drawing.Point(100, 73)
        Me.CheckBox82.Name = "CheckBox82"
        Me.CheckBox82.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox82.TabIndex = 187
        Me.CheckBox82.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Enabled = False
        Me.CheckBox29.Location = New System.Drawing.Point(40, 96)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox29.TabIndex = 146
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label159.Location = New System.Drawing.Point(121, 32)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(33, 11)
        Me.Label159.TabIndex = 186
        Me.Label159.Text = "ﾚﾎﾟｰﾄ"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(5, 32)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(27, 11)
        Me.Label57.TabIndex = 147
        Me.Label57.Text = "有効"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox36
        '
        Me.CheckBox36.AutoSize = True
        Me.CheckBox36.ForeColor = System.Drawing.Color.Red
        Me.CheckBox36.Location = New System.Drawing.Point(10, 48)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox36.TabIndex = 148
        Me.CheckBox36.UseVisualStyleBackColor = True
        '
        'CheckBox35
        '
        Me.CheckBox35.AutoSize = True
        Me.CheckBox35.Enabled = False
        Me.CheckBox35.ForeColor = System.Drawing.Color.Red
        Me.CheckBox35.Location = New System.Drawing.Point(10, 73)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox35.TabIndex = 149
        Me.CheckBox35.UseVisualStyleBackColor = True
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.Enabled = False
        Me.CheckBox34.ForeColor = System.Drawing.Color.Red
        Me.CheckBox34.Location = New System.Drawing.Point(10, 96)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox34.TabIndex = 150
        Me.CheckBox34.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button18.Location = New System.Drawing.Point(322, 43)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(61, 23)
        Me.Button18.TabIndex = 151
        Me.Button18.Text = "テスト送信"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Enabled = False
        Me.Button19.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button19.Location = New System.Drawing.Point(322, 68)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(61, 23)
        Me.Button19.TabIndex = 152
        Me.Button19.Text = "テスト送信"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label93)
        Me.GroupBox13.Controls.Add(Me.Label110)
        Me.GroupBox13.Controls.Add(Me.TextBox39)
        Me.GroupBox13.Controls.Add(Me.Label105)
        Me.GroupBox13.Controls.Add(Me.Label98)
        Me.GroupBox13.Controls.Add(Me.RadioButton24)
        Me.GroupBox13.Controls.Add(Me.RadioButton23)
        Me.GroupBox13.Controls.Add(Me.RadioButton22)
        Me.GroupBox13.Controls.Add(Me.Label97)
        Me.GroupBox13.Controls.Add(Me.TextBox37)
        Me.GroupBox13.Controls.Add(Me.TextBox36)
        Me.GroupBox13.Controls.Add(Me.Button52)
    End Sub

End Class
