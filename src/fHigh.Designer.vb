<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fHigh
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fHigh))
        Me.cClose = New System.Windows.Forms.Button()
        Me.pan12 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lRez10 = New System.Windows.Forms.Label()
        Me.lRez9 = New System.Windows.Forms.Label()
        Me.lRez8 = New System.Windows.Forms.Label()
        Me.lRez7 = New System.Windows.Forms.Label()
        Me.lRez6 = New System.Windows.Forms.Label()
        Me.lNaj10 = New System.Windows.Forms.Label()
        Me.lNaj9 = New System.Windows.Forms.Label()
        Me.lNaj8 = New System.Windows.Forms.Label()
        Me.lNaj7 = New System.Windows.Forms.Label()
        Me.lNaj6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lRez5 = New System.Windows.Forms.Label()
        Me.lRez4 = New System.Windows.Forms.Label()
        Me.lRez3 = New System.Windows.Forms.Label()
        Me.lRez2 = New System.Windows.Forms.Label()
        Me.lRez1 = New System.Windows.Forms.Label()
        Me.lNaj5 = New System.Windows.Forms.Label()
        Me.lNaj4 = New System.Windows.Forms.Label()
        Me.lNaj3 = New System.Windows.Forms.Label()
        Me.lNaj2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lNaj1 = New System.Windows.Forms.Label()
        Me.pan4 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.l4Rez10 = New System.Windows.Forms.Label()
        Me.l4Rez9 = New System.Windows.Forms.Label()
        Me.l4Rez8 = New System.Windows.Forms.Label()
        Me.l4Rez7 = New System.Windows.Forms.Label()
        Me.l4Rez6 = New System.Windows.Forms.Label()
        Me.l4Naj10 = New System.Windows.Forms.Label()
        Me.l4Naj9 = New System.Windows.Forms.Label()
        Me.l4Naj8 = New System.Windows.Forms.Label()
        Me.l4Naj7 = New System.Windows.Forms.Label()
        Me.l4Naj6 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.l4Rez5 = New System.Windows.Forms.Label()
        Me.l4Rez4 = New System.Windows.Forms.Label()
        Me.l4Rez3 = New System.Windows.Forms.Label()
        Me.l4Rez2 = New System.Windows.Forms.Label()
        Me.l4Rez1 = New System.Windows.Forms.Label()
        Me.l4Naj5 = New System.Windows.Forms.Label()
        Me.l4Naj4 = New System.Windows.Forms.Label()
        Me.l4Naj3 = New System.Windows.Forms.Label()
        Me.l4Naj2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.l4Naj1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cObrisi12 = New System.Windows.Forms.Button()
        Me.cObrisi4 = New System.Windows.Forms.Button()
        Me.pan12.SuspendLayout()
        Me.pan4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cClose
        '
        Me.cClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cClose.Location = New System.Drawing.Point(349, 406)
        Me.cClose.Name = "cClose"
        Me.cClose.Size = New System.Drawing.Size(114, 33)
        Me.cClose.TabIndex = 17
        Me.cClose.Text = "Zatvori"
        Me.cClose.UseVisualStyleBackColor = True
        '
        'pan12
        '
        Me.pan12.BackColor = System.Drawing.Color.Transparent
        Me.pan12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan12.Controls.Add(Me.Label1)
        Me.pan12.Controls.Add(Me.Label2)
        Me.pan12.Controls.Add(Me.Label3)
        Me.pan12.Controls.Add(Me.Label4)
        Me.pan12.Controls.Add(Me.Label5)
        Me.pan12.Controls.Add(Me.lRez10)
        Me.pan12.Controls.Add(Me.lRez9)
        Me.pan12.Controls.Add(Me.lRez8)
        Me.pan12.Controls.Add(Me.lRez7)
        Me.pan12.Controls.Add(Me.lRez6)
        Me.pan12.Controls.Add(Me.lNaj10)
        Me.pan12.Controls.Add(Me.lNaj9)
        Me.pan12.Controls.Add(Me.lNaj8)
        Me.pan12.Controls.Add(Me.lNaj7)
        Me.pan12.Controls.Add(Me.lNaj6)
        Me.pan12.Controls.Add(Me.Label11)
        Me.pan12.Controls.Add(Me.Label12)
        Me.pan12.Controls.Add(Me.Label13)
        Me.pan12.Controls.Add(Me.Label14)
        Me.pan12.Controls.Add(Me.Label15)
        Me.pan12.Controls.Add(Me.lRez5)
        Me.pan12.Controls.Add(Me.lRez4)
        Me.pan12.Controls.Add(Me.lRez3)
        Me.pan12.Controls.Add(Me.lRez2)
        Me.pan12.Controls.Add(Me.lRez1)
        Me.pan12.Controls.Add(Me.lNaj5)
        Me.pan12.Controls.Add(Me.lNaj4)
        Me.pan12.Controls.Add(Me.lNaj3)
        Me.pan12.Controls.Add(Me.lNaj2)
        Me.pan12.Controls.Add(Me.Panel2)
        Me.pan12.Controls.Add(Me.Panel1)
        Me.pan12.Controls.Add(Me.lNaj1)
        Me.pan12.ForeColor = System.Drawing.Color.Black
        Me.pan12.Location = New System.Drawing.Point(13, 37)
        Me.pan12.Name = "pan12"
        Me.pan12.Size = New System.Drawing.Size(385, 354)
        Me.pan12.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(3, 298)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 31)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "10."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(11, 267)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 31)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "9."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(11, 236)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 31)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "8."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(11, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 31)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "7."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Yellow
        Me.Label5.Location = New System.Drawing.Point(11, 174)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 31)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "6."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez10
        '
        Me.lRez10.BackColor = System.Drawing.Color.Transparent
        Me.lRez10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez10.ForeColor = System.Drawing.Color.Yellow
        Me.lRez10.Location = New System.Drawing.Point(302, 298)
        Me.lRez10.Name = "lRez10"
        Me.lRez10.Size = New System.Drawing.Size(79, 31)
        Me.lRez10.TabIndex = 43
        Me.lRez10.Text = "0"
        Me.lRez10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez9
        '
        Me.lRez9.BackColor = System.Drawing.Color.Transparent
        Me.lRez9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez9.ForeColor = System.Drawing.Color.Yellow
        Me.lRez9.Location = New System.Drawing.Point(302, 267)
        Me.lRez9.Name = "lRez9"
        Me.lRez9.Size = New System.Drawing.Size(79, 31)
        Me.lRez9.TabIndex = 42
        Me.lRez9.Text = "0"
        Me.lRez9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez8
        '
        Me.lRez8.BackColor = System.Drawing.Color.Transparent
        Me.lRez8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez8.ForeColor = System.Drawing.Color.Yellow
        Me.lRez8.Location = New System.Drawing.Point(302, 236)
        Me.lRez8.Name = "lRez8"
        Me.lRez8.Size = New System.Drawing.Size(79, 31)
        Me.lRez8.TabIndex = 41
        Me.lRez8.Text = "0"
        Me.lRez8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez7
        '
        Me.lRez7.BackColor = System.Drawing.Color.Transparent
        Me.lRez7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez7.ForeColor = System.Drawing.Color.Yellow
        Me.lRez7.Location = New System.Drawing.Point(302, 205)
        Me.lRez7.Name = "lRez7"
        Me.lRez7.Size = New System.Drawing.Size(79, 31)
        Me.lRez7.TabIndex = 40
        Me.lRez7.Text = "0"
        Me.lRez7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez6
        '
        Me.lRez6.BackColor = System.Drawing.Color.Transparent
        Me.lRez6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez6.ForeColor = System.Drawing.Color.Yellow
        Me.lRez6.Location = New System.Drawing.Point(302, 174)
        Me.lRez6.Name = "lRez6"
        Me.lRez6.Size = New System.Drawing.Size(79, 31)
        Me.lRez6.TabIndex = 39
        Me.lRez6.Text = "0"
        Me.lRez6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNaj10
        '
        Me.lNaj10.BackColor = System.Drawing.Color.Transparent
        Me.lNaj10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj10.ForeColor = System.Drawing.Color.Black
        Me.lNaj10.Location = New System.Drawing.Point(57, 298)
        Me.lNaj10.Name = "lNaj10"
        Me.lNaj10.Size = New System.Drawing.Size(230, 31)
        Me.lNaj10.TabIndex = 38
        Me.lNaj10.Text = "Player"
        Me.lNaj10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lNaj9
        '
        Me.lNaj9.BackColor = System.Drawing.Color.Transparent
        Me.lNaj9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj9.ForeColor = System.Drawing.Color.Black
        Me.lNaj9.Location = New System.Drawing.Point(57, 267)
        Me.lNaj9.Name = "lNaj9"
        Me.lNaj9.Size = New System.Drawing.Size(230, 31)
        Me.lNaj9.TabIndex = 37
        Me.lNaj9.Text = "Player"
        Me.lNaj9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lNaj8
        '
        Me.lNaj8.BackColor = System.Drawing.Color.Transparent
        Me.lNaj8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj8.ForeColor = System.Drawing.Color.Black
        Me.lNaj8.Location = New System.Drawing.Point(57, 236)
        Me.lNaj8.Name = "lNaj8"
        Me.lNaj8.Size = New System.Drawing.Size(230, 31)
        Me.lNaj8.TabIndex = 36
        Me.lNaj8.Text = "Player"
        Me.lNaj8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lNaj7
        '
        Me.lNaj7.BackColor = System.Drawing.Color.Transparent
        Me.lNaj7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj7.ForeColor = System.Drawing.Color.Black
        Me.lNaj7.Location = New System.Drawing.Point(57, 205)
        Me.lNaj7.Name = "lNaj7"
        Me.lNaj7.Size = New System.Drawing.Size(230, 31)
        Me.lNaj7.TabIndex = 35
        Me.lNaj7.Text = "Player"
        Me.lNaj7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lNaj6
        '
        Me.lNaj6.BackColor = System.Drawing.Color.Transparent
        Me.lNaj6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj6.ForeColor = System.Drawing.Color.Black
        Me.lNaj6.Location = New System.Drawing.Point(57, 174)
        Me.lNaj6.Name = "lNaj6"
        Me.lNaj6.Size = New System.Drawing.Size(230, 31)
        Me.lNaj6.TabIndex = 34
        Me.lNaj6.Text = "Player"
        Me.lNaj6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Yellow
        Me.Label11.Location = New System.Drawing.Point(11, 143)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 31)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "5."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(11, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 31)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "4."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Yellow
        Me.Label13.Location = New System.Drawing.Point(11, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 31)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "3."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Yellow
        Me.Label14.Location = New System.Drawing.Point(11, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 31)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "2."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Yellow
        Me.Label15.Location = New System.Drawing.Point(11, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 31)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "1."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez5
        '
        Me.lRez5.BackColor = System.Drawing.Color.Transparent
        Me.lRez5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez5.ForeColor = System.Drawing.Color.Yellow
        Me.lRez5.Location = New System.Drawing.Point(302, 143)
        Me.lRez5.Name = "lRez5"
        Me.lRez5.Size = New System.Drawing.Size(79, 31)
        Me.lRez5.TabIndex = 28
        Me.lRez5.Text = "0"
        Me.lRez5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez4
        '
        Me.lRez4.BackColor = System.Drawing.Color.Transparent
        Me.lRez4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez4.ForeColor = System.Drawing.Color.Yellow
        Me.lRez4.Location = New System.Drawing.Point(302, 112)
        Me.lRez4.Name = "lRez4"
        Me.lRez4.Size = New System.Drawing.Size(79, 31)
        Me.lRez4.TabIndex = 27
        Me.lRez4.Text = "0"
        Me.lRez4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez3
        '
        Me.lRez3.BackColor = System.Drawing.Color.Transparent
        Me.lRez3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez3.ForeColor = System.Drawing.Color.Yellow
        Me.lRez3.Location = New System.Drawing.Point(302, 81)
        Me.lRez3.Name = "lRez3"
        Me.lRez3.Size = New System.Drawing.Size(79, 31)
        Me.lRez3.TabIndex = 26
        Me.lRez3.Text = "0"
        Me.lRez3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez2
        '
        Me.lRez2.BackColor = System.Drawing.Color.Transparent
        Me.lRez2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez2.ForeColor = System.Drawing.Color.Yellow
        Me.lRez2.Location = New System.Drawing.Point(302, 50)
        Me.lRez2.Name = "lRez2"
        Me.lRez2.Size = New System.Drawing.Size(79, 31)
        Me.lRez2.TabIndex = 25
        Me.lRez2.Text = "0"
        Me.lRez2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRez1
        '
        Me.lRez1.BackColor = System.Drawing.Color.Transparent
        Me.lRez1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRez1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRez1.ForeColor = System.Drawing.Color.Yellow
        Me.lRez1.Location = New System.Drawing.Point(302, 19)
        Me.lRez1.Name = "lRez1"
        Me.lRez1.Size = New System.Drawing.Size(79, 31)
        Me.lRez1.TabIndex = 24
        Me.lRez1.Text = "0"
        Me.lRez1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNaj5
        '
        Me.lNaj5.BackColor = System.Drawing.Color.Transparent
        Me.lNaj5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj5.ForeColor = System.Drawing.Color.Black
        Me.lNaj5.Location = New System.Drawing.Point(57, 143)
        Me.lNaj5.Name = "lNaj5"
        Me.lNaj5.Size = New System.Drawing.Size(230, 31)
        Me.lNaj5.TabIndex = 23
        Me.lNaj5.Text = "Player"
        Me.lNaj5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lNaj4
        '
        Me.lNaj4.BackColor = System.Drawing.Color.Transparent
        Me.lNaj4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj4.ForeColor = System.Drawing.Color.Black
        Me.lNaj4.Location = New System.Drawing.Point(57, 112)
        Me.lNaj4.Name = "lNaj4"
        Me.lNaj4.Size = New System.Drawing.Size(230, 31)
        Me.lNaj4.TabIndex = 22
        Me.lNaj4.Text = "Player"
        Me.lNaj4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lNaj3
        '
        Me.lNaj3.BackColor = System.Drawing.Color.Transparent
        Me.lNaj3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj3.ForeColor = System.Drawing.Color.Black
        Me.lNaj3.Location = New System.Drawing.Point(57, 81)
        Me.lNaj3.Name = "lNaj3"
        Me.lNaj3.Size = New System.Drawing.Size(230, 31)
        Me.lNaj3.TabIndex = 21
        Me.lNaj3.Text = "Player"
        Me.lNaj3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lNaj2
        '
        Me.lNaj2.BackColor = System.Drawing.Color.Transparent
        Me.lNaj2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj2.ForeColor = System.Drawing.Color.Black
        Me.lNaj2.Location = New System.Drawing.Point(57, 50)
        Me.lNaj2.Name = "lNaj2"
        Me.lNaj2.Size = New System.Drawing.Size(230, 31)
        Me.lNaj2.TabIndex = 20
        Me.lNaj2.Text = "Player"
        Me.lNaj2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(293, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(3, 340)
        Me.Panel2.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(48, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(3, 340)
        Me.Panel1.TabIndex = 18
        '
        'lNaj1
        '
        Me.lNaj1.BackColor = System.Drawing.Color.Transparent
        Me.lNaj1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNaj1.ForeColor = System.Drawing.Color.Black
        Me.lNaj1.Location = New System.Drawing.Point(57, 19)
        Me.lNaj1.Name = "lNaj1"
        Me.lNaj1.Size = New System.Drawing.Size(230, 31)
        Me.lNaj1.TabIndex = 17
        Me.lNaj1.Text = "Player"
        Me.lNaj1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pan4
        '
        Me.pan4.BackColor = System.Drawing.Color.Transparent
        Me.pan4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan4.Controls.Add(Me.Label6)
        Me.pan4.Controls.Add(Me.Label7)
        Me.pan4.Controls.Add(Me.Label8)
        Me.pan4.Controls.Add(Me.Label9)
        Me.pan4.Controls.Add(Me.Label10)
        Me.pan4.Controls.Add(Me.l4Rez10)
        Me.pan4.Controls.Add(Me.l4Rez9)
        Me.pan4.Controls.Add(Me.l4Rez8)
        Me.pan4.Controls.Add(Me.l4Rez7)
        Me.pan4.Controls.Add(Me.l4Rez6)
        Me.pan4.Controls.Add(Me.l4Naj10)
        Me.pan4.Controls.Add(Me.l4Naj9)
        Me.pan4.Controls.Add(Me.l4Naj8)
        Me.pan4.Controls.Add(Me.l4Naj7)
        Me.pan4.Controls.Add(Me.l4Naj6)
        Me.pan4.Controls.Add(Me.Label26)
        Me.pan4.Controls.Add(Me.Label27)
        Me.pan4.Controls.Add(Me.Label28)
        Me.pan4.Controls.Add(Me.Label29)
        Me.pan4.Controls.Add(Me.Label30)
        Me.pan4.Controls.Add(Me.l4Rez5)
        Me.pan4.Controls.Add(Me.l4Rez4)
        Me.pan4.Controls.Add(Me.l4Rez3)
        Me.pan4.Controls.Add(Me.l4Rez2)
        Me.pan4.Controls.Add(Me.l4Rez1)
        Me.pan4.Controls.Add(Me.l4Naj5)
        Me.pan4.Controls.Add(Me.l4Naj4)
        Me.pan4.Controls.Add(Me.l4Naj3)
        Me.pan4.Controls.Add(Me.l4Naj2)
        Me.pan4.Controls.Add(Me.Panel4)
        Me.pan4.Controls.Add(Me.Panel5)
        Me.pan4.Controls.Add(Me.l4Naj1)
        Me.pan4.Location = New System.Drawing.Point(415, 37)
        Me.pan4.Name = "pan4"
        Me.pan4.Size = New System.Drawing.Size(385, 354)
        Me.pan4.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(3, 298)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 31)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "10."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Yellow
        Me.Label7.Location = New System.Drawing.Point(11, 267)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 31)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "9."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Yellow
        Me.Label8.Location = New System.Drawing.Point(11, 236)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 31)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "8."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Yellow
        Me.Label9.Location = New System.Drawing.Point(11, 205)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 31)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "7."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Yellow
        Me.Label10.Location = New System.Drawing.Point(11, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 31)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "6."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez10
        '
        Me.l4Rez10.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez10.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez10.Location = New System.Drawing.Point(302, 298)
        Me.l4Rez10.Name = "l4Rez10"
        Me.l4Rez10.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez10.TabIndex = 43
        Me.l4Rez10.Text = "0"
        Me.l4Rez10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez9
        '
        Me.l4Rez9.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez9.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez9.Location = New System.Drawing.Point(302, 267)
        Me.l4Rez9.Name = "l4Rez9"
        Me.l4Rez9.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez9.TabIndex = 42
        Me.l4Rez9.Text = "0"
        Me.l4Rez9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez8
        '
        Me.l4Rez8.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez8.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez8.Location = New System.Drawing.Point(302, 236)
        Me.l4Rez8.Name = "l4Rez8"
        Me.l4Rez8.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez8.TabIndex = 41
        Me.l4Rez8.Text = "0"
        Me.l4Rez8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez7
        '
        Me.l4Rez7.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez7.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez7.Location = New System.Drawing.Point(302, 205)
        Me.l4Rez7.Name = "l4Rez7"
        Me.l4Rez7.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez7.TabIndex = 40
        Me.l4Rez7.Text = "0"
        Me.l4Rez7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez6
        '
        Me.l4Rez6.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez6.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez6.Location = New System.Drawing.Point(302, 174)
        Me.l4Rez6.Name = "l4Rez6"
        Me.l4Rez6.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez6.TabIndex = 39
        Me.l4Rez6.Text = "0"
        Me.l4Rez6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Naj10
        '
        Me.l4Naj10.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj10.ForeColor = System.Drawing.Color.Black
        Me.l4Naj10.Location = New System.Drawing.Point(57, 298)
        Me.l4Naj10.Name = "l4Naj10"
        Me.l4Naj10.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj10.TabIndex = 38
        Me.l4Naj10.Text = "Player"
        Me.l4Naj10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'l4Naj9
        '
        Me.l4Naj9.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj9.ForeColor = System.Drawing.Color.Black
        Me.l4Naj9.Location = New System.Drawing.Point(57, 267)
        Me.l4Naj9.Name = "l4Naj9"
        Me.l4Naj9.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj9.TabIndex = 37
        Me.l4Naj9.Text = "Player"
        Me.l4Naj9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'l4Naj8
        '
        Me.l4Naj8.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj8.ForeColor = System.Drawing.Color.Black
        Me.l4Naj8.Location = New System.Drawing.Point(57, 236)
        Me.l4Naj8.Name = "l4Naj8"
        Me.l4Naj8.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj8.TabIndex = 36
        Me.l4Naj8.Text = "Player"
        Me.l4Naj8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'l4Naj7
        '
        Me.l4Naj7.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj7.ForeColor = System.Drawing.Color.Black
        Me.l4Naj7.Location = New System.Drawing.Point(57, 205)
        Me.l4Naj7.Name = "l4Naj7"
        Me.l4Naj7.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj7.TabIndex = 35
        Me.l4Naj7.Text = "Player"
        Me.l4Naj7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'l4Naj6
        '
        Me.l4Naj6.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj6.ForeColor = System.Drawing.Color.Black
        Me.l4Naj6.Location = New System.Drawing.Point(57, 174)
        Me.l4Naj6.Name = "l4Naj6"
        Me.l4Naj6.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj6.TabIndex = 34
        Me.l4Naj6.Text = "Player"
        Me.l4Naj6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Yellow
        Me.Label26.Location = New System.Drawing.Point(11, 143)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 31)
        Me.Label26.TabIndex = 33
        Me.Label26.Text = "5."
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Yellow
        Me.Label27.Location = New System.Drawing.Point(11, 112)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 31)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "4."
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Yellow
        Me.Label28.Location = New System.Drawing.Point(11, 81)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 31)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "3."
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Yellow
        Me.Label29.Location = New System.Drawing.Point(11, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 31)
        Me.Label29.TabIndex = 30
        Me.Label29.Text = "2."
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Yellow
        Me.Label30.Location = New System.Drawing.Point(11, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 31)
        Me.Label30.TabIndex = 29
        Me.Label30.Text = "1."
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez5
        '
        Me.l4Rez5.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez5.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez5.Location = New System.Drawing.Point(302, 143)
        Me.l4Rez5.Name = "l4Rez5"
        Me.l4Rez5.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez5.TabIndex = 28
        Me.l4Rez5.Text = "0"
        Me.l4Rez5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez4
        '
        Me.l4Rez4.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez4.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez4.Location = New System.Drawing.Point(302, 112)
        Me.l4Rez4.Name = "l4Rez4"
        Me.l4Rez4.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez4.TabIndex = 27
        Me.l4Rez4.Text = "0"
        Me.l4Rez4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez3
        '
        Me.l4Rez3.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez3.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez3.Location = New System.Drawing.Point(302, 81)
        Me.l4Rez3.Name = "l4Rez3"
        Me.l4Rez3.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez3.TabIndex = 26
        Me.l4Rez3.Text = "0"
        Me.l4Rez3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez2
        '
        Me.l4Rez2.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez2.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez2.Location = New System.Drawing.Point(302, 50)
        Me.l4Rez2.Name = "l4Rez2"
        Me.l4Rez2.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez2.TabIndex = 25
        Me.l4Rez2.Text = "0"
        Me.l4Rez2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Rez1
        '
        Me.l4Rez1.BackColor = System.Drawing.Color.Transparent
        Me.l4Rez1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4Rez1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Rez1.ForeColor = System.Drawing.Color.Yellow
        Me.l4Rez1.Location = New System.Drawing.Point(302, 19)
        Me.l4Rez1.Name = "l4Rez1"
        Me.l4Rez1.Size = New System.Drawing.Size(79, 31)
        Me.l4Rez1.TabIndex = 24
        Me.l4Rez1.Text = "0"
        Me.l4Rez1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4Naj5
        '
        Me.l4Naj5.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj5.ForeColor = System.Drawing.Color.Black
        Me.l4Naj5.Location = New System.Drawing.Point(57, 143)
        Me.l4Naj5.Name = "l4Naj5"
        Me.l4Naj5.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj5.TabIndex = 23
        Me.l4Naj5.Text = "Player"
        Me.l4Naj5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'l4Naj4
        '
        Me.l4Naj4.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj4.ForeColor = System.Drawing.Color.Black
        Me.l4Naj4.Location = New System.Drawing.Point(57, 112)
        Me.l4Naj4.Name = "l4Naj4"
        Me.l4Naj4.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj4.TabIndex = 22
        Me.l4Naj4.Text = "Player"
        Me.l4Naj4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'l4Naj3
        '
        Me.l4Naj3.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj3.ForeColor = System.Drawing.Color.Black
        Me.l4Naj3.Location = New System.Drawing.Point(57, 81)
        Me.l4Naj3.Name = "l4Naj3"
        Me.l4Naj3.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj3.TabIndex = 21
        Me.l4Naj3.Text = "Player"
        Me.l4Naj3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'l4Naj2
        '
        Me.l4Naj2.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj2.ForeColor = System.Drawing.Color.Black
        Me.l4Naj2.Location = New System.Drawing.Point(57, 50)
        Me.l4Naj2.Name = "l4Naj2"
        Me.l4Naj2.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj2.TabIndex = 20
        Me.l4Naj2.Text = "Player"
        Me.l4Naj2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(293, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(3, 340)
        Me.Panel4.TabIndex = 19
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Black
        Me.Panel5.Location = New System.Drawing.Point(48, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(3, 340)
        Me.Panel5.TabIndex = 18
        '
        'l4Naj1
        '
        Me.l4Naj1.BackColor = System.Drawing.Color.Transparent
        Me.l4Naj1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4Naj1.ForeColor = System.Drawing.Color.Black
        Me.l4Naj1.Location = New System.Drawing.Point(57, 19)
        Me.l4Naj1.Name = "l4Naj1"
        Me.l4Naj1.Size = New System.Drawing.Size(230, 31)
        Me.l4Naj1.TabIndex = 17
        Me.l4Naj1.Text = "Player"
        Me.l4Naj1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(523, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(168, 26)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "4 igrača"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(121, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(168, 26)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "1 i 2 igrača"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cObrisi12
        '
        Me.cObrisi12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cObrisi12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cObrisi12.Location = New System.Drawing.Point(12, 412)
        Me.cObrisi12.Name = "cObrisi12"
        Me.cObrisi12.Size = New System.Drawing.Size(114, 20)
        Me.cObrisi12.TabIndex = 22
        Me.cObrisi12.TabStop = False
        Me.cObrisi12.Text = "Obriši"
        Me.cObrisi12.UseVisualStyleBackColor = True
        '
        'cObrisi4
        '
        Me.cObrisi4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cObrisi4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cObrisi4.Location = New System.Drawing.Point(686, 412)
        Me.cObrisi4.Name = "cObrisi4"
        Me.cObrisi4.Size = New System.Drawing.Size(114, 20)
        Me.cObrisi4.TabIndex = 23
        Me.cObrisi4.TabStop = False
        Me.cObrisi4.Text = "Obriši"
        Me.cObrisi4.UseVisualStyleBackColor = True
        '
        'fHigh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSeaGreen
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(813, 459)
        Me.Controls.Add(Me.cObrisi4)
        Me.Controls.Add(Me.cObrisi12)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.pan4)
        Me.Controls.Add(Me.pan12)
        Me.Controls.Add(Me.cClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fHigh"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Najbolji rezultati"
        Me.pan12.ResumeLayout(False)
        Me.pan4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cClose As System.Windows.Forms.Button
    Friend WithEvents pan12 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lRez10 As System.Windows.Forms.Label
    Friend WithEvents lRez9 As System.Windows.Forms.Label
    Friend WithEvents lRez8 As System.Windows.Forms.Label
    Friend WithEvents lRez7 As System.Windows.Forms.Label
    Friend WithEvents lRez6 As System.Windows.Forms.Label
    Friend WithEvents lNaj10 As System.Windows.Forms.Label
    Friend WithEvents lNaj9 As System.Windows.Forms.Label
    Friend WithEvents lNaj8 As System.Windows.Forms.Label
    Friend WithEvents lNaj7 As System.Windows.Forms.Label
    Friend WithEvents lNaj6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lRez5 As System.Windows.Forms.Label
    Friend WithEvents lRez4 As System.Windows.Forms.Label
    Friend WithEvents lRez3 As System.Windows.Forms.Label
    Friend WithEvents lRez2 As System.Windows.Forms.Label
    Friend WithEvents lRez1 As System.Windows.Forms.Label
    Friend WithEvents lNaj5 As System.Windows.Forms.Label
    Friend WithEvents lNaj4 As System.Windows.Forms.Label
    Friend WithEvents lNaj3 As System.Windows.Forms.Label
    Friend WithEvents lNaj2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lNaj1 As System.Windows.Forms.Label
    Friend WithEvents pan4 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents l4Rez10 As System.Windows.Forms.Label
    Friend WithEvents l4Rez9 As System.Windows.Forms.Label
    Friend WithEvents l4Rez8 As System.Windows.Forms.Label
    Friend WithEvents l4Rez7 As System.Windows.Forms.Label
    Friend WithEvents l4Rez6 As System.Windows.Forms.Label
    Friend WithEvents l4Naj10 As System.Windows.Forms.Label
    Friend WithEvents l4Naj9 As System.Windows.Forms.Label
    Friend WithEvents l4Naj8 As System.Windows.Forms.Label
    Friend WithEvents l4Naj7 As System.Windows.Forms.Label
    Friend WithEvents l4Naj6 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents l4Rez5 As System.Windows.Forms.Label
    Friend WithEvents l4Rez4 As System.Windows.Forms.Label
    Friend WithEvents l4Rez3 As System.Windows.Forms.Label
    Friend WithEvents l4Rez2 As System.Windows.Forms.Label
    Friend WithEvents l4Rez1 As System.Windows.Forms.Label
    Friend WithEvents l4Naj5 As System.Windows.Forms.Label
    Friend WithEvents l4Naj4 As System.Windows.Forms.Label
    Friend WithEvents l4Naj3 As System.Windows.Forms.Label
    Friend WithEvents l4Naj2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents l4Naj1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cObrisi12 As System.Windows.Forms.Button
    Friend WithEvents cObrisi4 As System.Windows.Forms.Button
End Class
