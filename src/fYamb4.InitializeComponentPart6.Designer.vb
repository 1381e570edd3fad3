Partial Class fYamb4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fYamb4))
        '
        'lS3
        '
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
        'l5
        '
        Me.l5.BackColor = System.Drawing.Color.LightGreen
        Me.l5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l5.Cursor = System.Windows.Forms.Cursors.Default
        Me.l5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l5.ImageList = Me.imgMain
        Me.l5.Location = New System.Drawing.Point(586, 335)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(50, 50)
        Me.l5.TabIndex = 215
        Me.l5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4
        '
        Me.l4.BackColor = System.Drawing.Color.LightGreen
        Me.l4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l4.Cursor = System.Windows.Forms.Cursors.Default
        Me.l4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4.ImageList = Me.imgMain
        Me.l4.Location = New System.Drawing.Point(534, 335)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(50, 50)
        Me.l4.TabIndex = 214
        Me.l4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l3
        '
        Me.l3.BackColor = System.Drawing.Color.LightGreen
        Me.l3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l3.Cursor = System.Windows.Forms.Cursors.Default
        Me.l3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l3.ImageList = Me.imgMain
        Me.l3.Location = New System.Drawing.Point(482, 335)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(50, 50)
        Me.l3.TabIndex = 213
        Me.l3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l2
        '
        Me.l2.BackColor = System.Drawing.Color.LightGreen
        Me.l2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l2.Cursor = System.Windows.Forms.Cursors.Default
        Me.l2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l2.ImageList = Me.imgMain
        Me.l2.Location = New System.Drawing.Point(430, 335)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(50, 50)
        Me.l2.TabIndex = 212
        Me.l2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1
        '
        Me.l1.BackColor = System.Drawing.Color.LightGreen
        Me.l1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l1.Cursor = System.Windows.Forms.Cursors.Default
        Me.l1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1.ImageList = Me.imgMain
        Me.l1.Location = New System.Drawing.Point(378, 335)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(50, 50)
        Me.l1.TabIndex = 211
        Me.l1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tTick1
        '
        Me.tTick1.Interval = 600
        '
        'tMain1
        '
        Me.tMain1.Interval = 10
        '
        'cBacaj1
        '
        Me.cBacaj1.BackColor = System.Drawing.Color.Green
        Me.cBacaj1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cBacaj1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cBacaj1.ForeColor = System.Drawing.Color.Yellow
        Me.cBacaj1.Location = New System.Drawing.Point(331, 553)
        Me.cBacaj1.Name = "cBacaj1"
        Me.cBacaj1.Size = New System.Drawing.Size(164, 39)
        Me.cBacaj1.TabIndex = 229
        Me.cBacaj1.Text = "Bacaj"
        Me.cBacaj1.UseVisualStyleBackColor = False
        '
        'lBacanje1
        '
        Me.lBacanje1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lBacanje1.Location = New System.Drawing.Point(80, 671)
        Me.lBacanje1.Name = "lBacanje1"
        Me.lBacanje1.Size = New System.Drawing.Size(33, 28)
        Me.lBacanje1.TabIndex = 228
        Me.lBacanje1.Text = "0"
        Me.lBacanje1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 677)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 16)
        Me.Label10.TabIndex = 227
        Me.Label10.Text = "Bacanje:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lB26
        '
        Me.lB26.BackColor = System.Drawing.Color.CadetBlue
        Me.lB26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB26.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB26.ImageList = Me.imgMain
        Me.lB26.Location = New System.Drawing.Point(288, 607)
        Me.lB26.Name = "lB26"
        Me.lB26.Size = New System.Drawing.Size(50, 50)
        Me.lB26.TabIndex = 226
        Me.lB26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB25
        '
        Me.lB25.BackColor = System.Drawing.Color.CadetBlue
        Me.lB25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB25.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB25.ImageList = Me.imgMain
        Me.lB25.Location = New System.Drawing.Point(232, 607)
        Me.lB25.Name = "lB25"
        Me.lB25.Size = New System.Drawing.Size(50, 50)
        Me.lB25.TabIndex = 225
        Me.lB25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB24
        '
        Me.lB24.BackColor = System.Drawing.Color.CadetBlue
        Me.lB24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB24.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB24.ImageList = Me.imgMain
        Me.lB24.Location = New System.Drawing.Point(176, 607)
        Me.lB24.Name = "lB24"
        Me.lB24.Size = New System.Drawing.Size(50, 50)
        Me.lB24.TabIndex = 224
        Me.lB24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB23
        '
        Me.lB23.BackColor = System.Drawing.Color.CadetBlue
        Me.lB23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB23.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB23.ImageList = Me.imgMain
        Me.lB23.Location = New System.Drawing.Point(120, 607)
        Me.lB23.Name = "lB23"
        Me.lB23.Size = New System.Drawing.Size(50, 50)
        Me.lB23.TabIndex = 223
        Me.lB23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB22
        '
        Me.lB22.BackColor = System.Drawing.Color.CadetBlue
        Me.lB22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB22.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB22.ImageList = Me.imgMain
        Me.lB22.Location = New System.Drawing.Point(64, 607)
        Me.lB22.Name = "lB22"
        Me.lB22.Size = New System.Drawing.Size(50, 50)
        Me.lB22.TabIndex = 222
        Me.lB22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB21
        '
        Me.lB21.BackColor = System.Drawing.Color.CadetBlue
        Me.lB21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB21.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB21.ImageList = Me.imgMain
        Me.lB21.Location = New System.Drawing.Point(8, 607)
        Me.lB21.Name = "lB21"
        Me.lB21.Size = New System.Drawing.Size(50, 50)
        Me.lB21.TabIndex = 221
        Me.lB21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l25
        '
        Me.l25.BackColor = System.Drawing.Color.LightGreen
        Me.l25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l25.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l25.ImageList = Me.imgMain
        Me.l25.Location = New System.Drawing.Point(262, 547)
        Me.l25.Name = "l25"
        Me.l25.Size = New System.Drawing.Size(50, 50)
        Me.l25.TabIndex = 220
        Me.l25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l24
        '
        Me.l24.BackColor = System.Drawing.Color.LightGreen
        Me.l24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l24.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l24.ImageList = Me.imgMain
        Me.l24.Location = New System.Drawing.Point(205, 547)
        Me.l24.Name = "l24"
        Me.l24.Size = New System.Drawing.Size(50, 50)
        Me.l24.TabIndex = 219
        Me.l24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l23
        '
        Me.l23.BackColor = System.Drawing.Color.LightGreen
        Me.l23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l23.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l23.ImageList = Me.imgMain
        Me.l23.Location = New System.Drawing.Point(148, 547)
        Me.l23.Name = "l23"
        Me.l23.Size = New System.Drawing.Size(50, 50)
        Me.l23.TabIndex = 218
        Me.l23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l22
        '
        Me.l22.BackColor = System.Drawing.Color.LightGreen
        Me.l22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l22.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l22.ImageList = Me.imgMain
        Me.l22.Location = New System.Drawing.Point(91, 547)
        Me.l22.Name = "l22"
        Me.l22.Size = New System.Drawing.Size(50, 50)
        Me.l22.TabIndex = 217
        Me.l22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l21
        '
        Me.l21.BackColor = System.Drawing.Color.LightGreen
        Me.l21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l21.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l21.ImageList = Me.imgMain
        Me.l21.Location = New System.Drawing.Point(34, 547)
        Me.l21.Name = "l21"
        Me.l21.Size = New System.Drawing.Size(50, 50)
        Me.l21.TabIndex = 216
        Me.l21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cIzaberi2
        '
        Me.cIzaberi2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzaberi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cIzaberi2.Location = New System.Drawing.Point(366, 617)
        Me.cIzaberi2.Name = "cIzaberi2"
        Me.cIzaberi2.Size = New System.Drawing.Size(105, 34)
        Me.cIzaberi2.TabIndex = 232
        Me.cIzaberi2.Text = "Izaberi"
        Me.cIzaberi2.UseVisualStyleBackColor = True
        '
        'cIzaberi
        '
        Me.cIzaberi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzaberi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cIzaberi.Location = New System.Drawing.Point(544, 617)
        Me.cIzaberi.Name = "cIzaberi"
        Me.cIzaberi.Size = New System.Drawing.Size(105, 34)
        Me.cIzaberi.TabIndex = 233
        Me.cIzaberi.Text = "Izaberi"
        Me.cIzaberi.UseVisualStyleBackColor = True
        '
        'pct2
        '
        Me.pct2.Image = CType(resources.GetObject("pct2.Image"), System.Drawing.Image)
        Me.pct2.Location = New System.Drawing.Point(591, 33)
        Me.pct2.Name = "pct2"
        Me.pct2.Size = New System.Drawing.Size(38, 39)
        Me.pct2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct2.TabIndex = 234
        Me.pct2.TabStop = False
        Me.pct2.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(505, 513)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(4, 166)
        Me.Panel3.TabIndex = 235
        '
        'lBacanje
        '
        Me.lBacanje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lBacanje.Location = New System.Drawing.Point(528, 305)
        Me.lBacanje.Name = "lBacanje"
        Me.lBacanje.Size = New System.Drawing.Size(33, 28)
        Me.lBacanje.TabIndex = 237
        Me.lBacanje.Text = "0"
        Me.lBacanje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(453, 311)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 16)
        Me.Label3.TabIndex = 236
        Me.Label3.Text = "Bacanje:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lNajava
        '
        Me.lNajava.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNajava.ForeColor = System.Drawing.Color.Maroon
        Me.lNajava.Location = New System.Drawing.Point(510, 395)
        Me.lNajava.Name = "lNajava"
        Me.lNajava.Size = New System.Drawing.Size(63, 28)
        Me.lNajava.TabIndex = 239
        Me.lNajava.Text = "Nema"
        Me.lNajava.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(442, 401)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 16)
        Me.Label4.TabIndex = 238
        Me.Label4.Text = "Najava:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboNajava
        '
        Me.cboNajava.Enabled = False
        Me.cboNajava.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboNajava.FormattingEnabled = True
        Me.cboNajava.Items.AddRange(New Object() {"Nema", "1", "2", "3", "4", "5", "6", "Max", "Min", "2 para", "Triling", "Kenta", "Ful", "Kare", "Yamb"})
        Me.cboNajava.Location = New System.Drawing.Point(376, 672)
        Me.cboNajava.Name = "cboNajava"
        Me.cboNajava.Size = New System.Drawing.Size(119, 24)
        Me.cboNajava.TabIndex = 241
        Me.cboNajava.TabStop = False
        Me.cboNajava.Text = "Nema"
        '
        'cboNajava1
        '
        Me.cboNajava1.Enabled = False
        Me.cboNajava1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboNajava1.FormattingEnabled = True
        Me.cboNajava1.Items.AddRange(New Object() {"Nema", "1", "2", "3", "4", "5", "6", "Max", "Min", "2 para", "Triling", "Kenta", "Ful", "Kare", "Yamb"})
        Me.cboNajava1.Location = New System.Drawing.Point(581, 672)
        Me.cboNajava1.Name = "cboNajava1"
        Me.cboNajava1.Size = New System.Drawing.Size(119, 24)
        Me.cboNajava1.TabIndex = 243
        Me.cboNajava1.TabStop = False
        Me.cboNajava1.Text = "Nema"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(515, 675)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 16)
        Me.Label5.TabIndex = 242
        Me.Label5.Text = "Najava:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(308, 675)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 246
        Me.Label2.Text = "Najava:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lSample
        '
        Me.lSample.BackColor = System.Drawing.Color.Transparent
        Me.lSample.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSample.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lSample.Location = New System.Drawing.Point(382, 161)
        Me.lSample.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSample.Name = "lSample"
        Me.lSample.Size = New System.Drawing.Size(41, 23)
        Me.lSample.TabIndex = 247
        Me.lSample.Text = "sample"
        Me.lSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lSample.Visible = False
        '
        'imgTemp
        '
        Me.imgTemp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgTemp.Location = New System.Drawing.Point(583, 136)
        Me.imgTemp.Name = "imgTemp"
        Me.imgTemp.Size = New System.Drawing.Size(50, 50)
        Me.imgTemp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTemp.TabIndex = 248
        Me.imgTemp.TabStop = False
        Me.imgTemp.WaitOnLoad = True
        Me.imgTemp.Visible = False
        '
        'lPotezi
        '
        Me.lPotezi.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lPotezi.ForeColor = System.Drawing.Color.DarkGreen
        Me.lPotezi.Location = New System.Drawing.Point(425, 136)
        Me.lPotezi.Name = "lPotezi"
        Me.lPotezi.Size = New System.Drawing.Size(164, 34)
        Me.lPotezi.TabIndex = 250
        Me.lPotezi.Text = "224"
        Me.lPotezi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(425, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 18)
        Me.Label6.TabIndex = 249
        Me.Label6.Text = "Preostali broj poteza:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrPotezi
        '
        Me.tmrPotezi.Enabled = True
        Me.tmrPotezi.Tag = "i Dirigovano"
        '
        'tmrFlash
        '
        Me.tmrFlash.Interval = 400
        '
        'panDirigovano
        '
        Me.panDirigovano.BackColor = System.Drawing.Color.Transparent
        Me.panDirigovano.Controls.Add(Me.lDirigovana)
        Me.panDirigovano.Controls.Add(Me.Label7)
        Me.panDirigovano.Location = New System.Drawing.Point(376, 420)
        Me.panDirigovano.Name = "panDirigovano"
        Me.panDirigovano.Size = New System.Drawing.Size(262, 29)
        Me.panDirigovano.TabIndex = 251
        '
        'lDirigovana
        '
        Me.lDirigovana.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDirigovana.ForeColor = System.Drawing.Color.Maroon
        Me.lDirigovana.Location = New System.Drawing.Point(145, 3)
        Me.lDirigovana.Name = "lDirigovana"
        Me.lDirigovana.Size = New System.Drawing.Size(63, 25)
        Me.lDirigovana.TabIndex = 247
        Me.lDirigovana.Text = "Nema"
        Me.lDirigovana.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(55, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 246
        Me.Label7.Text = "Dirigovana:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panVreme
        '
        Me.panVreme.BackColor = System.Drawing.Color.Transparent
        Me.panVreme.Controls.Add(Me.Label13)
        Me.panVreme.Controls.Add(Me.Label12)
        Me.panVreme.Controls.Add(Me.Label11)
        Me.panVreme.Controls.Add(Me.lSecond)
        Me.panVreme.Controls.Add(Me.lMinute)
        Me.panVreme.Controls.Add(Me.lHour)
        Me.panVreme.Location = New System.Drawing.Point(434, 211)
        Me.panVreme.Name = "panVreme"
        Me.panVreme.Size = New System.Drawing.Size(148, 48)
        Me.panVreme.TabIndex = 258
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 18)
        Me.Label13.TabIndex = 263
        Me.Label13.Text = "Trajanje partije:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(91, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 24)
        Me.Label12.TabIndex = 262
        Me.Label12.Text = ":"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(43, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 24)
        Me.Label11.TabIndex = 261
        Me.Label11.Text = ":"
        '
        'lSecond
        '
        Me.lSecond.AutoSize = True
        Me.lSecond.BackColor = System.Drawing.Color.Transparent
        Me.lSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSecond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lSecond.Location = New System.Drawing.Point(107, 23)
        Me.lSecond.Name = "lSecond"
        Me.lSecond.Size = New System.Drawing.Size(32, 24)
        Me.lSecond.TabIndex = 260
        Me.lSecond.Text = "00"
        '
        'lMinute
        '
        Me.lMinute.AutoSize = True
        Me.lMinute.BackColor = System.Drawing.Color.Transparent
        Me.lMinute.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lMinute.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lMinute.Location = New System.Drawing.Point(59, 23)
        Me.lMinute.Name = "lMinute"
        Me.lMinute.Size = New System.Drawing.Size(32, 24)
        Me.lMinute.TabIndex = 259
        Me.lMinute.Text = "00"
        '
        'lHour
        '
        Me.lHour.AutoSize = True
        Me.lHour.BackColor = System.Drawing.Color.Transparent
        Me.lHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lHour.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lHour.Location = New System.Drawing.Point(11, 23)
        Me.lHour.Name = "lHour"
        Me.lHour.Size = New System.Drawing.Size(32, 24)
        Me.lHour.TabIndex = 258
        Me.lHour.Text = "00"
        '
        'tVreme
        '
        Me.tVreme.Enabled = True
        Me.tVreme.Interval = 1000
        '
        'tGameOver
        '
        Me.tGameOver.Enabled = True
        Me.tGameOver.Interval = 1000
        '
        'cdbSave
        '
        Me.cdbSave.DefaultExt = "x4y"
        Me.cdbSave.Filter = "WeldeRio Yamb Game (*.x4y)|*.x4y"
        Me.cdbSave.RestoreDirectory = True
        Me.cdbSave.Title = "Snimi igru..."
        '
        'cdbOpen
        '
        Me.cdbOpen.DefaultExt = "x4y"
        Me.cdbOpen.Filter = "WeldeRio Yamb Game (*.x4y)|*.x4y"
        Me.cdbOpen.Title = "Izaberite snimljenu igru..."
        '
        'Player
        '
        Me.Player.Enabled = True
        Me.Player.Location = New System.Drawing.Point(467, 40)
        Me.Player.Name = "Player"
        Me.Player.OcxState = CType(resources.GetObject("Player.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Player.Size = New System.Drawing.Size(74, 23)
        Me.Player.TabIndex = 259
        Me.Player.TabStop = False
        Me.Player.Visible = False
        '
        'fYamb4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSeaGreen
        Me.ClientSize = New System.Drawing.Size(1014, 708)
        Me.Controls.Add(Me.Player)
        Me.Controls.Add(Me.l1Zbir1)
        Me.Controls.Add(Me.lZbir1)
        Me.Controls.Add(Me.panVreme)
        Me.Controls.Add(Me.panDirigovano)
        Me.Controls.Add(Me.lPotezi)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.imgTemp)
        Me.Controls.Add(Me.lSample)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboNajava1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboNajava)
        Me.Controls.Add(Me.lNajava)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lBacanje)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pct2)
        Me.Controls.Add(Me.cIzaberi)
        Me.Controls.Add(Me.cIzaberi2)
        Me.Controls.Add(Me.cBacaj1)
        Me.Controls.Add(Me.lBacanje1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lB26)
        Me.Controls.Add(Me.lB25)
        Me.Controls.Add(Me.lB24)
        Me.Controls.Add(Me.lB23)
        Me.Controls.Add(Me.lB22)
        Me.Controls.Add(Me.lB21)
        Me.Controls.Add(Me.l25)
        Me.Controls.Add(Me.l24)
        Me.Controls.Add(Me.l23)
        Me.Controls.Add(Me.l22)
        Me.Controls.Add(Me.l21)
        Me.Controls.Add(Me.l5)
        Me.Controls.Add(Me.l4)
        Me.Controls.Add(Me.l3)
        Me.Controls.Add(Me.l2)
        Me.Controls.Add(Me.l1)
        Me.Controls.Add(Me.cBacaj)
        Me.Controls.Add(Me.lBacanje2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lB16)
        Me.Controls.Add(Me.lB15)
        Me.Controls.Add(Me.lB14)
        Me.Controls.Add(Me.lB13)
        Me.Controls.Add(Me.lB12)
        Me.Controls.Add(Me.lB11)
        Me.Controls.Add(Me.l15)
        Me.Controls.Add(Me.l14)
        Me.Controls.Add(Me.l13)
        Me.Controls.Add(Me.l12)
        Me.Controls.Add(Me.l11)
        Me.Controls.Add(Me.pct1)
        Me.Controls.Add(Me.lPlayer2)
        Me.Controls.Add(Me.l1ZBIR)
        Me.Controls.Add(Me.l1Zbir3)
        Me.Controls.Add(Me.l1Zbir2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lPlayer)
        Me.Controls.Add(Me.lZBIR)
        Me.Controls.Add(Me.lZbir3)
        Me.Controls.Add(Me.lZbir2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "fYamb4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WeldeRio Yamb - 4 igrača"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.pct1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.pct2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panDirigovano.ResumeLayout(False)
        Me.panDirigovano.PerformLayout()
        Me.panVreme.ResumeLayout(False)
        Me.panVreme.PerformLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
