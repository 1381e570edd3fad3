Partial Class fYamb2
    Inherits System.Windows.Forms.Form

    'NOTE: The następujący procedura jest wymagana
    'Może być modyfikowana, używając programu Windows Form Designer.  
    'Nie należy modyfikować przy użyciu edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fYamb2))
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
        Me.lN6.Location = New System.Drawing.Point(334, 159)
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
        Me.lN5.Location = New System.Drawing.Point(334, 134)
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
        Me.lN4.Location = New System.Drawing.Point(334, 109)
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
        Me.lN3.Location = New System.Drawing.Point(334, 84)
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
        Me.lN2.Location = New System.Drawing.Point(334, 59)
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
        Me.lN1.Location = New System.Drawing.Point(334, 34)
        Me.lN1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN1.Name = "lN1"
        Me.lN1.Size = New System.Drawing.Size(41, 23)
        Me.lN1.TabIndex = 42
        Me.lN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSN6
        '
        Me.lSN6.BackColor = System.Drawing.Color.Transparent
        Me.lSN6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSN6.ForeColor = System.Drawing.Color.Yellow
        Me.lSN6.Location = New System.Drawing.Point(293, 159)
        Me.lSN6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSN6.Name = "lSN6"
        Me.lSN6.Size = New System.Drawing.Size(41, 23)
        Me.lSN6.TabIndex = 41
        Me.lSN6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSN5
        '
        Me.lSN5.BackColor = System.Drawing.Color.Transparent
        Me.lSN5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSN5.ForeColor = System.Drawing.Color.Yellow
        Me.lSN5.Location = New System.Drawing.Point(293, 134)
        Me.lSN5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSN5.Name = "lSN5"
        Me.lSN5.Size = New System.Drawing.Size(41, 23)
        Me.lSN5.TabIndex = 40
        Me.lSN5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSN4
        '
        Me.lSN4.BackColor = System.Drawing.Color.Transparent
        Me.lSN4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSN4.ForeColor = System.Drawing.Color.Yellow
        Me.lSN4.Location = New System.Drawing.Point(293, 109)
        Me.lSN4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSN4.Name = "lSN4"
        Me.lSN4.Size = New System.Drawing.Size(41, 23)
        Me.lSN4.TabIndex = 39
        Me.lSN4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSN3
        '
        Me.lSN3.BackColor = System.Drawing.Color.Transparent
        Me.lSN3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSN3.ForeColor = System.Drawing.Color.Yellow
        Me.lSN3.Location = New System.Drawing.Point(293, 84)
        Me.lSN3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSN3.Name = "lSN3"
        Me.lSN3.Size = New System.Drawing.Size(41, 23)
        Me.lSN3.TabIndex = 38
        Me.lSN3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSN2
        '
        Me.lSN2.BackColor = System.Drawing.Color.Transparent
        Me.lSN2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSN2.ForeColor = System.Drawing.Color.Yellow
        Me.lSN2.Location = New System.Drawing.Point(293, 59)
        Me.lSN2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSN2.Name = "lSN2"
        Me.lSN2.Size = New System.Drawing.Size(41, 23)
        Me.lSN2.TabIndex = 37
        Me.lSN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSN1
        '
        Me.lSN1.BackColor = System.Drawing.Color.Transparent
        Me.lSN1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSN1.ForeColor = System.Drawing.Color.Yellow
        Me.lSN1.Location = New System.Drawing.Point(293, 34)
        Me.lSN1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSN1.Name = "lSN1"
        Me.lSN1.Size = New System.Drawing.Size(41, 23)
        Me.lSN1.TabIndex = 36
        Me.lSN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.lS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lS3.ForeColor = System.Drawing.Color.Yellow
        Me.lS3.Location = New System.Drawing.Point(84, 84)
        Me.lS3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lS3.Name = "lS3"
        Me.lS3.Size = New System.Drawing.Size(41, 23)
        Me.lS3.TabIndex = 8
        Me.lS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lS2
        '
        Me.lS2.BackColor = System.Drawing.Color.Transparent
        Me.lS2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lS2.ForeColor = System.Drawing.Color.Yellow
        Me.lS2.Location = New System.Drawing.Point(84, 59)
        Me.lS2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lS2.Name = "lS2"
        Me.lS2.Size = New System.Drawing.Size(41, 23)
        Me.lS2.TabIndex = 7
        Me.lS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lS1
        '
        Me.lS1.BackColor = System.Drawing.Color.Transparent
        Me.lS1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lS1.ForeColor = System.Drawing.Color.Yellow
        Me.lS1.Location = New System.Drawing.Point(84, 34)
        Me.lS1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lS1.Name = "lS1"
        Me.lS1.Size = New System.Drawing.Size(41, 23)
        Me.lS1.TabIndex = 6
        Me.lS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lD6
        '
        Me.lD6.BackColor = System.Drawing.Color.Transparent
        Me.lD6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lD6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lD6.ForeColor = System.Drawing.Color.Yellow
        Me.lD6.Location = New System.Drawing.Point(42, 159)
        Me.lD6.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lD6.Name = "lD6"
        Me.lD6.Size = New System.Drawing.Size(41, 23)
        Me.lD6.TabIndex = 5
        Me.lD6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lD5
        '
        Me.lD5.BackColor = System.Drawing.Color.Transparent
        Me.lD5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lD5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lD5.ForeColor = System.Drawing.Color.Yellow
        Me.lD5.Location = New System.Drawing.Point(42, 134)
        Me.lD5.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lD5.Name = "lD5"
        Me.lD5.Size = New System.Drawing.Size(41, 23)
        Me.lD5.TabIndex = 4
        Me.lD5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lD4
        '
        Me.lD4.BackColor = System.Drawing.Color.Transparent
        Me.lD4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lD4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lD4.ForeColor = System.Drawing.Color.Yellow
        Me.lD4.Location = New System.Drawing.Point(42, 109)
        Me.lD4.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lD4.Name = "lD4"
        Me.lD4.Size = New System.Drawing.Size(41, 23)
        Me.lD4.TabIndex = 3
        Me.lD4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lD3
        '
        Me.lD3.BackColor = System.Drawing.Color.Transparent
        Me.lD3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lD3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lD3.ForeColor = System.Drawing.Color.Yellow
        Me.lD3.Location = New System.Drawing.Point(42, 84)
        Me.lD3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lD3.Name = "lD3"
        Me.lD3.Size = New System.Drawing.Size(41, 23)
        Me.lD3.TabIndex = 2
        Me.lD3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lD2
        '
        Me.lD2.BackColor = System.Drawing.Color.Transparent
        Me.lD2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lD2.ForeColor = System.Drawing.Color.Yellow
        Me.lD2.Location = New System.Drawing.Point(42, 59)
        Me.lD2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lD2.Name = "lD2"
        Me.lD2.Size = New System.Drawing.Size(41, 23)
        Me.lD2.TabIndex = 1
        Me.lD2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lD1
        '
        Me.lD1.BackColor = System.Drawing.Color.Transparent
        Me.lD1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lD1.ForeColor = System.Drawing.Color.Yellow
        Me.lD1.Location = New System.Drawing.Point(42, 34)
        Me.lD1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lD1.Name = "lD1"
        Me.lD1.Size = New System.Drawing.Size(41, 23)
        Me.lD1.TabIndex = 0
        Me.lD1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Green
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.SN1)
        Me.Panel2.Controls.Add(Me.l1Z3N)
        Me.Panel2.Controls.Add(Me.l1Z3SN)
        Me.Panel2.Controls.Add(Me.l1Z3R)
        Me.Panel2.Controls.Add(Me.l1Z3G)
        Me.Panel2.Controls.Add(Me.l1Z3DG)
        Me.Panel2.Controls.Add(Me.l1Z3GD)
        Me.Panel2.Controls.Add(Me.l1Z3S)
        Me.Panel2.Controls.Add(Me.l1Z3D)
        Me.Panel2.Controls.Add(Me.l1Z2N)
        Me.Panel2.Controls.Add(Me.l1Z2SN)
        Me.Panel2.Controls.Add(Me.l1Z2R)
        Me.Panel2.Controls.Add(Me.l1Z2g)
        Me.Panel2.Controls.Add(Me.l1Z2DG)
        Me.Panel2.Controls.Add(Me.l1Z2GD)
        Me.Panel2.Controls.Add(Me.l1Z2S)
        Me.Panel2.Controls.Add(Me.l1Z2D)
        Me.Panel2.Controls.Add(Me.l1ZN)
        Me.Panel2.Controls.Add(Me.l1ZSN)
        Me.Panel2.Controls.Add(Me.l1ZR)
        Me.Panel2.Controls.Add(Me.l1ZG)
        Me.Panel2.Controls.Add(Me.l1ZDG)
        Me.Panel2.Controls.Add(Me.l1ZGD)
        Me.Panel2.Controls.Add(Me.l1ZS)
        Me.Panel2.Controls.Add(Me.l1ZD)
        Me.Panel2.Controls.Add(Me.l1NYamb)
        Me.Panel2.Controls.Add(Me.l1NKare)
        Me.Panel2.Controls.Add(Me.l1NFul)
        Me.Panel2.Controls.Add(Me.l1NKenta)
        Me.Panel2.Controls.Add(Me.l1NTriling)
        Me.Panel2.Controls.Add(Me.l1N2para)
        Me.Panel2.Controls.Add(Me.l1SNYamb)
        Me.Panel2.Controls.Add(Me.l1SNKare)
        Me.Panel2.Controls.Add(Me.l1SNFul)
        Me.Panel2.Controls.Add(Me.l1SNKenta)
        Me.Panel2.Controls.Add(Me.l1SNTriling)
        Me.Panel2.Controls.Add(Me.l1SN2para)
        Me.Panel2.Controls.Add(Me.l1RYamb)
        Me.Panel2.Controls.Add(Me.l1RKare)
        Me.Panel2.Controls.Add(Me.l1RFul)
        Me.Panel2.Controls.Add(Me.l1RKenta)
        Me.Panel2.Controls.Add(Me.l1RTriling)
        Me.Panel2.Controls.Add(Me.l1R2para)
        Me.Panel2.Controls.Add(Me.l1GYamb)
        Me.Panel2.Controls.Add(Me.l1Gkare)
        Me.Panel2.Controls.Add(Me.l1GFul)
        Me.Panel2.Controls.Add(Me.l1GKenta)
        Me.Panel2.Controls.Add(Me.l1GTriling)
        Me.Panel2.Controls.Add(Me.l1G2para)
        Me.Panel2.Controls.Add(Me.l1DGYamb)
        Me.Panel2.Controls.Add(Me.l1DGKare)
        Me.Panel2.Controls.Add(Me.l1DGFul)
        Me.Panel2.Controls.Add(Me.l1DGKenta)
        Me.Panel2.Controls.Add(Me.l1DGTriling)
        Me.Panel2.Controls.Add(Me.l1DG2para)
        Me.Panel2.Controls.Add(Me.l1GDYamb)
        Me.Panel2.Controls.Add(Me.l1GDKare)
        Me.Panel2.Controls.Add(Me.l1GDFul)
        Me.Panel2.Controls.Add(Me.l1GDKenta)
        Me.Panel2.Controls.Add(Me.l1GDTriling)
        Me.Panel2.Controls.Add(Me.l1GD2para)
        Me.Panel2.Controls.Add(Me.l1SYamb)
        Me.Panel2.Controls.Add(Me.l1SKare)
        Me.Panel2.Controls.Add(Me.l1SFul)
        Me.Panel2.Controls.Add(Me.l1SKenta)
        Me.Panel2.Controls.Add(Me.l1STriling)
        Me.Panel2.Controls.Add(Me.l1S2para)
        Me.Panel2.Controls.Add(Me.l1DYamb)
        Me.Panel2.Controls.Add(Me.l1DKare)
        Me.Panel2.Controls.Add(Me.l1DFul)
        Me.Panel2.Controls.Add(Me.l1DKenta)
        Me.Panel2.Controls.Add(Me.l1DTriling)
        Me.Panel2.Controls.Add(Me.l1D2para)
        Me.Panel2.Controls.Add(Me.l1NMin)
        Me.Panel2.Controls.Add(Me.l1NMax)
        Me.Panel2.Controls.Add(Me.l1SNMin)
        Me.Panel2.Controls.Add(Me.l1SNmax)
        Me.Panel2.Controls.Add(Me.l1RMin)
        Me.Panel2.Controls.Add(Me.l1RMax)
        Me.Panel2.Controls.Add(Me.l1GMin)
        Me.Panel2.Controls.Add(Me.l1GMax)
        Me.Panel2.Controls.Add(Me.l1DGMin)
        Me.Panel2.Controls.Add(Me.l1DGMax)
        Me.Panel2.Controls.Add(Me.l1GDMin)
        Me.Panel2.Controls.Add(Me.l1GDMax)
        Me.Panel2.Controls.Add(Me.l1SMin)
        Me.Panel2.Controls.Add(Me.l1SMax)
        Me.Panel2.Controls.Add(Me.l1DMin)
        Me.Panel2.Controls.Add(Me.l1DMax)
        Me.Panel2.Controls.Add(Me.l1N6)
        Me.Panel2.Controls.Add(Me.l1N5)
        Me.Panel2.Controls.Add(Me.l1N4)
        Me.Panel2.Controls.Add(Me.l1N3)
        Me.Panel2.Controls.Add(Me.l1N2)
        Me.Panel2.Controls.Add(Me.l1N1)
        Me.Panel2.Controls.Add(Me.l1SN6)
        Me.Panel2.Controls.Add(Me.l1SN5)
        Me.Panel2.Controls.Add(Me.l1SN4)
        Me.Panel2.Controls.Add(Me.l1SN3)
        Me.Panel2.Controls.Add(Me.l1SN2)
        Me.Panel2.Controls.Add(Me.l1SN1)
        Me.Panel2.Controls.Add(Me.l1R6)
        Me.Panel2.Controls.Add(Me.l1R5)
        Me.Panel2.Controls.Add(Me.l1R4)
        Me.Panel2.Controls.Add(Me.l1R3)
        Me.Panel2.Controls.Add(Me.l1R2)
        Me.Panel2.Controls.Add(Me.l1R1)
        Me.Panel2.Controls.Add(Me.l1G6)
        Me.Panel2.Controls.Add(Me.l1G5)
        Me.Panel2.Controls.Add(Me.l1G4)
        Me.Panel2.Controls.Add(Me.l1G3)
        Me.Panel2.Controls.Add(Me.l1G2)
        Me.Panel2.Controls.Add(Me.l1G1)
        Me.Panel2.Controls.Add(Me.l1DG6)
        Me.Panel2.Controls.Add(Me.l1DG5)
        Me.Panel2.Controls.Add(Me.l1DG4)
        Me.Panel2.Controls.Add(Me.l1DG3)
        Me.Panel2.Controls.Add(Me.l1DG2)
        Me.Panel2.Controls.Add(Me.l1DG1)
        Me.Panel2.Controls.Add(Me.l1GD6)
        Me.Panel2.Controls.Add(Me.l1GD5)
        Me.Panel2.Controls.Add(Me.l1GD4)
        Me.Panel2.Controls.Add(Me.l1GD3)
        Me.Panel2.Controls.Add(Me.l1GD2)
        Me.Panel2.Controls.Add(Me.l1GD1)
        Me.Panel2.Controls.Add(Me.l1S6)
        Me.Panel2.Controls.Add(Me.l1S5)
        Me.Panel2.Controls.Add(Me.l1S4)
        Me.Panel2.Controls.Add(Me.l1S3)
        Me.Panel2.Controls.Add(Me.l1S2)
        Me.Panel2.Controls.Add(Me.l1S1)
        Me.Panel2.Controls.Add(Me.l1D6)
        Me.Panel2.Controls.Add(Me.l1D5)
        Me.Panel2.Controls.Add(Me.l1D4)
        Me.Panel2.Controls.Add(Me.l1D3)
        Me.Panel2.Controls.Add(Me.l1D2)
        Me.Panel2.Controls.Add(Me.l1D1)
        Me.Panel2.Location = New System.Drawing.Point(638, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(375, 459)
        Me.Panel2.TabIndex = 161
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
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Red
        Me.Panel4.Location = New System.Drawing.Point(169, 429)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(39, 2)
        Me.Panel4.TabIndex = 144
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Red
        Me.Panel3.Location = New System.Drawing.Point(169, 34)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(39, 2)
        Me.Panel3.TabIndex = 143
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Red
        Me.Panel7.Location = New System.Drawing.Point(210, 429)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(39, 2)
        Me.Panel7.TabIndex = 142
        '
        'SN1
        '
        Me.SN1.BackColor = System.Drawing.Color.Green
        Me.SN1.Controls.Add(Me.Label3)
        Me.SN1.Location = New System.Drawing.Point(293, 1)
        Me.SN1.Name = "SN1"
        Me.SN1.Size = New System.Drawing.Size(39, 32)
        Me.SN1.TabIndex = 136
        Me.SN1.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(0, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 27)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "SN"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Z3N
        '
        Me.l1Z3N.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Z3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Z3N.ForeColor = System.Drawing.Color.White
        Me.l1Z3N.Location = New System.Drawing.Point(335, 434)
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
        Me.l1Z3SN.Location = New System.Drawing.Point(293, 434)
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
    End Sub

End Class
