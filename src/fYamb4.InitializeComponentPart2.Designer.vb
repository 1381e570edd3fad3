Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'l1DR2para
        '
        Me.l1DR2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DR2para.ForeColor = System.Drawing.Color.Yellow
        Me.l1DR2para.Location = New System.Drawing.Point(335, 284)
        Me.l1DR2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DR2para.Name = "l1DR2para"
        Me.l1DR2para.Size = New System.Drawing.Size(41, 23)
        Me.l1DR2para.TabIndex = 155
        Me.l1DR2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DRMin
        '
        Me.l1DRMin.BackColor = System.Drawing.Color.Transparent
        Me.l1DRMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DRMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DRMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1DRMin.Location = New System.Drawing.Point(335, 234)
        Me.l1DRMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DRMin.Name = "l1DRMin"
        Me.l1DRMin.Size = New System.Drawing.Size(41, 23)
        Me.l1DRMin.TabIndex = 154
        Me.l1DRMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DRMax
        '
        Me.l1DRMax.BackColor = System.Drawing.Color.Transparent
        Me.l1DRMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DRMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DRMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1DRMax.Location = New System.Drawing.Point(335, 209)
        Me.l1DRMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DRMax.Name = "l1DRMax"
        Me.l1DRMax.Size = New System.Drawing.Size(41, 23)
        Me.l1DRMax.TabIndex = 153
        Me.l1DRMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DR6
        '
        Me.l1DR6.BackColor = System.Drawing.Color.Transparent
        Me.l1DR6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DR6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DR6.ForeColor = System.Drawing.Color.Yellow
        Me.l1DR6.Location = New System.Drawing.Point(335, 159)
        Me.l1DR6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DR6.Name = "l1DR6"
        Me.l1DR6.Size = New System.Drawing.Size(41, 23)
        Me.l1DR6.TabIndex = 152
        Me.l1DR6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DR5
        '
        Me.l1DR5.BackColor = System.Drawing.Color.Transparent
        Me.l1DR5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DR5.ForeColor = System.Drawing.Color.Yellow
        Me.l1DR5.Location = New System.Drawing.Point(335, 134)
        Me.l1DR5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DR5.Name = "l1DR5"
        Me.l1DR5.Size = New System.Drawing.Size(41, 23)
        Me.l1DR5.TabIndex = 151
        Me.l1DR5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DR4
        '
        Me.l1DR4.BackColor = System.Drawing.Color.Transparent
        Me.l1DR4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DR4.ForeColor = System.Drawing.Color.Yellow
        Me.l1DR4.Location = New System.Drawing.Point(335, 109)
        Me.l1DR4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DR4.Name = "l1DR4"
        Me.l1DR4.Size = New System.Drawing.Size(41, 23)
        Me.l1DR4.TabIndex = 150
        Me.l1DR4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DR3
        '
        Me.l1DR3.BackColor = System.Drawing.Color.Transparent
        Me.l1DR3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DR3.ForeColor = System.Drawing.Color.Yellow
        Me.l1DR3.Location = New System.Drawing.Point(335, 84)
        Me.l1DR3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DR3.Name = "l1DR3"
        Me.l1DR3.Size = New System.Drawing.Size(41, 23)
        Me.l1DR3.TabIndex = 149
        Me.l1DR3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DR2
        '
        Me.l1DR2.BackColor = System.Drawing.Color.Transparent
        Me.l1DR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DR2.ForeColor = System.Drawing.Color.Yellow
        Me.l1DR2.Location = New System.Drawing.Point(335, 59)
        Me.l1DR2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DR2.Name = "l1DR2"
        Me.l1DR2.Size = New System.Drawing.Size(41, 23)
        Me.l1DR2.TabIndex = 148
        Me.l1DR2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DR1
        '
        Me.l1DR1.BackColor = System.Drawing.Color.Transparent
        Me.l1DR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DR1.ForeColor = System.Drawing.Color.Yellow
        Me.l1DR1.Location = New System.Drawing.Point(335, 34)
        Me.l1DR1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DR1.Name = "l1DR1"
        Me.l1DR1.Size = New System.Drawing.Size(41, 23)
        Me.l1DR1.TabIndex = 147
        Me.l1DR1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Red
        Me.Panel10.Location = New System.Drawing.Point(43, 34)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(39, 2)
        Me.Panel10.TabIndex = 146
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Red
        Me.Panel11.Location = New System.Drawing.Point(127, 234)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(39, 2)
        Me.Panel11.TabIndex = 145
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Red
        Me.Panel12.Location = New System.Drawing.Point(169, 429)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(39, 2)
        Me.Panel12.TabIndex = 144
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Red
        Me.Panel13.Location = New System.Drawing.Point(169, 34)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(39, 2)
        Me.Panel13.TabIndex = 143
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Red
        Me.Panel14.Location = New System.Drawing.Point(210, 429)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(39, 2)
        Me.Panel14.TabIndex = 142
        '
        'l1Z3N
        '
        Me.l1Z3N.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z3N.ForeColor = System.Drawing.Color.White
        Me.l1Z3N.Location = New System.Drawing.Point(293, 434)
        Me.l1Z3N.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z3N.Name = "l1Z3N"
        Me.l1Z3N.Size = New System.Drawing.Size(40, 25)
        Me.l1Z3N.TabIndex = 135
        Me.l1Z3N.Text = "0"
        Me.l1Z3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z3SN
        '
        Me.l1Z3SN.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z3SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z3SN.ForeColor = System.Drawing.Color.White
        Me.l1Z3SN.Location = New System.Drawing.Point(335, 434)
        Me.l1Z3SN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z3SN.Name = "l1Z3SN"
        Me.l1Z3SN.Size = New System.Drawing.Size(40, 25)
        Me.l1Z3SN.TabIndex = 134
        Me.l1Z3SN.Text = "0"
        Me.l1Z3SN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z3R
        '
        Me.l1Z3R.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z3R.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z3R.ForeColor = System.Drawing.Color.White
        Me.l1Z3R.Location = New System.Drawing.Point(251, 434)
        Me.l1Z3R.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z3R.Name = "l1Z3R"
        Me.l1Z3R.Size = New System.Drawing.Size(40, 25)
        Me.l1Z3R.TabIndex = 133
        Me.l1Z3R.Text = "0"
        Me.l1Z3R.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z3G
        '
        Me.l1Z3G.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z3G.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z3G.ForeColor = System.Drawing.Color.White
        Me.l1Z3G.Location = New System.Drawing.Point(209, 434)
        Me.l1Z3G.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z3G.Name = "l1Z3G"
        Me.l1Z3G.Size = New System.Drawing.Size(40, 25)
        Me.l1Z3G.TabIndex = 132
        Me.l1Z3G.Text = "0"
        Me.l1Z3G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z3DG
        '
        Me.l1Z3DG.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z3DG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z3DG.ForeColor = System.Drawing.Color.White
        Me.l1Z3DG.Location = New System.Drawing.Point(168, 434)
        Me.l1Z3DG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z3DG.Name = "l1Z3DG"
        Me.l1Z3DG.Size = New System.Drawing.Size(40, 25)
        Me.l1Z3DG.TabIndex = 131
        Me.l1Z3DG.Text = "0"
        Me.l1Z3DG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z3GD
        '
        Me.l1Z3GD.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z3GD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z3GD.ForeColor = System.Drawing.Color.White
        Me.l1Z3GD.Location = New System.Drawing.Point(126, 434)
        Me.l1Z3GD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z3GD.Name = "l1Z3GD"
        Me.l1Z3GD.Size = New System.Drawing.Size(40, 25)
        Me.l1Z3GD.TabIndex = 130
        Me.l1Z3GD.Text = "0"
        Me.l1Z3GD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z3S
        '
        Me.l1Z3S.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z3S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z3S.ForeColor = System.Drawing.Color.White
        Me.l1Z3S.Location = New System.Drawing.Point(84, 434)
        Me.l1Z3S.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z3S.Name = "l1Z3S"
        Me.l1Z3S.Size = New System.Drawing.Size(40, 25)
        Me.l1Z3S.TabIndex = 129
        Me.l1Z3S.Text = "0"
        Me.l1Z3S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z3D
        '
        Me.l1Z3D.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z3D.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z3D.ForeColor = System.Drawing.Color.White
        Me.l1Z3D.Location = New System.Drawing.Point(42, 434)
        Me.l1Z3D.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z3D.Name = "l1Z3D"
        Me.l1Z3D.Size = New System.Drawing.Size(40, 25)
        Me.l1Z3D.TabIndex = 128
        Me.l1Z3D.Text = "0"
        Me.l1Z3D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z2N
        '
        Me.l1Z2N.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z2N.ForeColor = System.Drawing.Color.White
        Me.l1Z2N.Location = New System.Drawing.Point(293, 259)
        Me.l1Z2N.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z2N.Name = "l1Z2N"
        Me.l1Z2N.Size = New System.Drawing.Size(40, 25)
        Me.l1Z2N.TabIndex = 127
        Me.l1Z2N.Text = "0"
        Me.l1Z2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z2SN
        '
        Me.l1Z2SN.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z2SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z2SN.ForeColor = System.Drawing.Color.White
        Me.l1Z2SN.Location = New System.Drawing.Point(335, 259)
        Me.l1Z2SN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z2SN.Name = "l1Z2SN"
        Me.l1Z2SN.Size = New System.Drawing.Size(40, 25)
        Me.l1Z2SN.TabIndex = 126
        Me.l1Z2SN.Text = "0"
        Me.l1Z2SN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z2R
        '
        Me.l1Z2R.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z2R.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z2R.ForeColor = System.Drawing.Color.White
        Me.l1Z2R.Location = New System.Drawing.Point(251, 259)
        Me.l1Z2R.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z2R.Name = "l1Z2R"
        Me.l1Z2R.Size = New System.Drawing.Size(40, 25)
        Me.l1Z2R.TabIndex = 125
        Me.l1Z2R.Text = "0"
        Me.l1Z2R.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z2g
        '
        Me.l1Z2g.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z2g.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z2g.ForeColor = System.Drawing.Color.White
        Me.l1Z2g.Location = New System.Drawing.Point(209, 259)
        Me.l1Z2g.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z2g.Name = "l1Z2g"
        Me.l1Z2g.Size = New System.Drawing.Size(40, 25)
        Me.l1Z2g.TabIndex = 124
        Me.l1Z2g.Text = "0"
        Me.l1Z2g.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z2DG
        '
        Me.l1Z2DG.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z2DG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z2DG.ForeColor = System.Drawing.Color.White
        Me.l1Z2DG.Location = New System.Drawing.Point(168, 259)
        Me.l1Z2DG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z2DG.Name = "l1Z2DG"
        Me.l1Z2DG.Size = New System.Drawing.Size(40, 25)
        Me.l1Z2DG.TabIndex = 123
        Me.l1Z2DG.Text = "0"
        Me.l1Z2DG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z2GD
        '
        Me.l1Z2GD.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z2GD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z2GD.ForeColor = System.Drawing.Color.White
        Me.l1Z2GD.Location = New System.Drawing.Point(126, 259)
        Me.l1Z2GD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z2GD.Name = "l1Z2GD"
        Me.l1Z2GD.Size = New System.Drawing.Size(40, 25)
        Me.l1Z2GD.TabIndex = 122
        Me.l1Z2GD.Text = "0"
        Me.l1Z2GD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z2S
        '
        Me.l1Z2S.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z2S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z2S.ForeColor = System.Drawing.Color.White
        Me.l1Z2S.Location = New System.Drawing.Point(84, 259)
        Me.l1Z2S.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z2S.Name = "l1Z2S"
        Me.l1Z2S.Size = New System.Drawing.Size(40, 25)
        Me.l1Z2S.TabIndex = 121
        Me.l1Z2S.Text = "0"
        Me.l1Z2S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z2D
        '
        Me.l1Z2D.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z2D.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z2D.ForeColor = System.Drawing.Color.White
        Me.l1Z2D.Location = New System.Drawing.Point(42, 259)
        Me.l1Z2D.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Z2D.Name = "l1Z2D"
        Me.l1Z2D.Size = New System.Drawing.Size(40, 25)
        Me.l1Z2D.TabIndex = 120
        Me.l1Z2D.Text = "0"
        Me.l1Z2D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZN
        '
        Me.l1ZN.BackColor = System.Drawing.Color.MediumBlue
        Me.l1ZN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1ZN.ForeColor = System.Drawing.Color.White
        Me.l1ZN.Location = New System.Drawing.Point(293, 184)
        Me.l1ZN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1ZN.Name = "l1ZN"
        Me.l1ZN.Size = New System.Drawing.Size(40, 25)
        Me.l1ZN.TabIndex = 119
        Me.l1ZN.Text = "0"
        Me.l1ZN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZSN
        '
        Me.l1ZSN.BackColor = System.Drawing.Color.MediumBlue
        Me.l1ZSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1ZSN.ForeColor = System.Drawing.Color.White
        Me.l1ZSN.Location = New System.Drawing.Point(335, 184)
        Me.l1ZSN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1ZSN.Name = "l1ZSN"
        Me.l1ZSN.Size = New System.Drawing.Size(40, 25)
        Me.l1ZSN.TabIndex = 118
        Me.l1ZSN.Text = "0"
        Me.l1ZSN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZR
        '
        Me.l1ZR.BackColor = System.Drawing.Color.MediumBlue
        Me.l1ZR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1ZR.ForeColor = System.Drawing.Color.White
        Me.l1ZR.Location = New System.Drawing.Point(251, 184)
        Me.l1ZR.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1ZR.Name = "l1ZR"
        Me.l1ZR.Size = New System.Drawing.Size(40, 25)
        Me.l1ZR.TabIndex = 117
        Me.l1ZR.Text = "0"
        Me.l1ZR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZG
        '
        Me.l1ZG.BackColor = System.Drawing.Color.MediumBlue
        Me.l1ZG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1ZG.ForeColor = System.Drawing.Color.White
        Me.l1ZG.Location = New System.Drawing.Point(209, 184)
        Me.l1ZG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1ZG.Name = "l1ZG"
        Me.l1ZG.Size = New System.Drawing.Size(40, 25)
        Me.l1ZG.TabIndex = 116
        Me.l1ZG.Text = "0"
        Me.l1ZG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZDG
        '
        Me.l1ZDG.BackColor = System.Drawing.Color.MediumBlue
        Me.l1ZDG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1ZDG.ForeColor = System.Drawing.Color.White
        Me.l1ZDG.Location = New System.Drawing.Point(168, 184)
        Me.l1ZDG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1ZDG.Name = "l1ZDG"
        Me.l1ZDG.Size = New System.Drawing.Size(40, 25)
        Me.l1ZDG.TabIndex = 115
        Me.l1ZDG.Text = "0"
        Me.l1ZDG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZGD
        '
        Me.l1ZGD.BackColor = System.Drawing.Color.MediumBlue
        Me.l1ZGD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1ZGD.ForeColor = System.Drawing.Color.White
        Me.l1ZGD.Location = New System.Drawing.Point(126, 184)
        Me.l1ZGD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1ZGD.Name = "l1ZGD"
        Me.l1ZGD.Size = New System.Drawing.Size(40, 25)
        Me.l1ZGD.TabIndex = 114
        Me.l1ZGD.Text = "0"
        Me.l1ZGD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZS
        '
        Me.l1ZS.BackColor = System.Drawing.Color.MediumBlue
        Me.l1ZS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1ZS.ForeColor = System.Drawing.Color.White
        Me.l1ZS.Location = New System.Drawing.Point(84, 184)
        Me.l1ZS.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1ZS.Name = "l1ZS"
        Me.l1ZS.Size = New System.Drawing.Size(40, 25)
        Me.l1ZS.TabIndex = 113
        Me.l1ZS.Text = "0"
        Me.l1ZS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZD
        '
        Me.l1ZD.BackColor = System.Drawing.Color.MediumBlue
        Me.l1ZD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1ZD.ForeColor = System.Drawing.Color.White
        Me.l1ZD.Location = New System.Drawing.Point(42, 184)
        Me.l1ZD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1ZD.Name = "l1ZD"
        Me.l1ZD.Size = New System.Drawing.Size(40, 25)
        Me.l1ZD.TabIndex = 112
        Me.l1ZD.Text = "0"
        Me.l1ZD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1NYamb
        '
        Me.l1NYamb.BackColor = System.Drawing.Color.Transparent
        Me.l1NYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1NYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1NYamb.ForeColor = System.Drawing.Color.Yellow
        Me.l1NYamb.Location = New System.Drawing.Point(293, 409)
        Me.l1NYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1NYamb.Name = "l1NYamb"
        Me.l1NYamb.Size = New System.Drawing.Size(41, 23)
        Me.l1NYamb.TabIndex = 111
        Me.l1NYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1NKare
        '
        Me.l1NKare.BackColor = System.Drawing.Color.Transparent
        Me.l1NKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1NKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1NKare.ForeColor = System.Drawing.Color.Yellow
        Me.l1NKare.Location = New System.Drawing.Point(293, 384)
        Me.l1NKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1NKare.Name = "l1NKare"
        Me.l1NKare.Size = New System.Drawing.Size(41, 23)
        Me.l1NKare.TabIndex = 110
        Me.l1NKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1NFul
        '
        Me.l1NFul.BackColor = System.Drawing.Color.Transparent
        Me.l1NFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1NFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1NFul.ForeColor = System.Drawing.Color.Yellow
        Me.l1NFul.Location = New System.Drawing.Point(293, 359)
        Me.l1NFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1NFul.Name = "l1NFul"
        Me.l1NFul.Size = New System.Drawing.Size(41, 23)
        Me.l1NFul.TabIndex = 109
        Me.l1NFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1NKenta
        '
        Me.l1NKenta.BackColor = System.Drawing.Color.Transparent
        Me.l1NKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1NKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1NKenta.ForeColor = System.Drawing.Color.Yellow
        Me.l1NKenta.Location = New System.Drawing.Point(293, 334)
        Me.l1NKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1NKenta.Name = "l1NKenta"
        Me.l1NKenta.Size = New System.Drawing.Size(41, 23)
        Me.l1NKenta.TabIndex = 108
        Me.l1NKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1NTriling
        '
        Me.l1NTriling.BackColor = System.Drawing.Color.Transparent
        Me.l1NTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1NTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1NTriling.ForeColor = System.Drawing.Color.Yellow
        Me.l1NTriling.Location = New System.Drawing.Point(293, 309)
        Me.l1NTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1NTriling.Name = "l1NTriling"
        Me.l1NTriling.Size = New System.Drawing.Size(41, 23)
        Me.l1NTriling.TabIndex = 107
        Me.l1NTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N2para
        '
        Me.l1N2para.BackColor = System.Drawing.Color.Transparent
        Me.l1N2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1N2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1N2para.ForeColor = System.Drawing.Color.Yellow
        Me.l1N2para.Location = New System.Drawing.Point(293, 284)
        Me.l1N2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1N2para.Name = "l1N2para"
        Me.l1N2para.Size = New System.Drawing.Size(41, 23)
        Me.l1N2para.TabIndex = 106
        Me.l1N2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1RYamb
        '
        Me.l1RYamb.BackColor = System.Drawing.Color.Transparent
        Me.l1RYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1RYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1RYamb.ForeColor = System.Drawing.Color.Yellow
        Me.l1RYamb.Location = New System.Drawing.Point(251, 409)
        Me.l1RYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1RYamb.Name = "l1RYamb"
        Me.l1RYamb.Size = New System.Drawing.Size(41, 23)
        Me.l1RYamb.TabIndex = 99
        Me.l1RYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1RKare
        '
        Me.l1RKare.BackColor = System.Drawing.Color.Transparent
        Me.l1RKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1RKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1RKare.ForeColor = System.Drawing.Color.Yellow
        Me.l1RKare.Location = New System.Drawing.Point(251, 384)
        Me.l1RKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1RKare.Name = "l1RKare"
        Me.l1RKare.Size = New System.Drawing.Size(41, 23)
        Me.l1RKare.TabIndex = 98
        Me.l1RKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1RFul
        '
        Me.l1RFul.BackColor = System.Drawing.Color.Transparent
        Me.l1RFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1RFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1RFul.ForeColor = System.Drawing.Color.Yellow
        Me.l1RFul.Location = New System.Drawing.Point(251, 359)
        Me.l1RFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1RFul.Name = "l1RFul"
        Me.l1RFul.Size = New System.Drawing.Size(41, 23)
        Me.l1RFul.TabIndex = 97
        Me.l1RFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1RKenta
        '
        Me.l1RKenta.BackColor = System.Drawing.Color.Transparent
        Me.l1RKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1RKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1RKenta.ForeColor = System.Drawing.Color.Yellow
        Me.l1RKenta.Location = New System.Drawing.Point(251, 334)
        Me.l1RKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1RKenta.Name = "l1RKenta"
        Me.l1RKenta.Size = New System.Drawing.Size(41, 23)
        Me.l1RKenta.TabIndex = 96
        Me.l1RKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1RTriling
        '
        Me.l1RTriling.BackColor = System.Drawing.Color.Transparent
        Me.l1RTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1RTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1RTriling.ForeColor = System.Drawing.Color.Yellow
        Me.l1RTriling.Location = New System.Drawing.Point(251, 309)
        Me.l1RTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1RTriling.Name = "l1RTriling"
        Me.l1RTriling.Size = New System.Drawing.Size(41, 23)
        Me.l1RTriling.TabIndex = 95
        Me.l1RTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R2para
        '
        Me.l1R2para.BackColor = System.Drawing.Color.Transparent
        Me.l1R2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1R2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1R2para.ForeColor = System.Drawing.Color.Yellow
        Me.l1R2para.Location = New System.Drawing.Point(251, 284)
        Me.l1R2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1R2para.Name = "l1R2para"
        Me.l1R2para.Size = New System.Drawing.Size(41, 23)
        Me.l1R2para.TabIndex = 94
        Me.l1R2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GYamb
        '
        Me.l1GYamb.BackColor = System.Drawing.Color.Transparent
        Me.l1GYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GYamb.ForeColor = System.Drawing.Color.Yellow
        Me.l1GYamb.Location = New System.Drawing.Point(209, 409)
        Me.l1GYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GYamb.Name = "l1GYamb"
        Me.l1GYamb.Size = New System.Drawing.Size(41, 23)
        Me.l1GYamb.TabIndex = 93
        Me.l1GYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Gkare
        '
        Me.l1Gkare.BackColor = System.Drawing.Color.Transparent
        Me.l1Gkare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1Gkare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Gkare.ForeColor = System.Drawing.Color.Yellow
        Me.l1Gkare.Location = New System.Drawing.Point(209, 384)
        Me.l1Gkare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Gkare.Name = "l1Gkare"
        Me.l1Gkare.Size = New System.Drawing.Size(41, 23)
        Me.l1Gkare.TabIndex = 92
        Me.l1Gkare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GFul
        '
        Me.l1GFul.BackColor = System.Drawing.Color.Transparent
        Me.l1GFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GFul.ForeColor = System.Drawing.Color.Yellow
        Me.l1GFul.Location = New System.Drawing.Point(209, 359)
        Me.l1GFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GFul.Name = "l1GFul"
        Me.l1GFul.Size = New System.Drawing.Size(41, 23)
        Me.l1GFul.TabIndex = 91
        Me.l1GFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GKenta
        '
        Me.l1GKenta.BackColor = System.Drawing.Color.Transparent
        Me.l1GKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GKenta.ForeColor = System.Drawing.Color.Yellow
        Me.l1GKenta.Location = New System.Drawing.Point(209, 334)
        Me.l1GKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GKenta.Name = "l1GKenta"
        Me.l1GKenta.Size = New System.Drawing.Size(41, 23)
        Me.l1GKenta.TabIndex = 90
        Me.l1GKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GTriling
        '
        Me.l1GTriling.BackColor = System.Drawing.Color.Transparent
        Me.l1GTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GTriling.ForeColor = System.Drawing.Color.Yellow
        Me.l1GTriling.Location = New System.Drawing.Point(209, 309)
        Me.l1GTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GTriling.Name = "l1GTriling"
        Me.l1GTriling.Size = New System.Drawing.Size(41, 23)
        Me.l1GTriling.TabIndex = 89
        Me.l1GTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G2para
        '
        Me.l1G2para.BackColor = System.Drawing.Color.Transparent
        Me.l1G2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1G2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1G2para.ForeColor = System.Drawing.Color.Yellow
        Me.l1G2para.Location = New System.Drawing.Point(209, 284)
        Me.l1G2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1G2para.Name = "l1G2para"
        Me.l1G2para.Size = New System.Drawing.Size(41, 23)
        Me.l1G2para.TabIndex = 88
        Me.l1G2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DGYamb
        '
        Me.l1DGYamb.BackColor = System.Drawing.Color.Transparent
        Me.l1DGYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DGYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DGYamb.ForeColor = System.Drawing.Color.Yellow
        Me.l1DGYamb.Location = New System.Drawing.Point(168, 409)
        Me.l1DGYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DGYamb.Name = "l1DGYamb"
        Me.l1DGYamb.Size = New System.Drawing.Size(41, 23)
        Me.l1DGYamb.TabIndex = 87
        Me.l1DGYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DGKare
        '
        Me.l1DGKare.BackColor = System.Drawing.Color.Transparent
        Me.l1DGKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DGKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DGKare.ForeColor = System.Drawing.Color.Yellow
        Me.l1DGKare.Location = New System.Drawing.Point(168, 384)
        Me.l1DGKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DGKare.Name = "l1DGKare"
        Me.l1DGKare.Size = New System.Drawing.Size(41, 23)
        Me.l1DGKare.TabIndex = 86
        Me.l1DGKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DGFul
        '
        Me.l1DGFul.BackColor = System.Drawing.Color.Transparent
        Me.l1DGFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DGFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DGFul.ForeColor = System.Drawing.Color.Yellow
        Me.l1DGFul.Location = New System.Drawing.Point(168, 359)
        Me.l1DGFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DGFul.Name = "l1DGFul"
        Me.l1DGFul.Size = New System.Drawing.Size(41, 23)
        Me.l1DGFul.TabIndex = 85
        Me.l1DGFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DGKenta
        '
        Me.l1DGKenta.BackColor = System.Drawing.Color.Transparent
        Me.l1DGKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DGKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DGKenta.ForeColor = System.Drawing.Color.Yellow
        Me.l1DGKenta.Location = New System.Drawing.Point(168, 334)
        Me.l1DGKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DGKenta.Name = "l1DGKenta"
        Me.l1DGKenta.Size = New System.Drawing.Size(41, 23)
        Me.l1DGKenta.TabIndex = 84
        Me.l1DGKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DGTriling
        '
        Me.l1DGTriling.BackColor = System.Drawing.Color.Transparent
        Me.l1DGTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DGTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DGTriling.ForeColor = System.Drawing.Color.Yellow
        Me.l1DGTriling.Location = New System.Drawing.Point(168, 309)
        Me.l1DGTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DGTriling.Name = "l1DGTriling"
        Me.l1DGTriling.Size = New System.Drawing.Size(41, 23)
        Me.l1DGTriling.TabIndex = 83
        Me.l1DGTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG2para
        '
        Me.l1DG2para.BackColor = System.Drawing.Color.Transparent
        Me.l1DG2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DG2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DG2para.ForeColor = System.Drawing.Color.Yellow
        Me.l1DG2para.Location = New System.Drawing.Point(168, 284)
        Me.l1DG2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DG2para.Name = "l1DG2para"
        Me.l1DG2para.Size = New System.Drawing.Size(41, 23)
        Me.l1DG2para.TabIndex = 82
        Me.l1DG2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GDYamb
        '
        Me.l1GDYamb.BackColor = System.Drawing.Color.Transparent
        Me.l1GDYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GDYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GDYamb.ForeColor = System.Drawing.Color.Yellow
        Me.l1GDYamb.Location = New System.Drawing.Point(126, 409)
        Me.l1GDYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GDYamb.Name = "l1GDYamb"
        Me.l1GDYamb.Size = New System.Drawing.Size(41, 23)
        Me.l1GDYamb.TabIndex = 81
        Me.l1GDYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GDKare
        '
        Me.l1GDKare.BackColor = System.Drawing.Color.Transparent
        Me.l1GDKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GDKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GDKare.ForeColor = System.Drawing.Color.Yellow
        Me.l1GDKare.Location = New System.Drawing.Point(126, 384)
        Me.l1GDKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GDKare.Name = "l1GDKare"
        Me.l1GDKare.Size = New System.Drawing.Size(41, 23)
        Me.l1GDKare.TabIndex = 80
        Me.l1GDKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GDFul
        '
        Me.l1GDFul.BackColor = System.Drawing.Color.Transparent
        Me.l1GDFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GDFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GDFul.ForeColor = System.Drawing.Color.Yellow
        Me.l1GDFul.Location = New System.Drawing.Point(126, 359)
        Me.l1GDFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GDFul.Name = "l1GDFul"
        Me.l1GDFul.Size = New System.Drawing.Size(41, 23)
        Me.l1GDFul.TabIndex = 79
        Me.l1GDFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GDKenta
        '
        Me.l1GDKenta.BackColor = System.Drawing.Color.Transparent
        Me.l1GDKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GDKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GDKenta.ForeColor = System.Drawing.Color.Yellow
        Me.l1GDKenta.Location = New System.Drawing.Point(126, 334)
        Me.l1GDKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GDKenta.Name = "l1GDKenta"
        Me.l1GDKenta.Size = New System.Drawing.Size(41, 23)
        Me.l1GDKenta.TabIndex = 78
        Me.l1GDKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GDTriling
        '
        Me.l1GDTriling.BackColor = System.Drawing.Color.Transparent
        Me.l1GDTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GDTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GDTriling.ForeColor = System.Drawing.Color.Yellow
        Me.l1GDTriling.Location = New System.Drawing.Point(126, 309)
        Me.l1GDTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GDTriling.Name = "l1GDTriling"
        Me.l1GDTriling.Size = New System.Drawing.Size(41, 23)
        Me.l1GDTriling.TabIndex = 77
        Me.l1GDTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD2para
        '
        Me.l1GD2para.BackColor = System.Drawing.Color.Transparent
        Me.l1GD2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GD2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GD2para.ForeColor = System.Drawing.Color.Yellow
        Me.l1GD2para.Location = New System.Drawing.Point(126, 284)
        Me.l1GD2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GD2para.Name = "l1GD2para"
        Me.l1GD2para.Size = New System.Drawing.Size(41, 23)
        Me.l1GD2para.TabIndex = 76
        Me.l1GD2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SYamb
        '
        Me.l1SYamb.BackColor = System.Drawing.Color.Transparent
        Me.l1SYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1SYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1SYamb.ForeColor = System.Drawing.Color.Yellow
        Me.l1SYamb.Location = New System.Drawing.Point(84, 409)
        Me.l1SYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1SYamb.Name = "l1SYamb"
        Me.l1SYamb.Size = New System.Drawing.Size(41, 23)
        Me.l1SYamb.TabIndex = 75
        Me.l1SYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SKare
        '
        Me.l1SKare.BackColor = System.Drawing.Color.Transparent
        Me.l1SKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1SKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1SKare.ForeColor = System.Drawing.Color.Yellow
        Me.l1SKare.Location = New System.Drawing.Point(84, 384)
        Me.l1SKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1SKare.Name = "l1SKare"
        Me.l1SKare.Size = New System.Drawing.Size(41, 23)
        Me.l1SKare.TabIndex = 74
        Me.l1SKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SFul
        '
        Me.l1SFul.BackColor = System.Drawing.Color.Transparent
        Me.l1SFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1SFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1SFul.ForeColor = System.Drawing.Color.Yellow
        Me.l1SFul.Location = New System.Drawing.Point(84, 359)
        Me.l1SFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1SFul.Name = "l1SFul"
        Me.l1SFul.Size = New System.Drawing.Size(41, 23)
        Me.l1SFul.TabIndex = 73
        Me.l1SFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SKenta
        '
        Me.l1SKenta.BackColor = System.Drawing.Color.Transparent
        Me.l1SKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1SKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1SKenta.ForeColor = System.Drawing.Color.Yellow
        Me.l1SKenta.Location = New System.Drawing.Point(84, 334)
        Me.l1SKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1SKenta.Name = "l1SKenta"
        Me.l1SKenta.Size = New System.Drawing.Size(41, 23)
        Me.l1SKenta.TabIndex = 72
        Me.l1SKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1STriling
        '
        Me.l1STriling.BackColor = System.Drawing.Color.Transparent
        Me.l1STriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1STriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1STriling.ForeColor = System.Drawing.Color.Yellow
    End Sub

End Class
