<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fOpcije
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fOpcije))
        Me.cPrihvati = New System.Windows.Forms.Button()
        Me.cPonisti = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cCustom = New System.Windows.Forms.Button()
        Me.optCustom = New System.Windows.Forms.RadioButton()
        Me.opt4 = New System.Windows.Forms.RadioButton()
        Me.opt3 = New System.Windows.Forms.RadioButton()
        Me.opt2 = New System.Windows.Forms.RadioButton()
        Me.opt1 = New System.Windows.Forms.RadioButton()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.clrMain = New System.Windows.Forms.ColorDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cDefault = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bojaNula = New System.Windows.Forms.Panel()
        Me.bojaMaxResult = New System.Windows.Forms.Panel()
        Me.bojaYamb = New System.Windows.Forms.Panel()
        Me.chkBoje = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkTrajanje = New System.Windows.Forms.CheckBox()
        Me.chkScreens = New System.Windows.Forms.CheckBox()
        Me.chkPotezi = New System.Windows.Forms.CheckBox()
        Me.chkZvuk = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cIzaberiPesmu = New System.Windows.Forms.Button()
        Me.chkPesma = New System.Windows.Forms.CheckBox()
        Me.cdbOpen = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cPrihvati
        '
        Me.cPrihvati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cPrihvati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cPrihvati.Location = New System.Drawing.Point(572, 394)
        Me.cPrihvati.Name = "cPrihvati"
        Me.cPrihvati.Size = New System.Drawing.Size(80, 29)
        Me.cPrihvati.TabIndex = 0
        Me.cPrihvati.Text = "&Prihvati"
        Me.cPrihvati.UseVisualStyleBackColor = True
        '
        'cPonisti
        '
        Me.cPonisti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cPonisti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cPonisti.Location = New System.Drawing.Point(663, 394)
        Me.cPonisti.Name = "cPonisti"
        Me.cPonisti.Size = New System.Drawing.Size(80, 29)
        Me.cPonisti.TabIndex = 1
        Me.cPonisti.Text = "P&onisti"
        Me.cPonisti.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cCustom)
        Me.GroupBox1.Controls.Add(Me.optCustom)
        Me.GroupBox1.Controls.Add(Me.opt4)
        Me.GroupBox1.Controls.Add(Me.opt3)
        Me.GroupBox1.Controls.Add(Me.opt2)
        Me.GroupBox1.Controls.Add(Me.opt1)
        Me.GroupBox1.Controls.Add(Me.PictureBox5)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox1.Location = New System.Drawing.Point(12, 210)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(359, 168)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kockice"
        '
        'cCustom
        '
        Me.cCustom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cCustom.ForeColor = System.Drawing.Color.Black
        Me.cCustom.Location = New System.Drawing.Point(223, 133)
        Me.cCustom.Name = "cCustom"
        Me.cCustom.Size = New System.Drawing.Size(129, 25)
        Me.cCustom.TabIndex = 10
        Me.cCustom.Text = "Izaberi 'Custom' slike..."
        Me.cCustom.UseVisualStyleBackColor = True
        '
        'optCustom
        '
        Me.optCustom.AutoSize = True
        Me.optCustom.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optCustom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optCustom.Location = New System.Drawing.Point(316, 108)
        Me.optCustom.Name = "optCustom"
        Me.optCustom.Size = New System.Drawing.Size(14, 13)
        Me.optCustom.TabIndex = 9
        Me.optCustom.UseVisualStyleBackColor = True
        '
        'opt4
        '
        Me.opt4.AutoSize = True
        Me.opt4.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opt4.Location = New System.Drawing.Point(244, 108)
        Me.opt4.Name = "opt4"
        Me.opt4.Size = New System.Drawing.Size(14, 13)
        Me.opt4.TabIndex = 8
        Me.opt4.UseVisualStyleBackColor = True
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opt3.Location = New System.Drawing.Point(172, 108)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(14, 13)
        Me.opt3.TabIndex = 7
        Me.opt3.UseVisualStyleBackColor = True
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opt2.Location = New System.Drawing.Point(100, 108)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(14, 13)
        Me.opt2.TabIndex = 6
        Me.opt2.UseVisualStyleBackColor = True
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt1.Checked = True
        Me.opt1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opt1.Location = New System.Drawing.Point(28, 108)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(14, 13)
        Me.opt1.TabIndex = 5
        Me.opt1.TabStop = True
        Me.opt1.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(295, 32)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(57, 57)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(223, 32)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(57, 57)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(151, 32)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(57, 57)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(79, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(57, 57)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(57, 57)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cDefault)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.bojaNula)
        Me.GroupBox2.Controls.Add(Me.bojaMaxResult)
        Me.GroupBox2.Controls.Add(Me.bojaYamb)
        Me.GroupBox2.Controls.Add(Me.chkBoje)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox2.Location = New System.Drawing.Point(384, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(359, 192)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Boje"
        '
        'cDefault
        '
        Me.cDefault.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cDefault.ForeColor = System.Drawing.Color.Black
        Me.cDefault.Location = New System.Drawing.Point(104, 158)
        Me.cDefault.Name = "cDefault"
        Me.cDefault.Size = New System.Drawing.Size(147, 25)
        Me.cDefault.TabIndex = 11
        Me.cDefault.Text = "Vrati podrazumevane boje"
        Me.cDefault.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(148, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 27)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Nula"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(148, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 27)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Maksimalan rezultat"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(148, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 27)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Yamb"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bojaNula
        '
        Me.bojaNula.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bojaNula.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bojaNula.Location = New System.Drawing.Point(106, 120)
        Me.bojaNula.Name = "bojaNula"
        Me.bojaNula.Size = New System.Drawing.Size(30, 29)
        Me.bojaNula.TabIndex = 6
        '
        'bojaMaxResult
        '
        Me.bojaMaxResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bojaMaxResult.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bojaMaxResult.Location = New System.Drawing.Point(106, 85)
        Me.bojaMaxResult.Name = "bojaMaxResult"
        Me.bojaMaxResult.Size = New System.Drawing.Size(30, 29)
        Me.bojaMaxResult.TabIndex = 5
        '
        'bojaYamb
        '
        Me.bojaYamb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bojaYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bojaYamb.Location = New System.Drawing.Point(106, 50)
        Me.bojaYamb.Name = "bojaYamb"
        Me.bojaYamb.Size = New System.Drawing.Size(30, 29)
        Me.bojaYamb.TabIndex = 4
        '
        'chkBoje
        '
        Me.chkBoje.AutoSize = True
        Me.chkBoje.BackColor = System.Drawing.Color.Transparent
        Me.chkBoje.Checked = True
        Me.chkBoje.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBoje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkBoje.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkBoje.ForeColor = System.Drawing.Color.Yellow
        Me.chkBoje.Location = New System.Drawing.Point(9, 21)
        Me.chkBoje.Name = "chkBoje"
        Me.chkBoje.Size = New System.Drawing.Size(299, 22)
        Me.chkBoje.TabIndex = 3
        Me.chkBoje.Text = "Koristi različite boje za označavanje"
        Me.chkBoje.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.chkTrajanje)
        Me.GroupBox3.Controls.Add(Me.chkScreens)
        Me.GroupBox3.Controls.Add(Me.chkPotezi)
        Me.GroupBox3.Controls.Add(Me.chkZvuk)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(359, 192)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Razne opcije"
        '
        'chkTrajanje
        '
        Me.chkTrajanje.AutoSize = True
        Me.chkTrajanje.BackColor = System.Drawing.Color.Transparent
        Me.chkTrajanje.Checked = True
        Me.chkTrajanje.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrajanje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkTrajanje.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkTrajanje.ForeColor = System.Drawing.Color.Yellow
        Me.chkTrajanje.Location = New System.Drawing.Point(17, 116)
        Me.chkTrajanje.Name = "chkTrajanje"
        Me.chkTrajanje.Size = New System.Drawing.Size(199, 22)
        Me.chkTrajanje.TabIndex = 11
        Me.chkTrajanje.Text = "Prikazuj trajanje partije"
        Me.chkTrajanje.UseVisualStyleBackColor = False
        '
        'chkScreens
        '
        Me.chkScreens.AutoSize = True
        Me.chkScreens.BackColor = System.Drawing.Color.Transparent
        Me.chkScreens.Checked = True
        Me.chkScreens.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkScreens.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkScreens.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkScreens.ForeColor = System.Drawing.Color.Yellow
        Me.chkScreens.Location = New System.Drawing.Point(17, 88)
        Me.chkScreens.Name = "chkScreens"
        Me.chkScreens.Size = New System.Drawing.Size(331, 22)
        Me.chkScreens.TabIndex = 10
        Me.chkScreens.Text = "Snimaj screenshotove najboljih rezultata"
        Me.chkScreens.UseVisualStyleBackColor = False
        '
        'chkPotezi
        '
        Me.chkPotezi.AutoSize = True
        Me.chkPotezi.BackColor = System.Drawing.Color.Transparent
        Me.chkPotezi.Checked = True
        Me.chkPotezi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPotezi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPotezi.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPotezi.ForeColor = System.Drawing.Color.Yellow
        Me.chkPotezi.Location = New System.Drawing.Point(17, 60)
        Me.chkPotezi.Name = "chkPotezi"
        Me.chkPotezi.Size = New System.Drawing.Size(239, 22)
        Me.chkPotezi.TabIndex = 9
        Me.chkPotezi.Text = "Prikaži preostali broj poteza"
        Me.chkPotezi.UseVisualStyleBackColor = False
        '
        'chkZvuk
        '
        Me.chkZvuk.AutoSize = True
        Me.chkZvuk.BackColor = System.Drawing.Color.Transparent
        Me.chkZvuk.Checked = True
        Me.chkZvuk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkZvuk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkZvuk.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkZvuk.ForeColor = System.Drawing.Color.Yellow
        Me.chkZvuk.Location = New System.Drawing.Point(17, 32)
        Me.chkZvuk.Name = "chkZvuk"
        Me.chkZvuk.Size = New System.Drawing.Size(164, 22)
        Me.chkZvuk.TabIndex = 8
        Me.chkZvuk.Text = "Zvučni efekti u igri"
        Me.chkZvuk.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.chkPesma)
        Me.GroupBox4.Controls.Add(Me.cIzaberiPesmu)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtURL)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox4.Location = New System.Drawing.Point(384, 210)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(359, 168)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Muzika"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(9, 92)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.ReadOnly = True
        Me.txtURL.Size = New System.Drawing.Size(344, 22)
        Me.txtURL.TabIndex = 0
        Me.txtURL.WordWrap = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 18)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Putanja do pesme:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cIzaberiPesmu
        '
        Me.cIzaberiPesmu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cIzaberiPesmu.Enabled = False
        Me.cIzaberiPesmu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cIzaberiPesmu.ForeColor = System.Drawing.Color.Black
        Me.cIzaberiPesmu.Location = New System.Drawing.Point(248, 133)
        Me.cIzaberiPesmu.Name = "cIzaberiPesmu"
        Me.cIzaberiPesmu.Size = New System.Drawing.Size(105, 25)
        Me.cIzaberiPesmu.TabIndex = 12
        Me.cIzaberiPesmu.Text = "Izaberi..."
        Me.cIzaberiPesmu.UseVisualStyleBackColor = True
        '
        'chkPesma
        '
        Me.chkPesma.AutoSize = True
        Me.chkPesma.BackColor = System.Drawing.Color.Transparent
        Me.chkPesma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPesma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPesma.ForeColor = System.Drawing.Color.Yellow
        Me.chkPesma.Location = New System.Drawing.Point(9, 32)
        Me.chkPesma.Name = "chkPesma"
        Me.chkPesma.Size = New System.Drawing.Size(161, 22)
        Me.chkPesma.TabIndex = 13
        Me.chkPesma.Text = "Pesma u pozadini"
        Me.chkPesma.UseVisualStyleBackColor = False
        '
        'cdbOpen
        '
        Me.cdbOpen.DefaultExt = "mp3"
        Me.cdbOpen.Filter = "Pesme (*.mp3)|*.mp3"
        Me.cdbOpen.Title = "Izaberite pesmu..."
        '
        'fOpcije
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSeaGreen
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(755, 439)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cPonisti)
        Me.Controls.Add(Me.cPrihvati)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fOpcije"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opcije"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cPrihvati As System.Windows.Forms.Button
    Friend WithEvents cPonisti As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents optCustom As System.Windows.Forms.RadioButton
    Friend WithEvents opt4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents cCustom As System.Windows.Forms.Button
    Friend WithEvents clrMain As System.Windows.Forms.ColorDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBoje As System.Windows.Forms.CheckBox
    Friend WithEvents bojaNula As System.Windows.Forms.Panel
    Friend WithEvents bojaMaxResult As System.Windows.Forms.Panel
    Friend WithEvents bojaYamb As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cDefault As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTrajanje As System.Windows.Forms.CheckBox
    Friend WithEvents chkScreens As System.Windows.Forms.CheckBox
    Friend WithEvents chkPotezi As System.Windows.Forms.CheckBox
    Friend WithEvents chkZvuk As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPesma As System.Windows.Forms.CheckBox
    Friend WithEvents cIzaberiPesmu As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents cdbOpen As System.Windows.Forms.OpenFileDialog
End Class
