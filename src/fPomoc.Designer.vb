<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fPomoc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fPomoc))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cPravila = New System.Windows.Forms.Button
        Me.cBodovanje = New System.Windows.Forms.Button
        Me.cOIgri = New System.Windows.Forms.Button
        Me.cZatvori = New System.Windows.Forms.Button
        Me.pPravila = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.pBodovanje = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.label100 = New System.Windows.Forms.Label
        Me.pOIgri = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lVersion = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pPravila.SuspendLayout()
        Me.pBodovanje.SuspendLayout()
        Me.pOIgri.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(142, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(4, 433)
        Me.Panel1.TabIndex = 0
        '
        'cPravila
        '
        Me.cPravila.BackColor = System.Drawing.Color.Green
        Me.cPravila.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cPravila.FlatAppearance.BorderSize = 3
        Me.cPravila.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.cPravila.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cPravila.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cPravila.ForeColor = System.Drawing.Color.White
        Me.cPravila.Location = New System.Drawing.Point(9, 51)
        Me.cPravila.Name = "cPravila"
        Me.cPravila.Size = New System.Drawing.Size(122, 39)
        Me.cPravila.TabIndex = 1
        Me.cPravila.Text = "Pravila"
        Me.cPravila.UseVisualStyleBackColor = False
        '
        'cBodovanje
        '
        Me.cBodovanje.BackColor = System.Drawing.Color.Green
        Me.cBodovanje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cBodovanje.FlatAppearance.BorderSize = 3
        Me.cBodovanje.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.cBodovanje.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cBodovanje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cBodovanje.ForeColor = System.Drawing.Color.White
        Me.cBodovanje.Location = New System.Drawing.Point(9, 90)
        Me.cBodovanje.Name = "cBodovanje"
        Me.cBodovanje.Size = New System.Drawing.Size(122, 39)
        Me.cBodovanje.TabIndex = 2
        Me.cBodovanje.Text = "Bodovanje"
        Me.cBodovanje.UseVisualStyleBackColor = False
        '
        'cOIgri
        '
        Me.cOIgri.BackColor = System.Drawing.Color.Green
        Me.cOIgri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cOIgri.FlatAppearance.BorderSize = 3
        Me.cOIgri.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.cOIgri.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cOIgri.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cOIgri.ForeColor = System.Drawing.Color.White
        Me.cOIgri.Location = New System.Drawing.Point(9, 12)
        Me.cOIgri.Name = "cOIgri"
        Me.cOIgri.Size = New System.Drawing.Size(122, 39)
        Me.cOIgri.TabIndex = 3
        Me.cOIgri.Text = "O igri"
        Me.cOIgri.UseVisualStyleBackColor = False
        '
        'cZatvori
        '
        Me.cZatvori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cZatvori.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cZatvori.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cZatvori.Location = New System.Drawing.Point(9, 391)
        Me.cZatvori.Name = "cZatvori"
        Me.cZatvori.Size = New System.Drawing.Size(122, 35)
        Me.cZatvori.TabIndex = 4
        Me.cZatvori.Text = "&Zatvori"
        Me.cZatvori.UseVisualStyleBackColor = True
        '
        'pPravila
        '
        Me.pPravila.BackColor = System.Drawing.Color.White
        Me.pPravila.Controls.Add(Me.Label8)
        Me.pPravila.Controls.Add(Me.Label7)
        Me.pPravila.Location = New System.Drawing.Point(145, 0)
        Me.pPravila.Name = "pPravila"
        Me.pPravila.Size = New System.Drawing.Size(494, 452)
        Me.pPravila.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(-4, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(492, 36)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Pravila"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(478, 371)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'pBodovanje
        '
        Me.pBodovanje.BackColor = System.Drawing.Color.White
        Me.pBodovanje.Controls.Add(Me.Label10)
        Me.pBodovanje.Controls.Add(Me.label100)
        Me.pBodovanje.Location = New System.Drawing.Point(145, 0)
        Me.pBodovanje.Name = "pBodovanje"
        Me.pBodovanje.Size = New System.Drawing.Size(494, 452)
        Me.pBodovanje.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(478, 371)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'label100
        '
        Me.label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.label100.Location = New System.Drawing.Point(2, 17)
        Me.label100.Name = "label100"
        Me.label100.Size = New System.Drawing.Size(492, 36)
        Me.label100.TabIndex = 2
        Me.label100.Text = "Bodovanje"
        Me.label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pOIgri
        '
        Me.pOIgri.BackColor = System.Drawing.Color.White
        Me.pOIgri.Controls.Add(Me.Label6)
        Me.pOIgri.Controls.Add(Me.Panel3)
        Me.pOIgri.Controls.Add(Me.Panel2)
        Me.pOIgri.Controls.Add(Me.Label5)
        Me.pOIgri.Controls.Add(Me.Label4)
        Me.pOIgri.Controls.Add(Me.Label3)
        Me.pOIgri.Controls.Add(Me.lVersion)
        Me.pOIgri.Controls.Add(Me.Label2)
        Me.pOIgri.Controls.Add(Me.Label1)
        Me.pOIgri.Location = New System.Drawing.Point(145, 0)
        Me.pOIgri.Name = "pOIgri"
        Me.pOIgri.Size = New System.Drawing.Size(494, 452)
        Me.pOIgri.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(-2, 417)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(493, 24)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Copyright (c) 2006 - 2007 Petar Petrović. Sva prava zadržana. "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Location = New System.Drawing.Point(167, 104)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(150, 3)
        Me.Panel3.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.Location = New System.Drawing.Point(167, 291)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(150, 3)
        Me.Panel2.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 307)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(493, 72)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Autor bi bio veoma zahvalan ako biste slali sve Vaše pohvale, kritike, primećene " & _
            "greške, sugestije i sl. na e-mail adresu petar.petrovic@mail.example. Hvala." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pro" & _
            "gram je posvećen mojoj devojci Jeleni."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(465, 178)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(494, 24)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "by Petar Petrović"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lVersion
        '
        Me.lVersion.AutoSize = True
        Me.lVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lVersion.Location = New System.Drawing.Point(259, 55)
        Me.lVersion.Name = "lVersion"
        Me.lVersion.Size = New System.Drawing.Size(32, 16)
        Me.lVersion.TabIndex = 2
        Me.lVersion.Text = "v1.5"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(203, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Verzija:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(494, 37)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "WeldeRio Yamb"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fPomoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSeaGreen
        Me.CancelButton = Me.cZatvori
        Me.ClientSize = New System.Drawing.Size(634, 442)
        Me.Controls.Add(Me.cZatvori)
        Me.Controls.Add(Me.cOIgri)
        Me.Controls.Add(Me.cBodovanje)
        Me.Controls.Add(Me.cPravila)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pOIgri)
        Me.Controls.Add(Me.pBodovanje)
        Me.Controls.Add(Me.pPravila)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fPomoc"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WeldeRio Yamb - Pomoć"
        Me.pPravila.ResumeLayout(False)
        Me.pBodovanje.ResumeLayout(False)
        Me.pOIgri.ResumeLayout(False)
        Me.pOIgri.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cPravila As System.Windows.Forms.Button
    Friend WithEvents cBodovanje As System.Windows.Forms.Button
    Friend WithEvents cOIgri As System.Windows.Forms.Button
    Friend WithEvents cZatvori As System.Windows.Forms.Button
    Friend WithEvents pPravila As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pBodovanje As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents label100 As System.Windows.Forms.Label
    Friend WithEvents pOIgri As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lVersion As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
