Partial Class fYamb2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fYamb2))
        l1SNmax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1SNmax.Name = "l1SNmax"
        l1SNmax.Size = New System.Drawing.Size(41, 23)
        l1SNmax.TabIndex = 60
        l1SNmax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1RMin
        '
        l1RMin.BackColor = System.Drawing.Color.Transparent
        l1RMin.Cursor = System.Windows.Forms.Cursors.Hand
        l1RMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1RMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1RMin.Location = New System.Drawing.Point(251, 234)
        l1RMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1RMin.Name = "l1RMin"
        l1RMin.Size = New System.Drawing.Size(41, 23)
        l1RMin.TabIndex = 59
        l1RMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1RMax
        '
        l1RMax.BackColor = System.Drawing.Color.Transparent
        l1RMax.Cursor = System.Windows.Forms.Cursors.Hand
        l1RMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1RMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1RMax.Location = New System.Drawing.Point(251, 209)
        l1RMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1RMax.Name = "l1RMax"
        l1RMax.Size = New System.Drawing.Size(41, 23)
        l1RMax.TabIndex = 58
        l1RMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GMin
        '
        l1GMin.BackColor = System.Drawing.Color.Transparent
        l1GMin.Cursor = System.Windows.Forms.Cursors.Hand
        l1GMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1GMin.Location = New System.Drawing.Point(209, 234)
        l1GMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GMin.Name = "l1GMin"
        l1GMin.Size = New System.Drawing.Size(41, 23)
        l1GMin.TabIndex = 57
        l1GMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GMax
        '
        l1GMax.BackColor = System.Drawing.Color.Transparent
        l1GMax.Cursor = System.Windows.Forms.Cursors.Hand
        l1GMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1GMax.Location = New System.Drawing.Point(209, 209)
        l1GMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GMax.Name = "l1GMax"
        l1GMax.Size = New System.Drawing.Size(41, 23)
        l1GMax.TabIndex = 56
        l1GMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DGMin
        '
        l1DGMin.BackColor = System.Drawing.Color.Transparent
        l1DGMin.Cursor = System.Windows.Forms.Cursors.Hand
        l1DGMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DGMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1DGMin.Location = New System.Drawing.Point(168, 234)
        l1DGMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DGMin.Name = "l1DGMin"
        l1DGMin.Size = New System.Drawing.Size(41, 23)
        l1DGMin.TabIndex = 55
        l1DGMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DGMax
        '
        l1DGMax.BackColor = System.Drawing.Color.Transparent
        l1DGMax.Cursor = System.Windows.Forms.Cursors.Hand
        l1DGMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DGMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1DGMax.Location = New System.Drawing.Point(168, 209)
        l1DGMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DGMax.Name = "l1DGMax"
        l1DGMax.Size = New System.Drawing.Size(41, 23)
        l1DGMax.TabIndex = 54
        l1DGMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GDMin
        '
        l1GDMin.BackColor = System.Drawing.Color.Transparent
        l1GDMin.Cursor = System.Windows.Forms.Cursors.Hand
        l1GDMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GDMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1GDMin.Location = New System.Drawing.Point(126, 234)
        l1GDMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GDMin.Name = "l1GDMin"
        l1GDMin.Size = New System.Drawing.Size(41, 23)
        l1GDMin.TabIndex = 53
        l1GDMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GDMax
        '
        l1GDMax.BackColor = System.Drawing.Color.Transparent
        l1GDMax.Cursor = System.Windows.Forms.Cursors.Hand
        l1GDMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GDMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1GDMax.Location = New System.Drawing.Point(126, 209)
        l1GDMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GDMax.Name = "l1GDMax"
        l1GDMax.Size = New System.Drawing.Size(41, 23)
        l1GDMax.TabIndex = 52
        l1GDMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SMin
        '
        l1SMin.BackColor = System.Drawing.Color.Transparent
        l1SMin.Cursor = System.Windows.Forms.Cursors.Hand
        l1SMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1SMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1SMin.Location = New System.Drawing.Point(84, 234)
        l1SMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1SMin.Name = "l1SMin"
        l1SMin.Size = New System.Drawing.Size(41, 23)
        l1SMin.TabIndex = 51
        l1SMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SMax
        '
        l1SMax.BackColor = System.Drawing.Color.Transparent
        l1SMax.Cursor = System.Windows.Forms.Cursors.Hand
        l1SMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1SMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1SMax.Location = New System.Drawing.Point(84, 209)
        l1SMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1SMax.Name = "l1SMax"
        l1SMax.Size = New System.Drawing.Size(41, 23)
        l1SMax.TabIndex = 50
        l1SMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DMin
        '
        l1DMin.BackColor = System.Drawing.Color.Transparent
        l1DMin.Cursor = System.Windows.Forms.Cursors.Hand
        l1DMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1DMin.Location = New System.Drawing.Point(42, 234)
        l1DMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DMin.Name = "l1DMin"
        l1DMin.Size = New System.Drawing.Size(41, 23)
        l1DMin.TabIndex = 49
        l1DMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DMax
        '
        l1DMax.BackColor = System.Drawing.Color.Transparent
        l1DMax.Cursor = System.Windows.Forms.Cursors.Hand
        l1DMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        l1DMax.Location = New System.Drawing.Point(42, 209)
        l1DMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DMax.Name = "l1DMax"
        l1DMax.Size = New System.Drawing.Size(41, 23)
        l1DMax.TabIndex = 48
        l1DMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N6
        '
        l1N6.BackColor = System.Drawing.Color.Transparent
        l1N6.Cursor = System.Windows.Forms.Cursors.Hand
        l1N6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1N6.ForeColor = System.Drawing.Color.Yellow
        l1N6.Location = New System.Drawing.Point(334, 159)
        l1N6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1N6.Name = "l1N6"
        l1N6.Size = New System.Drawing.Size(41, 23)
        l1N6.TabIndex = 47
        l1N6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N5
        '
        l1N5.BackColor = System.Drawing.Color.Transparent
        l1N5.Cursor = System.Windows.Forms.Cursors.Hand
        l1N5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1N5.ForeColor = System.Drawing.Color.Yellow
        l1N5.Location = New System.Drawing.Point(334, 134)
        l1N5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1N5.Name = "l1N5"
        l1N5.Size = New System.Drawing.Size(41, 23)
        l1N5.TabIndex = 46
        l1N5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N4
        '
        l1N4.BackColor = System.Drawing.Color.Transparent
        l1N4.Cursor = System.Windows.Forms.Cursors.Hand
        l1N4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1N4.ForeColor = System.Drawing.Color.Yellow
        l1N4.Location = New System.Drawing.Point(334, 109)
        l1N4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1N4.Name = "l1N4"
        l1N4.Size = New System.Drawing.Size(41, 23)
        l1N4.TabIndex = 45
        l1N4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N3
        '
        l1N3.BackColor = System.Drawing.Color.Transparent
        l1N3.Cursor = System.Windows.Forms.Cursors.Hand
        l1N3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1N3.ForeColor = System.Drawing.Color.Yellow
        l1N3.Location = New System.Drawing.Point(334, 84)
        l1N3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1N3.Name = "l1N3"
        l1N3.Size = New System.Drawing.Size(41, 23)
        l1N3.TabIndex = 44
        l1N3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N2
        '
        l1N2.BackColor = System.Drawing.Color.Transparent
        l1N2.Cursor = System.Windows.Forms.Cursors.Hand
        l1N2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1N2.ForeColor = System.Drawing.Color.Yellow
        l1N2.Location = New System.Drawing.Point(334, 59)
        l1N2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1N2.Name = "l1N2"
        l1N2.Size = New System.Drawing.Size(41, 23)
        l1N2.TabIndex = 43
        l1N2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1N1
        '
        l1N1.BackColor = System.Drawing.Color.Transparent
        l1N1.Cursor = System.Windows.Forms.Cursors.Hand
        l1N1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1N1.ForeColor = System.Drawing.Color.Yellow
        l1N1.Location = New System.Drawing.Point(334, 34)
        l1N1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1N1.Name = "l1N1"
        l1N1.Size = New System.Drawing.Size(41, 23)
        l1N1.TabIndex = 42
        l1N1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SN6
        '
        l1SN6.BackColor = System.Drawing.Color.Transparent
        l1SN6.Cursor = System.Windows.Forms.Cursors.Hand
        l1SN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1SN6.ForeColor = System.Drawing.Color.Yellow
        l1SN6.Location = New System.Drawing.Point(293, 159)
        l1SN6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1SN6.Name = "l1SN6"
        l1SN6.Size = New System.Drawing.Size(41, 23)
        l1SN6.TabIndex = 41
        l1SN6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SN5
        '
        l1SN5.BackColor = System.Drawing.Color.Transparent
        l1SN5.Cursor = System.Windows.Forms.Cursors.Hand
        l1SN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1SN5.ForeColor = System.Drawing.Color.Yellow
        l1SN5.Location = New System.Drawing.Point(293, 134)
        l1SN5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1SN5.Name = "l1SN5"
        l1SN5.Size = New System.Drawing.Size(41, 23)
        l1SN5.TabIndex = 40
        l1SN5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SN4
        '
        l1SN4.BackColor = System.Drawing.Color.Transparent
        l1SN4.Cursor = System.Windows.Forms.Cursors.Hand
        l1SN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1SN4.ForeColor = System.Drawing.Color.Yellow
        l1SN4.Location = New System.Drawing.Point(293, 109)
        l1SN4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1SN4.Name = "l1SN4"
        l1SN4.Size = New System.Drawing.Size(41, 23)
        l1SN4.TabIndex = 39
        l1SN4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SN3
        '
        l1SN3.BackColor = System.Drawing.Color.Transparent
        l1SN3.Cursor = System.Windows.Forms.Cursors.Hand
        l1SN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1SN3.ForeColor = System.Drawing.Color.Yellow
        l1SN3.Location = New System.Drawing.Point(293, 84)
        l1SN3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1SN3.Name = "l1SN3"
        l1SN3.Size = New System.Drawing.Size(41, 23)
        l1SN3.TabIndex = 38
        l1SN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SN2
        '
        l1SN2.BackColor = System.Drawing.Color.Transparent
        l1SN2.Cursor = System.Windows.Forms.Cursors.Hand
        l1SN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1SN2.ForeColor = System.Drawing.Color.Yellow
        l1SN2.Location = New System.Drawing.Point(293, 59)
        l1SN2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1SN2.Name = "l1SN2"
        l1SN2.Size = New System.Drawing.Size(41, 23)
        l1SN2.TabIndex = 37
        l1SN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1SN1
        '
        l1SN1.BackColor = System.Drawing.Color.Transparent
        l1SN1.Cursor = System.Windows.Forms.Cursors.Hand
        l1SN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1SN1.ForeColor = System.Drawing.Color.Yellow
        l1SN1.Location = New System.Drawing.Point(293, 34)
        l1SN1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1SN1.Name = "l1SN1"
        l1SN1.Size = New System.Drawing.Size(41, 23)
        l1SN1.TabIndex = 36
        l1SN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R6
        '
        l1R6.BackColor = System.Drawing.Color.Transparent
        l1R6.Cursor = System.Windows.Forms.Cursors.Hand
        l1R6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1R6.ForeColor = System.Drawing.Color.Yellow
        l1R6.Location = New System.Drawing.Point(251, 159)
        l1R6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1R6.Name = "l1R6"
        l1R6.Size = New System.Drawing.Size(41, 23)
        l1R6.TabIndex = 35
        l1R6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R5
        '
        l1R5.BackColor = System.Drawing.Color.Transparent
        l1R5.Cursor = System.Windows.Forms.Cursors.Hand
        l1R5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1R5.ForeColor = System.Drawing.Color.Yellow
        l1R5.Location = New System.Drawing.Point(251, 134)
        l1R5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1R5.Name = "l1R5"
        l1R5.Size = New System.Drawing.Size(41, 23)
        l1R5.TabIndex = 34
        l1R5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R4
        '
        l1R4.BackColor = System.Drawing.Color.Transparent
        l1R4.Cursor = System.Windows.Forms.Cursors.Hand
        l1R4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1R4.ForeColor = System.Drawing.Color.Yellow
        l1R4.Location = New System.Drawing.Point(251, 109)
        l1R4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1R4.Name = "l1R4"
        l1R4.Size = New System.Drawing.Size(41, 23)
        l1R4.TabIndex = 33
        l1R4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R3
        '
        l1R3.BackColor = System.Drawing.Color.Transparent
        l1R3.Cursor = System.Windows.Forms.Cursors.Hand
        l1R3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1R3.ForeColor = System.Drawing.Color.Yellow
        l1R3.Location = New System.Drawing.Point(251, 84)
        l1R3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1R3.Name = "l1R3"
        l1R3.Size = New System.Drawing.Size(41, 23)
        l1R3.TabIndex = 32
        l1R3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R2
        '
        l1R2.BackColor = System.Drawing.Color.Transparent
        l1R2.Cursor = System.Windows.Forms.Cursors.Hand
        l1R2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1R2.ForeColor = System.Drawing.Color.Yellow
        l1R2.Location = New System.Drawing.Point(251, 59)
        l1R2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1R2.Name = "l1R2"
        l1R2.Size = New System.Drawing.Size(41, 23)
        l1R2.TabIndex = 31
        l1R2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1R1
        '
        l1R1.BackColor = System.Drawing.Color.Transparent
        l1R1.Cursor = System.Windows.Forms.Cursors.Hand
        l1R1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1R1.ForeColor = System.Drawing.Color.Yellow
        l1R1.Location = New System.Drawing.Point(251, 34)
        l1R1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1R1.Name = "l1R1"
        l1R1.Size = New System.Drawing.Size(41, 23)
        l1R1.TabIndex = 30
        l1R1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G6
        '
        l1G6.BackColor = System.Drawing.Color.Transparent
        l1G6.Cursor = System.Windows.Forms.Cursors.Hand
        l1G6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1G6.ForeColor = System.Drawing.Color.Yellow
        l1G6.Location = New System.Drawing.Point(209, 159)
        l1G6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1G6.Name = "l1G6"
        l1G6.Size = New System.Drawing.Size(41, 23)
        l1G6.TabIndex = 29
        l1G6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G5
        '
        l1G5.BackColor = System.Drawing.Color.Transparent
        l1G5.Cursor = System.Windows.Forms.Cursors.Hand
        l1G5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1G5.ForeColor = System.Drawing.Color.Yellow
        l1G5.Location = New System.Drawing.Point(209, 134)
        l1G5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1G5.Name = "l1G5"
        l1G5.Size = New System.Drawing.Size(41, 23)
        l1G5.TabIndex = 28
        l1G5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G4
        '
        l1G4.BackColor = System.Drawing.Color.Transparent
        l1G4.Cursor = System.Windows.Forms.Cursors.Hand
        l1G4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1G4.ForeColor = System.Drawing.Color.Yellow
        l1G4.Location = New System.Drawing.Point(209, 109)
        l1G4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1G4.Name = "l1G4"
        l1G4.Size = New System.Drawing.Size(41, 23)
        l1G4.TabIndex = 27
        l1G4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G3
        '
        l1G3.BackColor = System.Drawing.Color.Transparent
        l1G3.Cursor = System.Windows.Forms.Cursors.Hand
        l1G3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1G3.ForeColor = System.Drawing.Color.Yellow
        l1G3.Location = New System.Drawing.Point(209, 84)
        l1G3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1G3.Name = "l1G3"
        l1G3.Size = New System.Drawing.Size(41, 23)
        l1G3.TabIndex = 26
        l1G3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G2
        '
        l1G2.BackColor = System.Drawing.Color.Transparent
        l1G2.Cursor = System.Windows.Forms.Cursors.Hand
        l1G2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1G2.ForeColor = System.Drawing.Color.Yellow
        l1G2.Location = New System.Drawing.Point(209, 59)
        l1G2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1G2.Name = "l1G2"
        l1G2.Size = New System.Drawing.Size(41, 23)
        l1G2.TabIndex = 25
        l1G2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1G1
        '
        l1G1.BackColor = System.Drawing.Color.Transparent
        l1G1.Cursor = System.Windows.Forms.Cursors.Hand
        l1G1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1G1.ForeColor = System.Drawing.Color.Yellow
        l1G1.Location = New System.Drawing.Point(209, 34)
        l1G1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1G1.Name = "l1G1"
        l1G1.Size = New System.Drawing.Size(41, 23)
        l1G1.TabIndex = 24
        l1G1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG6
        '
        l1DG6.BackColor = System.Drawing.Color.Transparent
        l1DG6.Cursor = System.Windows.Forms.Cursors.Hand
        l1DG6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DG6.ForeColor = System.Drawing.Color.Yellow
        l1DG6.Location = New System.Drawing.Point(168, 159)
        l1DG6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DG6.Name = "l1DG6"
        l1DG6.Size = New System.Drawing.Size(41, 23)
        l1DG6.TabIndex = 23
        l1DG6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG5
        '
        l1DG5.BackColor = System.Drawing.Color.Transparent
        l1DG5.Cursor = System.Windows.Forms.Cursors.Hand
        l1DG5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DG5.ForeColor = System.Drawing.Color.Yellow
        l1DG5.Location = New System.Drawing.Point(168, 134)
        l1DG5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DG5.Name = "l1DG5"
        l1DG5.Size = New System.Drawing.Size(41, 23)
        l1DG5.TabIndex = 22
        l1DG5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG4
        '
        l1DG4.BackColor = System.Drawing.Color.Transparent
        l1DG4.Cursor = System.Windows.Forms.Cursors.Hand
        l1DG4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DG4.ForeColor = System.Drawing.Color.Yellow
        l1DG4.Location = New System.Drawing.Point(168, 109)
        l1DG4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DG4.Name = "l1DG4"
        l1DG4.Size = New System.Drawing.Size(41, 23)
        l1DG4.TabIndex = 21
        l1DG4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG3
        '
        l1DG3.BackColor = System.Drawing.Color.Transparent
        l1DG3.Cursor = System.Windows.Forms.Cursors.Hand
        l1DG3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DG3.ForeColor = System.Drawing.Color.Yellow
        l1DG3.Location = New System.Drawing.Point(168, 84)
        l1DG3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DG3.Name = "l1DG3"
        l1DG3.Size = New System.Drawing.Size(41, 23)
        l1DG3.TabIndex = 20
        l1DG3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG2
        '
        l1DG2.BackColor = System.Drawing.Color.Transparent
        l1DG2.Cursor = System.Windows.Forms.Cursors.Hand
        l1DG2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DG2.ForeColor = System.Drawing.Color.Yellow
        l1DG2.Location = New System.Drawing.Point(168, 59)
        l1DG2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DG2.Name = "l1DG2"
        l1DG2.Size = New System.Drawing.Size(41, 23)
        l1DG2.TabIndex = 19
        l1DG2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DG1
        '
        l1DG1.BackColor = System.Drawing.Color.Transparent
        l1DG1.Cursor = System.Windows.Forms.Cursors.Hand
        l1DG1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1DG1.ForeColor = System.Drawing.Color.Yellow
        l1DG1.Location = New System.Drawing.Point(168, 34)
        l1DG1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1DG1.Name = "l1DG1"
        l1DG1.Size = New System.Drawing.Size(41, 23)
        l1DG1.TabIndex = 18
        l1DG1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD6
        '
        l1GD6.BackColor = System.Drawing.Color.Transparent
        l1GD6.Cursor = System.Windows.Forms.Cursors.Hand
        l1GD6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GD6.ForeColor = System.Drawing.Color.Yellow
        l1GD6.Location = New System.Drawing.Point(126, 159)
        l1GD6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GD6.Name = "l1GD6"
        l1GD6.Size = New System.Drawing.Size(41, 23)
        l1GD6.TabIndex = 17
        l1GD6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD5
        '
        l1GD5.BackColor = System.Drawing.Color.Transparent
        l1GD5.Cursor = System.Windows.Forms.Cursors.Hand
        l1GD5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GD5.ForeColor = System.Drawing.Color.Yellow
        l1GD5.Location = New System.Drawing.Point(126, 134)
        l1GD5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GD5.Name = "l1GD5"
        l1GD5.Size = New System.Drawing.Size(41, 23)
        l1GD5.TabIndex = 16
        l1GD5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD4
        '
        l1GD4.BackColor = System.Drawing.Color.Transparent
        l1GD4.Cursor = System.Windows.Forms.Cursors.Hand
        l1GD4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GD4.ForeColor = System.Drawing.Color.Yellow
        l1GD4.Location = New System.Drawing.Point(126, 109)
        l1GD4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GD4.Name = "l1GD4"
        l1GD4.Size = New System.Drawing.Size(41, 23)
        l1GD4.TabIndex = 15
        l1GD4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD3
        '
        l1GD3.BackColor = System.Drawing.Color.Transparent
        l1GD3.Cursor = System.Windows.Forms.Cursors.Hand
        l1GD3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GD3.ForeColor = System.Drawing.Color.Yellow
        l1GD3.Location = New System.Drawing.Point(126, 84)
        l1GD3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GD3.Name = "l1GD3"
        l1GD3.Size = New System.Drawing.Size(41, 23)
        l1GD3.TabIndex = 14
        l1GD3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD2
        '
        l1GD2.BackColor = System.Drawing.Color.Transparent
        l1GD2.Cursor = System.Windows.Forms.Cursors.Hand
        l1GD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GD2.ForeColor = System.Drawing.Color.Yellow
        l1GD2.Location = New System.Drawing.Point(126, 59)
        l1GD2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GD2.Name = "l1GD2"
        l1GD2.Size = New System.Drawing.Size(41, 23)
        l1GD2.TabIndex = 13
        l1GD2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1GD1
        '
        l1GD1.BackColor = System.Drawing.Color.Transparent
        l1GD1.Cursor = System.Windows.Forms.Cursors.Hand
        l1GD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1GD1.ForeColor = System.Drawing.Color.Yellow
        l1GD1.Location = New System.Drawing.Point(126, 34)
        l1GD1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1GD1.Name = "l1GD1"
        l1GD1.Size = New System.Drawing.Size(41, 23)
        l1GD1.TabIndex = 12
        l1GD1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S6
        '
        l1S6.BackColor = System.Drawing.Color.Transparent
        l1S6.Cursor = System.Windows.Forms.Cursors.Hand
        l1S6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1S6.ForeColor = System.Drawing.Color.Yellow
        l1S6.Location = New System.Drawing.Point(84, 159)
        l1S6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1S6.Name = "l1S6"
        l1S6.Size = New System.Drawing.Size(41, 23)
        l1S6.TabIndex = 11
        l1S6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S5
        '
        l1S5.BackColor = System.Drawing.Color.Transparent
        l1S5.Cursor = System.Windows.Forms.Cursors.Hand
        l1S5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1S5.ForeColor = System.Drawing.Color.Yellow
        l1S5.Location = New System.Drawing.Point(84, 134)
        l1S5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1S5.Name = "l1S5"
        l1S5.Size = New System.Drawing.Size(41, 23)
        l1S5.TabIndex = 10
        l1S5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S4
        '
        l1S4.BackColor = System.Drawing.Color.Transparent
        l1S4.Cursor = System.Windows.Forms.Cursors.Hand
        l1S4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1S4.ForeColor = System.Drawing.Color.Yellow
        l1S4.Location = New System.Drawing.Point(84, 109)
        l1S4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1S4.Name = "l1S4"
        l1S4.Size = New System.Drawing.Size(41, 23)
        l1S4.TabIndex = 9
        l1S4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S3
        '
        l1S3.BackColor = System.Drawing.Color.Transparent
        l1S3.Cursor = System.Windows.Forms.Cursors.Hand
        l1S3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1S3.ForeColor = System.Drawing.Color.Yellow
        l1S3.Location = New System.Drawing.Point(84, 84)
        l1S3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1S3.Name = "l1S3"
        l1S3.Size = New System.Drawing.Size(41, 23)
        l1S3.TabIndex = 8
        l1S3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S2
        '
        l1S2.BackColor = System.Drawing.Color.Transparent
        l1S2.Cursor = System.Windows.Forms.Cursors.Hand
        l1S2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1S2.ForeColor = System.Drawing.Color.Yellow
        l1S2.Location = New System.Drawing.Point(84, 59)
        l1S2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1S2.Name = "l1S2"
        l1S2.Size = New System.Drawing.Size(41, 23)
        l1S2.TabIndex = 7
        l1S2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1S1
        '
        l1S1.BackColor = System.Drawing.Color.Transparent
        l1S1.Cursor = System.Windows.Forms.Cursors.Hand
        l1S1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1S1.ForeColor = System.Drawing.Color.Yellow
        l1S1.Location = New System.Drawing.Point(84, 34)
        l1S1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1S1.Name = "l1S1"
        l1S1.Size = New System.Drawing.Size(41, 23)
        l1S1.TabIndex = 6
        l1S1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D6
        '
        l1D6.BackColor = System.Drawing.Color.Transparent
        l1D6.Cursor = System.Windows.Forms.Cursors.Hand
        l1D6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1D6.ForeColor = System.Drawing.Color.Yellow
        l1D6.Location = New System.Drawing.Point(42, 159)
        l1D6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1D6.Name = "l1D6"
        l1D6.Size = New System.Drawing.Size(41, 23)
        l1D6.TabIndex = 5
        l1D6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D5
        '
        l1D5.BackColor = System.Drawing.Color.Transparent
        l1D5.Cursor = System.Windows.Forms.Cursors.Hand
        l1D5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1D5.ForeColor = System.Drawing.Color.Yellow
        l1D5.Location = New System.Drawing.Point(42, 134)
        l1D5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1D5.Name = "l1D5"
        l1D5.Size = New System.Drawing.Size(41, 23)
        l1D5.TabIndex = 4
        l1D5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D4
        '
        l1D4.BackColor = System.Drawing.Color.Transparent
        l1D4.Cursor = System.Windows.Forms.Cursors.Hand
        l1D4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1D4.ForeColor = System.Drawing.Color.Yellow
        l1D4.Location = New System.Drawing.Point(42, 109)
        l1D4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1D4.Name = "l1D4"
        l1D4.Size = New System.Drawing.Size(41, 23)
        l1D4.TabIndex = 3
        l1D4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D3
        '
        l1D3.BackColor = System.Drawing.Color.Transparent
        l1D3.Cursor = System.Windows.Forms.Cursors.Hand
        l1D3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1D3.ForeColor = System.Drawing.Color.Yellow
        l1D3.Location = New System.Drawing.Point(42, 84)
        l1D3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1D3.Name = "l1D3"
        l1D3.Size = New System.Drawing.Size(41, 23)
        l1D3.TabIndex = 2
        l1D3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D2
        '
        l1D2.BackColor = System.Drawing.Color.Transparent
        l1D2.Cursor = System.Windows.Forms.Cursors.Hand
        l1D2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1D2.ForeColor = System.Drawing.Color.Yellow
        l1D2.Location = New System.Drawing.Point(42, 59)
        l1D2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1D2.Name = "l1D2"
        l1D2.Size = New System.Drawing.Size(41, 23)
        l1D2.TabIndex = 1
        l1D2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1D1
        '
        l1D1.BackColor = System.Drawing.Color.Transparent
        l1D1.Cursor = System.Windows.Forms.Cursors.Hand
        l1D1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1D1.ForeColor = System.Drawing.Color.Yellow
        l1D1.Location = New System.Drawing.Point(42, 34)
        l1D1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1D1.Name = "l1D1"
        l1D1.Size = New System.Drawing.Size(41, 23)
        l1D1.TabIndex = 0
        l1D1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Zbir3
        '
        l1Zbir3.BackColor = System.Drawing.Color.MediumBlue
        l1Zbir3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        l1Zbir3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1Zbir3.ForeColor = System.Drawing.Color.White
        l1Zbir3.Location = New System.Drawing.Point(576, 464)
        l1Zbir3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1Zbir3.Name = "l1Zbir3"
        l1Zbir3.Size = New System.Drawing.Size(55, 34)
        l1Zbir3.TabIndex = 164
        l1Zbir3.Text = "0"
        l1Zbir3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Zbir2
        '
        l1Zbir2.BackColor = System.Drawing.Color.MediumBlue
        l1Zbir2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        l1Zbir2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1Zbir2.ForeColor = System.Drawing.Color.White
        l1Zbir2.Location = New System.Drawing.Point(576, 290)
        l1Zbir2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1Zbir2.Name = "l1Zbir2"
        l1Zbir2.Size = New System.Drawing.Size(55, 34)
        l1Zbir2.TabIndex = 163
        l1Zbir2.Text = "0"
        l1Zbir2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Zbir1
        '
        l1Zbir1.BackColor = System.Drawing.Color.MediumBlue
        l1Zbir1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        l1Zbir1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1Zbir1.ForeColor = System.Drawing.Color.White
        l1Zbir1.Location = New System.Drawing.Point(576, 215)
        l1Zbir1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1Zbir1.Name = "l1Zbir1"
        l1Zbir1.Size = New System.Drawing.Size(55, 34)
        l1Zbir1.TabIndex = 162
        l1Zbir1.Text = "0"
        l1Zbir1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZBIR
        '
        l1ZBIR.BackColor = System.Drawing.Color.ForestGreen
        l1ZBIR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        l1ZBIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        l1ZBIR.ForeColor = System.Drawing.Color.Yellow
        l1ZBIR.Location = New System.Drawing.Point(807, 553)
        l1ZBIR.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        l1ZBIR.Name = "l1ZBIR"
        l1ZBIR.Size = New System.Drawing.Size(93, 34)
        l1ZBIR.TabIndex = 165
        l1ZBIR.Text = "0"
        l1ZBIR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lPlayer2
        '
        lPlayer2.Cursor = System.Windows.Forms.Cursors.Hand
        lPlayer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        lPlayer2.ForeColor = System.Drawing.Color.Yellow
        lPlayer2.Location = New System.Drawing.Point(680, 509)
        lPlayer2.Name = "lPlayer2"
        lPlayer2.Size = New System.Drawing.Size(334, 33)
        lPlayer2.TabIndex = 166
        lPlayer2.Text = "Player"
        lPlayer2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tTick
        '
        tTick.Interval = 600
        '
        'tMain
        '
        tMain.Interval = 10
        '
        'cBacaj
        '
        cBacaj.BackColor = System.Drawing.Color.Green
        cBacaj.Cursor = System.Windows.Forms.Cursors.Hand
        cBacaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        cBacaj.ForeColor = System.Drawing.Color.Yellow
        cBacaj.Location = New System.Drawing.Point(426, 370)
        cBacaj.Name = "cBacaj"
        cBacaj.Size = New System.Drawing.Size(164, 39)
        cBacaj.TabIndex = 182
        cBacaj.Text = "Bacaj"
        cBacaj.UseVisualStyleBackColor = False
        '
        'lBacanje
        '
        lBacanje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        lBacanje.Location = New System.Drawing.Point(531, 643)
        lBacanje.Name = "lBacanje"
        lBacanje.Size = New System.Drawing.Size(33, 28)
        lBacanje.TabIndex = 181
        lBacanje.Text = "0"
        lBacanje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Label1.Location = New System.Drawing.Point(456, 649)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(69, 16)
        Label1.TabIndex = 180
        Label1.Text = "Bacanje:"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lB6
        '
        lB6.BackColor = System.Drawing.Color.CadetBlue
        lB6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lB6.Cursor = System.Windows.Forms.Cursors.Hand
        lB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        lB6.ImageList = imgMain
        lB6.Location = New System.Drawing.Point(626, 584)
        lB6.Name = "lB6"
        lB6.Size = New System.Drawing.Size(50, 50)
        lB6.TabIndex = 179
        lB6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgMain
        '
        imgMain.ImageStream = CType(Resources.GetObject("imgMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        imgMain.TransparentColor = System.Drawing.Color.Transparent
        imgMain.Images.SetKeyName(0, "i1")
        imgMain.Images.SetKeyName(1, "i2")
        imgMain.Images.SetKeyName(2, "i3")
        imgMain.Images.SetKeyName(3, "i4")
        imgMain.Images.SetKeyName(4, "i5")
        imgMain.Images.SetKeyName(5, "i6")

    End Sub

End Class
