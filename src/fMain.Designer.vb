<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMain))
        Me.c1igrac = New System.Windows.Forms.Button()
        Me.c2igraca = New System.Windows.Forms.Button()
        Me.c4igraca = New System.Windows.Forms.Button()
        Me.cIzlaz = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'c1igrac
        '
        Me.c1igrac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.c1igrac.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.c1igrac.Location = New System.Drawing.Point(256, 48)
        Me.c1igrac.Name = "c1igrac"
        Me.c1igrac.Size = New System.Drawing.Size(145, 37)
        Me.c1igrac.TabIndex = 0
        Me.c1igrac.Text = "1 igrač"
        Me.c1igrac.UseVisualStyleBackColor = True
        '
        'c2igraca
        '
        Me.c2igraca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.c2igraca.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.c2igraca.Location = New System.Drawing.Point(256, 91)
        Me.c2igraca.Name = "c2igraca"
        Me.c2igraca.Size = New System.Drawing.Size(145, 37)
        Me.c2igraca.TabIndex = 1
        Me.c2igraca.Text = "2 igrača"
        Me.c2igraca.UseVisualStyleBackColor = True
        '
        'c4igraca
        '
        Me.c4igraca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.c4igraca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.c4igraca.Location = New System.Drawing.Point(256, 134)
        Me.c4igraca.Name = "c4igraca"
        Me.c4igraca.Size = New System.Drawing.Size(145, 37)
        Me.c4igraca.TabIndex = 3
        Me.c4igraca.Text = "4 igrača (parovi)"
        Me.c4igraca.UseVisualStyleBackColor = True
        '
        'cIzlaz
        '
        Me.cIzlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzlaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cIzlaz.Location = New System.Drawing.Point(256, 248)
        Me.cIzlaz.Name = "cIzlaz"
        Me.cIzlaz.Size = New System.Drawing.Size(145, 37)
        Me.cIzlaz.TabIndex = 4
        Me.cIzlaz.Text = "Izlaz"
        Me.cIzlaz.UseVisualStyleBackColor = True
        '
        'fMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(423, 306)
        Me.Controls.Add(Me.cIzlaz)
        Me.Controls.Add(Me.c4igraca)
        Me.Controls.Add(Me.c2igraca)
        Me.Controls.Add(Me.c1igrac)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WeldeRio Yamb"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c1igrac As System.Windows.Forms.Button
    Friend WithEvents c2igraca As System.Windows.Forms.Button
    Friend WithEvents c4igraca As System.Windows.Forms.Button
    Friend WithEvents cIzlaz As System.Windows.Forms.Button
End Class
