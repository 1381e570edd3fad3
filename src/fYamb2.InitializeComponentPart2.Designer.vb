Partial Class fYamb2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'lZG
        '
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
        Me.lNYamb.Location = New System.Drawing.Point(334, 409)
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
        Me.lNKare.Location = New System.Drawing.Point(334, 384)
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
        Me.lNFul.Location = New System.Drawing.Point(334, 359)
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
        Me.lNKenta.Location = New System.Drawing.Point(334, 334)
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
        Me.lNTriling.Location = New System.Drawing.Point(334, 309)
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
        Me.lN2para.Location = New System.Drawing.Point(334, 284)
        Me.lN2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN2para.Name = "lN2para"
        Me.lN2para.Size = New System.Drawing.Size(41, 23)
        Me.lN2para.TabIndex = 106
        Me.lN2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNYamb
        '
        Me.lSNYamb.BackColor = System.Drawing.Color.Transparent
        Me.lSNYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lSNYamb.Location = New System.Drawing.Point(293, 409)
        Me.lSNYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNYamb.Name = "lSNYamb"
        Me.lSNYamb.Size = New System.Drawing.Size(41, 23)
        Me.lSNYamb.TabIndex = 105
        Me.lSNYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNKare
        '
        Me.lSNKare.BackColor = System.Drawing.Color.Transparent
        Me.lSNKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNKare.ForeColor = System.Drawing.Color.Yellow
        Me.lSNKare.Location = New System.Drawing.Point(293, 384)
        Me.lSNKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNKare.Name = "lSNKare"
        Me.lSNKare.Size = New System.Drawing.Size(41, 23)
        Me.lSNKare.TabIndex = 104
        Me.lSNKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNFul
        '
        Me.lSNFul.BackColor = System.Drawing.Color.Transparent
        Me.lSNFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNFul.ForeColor = System.Drawing.Color.Yellow
        Me.lSNFul.Location = New System.Drawing.Point(293, 359)
        Me.lSNFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNFul.Name = "lSNFul"
        Me.lSNFul.Size = New System.Drawing.Size(41, 23)
        Me.lSNFul.TabIndex = 103
        Me.lSNFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNKenta
        '
        Me.lSNKenta.BackColor = System.Drawing.Color.Transparent
        Me.lSNKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lSNKenta.Location = New System.Drawing.Point(293, 334)
        Me.lSNKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNKenta.Name = "lSNKenta"
        Me.lSNKenta.Size = New System.Drawing.Size(41, 23)
        Me.lSNKenta.TabIndex = 102
        Me.lSNKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNTriling
        '
        Me.lSNTriling.BackColor = System.Drawing.Color.Transparent
        Me.lSNTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lSNTriling.Location = New System.Drawing.Point(293, 309)
        Me.lSNTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNTriling.Name = "lSNTriling"
        Me.lSNTriling.Size = New System.Drawing.Size(41, 23)
        Me.lSNTriling.TabIndex = 101
        Me.lSNTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSN2para
        '
        Me.lSN2para.BackColor = System.Drawing.Color.Transparent
        Me.lSN2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSN2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSN2para.ForeColor = System.Drawing.Color.Yellow
        Me.lSN2para.Location = New System.Drawing.Point(293, 284)
        Me.lSN2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSN2para.Name = "lSN2para"
        Me.lSN2para.Size = New System.Drawing.Size(41, 23)
        Me.lSN2para.TabIndex = 100
        Me.lSN2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.lDGKare.Size = New System.Drawing.Size(41, 23)
        Me.lDGKare.TabIndex = 86
        Me.lDGKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDGFul
        '
        Me.lDGFul.BackColor = System.Drawing.Color.Transparent
        Me.lDGFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDGFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDGFul.ForeColor = System.Drawing.Color.Yellow
        Me.lDGFul.Location = New System.Drawing.Point(168, 359)
        Me.lDGFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDGFul.Name = "lDGFul"
        Me.lDGFul.Size = New System.Drawing.Size(41, 23)
        Me.lDGFul.TabIndex = 85
        Me.lDGFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDGKenta
        '
        Me.lDGKenta.BackColor = System.Drawing.Color.Transparent
        Me.lDGKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDGKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDGKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lDGKenta.Location = New System.Drawing.Point(168, 334)
        Me.lDGKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDGKenta.Name = "lDGKenta"
        Me.lDGKenta.Size = New System.Drawing.Size(41, 23)
        Me.lDGKenta.TabIndex = 84
        Me.lDGKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDGTriling
        '
        Me.lDGTriling.BackColor = System.Drawing.Color.Transparent
        Me.lDGTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDGTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDGTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lDGTriling.Location = New System.Drawing.Point(168, 309)
        Me.lDGTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDGTriling.Name = "lDGTriling"
        Me.lDGTriling.Size = New System.Drawing.Size(41, 23)
        Me.lDGTriling.TabIndex = 83
        Me.lDGTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDG2para
        '
        Me.lDG2para.BackColor = System.Drawing.Color.Transparent
        Me.lDG2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDG2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDG2para.ForeColor = System.Drawing.Color.Yellow
        Me.lDG2para.Location = New System.Drawing.Point(168, 284)
        Me.lDG2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDG2para.Name = "lDG2para"
        Me.lDG2para.Size = New System.Drawing.Size(41, 23)
        Me.lDG2para.TabIndex = 82
        Me.lDG2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGDYamb
        '
        Me.lGDYamb.BackColor = System.Drawing.Color.Transparent
        Me.lGDYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGDYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGDYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lGDYamb.Location = New System.Drawing.Point(126, 409)
        Me.lGDYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGDYamb.Name = "lGDYamb"
        Me.lGDYamb.Size = New System.Drawing.Size(41, 23)
        Me.lGDYamb.TabIndex = 81
        Me.lGDYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGDKare
        '
        Me.lGDKare.BackColor = System.Drawing.Color.Transparent
        Me.lGDKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGDKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGDKare.ForeColor = System.Drawing.Color.Yellow
        Me.lGDKare.Location = New System.Drawing.Point(126, 384)
        Me.lGDKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGDKare.Name = "lGDKare"
        Me.lGDKare.Size = New System.Drawing.Size(41, 23)
        Me.lGDKare.TabIndex = 80
        Me.lGDKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGDFul
        '
        Me.lGDFul.BackColor = System.Drawing.Color.Transparent
        Me.lGDFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGDFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGDFul.ForeColor = System.Drawing.Color.Yellow
        Me.lGDFul.Location = New System.Drawing.Point(126, 359)
        Me.lGDFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGDFul.Name = "lGDFul"
        Me.lGDFul.Size = New System.Drawing.Size(41, 23)
        Me.lGDFul.TabIndex = 79
        Me.lGDFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGDKenta
        '
        Me.lGDKenta.BackColor = System.Drawing.Color.Transparent
        Me.lGDKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGDKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGDKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lGDKenta.Location = New System.Drawing.Point(126, 334)
        Me.lGDKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGDKenta.Name = "lGDKenta"
        Me.lGDKenta.Size = New System.Drawing.Size(41, 23)
        Me.lGDKenta.TabIndex = 78
        Me.lGDKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGDTriling
        '
        Me.lGDTriling.BackColor = System.Drawing.Color.Transparent
        Me.lGDTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGDTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGDTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lGDTriling.Location = New System.Drawing.Point(126, 309)
        Me.lGDTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGDTriling.Name = "lGDTriling"
        Me.lGDTriling.Size = New System.Drawing.Size(41, 23)
        Me.lGDTriling.TabIndex = 77
        Me.lGDTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGD2para
        '
        Me.lGD2para.BackColor = System.Drawing.Color.Transparent
        Me.lGD2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGD2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGD2para.ForeColor = System.Drawing.Color.Yellow
        Me.lGD2para.Location = New System.Drawing.Point(126, 284)
        Me.lGD2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGD2para.Name = "lGD2para"
        Me.lGD2para.Size = New System.Drawing.Size(41, 23)
        Me.lGD2para.TabIndex = 76
        Me.lGD2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSYamb
        '
        Me.lSYamb.BackColor = System.Drawing.Color.Transparent
        Me.lSYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lSYamb.Location = New System.Drawing.Point(84, 409)
        Me.lSYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSYamb.Name = "lSYamb"
        Me.lSYamb.Size = New System.Drawing.Size(41, 23)
        Me.lSYamb.TabIndex = 75
        Me.lSYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSKare
        '
        Me.lSKare.BackColor = System.Drawing.Color.Transparent
        Me.lSKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSKare.ForeColor = System.Drawing.Color.Yellow
        Me.lSKare.Location = New System.Drawing.Point(84, 384)
        Me.lSKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSKare.Name = "lSKare"
        Me.lSKare.Size = New System.Drawing.Size(41, 23)
        Me.lSKare.TabIndex = 74
        Me.lSKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSFul
        '
        Me.lSFul.BackColor = System.Drawing.Color.Transparent
        Me.lSFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSFul.ForeColor = System.Drawing.Color.Yellow
        Me.lSFul.Location = New System.Drawing.Point(84, 359)
        Me.lSFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSFul.Name = "lSFul"
        Me.lSFul.Size = New System.Drawing.Size(41, 23)
        Me.lSFul.TabIndex = 73
        Me.lSFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSKenta
        '
        Me.lSKenta.BackColor = System.Drawing.Color.Transparent
        Me.lSKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lSKenta.Location = New System.Drawing.Point(84, 334)
        Me.lSKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSKenta.Name = "lSKenta"
        Me.lSKenta.Size = New System.Drawing.Size(41, 23)
        Me.lSKenta.TabIndex = 72
        Me.lSKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSTriling
        '
        Me.lSTriling.BackColor = System.Drawing.Color.Transparent
        Me.lSTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lSTriling.Location = New System.Drawing.Point(84, 309)
        Me.lSTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSTriling.Name = "lSTriling"
        Me.lSTriling.Size = New System.Drawing.Size(41, 23)
        Me.lSTriling.TabIndex = 71
        Me.lSTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lS2para
        '
        Me.lS2para.BackColor = System.Drawing.Color.Transparent
        Me.lS2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lS2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lS2para.ForeColor = System.Drawing.Color.Yellow
        Me.lS2para.Location = New System.Drawing.Point(84, 284)
        Me.lS2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lS2para.Name = "lS2para"
        Me.lS2para.Size = New System.Drawing.Size(41, 23)
        Me.lS2para.TabIndex = 70
        Me.lS2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDYamb
        '
        Me.lDYamb.BackColor = System.Drawing.Color.Transparent
        Me.lDYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lDYamb.Location = New System.Drawing.Point(42, 409)
        Me.lDYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDYamb.Name = "lDYamb"
        Me.lDYamb.Size = New System.Drawing.Size(41, 23)
        Me.lDYamb.TabIndex = 69
        Me.lDYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDKare
        '
        Me.lDKare.BackColor = System.Drawing.Color.Transparent
        Me.lDKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDKare.ForeColor = System.Drawing.Color.Yellow
        Me.lDKare.Location = New System.Drawing.Point(42, 384)
        Me.lDKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDKare.Name = "lDKare"
        Me.lDKare.Size = New System.Drawing.Size(41, 23)
        Me.lDKare.TabIndex = 68
        Me.lDKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDFul
        '
        Me.lDFul.BackColor = System.Drawing.Color.Transparent
        Me.lDFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDFul.ForeColor = System.Drawing.Color.Yellow
        Me.lDFul.Location = New System.Drawing.Point(42, 359)
        Me.lDFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDFul.Name = "lDFul"
        Me.lDFul.Size = New System.Drawing.Size(41, 23)
        Me.lDFul.TabIndex = 67
        Me.lDFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDKenta
        '
        Me.lDKenta.BackColor = System.Drawing.Color.Transparent
        Me.lDKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lDKenta.Location = New System.Drawing.Point(42, 334)
        Me.lDKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDKenta.Name = "lDKenta"
        Me.lDKenta.Size = New System.Drawing.Size(41, 23)
        Me.lDKenta.TabIndex = 66
        Me.lDKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDTriling
        '
        Me.lDTriling.BackColor = System.Drawing.Color.Transparent
        Me.lDTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lDTriling.Location = New System.Drawing.Point(42, 309)
        Me.lDTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDTriling.Name = "lDTriling"
        Me.lDTriling.Size = New System.Drawing.Size(41, 23)
        Me.lDTriling.TabIndex = 65
        Me.lDTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lD2para
        '
        Me.lD2para.BackColor = System.Drawing.Color.Transparent
        Me.lD2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lD2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lD2para.ForeColor = System.Drawing.Color.Yellow
        Me.lD2para.Location = New System.Drawing.Point(42, 284)
        Me.lD2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lD2para.Name = "lD2para"
        Me.lD2para.Size = New System.Drawing.Size(41, 23)
        Me.lD2para.TabIndex = 64
        Me.lD2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNMin
        '
        Me.lNMin.BackColor = System.Drawing.Color.Transparent
        Me.lNMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lNMin.Location = New System.Drawing.Point(334, 234)
        Me.lNMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNMin.Name = "lNMin"
        Me.lNMin.Size = New System.Drawing.Size(41, 23)
        Me.lNMin.TabIndex = 63
        Me.lNMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNMax
        '
        Me.lNMax.BackColor = System.Drawing.Color.Transparent
        Me.lNMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lNMax.Location = New System.Drawing.Point(334, 209)
        Me.lNMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNMax.Name = "lNMax"
        Me.lNMax.Size = New System.Drawing.Size(41, 23)
        Me.lNMax.TabIndex = 62
        Me.lNMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNMin
        '
        Me.lSNMin.BackColor = System.Drawing.Color.Transparent
        Me.lSNMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lSNMin.Location = New System.Drawing.Point(293, 234)
        Me.lSNMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNMin.Name = "lSNMin"
        Me.lSNMin.Size = New System.Drawing.Size(41, 23)
        Me.lSNMin.TabIndex = 61
        Me.lSNMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNMax
        '
        Me.lSNMax.BackColor = System.Drawing.Color.Transparent
        Me.lSNMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lSNMax.Location = New System.Drawing.Point(293, 209)
        Me.lSNMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNMax.Name = "lSNMax"
        Me.lSNMax.Size = New System.Drawing.Size(41, 23)
        Me.lSNMax.TabIndex = 60
        Me.lSNMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRMin
        '
        Me.lRMin.BackColor = System.Drawing.Color.Transparent
        Me.lRMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lRMin.Location = New System.Drawing.Point(251, 234)
        Me.lRMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRMin.Name = "lRMin"
        Me.lRMin.Size = New System.Drawing.Size(41, 23)
        Me.lRMin.TabIndex = 59
        Me.lRMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRMax
        '
        Me.lRMax.BackColor = System.Drawing.Color.Transparent
        Me.lRMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lRMax.Location = New System.Drawing.Point(251, 209)
        Me.lRMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRMax.Name = "lRMax"
        Me.lRMax.Size = New System.Drawing.Size(41, 23)
        Me.lRMax.TabIndex = 58
        Me.lRMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGMin
        '
        Me.lGMin.BackColor = System.Drawing.Color.Transparent
        Me.lGMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lGMin.Location = New System.Drawing.Point(209, 234)
        Me.lGMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGMin.Name = "lGMin"
        Me.lGMin.Size = New System.Drawing.Size(41, 23)
        Me.lGMin.TabIndex = 57
        Me.lGMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGMax
        '
        Me.lGMax.BackColor = System.Drawing.Color.Transparent
        Me.lGMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lGMax.Location = New System.Drawing.Point(209, 209)
        Me.lGMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGMax.Name = "lGMax"
        Me.lGMax.Size = New System.Drawing.Size(41, 23)
        Me.lGMax.TabIndex = 56
        Me.lGMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDGMin
        '
        Me.lDGMin.BackColor = System.Drawing.Color.Transparent
        Me.lDGMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDGMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDGMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lDGMin.Location = New System.Drawing.Point(168, 234)
        Me.lDGMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDGMin.Name = "lDGMin"
        Me.lDGMin.Size = New System.Drawing.Size(41, 23)
        Me.lDGMin.TabIndex = 55
        Me.lDGMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDGMax
        '
        Me.lDGMax.BackColor = System.Drawing.Color.Transparent
        Me.lDGMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDGMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDGMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lDGMax.Location = New System.Drawing.Point(168, 209)
        Me.lDGMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDGMax.Name = "lDGMax"
        Me.lDGMax.Size = New System.Drawing.Size(41, 23)
        Me.lDGMax.TabIndex = 54
        Me.lDGMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGDMin
        '
        Me.lGDMin.BackColor = System.Drawing.Color.Transparent
        Me.lGDMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGDMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGDMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lGDMin.Location = New System.Drawing.Point(126, 234)
        Me.lGDMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGDMin.Name = "lGDMin"
        Me.lGDMin.Size = New System.Drawing.Size(41, 23)
        Me.lGDMin.TabIndex = 53
        Me.lGDMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGDMax
        '
        Me.lGDMax.BackColor = System.Drawing.Color.Transparent
        Me.lGDMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGDMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGDMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lGDMax.Location = New System.Drawing.Point(126, 209)
        Me.lGDMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGDMax.Name = "lGDMax"
        Me.lGDMax.Size = New System.Drawing.Size(41, 23)
        Me.lGDMax.TabIndex = 52
        Me.lGDMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSMin
        '
        Me.lSMin.BackColor = System.Drawing.Color.Transparent
        Me.lSMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lSMin.Location = New System.Drawing.Point(84, 234)
        Me.lSMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSMin.Name = "lSMin"
        Me.lSMin.Size = New System.Drawing.Size(41, 23)
        Me.lSMin.TabIndex = 51
        Me.lSMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSMax
        '
        Me.lSMax.BackColor = System.Drawing.Color.Transparent
        Me.lSMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lSMax.Location = New System.Drawing.Point(84, 209)
        Me.lSMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSMax.Name = "lSMax"
        Me.lSMax.Size = New System.Drawing.Size(41, 23)
        Me.lSMax.TabIndex = 50
        Me.lSMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDMin
        '
        Me.lDMin.BackColor = System.Drawing.Color.Transparent
        Me.lDMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lDMin.Location = New System.Drawing.Point(42, 234)
        Me.lDMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDMin.Name = "lDMin"
        Me.lDMin.Size = New System.Drawing.Size(41, 23)
        Me.lDMin.TabIndex = 49
        Me.lDMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDMax
        '
        Me.lDMax.BackColor = System.Drawing.Color.Transparent
        Me.lDMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lDMax.Location = New System.Drawing.Point(42, 209)
    End Sub

End Class
