Imports DataGridViewAutoFilter
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Renci.SshNet

Partial Public Class Resumen_Asunto
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        '
        'TextBox252
        '
        Me.TextBox252.Location = New System.Drawing.Point(0, 0)
        Me.TextBox252.Multiline = True
        Me.TextBox252.Name = "TextBox252"
        Me.TextBox252.ReadOnly = True
        Me.TextBox252.Size = New System.Drawing.Size(75, 24)
        Me.TextBox252.TabIndex = 517
        Me.TextBox252.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel193
        '
        Me.Panel193.Controls.Add(Me.TextBox253)
        Me.Panel193.Location = New System.Drawing.Point(339, 29)
        Me.Panel193.Name = "Panel193"
        Me.Panel193.Size = New System.Drawing.Size(75, 24)
        Me.Panel193.TabIndex = 45
        '
        'TextBox253
        '
        Me.TextBox253.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox253.Location = New System.Drawing.Point(0, 0)
        Me.TextBox253.Multiline = True
        Me.TextBox253.Name = "TextBox253"
        Me.TextBox253.ReadOnly = True
        Me.TextBox253.Size = New System.Drawing.Size(75, 24)
        Me.TextBox253.TabIndex = 518
        Me.TextBox253.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(934, 161)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox6.TabIndex = 549
        Me.CheckBox6.Text = "Imprimir Excel"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(830, 22)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(72, 13)
        Me.Label100.TabIndex = 548
        Me.Label100.Text = "€/H Complejo"
        '
        'TextBox193
        '
        Me.TextBox193.Location = New System.Drawing.Point(908, 20)
        Me.TextBox193.Name = "TextBox193"
        Me.TextBox193.Size = New System.Drawing.Size(50, 20)
        Me.TextBox193.TabIndex = 547
        Me.TextBox193.Text = "30,00"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(1098, 594)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(143, 13)
        Me.Label99.TabIndex = 546
        Me.Label99.Text = "Los datos mostrados son HR"
        '
        'Panel126
        '
        Me.Panel126.Controls.Add(Me.Panel171)
        Me.Panel126.Controls.Add(Me.Panel172)
        Me.Panel126.Controls.Add(Me.Panel173)
        Me.Panel126.Controls.Add(Me.Panel174)
        Me.Panel126.Controls.Add(Me.Panel175)
        Me.Panel126.Controls.Add(Me.Panel176)
        Me.Panel126.Controls.Add(Me.Panel150)
        Me.Panel126.Controls.Add(Me.Panel151)
        Me.Panel126.Controls.Add(Me.Panel138)
        Me.Panel126.Controls.Add(Me.Panel142)
        Me.Panel126.Controls.Add(Me.Panel133)
        Me.Panel126.Controls.Add(Me.Panel136)
        Me.Panel126.Controls.Add(Me.Panel139)
        Me.Panel126.Controls.Add(Me.Panel140)
        Me.Panel126.Controls.Add(Me.Panel141)
        Me.Panel126.Controls.Add(Me.Panel143)
        Me.Panel126.Controls.Add(Me.Panel144)
        Me.Panel126.Controls.Add(Me.Panel145)
        Me.Panel126.Location = New System.Drawing.Point(20, 359)
        Me.Panel126.Name = "Panel126"
        Me.Panel126.Size = New System.Drawing.Size(420, 152)
        Me.Panel126.TabIndex = 545
        '
        'Panel171
        '
        Me.Panel171.Controls.Add(Me.TextBox233)
        Me.Panel171.Location = New System.Drawing.Point(302, 4)
        Me.Panel171.Name = "Panel171"
        Me.Panel171.Size = New System.Drawing.Size(113, 24)
        Me.Panel171.TabIndex = 553
        '
        'TextBox233
        '
        Me.TextBox233.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox233.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox233.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox233.Location = New System.Drawing.Point(0, 0)
        Me.TextBox233.Multiline = True
        Me.TextBox233.Name = "TextBox233"
        Me.TextBox233.ReadOnly = True
        Me.TextBox233.Size = New System.Drawing.Size(113, 24)
        Me.TextBox233.TabIndex = 516
        Me.TextBox233.Text = "Acumulado"
        Me.TextBox233.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel172
        '
        Me.Panel172.Controls.Add(Me.TextBox234)
        Me.Panel172.Location = New System.Drawing.Point(302, 124)
        Me.Panel172.Name = "Panel172"
        Me.Panel172.Size = New System.Drawing.Size(113, 24)
        Me.Panel172.TabIndex = 552
        '
        'TextBox234
        '
        Me.TextBox234.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox234.Location = New System.Drawing.Point(0, 0)
        Me.TextBox234.Multiline = True
        Me.TextBox234.Name = "TextBox234"
        Me.TextBox234.ReadOnly = True
        Me.TextBox234.Size = New System.Drawing.Size(113, 24)
        Me.TextBox234.TabIndex = 516
        Me.TextBox234.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel173
        '
        Me.Panel173.Controls.Add(Me.TextBox235)
        Me.Panel173.Location = New System.Drawing.Point(302, 100)
        Me.Panel173.Name = "Panel173"
        Me.Panel173.Size = New System.Drawing.Size(113, 24)
        Me.Panel173.TabIndex = 551
        '
        'TextBox235
        '
        Me.TextBox235.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox235.Location = New System.Drawing.Point(0, 0)
        Me.TextBox235.Multiline = True
        Me.TextBox235.Name = "TextBox235"
        Me.TextBox235.ReadOnly = True
        Me.TextBox235.Size = New System.Drawing.Size(113, 24)
        Me.TextBox235.TabIndex = 516
        Me.TextBox235.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel174
        '
        Me.Panel174.Controls.Add(Me.TextBox236)
        Me.Panel174.Location = New System.Drawing.Point(302, 76)
        Me.Panel174.Name = "Panel174"
        Me.Panel174.Size = New System.Drawing.Size(113, 24)
        Me.Panel174.TabIndex = 550
        '
        'TextBox236
        '
        Me.TextBox236.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox236.Location = New System.Drawing.Point(0, 0)
        Me.TextBox236.Multiline = True
        Me.TextBox236.Name = "TextBox236"
        Me.TextBox236.ReadOnly = True
        Me.TextBox236.Size = New System.Drawing.Size(113, 24)
        Me.TextBox236.TabIndex = 516
        Me.TextBox236.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel175
        '
        Me.Panel175.Controls.Add(Me.TextBox237)
        Me.Panel175.Location = New System.Drawing.Point(302, 52)
        Me.Panel175.Name = "Panel175"
        Me.Panel175.Size = New System.Drawing.Size(113, 24)
        Me.Panel175.TabIndex = 549
        '
        'TextBox237
        '
        Me.TextBox237.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox237.Location = New System.Drawing.Point(0, 0)
        Me.TextBox237.Multiline = True
        Me.TextBox237.Name = "TextBox237"
        Me.TextBox237.ReadOnly = True
        Me.TextBox237.Size = New System.Drawing.Size(113, 24)
        Me.TextBox237.TabIndex = 516
        Me.TextBox237.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel176
        '
        Me.Panel176.Controls.Add(Me.TextBox238)
        Me.Panel176.Location = New System.Drawing.Point(302, 28)
        Me.Panel176.Name = "Panel176"
        Me.Panel176.Size = New System.Drawing.Size(113, 24)
        Me.Panel176.TabIndex = 548
        '
        'TextBox238
        '
        Me.TextBox238.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox238.Location = New System.Drawing.Point(0, 0)
        Me.TextBox238.Multiline = True
        Me.TextBox238.Name = "TextBox238"
        Me.TextBox238.ReadOnly = True
        Me.TextBox238.Size = New System.Drawing.Size(113, 24)
        Me.TextBox238.TabIndex = 516
        Me.TextBox238.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel150
        '
        Me.Panel150.Location = New System.Drawing.Point(5, 4)
        Me.Panel150.Name = "Panel150"
        Me.Panel150.Size = New System.Drawing.Size(184, 24)
        Me.Panel150.TabIndex = 546
        '
        'Panel151
        '
        Me.Panel151.Controls.Add(Me.TextBox116)
        Me.Panel151.Location = New System.Drawing.Point(189, 4)
        Me.Panel151.Name = "Panel151"
        Me.Panel151.Size = New System.Drawing.Size(113, 24)
        Me.Panel151.TabIndex = 547
        '
        'TextBox116
        '
        Me.TextBox116.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox116.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox116.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox116.Location = New System.Drawing.Point(0, 0)
        Me.TextBox116.Multiline = True
        Me.TextBox116.Name = "TextBox116"
        Me.TextBox116.ReadOnly = True
        Me.TextBox116.Size = New System.Drawing.Size(113, 24)
        Me.TextBox116.TabIndex = 516
        Me.TextBox116.Text = "Cantidad"
        Me.TextBox116.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel138
        '
        Me.Panel138.Controls.Add(Me.TextBox183)
        Me.Panel138.Location = New System.Drawing.Point(5, 124)
        Me.Panel138.Name = "Panel138"
        Me.Panel138.Size = New System.Drawing.Size(184, 24)
        Me.Panel138.TabIndex = 515
        '
        'TextBox183
        '
        Me.TextBox183.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox183.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox183.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox183.Location = New System.Drawing.Point(0, 0)
        Me.TextBox183.Multiline = True
        Me.TextBox183.Name = "TextBox183"
        Me.TextBox183.ReadOnly = True
        Me.TextBox183.Size = New System.Drawing.Size(184, 24)
        Me.TextBox183.TabIndex = 514
        Me.TextBox183.Text = "Total"
        Me.TextBox183.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel142
        '
        Me.Panel142.Controls.Add(Me.TextBox198)
        Me.Panel142.Location = New System.Drawing.Point(189, 124)
        Me.Panel142.Name = "Panel142"
        Me.Panel142.Size = New System.Drawing.Size(113, 24)
        Me.Panel142.TabIndex = 516
        '
        'TextBox198
        '
        Me.TextBox198.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox198.Location = New System.Drawing.Point(0, 0)
        Me.TextBox198.Multiline = True
        Me.TextBox198.Name = "TextBox198"
        Me.TextBox198.ReadOnly = True
        Me.TextBox198.Size = New System.Drawing.Size(113, 24)
        Me.TextBox198.TabIndex = 516
        Me.TextBox198.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel133
        '
        Me.Panel133.Controls.Add(Me.TextBox180)
        Me.Panel133.Location = New System.Drawing.Point(5, 100)
        Me.Panel133.Name = "Panel133"
        Me.Panel133.Size = New System.Drawing.Size(184, 24)
        Me.Panel133.TabIndex = 50
        '
        'TextBox180
        '
        Me.TextBox180.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox180.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox180.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox180.Location = New System.Drawing.Point(0, 0)
        Me.TextBox180.Multiline = True
        Me.TextBox180.Name = "TextBox180"
        Me.TextBox180.ReadOnly = True
        Me.TextBox180.Size = New System.Drawing.Size(184, 24)
        Me.TextBox180.TabIndex = 514
        Me.TextBox180.Text = "OT Terminadas"
        Me.TextBox180.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel136
        '
        Me.Panel136.Controls.Add(Me.TextBox197)
        Me.Panel136.Location = New System.Drawing.Point(189, 100)
        Me.Panel136.Name = "Panel136"
        Me.Panel136.Size = New System.Drawing.Size(113, 24)
        Me.Panel136.TabIndex = 51
        '
        'TextBox197
        '
        Me.TextBox197.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox197.Location = New System.Drawing.Point(0, 0)
        Me.TextBox197.Multiline = True
        Me.TextBox197.Name = "TextBox197"
        Me.TextBox197.ReadOnly = True
        Me.TextBox197.Size = New System.Drawing.Size(113, 24)
        Me.TextBox197.TabIndex = 516
        Me.TextBox197.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel139
        '
        Me.Panel139.Controls.Add(Me.TextBox181)
        Me.Panel139.Location = New System.Drawing.Point(5, 76)
        Me.Panel139.Name = "Panel139"
        Me.Panel139.Size = New System.Drawing.Size(184, 24)
        Me.Panel139.TabIndex = 46
        '
        'TextBox181
        '
        Me.TextBox181.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox181.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox181.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox181.Location = New System.Drawing.Point(0, 0)
        Me.TextBox181.Multiline = True
        Me.TextBox181.Name = "TextBox181"
        Me.TextBox181.ReadOnly = True
        Me.TextBox181.Size = New System.Drawing.Size(184, 24)
        Me.TextBox181.TabIndex = 514
        Me.TextBox181.Text = "OT Nuevas Sin Comenzar"
        Me.TextBox181.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel140
        '
        Me.Panel140.Controls.Add(Me.TextBox196)
        Me.Panel140.Location = New System.Drawing.Point(189, 76)
        Me.Panel140.Name = "Panel140"
        Me.Panel140.Size = New System.Drawing.Size(113, 24)
        Me.Panel140.TabIndex = 46
        '
        'TextBox196
        '
        Me.TextBox196.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox196.Location = New System.Drawing.Point(0, 0)
        Me.TextBox196.Multiline = True
        Me.TextBox196.Name = "TextBox196"
        Me.TextBox196.ReadOnly = True
        Me.TextBox196.Size = New System.Drawing.Size(113, 24)
        Me.TextBox196.TabIndex = 516
        Me.TextBox196.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel141
        '
        Me.Panel141.Controls.Add(Me.TextBox182)
        Me.Panel141.Location = New System.Drawing.Point(5, 52)
        Me.Panel141.Name = "Panel141"
        Me.Panel141.Size = New System.Drawing.Size(184, 24)
        Me.Panel141.TabIndex = 45
        '
        'TextBox182
        '
        Me.TextBox182.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox182.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox182.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox182.Location = New System.Drawing.Point(0, 0)
        Me.TextBox182.Multiline = True
        Me.TextBox182.Name = "TextBox182"
        Me.TextBox182.ReadOnly = True
        Me.TextBox182.Size = New System.Drawing.Size(184, 24)
        Me.TextBox182.TabIndex = 514
        Me.TextBox182.Text = "OT En Curso"
        Me.TextBox182.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel143
        '
        Me.Panel143.Controls.Add(Me.TextBox184)
        Me.Panel143.Location = New System.Drawing.Point(5, 28)
        Me.Panel143.Name = "Panel143"
        Me.Panel143.Size = New System.Drawing.Size(184, 24)
        Me.Panel143.TabIndex = 44
        '
        'TextBox184
        '
        Me.TextBox184.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox184.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox184.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox184.Location = New System.Drawing.Point(0, 0)
        Me.TextBox184.Multiline = True
        Me.TextBox184.Name = "TextBox184"
        Me.TextBox184.ReadOnly = True
        Me.TextBox184.Size = New System.Drawing.Size(184, 24)
        Me.TextBox184.TabIndex = 515
        Me.TextBox184.Text = "OT Ejecutadas y Terminadas en el día "
        Me.TextBox184.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel144
        '
        Me.Panel144.Controls.Add(Me.TextBox195)
        Me.Panel144.Location = New System.Drawing.Point(189, 52)
        Me.Panel144.Name = "Panel144"
        Me.Panel144.Size = New System.Drawing.Size(113, 24)
        Me.Panel144.TabIndex = 45
        '
        'TextBox195
        '
        Me.TextBox195.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox195.Location = New System.Drawing.Point(0, 0)
        Me.TextBox195.Multiline = True
        Me.TextBox195.Name = "TextBox195"
        Me.TextBox195.ReadOnly = True
        Me.TextBox195.Size = New System.Drawing.Size(113, 24)
        Me.TextBox195.TabIndex = 516
        Me.TextBox195.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel145
        '
        Me.Panel145.Controls.Add(Me.TextBox194)
        Me.Panel145.Location = New System.Drawing.Point(189, 28)
        Me.Panel145.Name = "Panel145"
        Me.Panel145.Size = New System.Drawing.Size(113, 24)
        Me.Panel145.TabIndex = 44
        '
        'TextBox194
        '
        Me.TextBox194.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox194.Location = New System.Drawing.Point(0, 0)
        Me.TextBox194.Multiline = True
        Me.TextBox194.Name = "TextBox194"
        Me.TextBox194.ReadOnly = True
        Me.TextBox194.Size = New System.Drawing.Size(113, 24)
        Me.TextBox194.TabIndex = 516
        Me.TextBox194.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel106
        '
        Me.Panel106.Controls.Add(Me.Panel107)
        Me.Panel106.Controls.Add(Me.Panel108)
        Me.Panel106.Controls.Add(Me.Panel121)
        Me.Panel106.Controls.Add(Me.Panel127)
        Me.Panel106.Controls.Add(Me.Panel128)
        Me.Panel106.Controls.Add(Me.Panel129)
        Me.Panel106.Controls.Add(Me.Panel130)
        Me.Panel106.Controls.Add(Me.Panel131)
        Me.Panel106.Controls.Add(Me.Panel132)
        Me.Panel106.Controls.Add(Me.Panel134)
        Me.Panel106.Controls.Add(Me.Panel135)
        Me.Panel106.Controls.Add(Me.Panel137)
        Me.Panel106.Location = New System.Drawing.Point(20, 6)
        Me.Panel106.Name = "Panel106"
        Me.Panel106.Size = New System.Drawing.Size(420, 103)
        Me.Panel106.TabIndex = 544
        '
        'Panel107
        '
        Me.Panel107.Controls.Add(Me.TextBox169)
        Me.Panel107.Location = New System.Drawing.Point(3, 75)
        Me.Panel107.Name = "Panel107"
        Me.Panel107.Size = New System.Drawing.Size(186, 24)
        Me.Panel107.TabIndex = 50
        '
        'TextBox169
        '
        Me.TextBox169.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox169.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox169.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox169.Location = New System.Drawing.Point(0, 0)
        Me.TextBox169.Multiline = True
        Me.TextBox169.Name = "TextBox169"
        Me.TextBox169.ReadOnly = True
        Me.TextBox169.Size = New System.Drawing.Size(186, 24)
        Me.TextBox169.TabIndex = 514
        Me.TextBox169.Text = "Coste Total"
        Me.TextBox169.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel108
        '
        Me.Panel108.Controls.Add(Me.TextBox191)
        Me.Panel108.Location = New System.Drawing.Point(189, 75)
        Me.Panel108.Name = "Panel108"
        Me.Panel108.Size = New System.Drawing.Size(113, 24)
        Me.Panel108.TabIndex = 51
        '
        'TextBox191
        '
        Me.TextBox191.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox191.Location = New System.Drawing.Point(0, 0)
        Me.TextBox191.Multiline = True
        Me.TextBox191.Name = "TextBox191"
        Me.TextBox191.ReadOnly = True
        Me.TextBox191.Size = New System.Drawing.Size(113, 24)
        Me.TextBox191.TabIndex = 515
        Me.TextBox191.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel121
        '
        Me.Panel121.Controls.Add(Me.TextBox192)
        Me.Panel121.Location = New System.Drawing.Point(301, 75)
        Me.Panel121.Name = "Panel121"
        Me.Panel121.Size = New System.Drawing.Size(113, 24)
        Me.Panel121.TabIndex = 52
        '
        'TextBox192
        '
        Me.TextBox192.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox192.Location = New System.Drawing.Point(0, 0)
        Me.TextBox192.Multiline = True
        Me.TextBox192.Name = "TextBox192"
        Me.TextBox192.ReadOnly = True
        Me.TextBox192.Size = New System.Drawing.Size(113, 24)
        Me.TextBox192.TabIndex = 515
        Me.TextBox192.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel127
        '
        Me.Panel127.Controls.Add(Me.TextBox172)
        Me.Panel127.Location = New System.Drawing.Point(3, 51)
        Me.Panel127.Name = "Panel127"
        Me.Panel127.Size = New System.Drawing.Size(186, 24)
        Me.Panel127.TabIndex = 46
        '
        'TextBox172
        '
        Me.TextBox172.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox172.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox172.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox172.Location = New System.Drawing.Point(0, 0)
        Me.TextBox172.Multiline = True
        Me.TextBox172.Name = "TextBox172"
        Me.TextBox172.ReadOnly = True
        Me.TextBox172.Size = New System.Drawing.Size(186, 24)
        Me.TextBox172.TabIndex = 514
        Me.TextBox172.Text = "Horas Ejecutadas MOI"
        Me.TextBox172.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel128
        '
        Me.Panel128.Controls.Add(Me.TextBox188)
        Me.Panel128.Location = New System.Drawing.Point(189, 51)
        Me.Panel128.Name = "Panel128"
        Me.Panel128.Size = New System.Drawing.Size(113, 24)
        Me.Panel128.TabIndex = 46
        '
        'TextBox188
        '
        Me.TextBox188.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox188.Location = New System.Drawing.Point(0, 0)
        Me.TextBox188.Multiline = True
        Me.TextBox188.Name = "TextBox188"
        Me.TextBox188.ReadOnly = True
        Me.TextBox188.Size = New System.Drawing.Size(113, 24)
        Me.TextBox188.TabIndex = 515
        Me.TextBox188.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel129
        '
        Me.Panel129.Controls.Add(Me.TextBox177)
        Me.Panel129.Location = New System.Drawing.Point(3, 27)
        Me.Panel129.Name = "Panel129"
        Me.Panel129.Size = New System.Drawing.Size(186, 24)
        Me.Panel129.TabIndex = 45
        '
        'TextBox177
        '
        Me.TextBox177.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox177.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox177.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox177.Location = New System.Drawing.Point(0, 0)
        Me.TextBox177.Multiline = True
        Me.TextBox177.Name = "TextBox177"
        Me.TextBox177.ReadOnly = True
        Me.TextBox177.Size = New System.Drawing.Size(186, 24)
        Me.TextBox177.TabIndex = 514
        Me.TextBox177.Text = "Horas Ejecutadas MOD"
        Me.TextBox177.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel130
        '
        Me.Panel130.Controls.Add(Me.TextBox190)
        Me.Panel130.Location = New System.Drawing.Point(301, 51)
        Me.Panel130.Name = "Panel130"
        Me.Panel130.Size = New System.Drawing.Size(113, 24)
        Me.Panel130.TabIndex = 46
        '
        'TextBox190
        '
        Me.TextBox190.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox190.Location = New System.Drawing.Point(0, 0)
        Me.TextBox190.Multiline = True
        Me.TextBox190.Name = "TextBox190"
        Me.TextBox190.ReadOnly = True
        Me.TextBox190.Size = New System.Drawing.Size(113, 24)
        Me.TextBox190.TabIndex = 515
        Me.TextBox190.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel131
        '
        Me.Panel131.Location = New System.Drawing.Point(3, 3)
        Me.Panel131.Name = "Panel131"
        Me.Panel131.Size = New System.Drawing.Size(186, 24)
        Me.Panel131.TabIndex = 44
        '
        'Panel132
        '
        Me.Panel132.Controls.Add(Me.TextBox187)
        Me.Panel132.Location = New System.Drawing.Point(189, 27)
        Me.Panel132.Name = "Panel132"
        Me.Panel132.Size = New System.Drawing.Size(113, 24)
        Me.Panel132.TabIndex = 45
        '
        'TextBox187
        '
        Me.TextBox187.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox187.Location = New System.Drawing.Point(0, 0)
        Me.TextBox187.Multiline = True
        Me.TextBox187.Name = "TextBox187"
        Me.TextBox187.ReadOnly = True
        Me.TextBox187.Size = New System.Drawing.Size(113, 24)
        Me.TextBox187.TabIndex = 515
        Me.TextBox187.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel134
        '
        Me.Panel134.Controls.Add(Me.TextBox178)
        Me.Panel134.Location = New System.Drawing.Point(189, 3)
        Me.Panel134.Name = "Panel134"
        Me.Panel134.Size = New System.Drawing.Size(113, 24)
        Me.Panel134.TabIndex = 44
        '
        'TextBox178
        '
        Me.TextBox178.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox178.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox178.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox178.Location = New System.Drawing.Point(0, 0)
        Me.TextBox178.Multiline = True
        Me.TextBox178.Name = "TextBox178"
        Me.TextBox178.ReadOnly = True
        Me.TextBox178.Size = New System.Drawing.Size(113, 24)
        Me.TextBox178.TabIndex = 514
        Me.TextBox178.Text = "Diario"
        Me.TextBox178.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel135
        '
        Me.Panel135.Controls.Add(Me.TextBox189)
        Me.Panel135.Location = New System.Drawing.Point(301, 27)
        Me.Panel135.Name = "Panel135"
        Me.Panel135.Size = New System.Drawing.Size(113, 24)
        Me.Panel135.TabIndex = 45
        '
        'TextBox189
        '
        Me.TextBox189.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox189.Location = New System.Drawing.Point(0, 0)
        Me.TextBox189.Multiline = True
        Me.TextBox189.Name = "TextBox189"
        Me.TextBox189.ReadOnly = True
        Me.TextBox189.Size = New System.Drawing.Size(113, 24)
        Me.TextBox189.TabIndex = 515
        Me.TextBox189.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel137
        '
        Me.Panel137.Controls.Add(Me.TextBox179)
        Me.Panel137.Location = New System.Drawing.Point(301, 3)
        Me.Panel137.Name = "Panel137"
        Me.Panel137.Size = New System.Drawing.Size(113, 24)
        Me.Panel137.TabIndex = 44
        '
        'TextBox179
        '
        Me.TextBox179.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox179.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox179.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox179.Location = New System.Drawing.Point(0, 0)
        Me.TextBox179.Multiline = True
        Me.TextBox179.Name = "TextBox179"
        Me.TextBox179.ReadOnly = True
        Me.TextBox179.Size = New System.Drawing.Size(113, 24)
        Me.TextBox179.TabIndex = 514
        Me.TextBox179.Text = "Acumulado"
        Me.TextBox179.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel105
        '
        Me.Panel105.Controls.Add(Me.Panel116)
        Me.Panel105.Controls.Add(Me.Panel119)
        Me.Panel105.Controls.Add(Me.Panel120)
        Me.Panel105.Controls.Add(Me.Panel122)
        Me.Panel105.Controls.Add(Me.Panel123)
        Me.Panel105.Controls.Add(Me.Panel124)
        Me.Panel105.Controls.Add(Me.Panel125)
        Me.Panel105.Controls.Add(Me.Panel109)
        Me.Panel105.Controls.Add(Me.Panel110)
        Me.Panel105.Controls.Add(Me.Panel111)
        Me.Panel105.Controls.Add(Me.Panel112)
        Me.Panel105.Controls.Add(Me.Panel113)
        Me.Panel105.Controls.Add(Me.Panel114)
        Me.Panel105.Controls.Add(Me.Panel115)
        Me.Panel105.Controls.Add(Me.Panel117)
        Me.Panel105.Controls.Add(Me.Panel118)
        Me.Panel105.Location = New System.Drawing.Point(20, 123)
        Me.Panel105.Name = "Panel105"
        Me.Panel105.Size = New System.Drawing.Size(420, 104)
        Me.Panel105.TabIndex = 543
        '
        'Panel116
        '
        Me.Panel116.Controls.Add(Me.TextBox173)
        Me.Panel116.Location = New System.Drawing.Point(189, 5)
        Me.Panel116.Name = "Panel116"
        Me.Panel116.Size = New System.Drawing.Size(75, 24)
        Me.Panel116.TabIndex = 54
        '
        'TextBox173
        '
        Me.TextBox173.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox173.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox173.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox173.Location = New System.Drawing.Point(0, 0)
        Me.TextBox173.Multiline = True
        Me.TextBox173.Name = "TextBox173"
        Me.TextBox173.ReadOnly = True
        Me.TextBox173.Size = New System.Drawing.Size(75, 24)
        Me.TextBox173.TabIndex = 517
        Me.TextBox173.Text = "H.extra"
        Me.TextBox173.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel119
        '
        Me.Panel119.Controls.Add(Me.TextBox174)
        Me.Panel119.Location = New System.Drawing.Point(264, 5)
        Me.Panel119.Name = "Panel119"
        Me.Panel119.Size = New System.Drawing.Size(75, 24)
        Me.Panel119.TabIndex = 55
        '
        'TextBox174
        '
        Me.TextBox174.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox174.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox174.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox174.Location = New System.Drawing.Point(0, 0)
        Me.TextBox174.Multiline = True
        Me.TextBox174.Name = "TextBox174"
        Me.TextBox174.ReadOnly = True
        Me.TextBox174.Size = New System.Drawing.Size(75, 24)
        Me.TextBox174.TabIndex = 517
        Me.TextBox174.Text = "H. Nocturna"
        Me.TextBox174.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel120
        '
        Me.Panel120.Controls.Add(Me.TextBox175)
        Me.Panel120.Location = New System.Drawing.Point(339, 5)
        Me.Panel120.Name = "Panel120"
        Me.Panel120.Size = New System.Drawing.Size(75, 24)
        Me.Panel120.TabIndex = 56
        '
        'TextBox175
        '
        Me.TextBox175.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox175.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox175.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox175.Location = New System.Drawing.Point(0, 0)
        Me.TextBox175.Multiline = True
        Me.TextBox175.Name = "TextBox175"
        Me.TextBox175.ReadOnly = True
        Me.TextBox175.Size = New System.Drawing.Size(75, 24)
        Me.TextBox175.TabIndex = 517
        Me.TextBox175.Text = "H.Festiva"
        Me.TextBox175.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel122
        '
        Me.Panel122.Controls.Add(Me.TextBox176)
        Me.Panel122.Location = New System.Drawing.Point(3, 77)
        Me.Panel122.Name = "Panel122"
        Me.Panel122.Size = New System.Drawing.Size(186, 24)
        Me.Panel122.TabIndex = 50
        '
        'TextBox176
        '
        Me.TextBox176.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox176.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox176.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox176.Location = New System.Drawing.Point(0, 0)
        Me.TextBox176.Multiline = True
        Me.TextBox176.Name = "TextBox176"
        Me.TextBox176.ReadOnly = True
        Me.TextBox176.Size = New System.Drawing.Size(186, 24)
        Me.TextBox176.TabIndex = 513
        Me.TextBox176.Text = "Trab. Singulares/Ofertas"
        Me.TextBox176.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel123
        '
        Me.Panel123.Controls.Add(Me.TextBox209)
        Me.Panel123.Location = New System.Drawing.Point(189, 77)
        Me.Panel123.Name = "Panel123"
        Me.Panel123.Size = New System.Drawing.Size(75, 24)
        Me.Panel123.TabIndex = 51
        '
        'TextBox209
        '
        Me.TextBox209.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox209.Location = New System.Drawing.Point(0, 0)
        Me.TextBox209.Multiline = True
        Me.TextBox209.Name = "TextBox209"
        Me.TextBox209.ReadOnly = True
        Me.TextBox209.Size = New System.Drawing.Size(75, 24)
        Me.TextBox209.TabIndex = 517
        Me.TextBox209.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel124
        '
        Me.Panel124.Controls.Add(Me.TextBox212)
        Me.Panel124.Location = New System.Drawing.Point(264, 77)
        Me.Panel124.Name = "Panel124"
        Me.Panel124.Size = New System.Drawing.Size(75, 24)
        Me.Panel124.TabIndex = 52
        '
        'TextBox212
        '
        Me.TextBox212.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox212.Location = New System.Drawing.Point(0, 0)
        Me.TextBox212.Multiline = True
        Me.TextBox212.Name = "TextBox212"
        Me.TextBox212.ReadOnly = True
        Me.TextBox212.Size = New System.Drawing.Size(75, 24)
        Me.TextBox212.TabIndex = 518
        Me.TextBox212.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel125
        '
        Me.Panel125.Controls.Add(Me.TextBox215)
        Me.Panel125.Location = New System.Drawing.Point(339, 77)
        Me.Panel125.Name = "Panel125"
        Me.Panel125.Size = New System.Drawing.Size(75, 24)
        Me.Panel125.TabIndex = 53
        '
        'TextBox215
        '
        Me.TextBox215.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox215.Location = New System.Drawing.Point(0, 0)
        Me.TextBox215.Multiline = True
        Me.TextBox215.Name = "TextBox215"
        Me.TextBox215.ReadOnly = True
        Me.TextBox215.Size = New System.Drawing.Size(75, 24)
        Me.TextBox215.TabIndex = 518
        Me.TextBox215.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel109
        '
        Me.Panel109.Controls.Add(Me.TextBox170)
        Me.Panel109.Location = New System.Drawing.Point(3, 53)
        Me.Panel109.Name = "Panel109"
        Me.Panel109.Size = New System.Drawing.Size(186, 24)
        Me.Panel109.TabIndex = 46
        '
        'TextBox170
        '
        Me.TextBox170.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox170.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox170.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox170.Location = New System.Drawing.Point(0, 0)
        Me.TextBox170.Multiline = True
        Me.TextBox170.Name = "TextBox170"
        Me.TextBox170.ReadOnly = True
        Me.TextBox170.Size = New System.Drawing.Size(186, 24)
        Me.TextBox170.TabIndex = 513
        Me.TextBox170.Text = "Llamadas Reten"
        Me.TextBox170.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel110
        '
        Me.Panel110.Controls.Add(Me.TextBox208)
        Me.Panel110.Location = New System.Drawing.Point(189, 53)
        Me.Panel110.Name = "Panel110"
        Me.Panel110.Size = New System.Drawing.Size(75, 24)
        Me.Panel110.TabIndex = 46
        '
        'TextBox208
        '
        Me.TextBox208.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox208.Location = New System.Drawing.Point(0, 0)
        Me.TextBox208.Multiline = True
        Me.TextBox208.Name = "TextBox208"
        Me.TextBox208.ReadOnly = True
        Me.TextBox208.Size = New System.Drawing.Size(75, 24)
        Me.TextBox208.TabIndex = 517
        Me.TextBox208.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel111
        '
        Me.Panel111.Controls.Add(Me.TextBox171)
        Me.Panel111.Location = New System.Drawing.Point(3, 29)
        Me.Panel111.Name = "Panel111"
        Me.Panel111.Size = New System.Drawing.Size(186, 24)
        Me.Panel111.TabIndex = 45
        '
        'TextBox171
        '
        Me.TextBox171.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox171.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox171.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox171.Location = New System.Drawing.Point(0, 0)
        Me.TextBox171.Multiline = True
        Me.TextBox171.Name = "TextBox171"
        Me.TextBox171.ReadOnly = True
        Me.TextBox171.Size = New System.Drawing.Size(186, 24)
        Me.TextBox171.TabIndex = 513
        Me.TextBox171.Text = "Prolongaciones"
        Me.TextBox171.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel112
        '
        Me.Panel112.Controls.Add(Me.TextBox211)
        Me.Panel112.Location = New System.Drawing.Point(264, 53)
        Me.Panel112.Name = "Panel112"
        Me.Panel112.Size = New System.Drawing.Size(75, 24)
        Me.Panel112.TabIndex = 46
        '
        'TextBox211
        '
        Me.TextBox211.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox211.Location = New System.Drawing.Point(0, 0)
        Me.TextBox211.Multiline = True
        Me.TextBox211.Name = "TextBox211"
        Me.TextBox211.ReadOnly = True
        Me.TextBox211.Size = New System.Drawing.Size(75, 24)
        Me.TextBox211.TabIndex = 518
        Me.TextBox211.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel113
        '
        Me.Panel113.Controls.Add(Me.TextBox255)
        Me.Panel113.Location = New System.Drawing.Point(3, 5)
        Me.Panel113.Name = "Panel113"
        Me.Panel113.Size = New System.Drawing.Size(186, 24)
        Me.Panel113.TabIndex = 44
        '
        'TextBox255
        '
        Me.TextBox255.BackColor = System.Drawing.Color.White
        Me.TextBox255.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox255.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox255.Location = New System.Drawing.Point(0, 0)
        Me.TextBox255.Multiline = True
        Me.TextBox255.Name = "TextBox255"
        Me.TextBox255.ReadOnly = True
        Me.TextBox255.Size = New System.Drawing.Size(186, 24)
        Me.TextBox255.TabIndex = 515
        Me.TextBox255.Text = "DIARIO"
        Me.TextBox255.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel114
        '
        Me.Panel114.Controls.Add(Me.TextBox207)
        Me.Panel114.Location = New System.Drawing.Point(189, 29)
        Me.Panel114.Name = "Panel114"
        Me.Panel114.Size = New System.Drawing.Size(75, 24)
        Me.Panel114.TabIndex = 45
        '
        'TextBox207
        '
        Me.TextBox207.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox207.Location = New System.Drawing.Point(0, 0)
        Me.TextBox207.Multiline = True
        Me.TextBox207.Name = "TextBox207"
        Me.TextBox207.ReadOnly = True
        Me.TextBox207.Size = New System.Drawing.Size(75, 24)
        Me.TextBox207.TabIndex = 517
        Me.TextBox207.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel115
        '
        Me.Panel115.Controls.Add(Me.TextBox214)
        Me.Panel115.Location = New System.Drawing.Point(339, 53)
        Me.Panel115.Name = "Panel115"
        Me.Panel115.Size = New System.Drawing.Size(75, 24)
        Me.Panel115.TabIndex = 46
        '
        'TextBox214
        '
        Me.TextBox214.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox214.Location = New System.Drawing.Point(0, 0)
        Me.TextBox214.Multiline = True
        Me.TextBox214.Name = "TextBox214"
        Me.TextBox214.ReadOnly = True
        Me.TextBox214.Size = New System.Drawing.Size(75, 24)
        Me.TextBox214.TabIndex = 518
        Me.TextBox214.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel117
        '
        Me.Panel117.Controls.Add(Me.TextBox210)
        Me.Panel117.Location = New System.Drawing.Point(264, 29)
        Me.Panel117.Name = "Panel117"
        Me.Panel117.Size = New System.Drawing.Size(75, 24)
        Me.Panel117.TabIndex = 45
        '
        'TextBox210
        '
        Me.TextBox210.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox210.Location = New System.Drawing.Point(0, 0)
        Me.TextBox210.Multiline = True
        Me.TextBox210.Name = "TextBox210"
        Me.TextBox210.ReadOnly = True
        Me.TextBox210.Size = New System.Drawing.Size(75, 24)
        Me.TextBox210.TabIndex = 517
        Me.TextBox210.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel118
        '
        Me.Panel118.Controls.Add(Me.TextBox213)
        Me.Panel118.Location = New System.Drawing.Point(339, 29)
        Me.Panel118.Name = "Panel118"
        Me.Panel118.Size = New System.Drawing.Size(75, 24)
        Me.Panel118.TabIndex = 45
        '
        'TextBox213
        '
        Me.TextBox213.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox213.Location = New System.Drawing.Point(0, 0)
        Me.TextBox213.Multiline = True
        Me.TextBox213.Name = "TextBox213"
        Me.TextBox213.ReadOnly = True
        Me.TextBox213.Size = New System.Drawing.Size(75, 24)
        Me.TextBox213.TabIndex = 518
        Me.TextBox213.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel89
        '
        Me.Panel89.Controls.Add(Me.Panel102)
        Me.Panel89.Controls.Add(Me.Panel103)
        Me.Panel89.Controls.Add(Me.Panel104)
        Me.Panel89.Controls.Add(Me.Panel99)
        Me.Panel89.Controls.Add(Me.Panel96)
        Me.Panel89.Controls.Add(Me.Panel100)
        Me.Panel89.Controls.Add(Me.Panel93)
        Me.Panel89.Controls.Add(Me.Panel101)
        Me.Panel89.Controls.Add(Me.Panel97)
        Me.Panel89.Controls.Add(Me.Panel90)
        Me.Panel89.Controls.Add(Me.Panel98)
        Me.Panel89.Controls.Add(Me.Panel94)
        Me.Panel89.Controls.Add(Me.Panel91)
        Me.Panel89.Controls.Add(Me.Panel95)
        Me.Panel89.Controls.Add(Me.Panel92)
        Me.Panel89.Location = New System.Drawing.Point(20, 521)
        Me.Panel89.Name = "Panel89"
        Me.Panel89.Size = New System.Drawing.Size(420, 100)
        Me.Panel89.TabIndex = 542
        '
        'Panel102
        '
        Me.Panel102.Controls.Add(Me.TextBox206)
        Me.Panel102.Location = New System.Drawing.Point(339, 65)
        Me.Panel102.Name = "Panel102"
        Me.Panel102.Size = New System.Drawing.Size(75, 31)
        Me.Panel102.TabIndex = 49
        '
        'TextBox206
        '
        Me.TextBox206.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox206.Location = New System.Drawing.Point(0, 0)
        Me.TextBox206.Multiline = True
        Me.TextBox206.Name = "TextBox206"
        Me.TextBox206.ReadOnly = True
        Me.TextBox206.Size = New System.Drawing.Size(75, 31)
        Me.TextBox206.TabIndex = 516
        Me.TextBox206.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel103
        '
        Me.Panel103.Controls.Add(Me.TextBox202)
        Me.Panel103.Location = New System.Drawing.Point(339, 34)
        Me.Panel103.Name = "Panel103"
        Me.Panel103.Size = New System.Drawing.Size(75, 31)
        Me.Panel103.TabIndex = 48
        '
        'TextBox202
        '
        Me.TextBox202.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox202.Location = New System.Drawing.Point(0, 0)
        Me.TextBox202.Multiline = True
        Me.TextBox202.Name = "TextBox202"
        Me.TextBox202.ReadOnly = True
        Me.TextBox202.Size = New System.Drawing.Size(75, 31)
        Me.TextBox202.TabIndex = 516
        Me.TextBox202.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel104
        '
        Me.Panel104.Controls.Add(Me.TextBox168)
        Me.Panel104.Location = New System.Drawing.Point(339, 3)
        Me.Panel104.Name = "Panel104"
        Me.Panel104.Size = New System.Drawing.Size(75, 31)
        Me.Panel104.TabIndex = 47
        '
        'TextBox168
        '
        Me.TextBox168.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox168.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox168.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox168.Location = New System.Drawing.Point(0, 0)
        Me.TextBox168.Multiline = True
        Me.TextBox168.Name = "TextBox168"
        Me.TextBox168.ReadOnly = True
        Me.TextBox168.Size = New System.Drawing.Size(75, 31)
        Me.TextBox168.TabIndex = 513
        Me.TextBox168.Text = "Total Generado"
        Me.TextBox168.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel99
        '
        Me.Panel99.Controls.Add(Me.TextBox162)
        Me.Panel99.Location = New System.Drawing.Point(3, 65)
        Me.Panel99.Name = "Panel99"
        Me.Panel99.Size = New System.Drawing.Size(111, 31)
        Me.Panel99.TabIndex = 46
        '
        'TextBox162
        '
        Me.TextBox162.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox162.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox162.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox162.Location = New System.Drawing.Point(0, 0)
        Me.TextBox162.Multiline = True
        Me.TextBox162.Name = "TextBox162"
        Me.TextBox162.ReadOnly = True
        Me.TextBox162.Size = New System.Drawing.Size(111, 31)
        Me.TextBox162.TabIndex = 513
        Me.TextBox162.Text = "Acumulado"
        Me.TextBox162.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel96
        '
        Me.Panel96.Controls.Add(Me.TextBox203)
        Me.Panel96.Location = New System.Drawing.Point(114, 65)
        Me.Panel96.Name = "Panel96"
        Me.Panel96.Size = New System.Drawing.Size(75, 31)
        Me.Panel96.TabIndex = 46
        '
        'TextBox203
        '
        Me.TextBox203.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox203.Location = New System.Drawing.Point(0, 0)
        Me.TextBox203.Multiline = True
        Me.TextBox203.Name = "TextBox203"
        Me.TextBox203.ReadOnly = True
        Me.TextBox203.Size = New System.Drawing.Size(75, 31)
        Me.TextBox203.TabIndex = 516
        Me.TextBox203.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel100
        '
        Me.Panel100.Controls.Add(Me.TextBox163)
        Me.Panel100.Location = New System.Drawing.Point(3, 34)
        Me.Panel100.Name = "Panel100"
        Me.Panel100.Size = New System.Drawing.Size(111, 31)
        Me.Panel100.TabIndex = 45
        '
        'TextBox163
        '
        Me.TextBox163.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox163.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox163.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox163.Location = New System.Drawing.Point(0, 0)
        Me.TextBox163.Multiline = True
        Me.TextBox163.Name = "TextBox163"
        Me.TextBox163.ReadOnly = True
        Me.TextBox163.Size = New System.Drawing.Size(111, 31)
        Me.TextBox163.TabIndex = 513
        Me.TextBox163.Text = "Generado a Fecha"
        Me.TextBox163.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel93
        '
        Me.Panel93.Controls.Add(Me.TextBox204)
        Me.Panel93.Location = New System.Drawing.Point(189, 65)
        Me.Panel93.Name = "Panel93"
        Me.Panel93.Size = New System.Drawing.Size(75, 31)
        Me.Panel93.TabIndex = 46
        '
        'TextBox204
        '
        Me.TextBox204.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox204.Location = New System.Drawing.Point(0, 0)
        Me.TextBox204.Multiline = True
        Me.TextBox204.Name = "TextBox204"
        Me.TextBox204.ReadOnly = True
        Me.TextBox204.Size = New System.Drawing.Size(75, 31)
        Me.TextBox204.TabIndex = 516
        Me.TextBox204.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel101
        '
        Me.Panel101.Controls.Add(Me.TextBox164)
        Me.Panel101.Location = New System.Drawing.Point(3, 3)
        Me.Panel101.Name = "Panel101"
        Me.Panel101.Size = New System.Drawing.Size(111, 31)
        Me.Panel101.TabIndex = 44
        '
        'TextBox164
        '
        Me.TextBox164.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox164.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox164.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox164.Location = New System.Drawing.Point(0, 0)
        Me.TextBox164.Multiline = True
        Me.TextBox164.Name = "TextBox164"
        Me.TextBox164.ReadOnly = True
        Me.TextBox164.Size = New System.Drawing.Size(111, 31)
        Me.TextBox164.TabIndex = 513
        Me.TextBox164.Text = "Resumen Generado"
        Me.TextBox164.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel97
        '
        Me.Panel97.Controls.Add(Me.TextBox199)
        Me.Panel97.Location = New System.Drawing.Point(114, 34)
        Me.Panel97.Name = "Panel97"
        Me.Panel97.Size = New System.Drawing.Size(75, 31)
        Me.Panel97.TabIndex = 45
        '
        'TextBox199
        '
        Me.TextBox199.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox199.Location = New System.Drawing.Point(0, 0)
        Me.TextBox199.Multiline = True
        Me.TextBox199.Name = "TextBox199"
        Me.TextBox199.ReadOnly = True
        Me.TextBox199.Size = New System.Drawing.Size(75, 31)
        Me.TextBox199.TabIndex = 516
        Me.TextBox199.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel90
        '
        Me.Panel90.Controls.Add(Me.TextBox205)
        Me.Panel90.Location = New System.Drawing.Point(264, 65)
        Me.Panel90.Name = "Panel90"
        Me.Panel90.Size = New System.Drawing.Size(75, 31)
        Me.Panel90.TabIndex = 46
        '
        'TextBox205
        '
        Me.TextBox205.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox205.Location = New System.Drawing.Point(0, 0)
        Me.TextBox205.Multiline = True
        Me.TextBox205.Name = "TextBox205"
        Me.TextBox205.ReadOnly = True
        Me.TextBox205.Size = New System.Drawing.Size(75, 31)
        Me.TextBox205.TabIndex = 516
        Me.TextBox205.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel98
        '
        Me.Panel98.Controls.Add(Me.TextBox165)
        Me.Panel98.Location = New System.Drawing.Point(114, 3)
        Me.Panel98.Name = "Panel98"
        Me.Panel98.Size = New System.Drawing.Size(75, 31)
        Me.Panel98.TabIndex = 44
        '
        'TextBox165
        '
        Me.TextBox165.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox165.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox165.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox165.Location = New System.Drawing.Point(0, 0)
        Me.TextBox165.Multiline = True
        Me.TextBox165.Name = "TextBox165"
        Me.TextBox165.ReadOnly = True
        Me.TextBox165.Size = New System.Drawing.Size(75, 31)
        Me.TextBox165.TabIndex = 513
        Me.TextBox165.Text = "Estimación OT Realizadas"
        Me.TextBox165.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel94
        '
        Me.Panel94.Controls.Add(Me.TextBox200)
        Me.Panel94.Location = New System.Drawing.Point(189, 34)
        Me.Panel94.Name = "Panel94"
        Me.Panel94.Size = New System.Drawing.Size(75, 31)
        Me.Panel94.TabIndex = 45
        '
        'TextBox200
        '
        Me.TextBox200.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox200.Location = New System.Drawing.Point(0, 0)
        Me.TextBox200.Multiline = True
        Me.TextBox200.Name = "TextBox200"
        Me.TextBox200.ReadOnly = True
        Me.TextBox200.Size = New System.Drawing.Size(75, 31)
        Me.TextBox200.TabIndex = 516
        Me.TextBox200.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel91
        '
        Me.Panel91.Controls.Add(Me.TextBox201)
        Me.Panel91.Location = New System.Drawing.Point(264, 34)
        Me.Panel91.Name = "Panel91"
        Me.Panel91.Size = New System.Drawing.Size(75, 31)
        Me.Panel91.TabIndex = 45
        '
        'TextBox201
        '
        Me.TextBox201.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox201.Location = New System.Drawing.Point(0, 0)
        Me.TextBox201.Multiline = True
        Me.TextBox201.Name = "TextBox201"
        Me.TextBox201.ReadOnly = True
        Me.TextBox201.Size = New System.Drawing.Size(75, 31)
        Me.TextBox201.TabIndex = 516
        Me.TextBox201.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel95
        '
        Me.Panel95.Controls.Add(Me.TextBox166)
        Me.Panel95.Location = New System.Drawing.Point(189, 3)
        Me.Panel95.Name = "Panel95"
        Me.Panel95.Size = New System.Drawing.Size(75, 31)
        Me.Panel95.TabIndex = 44
        '
        'TextBox166
        '
        Me.TextBox166.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox166.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox166.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox166.Location = New System.Drawing.Point(0, 0)
        Me.TextBox166.Multiline = True
        Me.TextBox166.Name = "TextBox166"
        Me.TextBox166.ReadOnly = True
        Me.TextBox166.Size = New System.Drawing.Size(75, 31)
        Me.TextBox166.TabIndex = 513
        Me.TextBox166.Text = "Estimación Prolongaciones"
        Me.TextBox166.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel92
        '
        Me.Panel92.Controls.Add(Me.TextBox167)
        Me.Panel92.Location = New System.Drawing.Point(264, 3)
        Me.Panel92.Name = "Panel92"
        Me.Panel92.Size = New System.Drawing.Size(75, 31)
        Me.Panel92.TabIndex = 44
        '
        'TextBox167
        '
        Me.TextBox167.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox167.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox167.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox167.Location = New System.Drawing.Point(0, 0)
        Me.TextBox167.Multiline = True
        Me.TextBox167.Name = "TextBox167"
        Me.TextBox167.ReadOnly = True
        Me.TextBox167.Size = New System.Drawing.Size(75, 31)
        Me.TextBox167.TabIndex = 513
        Me.TextBox167.Text = "Estimación Improductivos"
        Me.TextBox167.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel43
        '
        Me.Panel43.Controls.Add(Me.Panel216)
        Me.Panel43.Controls.Add(Me.Panel217)
        Me.Panel43.Controls.Add(Me.Panel218)
        Me.Panel43.Controls.Add(Me.Panel194)
        Me.Panel43.Controls.Add(Me.Panel154)
        Me.Panel43.Controls.Add(Me.Panel195)
        Me.Panel43.Controls.Add(Me.Panel155)
        Me.Panel43.Controls.Add(Me.Panel196)
        Me.Panel43.Controls.Add(Me.Panel156)
        Me.Panel43.Controls.Add(Me.Panel157)
        Me.Panel43.Controls.Add(Me.Panel158)
        Me.Panel43.Controls.Add(Me.Panel159)
        Me.Panel43.Controls.Add(Me.Panel160)
        Me.Panel43.Controls.Add(Me.Panel161)
        Me.Panel43.Controls.Add(Me.Panel162)
        Me.Panel43.Controls.Add(Me.Panel163)
        Me.Panel43.Controls.Add(Me.Panel164)
        Me.Panel43.Controls.Add(Me.Panel165)
        Me.Panel43.Controls.Add(Me.Panel166)
        Me.Panel43.Controls.Add(Me.Panel167)
        Me.Panel43.Controls.Add(Me.Panel168)
        Me.Panel43.Controls.Add(Me.Panel169)
        Me.Panel43.Controls.Add(Me.Panel170)
        Me.Panel43.Controls.Add(Me.Panel152)
        Me.Panel43.Controls.Add(Me.Panel153)
        Me.Panel43.Controls.Add(Me.Panel149)
        Me.Panel43.Controls.Add(Me.Panel146)
        Me.Panel43.Controls.Add(Me.Panel80)
        Me.Panel43.Controls.Add(Me.Panel147)
        Me.Panel43.Controls.Add(Me.Panel81)
        Me.Panel43.Controls.Add(Me.Panel148)
        Me.Panel43.Controls.Add(Me.Panel82)
        Me.Panel43.Controls.Add(Me.Panel83)
        Me.Panel43.Controls.Add(Me.Panel84)
        Me.Panel43.Controls.Add(Me.Panel85)
        Me.Panel43.Controls.Add(Me.Panel86)
        Me.Panel43.Controls.Add(Me.Panel87)
        Me.Panel43.Controls.Add(Me.Panel88)
        Me.Panel43.Controls.Add(Me.Panel71)
        Me.Panel43.Controls.Add(Me.Panel72)
        Me.Panel43.Controls.Add(Me.Panel73)
        Me.Panel43.Controls.Add(Me.Panel74)
        Me.Panel43.Controls.Add(Me.Panel75)
        Me.Panel43.Controls.Add(Me.Panel76)
        Me.Panel43.Controls.Add(Me.Panel77)
        Me.Panel43.Controls.Add(Me.Panel78)
        Me.Panel43.Controls.Add(Me.Panel79)
        Me.Panel43.Controls.Add(Me.Panel62)
        Me.Panel43.Controls.Add(Me.Panel63)
        Me.Panel43.Controls.Add(Me.Panel64)
        Me.Panel43.Controls.Add(Me.Panel65)
        Me.Panel43.Controls.Add(Me.Panel66)
        Me.Panel43.Controls.Add(Me.Panel67)
        Me.Panel43.Controls.Add(Me.Panel68)
        Me.Panel43.Controls.Add(Me.Panel69)
        Me.Panel43.Controls.Add(Me.Panel70)
        Me.Panel43.Controls.Add(Me.Panel53)
        Me.Panel43.Controls.Add(Me.Panel50)
        Me.Panel43.Controls.Add(Me.Panel54)
        Me.Panel43.Controls.Add(Me.Panel51)
        Me.Panel43.Controls.Add(Me.Panel55)
        Me.Panel43.Controls.Add(Me.Panel52)
        Me.Panel43.Controls.Add(Me.Panel56)
        Me.Panel43.Controls.Add(Me.Panel47)
        Me.Panel43.Controls.Add(Me.Panel57)
        Me.Panel43.Controls.Add(Me.Panel46)
        Me.Panel43.Controls.Add(Me.Panel58)
        Me.Panel43.Controls.Add(Me.Panel48)
        Me.Panel43.Controls.Add(Me.Panel59)
        Me.Panel43.Controls.Add(Me.Panel45)
        Me.Panel43.Controls.Add(Me.Panel60)
        Me.Panel43.Controls.Add(Me.Panel49)
        Me.Panel43.Controls.Add(Me.Panel61)
        Me.Panel43.Controls.Add(Me.Panel44)
        Me.Panel43.Location = New System.Drawing.Point(451, 6)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(359, 619)
        Me.Panel43.TabIndex = 541
        '
        'Panel216
        '
        Me.Panel216.Controls.Add(Me.TextBox264)
        Me.Panel216.Location = New System.Drawing.Point(278, 578)
        Me.Panel216.Name = "Panel216"
        Me.Panel216.Size = New System.Drawing.Size(75, 31)
        Me.Panel216.TabIndex = 538
        '
        'TextBox264
        '
        Me.TextBox264.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox264.Location = New System.Drawing.Point(0, 0)
        Me.TextBox264.Multiline = True
        Me.TextBox264.Name = "TextBox264"
        Me.TextBox264.ReadOnly = True
        Me.TextBox264.Size = New System.Drawing.Size(75, 31)
        Me.TextBox264.TabIndex = 514
        Me.TextBox264.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel217
        '
        Me.Panel217.Controls.Add(Me.TextBox265)
        Me.Panel217.Location = New System.Drawing.Point(204, 578)
        Me.Panel217.Name = "Panel217"
        Me.Panel217.Size = New System.Drawing.Size(75, 31)
        Me.Panel217.TabIndex = 537
        '
        'TextBox265
        '
        Me.TextBox265.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox265.Location = New System.Drawing.Point(0, 0)
        Me.TextBox265.Multiline = True
        Me.TextBox265.Name = "TextBox265"
        Me.TextBox265.ReadOnly = True
        Me.TextBox265.Size = New System.Drawing.Size(75, 31)
        Me.TextBox265.TabIndex = 514
        Me.TextBox265.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel218
        '
        Me.Panel218.Controls.Add(Me.TextBox266)
        Me.Panel218.Location = New System.Drawing.Point(3, 578)
        Me.Panel218.Name = "Panel218"
        Me.Panel218.Size = New System.Drawing.Size(201, 31)
        Me.Panel218.TabIndex = 536
    End Sub
End Class
