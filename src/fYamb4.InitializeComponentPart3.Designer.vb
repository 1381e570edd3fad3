Partial Class fYamb4
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fYamb4))
        Me.l1STriling.Location = New System.Drawing.Point(84, 309)
        Me.l1STriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1STriling.Name = "l1STriling"
        Me.l1STriling.Size = New System.Drawing.Size(41, 23)
        Me.l1STriling.TabIndex = 71
        Me.l1STriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S2para
        '
        Me.l1S2para.BackColor = System.Drawing.Color.Transparent
        Me.l1S2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1S2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1S2para.ForeColor = System.Drawing.Color.Yellow
        Me.l1S2para.Location = New System.Drawing.Point(84, 284)
        Me.l1S2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1S2para.Name = "l1S2para"
        Me.l1S2para.Size = New System.Drawing.Size(41, 23)
        Me.l1S2para.TabIndex = 70
        Me.l1S2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DYamb
        '
        Me.l1DYamb.BackColor = System.Drawing.Color.Transparent
        Me.l1DYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DYamb.ForeColor = System.Drawing.Color.Yellow
        Me.l1DYamb.Location = New System.Drawing.Point(42, 409)
        Me.l1DYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DYamb.Name = "l1DYamb"
        Me.l1DYamb.Size = New System.Drawing.Size(41, 23)
        Me.l1DYamb.TabIndex = 69
        Me.l1DYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DKare
        '
        Me.l1DKare.BackColor = System.Drawing.Color.Transparent
        Me.l1DKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DKare.ForeColor = System.Drawing.Color.Yellow
        Me.l1DKare.Location = New System.Drawing.Point(42, 384)
        Me.l1DKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DKare.Name = "l1DKare"
        Me.l1DKare.Size = New System.Drawing.Size(41, 23)
        Me.l1DKare.TabIndex = 68
        Me.l1DKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DFul
        '
        Me.l1DFul.BackColor = System.Drawing.Color.Transparent
        Me.l1DFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DFul.ForeColor = System.Drawing.Color.Yellow
        Me.l1DFul.Location = New System.Drawing.Point(42, 359)
        Me.l1DFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DFul.Name = "l1DFul"
        Me.l1DFul.Size = New System.Drawing.Size(41, 23)
        Me.l1DFul.TabIndex = 67
        Me.l1DFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DKenta
        '
        Me.l1DKenta.BackColor = System.Drawing.Color.Transparent
        Me.l1DKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DKenta.ForeColor = System.Drawing.Color.Yellow
        Me.l1DKenta.Location = New System.Drawing.Point(42, 334)
        Me.l1DKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DKenta.Name = "l1DKenta"
        Me.l1DKenta.Size = New System.Drawing.Size(41, 23)
        Me.l1DKenta.TabIndex = 66
        Me.l1DKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DTriling
        '
        Me.l1DTriling.BackColor = System.Drawing.Color.Transparent
        Me.l1DTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DTriling.ForeColor = System.Drawing.Color.Yellow
        Me.l1DTriling.Location = New System.Drawing.Point(42, 309)
        Me.l1DTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DTriling.Name = "l1DTriling"
        Me.l1DTriling.Size = New System.Drawing.Size(41, 23)
        Me.l1DTriling.TabIndex = 65
        Me.l1DTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D2para
        '
        Me.l1D2para.BackColor = System.Drawing.Color.Transparent
        Me.l1D2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1D2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1D2para.ForeColor = System.Drawing.Color.Yellow
        Me.l1D2para.Location = New System.Drawing.Point(42, 284)
        Me.l1D2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1D2para.Name = "l1D2para"
        Me.l1D2para.Size = New System.Drawing.Size(41, 23)
        Me.l1D2para.TabIndex = 64
        Me.l1D2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1NMin
        '
        Me.l1NMin.BackColor = System.Drawing.Color.Transparent
        Me.l1NMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1NMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1NMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1NMin.Location = New System.Drawing.Point(293, 234)
        Me.l1NMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1NMin.Name = "l1NMin"
        Me.l1NMin.Size = New System.Drawing.Size(41, 23)
        Me.l1NMin.TabIndex = 63
        Me.l1NMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1NMax
        '
        Me.l1NMax.BackColor = System.Drawing.Color.Transparent
        Me.l1NMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1NMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1NMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1NMax.Location = New System.Drawing.Point(293, 209)
        Me.l1NMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1NMax.Name = "l1NMax"
        Me.l1NMax.Size = New System.Drawing.Size(41, 23)
        Me.l1NMax.TabIndex = 62
        Me.l1NMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1RMin
        '
        Me.l1RMin.BackColor = System.Drawing.Color.Transparent
        Me.l1RMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1RMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1RMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1RMin.Location = New System.Drawing.Point(251, 234)
        Me.l1RMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1RMin.Name = "l1RMin"
        Me.l1RMin.Size = New System.Drawing.Size(41, 23)
        Me.l1RMin.TabIndex = 59
        Me.l1RMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1RMax
        '
        Me.l1RMax.BackColor = System.Drawing.Color.Transparent
        Me.l1RMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1RMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1RMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1RMax.Location = New System.Drawing.Point(251, 209)
        Me.l1RMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1RMax.Name = "l1RMax"
        Me.l1RMax.Size = New System.Drawing.Size(41, 23)
        Me.l1RMax.TabIndex = 58
        Me.l1RMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GMin
        '
        Me.l1GMin.BackColor = System.Drawing.Color.Transparent
        Me.l1GMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1GMin.Location = New System.Drawing.Point(209, 234)
        Me.l1GMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GMin.Name = "l1GMin"
        Me.l1GMin.Size = New System.Drawing.Size(41, 23)
        Me.l1GMin.TabIndex = 57
        Me.l1GMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GMax
        '
        Me.l1GMax.BackColor = System.Drawing.Color.Transparent
        Me.l1GMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1GMax.Location = New System.Drawing.Point(209, 209)
        Me.l1GMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GMax.Name = "l1GMax"
        Me.l1GMax.Size = New System.Drawing.Size(41, 23)
        Me.l1GMax.TabIndex = 56
        Me.l1GMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DGMin
        '
        Me.l1DGMin.BackColor = System.Drawing.Color.Transparent
        Me.l1DGMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DGMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DGMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1DGMin.Location = New System.Drawing.Point(168, 234)
        Me.l1DGMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DGMin.Name = "l1DGMin"
        Me.l1DGMin.Size = New System.Drawing.Size(41, 23)
        Me.l1DGMin.TabIndex = 55
        Me.l1DGMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DGMax
        '
        Me.l1DGMax.BackColor = System.Drawing.Color.Transparent
        Me.l1DGMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DGMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DGMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1DGMax.Location = New System.Drawing.Point(168, 209)
        Me.l1DGMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DGMax.Name = "l1DGMax"
        Me.l1DGMax.Size = New System.Drawing.Size(41, 23)
        Me.l1DGMax.TabIndex = 54
        Me.l1DGMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GDMin
        '
        Me.l1GDMin.BackColor = System.Drawing.Color.Transparent
        Me.l1GDMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GDMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GDMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1GDMin.Location = New System.Drawing.Point(126, 234)
        Me.l1GDMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GDMin.Name = "l1GDMin"
        Me.l1GDMin.Size = New System.Drawing.Size(41, 23)
        Me.l1GDMin.TabIndex = 53
        Me.l1GDMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GDMax
        '
        Me.l1GDMax.BackColor = System.Drawing.Color.Transparent
        Me.l1GDMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GDMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GDMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1GDMax.Location = New System.Drawing.Point(126, 209)
        Me.l1GDMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GDMax.Name = "l1GDMax"
        Me.l1GDMax.Size = New System.Drawing.Size(41, 23)
        Me.l1GDMax.TabIndex = 52
        Me.l1GDMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SMin
        '
        Me.l1SMin.BackColor = System.Drawing.Color.Transparent
        Me.l1SMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1SMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1SMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1SMin.Location = New System.Drawing.Point(84, 234)
        Me.l1SMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1SMin.Name = "l1SMin"
        Me.l1SMin.Size = New System.Drawing.Size(41, 23)
        Me.l1SMin.TabIndex = 51
        Me.l1SMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SMax
        '
        Me.l1SMax.BackColor = System.Drawing.Color.Transparent
        Me.l1SMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1SMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1SMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1SMax.Location = New System.Drawing.Point(84, 209)
        Me.l1SMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1SMax.Name = "l1SMax"
        Me.l1SMax.Size = New System.Drawing.Size(41, 23)
        Me.l1SMax.TabIndex = 50
        Me.l1SMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DMin
        '
        Me.l1DMin.BackColor = System.Drawing.Color.Transparent
        Me.l1DMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1DMin.Location = New System.Drawing.Point(42, 234)
        Me.l1DMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DMin.Name = "l1DMin"
        Me.l1DMin.Size = New System.Drawing.Size(41, 23)
        Me.l1DMin.TabIndex = 49
        Me.l1DMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DMax
        '
        Me.l1DMax.BackColor = System.Drawing.Color.Transparent
        Me.l1DMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.l1DMax.Location = New System.Drawing.Point(42, 209)
        Me.l1DMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DMax.Name = "l1DMax"
        Me.l1DMax.Size = New System.Drawing.Size(41, 23)
        Me.l1DMax.TabIndex = 48
        Me.l1DMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N6
        '
        Me.l1N6.BackColor = System.Drawing.Color.Transparent
        Me.l1N6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1N6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1N6.ForeColor = System.Drawing.Color.Yellow
        Me.l1N6.Location = New System.Drawing.Point(293, 159)
        Me.l1N6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1N6.Name = "l1N6"
        Me.l1N6.Size = New System.Drawing.Size(41, 23)
        Me.l1N6.TabIndex = 47
        Me.l1N6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N5
        '
        Me.l1N5.BackColor = System.Drawing.Color.Transparent
        Me.l1N5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1N5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1N5.ForeColor = System.Drawing.Color.Yellow
        Me.l1N5.Location = New System.Drawing.Point(293, 134)
        Me.l1N5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1N5.Name = "l1N5"
        Me.l1N5.Size = New System.Drawing.Size(41, 23)
        Me.l1N5.TabIndex = 46
        Me.l1N5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N4
        '
        Me.l1N4.BackColor = System.Drawing.Color.Transparent
        Me.l1N4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1N4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1N4.ForeColor = System.Drawing.Color.Yellow
        Me.l1N4.Location = New System.Drawing.Point(293, 109)
        Me.l1N4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1N4.Name = "l1N4"
        Me.l1N4.Size = New System.Drawing.Size(41, 23)
        Me.l1N4.TabIndex = 45
        Me.l1N4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N3
        '
        Me.l1N3.BackColor = System.Drawing.Color.Transparent
        Me.l1N3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1N3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1N3.ForeColor = System.Drawing.Color.Yellow
        Me.l1N3.Location = New System.Drawing.Point(293, 84)
        Me.l1N3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1N3.Name = "l1N3"
        Me.l1N3.Size = New System.Drawing.Size(41, 23)
        Me.l1N3.TabIndex = 44
        Me.l1N3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N2
        '
        Me.l1N2.BackColor = System.Drawing.Color.Transparent
        Me.l1N2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1N2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1N2.ForeColor = System.Drawing.Color.Yellow
        Me.l1N2.Location = New System.Drawing.Point(293, 59)
        Me.l1N2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1N2.Name = "l1N2"
        Me.l1N2.Size = New System.Drawing.Size(41, 23)
        Me.l1N2.TabIndex = 43
        Me.l1N2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N1
        '
        Me.l1N1.BackColor = System.Drawing.Color.Transparent
        Me.l1N1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1N1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1N1.ForeColor = System.Drawing.Color.Yellow
        Me.l1N1.Location = New System.Drawing.Point(293, 34)
        Me.l1N1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1N1.Name = "l1N1"
        Me.l1N1.Size = New System.Drawing.Size(41, 23)
        Me.l1N1.TabIndex = 42
        Me.l1N1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R6
        '
        Me.l1R6.BackColor = System.Drawing.Color.Transparent
        Me.l1R6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1R6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1R6.ForeColor = System.Drawing.Color.Yellow
        Me.l1R6.Location = New System.Drawing.Point(251, 159)
        Me.l1R6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1R6.Name = "l1R6"
        Me.l1R6.Size = New System.Drawing.Size(41, 23)
        Me.l1R6.TabIndex = 35
        Me.l1R6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R5
        '
        Me.l1R5.BackColor = System.Drawing.Color.Transparent
        Me.l1R5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1R5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1R5.ForeColor = System.Drawing.Color.Yellow
        Me.l1R5.Location = New System.Drawing.Point(251, 134)
        Me.l1R5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1R5.Name = "l1R5"
        Me.l1R5.Size = New System.Drawing.Size(41, 23)
        Me.l1R5.TabIndex = 34
        Me.l1R5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R4
        '
        Me.l1R4.BackColor = System.Drawing.Color.Transparent
        Me.l1R4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1R4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1R4.ForeColor = System.Drawing.Color.Yellow
        Me.l1R4.Location = New System.Drawing.Point(251, 109)
        Me.l1R4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1R4.Name = "l1R4"
        Me.l1R4.Size = New System.Drawing.Size(41, 23)
        Me.l1R4.TabIndex = 33
        Me.l1R4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R3
        '
        Me.l1R3.BackColor = System.Drawing.Color.Transparent
        Me.l1R3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1R3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1R3.ForeColor = System.Drawing.Color.Yellow
        Me.l1R3.Location = New System.Drawing.Point(251, 84)
        Me.l1R3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1R3.Name = "l1R3"
        Me.l1R3.Size = New System.Drawing.Size(41, 23)
        Me.l1R3.TabIndex = 32
        Me.l1R3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R2
        '
        Me.l1R2.BackColor = System.Drawing.Color.Transparent
        Me.l1R2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1R2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1R2.ForeColor = System.Drawing.Color.Yellow
        Me.l1R2.Location = New System.Drawing.Point(251, 59)
        Me.l1R2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1R2.Name = "l1R2"
        Me.l1R2.Size = New System.Drawing.Size(41, 23)
        Me.l1R2.TabIndex = 31
        Me.l1R2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R1
        '
        Me.l1R1.BackColor = System.Drawing.Color.Transparent
        Me.l1R1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1R1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1R1.ForeColor = System.Drawing.Color.Yellow
        Me.l1R1.Location = New System.Drawing.Point(251, 34)
        Me.l1R1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1R1.Name = "l1R1"
        Me.l1R1.Size = New System.Drawing.Size(41, 23)
        Me.l1R1.TabIndex = 30
        Me.l1R1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G6
        '
        Me.l1G6.BackColor = System.Drawing.Color.Transparent
        Me.l1G6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1G6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1G6.ForeColor = System.Drawing.Color.Yellow
        Me.l1G6.Location = New System.Drawing.Point(209, 159)
        Me.l1G6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1G6.Name = "l1G6"
        Me.l1G6.Size = New System.Drawing.Size(41, 23)
        Me.l1G6.TabIndex = 29
        Me.l1G6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G5
        '
        Me.l1G5.BackColor = System.Drawing.Color.Transparent
        Me.l1G5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1G5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1G5.ForeColor = System.Drawing.Color.Yellow
        Me.l1G5.Location = New System.Drawing.Point(209, 134)
        Me.l1G5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1G5.Name = "l1G5"
        Me.l1G5.Size = New System.Drawing.Size(41, 23)
        Me.l1G5.TabIndex = 28
        Me.l1G5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G4
        '
        Me.l1G4.BackColor = System.Drawing.Color.Transparent
        Me.l1G4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1G4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1G4.ForeColor = System.Drawing.Color.Yellow
        Me.l1G4.Location = New System.Drawing.Point(209, 109)
        Me.l1G4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1G4.Name = "l1G4"
        Me.l1G4.Size = New System.Drawing.Size(41, 23)
        Me.l1G4.TabIndex = 27
        Me.l1G4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G3
        '
        Me.l1G3.BackColor = System.Drawing.Color.Transparent
        Me.l1G3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1G3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1G3.ForeColor = System.Drawing.Color.Yellow
        Me.l1G3.Location = New System.Drawing.Point(209, 84)
        Me.l1G3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1G3.Name = "l1G3"
        Me.l1G3.Size = New System.Drawing.Size(41, 23)
        Me.l1G3.TabIndex = 26
        Me.l1G3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G2
        '
        Me.l1G2.BackColor = System.Drawing.Color.Transparent
        Me.l1G2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1G2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1G2.ForeColor = System.Drawing.Color.Yellow
        Me.l1G2.Location = New System.Drawing.Point(209, 59)
        Me.l1G2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1G2.Name = "l1G2"
        Me.l1G2.Size = New System.Drawing.Size(41, 23)
        Me.l1G2.TabIndex = 25
        Me.l1G2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G1
        '
        Me.l1G1.BackColor = System.Drawing.Color.Transparent
        Me.l1G1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1G1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1G1.ForeColor = System.Drawing.Color.Yellow
        Me.l1G1.Location = New System.Drawing.Point(209, 34)
        Me.l1G1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1G1.Name = "l1G1"
        Me.l1G1.Size = New System.Drawing.Size(41, 23)
        Me.l1G1.TabIndex = 24
        Me.l1G1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG6
        '
        Me.l1DG6.BackColor = System.Drawing.Color.Transparent
        Me.l1DG6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DG6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DG6.ForeColor = System.Drawing.Color.Yellow
        Me.l1DG6.Location = New System.Drawing.Point(168, 159)
        Me.l1DG6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DG6.Name = "l1DG6"
        Me.l1DG6.Size = New System.Drawing.Size(41, 23)
        Me.l1DG6.TabIndex = 23
        Me.l1DG6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG5
        '
        Me.l1DG5.BackColor = System.Drawing.Color.Transparent
        Me.l1DG5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DG5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DG5.ForeColor = System.Drawing.Color.Yellow
        Me.l1DG5.Location = New System.Drawing.Point(168, 134)
        Me.l1DG5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DG5.Name = "l1DG5"
        Me.l1DG5.Size = New System.Drawing.Size(41, 23)
        Me.l1DG5.TabIndex = 22
        Me.l1DG5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG4
        '
        Me.l1DG4.BackColor = System.Drawing.Color.Transparent
        Me.l1DG4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DG4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DG4.ForeColor = System.Drawing.Color.Yellow
        Me.l1DG4.Location = New System.Drawing.Point(168, 109)
        Me.l1DG4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DG4.Name = "l1DG4"
        Me.l1DG4.Size = New System.Drawing.Size(41, 23)
        Me.l1DG4.TabIndex = 21
        Me.l1DG4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG3
        '
        Me.l1DG3.BackColor = System.Drawing.Color.Transparent
        Me.l1DG3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DG3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DG3.ForeColor = System.Drawing.Color.Yellow
        Me.l1DG3.Location = New System.Drawing.Point(168, 84)
        Me.l1DG3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DG3.Name = "l1DG3"
        Me.l1DG3.Size = New System.Drawing.Size(41, 23)
        Me.l1DG3.TabIndex = 20
        Me.l1DG3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG2
        '
        Me.l1DG2.BackColor = System.Drawing.Color.Transparent
        Me.l1DG2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DG2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DG2.ForeColor = System.Drawing.Color.Yellow
        Me.l1DG2.Location = New System.Drawing.Point(168, 59)
        Me.l1DG2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DG2.Name = "l1DG2"
        Me.l1DG2.Size = New System.Drawing.Size(41, 23)
        Me.l1DG2.TabIndex = 19
        Me.l1DG2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG1
        '
        Me.l1DG1.BackColor = System.Drawing.Color.Transparent
        Me.l1DG1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DG1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DG1.ForeColor = System.Drawing.Color.Yellow
        Me.l1DG1.Location = New System.Drawing.Point(168, 34)
        Me.l1DG1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DG1.Name = "l1DG1"
        Me.l1DG1.Size = New System.Drawing.Size(41, 23)
        Me.l1DG1.TabIndex = 18
        Me.l1DG1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD6
        '
        Me.l1GD6.BackColor = System.Drawing.Color.Transparent
        Me.l1GD6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GD6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GD6.ForeColor = System.Drawing.Color.Yellow
        Me.l1GD6.Location = New System.Drawing.Point(126, 159)
        Me.l1GD6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GD6.Name = "l1GD6"
        Me.l1GD6.Size = New System.Drawing.Size(41, 23)
        Me.l1GD6.TabIndex = 17
        Me.l1GD6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD5
        '
        Me.l1GD5.BackColor = System.Drawing.Color.Transparent
        Me.l1GD5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GD5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GD5.ForeColor = System.Drawing.Color.Yellow
        Me.l1GD5.Location = New System.Drawing.Point(126, 134)
        Me.l1GD5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GD5.Name = "l1GD5"
        Me.l1GD5.Size = New System.Drawing.Size(41, 23)
        Me.l1GD5.TabIndex = 16
        Me.l1GD5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD4
        '
        Me.l1GD4.BackColor = System.Drawing.Color.Transparent
        Me.l1GD4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GD4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GD4.ForeColor = System.Drawing.Color.Yellow
        Me.l1GD4.Location = New System.Drawing.Point(126, 109)
        Me.l1GD4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GD4.Name = "l1GD4"
        Me.l1GD4.Size = New System.Drawing.Size(41, 23)
        Me.l1GD4.TabIndex = 15
        Me.l1GD4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD3
        '
        Me.l1GD3.BackColor = System.Drawing.Color.Transparent
        Me.l1GD3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GD3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GD3.ForeColor = System.Drawing.Color.Yellow
        Me.l1GD3.Location = New System.Drawing.Point(126, 84)
        Me.l1GD3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GD3.Name = "l1GD3"
        Me.l1GD3.Size = New System.Drawing.Size(41, 23)
        Me.l1GD3.TabIndex = 14
        Me.l1GD3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD2
        '
        Me.l1GD2.BackColor = System.Drawing.Color.Transparent
        Me.l1GD2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GD2.ForeColor = System.Drawing.Color.Yellow
        Me.l1GD2.Location = New System.Drawing.Point(126, 59)
        Me.l1GD2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GD2.Name = "l1GD2"
        Me.l1GD2.Size = New System.Drawing.Size(41, 23)
        Me.l1GD2.TabIndex = 13
        Me.l1GD2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD1
        '
        Me.l1GD1.BackColor = System.Drawing.Color.Transparent
        Me.l1GD1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1GD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1GD1.ForeColor = System.Drawing.Color.Yellow
        Me.l1GD1.Location = New System.Drawing.Point(126, 34)
        Me.l1GD1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1GD1.Name = "l1GD1"
        Me.l1GD1.Size = New System.Drawing.Size(41, 23)
        Me.l1GD1.TabIndex = 12
        Me.l1GD1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S6
        '
        Me.l1S6.BackColor = System.Drawing.Color.Transparent
        Me.l1S6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1S6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1S6.ForeColor = System.Drawing.Color.Yellow
        Me.l1S6.Location = New System.Drawing.Point(84, 159)
        Me.l1S6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1S6.Name = "l1S6"
        Me.l1S6.Size = New System.Drawing.Size(41, 23)
        Me.l1S6.TabIndex = 11
        Me.l1S6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S5
        '
        Me.l1S5.BackColor = System.Drawing.Color.Transparent
        Me.l1S5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1S5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1S5.ForeColor = System.Drawing.Color.Yellow
        Me.l1S5.Location = New System.Drawing.Point(84, 134)
        Me.l1S5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1S5.Name = "l1S5"
        Me.l1S5.Size = New System.Drawing.Size(41, 23)
        Me.l1S5.TabIndex = 10
        Me.l1S5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S4
        '
        Me.l1S4.BackColor = System.Drawing.Color.Transparent
        Me.l1S4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1S4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1S4.ForeColor = System.Drawing.Color.Yellow
        Me.l1S4.Location = New System.Drawing.Point(84, 109)
        Me.l1S4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1S4.Name = "l1S4"
        Me.l1S4.Size = New System.Drawing.Size(41, 23)
        Me.l1S4.TabIndex = 9
        Me.l1S4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S3
        '
        Me.l1S3.BackColor = System.Drawing.Color.Transparent
        Me.l1S3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1S3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1S3.ForeColor = System.Drawing.Color.Yellow
        Me.l1S3.Location = New System.Drawing.Point(84, 84)
        Me.l1S3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1S3.Name = "l1S3"
        Me.l1S3.Size = New System.Drawing.Size(41, 23)
        Me.l1S3.TabIndex = 8
        Me.l1S3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S2
        '
        Me.l1S2.BackColor = System.Drawing.Color.Transparent
        Me.l1S2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1S2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1S2.ForeColor = System.Drawing.Color.Yellow
        Me.l1S2.Location = New System.Drawing.Point(84, 59)
        Me.l1S2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1S2.Name = "l1S2"
        Me.l1S2.Size = New System.Drawing.Size(41, 23)
        Me.l1S2.TabIndex = 7
        Me.l1S2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S1
        '
        Me.l1S1.BackColor = System.Drawing.Color.Transparent
        Me.l1S1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1S1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1S1.ForeColor = System.Drawing.Color.Yellow
        Me.l1S1.Location = New System.Drawing.Point(84, 34)
        Me.l1S1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1S1.Name = "l1S1"
        Me.l1S1.Size = New System.Drawing.Size(41, 23)
        Me.l1S1.TabIndex = 6
        Me.l1S1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D6
        '
        Me.l1D6.BackColor = System.Drawing.Color.Transparent
        Me.l1D6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1D6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1D6.ForeColor = System.Drawing.Color.Yellow
        Me.l1D6.Location = New System.Drawing.Point(42, 159)
        Me.l1D6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1D6.Name = "l1D6"
        Me.l1D6.Size = New System.Drawing.Size(41, 23)
        Me.l1D6.TabIndex = 5
        Me.l1D6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D5
        '
        Me.l1D5.BackColor = System.Drawing.Color.Transparent
        Me.l1D5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1D5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1D5.ForeColor = System.Drawing.Color.Yellow
        Me.l1D5.Location = New System.Drawing.Point(42, 134)
        Me.l1D5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1D5.Name = "l1D5"
        Me.l1D5.Size = New System.Drawing.Size(41, 23)
        Me.l1D5.TabIndex = 4
        Me.l1D5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D4
        '
        Me.l1D4.BackColor = System.Drawing.Color.Transparent
        Me.l1D4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1D4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1D4.ForeColor = System.Drawing.Color.Yellow
        Me.l1D4.Location = New System.Drawing.Point(42, 109)
        Me.l1D4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1D4.Name = "l1D4"
        Me.l1D4.Size = New System.Drawing.Size(41, 23)
        Me.l1D4.TabIndex = 3
        Me.l1D4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D3
        '
        Me.l1D3.BackColor = System.Drawing.Color.Transparent
        Me.l1D3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1D3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1D3.ForeColor = System.Drawing.Color.Yellow
        Me.l1D3.Location = New System.Drawing.Point(42, 84)
        Me.l1D3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1D3.Name = "l1D3"
        Me.l1D3.Size = New System.Drawing.Size(41, 23)
        Me.l1D3.TabIndex = 2
        Me.l1D3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D2
        '
        Me.l1D2.BackColor = System.Drawing.Color.Transparent
        Me.l1D2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1D2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1D2.ForeColor = System.Drawing.Color.Yellow
        Me.l1D2.Location = New System.Drawing.Point(42, 59)
        Me.l1D2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1D2.Name = "l1D2"
        Me.l1D2.Size = New System.Drawing.Size(41, 23)
        Me.l1D2.TabIndex = 1
        Me.l1D2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D1
        '
        Me.l1D1.BackColor = System.Drawing.Color.Transparent
        Me.l1D1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1D1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1D1.ForeColor = System.Drawing.Color.Yellow
        Me.l1D1.Location = New System.Drawing.Point(42, 34)
        Me.l1D1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1D1.Name = "l1D1"
        Me.l1D1.Size = New System.Drawing.Size(41, 23)
        Me.l1D1.TabIndex = 0
        Me.l1D1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lPlayer
        '
        Me.lPlayer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lPlayer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lPlayer.ForeColor = System.Drawing.Color.Yellow
        Me.lPlayer.Location = New System.Drawing.Point(3, 502)
        Me.lPlayer.Name = "lPlayer"
        Me.lPlayer.Size = New System.Drawing.Size(335, 33)
        Me.lPlayer.TabIndex = 188
        Me.lPlayer.Text = "Player"
        Me.lPlayer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZBIR
        '
        Me.lZBIR.BackColor = System.Drawing.Color.ForestGreen
        Me.lZBIR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZBIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZBIR.ForeColor = System.Drawing.Color.Yellow
        Me.lZBIR.Location = New System.Drawing.Point(341, 501)
        Me.lZBIR.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZBIR.Name = "lZBIR"
        Me.lZBIR.Size = New System.Drawing.Size(93, 34)
        Me.lZBIR.TabIndex = 187
        Me.lZBIR.Text = "0"
        Me.lZBIR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZbir3
        '
        Me.lZbir3.BackColor = System.Drawing.Color.MediumBlue
        Me.lZbir3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZbir3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZbir3.ForeColor = System.Drawing.Color.White
        Me.lZbir3.Location = New System.Drawing.Point(379, 456)
        Me.lZbir3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZbir3.Name = "lZbir3"
        Me.lZbir3.Size = New System.Drawing.Size(55, 34)
        Me.lZbir3.TabIndex = 186
        Me.lZbir3.Text = "0"
        Me.lZbir3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZbir2
        '
        Me.lZbir2.BackColor = System.Drawing.Color.MediumBlue
        Me.lZbir2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZbir2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZbir2.ForeColor = System.Drawing.Color.White
        Me.lZbir2.Location = New System.Drawing.Point(379, 281)
        Me.lZbir2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZbir2.Name = "lZbir2"
        Me.lZbir2.Size = New System.Drawing.Size(55, 34)
        Me.lZbir2.TabIndex = 185
        Me.lZbir2.Text = "0"
        Me.lZbir2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZbir1
        '
        Me.lZbir1.BackColor = System.Drawing.Color.MediumBlue
        Me.lZbir1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZbir1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZbir1.ForeColor = System.Drawing.Color.White
        Me.lZbir1.Location = New System.Drawing.Point(379, 206)
        Me.lZbir1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZbir1.Name = "lZbir1"
        Me.lZbir1.Size = New System.Drawing.Size(55, 34)
        Me.lZbir1.TabIndex = 184
        Me.lZbir1.Text = "0"
        Me.lZbir1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Green
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.lDRYamb)
        Me.Panel1.Controls.Add(Me.lDRKare)
        Me.Panel1.Controls.Add(Me.lDRFul)
        Me.Panel1.Controls.Add(Me.lDRKenta)
        Me.Panel1.Controls.Add(Me.lDRTriling)
        Me.Panel1.Controls.Add(Me.lDR2para)
        Me.Panel1.Controls.Add(Me.lDRMin)
        Me.Panel1.Controls.Add(Me.lDRMax)
        Me.Panel1.Controls.Add(Me.lDR6)
        Me.Panel1.Controls.Add(Me.lDR5)
        Me.Panel1.Controls.Add(Me.lDR4)

    End Sub


End Class
