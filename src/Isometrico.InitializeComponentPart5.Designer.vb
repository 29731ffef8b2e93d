Partial Class Isometrico
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "BW"
        '
        'TextBox81_Aleado_1
        '
        Me.TextBox81_Aleado_1.Location = New System.Drawing.Point(265, 14)
        Me.TextBox81_Aleado_1.Name = "TextBox81_Aleado_1"
        Me.TextBox81_Aleado_1.Size = New System.Drawing.Size(63, 21)
        Me.TextBox81_Aleado_1.TabIndex = 119
        '
        'TextBox82_Inox_1
        '
        Me.TextBox82_Inox_1.Location = New System.Drawing.Point(162, 14)
        Me.TextBox82_Inox_1.Name = "TextBox82_Inox_1"
        Me.TextBox82_Inox_1.Size = New System.Drawing.Size(63, 21)
        Me.TextBox82_Inox_1.TabIndex = 118
        '
        'TextBox83_AC_1
        '
        Me.TextBox83_AC_1.Location = New System.Drawing.Point(67, 15)
        Me.TextBox83_AC_1.Name = "TextBox83_AC_1"
        Me.TextBox83_AC_1.Size = New System.Drawing.Size(63, 21)
        Me.TextBox83_AC_1.TabIndex = 117
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(174, 19)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(36, 16)
        Me.Label37.TabIndex = 190
        Me.Label37.Text = "Inox"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(82, 19)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(33, 16)
        Me.Label70.TabIndex = 189
        Me.Label70.Text = "A/C"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(947, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(389, 653)
        Me.Panel1.TabIndex = 192
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Gray
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.ForeColor = System.Drawing.Color.White
        Me.Button22.Location = New System.Drawing.Point(31, 601)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(131, 32)
        Me.Button22.TabIndex = 190
        Me.Button22.Text = "Automarcado"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.GroupBox38_15)
        Me.GroupBox37.Controls.Add(Me.GroupBox39_14)
        Me.GroupBox37.Controls.Add(Me.GroupBox40_13)
        Me.GroupBox37.Controls.Add(Me.GroupBox41_12)
        Me.GroupBox37.Controls.Add(Me.GroupBox42_11)
        Me.GroupBox37.Controls.Add(Me.GroupBox43_09)
        Me.GroupBox37.Controls.Add(Me.GroupBox44_08)
        Me.GroupBox37.Controls.Add(Me.GroupBox45_07)
        Me.GroupBox37.Controls.Add(Me.GroupBox46_06)
        Me.GroupBox37.Controls.Add(Me.GroupBox47_05)
        Me.GroupBox37.Controls.Add(Me.GroupBox48_04)
        Me.GroupBox37.Controls.Add(Me.GroupBox49_03)
        Me.GroupBox37.Controls.Add(Me.GroupBox50_02)
        Me.GroupBox37.Controls.Add(Me.Label69)
        Me.GroupBox37.Controls.Add(Me.GroupBox51_01)
        Me.GroupBox37.Controls.Add(Me.Label120)
        Me.GroupBox37.Controls.Add(Me.Label121)
        Me.GroupBox37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox37.Location = New System.Drawing.Point(560, 6)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(368, 691)
        Me.GroupBox37.TabIndex = 189
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Requeridas/Total Uniones"
        '
        'GroupBox38_15
        '
        Me.GroupBox38_15.Controls.Add(Me.tb_Aleado_14)
        Me.GroupBox38_15.Controls.Add(Me.tb_Inox_14)
        Me.GroupBox38_15.Controls.Add(Me.tb_AC_14)
        Me.GroupBox38_15.Location = New System.Drawing.Point(6, 632)
        Me.GroupBox38_15.Name = "GroupBox38_15"
        Me.GroupBox38_15.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox38_15.TabIndex = 214
        Me.GroupBox38_15.TabStop = False
        Me.GroupBox38_15.Text = "BR"
        '
        'tb_Aleado_14
        '
        Me.tb_Aleado_14.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_14.Name = "tb_Aleado_14"
        Me.tb_Aleado_14.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_14.TabIndex = 122
        '
        'tb_Inox_14
        '
        Me.tb_Inox_14.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_14.Name = "tb_Inox_14"
        Me.tb_Inox_14.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_14.TabIndex = 121
        '
        'tb_AC_14
        '
        Me.tb_AC_14.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_14.Name = "tb_AC_14"
        Me.tb_AC_14.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_14.TabIndex = 120
        '
        'GroupBox39_14
        '
        Me.GroupBox39_14.Controls.Add(Me.tb_Aleado_13)
        Me.GroupBox39_14.Controls.Add(Me.tb_Inox_13)
        Me.GroupBox39_14.Controls.Add(Me.tb_AC_13)
        Me.GroupBox39_14.Location = New System.Drawing.Point(6, 586)
        Me.GroupBox39_14.Name = "GroupBox39_14"
        Me.GroupBox39_14.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox39_14.TabIndex = 213
        Me.GroupBox39_14.TabStop = False
        Me.GroupBox39_14.Text = "TH"
        '
        'tb_Aleado_13
        '
        Me.tb_Aleado_13.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_13.Name = "tb_Aleado_13"
        Me.tb_Aleado_13.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_13.TabIndex = 122
        '
        'tb_Inox_13
        '
        Me.tb_Inox_13.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_13.Name = "tb_Inox_13"
        Me.tb_Inox_13.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_13.TabIndex = 121
        '
        'tb_AC_13
        '
        Me.tb_AC_13.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_13.Name = "tb_AC_13"
        Me.tb_AC_13.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_13.TabIndex = 120
        '
        'GroupBox40_13
        '
        Me.GroupBox40_13.Controls.Add(Me.tb_Aleado_12)
        Me.GroupBox40_13.Controls.Add(Me.tb_Inox_12)
        Me.GroupBox40_13.Controls.Add(Me.tb_AC_12)
        Me.GroupBox40_13.Location = New System.Drawing.Point(6, 540)
        Me.GroupBox40_13.Name = "GroupBox40_13"
        Me.GroupBox40_13.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox40_13.TabIndex = 212
        Me.GroupBox40_13.TabStop = False
        Me.GroupBox40_13.Text = "BD"
        '
        'tb_Aleado_12
        '
        Me.tb_Aleado_12.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_12.Name = "tb_Aleado_12"
        Me.tb_Aleado_12.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_12.TabIndex = 122
        '
        'tb_Inox_12
        '
        Me.tb_Inox_12.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_12.Name = "tb_Inox_12"
        Me.tb_Inox_12.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_12.TabIndex = 121
        '
        'tb_AC_12
        '
        Me.tb_AC_12.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_12.Name = "tb_AC_12"
        Me.tb_AC_12.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_12.TabIndex = 120
        '
        'GroupBox41_12
        '
        Me.GroupBox41_12.Controls.Add(Me.tb_Aleado_11)
        Me.GroupBox41_12.Controls.Add(Me.tb_Inox_11)
        Me.GroupBox41_12.Controls.Add(Me.tb_AC_11)
        Me.GroupBox41_12.Location = New System.Drawing.Point(6, 494)
        Me.GroupBox41_12.Name = "GroupBox41_12"
        Me.GroupBox41_12.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox41_12.TabIndex = 211
        Me.GroupBox41_12.TabStop = False
        Me.GroupBox41_12.Text = "CUN"
        '
        'tb_Aleado_11
        '
        Me.tb_Aleado_11.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_11.Name = "tb_Aleado_11"
        Me.tb_Aleado_11.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_11.TabIndex = 122
        '
        'tb_Inox_11
        '
        Me.tb_Inox_11.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_11.Name = "tb_Inox_11"
        Me.tb_Inox_11.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_11.TabIndex = 121
        '
        'tb_AC_11
        '
        Me.tb_AC_11.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_11.Name = "tb_AC_11"
        Me.tb_AC_11.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_11.TabIndex = 120
        '
        'GroupBox42_11
        '
        Me.GroupBox42_11.Controls.Add(Me.tb_Aleado_10)
        Me.GroupBox42_11.Controls.Add(Me.tb_Inox_10)
        Me.GroupBox42_11.Controls.Add(Me.tb_AC_10)
        Me.GroupBox42_11.Location = New System.Drawing.Point(6, 448)
        Me.GroupBox42_11.Name = "GroupBox42_11"
        Me.GroupBox42_11.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox42_11.TabIndex = 210
        Me.GroupBox42_11.TabStop = False
        Me.GroupBox42_11.Text = "REF"
        '
        'tb_Aleado_10
        '
        Me.tb_Aleado_10.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_10.Name = "tb_Aleado_10"
        Me.tb_Aleado_10.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_10.TabIndex = 122
        '
        'tb_Inox_10
        '
        Me.tb_Inox_10.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_10.Name = "tb_Inox_10"
        Me.tb_Inox_10.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_10.TabIndex = 121
        '
        'tb_AC_10
        '
        Me.tb_AC_10.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_10.Name = "tb_AC_10"
        Me.tb_AC_10.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_10.TabIndex = 120
        '
        'GroupBox43_09
        '
        Me.GroupBox43_09.Controls.Add(Me.tb_Aleado_9)
        Me.GroupBox43_09.Controls.Add(Me.tb_Inox_9)
        Me.GroupBox43_09.Controls.Add(Me.tb_AC_9)
        Me.GroupBox43_09.Location = New System.Drawing.Point(6, 402)
        Me.GroupBox43_09.Name = "GroupBox43_09"
        Me.GroupBox43_09.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox43_09.TabIndex = 209
        Me.GroupBox43_09.TabStop = False
        Me.GroupBox43_09.Text = "THRS"
        '
        'tb_Aleado_9
        '
        Me.tb_Aleado_9.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_9.Name = "tb_Aleado_9"
        Me.tb_Aleado_9.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_9.TabIndex = 122
        '
        'tb_Inox_9
        '
        Me.tb_Inox_9.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_9.Name = "tb_Inox_9"
        Me.tb_Inox_9.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_9.TabIndex = 121
        '
        'tb_AC_9
        '
        Me.tb_AC_9.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_9.Name = "tb_AC_9"
        Me.tb_AC_9.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_9.TabIndex = 120
        '
        'GroupBox44_08
        '
        Me.GroupBox44_08.Controls.Add(Me.tb_Aleado_8)
        Me.GroupBox44_08.Controls.Add(Me.tb_Inox_8)
        Me.GroupBox44_08.Controls.Add(Me.tb_AC_8)
        Me.GroupBox44_08.Location = New System.Drawing.Point(6, 356)
        Me.GroupBox44_08.Name = "GroupBox44_08"
        Me.GroupBox44_08.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox44_08.TabIndex = 208
        Me.GroupBox44_08.TabStop = False
        Me.GroupBox44_08.Text = "THR"
        '
        'tb_Aleado_8
        '
        Me.tb_Aleado_8.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_8.Name = "tb_Aleado_8"
        Me.tb_Aleado_8.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_8.TabIndex = 122
        '
        'tb_Inox_8
        '
        Me.tb_Inox_8.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_8.Name = "tb_Inox_8"
        Me.tb_Inox_8.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_8.TabIndex = 121
        '
        'tb_AC_8
        '
        Me.tb_AC_8.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_8.Name = "tb_AC_8"
        Me.tb_AC_8.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_8.TabIndex = 120
        '
        'GroupBox45_07
        '
        Me.GroupBox45_07.Controls.Add(Me.tb_Aleado_7)
        Me.GroupBox45_07.Controls.Add(Me.tb_Inox_7)
        Me.GroupBox45_07.Controls.Add(Me.tb_AC_7)
        Me.GroupBox45_07.Location = New System.Drawing.Point(6, 310)
        Me.GroupBox45_07.Name = "GroupBox45_07"
        Me.GroupBox45_07.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox45_07.TabIndex = 207
        Me.GroupBox45_07.TabStop = False
        Me.GroupBox45_07.Text = "SW"
        '
        'tb_Aleado_7
        '
        Me.tb_Aleado_7.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_7.Name = "tb_Aleado_7"
        Me.tb_Aleado_7.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_7.TabIndex = 122
        '
        'tb_Inox_7
        '
        Me.tb_Inox_7.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_7.Name = "tb_Inox_7"
        Me.tb_Inox_7.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_7.TabIndex = 121
        '
        'tb_AC_7
        '
        Me.tb_AC_7.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_7.Name = "tb_AC_7"
        Me.tb_AC_7.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_7.TabIndex = 120
        '
        'GroupBox46_06
        '
        Me.GroupBox46_06.Controls.Add(Me.tb_Aleado_6)
        Me.GroupBox46_06.Controls.Add(Me.tb_Inox_6)
        Me.GroupBox46_06.Controls.Add(Me.tb_AC_6)
        Me.GroupBox46_06.Location = New System.Drawing.Point(6, 264)
        Me.GroupBox46_06.Name = "GroupBox46_06"
        Me.GroupBox46_06.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox46_06.TabIndex = 206
        Me.GroupBox46_06.TabStop = False
        Me.GroupBox46_06.Text = "SP"
        '
        'tb_Aleado_6
        '
        Me.tb_Aleado_6.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_6.Name = "tb_Aleado_6"
        Me.tb_Aleado_6.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_6.TabIndex = 122
        '
        'tb_Inox_6
        '
        Me.tb_Inox_6.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_6.Name = "tb_Inox_6"
        Me.tb_Inox_6.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_6.TabIndex = 121
        '
        'tb_AC_6
        '
        Me.tb_AC_6.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_6.Name = "tb_AC_6"
        Me.tb_AC_6.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_6.TabIndex = 120
        '
        'GroupBox47_05
        '
        Me.GroupBox47_05.Controls.Add(Me.tb_Aleado_5)
        Me.GroupBox47_05.Controls.Add(Me.tb_Inox_5)
        Me.GroupBox47_05.Controls.Add(Me.tb_AC_5)
        Me.GroupBox47_05.Location = New System.Drawing.Point(6, 218)
        Me.GroupBox47_05.Name = "GroupBox47_05"
        Me.GroupBox47_05.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox47_05.TabIndex = 205
        Me.GroupBox47_05.TabStop = False
        Me.GroupBox47_05.Text = "WELD"
        '
        'tb_Aleado_5
        '
        Me.tb_Aleado_5.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_5.Name = "tb_Aleado_5"
        Me.tb_Aleado_5.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_5.TabIndex = 122
        '
        'tb_Inox_5
        '
        Me.tb_Inox_5.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_5.Name = "tb_Inox_5"
        Me.tb_Inox_5.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_5.TabIndex = 121
        '
        'tb_AC_5
        '
        Me.tb_AC_5.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_5.Name = "tb_AC_5"
        Me.tb_AC_5.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_5.TabIndex = 120
        '
        'GroupBox48_04
        '
        Me.GroupBox48_04.Controls.Add(Me.tb_Aleado_4)
        Me.GroupBox48_04.Controls.Add(Me.tb_Inox_4)
        Me.GroupBox48_04.Controls.Add(Me.tb_AC_4)
        Me.GroupBox48_04.Location = New System.Drawing.Point(6, 172)
        Me.GroupBox48_04.Name = "GroupBox48_04"
        Me.GroupBox48_04.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox48_04.TabIndex = 204
        Me.GroupBox48_04.TabStop = False
        Me.GroupBox48_04.Text = "OLET"
        '
        'tb_Aleado_4
        '
        Me.tb_Aleado_4.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_4.Name = "tb_Aleado_4"
        Me.tb_Aleado_4.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_4.TabIndex = 122
        '
        'tb_Inox_4
        '
        Me.tb_Inox_4.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_4.Name = "tb_Inox_4"
        Me.tb_Inox_4.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_4.TabIndex = 121
        '
        'tb_AC_4
        '
        Me.tb_AC_4.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_4.Name = "tb_AC_4"
        Me.tb_AC_4.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_4.TabIndex = 120
        '
        'GroupBox49_03
        '
        Me.GroupBox49_03.Controls.Add(Me.tb_Aleado_3)
        Me.GroupBox49_03.Controls.Add(Me.tb_Inox_3)
        Me.GroupBox49_03.Controls.Add(Me.tb_AC_3)
        Me.GroupBox49_03.Location = New System.Drawing.Point(6, 126)
        Me.GroupBox49_03.Name = "GroupBox49_03"
        Me.GroupBox49_03.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox49_03.TabIndex = 203
        Me.GroupBox49_03.TabStop = False
        Me.GroupBox49_03.Text = "INJ90"
        '
        'tb_Aleado_3
        '
        Me.tb_Aleado_3.Location = New System.Drawing.Point(265, 15)
        Me.tb_Aleado_3.Name = "tb_Aleado_3"
        Me.tb_Aleado_3.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_3.TabIndex = 122
        '
        'tb_Inox_3
        '
        Me.tb_Inox_3.Location = New System.Drawing.Point(162, 15)
        Me.tb_Inox_3.Name = "tb_Inox_3"
        Me.tb_Inox_3.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_3.TabIndex = 121
        '
        'tb_AC_3
        '
        Me.tb_AC_3.Location = New System.Drawing.Point(67, 16)
        Me.tb_AC_3.Name = "tb_AC_3"
        Me.tb_AC_3.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_3.TabIndex = 120
        '
        'GroupBox50_02
        '
        Me.GroupBox50_02.Controls.Add(Me.tb_Aleado_2)
        Me.GroupBox50_02.Controls.Add(Me.tb_Inox_2)
        Me.GroupBox50_02.Controls.Add(Me.tb_AC_2)
        Me.GroupBox50_02.Location = New System.Drawing.Point(6, 80)
        Me.GroupBox50_02.Name = "GroupBox50_02"
        Me.GroupBox50_02.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox50_02.TabIndex = 202
        Me.GroupBox50_02.TabStop = False
        Me.GroupBox50_02.Text = "INJ45"
        '
        'tb_Aleado_2
        '
        Me.tb_Aleado_2.Location = New System.Drawing.Point(265, 13)
        Me.tb_Aleado_2.Name = "tb_Aleado_2"
        Me.tb_Aleado_2.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_2.TabIndex = 122
        '
        'tb_Inox_2
        '
        Me.tb_Inox_2.Location = New System.Drawing.Point(162, 13)
        Me.tb_Inox_2.Name = "tb_Inox_2"
        Me.tb_Inox_2.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_2.TabIndex = 121
        '
        'tb_AC_2
        '
        Me.tb_AC_2.Location = New System.Drawing.Point(67, 14)
        Me.tb_AC_2.Name = "tb_AC_2"
        Me.tb_AC_2.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_2.TabIndex = 120
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(268, 19)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(58, 16)
        Me.Label69.TabIndex = 191
        Me.Label69.Text = "Aleado"
        '
        'GroupBox51_01
        '
        Me.GroupBox51_01.Controls.Add(Me.tb_Aleado_1)
        Me.GroupBox51_01.Controls.Add(Me.tb_Inox_1)
        Me.GroupBox51_01.Controls.Add(Me.tb_AC_1)
        Me.GroupBox51_01.Location = New System.Drawing.Point(6, 34)
        Me.GroupBox51_01.Name = "GroupBox51_01"
        Me.GroupBox51_01.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox51_01.TabIndex = 201
        Me.GroupBox51_01.TabStop = False
        Me.GroupBox51_01.Text = "BW"
        '
        'tb_Aleado_1
        '
        Me.tb_Aleado_1.Location = New System.Drawing.Point(265, 14)
        Me.tb_Aleado_1.Name = "tb_Aleado_1"
        Me.tb_Aleado_1.Size = New System.Drawing.Size(63, 21)
        Me.tb_Aleado_1.TabIndex = 119
        '
        'tb_Inox_1
        '
        Me.tb_Inox_1.Location = New System.Drawing.Point(162, 14)
        Me.tb_Inox_1.Name = "tb_Inox_1"
        Me.tb_Inox_1.Size = New System.Drawing.Size(63, 21)
        Me.tb_Inox_1.TabIndex = 118
        '
        'tb_AC_1
        '
        Me.tb_AC_1.Location = New System.Drawing.Point(67, 15)
        Me.tb_AC_1.Name = "tb_AC_1"
        Me.tb_AC_1.Size = New System.Drawing.Size(63, 21)
        Me.tb_AC_1.TabIndex = 117
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(174, 19)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(36, 16)
        Me.Label120.TabIndex = 190
        Me.Label120.Text = "Inox"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(82, 19)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(33, 16)
        Me.Label121.TabIndex = 189
        Me.Label121.Text = "A/C"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.GroupBox36_15)
        Me.GroupBox23.Controls.Add(Me.GroupBox35_14)
        Me.GroupBox23.Controls.Add(Me.GroupBox34_13)
        Me.GroupBox23.Controls.Add(Me.GroupBox33_12)
        Me.GroupBox23.Controls.Add(Me.GroupBox32_11)
        Me.GroupBox23.Controls.Add(Me.GroupBox31_09)
        Me.GroupBox23.Controls.Add(Me.GroupBox30_08)
        Me.GroupBox23.Controls.Add(Me.GroupBox29_07)
        Me.GroupBox23.Controls.Add(Me.GroupBox28_06)
        Me.GroupBox23.Controls.Add(Me.GroupBox27_05)
        Me.GroupBox23.Controls.Add(Me.GroupBox26_04)
        Me.GroupBox23.Controls.Add(Me.GroupBox25_03)
        Me.GroupBox23.Controls.Add(Me.GroupBox24_02)
        Me.GroupBox23.Controls.Add(Me.Label68)
        Me.GroupBox23.Controls.Add(Me.GroupBox22_01)
        Me.GroupBox23.Controls.Add(Me.Label137)
        Me.GroupBox23.Controls.Add(Me.Label148)
        Me.GroupBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox23.Location = New System.Drawing.Point(181, 6)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(368, 691)
        Me.GroupBox23.TabIndex = 188
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Introducir Porcentajes"
        '
        'GroupBox36_15
        '
        Me.GroupBox36_15.Controls.Add(Me.Aleado_14)
        Me.GroupBox36_15.Controls.Add(Me.Inox_14)
        Me.GroupBox36_15.Controls.Add(Me.AC_14)
        Me.GroupBox36_15.Location = New System.Drawing.Point(6, 632)
        Me.GroupBox36_15.Name = "GroupBox36_15"
        Me.GroupBox36_15.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox36_15.TabIndex = 200
        Me.GroupBox36_15.TabStop = False
        Me.GroupBox36_15.Text = "BR"
        '
        'Aleado_14
        '
        Me.Aleado_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_14.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_14.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_14.Name = "Aleado_14"
        Me.Aleado_14.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_14.TabIndex = 116
        '
        'Inox_14
        '
        Me.Inox_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_14.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_14.Location = New System.Drawing.Point(162, 15)
        Me.Inox_14.Name = "Inox_14"
        Me.Inox_14.Size = New System.Drawing.Size(63, 21)
        Me.Inox_14.TabIndex = 115
        '
        'AC_14
        '
        Me.AC_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_14.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_14.Location = New System.Drawing.Point(67, 15)
        Me.AC_14.Name = "AC_14"
        Me.AC_14.Size = New System.Drawing.Size(63, 21)
        Me.AC_14.TabIndex = 114
        '
        'GroupBox35_14
        '
        Me.GroupBox35_14.Controls.Add(Me.Aleado_13)
        Me.GroupBox35_14.Controls.Add(Me.Inox_13)
        Me.GroupBox35_14.Controls.Add(Me.AC_13)
        Me.GroupBox35_14.Location = New System.Drawing.Point(6, 586)
        Me.GroupBox35_14.Name = "GroupBox35_14"
        Me.GroupBox35_14.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox35_14.TabIndex = 199
        Me.GroupBox35_14.TabStop = False
        Me.GroupBox35_14.Text = "TH"
        '
        'Aleado_13
        '
        Me.Aleado_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_13.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_13.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_13.Name = "Aleado_13"
        Me.Aleado_13.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_13.TabIndex = 116
        '
        'Inox_13
        '
        Me.Inox_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_13.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_13.Location = New System.Drawing.Point(162, 15)
        Me.Inox_13.Name = "Inox_13"
        Me.Inox_13.Size = New System.Drawing.Size(63, 21)
        Me.Inox_13.TabIndex = 115
        '
        'AC_13
        '
        Me.AC_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_13.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_13.Location = New System.Drawing.Point(67, 15)
        Me.AC_13.Name = "AC_13"
        Me.AC_13.Size = New System.Drawing.Size(63, 21)
        Me.AC_13.TabIndex = 114
        '
        'GroupBox34_13
        '
        Me.GroupBox34_13.Controls.Add(Me.Aleado_12)
        Me.GroupBox34_13.Controls.Add(Me.Inox_12)
        Me.GroupBox34_13.Controls.Add(Me.AC_12)
        Me.GroupBox34_13.Location = New System.Drawing.Point(6, 540)
        Me.GroupBox34_13.Name = "GroupBox34_13"
        Me.GroupBox34_13.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox34_13.TabIndex = 198
        Me.GroupBox34_13.TabStop = False
        Me.GroupBox34_13.Text = "BD"
        '
        'Aleado_12
        '
        Me.Aleado_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_12.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_12.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_12.Name = "Aleado_12"
        Me.Aleado_12.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_12.TabIndex = 116
        '
        'Inox_12
        '
        Me.Inox_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_12.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_12.Location = New System.Drawing.Point(162, 15)
        Me.Inox_12.Name = "Inox_12"
        Me.Inox_12.Size = New System.Drawing.Size(63, 21)
        Me.Inox_12.TabIndex = 115
        '
        'AC_12
        '
        Me.AC_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_12.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_12.Location = New System.Drawing.Point(67, 15)
        Me.AC_12.Name = "AC_12"
        Me.AC_12.Size = New System.Drawing.Size(63, 21)
        Me.AC_12.TabIndex = 114
        '
        'GroupBox33_12
        '
        Me.GroupBox33_12.Controls.Add(Me.Aleado_11)
        Me.GroupBox33_12.Controls.Add(Me.Inox_11)
        Me.GroupBox33_12.Controls.Add(Me.AC_11)
        Me.GroupBox33_12.Location = New System.Drawing.Point(6, 494)
        Me.GroupBox33_12.Name = "GroupBox33_12"
        Me.GroupBox33_12.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox33_12.TabIndex = 197
        Me.GroupBox33_12.TabStop = False
        Me.GroupBox33_12.Text = "CUN"
        '
        'Aleado_11
        '
        Me.Aleado_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_11.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_11.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_11.Name = "Aleado_11"
        Me.Aleado_11.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_11.TabIndex = 116
        '
        'Inox_11
        '
        Me.Inox_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_11.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_11.Location = New System.Drawing.Point(162, 15)
        Me.Inox_11.Name = "Inox_11"
        Me.Inox_11.Size = New System.Drawing.Size(63, 21)
        Me.Inox_11.TabIndex = 115
        '
        'AC_11
        '
        Me.AC_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_11.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_11.Location = New System.Drawing.Point(67, 15)
        Me.AC_11.Name = "AC_11"
        Me.AC_11.Size = New System.Drawing.Size(63, 21)
        Me.AC_11.TabIndex = 114
        '
        'GroupBox32_11
        '
        Me.GroupBox32_11.Controls.Add(Me.Aleado_10)
        Me.GroupBox32_11.Controls.Add(Me.Inox_10)
        Me.GroupBox32_11.Controls.Add(Me.AC_10)
        Me.GroupBox32_11.Location = New System.Drawing.Point(6, 448)
        Me.GroupBox32_11.Name = "GroupBox32_11"
        Me.GroupBox32_11.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox32_11.TabIndex = 196
        Me.GroupBox32_11.TabStop = False
        Me.GroupBox32_11.Text = "REF"
        '
        'Aleado_10
        '
        Me.Aleado_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_10.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_10.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_10.Name = "Aleado_10"
        Me.Aleado_10.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_10.TabIndex = 116
        '
        'Inox_10
        '
        Me.Inox_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_10.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_10.Location = New System.Drawing.Point(162, 15)
        Me.Inox_10.Name = "Inox_10"
        Me.Inox_10.Size = New System.Drawing.Size(63, 21)
        Me.Inox_10.TabIndex = 115
        '
        'AC_10
        '
        Me.AC_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_10.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_10.Location = New System.Drawing.Point(67, 15)
        Me.AC_10.Name = "AC_10"
        Me.AC_10.Size = New System.Drawing.Size(63, 21)
        Me.AC_10.TabIndex = 114
        '
        'GroupBox31_09
        '
        Me.GroupBox31_09.Controls.Add(Me.Aleado_9)
        Me.GroupBox31_09.Controls.Add(Me.Inox_9)
        Me.GroupBox31_09.Controls.Add(Me.AC_9)
        Me.GroupBox31_09.Location = New System.Drawing.Point(6, 402)
        Me.GroupBox31_09.Name = "GroupBox31_09"
        Me.GroupBox31_09.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox31_09.TabIndex = 195
        Me.GroupBox31_09.TabStop = False
        Me.GroupBox31_09.Text = "THRS"
        '
        'Aleado_9
        '
        Me.Aleado_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_9.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_9.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_9.Name = "Aleado_9"
        Me.Aleado_9.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_9.TabIndex = 116
        '
        'Inox_9
        '
        Me.Inox_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_9.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_9.Location = New System.Drawing.Point(162, 15)
        Me.Inox_9.Name = "Inox_9"
        Me.Inox_9.Size = New System.Drawing.Size(63, 21)
        Me.Inox_9.TabIndex = 115
        '
        'AC_9
        '
        Me.AC_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_9.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_9.Location = New System.Drawing.Point(67, 15)
        Me.AC_9.Name = "AC_9"
        Me.AC_9.Size = New System.Drawing.Size(63, 21)
        Me.AC_9.TabIndex = 114
        '
        'GroupBox30_08
        '
        Me.GroupBox30_08.Controls.Add(Me.Aleado_8)
        Me.GroupBox30_08.Controls.Add(Me.Inox_8)
        Me.GroupBox30_08.Controls.Add(Me.AC_8)
        Me.GroupBox30_08.Location = New System.Drawing.Point(6, 356)
        Me.GroupBox30_08.Name = "GroupBox30_08"
        Me.GroupBox30_08.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox30_08.TabIndex = 194
        Me.GroupBox30_08.TabStop = False
        Me.GroupBox30_08.Text = "THR"
        '
        'Aleado_8
        '
        Me.Aleado_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_8.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_8.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_8.Name = "Aleado_8"
        Me.Aleado_8.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_8.TabIndex = 116
        '
        'Inox_8
        '
        Me.Inox_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_8.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_8.Location = New System.Drawing.Point(162, 15)
        Me.Inox_8.Name = "Inox_8"
        Me.Inox_8.Size = New System.Drawing.Size(63, 21)
        Me.Inox_8.TabIndex = 115
        '
        'AC_8
        '
        Me.AC_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_8.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_8.Location = New System.Drawing.Point(67, 15)
        Me.AC_8.Name = "AC_8"
        Me.AC_8.Size = New System.Drawing.Size(63, 21)
        Me.AC_8.TabIndex = 114
        '
        'GroupBox29_07
        '
        Me.GroupBox29_07.Controls.Add(Me.Aleado_7)
        Me.GroupBox29_07.Controls.Add(Me.Inox_7)
        Me.GroupBox29_07.Controls.Add(Me.AC_7)
        Me.GroupBox29_07.Location = New System.Drawing.Point(6, 310)
        Me.GroupBox29_07.Name = "GroupBox29_07"
        Me.GroupBox29_07.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox29_07.TabIndex = 193
        Me.GroupBox29_07.TabStop = False
        Me.GroupBox29_07.Text = "SW"
        '
        'Aleado_7
        '
        Me.Aleado_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_7.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_7.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_7.Name = "Aleado_7"
        Me.Aleado_7.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_7.TabIndex = 116
        '
        'Inox_7
        '
        Me.Inox_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_7.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_7.Location = New System.Drawing.Point(162, 15)
        Me.Inox_7.Name = "Inox_7"
        Me.Inox_7.Size = New System.Drawing.Size(63, 21)
        Me.Inox_7.TabIndex = 115
        '
        'AC_7
        '
        Me.AC_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_7.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_7.Location = New System.Drawing.Point(67, 15)
        Me.AC_7.Name = "AC_7"
        Me.AC_7.Size = New System.Drawing.Size(63, 21)
        Me.AC_7.TabIndex = 114
        '
        'GroupBox28_06
        '
        Me.GroupBox28_06.Controls.Add(Me.Aleado_6)
        Me.GroupBox28_06.Controls.Add(Me.Inox_6)
        Me.GroupBox28_06.Controls.Add(Me.AC_6)
        Me.GroupBox28_06.Location = New System.Drawing.Point(6, 264)
        Me.GroupBox28_06.Name = "GroupBox28_06"
        Me.GroupBox28_06.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox28_06.TabIndex = 192
        Me.GroupBox28_06.TabStop = False
        Me.GroupBox28_06.Text = "SP"
        '
        'Aleado_6
        '
        Me.Aleado_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_6.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_6.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_6.Name = "Aleado_6"
        Me.Aleado_6.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_6.TabIndex = 116
        '
        'Inox_6
        '
        Me.Inox_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_6.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_6.Location = New System.Drawing.Point(162, 15)
        Me.Inox_6.Name = "Inox_6"
        Me.Inox_6.Size = New System.Drawing.Size(63, 21)
        Me.Inox_6.TabIndex = 115
        '
        'AC_6
        '
        Me.AC_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_6.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_6.Location = New System.Drawing.Point(67, 15)
        Me.AC_6.Name = "AC_6"
        Me.AC_6.Size = New System.Drawing.Size(63, 21)
        Me.AC_6.TabIndex = 114
        '
        'GroupBox27_05
        '
        Me.GroupBox27_05.Controls.Add(Me.Aleado_5)
        Me.GroupBox27_05.Controls.Add(Me.Inox_5)
        Me.GroupBox27_05.Controls.Add(Me.AC_5)
        Me.GroupBox27_05.Location = New System.Drawing.Point(6, 218)
        Me.GroupBox27_05.Name = "GroupBox27_05"
        Me.GroupBox27_05.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox27_05.TabIndex = 191
        Me.GroupBox27_05.TabStop = False
        Me.GroupBox27_05.Text = "WELD"
        '
        'Aleado_5
        '
        Me.Aleado_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_5.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_5.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_5.Name = "Aleado_5"
        Me.Aleado_5.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_5.TabIndex = 116
        '
        'Inox_5
        '
        Me.Inox_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_5.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_5.Location = New System.Drawing.Point(162, 15)
        Me.Inox_5.Name = "Inox_5"
        Me.Inox_5.Size = New System.Drawing.Size(63, 21)
        Me.Inox_5.TabIndex = 115
        '
        'AC_5
        '
        Me.AC_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_5.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_5.Location = New System.Drawing.Point(67, 15)
        Me.AC_5.Name = "AC_5"
        Me.AC_5.Size = New System.Drawing.Size(63, 21)
        Me.AC_5.TabIndex = 114
        '
        'GroupBox26_04
        '
        Me.GroupBox26_04.Controls.Add(Me.Aleado_4)
        Me.GroupBox26_04.Controls.Add(Me.Inox_4)
        Me.GroupBox26_04.Controls.Add(Me.AC_4)
        Me.GroupBox26_04.Location = New System.Drawing.Point(6, 172)
        Me.GroupBox26_04.Name = "GroupBox26_04"
        Me.GroupBox26_04.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox26_04.TabIndex = 190
        Me.GroupBox26_04.TabStop = False
        Me.GroupBox26_04.Text = "OLET"
        '
        'Aleado_4
        '
        Me.Aleado_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_4.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_4.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_4.Name = "Aleado_4"
        Me.Aleado_4.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_4.TabIndex = 116
        '
        'Inox_4
        '
        Me.Inox_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_4.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_4.Location = New System.Drawing.Point(162, 15)
        Me.Inox_4.Name = "Inox_4"
        Me.Inox_4.Size = New System.Drawing.Size(63, 21)
        Me.Inox_4.TabIndex = 115
        '
        'AC_4
        '
        Me.AC_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_4.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_4.Location = New System.Drawing.Point(67, 15)
        Me.AC_4.Name = "AC_4"
        Me.AC_4.Size = New System.Drawing.Size(63, 21)
        Me.AC_4.TabIndex = 114
        '
        'GroupBox25_03
        '
        Me.GroupBox25_03.Controls.Add(Me.Aleado_3)
        Me.GroupBox25_03.Controls.Add(Me.Inox_3)
        Me.GroupBox25_03.Controls.Add(Me.AC_3)
        Me.GroupBox25_03.Location = New System.Drawing.Point(6, 126)
        Me.GroupBox25_03.Name = "GroupBox25_03"
        Me.GroupBox25_03.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox25_03.TabIndex = 189
        Me.GroupBox25_03.TabStop = False
        Me.GroupBox25_03.Text = "INJ90"
        '
        'Aleado_3
        '
        Me.Aleado_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_3.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_3.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_3.Name = "Aleado_3"
        Me.Aleado_3.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_3.TabIndex = 116
        '
        'Inox_3
        '
        Me.Inox_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_3.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_3.Location = New System.Drawing.Point(162, 15)
        Me.Inox_3.Name = "Inox_3"
        Me.Inox_3.Size = New System.Drawing.Size(63, 21)
        Me.Inox_3.TabIndex = 115
        '
        'AC_3
        '
        Me.AC_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_3.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_3.Location = New System.Drawing.Point(67, 15)
        Me.AC_3.Name = "AC_3"
        Me.AC_3.Size = New System.Drawing.Size(63, 21)
        Me.AC_3.TabIndex = 114
        '
        'GroupBox24_02
        '
        Me.GroupBox24_02.Controls.Add(Me.Aleado_2)
        Me.GroupBox24_02.Controls.Add(Me.Inox_2)
        Me.GroupBox24_02.Controls.Add(Me.AC_2)
        Me.GroupBox24_02.Location = New System.Drawing.Point(6, 80)
        Me.GroupBox24_02.Name = "GroupBox24_02"
        Me.GroupBox24_02.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox24_02.TabIndex = 188
        Me.GroupBox24_02.TabStop = False
        Me.GroupBox24_02.Text = "INJ45"
        '
        'Aleado_2
        '
        Me.Aleado_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_2.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_2.Name = "Aleado_2"
        Me.Aleado_2.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_2.TabIndex = 116
        '
        'Inox_2
        '
        Me.Inox_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_2.Location = New System.Drawing.Point(162, 15)
        Me.Inox_2.Name = "Inox_2"
        Me.Inox_2.Size = New System.Drawing.Size(63, 21)
        Me.Inox_2.TabIndex = 115
        '
        'AC_2
        '
        Me.AC_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_2.Location = New System.Drawing.Point(67, 15)
        Me.AC_2.Name = "AC_2"
        Me.AC_2.Size = New System.Drawing.Size(63, 21)
        Me.AC_2.TabIndex = 114
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(268, 19)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(58, 16)
        Me.Label68.TabIndex = 191
        Me.Label68.Text = "Aleado"
        '
        'GroupBox22_01
        '
        Me.GroupBox22_01.Controls.Add(Me.Aleado_1)
        Me.GroupBox22_01.Controls.Add(Me.Inox_1)
        Me.GroupBox22_01.Controls.Add(Me.AC_1)
        Me.GroupBox22_01.Location = New System.Drawing.Point(6, 34)
        Me.GroupBox22_01.Name = "GroupBox22_01"
        Me.GroupBox22_01.Size = New System.Drawing.Size(356, 43)
        Me.GroupBox22_01.TabIndex = 187
        Me.GroupBox22_01.TabStop = False
        Me.GroupBox22_01.Text = "BW"
        '
        'Aleado_1
        '
        Me.Aleado_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aleado_1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Aleado_1.Location = New System.Drawing.Point(265, 15)
        Me.Aleado_1.Name = "Aleado_1"
        Me.Aleado_1.Size = New System.Drawing.Size(63, 21)
        Me.Aleado_1.TabIndex = 116
        '
        'Inox_1
        '
        Me.Inox_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inox_1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Inox_1.Location = New System.Drawing.Point(162, 15)
        Me.Inox_1.Name = "Inox_1"
        Me.Inox_1.Size = New System.Drawing.Size(63, 21)
        Me.Inox_1.TabIndex = 115
        '
        'AC_1
        '
        Me.AC_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AC_1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AC_1.Location = New System.Drawing.Point(67, 15)
        Me.AC_1.Name = "AC_1"
        Me.AC_1.Size = New System.Drawing.Size(63, 21)
        Me.AC_1.TabIndex = 114
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.Location = New System.Drawing.Point(174, 19)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(36, 16)
        Me.Label137.TabIndex = 190
        Me.Label137.Text = "Inox"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.Location = New System.Drawing.Point(82, 19)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(33, 16)
        Me.Label148.TabIndex = 189
        Me.Label148.Text = "A/C"
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Gray
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.Color.White
        Me.Button20.Location = New System.Drawing.Point(31, 557)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(131, 32)
        Me.Button20.TabIndex = 176
        Me.Button20.Text = "Modificar %"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Gray
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.Location = New System.Drawing.Point(31, 515)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(131, 32)
        Me.Button19.TabIndex = 175
        Me.Button19.Text = "Guadar %"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.RadioButton42_8)
        Me.GroupBox20.Controls.Add(Me.RadioButton41_7)
        Me.GroupBox20.Controls.Add(Me.RadioButton40_3)
        Me.GroupBox20.Controls.Add(Me.RadioButton38_4)
        Me.GroupBox20.Controls.Add(Me.RadioButton37_6)
        Me.GroupBox20.Controls.Add(Me.RadioButton36_2)
        Me.GroupBox20.Controls.Add(Me.RadioButton35_15)
        Me.GroupBox20.Controls.Add(Me.RadioButton34_5)
        Me.GroupBox20.Controls.Add(Me.RadioButton33_1)
        Me.GroupBox20.Controls.Add(Me.RadioButton32_17)
        Me.GroupBox20.Controls.Add(Me.RadioButton31_16)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 86)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(169, 411)
        Me.GroupBox20.TabIndex = 111
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "END's"
        '
        'RadioButton42_8
        '
        Me.RadioButton42_8.AutoSize = True
        Me.RadioButton42_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton42_8.Location = New System.Drawing.Point(26, 363)
        Me.RadioButton42_8.Name = "RadioButton42_8"
        Me.RadioButton42_8.Size = New System.Drawing.Size(64, 20)
        Me.RadioButton42_8.TabIndex = 139
        Me.RadioButton42_8.TabStop = True
        Me.RadioButton42_8.Text = "Ferrita"
        Me.RadioButton42_8.UseVisualStyleBackColor = True
        '
        'RadioButton41_7
        '
        Me.RadioButton41_7.AutoSize = True
        Me.RadioButton41_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton41_7.Location = New System.Drawing.Point(26, 330)
        Me.RadioButton41_7.Name = "RadioButton41_7"
        Me.RadioButton41_7.Size = New System.Drawing.Size(58, 20)
        Me.RadioButton41_7.TabIndex = 138
        Me.RadioButton41_7.TabStop = True
        Me.RadioButton41_7.Text = "I.P.M."
        Me.RadioButton41_7.UseVisualStyleBackColor = True
        '
        'RadioButton40_3
        '
        Me.RadioButton40_3.AutoSize = True
        Me.RadioButton40_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton40_3.Location = New System.Drawing.Point(26, 297)
        Me.RadioButton40_3.Name = "RadioButton40_3"
        Me.RadioButton40_3.Size = New System.Drawing.Size(45, 20)
        Me.RadioButton40_3.TabIndex = 137
        Me.RadioButton40_3.TabStop = True
        Me.RadioButton40_3.Text = "US"
        Me.RadioButton40_3.UseVisualStyleBackColor = True
        '
        'RadioButton38_4
        '
        Me.RadioButton38_4.AutoSize = True
        Me.RadioButton38_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton38_4.Location = New System.Drawing.Point(26, 262)
        Me.RadioButton38_4.Name = "RadioButton38_4"
        Me.RadioButton38_4.Size = New System.Drawing.Size(52, 20)
        Me.RadioButton38_4.TabIndex = 135
        Me.RadioButton38_4.TabStop = True
        Me.RadioButton38_4.Text = "P.M."
        Me.RadioButton38_4.UseVisualStyleBackColor = True
        '
        'RadioButton37_6
        '
        Me.RadioButton37_6.AutoSize = True
        Me.RadioButton37_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton37_6.Location = New System.Drawing.Point(26, 231)
        Me.RadioButton37_6.Name = "RadioButton37_6"
        Me.RadioButton37_6.Size = New System.Drawing.Size(76, 20)
        Me.RadioButton37_6.TabIndex = 134
        Me.RadioButton37_6.TabStop = True
        Me.RadioButton37_6.Text = "Durezas"
        Me.RadioButton37_6.UseVisualStyleBackColor = True
        '
        'RadioButton36_2
        '
        Me.RadioButton36_2.AutoSize = True
        Me.RadioButton36_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton36_2.Location = New System.Drawing.Point(26, 198)
        Me.RadioButton36_2.Name = "RadioButton36_2"
        Me.RadioButton36_2.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton36_2.TabIndex = 133
        Me.RadioButton36_2.TabStop = True
        Me.RadioButton36_2.Text = "L.P. Final"
        Me.RadioButton36_2.UseVisualStyleBackColor = True
        '
        'RadioButton35_15
        '
        Me.RadioButton35_15.AutoSize = True
        Me.RadioButton35_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton35_15.Location = New System.Drawing.Point(26, 165)
        Me.RadioButton35_15.Name = "RadioButton35_15"
        Me.RadioButton35_15.Size = New System.Drawing.Size(70, 20)
        Me.RadioButton35_15.TabIndex = 132
        Me.RadioButton35_15.TabStop = True
        Me.RadioButton35_15.Text = "RxDTT"
        Me.RadioButton35_15.UseVisualStyleBackColor = True
        '
        'RadioButton34_5
        '
        Me.RadioButton34_5.AutoSize = True
        Me.RadioButton34_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton34_5.Location = New System.Drawing.Point(26, 132)
        Me.RadioButton34_5.Name = "RadioButton34_5"
        Me.RadioButton34_5.Size = New System.Drawing.Size(91, 20)
        Me.RadioButton34_5.TabIndex = 131
        Me.RadioButton34_5.TabStop = True
        Me.RadioButton34_5.Text = "Trat. Térm."
        Me.RadioButton34_5.UseVisualStyleBackColor = True
        '
        'RadioButton33_1
        '
        Me.RadioButton33_1.AutoSize = True
        Me.RadioButton33_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton33_1.Location = New System.Drawing.Point(26, 99)
        Me.RadioButton33_1.Name = "RadioButton33_1"
        Me.RadioButton33_1.Size = New System.Drawing.Size(69, 20)
        Me.RadioButton33_1.TabIndex = 130
        Me.RadioButton33_1.TabStop = True
        Me.RadioButton33_1.Text = "RxATT"
        Me.RadioButton33_1.UseVisualStyleBackColor = True
        '
        'RadioButton32_17
        '
        Me.RadioButton32_17.AutoSize = True
        Me.RadioButton32_17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton32_17.Location = New System.Drawing.Point(26, 66)
        Me.RadioButton32_17.Name = "RadioButton32_17"
        Me.RadioButton32_17.Size = New System.Drawing.Size(81, 20)
        Me.RadioButton32_17.TabIndex = 129
        Me.RadioButton32_17.TabStop = True
        Me.RadioButton32_17.Text = "L.P. Bisel"
        Me.RadioButton32_17.UseVisualStyleBackColor = True
        '
        'RadioButton31_16
        '
        Me.RadioButton31_16.AutoSize = True
        Me.RadioButton31_16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton31_16.Location = New System.Drawing.Point(26, 33)
        Me.RadioButton31_16.Name = "RadioButton31_16"
        Me.RadioButton31_16.Size = New System.Drawing.Size(63, 20)
        Me.RadioButton31_16.TabIndex = 128
        Me.RadioButton31_16.TabStop = True
        Me.RadioButton31_16.Text = "Visual"
        Me.RadioButton31_16.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox45)
        Me.TabPage9.Controls.Add(Me.GroupBox9)
        Me.TabPage9.Controls.Add(Me.Button37)
        Me.TabPage9.Controls.Add(Me.Button27)
        Me.TabPage9.Controls.Add(Me.Panel9)
        Me.TabPage9.Controls.Add(Me.Button36)
        Me.TabPage9.Controls.Add(Me.Panel8)
        Me.TabPage9.Controls.Add(Me.CheckBox5)
        Me.TabPage9.Controls.Add(Me.Panel6)
        Me.TabPage9.Controls.Add(Me.Panel7)
        Me.TabPage9.Controls.Add(Me.GroupBox19)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(1835, 809)
        Me.TabPage9.TabIndex = 6
        Me.TabPage9.Text = "Imprimir"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GroupBox45
        '
        Me.GroupBox45.Controls.Add(Me.RadioButton56)
        Me.GroupBox45.Controls.Add(Me.RadioButton57)
        Me.GroupBox45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox45.Location = New System.Drawing.Point(395, 23)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(148, 75)
        Me.GroupBox45.TabIndex = 201
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "Formato WM"
        '
        'RadioButton56
        '
        Me.RadioButton56.AutoSize = True
        Me.RadioButton56.Checked = True
        Me.RadioButton56.Location = New System.Drawing.Point(17, 47)
        Me.RadioButton56.Name = "RadioButton56"
        Me.RadioButton56.Size = New System.Drawing.Size(79, 17)
        Me.RadioButton56.TabIndex = 197
        Me.RadioButton56.TabStop = True
        Me.RadioButton56.Text = "Reducido"
        Me.RadioButton56.UseVisualStyleBackColor = True
        '
        'RadioButton57
        '
        Me.RadioButton57.AutoSize = True
        Me.RadioButton57.Location = New System.Drawing.Point(17, 22)
        Me.RadioButton57.Name = "RadioButton57"
        Me.RadioButton57.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton57.TabIndex = 196
        Me.RadioButton57.Text = "Normal"
        Me.RadioButton57.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RadioButton14)
        Me.GroupBox9.Controls.Add(Me.RadioButton15)
        Me.GroupBox9.Location = New System.Drawing.Point(184, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(148, 187)
        Me.GroupBox9.TabIndex = 200
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Personal"
        Me.GroupBox9.Visible = False
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(17, 67)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(97, 17)
        Me.RadioButton14.TabIndex = 197
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "Téc. Calidad"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Location = New System.Drawing.Point(17, 37)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(88, 17)
        Me.RadioButton15.TabIndex = 196
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "Soldadores"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.Color.Gray
        Me.Button37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
