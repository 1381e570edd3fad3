<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fCustom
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fCustom))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cdbOpen = New System.Windows.Forms.OpenFileDialog
        Me.pct1 = New System.Windows.Forms.PictureBox
        Me.pct2 = New System.Windows.Forms.PictureBox
        Me.pct3 = New System.Windows.Forms.PictureBox
        Me.pct4 = New System.Windows.Forms.PictureBox
        Me.pct5 = New System.Windows.Forms.PictureBox
        Me.pct6 = New System.Windows.Forms.PictureBox
        Me.cZatvori = New System.Windows.Forms.Button
        Me.txt1 = New System.Windows.Forms.TextBox
        Me.txt2 = New System.Windows.Forms.TextBox
        Me.txt3 = New System.Windows.Forms.TextBox
        Me.txt4 = New System.Windows.Forms.TextBox
        Me.txt5 = New System.Windows.Forms.TextBox
        Me.txt6 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cIzaberi1 = New System.Windows.Forms.Button
        Me.cIzaberi2 = New System.Windows.Forms.Button
        Me.cIzaberi3 = New System.Windows.Forms.Button
        Me.cIzaberi4 = New System.Windows.Forms.Button
        Me.cIzaberi5 = New System.Windows.Forms.Button
        Me.cIzaberi6 = New System.Windows.Forms.Button
        CType(Me.pct1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 398)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(450, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Kockice treba da budu formata jpg ili bmp i veličine 50x50!"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cdbOpen
        '
        Me.cdbOpen.Filter = "Slike (*.jpg, *.bmp)|*.jpg;*.bmp;*.jpeg"
        Me.cdbOpen.Title = "Izaberite sliku"
        '
        'pct1
        '
        Me.pct1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct1.Location = New System.Drawing.Point(388, 12)
        Me.pct1.Name = "pct1"
        Me.pct1.Size = New System.Drawing.Size(50, 50)
        Me.pct1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct1.TabIndex = 1
        Me.pct1.TabStop = False
        '
        'pct2
        '
        Me.pct2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct2.Location = New System.Drawing.Point(388, 68)
        Me.pct2.Name = "pct2"
        Me.pct2.Size = New System.Drawing.Size(50, 50)
        Me.pct2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct2.TabIndex = 2
        Me.pct2.TabStop = False
        '
        'pct3
        '
        Me.pct3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct3.Location = New System.Drawing.Point(388, 124)
        Me.pct3.Name = "pct3"
        Me.pct3.Size = New System.Drawing.Size(50, 50)
        Me.pct3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct3.TabIndex = 3
        Me.pct3.TabStop = False
        '
        'pct4
        '
        Me.pct4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct4.Location = New System.Drawing.Point(388, 180)
        Me.pct4.Name = "pct4"
        Me.pct4.Size = New System.Drawing.Size(50, 50)
        Me.pct4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct4.TabIndex = 4
        Me.pct4.TabStop = False
        '
        'pct5
        '
        Me.pct5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct5.Location = New System.Drawing.Point(388, 236)
        Me.pct5.Name = "pct5"
        Me.pct5.Size = New System.Drawing.Size(50, 50)
        Me.pct5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct5.TabIndex = 5
        Me.pct5.TabStop = False
        '
        'pct6
        '
        Me.pct6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct6.Location = New System.Drawing.Point(388, 292)
        Me.pct6.Name = "pct6"
        Me.pct6.Size = New System.Drawing.Size(50, 50)
        Me.pct6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct6.TabIndex = 6
        Me.pct6.TabStop = False
        '
        'cZatvori
        '
        Me.cZatvori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cZatvori.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cZatvori.Location = New System.Drawing.Point(169, 360)
        Me.cZatvori.Name = "cZatvori"
        Me.cZatvori.Size = New System.Drawing.Size(113, 35)
        Me.cZatvori.TabIndex = 7
        Me.cZatvori.Text = "&Zatvori"
        Me.cZatvori.UseVisualStyleBackColor = True
        '
        'txt1
        '
        Me.txt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt1.Location = New System.Drawing.Point(30, 26)
        Me.txt1.Name = "txt1"
        Me.txt1.Size = New System.Drawing.Size(270, 22)
        Me.txt1.TabIndex = 8
        '
        'txt2
        '
        Me.txt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt2.Location = New System.Drawing.Point(30, 82)
        Me.txt2.Name = "txt2"
        Me.txt2.Size = New System.Drawing.Size(270, 22)
        Me.txt2.TabIndex = 9
        '
        'txt3
        '
        Me.txt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt3.Location = New System.Drawing.Point(30, 138)
        Me.txt3.Name = "txt3"
        Me.txt3.Size = New System.Drawing.Size(270, 22)
        Me.txt3.TabIndex = 10
        '
        'txt4
        '
        Me.txt4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt4.Location = New System.Drawing.Point(30, 194)
        Me.txt4.Name = "txt4"
        Me.txt4.Size = New System.Drawing.Size(270, 22)
        Me.txt4.TabIndex = 11
        '
        'txt5
        '
        Me.txt5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt5.Location = New System.Drawing.Point(30, 250)
        Me.txt5.Name = "txt5"
        Me.txt5.Size = New System.Drawing.Size(270, 22)
        Me.txt5.TabIndex = 12
        '
        'txt6
        '
        Me.txt6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt6.Location = New System.Drawing.Point(30, 306)
        Me.txt6.Name = "txt6"
        Me.txt6.Size = New System.Drawing.Size(270, 22)
        Me.txt6.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(0, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 26)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "1"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(0, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 26)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "2"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(0, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 26)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "3"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Yellow
        Me.Label5.Location = New System.Drawing.Point(0, 191)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 26)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "4"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(0, 247)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 26)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "5"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Yellow
        Me.Label7.Location = New System.Drawing.Point(0, 303)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 26)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "6"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cIzaberi1
        '
        Me.cIzaberi1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzaberi1.Location = New System.Drawing.Point(314, 25)
        Me.cIzaberi1.Name = "cIzaberi1"
        Me.cIzaberi1.Size = New System.Drawing.Size(64, 22)
        Me.cIzaberi1.TabIndex = 20
        Me.cIzaberi1.Text = "Izaberi"
        Me.cIzaberi1.UseVisualStyleBackColor = True
        '
        'cIzaberi2
        '
        Me.cIzaberi2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzaberi2.Location = New System.Drawing.Point(314, 82)
        Me.cIzaberi2.Name = "cIzaberi2"
        Me.cIzaberi2.Size = New System.Drawing.Size(64, 22)
        Me.cIzaberi2.TabIndex = 21
        Me.cIzaberi2.Text = "Izaberi"
        Me.cIzaberi2.UseVisualStyleBackColor = True
        '
        'cIzaberi3
        '
        Me.cIzaberi3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzaberi3.Location = New System.Drawing.Point(314, 138)
        Me.cIzaberi3.Name = "cIzaberi3"
        Me.cIzaberi3.Size = New System.Drawing.Size(64, 22)
        Me.cIzaberi3.TabIndex = 22
        Me.cIzaberi3.Text = "Izaberi"
        Me.cIzaberi3.UseVisualStyleBackColor = True
        '
        'cIzaberi4
        '
        Me.cIzaberi4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzaberi4.Location = New System.Drawing.Point(314, 194)
        Me.cIzaberi4.Name = "cIzaberi4"
        Me.cIzaberi4.Size = New System.Drawing.Size(64, 22)
        Me.cIzaberi4.TabIndex = 23
        Me.cIzaberi4.Text = "Izaberi"
        Me.cIzaberi4.UseVisualStyleBackColor = True
        '
        'cIzaberi5
        '
        Me.cIzaberi5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzaberi5.Location = New System.Drawing.Point(314, 250)
        Me.cIzaberi5.Name = "cIzaberi5"
        Me.cIzaberi5.Size = New System.Drawing.Size(64, 22)
        Me.cIzaberi5.TabIndex = 24
        Me.cIzaberi5.Text = "Izaberi"
        Me.cIzaberi5.UseVisualStyleBackColor = True
        '
        'cIzaberi6
        '
        Me.cIzaberi6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzaberi6.Location = New System.Drawing.Point(314, 306)
        Me.cIzaberi6.Name = "cIzaberi6"
        Me.cIzaberi6.Size = New System.Drawing.Size(64, 22)
        Me.cIzaberi6.TabIndex = 25
        Me.cIzaberi6.Text = "Izaberi"
        Me.cIzaberi6.UseVisualStyleBackColor = True
        '
        'fCustom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaGreen
        Me.ClientSize = New System.Drawing.Size(450, 424)
        Me.Controls.Add(Me.cIzaberi6)
        Me.Controls.Add(Me.cIzaberi5)
        Me.Controls.Add(Me.cIzaberi4)
        Me.Controls.Add(Me.cIzaberi3)
        Me.Controls.Add(Me.cIzaberi2)
        Me.Controls.Add(Me.cIzaberi1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt6)
        Me.Controls.Add(Me.txt5)
        Me.Controls.Add(Me.txt4)
        Me.Controls.Add(Me.txt3)
        Me.Controls.Add(Me.txt2)
        Me.Controls.Add(Me.txt1)
        Me.Controls.Add(Me.cZatvori)
        Me.Controls.Add(Me.pct6)
        Me.Controls.Add(Me.pct5)
        Me.Controls.Add(Me.pct4)
        Me.Controls.Add(Me.pct3)
        Me.Controls.Add(Me.pct2)
        Me.Controls.Add(Me.pct1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fCustom"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Izaberite kockice"
        CType(Me.pct1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cdbOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pct1 As System.Windows.Forms.PictureBox
    Friend WithEvents pct2 As System.Windows.Forms.PictureBox
    Friend WithEvents pct3 As System.Windows.Forms.PictureBox
    Friend WithEvents pct4 As System.Windows.Forms.PictureBox
    Friend WithEvents pct5 As System.Windows.Forms.PictureBox
    Friend WithEvents pct6 As System.Windows.Forms.PictureBox
    Friend WithEvents cZatvori As System.Windows.Forms.Button
    Friend WithEvents txt1 As System.Windows.Forms.TextBox
    Friend WithEvents txt2 As System.Windows.Forms.TextBox
    Friend WithEvents txt3 As System.Windows.Forms.TextBox
    Friend WithEvents txt4 As System.Windows.Forms.TextBox
    Friend WithEvents txt5 As System.Windows.Forms.TextBox
    Friend WithEvents txt6 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cIzaberi1 As System.Windows.Forms.Button
    Friend WithEvents cIzaberi2 As System.Windows.Forms.Button
    Friend WithEvents cIzaberi3 As System.Windows.Forms.Button
    Friend WithEvents cIzaberi4 As System.Windows.Forms.Button
    Friend WithEvents cIzaberi5 As System.Windows.Forms.Button
    Friend WithEvents cIzaberi6 As System.Windows.Forms.Button
End Class
