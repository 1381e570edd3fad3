Partial Class fYamb2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fYamb2))
        Me.imgMain.Images.SetKeyName(6, "b1")
        Me.imgMain.Images.SetKeyName(7, "b2")
        Me.imgMain.Images.SetKeyName(8, "b3")
        Me.imgMain.Images.SetKeyName(9, "b4")
        Me.imgMain.Images.SetKeyName(10, "b5")
        Me.imgMain.Images.SetKeyName(11, "b6")
        Me.imgMain.Images.SetKeyName(12, "k1")
        Me.imgMain.Images.SetKeyName(13, "k2")
        Me.imgMain.Images.SetKeyName(14, "k3")
        Me.imgMain.Images.SetKeyName(15, "k4")
        Me.imgMain.Images.SetKeyName(16, "k5")
        Me.imgMain.Images.SetKeyName(17, "k6")
        Me.imgMain.Images.SetKeyName(18, "t1")
        Me.imgMain.Images.SetKeyName(19, "t2")
        Me.imgMain.Images.SetKeyName(20, "t3")
        Me.imgMain.Images.SetKeyName(21, "t4")
        Me.imgMain.Images.SetKeyName(22, "t5")
        Me.imgMain.Images.SetKeyName(23, "t6")
        '
        'lB5
        '
        Me.lB5.BackColor = System.Drawing.Color.CadetBlue
        Me.lB5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB5.ImageList = Me.imgMain
        Me.lB5.Location = New System.Drawing.Point(569, 584)
        Me.lB5.Name = "lB5"
        Me.lB5.Size = New System.Drawing.Size(50, 50)
        Me.lB5.TabIndex = 178
        Me.lB5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB4
        '
        Me.lB4.BackColor = System.Drawing.Color.CadetBlue
        Me.lB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB4.ImageList = Me.imgMain
        Me.lB4.Location = New System.Drawing.Point(512, 584)
        Me.lB4.Name = "lB4"
        Me.lB4.Size = New System.Drawing.Size(50, 50)
        Me.lB4.TabIndex = 177
        Me.lB4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB3
        '
        Me.lB3.BackColor = System.Drawing.Color.CadetBlue
        Me.lB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB3.ImageList = Me.imgMain
        Me.lB3.Location = New System.Drawing.Point(455, 584)
        Me.lB3.Name = "lB3"
        Me.lB3.Size = New System.Drawing.Size(50, 50)
        Me.lB3.TabIndex = 176
        Me.lB3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB2
        '
        Me.lB2.BackColor = System.Drawing.Color.CadetBlue
        Me.lB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB2.ImageList = Me.imgMain
        Me.lB2.Location = New System.Drawing.Point(398, 584)
        Me.lB2.Name = "lB2"
        Me.lB2.Size = New System.Drawing.Size(50, 50)
        Me.lB2.TabIndex = 175
        Me.lB2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB1
        '
        Me.lB1.BackColor = System.Drawing.Color.CadetBlue
        Me.lB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB1.ImageList = Me.imgMain
        Me.lB1.Location = New System.Drawing.Point(341, 584)
        Me.lB1.Name = "lB1"
        Me.lB1.Size = New System.Drawing.Size(50, 50)
        Me.lB1.TabIndex = 174
        Me.lB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l5
        '
        Me.l5.BackColor = System.Drawing.Color.LightGreen
        Me.l5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l5.ImageList = Me.imgMain
        Me.l5.Location = New System.Drawing.Point(597, 524)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(50, 50)
        Me.l5.TabIndex = 173
        Me.l5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4
        '
        Me.l4.BackColor = System.Drawing.Color.LightGreen
        Me.l4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4.ImageList = Me.imgMain
        Me.l4.Location = New System.Drawing.Point(540, 524)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(50, 50)
        Me.l4.TabIndex = 172
        Me.l4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l3
        '
        Me.l3.BackColor = System.Drawing.Color.LightGreen
        Me.l3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l3.ImageList = Me.imgMain
        Me.l3.Location = New System.Drawing.Point(483, 524)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(50, 50)
        Me.l3.TabIndex = 171
        Me.l3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l2
        '
        Me.l2.BackColor = System.Drawing.Color.LightGreen
        Me.l2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l2.ImageList = Me.imgMain
        Me.l2.Location = New System.Drawing.Point(426, 524)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(50, 50)
        Me.l2.TabIndex = 170
        Me.l2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1
        '
        Me.l1.BackColor = System.Drawing.Color.LightGreen
        Me.l1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1.ImageList = Me.imgMain
        Me.l1.Location = New System.Drawing.Point(369, 524)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(50, 50)
        Me.l1.TabIndex = 169
        Me.l1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pct2
        '
        Me.pct2.Image = CType(resources.GetObject("pct2.Image"), System.Drawing.Image)
        Me.pct2.Location = New System.Drawing.Point(576, 35)
        Me.pct2.Name = "pct2"
        Me.pct2.Size = New System.Drawing.Size(38, 39)
        Me.pct2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct2.TabIndex = 236
        Me.pct2.TabStop = False
        Me.pct2.Visible = False
        '
        'pct1
        '
        Me.pct1.Image = CType(resources.GetObject("pct1.Image"), System.Drawing.Image)
        Me.pct1.Location = New System.Drawing.Point(408, 36)
        Me.pct1.Name = "pct1"
        Me.pct1.Size = New System.Drawing.Size(38, 39)
        Me.pct1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct1.TabIndex = 235
        Me.pct1.TabStop = False
        '
        'lSample
        '
        Me.lSample.BackColor = System.Drawing.Color.Transparent
        Me.lSample.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSample.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lSample.Location = New System.Drawing.Point(394, 180)
        Me.lSample.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSample.Name = "lSample"
        Me.lSample.Size = New System.Drawing.Size(41, 23)
        Me.lSample.TabIndex = 237
        Me.lSample.Text = "sample"
        Me.lSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lSample.Visible = False
        '
        'imgTemp
        '
        Me.imgTemp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgTemp.Location = New System.Drawing.Point(576, 145)
        Me.imgTemp.Name = "imgTemp"
        Me.imgTemp.Size = New System.Drawing.Size(50, 50)
        Me.imgTemp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTemp.TabIndex = 238
        Me.imgTemp.TabStop = False
        Me.imgTemp.WaitOnLoad = True
        Me.imgTemp.Visible = False
        '
        'lPotezi
        '
        Me.lPotezi.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lPotezi.ForeColor = System.Drawing.Color.DarkGreen
        Me.lPotezi.Location = New System.Drawing.Point(426, 140)
        Me.lPotezi.Name = "lPotezi"
        Me.lPotezi.Size = New System.Drawing.Size(164, 34)
        Me.lPotezi.TabIndex = 240
        Me.lPotezi.Text = "224"
        Me.lPotezi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(426, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(164, 18)
        Me.Label4.TabIndex = 239
        Me.Label4.Text = "Preostali broj poteza:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrPotezi
        '
        Me.tmrPotezi.Enabled = True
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
        Me.panVreme.Location = New System.Drawing.Point(434, 245)
        Me.panVreme.Name = "panVreme"
        Me.panVreme.Size = New System.Drawing.Size(148, 48)
        Me.panVreme.TabIndex = 259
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
        Me.cdbSave.DefaultExt = "x2y"
        Me.cdbSave.Filter = "WeldeRio Yamb Game (*.x2y)|*.x2y"
        Me.cdbSave.RestoreDirectory = True
        Me.cdbSave.Title = "Snimi igru..."
        '
        'cdbOpen
        '
        Me.cdbOpen.DefaultExt = "x2y"
        Me.cdbOpen.Filter = "WeldeRio Yamb Game (*.x2y)|*.x2y"
        Me.cdbOpen.Title = "Izaberite snimljenu igru..."
        '
        'Player
        '
        Me.Player.Enabled = True
        Me.Player.Location = New System.Drawing.Point(467, 35)
        Me.Player.Name = "Player"
        Me.Player.OcxState = CType(resources.GetObject("Player.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Player.Size = New System.Drawing.Size(74, 23)
        Me.Player.TabIndex = 260
        Me.Player.TabStop = False
        Me.Player.Visible = False
        '
        'fYamb2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSeaGreen
        Me.ClientSize = New System.Drawing.Size(1016, 681)
        Me.Controls.Add(Me.Player)
        Me.Controls.Add(Me.l1Zbir2)
        Me.Controls.Add(Me.l1Zbir1)
        Me.Controls.Add(Me.lZbir2)
        Me.Controls.Add(Me.lZbir1)
        Me.Controls.Add(Me.panVreme)
        Me.Controls.Add(Me.lPotezi)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.imgTemp)
        Me.Controls.Add(Me.lSample)
        Me.Controls.Add(Me.pct2)
        Me.Controls.Add(Me.pct1)
        Me.Controls.Add(Me.cBacaj)
        Me.Controls.Add(Me.lBacanje)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lB6)
        Me.Controls.Add(Me.lB5)
        Me.Controls.Add(Me.lB4)
        Me.Controls.Add(Me.lB3)
        Me.Controls.Add(Me.lB2)
        Me.Controls.Add(Me.lB1)
        Me.Controls.Add(Me.l5)
        Me.Controls.Add(Me.l4)
        Me.Controls.Add(Me.l3)
        Me.Controls.Add(Me.l2)
        Me.Controls.Add(Me.l1)
        Me.Controls.Add(Me.lPlayer2)
        Me.Controls.Add(Me.l1ZBIR)
        Me.Controls.Add(Me.l1Zbir3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lPlayer)
        Me.Controls.Add(Me.lZBIR)
        Me.Controls.Add(Me.lZbir3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "fYamb2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WeldeRio Yamb - 2 igrača"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.SN.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.SN1.ResumeLayout(False)
        CType(Me.pct2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panVreme.ResumeLayout(False)
        Me.panVreme.PerformLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
