Partial Class fYamb4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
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
        Me.lNMin.Location = New System.Drawing.Point(293, 234)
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
        Me.lNMax.Location = New System.Drawing.Point(293, 209)
        Me.lNMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNMax.Name = "lNMax"
        Me.lNMax.Size = New System.Drawing.Size(41, 23)
        Me.lNMax.TabIndex = 62
        Me.lNMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.lDMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDMax.Name = "lDMax"
        Me.lDMax.Size = New System.Drawing.Size(41, 23)
        Me.lDMax.TabIndex = 48
        Me.lDMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lN6
        '
        Me.lN6.BackColor = System.Drawing.Color.Transparent
        Me.lN6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lN6.ForeColor = System.Drawing.Color.Yellow
        Me.lN6.Location = New System.Drawing.Point(293, 159)
        Me.lN6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN6.Name = "lN6"
        Me.lN6.Size = New System.Drawing.Size(41, 23)
        Me.lN6.TabIndex = 47
        Me.lN6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lN5
        '
        Me.lN5.BackColor = System.Drawing.Color.Transparent
        Me.lN5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lN5.ForeColor = System.Drawing.Color.Yellow
        Me.lN5.Location = New System.Drawing.Point(293, 134)
        Me.lN5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN5.Name = "lN5"
        Me.lN5.Size = New System.Drawing.Size(41, 23)
        Me.lN5.TabIndex = 46
        Me.lN5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lN4
        '
        Me.lN4.BackColor = System.Drawing.Color.Transparent
        Me.lN4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lN4.ForeColor = System.Drawing.Color.Yellow
        Me.lN4.Location = New System.Drawing.Point(293, 109)
        Me.lN4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN4.Name = "lN4"
        Me.lN4.Size = New System.Drawing.Size(41, 23)
        Me.lN4.TabIndex = 45
        Me.lN4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lN3
        '
        Me.lN3.BackColor = System.Drawing.Color.Transparent
        Me.lN3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lN3.ForeColor = System.Drawing.Color.Yellow
        Me.lN3.Location = New System.Drawing.Point(293, 84)
        Me.lN3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN3.Name = "lN3"
        Me.lN3.Size = New System.Drawing.Size(41, 23)
        Me.lN3.TabIndex = 44
        Me.lN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lN2
        '
        Me.lN2.BackColor = System.Drawing.Color.Transparent
        Me.lN2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lN2.ForeColor = System.Drawing.Color.Yellow
        Me.lN2.Location = New System.Drawing.Point(293, 59)
        Me.lN2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN2.Name = "lN2"
        Me.lN2.Size = New System.Drawing.Size(41, 23)
        Me.lN2.TabIndex = 43
        Me.lN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lN1
        '
        Me.lN1.BackColor = System.Drawing.Color.Transparent
        Me.lN1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lN1.ForeColor = System.Drawing.Color.Yellow
        Me.lN1.Location = New System.Drawing.Point(293, 34)
        Me.lN1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN1.Name = "lN1"
        Me.lN1.Size = New System.Drawing.Size(41, 23)
        Me.lN1.TabIndex = 42
        Me.lN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lR6
        '
        Me.lR6.BackColor = System.Drawing.Color.Transparent
        Me.lR6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lR6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lR6.ForeColor = System.Drawing.Color.Yellow
        Me.lR6.Location = New System.Drawing.Point(251, 159)
        Me.lR6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lR6.Name = "lR6"
        Me.lR6.Size = New System.Drawing.Size(41, 23)
        Me.lR6.TabIndex = 35
        Me.lR6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lR5
        '
        Me.lR5.BackColor = System.Drawing.Color.Transparent
        Me.lR5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lR5.ForeColor = System.Drawing.Color.Yellow
        Me.lR5.Location = New System.Drawing.Point(251, 134)
        Me.lR5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lR5.Name = "lR5"
        Me.lR5.Size = New System.Drawing.Size(41, 23)
        Me.lR5.TabIndex = 34
        Me.lR5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lR4
        '
        Me.lR4.BackColor = System.Drawing.Color.Transparent
        Me.lR4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lR4.ForeColor = System.Drawing.Color.Yellow
        Me.lR4.Location = New System.Drawing.Point(251, 109)
        Me.lR4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lR4.Name = "lR4"
        Me.lR4.Size = New System.Drawing.Size(41, 23)
        Me.lR4.TabIndex = 33
        Me.lR4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lR3
        '
        Me.lR3.BackColor = System.Drawing.Color.Transparent
        Me.lR3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lR3.ForeColor = System.Drawing.Color.Yellow
        Me.lR3.Location = New System.Drawing.Point(251, 84)
        Me.lR3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lR3.Name = "lR3"
        Me.lR3.Size = New System.Drawing.Size(41, 23)
        Me.lR3.TabIndex = 32
        Me.lR3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lR2
        '
        Me.lR2.BackColor = System.Drawing.Color.Transparent
        Me.lR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lR2.ForeColor = System.Drawing.Color.Yellow
        Me.lR2.Location = New System.Drawing.Point(251, 59)
        Me.lR2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lR2.Name = "lR2"
        Me.lR2.Size = New System.Drawing.Size(41, 23)
        Me.lR2.TabIndex = 31
        Me.lR2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lR1
        '
        Me.lR1.BackColor = System.Drawing.Color.Transparent
        Me.lR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lR1.ForeColor = System.Drawing.Color.Yellow
        Me.lR1.Location = New System.Drawing.Point(251, 34)
        Me.lR1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lR1.Name = "lR1"
        Me.lR1.Size = New System.Drawing.Size(41, 23)
        Me.lR1.TabIndex = 30
        Me.lR1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lG6
        '
        Me.lG6.BackColor = System.Drawing.Color.Transparent
        Me.lG6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lG6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lG6.ForeColor = System.Drawing.Color.Yellow
        Me.lG6.Location = New System.Drawing.Point(209, 159)
        Me.lG6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lG6.Name = "lG6"
        Me.lG6.Size = New System.Drawing.Size(41, 23)
        Me.lG6.TabIndex = 29
        Me.lG6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lG5
        '
        Me.lG5.BackColor = System.Drawing.Color.Transparent
        Me.lG5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lG5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lG5.ForeColor = System.Drawing.Color.Yellow
        Me.lG5.Location = New System.Drawing.Point(209, 134)
        Me.lG5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lG5.Name = "lG5"
        Me.lG5.Size = New System.Drawing.Size(41, 23)
        Me.lG5.TabIndex = 28
        Me.lG5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lG4
        '
        Me.lG4.BackColor = System.Drawing.Color.Transparent
        Me.lG4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lG4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lG4.ForeColor = System.Drawing.Color.Yellow
        Me.lG4.Location = New System.Drawing.Point(209, 109)
        Me.lG4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lG4.Name = "lG4"
        Me.lG4.Size = New System.Drawing.Size(41, 23)
        Me.lG4.TabIndex = 27
        Me.lG4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lG3
        '
        Me.lG3.BackColor = System.Drawing.Color.Transparent
        Me.lG3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lG3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lG3.ForeColor = System.Drawing.Color.Yellow
        Me.lG3.Location = New System.Drawing.Point(209, 84)
        Me.lG3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lG3.Name = "lG3"
        Me.lG3.Size = New System.Drawing.Size(41, 23)
        Me.lG3.TabIndex = 26
        Me.lG3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lG2
        '
        Me.lG2.BackColor = System.Drawing.Color.Transparent
        Me.lG2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lG2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lG2.ForeColor = System.Drawing.Color.Yellow
        Me.lG2.Location = New System.Drawing.Point(209, 59)
        Me.lG2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lG2.Name = "lG2"
        Me.lG2.Size = New System.Drawing.Size(41, 23)
        Me.lG2.TabIndex = 25
        Me.lG2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lG1
        '
        Me.lG1.BackColor = System.Drawing.Color.Transparent
        Me.lG1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lG1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lG1.ForeColor = System.Drawing.Color.Yellow
        Me.lG1.Location = New System.Drawing.Point(209, 34)
        Me.lG1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lG1.Name = "lG1"
        Me.lG1.Size = New System.Drawing.Size(41, 23)
        Me.lG1.TabIndex = 24
        Me.lG1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDG6
        '
        Me.lDG6.BackColor = System.Drawing.Color.Transparent
        Me.lDG6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDG6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDG6.ForeColor = System.Drawing.Color.Yellow
        Me.lDG6.Location = New System.Drawing.Point(168, 159)
        Me.lDG6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDG6.Name = "lDG6"
        Me.lDG6.Size = New System.Drawing.Size(41, 23)
        Me.lDG6.TabIndex = 23
        Me.lDG6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDG5
        '
        Me.lDG5.BackColor = System.Drawing.Color.Transparent
        Me.lDG5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDG5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDG5.ForeColor = System.Drawing.Color.Yellow
        Me.lDG5.Location = New System.Drawing.Point(168, 134)
        Me.lDG5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDG5.Name = "lDG5"
        Me.lDG5.Size = New System.Drawing.Size(41, 23)
        Me.lDG5.TabIndex = 22
        Me.lDG5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDG4
        '
        Me.lDG4.BackColor = System.Drawing.Color.Transparent
        Me.lDG4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDG4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDG4.ForeColor = System.Drawing.Color.Yellow
        Me.lDG4.Location = New System.Drawing.Point(168, 109)
        Me.lDG4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDG4.Name = "lDG4"
        Me.lDG4.Size = New System.Drawing.Size(41, 23)
        Me.lDG4.TabIndex = 21
        Me.lDG4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDG3
        '
        Me.lDG3.BackColor = System.Drawing.Color.Transparent
        Me.lDG3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDG3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDG3.ForeColor = System.Drawing.Color.Yellow
        Me.lDG3.Location = New System.Drawing.Point(168, 84)
        Me.lDG3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDG3.Name = "lDG3"
        Me.lDG3.Size = New System.Drawing.Size(41, 23)
        Me.lDG3.TabIndex = 20
        Me.lDG3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDG2
        '
        Me.lDG2.BackColor = System.Drawing.Color.Transparent
        Me.lDG2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDG2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDG2.ForeColor = System.Drawing.Color.Yellow
        Me.lDG2.Location = New System.Drawing.Point(168, 59)
        Me.lDG2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDG2.Name = "lDG2"
        Me.lDG2.Size = New System.Drawing.Size(41, 23)
        Me.lDG2.TabIndex = 19
        Me.lDG2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDG1
        '
        Me.lDG1.BackColor = System.Drawing.Color.Transparent
        Me.lDG1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDG1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDG1.ForeColor = System.Drawing.Color.Yellow
        Me.lDG1.Location = New System.Drawing.Point(168, 34)
        Me.lDG1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDG1.Name = "lDG1"
        Me.lDG1.Size = New System.Drawing.Size(41, 23)
        Me.lDG1.TabIndex = 18
        Me.lDG1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGD6
        '
        Me.lGD6.BackColor = System.Drawing.Color.Transparent
        Me.lGD6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGD6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGD6.ForeColor = System.Drawing.Color.Yellow
        Me.lGD6.Location = New System.Drawing.Point(126, 159)
        Me.lGD6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGD6.Name = "lGD6"
        Me.lGD6.Size = New System.Drawing.Size(41, 23)
        Me.lGD6.TabIndex = 17
        Me.lGD6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGD5
        '
        Me.lGD5.BackColor = System.Drawing.Color.Transparent
        Me.lGD5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGD5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGD5.ForeColor = System.Drawing.Color.Yellow
        Me.lGD5.Location = New System.Drawing.Point(126, 134)
        Me.lGD5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGD5.Name = "lGD5"
        Me.lGD5.Size = New System.Drawing.Size(41, 23)
        Me.lGD5.TabIndex = 16
        Me.lGD5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGD4
        '
        Me.lGD4.BackColor = System.Drawing.Color.Transparent
        Me.lGD4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGD4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGD4.ForeColor = System.Drawing.Color.Yellow
        Me.lGD4.Location = New System.Drawing.Point(126, 109)
        Me.lGD4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGD4.Name = "lGD4"
        Me.lGD4.Size = New System.Drawing.Size(41, 23)
        Me.lGD4.TabIndex = 15
        Me.lGD4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGD3
        '
        Me.lGD3.BackColor = System.Drawing.Color.Transparent
        Me.lGD3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGD3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGD3.ForeColor = System.Drawing.Color.Yellow
        Me.lGD3.Location = New System.Drawing.Point(126, 84)
        Me.lGD3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGD3.Name = "lGD3"
        Me.lGD3.Size = New System.Drawing.Size(41, 23)
        Me.lGD3.TabIndex = 14
        Me.lGD3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGD2
        '
        Me.lGD2.BackColor = System.Drawing.Color.Transparent
        Me.lGD2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGD2.ForeColor = System.Drawing.Color.Yellow
        Me.lGD2.Location = New System.Drawing.Point(126, 59)
        Me.lGD2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGD2.Name = "lGD2"
        Me.lGD2.Size = New System.Drawing.Size(41, 23)
        Me.lGD2.TabIndex = 13
        Me.lGD2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGD1
        '
        Me.lGD1.BackColor = System.Drawing.Color.Transparent
        Me.lGD1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGD1.ForeColor = System.Drawing.Color.Yellow
        Me.lGD1.Location = New System.Drawing.Point(126, 34)
        Me.lGD1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGD1.Name = "lGD1"
        Me.lGD1.Size = New System.Drawing.Size(41, 23)
        Me.lGD1.TabIndex = 12
        Me.lGD1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lS6
        '
        Me.lS6.BackColor = System.Drawing.Color.Transparent
        Me.lS6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lS6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lS6.ForeColor = System.Drawing.Color.Yellow
        Me.lS6.Location = New System.Drawing.Point(84, 159)
        Me.lS6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lS6.Name = "lS6"
        Me.lS6.Size = New System.Drawing.Size(41, 23)
        Me.lS6.TabIndex = 11
        Me.lS6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lS5
        '
        Me.lS5.BackColor = System.Drawing.Color.Transparent
        Me.lS5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lS5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lS5.ForeColor = System.Drawing.Color.Yellow
        Me.lS5.Location = New System.Drawing.Point(84, 134)
        Me.lS5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lS5.Name = "lS5"
        Me.lS5.Size = New System.Drawing.Size(41, 23)
        Me.lS5.TabIndex = 10
        Me.lS5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lS4
        '
        Me.lS4.BackColor = System.Drawing.Color.Transparent
        Me.lS4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lS4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lS4.ForeColor = System.Drawing.Color.Yellow
        Me.lS4.Location = New System.Drawing.Point(84, 109)
        Me.lS4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lS4.Name = "lS4"
        Me.lS4.Size = New System.Drawing.Size(41, 23)
        Me.lS4.TabIndex = 9
        Me.lS4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lS3
        '
        Me.lS3.BackColor = System.Drawing.Color.Transparent
        Me.lS3.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub

End Class
