Partial Class fYamb4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Panel1.Controls.Add(Me.lDR3)
        Me.Panel1.Controls.Add(Me.lDR2)
        Me.Panel1.Controls.Add(Me.lDR1)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.lZ3N)
        Me.Panel1.Controls.Add(Me.lZ3SN)
        Me.Panel1.Controls.Add(Me.lZ3R)
        Me.Panel1.Controls.Add(Me.lZ3G)
        Me.Panel1.Controls.Add(Me.lZ3DG)
        Me.Panel1.Controls.Add(Me.lZ3GD)
        Me.Panel1.Controls.Add(Me.lZ3S)
        Me.Panel1.Controls.Add(Me.lZ3D)
        Me.Panel1.Controls.Add(Me.lZ2N)
        Me.Panel1.Controls.Add(Me.lZ2SN)
        Me.Panel1.Controls.Add(Me.lZ2R)
        Me.Panel1.Controls.Add(Me.lZ2G)
        Me.Panel1.Controls.Add(Me.lZ2DG)
        Me.Panel1.Controls.Add(Me.lZ2GD)
        Me.Panel1.Controls.Add(Me.lZ2S)
        Me.Panel1.Controls.Add(Me.lZ2D)
        Me.Panel1.Controls.Add(Me.lZN)
        Me.Panel1.Controls.Add(Me.lZSN)
        Me.Panel1.Controls.Add(Me.lZR)
        Me.Panel1.Controls.Add(Me.lZG)
        Me.Panel1.Controls.Add(Me.lZDG)
        Me.Panel1.Controls.Add(Me.lZGD)
        Me.Panel1.Controls.Add(Me.lZS)
        Me.Panel1.Controls.Add(Me.lZD)
        Me.Panel1.Controls.Add(Me.lNYamb)
        Me.Panel1.Controls.Add(Me.lNKare)
        Me.Panel1.Controls.Add(Me.lNFul)
        Me.Panel1.Controls.Add(Me.lNKenta)
        Me.Panel1.Controls.Add(Me.lNTriling)
        Me.Panel1.Controls.Add(Me.lN2para)
        Me.Panel1.Controls.Add(Me.lRYamb)
        Me.Panel1.Controls.Add(Me.lRKare)
        Me.Panel1.Controls.Add(Me.lRFul)
        Me.Panel1.Controls.Add(Me.lRKenta)
        Me.Panel1.Controls.Add(Me.lRTriling)
        Me.Panel1.Controls.Add(Me.lR2para)
        Me.Panel1.Controls.Add(Me.lGYamb)
        Me.Panel1.Controls.Add(Me.lGKare)
        Me.Panel1.Controls.Add(Me.lGFul)
        Me.Panel1.Controls.Add(Me.lGKenta)
        Me.Panel1.Controls.Add(Me.lGTriling)
        Me.Panel1.Controls.Add(Me.lG2para)
        Me.Panel1.Controls.Add(Me.lDGYamb)
        Me.Panel1.Controls.Add(Me.lDGKare)
        Me.Panel1.Controls.Add(Me.lDGFul)
        Me.Panel1.Controls.Add(Me.lDGKenta)
        Me.Panel1.Controls.Add(Me.lDGTriling)
        Me.Panel1.Controls.Add(Me.lDG2para)
        Me.Panel1.Controls.Add(Me.lGDYamb)
        Me.Panel1.Controls.Add(Me.lGDKare)
        Me.Panel1.Controls.Add(Me.lGDFul)
        Me.Panel1.Controls.Add(Me.lGDKenta)
        Me.Panel1.Controls.Add(Me.lGDTriling)
        Me.Panel1.Controls.Add(Me.lGD2para)
        Me.Panel1.Controls.Add(Me.lSYamb)
        Me.Panel1.Controls.Add(Me.lSKare)
        Me.Panel1.Controls.Add(Me.lSFul)
        Me.Panel1.Controls.Add(Me.lSKenta)
        Me.Panel1.Controls.Add(Me.lSTriling)
        Me.Panel1.Controls.Add(Me.lS2para)
        Me.Panel1.Controls.Add(Me.lDYamb)
        Me.Panel1.Controls.Add(Me.lDKare)
        Me.Panel1.Controls.Add(Me.lDFul)
        Me.Panel1.Controls.Add(Me.lDKenta)
        Me.Panel1.Controls.Add(Me.lDTriling)
        Me.Panel1.Controls.Add(Me.lD2para)
        Me.Panel1.Controls.Add(Me.lNMin)
        Me.Panel1.Controls.Add(Me.lNMax)
        Me.Panel1.Controls.Add(Me.lRMin)
        Me.Panel1.Controls.Add(Me.lRMax)
        Me.Panel1.Controls.Add(Me.lGMin)
        Me.Panel1.Controls.Add(Me.lGMax)
        Me.Panel1.Controls.Add(Me.lDGMin)
        Me.Panel1.Controls.Add(Me.lDGMax)
        Me.Panel1.Controls.Add(Me.lGDMin)
        Me.Panel1.Controls.Add(Me.lGDMax)
        Me.Panel1.Controls.Add(Me.lSMin)
        Me.Panel1.Controls.Add(Me.lSMax)
        Me.Panel1.Controls.Add(Me.lDMin)
        Me.Panel1.Controls.Add(Me.lDMax)
        Me.Panel1.Controls.Add(Me.lN6)
        Me.Panel1.Controls.Add(Me.lN5)
        Me.Panel1.Controls.Add(Me.lN4)
        Me.Panel1.Controls.Add(Me.lN3)
        Me.Panel1.Controls.Add(Me.lN2)
        Me.Panel1.Controls.Add(Me.lN1)
        Me.Panel1.Controls.Add(Me.lR6)
        Me.Panel1.Controls.Add(Me.lR5)
        Me.Panel1.Controls.Add(Me.lR4)
        Me.Panel1.Controls.Add(Me.lR3)
        Me.Panel1.Controls.Add(Me.lR2)
        Me.Panel1.Controls.Add(Me.lR1)
        Me.Panel1.Controls.Add(Me.lG6)
        Me.Panel1.Controls.Add(Me.lG5)
        Me.Panel1.Controls.Add(Me.lG4)
        Me.Panel1.Controls.Add(Me.lG3)
        Me.Panel1.Controls.Add(Me.lG2)
        Me.Panel1.Controls.Add(Me.lG1)
        Me.Panel1.Controls.Add(Me.lDG6)
        Me.Panel1.Controls.Add(Me.lDG5)
        Me.Panel1.Controls.Add(Me.lDG4)
        Me.Panel1.Controls.Add(Me.lDG3)
        Me.Panel1.Controls.Add(Me.lDG2)
        Me.Panel1.Controls.Add(Me.lDG1)
        Me.Panel1.Controls.Add(Me.lGD6)
        Me.Panel1.Controls.Add(Me.lGD5)
        Me.Panel1.Controls.Add(Me.lGD4)
        Me.Panel1.Controls.Add(Me.lGD3)
        Me.Panel1.Controls.Add(Me.lGD2)
        Me.Panel1.Controls.Add(Me.lGD1)
        Me.Panel1.Controls.Add(Me.lS6)
        Me.Panel1.Controls.Add(Me.lS5)
        Me.Panel1.Controls.Add(Me.lS4)
        Me.Panel1.Controls.Add(Me.lS3)
        Me.Panel1.Controls.Add(Me.lS2)
        Me.Panel1.Controls.Add(Me.lS1)
        Me.Panel1.Controls.Add(Me.lD6)
        Me.Panel1.Controls.Add(Me.lD5)
        Me.Panel1.Controls.Add(Me.lD4)
        Me.Panel1.Controls.Add(Me.lD3)
        Me.Panel1.Controls.Add(Me.lD2)
        Me.Panel1.Controls.Add(Me.lD1)
        Me.Panel1.Location = New System.Drawing.Point(0, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(375, 459)
        Me.Panel1.TabIndex = 183
        '
        'lDRYamb
        '
        Me.lDRYamb.BackColor = System.Drawing.Color.Transparent
        Me.lDRYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDRYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDRYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lDRYamb.Location = New System.Drawing.Point(334, 409)
        Me.lDRYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDRYamb.Name = "lDRYamb"
        Me.lDRYamb.Size = New System.Drawing.Size(41, 23)
        Me.lDRYamb.TabIndex = 160
        Me.lDRYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDRKare
        '
        Me.lDRKare.BackColor = System.Drawing.Color.Transparent
        Me.lDRKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDRKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDRKare.ForeColor = System.Drawing.Color.Yellow
        Me.lDRKare.Location = New System.Drawing.Point(334, 384)
        Me.lDRKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDRKare.Name = "lDRKare"
        Me.lDRKare.Size = New System.Drawing.Size(41, 23)
        Me.lDRKare.TabIndex = 159
        Me.lDRKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDRFul
        '
        Me.lDRFul.BackColor = System.Drawing.Color.Transparent
        Me.lDRFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDRFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDRFul.ForeColor = System.Drawing.Color.Yellow
        Me.lDRFul.Location = New System.Drawing.Point(334, 359)
        Me.lDRFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDRFul.Name = "lDRFul"
        Me.lDRFul.Size = New System.Drawing.Size(41, 23)
        Me.lDRFul.TabIndex = 158
        Me.lDRFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDRKenta
        '
        Me.lDRKenta.BackColor = System.Drawing.Color.Transparent
        Me.lDRKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDRKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDRKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lDRKenta.Location = New System.Drawing.Point(334, 334)
        Me.lDRKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDRKenta.Name = "lDRKenta"
        Me.lDRKenta.Size = New System.Drawing.Size(41, 23)
        Me.lDRKenta.TabIndex = 157
        Me.lDRKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDRTriling
        '
        Me.lDRTriling.BackColor = System.Drawing.Color.Transparent
        Me.lDRTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDRTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDRTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lDRTriling.Location = New System.Drawing.Point(334, 309)
        Me.lDRTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDRTriling.Name = "lDRTriling"
        Me.lDRTriling.Size = New System.Drawing.Size(41, 23)
        Me.lDRTriling.TabIndex = 156
        Me.lDRTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDR2para
        '
        Me.lDR2para.BackColor = System.Drawing.Color.Transparent
        Me.lDR2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDR2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDR2para.ForeColor = System.Drawing.Color.Yellow
        Me.lDR2para.Location = New System.Drawing.Point(334, 284)
        Me.lDR2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDR2para.Name = "lDR2para"
        Me.lDR2para.Size = New System.Drawing.Size(41, 23)
        Me.lDR2para.TabIndex = 155
        Me.lDR2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDRMin
        '
        Me.lDRMin.BackColor = System.Drawing.Color.Transparent
        Me.lDRMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDRMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDRMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lDRMin.Location = New System.Drawing.Point(334, 234)
        Me.lDRMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDRMin.Name = "lDRMin"
        Me.lDRMin.Size = New System.Drawing.Size(41, 23)
        Me.lDRMin.TabIndex = 154
        Me.lDRMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDRMax
        '
        Me.lDRMax.BackColor = System.Drawing.Color.Transparent
        Me.lDRMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDRMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDRMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lDRMax.Location = New System.Drawing.Point(334, 209)
        Me.lDRMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDRMax.Name = "lDRMax"
        Me.lDRMax.Size = New System.Drawing.Size(41, 23)
        Me.lDRMax.TabIndex = 153
        Me.lDRMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDR6
        '
        Me.lDR6.BackColor = System.Drawing.Color.Transparent
        Me.lDR6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDR6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDR6.ForeColor = System.Drawing.Color.Yellow
        Me.lDR6.Location = New System.Drawing.Point(334, 159)
        Me.lDR6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDR6.Name = "lDR6"
        Me.lDR6.Size = New System.Drawing.Size(41, 23)
        Me.lDR6.TabIndex = 152
        Me.lDR6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDR5
        '
        Me.lDR5.BackColor = System.Drawing.Color.Transparent
        Me.lDR5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDR5.ForeColor = System.Drawing.Color.Yellow
        Me.lDR5.Location = New System.Drawing.Point(334, 134)
        Me.lDR5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDR5.Name = "lDR5"
        Me.lDR5.Size = New System.Drawing.Size(41, 23)
        Me.lDR5.TabIndex = 151
        Me.lDR5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDR4
        '
        Me.lDR4.BackColor = System.Drawing.Color.Transparent
        Me.lDR4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDR4.ForeColor = System.Drawing.Color.Yellow
        Me.lDR4.Location = New System.Drawing.Point(334, 109)
        Me.lDR4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDR4.Name = "lDR4"
        Me.lDR4.Size = New System.Drawing.Size(41, 23)
        Me.lDR4.TabIndex = 150
        Me.lDR4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDR3
        '
        Me.lDR3.BackColor = System.Drawing.Color.Transparent
        Me.lDR3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDR3.ForeColor = System.Drawing.Color.Yellow
        Me.lDR3.Location = New System.Drawing.Point(334, 84)
        Me.lDR3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDR3.Name = "lDR3"
        Me.lDR3.Size = New System.Drawing.Size(41, 23)
        Me.lDR3.TabIndex = 149
        Me.lDR3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDR2
        '
        Me.lDR2.BackColor = System.Drawing.Color.Transparent
        Me.lDR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDR2.ForeColor = System.Drawing.Color.Yellow
        Me.lDR2.Location = New System.Drawing.Point(334, 59)
        Me.lDR2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDR2.Name = "lDR2"
        Me.lDR2.Size = New System.Drawing.Size(41, 23)
        Me.lDR2.TabIndex = 148
        Me.lDR2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDR1
        '
        Me.lDR1.BackColor = System.Drawing.Color.Transparent
        Me.lDR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDR1.ForeColor = System.Drawing.Color.Yellow
        Me.lDR1.Location = New System.Drawing.Point(334, 34)
        Me.lDR1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDR1.Name = "lDR1"
        Me.lDR1.Size = New System.Drawing.Size(41, 23)
        Me.lDR1.TabIndex = 147
        Me.lDR1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Red
        Me.Panel6.Location = New System.Drawing.Point(43, 34)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(39, 2)
        Me.Panel6.TabIndex = 146
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Red
        Me.Panel5.Location = New System.Drawing.Point(127, 234)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(39, 2)
        Me.Panel5.TabIndex = 145
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Red
        Me.Panel7.Location = New System.Drawing.Point(169, 429)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(39, 2)
        Me.Panel7.TabIndex = 144
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Red
        Me.Panel8.Location = New System.Drawing.Point(169, 34)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(39, 2)
        Me.Panel8.TabIndex = 143
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Red
        Me.Panel9.Location = New System.Drawing.Point(210, 429)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(39, 2)
        Me.Panel9.TabIndex = 142
        '
        'lZ3N
        '
        Me.lZ3N.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3N.ForeColor = System.Drawing.Color.White
        Me.lZ3N.Location = New System.Drawing.Point(293, 434)
        Me.lZ3N.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3N.Name = "lZ3N"
        Me.lZ3N.Size = New System.Drawing.Size(40, 25)
        Me.lZ3N.TabIndex = 135
        Me.lZ3N.Text = "0"
        Me.lZ3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3SN
        '
        Me.lZ3SN.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3SN.ForeColor = System.Drawing.Color.White
        Me.lZ3SN.Location = New System.Drawing.Point(335, 434)
        Me.lZ3SN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3SN.Name = "lZ3SN"
        Me.lZ3SN.Size = New System.Drawing.Size(40, 25)
        Me.lZ3SN.TabIndex = 134
        Me.lZ3SN.Text = "0"
        Me.lZ3SN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3R
        '
        Me.lZ3R.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3R.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3R.ForeColor = System.Drawing.Color.White
        Me.lZ3R.Location = New System.Drawing.Point(251, 434)
        Me.lZ3R.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3R.Name = "lZ3R"
        Me.lZ3R.Size = New System.Drawing.Size(40, 25)
        Me.lZ3R.TabIndex = 133
        Me.lZ3R.Text = "0"
        Me.lZ3R.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3G
        '
        Me.lZ3G.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3G.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3G.ForeColor = System.Drawing.Color.White
        Me.lZ3G.Location = New System.Drawing.Point(209, 434)
        Me.lZ3G.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3G.Name = "lZ3G"
        Me.lZ3G.Size = New System.Drawing.Size(40, 25)
        Me.lZ3G.TabIndex = 132
        Me.lZ3G.Text = "0"
        Me.lZ3G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3DG
        '
        Me.lZ3DG.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3DG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3DG.ForeColor = System.Drawing.Color.White
        Me.lZ3DG.Location = New System.Drawing.Point(168, 434)
        Me.lZ3DG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3DG.Name = "lZ3DG"
        Me.lZ3DG.Size = New System.Drawing.Size(40, 25)
        Me.lZ3DG.TabIndex = 131
        Me.lZ3DG.Text = "0"
        Me.lZ3DG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3GD
        '
        Me.lZ3GD.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3GD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3GD.ForeColor = System.Drawing.Color.White
        Me.lZ3GD.Location = New System.Drawing.Point(126, 434)
        Me.lZ3GD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3GD.Name = "lZ3GD"
        Me.lZ3GD.Size = New System.Drawing.Size(40, 25)
        Me.lZ3GD.TabIndex = 130
        Me.lZ3GD.Text = "0"
        Me.lZ3GD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3S
        '
        Me.lZ3S.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3S.ForeColor = System.Drawing.Color.White
        Me.lZ3S.Location = New System.Drawing.Point(84, 434)
        Me.lZ3S.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3S.Name = "lZ3S"
        Me.lZ3S.Size = New System.Drawing.Size(40, 25)
        Me.lZ3S.TabIndex = 129
        Me.lZ3S.Text = "0"
        Me.lZ3S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3D
        '
        Me.lZ3D.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3D.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3D.ForeColor = System.Drawing.Color.White
        Me.lZ3D.Location = New System.Drawing.Point(42, 434)
        Me.lZ3D.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3D.Name = "lZ3D"
        Me.lZ3D.Size = New System.Drawing.Size(40, 25)
        Me.lZ3D.TabIndex = 128
        Me.lZ3D.Text = "0"
        Me.lZ3D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2N
        '
        Me.lZ2N.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2N.ForeColor = System.Drawing.Color.White
        Me.lZ2N.Location = New System.Drawing.Point(293, 259)
        Me.lZ2N.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2N.Name = "lZ2N"
        Me.lZ2N.Size = New System.Drawing.Size(40, 25)
        Me.lZ2N.TabIndex = 127
        Me.lZ2N.Text = "0"
        Me.lZ2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2SN
        '
        Me.lZ2SN.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2SN.ForeColor = System.Drawing.Color.White
        Me.lZ2SN.Location = New System.Drawing.Point(335, 259)
        Me.lZ2SN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2SN.Name = "lZ2SN"
        Me.lZ2SN.Size = New System.Drawing.Size(40, 25)
        Me.lZ2SN.TabIndex = 126
        Me.lZ2SN.Text = "0"
        Me.lZ2SN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2R
        '
        Me.lZ2R.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2R.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2R.ForeColor = System.Drawing.Color.White
        Me.lZ2R.Location = New System.Drawing.Point(251, 259)
        Me.lZ2R.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2R.Name = "lZ2R"
        Me.lZ2R.Size = New System.Drawing.Size(40, 25)
        Me.lZ2R.TabIndex = 125
        Me.lZ2R.Text = "0"
        Me.lZ2R.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2G
        '
        Me.lZ2G.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2G.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2G.ForeColor = System.Drawing.Color.White
        Me.lZ2G.Location = New System.Drawing.Point(209, 259)
        Me.lZ2G.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2G.Name = "lZ2G"
        Me.lZ2G.Size = New System.Drawing.Size(40, 25)
        Me.lZ2G.TabIndex = 124
        Me.lZ2G.Text = "0"
        Me.lZ2G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2DG
        '
        Me.lZ2DG.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2DG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2DG.ForeColor = System.Drawing.Color.White
        Me.lZ2DG.Location = New System.Drawing.Point(168, 259)
        Me.lZ2DG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2DG.Name = "lZ2DG"
        Me.lZ2DG.Size = New System.Drawing.Size(40, 25)
        Me.lZ2DG.TabIndex = 123
        Me.lZ2DG.Text = "0"
        Me.lZ2DG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2GD
        '
        Me.lZ2GD.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2GD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2GD.ForeColor = System.Drawing.Color.White
        Me.lZ2GD.Location = New System.Drawing.Point(126, 259)
        Me.lZ2GD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2GD.Name = "lZ2GD"
        Me.lZ2GD.Size = New System.Drawing.Size(40, 25)
        Me.lZ2GD.TabIndex = 122
        Me.lZ2GD.Text = "0"
        Me.lZ2GD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2S
        '
        Me.lZ2S.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2S.ForeColor = System.Drawing.Color.White
        Me.lZ2S.Location = New System.Drawing.Point(84, 259)
        Me.lZ2S.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2S.Name = "lZ2S"
        Me.lZ2S.Size = New System.Drawing.Size(40, 25)
        Me.lZ2S.TabIndex = 121
        Me.lZ2S.Text = "0"
        Me.lZ2S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2D
        '
        Me.lZ2D.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2D.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2D.ForeColor = System.Drawing.Color.White
        Me.lZ2D.Location = New System.Drawing.Point(42, 259)
        Me.lZ2D.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2D.Name = "lZ2D"
        Me.lZ2D.Size = New System.Drawing.Size(40, 25)
        Me.lZ2D.TabIndex = 120
        Me.lZ2D.Text = "0"
        Me.lZ2D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZN
        '
        Me.lZN.BackColor = System.Drawing.Color.MediumBlue
        Me.lZN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZN.ForeColor = System.Drawing.Color.White
        Me.lZN.Location = New System.Drawing.Point(293, 184)
        Me.lZN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZN.Name = "lZN"
        Me.lZN.Size = New System.Drawing.Size(40, 25)
        Me.lZN.TabIndex = 119
        Me.lZN.Text = "0"
        Me.lZN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZSN
        '
        Me.lZSN.BackColor = System.Drawing.Color.MediumBlue
        Me.lZSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZSN.ForeColor = System.Drawing.Color.White
        Me.lZSN.Location = New System.Drawing.Point(335, 184)
        Me.lZSN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZSN.Name = "lZSN"
        Me.lZSN.Size = New System.Drawing.Size(40, 25)
        Me.lZSN.TabIndex = 118
        Me.lZSN.Text = "0"
        Me.lZSN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZR
        '
        Me.lZR.BackColor = System.Drawing.Color.MediumBlue
        Me.lZR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZR.ForeColor = System.Drawing.Color.White
        Me.lZR.Location = New System.Drawing.Point(251, 184)
        Me.lZR.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZR.Name = "lZR"
        Me.lZR.Size = New System.Drawing.Size(40, 25)
        Me.lZR.TabIndex = 117
        Me.lZR.Text = "0"
        Me.lZR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZG
        '
        Me.lZG.BackColor = System.Drawing.Color.MediumBlue
        Me.lZG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZG.ForeColor = System.Drawing.Color.White
        Me.lZG.Location = New System.Drawing.Point(209, 184)
        Me.lZG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZG.Name = "lZG"
        Me.lZG.Size = New System.Drawing.Size(40, 25)
        Me.lZG.TabIndex = 116
        Me.lZG.Text = "0"
        Me.lZG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZDG
        '
        Me.lZDG.BackColor = System.Drawing.Color.MediumBlue
        Me.lZDG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZDG.ForeColor = System.Drawing.Color.White
        Me.lZDG.Location = New System.Drawing.Point(168, 184)
        Me.lZDG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZDG.Name = "lZDG"
        Me.lZDG.Size = New System.Drawing.Size(40, 25)
        Me.lZDG.TabIndex = 115
        Me.lZDG.Text = "0"
        Me.lZDG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZGD
        '
        Me.lZGD.BackColor = System.Drawing.Color.MediumBlue
        Me.lZGD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZGD.ForeColor = System.Drawing.Color.White
        Me.lZGD.Location = New System.Drawing.Point(126, 184)
        Me.lZGD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZGD.Name = "lZGD"
        Me.lZGD.Size = New System.Drawing.Size(40, 25)
        Me.lZGD.TabIndex = 114
        Me.lZGD.Text = "0"
        Me.lZGD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZS
        '
        Me.lZS.BackColor = System.Drawing.Color.MediumBlue
        Me.lZS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZS.ForeColor = System.Drawing.Color.White
        Me.lZS.Location = New System.Drawing.Point(84, 184)
        Me.lZS.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZS.Name = "lZS"
        Me.lZS.Size = New System.Drawing.Size(40, 25)
        Me.lZS.TabIndex = 113
        Me.lZS.Text = "0"
        Me.lZS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZD
        '
        Me.lZD.BackColor = System.Drawing.Color.MediumBlue
        Me.lZD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZD.ForeColor = System.Drawing.Color.White
        Me.lZD.Location = New System.Drawing.Point(42, 184)
        Me.lZD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZD.Name = "lZD"
        Me.lZD.Size = New System.Drawing.Size(40, 25)
        Me.lZD.TabIndex = 112
        Me.lZD.Text = "0"
        Me.lZD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNYamb
        '
        Me.lNYamb.BackColor = System.Drawing.Color.Transparent
        Me.lNYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lNYamb.Location = New System.Drawing.Point(293, 409)
        Me.lNYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNYamb.Name = "lNYamb"
        Me.lNYamb.Size = New System.Drawing.Size(41, 23)
        Me.lNYamb.TabIndex = 111
        Me.lNYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNKare
        '
        Me.lNKare.BackColor = System.Drawing.Color.Transparent
        Me.lNKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNKare.ForeColor = System.Drawing.Color.Yellow
        Me.lNKare.Location = New System.Drawing.Point(293, 384)
        Me.lNKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNKare.Name = "lNKare"
        Me.lNKare.Size = New System.Drawing.Size(41, 23)
        Me.lNKare.TabIndex = 110
        Me.lNKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNFul
        '
        Me.lNFul.BackColor = System.Drawing.Color.Transparent
        Me.lNFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNFul.ForeColor = System.Drawing.Color.Yellow
        Me.lNFul.Location = New System.Drawing.Point(293, 359)
        Me.lNFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNFul.Name = "lNFul"
        Me.lNFul.Size = New System.Drawing.Size(41, 23)
        Me.lNFul.TabIndex = 109
        Me.lNFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNKenta
        '
        Me.lNKenta.BackColor = System.Drawing.Color.Transparent
        Me.lNKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lNKenta.Location = New System.Drawing.Point(293, 334)
        Me.lNKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNKenta.Name = "lNKenta"
        Me.lNKenta.Size = New System.Drawing.Size(41, 23)
        Me.lNKenta.TabIndex = 108
        Me.lNKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNTriling
        '
        Me.lNTriling.BackColor = System.Drawing.Color.Transparent
        Me.lNTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lNTriling.Location = New System.Drawing.Point(293, 309)
        Me.lNTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNTriling.Name = "lNTriling"
        Me.lNTriling.Size = New System.Drawing.Size(41, 23)
        Me.lNTriling.TabIndex = 107
        Me.lNTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lN2para
        '
        Me.lN2para.BackColor = System.Drawing.Color.Transparent
        Me.lN2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lN2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lN2para.ForeColor = System.Drawing.Color.Yellow
        Me.lN2para.Location = New System.Drawing.Point(293, 284)
        Me.lN2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN2para.Name = "lN2para"
        Me.lN2para.Size = New System.Drawing.Size(41, 23)
        Me.lN2para.TabIndex = 106
        Me.lN2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRYamb
        '
        Me.lRYamb.BackColor = System.Drawing.Color.Transparent
        Me.lRYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lRYamb.Location = New System.Drawing.Point(251, 409)
        Me.lRYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRYamb.Name = "lRYamb"
        Me.lRYamb.Size = New System.Drawing.Size(41, 23)
        Me.lRYamb.TabIndex = 99
        Me.lRYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRKare
        '
        Me.lRKare.BackColor = System.Drawing.Color.Transparent
        Me.lRKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRKare.ForeColor = System.Drawing.Color.Yellow
        Me.lRKare.Location = New System.Drawing.Point(251, 384)
        Me.lRKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRKare.Name = "lRKare"
        Me.lRKare.Size = New System.Drawing.Size(41, 23)
        Me.lRKare.TabIndex = 98
        Me.lRKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRFul
        '
        Me.lRFul.BackColor = System.Drawing.Color.Transparent
        Me.lRFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRFul.ForeColor = System.Drawing.Color.Yellow
        Me.lRFul.Location = New System.Drawing.Point(251, 359)
        Me.lRFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRFul.Name = "lRFul"
        Me.lRFul.Size = New System.Drawing.Size(41, 23)
        Me.lRFul.TabIndex = 97
        Me.lRFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRKenta
        '
        Me.lRKenta.BackColor = System.Drawing.Color.Transparent
        Me.lRKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lRKenta.Location = New System.Drawing.Point(251, 334)
        Me.lRKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRKenta.Name = "lRKenta"
        Me.lRKenta.Size = New System.Drawing.Size(41, 23)
        Me.lRKenta.TabIndex = 96
        Me.lRKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRTriling
        '
        Me.lRTriling.BackColor = System.Drawing.Color.Transparent
        Me.lRTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lRTriling.Location = New System.Drawing.Point(251, 309)
        Me.lRTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRTriling.Name = "lRTriling"
        Me.lRTriling.Size = New System.Drawing.Size(41, 23)
        Me.lRTriling.TabIndex = 95
        Me.lRTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lR2para
        '
        Me.lR2para.BackColor = System.Drawing.Color.Transparent
        Me.lR2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lR2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lR2para.ForeColor = System.Drawing.Color.Yellow
        Me.lR2para.Location = New System.Drawing.Point(251, 284)
        Me.lR2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lR2para.Name = "lR2para"
        Me.lR2para.Size = New System.Drawing.Size(41, 23)
        Me.lR2para.TabIndex = 94
        Me.lR2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGYamb
        '
        Me.lGYamb.BackColor = System.Drawing.Color.Transparent
        Me.lGYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lGYamb.Location = New System.Drawing.Point(209, 409)
        Me.lGYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGYamb.Name = "lGYamb"
        Me.lGYamb.Size = New System.Drawing.Size(41, 23)
        Me.lGYamb.TabIndex = 93
        Me.lGYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGKare
        '
        Me.lGKare.BackColor = System.Drawing.Color.Transparent
        Me.lGKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGKare.ForeColor = System.Drawing.Color.Yellow
        Me.lGKare.Location = New System.Drawing.Point(209, 384)
        Me.lGKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGKare.Name = "lGKare"
        Me.lGKare.Size = New System.Drawing.Size(41, 23)
        Me.lGKare.TabIndex = 92
        Me.lGKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGFul
        '
        Me.lGFul.BackColor = System.Drawing.Color.Transparent
        Me.lGFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGFul.ForeColor = System.Drawing.Color.Yellow
        Me.lGFul.Location = New System.Drawing.Point(209, 359)
        Me.lGFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGFul.Name = "lGFul"
        Me.lGFul.Size = New System.Drawing.Size(41, 23)
        Me.lGFul.TabIndex = 91
        Me.lGFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGKenta
        '
        Me.lGKenta.BackColor = System.Drawing.Color.Transparent
        Me.lGKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lGKenta.Location = New System.Drawing.Point(209, 334)
        Me.lGKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGKenta.Name = "lGKenta"
        Me.lGKenta.Size = New System.Drawing.Size(41, 23)
        Me.lGKenta.TabIndex = 90
        Me.lGKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGTriling
        '
        Me.lGTriling.BackColor = System.Drawing.Color.Transparent
        Me.lGTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lGTriling.Location = New System.Drawing.Point(209, 309)
        Me.lGTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGTriling.Name = "lGTriling"
        Me.lGTriling.Size = New System.Drawing.Size(41, 23)
        Me.lGTriling.TabIndex = 89
        Me.lGTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lG2para
        '
        Me.lG2para.BackColor = System.Drawing.Color.Transparent
        Me.lG2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lG2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lG2para.ForeColor = System.Drawing.Color.Yellow
        Me.lG2para.Location = New System.Drawing.Point(209, 284)
        Me.lG2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lG2para.Name = "lG2para"
        Me.lG2para.Size = New System.Drawing.Size(41, 23)
        Me.lG2para.TabIndex = 88
        Me.lG2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDGYamb
        '
        Me.lDGYamb.BackColor = System.Drawing.Color.Transparent
        Me.lDGYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDGYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDGYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lDGYamb.Location = New System.Drawing.Point(168, 409)
        Me.lDGYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDGYamb.Name = "lDGYamb"
        Me.lDGYamb.Size = New System.Drawing.Size(41, 23)
        Me.lDGYamb.TabIndex = 87
        Me.lDGYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDGKare
        '
        Me.lDGKare.BackColor = System.Drawing.Color.Transparent
        Me.lDGKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDGKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDGKare.ForeColor = System.Drawing.Color.Yellow
        Me.lDGKare.Location = New System.Drawing.Point(168, 384)
        Me.lDGKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDGKare.Name = "lDGKare"
    End Sub

End Class
