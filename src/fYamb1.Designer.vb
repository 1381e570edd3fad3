Partial Class fYamb1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fYamb1))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SN = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lZ3N = New System.Windows.Forms.Label
        Me.lZ3SN = New System.Windows.Forms.Label
        Me.lZ3R = New System.Windows.Forms.Label
        Me.lZ3G = New System.Windows.Forms.Label
        Me.lZ3DG = New System.Windows.Forms.Label
        Me.lZ3GD = New System.Windows.Forms.Label
        Me.lZ3S = New System.Windows.Forms.Label
        Me.lZ3D = New System.Windows.Forms.Label
        Me.lZ2N = New System.Windows.Forms.Label
        Me.lZ2SN = New System.Windows.Forms.Label
        Me.lZ2R = New System.Windows.Forms.Label
        Me.lZ2G = New System.Windows.Forms.Label
        Me.lZ2DG = New System.Windows.Forms.Label
        Me.lZ2GD = New System.Windows.Forms.Label
        Me.lZ2S = New System.Windows.Forms.Label
        Me.lZ2D = New System.Windows.Forms.Label
        Me.lZN = New System.Windows.Forms.Label
        Me.lZSN = New System.Windows.Forms.Label
        Me.lZR = New System.Windows.Forms.Label
        Me.lZG = New System.Windows.Forms.Label
        Me.lZDG = New System.Windows.Forms.Label
        Me.lZGD = New System.Windows.Forms.Label
        Me.lZS = New System.Windows.Forms.Label
        Me.lZD = New System.Windows.Forms.Label
        Me.lNYamb = New System.Windows.Forms.Label
        Me.lNKare = New System.Windows.Forms.Label
        Me.lNFul = New System.Windows.Forms.Label
        Me.lNKenta = New System.Windows.Forms.Label
        Me.lNTriling = New System.Windows.Forms.Label
        Me.lN2para = New System.Windows.Forms.Label
        Me.lSNYamb = New System.Windows.Forms.Label
        Me.lSNKare = New System.Windows.Forms.Label
        Me.lSNFul = New System.Windows.Forms.Label
        Me.lSNKenta = New System.Windows.Forms.Label
        Me.lSNTriling = New System.Windows.Forms.Label
        Me.lSN2para = New System.Windows.Forms.Label
        Me.lRYamb = New System.Windows.Forms.Label
        Me.lRKare = New System.Windows.Forms.Label
        Me.lRFul = New System.Windows.Forms.Label
        Me.lRKenta = New System.Windows.Forms.Label
        Me.lRTriling = New System.Windows.Forms.Label
        Me.lR2para = New System.Windows.Forms.Label
        Me.lGYamb = New System.Windows.Forms.Label
        Me.lGKare = New System.Windows.Forms.Label
        Me.lGFul = New System.Windows.Forms.Label
        Me.lGKenta = New System.Windows.Forms.Label
        Me.lGTriling = New System.Windows.Forms.Label
        Me.lG2para = New System.Windows.Forms.Label
        Me.lDGYamb = New System.Windows.Forms.Label
        Me.lDGKare = New System.Windows.Forms.Label
        Me.lDGFul = New System.Windows.Forms.Label
        Me.lDGKenta = New System.Windows.Forms.Label
        Me.lDGTriling = New System.Windows.Forms.Label
        Me.lDG2para = New System.Windows.Forms.Label
        Me.lGDYamb = New System.Windows.Forms.Label
        Me.lGDKare = New System.Windows.Forms.Label
        Me.lGDFul = New System.Windows.Forms.Label
        Me.lGDKenta = New System.Windows.Forms.Label
        Me.lGDTriling = New System.Windows.Forms.Label
        Me.lGD2para = New System.Windows.Forms.Label
        Me.lSYamb = New System.Windows.Forms.Label
        Me.lSKare = New System.Windows.Forms.Label
        Me.lSFul = New System.Windows.Forms.Label
        Me.lSKenta = New System.Windows.Forms.Label
        Me.lSTriling = New System.Windows.Forms.Label
        Me.lS2para = New System.Windows.Forms.Label
        Me.lDYamb = New System.Windows.Forms.Label
        Me.lDKare = New System.Windows.Forms.Label
        Me.lDFul = New System.Windows.Forms.Label
        Me.lDKenta = New System.Windows.Forms.Label
        Me.lDTriling = New System.Windows.Forms.Label
        Me.lD2para = New System.Windows.Forms.Label
        Me.lNMin = New System.Windows.Forms.Label
        Me.lNMax = New System.Windows.Forms.Label
        Me.lSNMin = New System.Windows.Forms.Label
        Me.lSNMax = New System.Windows.Forms.Label
        Me.lRMin = New System.Windows.Forms.Label
        Me.lRMax = New System.Windows.Forms.Label
        Me.lGMin = New System.Windows.Forms.Label
        Me.lGMax = New System.Windows.Forms.Label
        Me.lDGMin = New System.Windows.Forms.Label
        Me.lDGMax = New System.Windows.Forms.Label
        Me.lGDMin = New System.Windows.Forms.Label
        Me.lGDMax = New System.Windows.Forms.Label
        Me.lSMin = New System.Windows.Forms.Label
        Me.lSMax = New System.Windows.Forms.Label
        Me.lDMin = New System.Windows.Forms.Label
        Me.lDMax = New System.Windows.Forms.Label
        Me.lN6 = New System.Windows.Forms.Label
        Me.lN5 = New System.Windows.Forms.Label
        Me.lN4 = New System.Windows.Forms.Label
        Me.lN3 = New System.Windows.Forms.Label
        Me.lN2 = New System.Windows.Forms.Label
        Me.lN1 = New System.Windows.Forms.Label
        Me.lSN6 = New System.Windows.Forms.Label
        Me.lSN5 = New System.Windows.Forms.Label
        Me.lSN4 = New System.Windows.Forms.Label
        Me.lSN3 = New System.Windows.Forms.Label
        Me.lSN2 = New System.Windows.Forms.Label
        Me.lSN1 = New System.Windows.Forms.Label
        Me.lR6 = New System.Windows.Forms.Label
        Me.lR5 = New System.Windows.Forms.Label
        Me.lR4 = New System.Windows.Forms.Label
        Me.lR3 = New System.Windows.Forms.Label
        Me.lR2 = New System.Windows.Forms.Label
        Me.lR1 = New System.Windows.Forms.Label
        Me.lG6 = New System.Windows.Forms.Label
        Me.lG5 = New System.Windows.Forms.Label
        Me.lG4 = New System.Windows.Forms.Label
        Me.lG3 = New System.Windows.Forms.Label
        Me.lG2 = New System.Windows.Forms.Label
        Me.lG1 = New System.Windows.Forms.Label
        Me.lDG6 = New System.Windows.Forms.Label
        Me.lDG5 = New System.Windows.Forms.Label
        Me.lDG4 = New System.Windows.Forms.Label
        Me.lDG3 = New System.Windows.Forms.Label
        Me.lDG2 = New System.Windows.Forms.Label
        Me.lDG1 = New System.Windows.Forms.Label
        Me.lGD6 = New System.Windows.Forms.Label
        Me.lGD5 = New System.Windows.Forms.Label
        Me.lGD4 = New System.Windows.Forms.Label
        Me.lGD3 = New System.Windows.Forms.Label
        Me.lGD2 = New System.Windows.Forms.Label
        Me.lGD1 = New System.Windows.Forms.Label
        Me.lS6 = New System.Windows.Forms.Label
        Me.lS5 = New System.Windows.Forms.Label
        Me.lS4 = New System.Windows.Forms.Label
        Me.lS3 = New System.Windows.Forms.Label
        Me.lS2 = New System.Windows.Forms.Label
        Me.lS1 = New System.Windows.Forms.Label
        Me.lD6 = New System.Windows.Forms.Label
        Me.lD5 = New System.Windows.Forms.Label
        Me.lD4 = New System.Windows.Forms.Label
        Me.lD3 = New System.Windows.Forms.Label
        Me.lD2 = New System.Windows.Forms.Label
        Me.lD1 = New System.Windows.Forms.Label
        Me.lZbir1 = New System.Windows.Forms.Label
        Me.lZbir2 = New System.Windows.Forms.Label
        Me.lZbir3 = New System.Windows.Forms.Label
        Me.lZBIR = New System.Windows.Forms.Label
        Me.lPlayer = New System.Windows.Forms.Label
        Me.l1 = New System.Windows.Forms.Label
        Me.imgMain = New System.Windows.Forms.ImageList(Me.components)
        Me.l2 = New System.Windows.Forms.Label
        Me.l3 = New System.Windows.Forms.Label
        Me.l4 = New System.Windows.Forms.Label
        Me.l5 = New System.Windows.Forms.Label
        Me.lB5 = New System.Windows.Forms.Label
        Me.lB4 = New System.Windows.Forms.Label
        Me.lB3 = New System.Windows.Forms.Label
        Me.lB2 = New System.Windows.Forms.Label
        Me.lB1 = New System.Windows.Forms.Label
        Me.lB6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lBacanje = New System.Windows.Forms.Label
        Me.cBacaj = New System.Windows.Forms.Button
        Me.tMain = New System.Windows.Forms.Timer(Me.components)
        Me.tTick = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.IgraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NovaIgraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GlavniMeniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.NajboljiRezultatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpcijeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.PomocToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.IzlazToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lSample = New System.Windows.Forms.Label
        Me.imgTemp = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lPotezi = New System.Windows.Forms.Label
        Me.tmrPotezi = New System.Windows.Forms.Timer(Me.components)
        Me.panVreme = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lSecond = New System.Windows.Forms.Label
        Me.lMinute = New System.Windows.Forms.Label
        Me.lHour = New System.Windows.Forms.Label
        Me.tVreme = New System.Windows.Forms.Timer(Me.components)
        Me.tGameOver = New System.Windows.Forms.Timer(Me.components)
        Me.cdbSave = New System.Windows.Forms.SaveFileDialog
        Me.cdbOpen = New System.Windows.Forms.OpenFileDialog
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer
        Me.Panel1.SuspendLayout()
        Me.SN.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.imgTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panVreme.SuspendLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Green
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.SN)
        Me.Panel1.Controls.Add(Me.lZ3N)
        Me.Panel1.Controls.Add(Me.lZ3SN)
        Me.Panel1.Controls.Add(Me.lZ3R)
        Me.Panel1.Controls.Add(Me.lZ3G)
        Me.Panel1.Controls.Add(Me.lZ3DG)
        Me.Panel1.Controls.Add(Me.lZ3GD)
        Me.Panel1.Controls.Add(Me.lZ3S)
        Me.Panel1.Controls.Add(Me.lZ3D)
        Me.Panel1.Controls.Add(Me.lZ2N)
        Me.Panel1.Controls.Add(Me.lZ2SN)
        Me.Panel1.Controls.Add(Me.lZ2R)
        Me.Panel1.Controls.Add(Me.lZ2G)
        Me.Panel1.Controls.Add(Me.lZ2DG)
        Me.Panel1.Controls.Add(Me.lZ2GD)
        Me.Panel1.Controls.Add(Me.lZ2S)
        Me.Panel1.Controls.Add(Me.lZ2D)
        Me.Panel1.Controls.Add(Me.lZN)
        Me.Panel1.Controls.Add(Me.lZSN)
        Me.Panel1.Controls.Add(Me.lZR)
        Me.Panel1.Controls.Add(Me.lZG)
        Me.Panel1.Controls.Add(Me.lZDG)
        Me.Panel1.Controls.Add(Me.lZGD)
        Me.Panel1.Controls.Add(Me.lZS)
        Me.Panel1.Controls.Add(Me.lZD)
        Me.Panel1.Controls.Add(Me.lNYamb)
        Me.Panel1.Controls.Add(Me.lNKare)
        Me.Panel1.Controls.Add(Me.lNFul)
        Me.Panel1.Controls.Add(Me.lNKenta)
        Me.Panel1.Controls.Add(Me.lNTriling)
        Me.Panel1.Controls.Add(Me.lN2para)
        Me.Panel1.Controls.Add(Me.lSNYamb)
        Me.Panel1.Controls.Add(Me.lSNKare)
        Me.Panel1.Controls.Add(Me.lSNFul)
        Me.Panel1.Controls.Add(Me.lSNKenta)
        Me.Panel1.Controls.Add(Me.lSNTriling)
        Me.Panel1.Controls.Add(Me.lSN2para)
        Me.Panel1.Controls.Add(Me.lRYamb)
        Me.Panel1.Controls.Add(Me.lRKare)
        Me.Panel1.Controls.Add(Me.lRFul)
        Me.Panel1.Controls.Add(Me.lRKenta)
        Me.Panel1.Controls.Add(Me.lRTriling)
        Me.Panel1.Controls.Add(Me.lR2para)
        Me.Panel1.Controls.Add(Me.lGYamb)
        Me.Panel1.Controls.Add(Me.lGKare)
        Me.Panel1.Controls.Add(Me.lGFul)
        Me.Panel1.Controls.Add(Me.lGKenta)
        Me.Panel1.Controls.Add(Me.lGTriling)
        Me.Panel1.Controls.Add(Me.lG2para)
        Me.Panel1.Controls.Add(Me.lDGYamb)
        Me.Panel1.Controls.Add(Me.lDGKare)
        Me.Panel1.Controls.Add(Me.lDGFul)
        Me.Panel1.Controls.Add(Me.lDGKenta)
        Me.Panel1.Controls.Add(Me.lDGTriling)
        Me.Panel1.Controls.Add(Me.lDG2para)
        Me.Panel1.Controls.Add(Me.lGDYamb)
        Me.Panel1.Controls.Add(Me.lGDKare)
        Me.Panel1.Controls.Add(Me.lGDFul)
        Me.Panel1.Controls.Add(Me.lGDKenta)
        Me.Panel1.Controls.Add(Me.lGDTriling)
        Me.Panel1.Controls.Add(Me.lGD2para)
        Me.Panel1.Controls.Add(Me.lSYamb)
        Me.Panel1.Controls.Add(Me.lSKare)
        Me.Panel1.Controls.Add(Me.lSFul)
        Me.Panel1.Controls.Add(Me.lSKenta)
        Me.Panel1.Controls.Add(Me.lSTriling)
        Me.Panel1.Controls.Add(Me.lS2para)
        Me.Panel1.Controls.Add(Me.lDYamb)
        Me.Panel1.Controls.Add(Me.lDKare)
        Me.Panel1.Controls.Add(Me.lDFul)
        Me.Panel1.Controls.Add(Me.lDKenta)
        Me.Panel1.Controls.Add(Me.lDTriling)
        Me.Panel1.Controls.Add(Me.lD2para)
        Me.Panel1.Controls.Add(Me.lNMin)
        Me.Panel1.Controls.Add(Me.lNMax)
        Me.Panel1.Controls.Add(Me.lSNMin)
        Me.Panel1.Controls.Add(Me.lSNMax)
        Me.Panel1.Controls.Add(Me.lRMin)
        Me.Panel1.Controls.Add(Me.lRMax)
        Me.Panel1.Controls.Add(Me.lGMin)
        Me.Panel1.Controls.Add(Me.lGMax)
        Me.Panel1.Controls.Add(Me.lDGMin)
        Me.Panel1.Controls.Add(Me.lDGMax)
        Me.Panel1.Controls.Add(Me.lGDMin)
        Me.Panel1.Controls.Add(Me.lGDMax)
        Me.Panel1.Controls.Add(Me.lSMin)
        Me.Panel1.Controls.Add(Me.lSMax)
        Me.Panel1.Controls.Add(Me.lDMin)
        Me.Panel1.Controls.Add(Me.lDMax)
        Me.Panel1.Controls.Add(Me.lN6)
        Me.Panel1.Controls.Add(Me.lN5)
        Me.Panel1.Controls.Add(Me.lN4)
        Me.Panel1.Controls.Add(Me.lN3)
        Me.Panel1.Controls.Add(Me.lN2)
        Me.Panel1.Controls.Add(Me.lN1)
        Me.Panel1.Controls.Add(Me.lSN6)
        Me.Panel1.Controls.Add(Me.lSN5)
        Me.Panel1.Controls.Add(Me.lSN4)
        Me.Panel1.Controls.Add(Me.lSN3)
        Me.Panel1.Controls.Add(Me.lSN2)
        Me.Panel1.Controls.Add(Me.lSN1)
        Me.Panel1.Controls.Add(Me.lR6)
        Me.Panel1.Controls.Add(Me.lR5)
        Me.Panel1.Controls.Add(Me.lR4)
        Me.Panel1.Controls.Add(Me.lR3)
        Me.Panel1.Controls.Add(Me.lR2)
        Me.Panel1.Controls.Add(Me.lR1)
        Me.Panel1.Controls.Add(Me.lG6)
        Me.Panel1.Controls.Add(Me.lG5)
        Me.Panel1.Controls.Add(Me.lG4)
        Me.Panel1.Controls.Add(Me.lG3)
        Me.Panel1.Controls.Add(Me.lG2)
        Me.Panel1.Controls.Add(Me.lG1)
        Me.Panel1.Controls.Add(Me.lDG6)
        Me.Panel1.Controls.Add(Me.lDG5)
        Me.Panel1.Controls.Add(Me.lDG4)
        Me.Panel1.Controls.Add(Me.lDG3)
        Me.Panel1.Controls.Add(Me.lDG2)
        Me.Panel1.Controls.Add(Me.lDG1)
        Me.Panel1.Controls.Add(Me.lGD6)
        Me.Panel1.Controls.Add(Me.lGD5)
        Me.Panel1.Controls.Add(Me.lGD4)
        Me.Panel1.Controls.Add(Me.lGD3)
        Me.Panel1.Controls.Add(Me.lGD2)
        Me.Panel1.Controls.Add(Me.lGD1)
        Me.Panel1.Controls.Add(Me.lS6)
        Me.Panel1.Controls.Add(Me.lS5)
        Me.Panel1.Controls.Add(Me.lS4)
        Me.Panel1.Controls.Add(Me.lS3)
        Me.Panel1.Controls.Add(Me.lS2)
        Me.Panel1.Controls.Add(Me.lS1)
        Me.Panel1.Controls.Add(Me.lD6)
        Me.Panel1.Controls.Add(Me.lD5)
        Me.Panel1.Controls.Add(Me.lD4)
        Me.Panel1.Controls.Add(Me.lD3)
        Me.Panel1.Controls.Add(Me.lD2)
        Me.Panel1.Controls.Add(Me.lD1)
        Me.Panel1.Location = New System.Drawing.Point(12, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(375, 459)
        Me.Panel1.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Red
        Me.Panel6.Location = New System.Drawing.Point(43, 34)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(39, 2)
        Me.Panel6.TabIndex = 141
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Red
        Me.Panel5.Location = New System.Drawing.Point(127, 234)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(39, 2)
        Me.Panel5.TabIndex = 140
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Red
        Me.Panel4.Location = New System.Drawing.Point(169, 429)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(39, 2)
        Me.Panel4.TabIndex = 139
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Red
        Me.Panel3.Location = New System.Drawing.Point(169, 34)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(39, 2)
        Me.Panel3.TabIndex = 138
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Red
        Me.Panel2.Location = New System.Drawing.Point(210, 429)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(39, 2)
        Me.Panel2.TabIndex = 137
        '
        'SN
        '
        Me.SN.BackColor = System.Drawing.Color.Green
        Me.SN.Controls.Add(Me.Label2)
        Me.SN.Location = New System.Drawing.Point(293, 1)
        Me.SN.Name = "SN"
        Me.SN.Size = New System.Drawing.Size(39, 32)
        Me.SN.TabIndex = 136
        Me.SN.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(0, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 27)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "SN"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3N
        '
        Me.lZ3N.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3N.ForeColor = System.Drawing.Color.White
        Me.lZ3N.Location = New System.Drawing.Point(335, 434)
        Me.lZ3N.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3N.Name = "lZ3N"
        Me.lZ3N.Size = New System.Drawing.Size(40, 25)
        Me.lZ3N.TabIndex = 135
        Me.lZ3N.Text = "0"
        Me.lZ3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3SN
        '
        Me.lZ3SN.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3SN.ForeColor = System.Drawing.Color.White
        Me.lZ3SN.Location = New System.Drawing.Point(293, 434)
        Me.lZ3SN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3SN.Name = "lZ3SN"
        Me.lZ3SN.Size = New System.Drawing.Size(40, 25)
        Me.lZ3SN.TabIndex = 134
        Me.lZ3SN.Text = "0"
        Me.lZ3SN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3R
        '
        Me.lZ3R.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3R.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3R.ForeColor = System.Drawing.Color.White
        Me.lZ3R.Location = New System.Drawing.Point(251, 434)
        Me.lZ3R.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3R.Name = "lZ3R"
        Me.lZ3R.Size = New System.Drawing.Size(40, 25)
        Me.lZ3R.TabIndex = 133
        Me.lZ3R.Text = "0"
        Me.lZ3R.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3G
        '
        Me.lZ3G.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3G.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3G.ForeColor = System.Drawing.Color.White
        Me.lZ3G.Location = New System.Drawing.Point(209, 434)
        Me.lZ3G.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3G.Name = "lZ3G"
        Me.lZ3G.Size = New System.Drawing.Size(40, 25)
        Me.lZ3G.TabIndex = 132
        Me.lZ3G.Text = "0"
        Me.lZ3G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3DG
        '
        Me.lZ3DG.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3DG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3DG.ForeColor = System.Drawing.Color.White
        Me.lZ3DG.Location = New System.Drawing.Point(168, 434)
        Me.lZ3DG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3DG.Name = "lZ3DG"
        Me.lZ3DG.Size = New System.Drawing.Size(40, 25)
        Me.lZ3DG.TabIndex = 131
        Me.lZ3DG.Text = "0"
        Me.lZ3DG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3GD
        '
        Me.lZ3GD.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3GD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3GD.ForeColor = System.Drawing.Color.White
        Me.lZ3GD.Location = New System.Drawing.Point(126, 434)
        Me.lZ3GD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3GD.Name = "lZ3GD"
        Me.lZ3GD.Size = New System.Drawing.Size(40, 25)
        Me.lZ3GD.TabIndex = 130
        Me.lZ3GD.Text = "0"
        Me.lZ3GD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3S
        '
        Me.lZ3S.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3S.ForeColor = System.Drawing.Color.White
        Me.lZ3S.Location = New System.Drawing.Point(84, 434)
        Me.lZ3S.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3S.Name = "lZ3S"
        Me.lZ3S.Size = New System.Drawing.Size(40, 25)
        Me.lZ3S.TabIndex = 129
        Me.lZ3S.Text = "0"
        Me.lZ3S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ3D
        '
        Me.lZ3D.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ3D.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ3D.ForeColor = System.Drawing.Color.White
        Me.lZ3D.Location = New System.Drawing.Point(42, 434)
        Me.lZ3D.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ3D.Name = "lZ3D"
        Me.lZ3D.Size = New System.Drawing.Size(40, 25)
        Me.lZ3D.TabIndex = 128
        Me.lZ3D.Text = "0"
        Me.lZ3D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2N
        '
        Me.lZ2N.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2N.ForeColor = System.Drawing.Color.White
        Me.lZ2N.Location = New System.Drawing.Point(335, 259)
        Me.lZ2N.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2N.Name = "lZ2N"
        Me.lZ2N.Size = New System.Drawing.Size(40, 25)
        Me.lZ2N.TabIndex = 127
        Me.lZ2N.Text = "0"
        Me.lZ2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2SN
        '
        Me.lZ2SN.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2SN.ForeColor = System.Drawing.Color.White
        Me.lZ2SN.Location = New System.Drawing.Point(293, 259)
        Me.lZ2SN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2SN.Name = "lZ2SN"
        Me.lZ2SN.Size = New System.Drawing.Size(40, 25)
        Me.lZ2SN.TabIndex = 126
        Me.lZ2SN.Text = "0"
        Me.lZ2SN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2R
        '
        Me.lZ2R.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2R.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2R.ForeColor = System.Drawing.Color.White
        Me.lZ2R.Location = New System.Drawing.Point(251, 259)
        Me.lZ2R.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2R.Name = "lZ2R"
        Me.lZ2R.Size = New System.Drawing.Size(40, 25)
        Me.lZ2R.TabIndex = 125
        Me.lZ2R.Text = "0"
        Me.lZ2R.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2G
        '
        Me.lZ2G.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2G.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2G.ForeColor = System.Drawing.Color.White
        Me.lZ2G.Location = New System.Drawing.Point(209, 259)
        Me.lZ2G.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2G.Name = "lZ2G"
        Me.lZ2G.Size = New System.Drawing.Size(40, 25)
        Me.lZ2G.TabIndex = 124
        Me.lZ2G.Text = "0"
        Me.lZ2G.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2DG
        '
        Me.lZ2DG.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2DG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2DG.ForeColor = System.Drawing.Color.White
        Me.lZ2DG.Location = New System.Drawing.Point(168, 259)
        Me.lZ2DG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2DG.Name = "lZ2DG"
        Me.lZ2DG.Size = New System.Drawing.Size(40, 25)
        Me.lZ2DG.TabIndex = 123
        Me.lZ2DG.Text = "0"
        Me.lZ2DG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2GD
        '
        Me.lZ2GD.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2GD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2GD.ForeColor = System.Drawing.Color.White
        Me.lZ2GD.Location = New System.Drawing.Point(126, 259)
        Me.lZ2GD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2GD.Name = "lZ2GD"
        Me.lZ2GD.Size = New System.Drawing.Size(40, 25)
        Me.lZ2GD.TabIndex = 122
        Me.lZ2GD.Text = "0"
        Me.lZ2GD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2S
        '
        Me.lZ2S.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2S.ForeColor = System.Drawing.Color.White
        Me.lZ2S.Location = New System.Drawing.Point(84, 259)
        Me.lZ2S.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2S.Name = "lZ2S"
        Me.lZ2S.Size = New System.Drawing.Size(40, 25)
        Me.lZ2S.TabIndex = 121
        Me.lZ2S.Text = "0"
        Me.lZ2S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZ2D
        '
        Me.lZ2D.BackColor = System.Drawing.Color.MediumBlue
        Me.lZ2D.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZ2D.ForeColor = System.Drawing.Color.White
        Me.lZ2D.Location = New System.Drawing.Point(42, 259)
        Me.lZ2D.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZ2D.Name = "lZ2D"
        Me.lZ2D.Size = New System.Drawing.Size(40, 25)
        Me.lZ2D.TabIndex = 120
        Me.lZ2D.Text = "0"
        Me.lZ2D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZN
        '
        Me.lZN.BackColor = System.Drawing.Color.MediumBlue
        Me.lZN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZN.ForeColor = System.Drawing.Color.White
        Me.lZN.Location = New System.Drawing.Point(335, 184)
        Me.lZN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZN.Name = "lZN"
        Me.lZN.Size = New System.Drawing.Size(40, 25)
        Me.lZN.TabIndex = 119
        Me.lZN.Text = "0"
        Me.lZN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZSN
        '
        Me.lZSN.BackColor = System.Drawing.Color.MediumBlue
        Me.lZSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZSN.ForeColor = System.Drawing.Color.White
        Me.lZSN.Location = New System.Drawing.Point(293, 184)
        Me.lZSN.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZSN.Name = "lZSN"
        Me.lZSN.Size = New System.Drawing.Size(40, 25)
        Me.lZSN.TabIndex = 118
        Me.lZSN.Text = "0"
        Me.lZSN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZR
        '
        Me.lZR.BackColor = System.Drawing.Color.MediumBlue
        Me.lZR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZR.ForeColor = System.Drawing.Color.White
        Me.lZR.Location = New System.Drawing.Point(251, 184)
        Me.lZR.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZR.Name = "lZR"
        Me.lZR.Size = New System.Drawing.Size(40, 25)
        Me.lZR.TabIndex = 117
        Me.lZR.Text = "0"
        Me.lZR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZG
        '
        Me.lZG.BackColor = System.Drawing.Color.MediumBlue
        Me.lZG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZG.ForeColor = System.Drawing.Color.White
        Me.lZG.Location = New System.Drawing.Point(209, 184)
        Me.lZG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZG.Name = "lZG"
        Me.lZG.Size = New System.Drawing.Size(40, 25)
        Me.lZG.TabIndex = 116
        Me.lZG.Text = "0"
        Me.lZG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZDG
        '
        Me.lZDG.BackColor = System.Drawing.Color.MediumBlue
        Me.lZDG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZDG.ForeColor = System.Drawing.Color.White
        Me.lZDG.Location = New System.Drawing.Point(168, 184)
        Me.lZDG.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZDG.Name = "lZDG"
        Me.lZDG.Size = New System.Drawing.Size(40, 25)
        Me.lZDG.TabIndex = 115
        Me.lZDG.Text = "0"
        Me.lZDG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZGD
        '
        Me.lZGD.BackColor = System.Drawing.Color.MediumBlue
        Me.lZGD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZGD.ForeColor = System.Drawing.Color.White
        Me.lZGD.Location = New System.Drawing.Point(126, 184)
        Me.lZGD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZGD.Name = "lZGD"
        Me.lZGD.Size = New System.Drawing.Size(40, 25)
        Me.lZGD.TabIndex = 114
        Me.lZGD.Text = "0"
        Me.lZGD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZS
        '
        Me.lZS.BackColor = System.Drawing.Color.MediumBlue
        Me.lZS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZS.ForeColor = System.Drawing.Color.White
        Me.lZS.Location = New System.Drawing.Point(84, 184)
        Me.lZS.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZS.Name = "lZS"
        Me.lZS.Size = New System.Drawing.Size(40, 25)
        Me.lZS.TabIndex = 113
        Me.lZS.Text = "0"
        Me.lZS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZD
        '
        Me.lZD.BackColor = System.Drawing.Color.MediumBlue
        Me.lZD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZD.ForeColor = System.Drawing.Color.White
        Me.lZD.Location = New System.Drawing.Point(42, 184)
        Me.lZD.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZD.Name = "lZD"
        Me.lZD.Size = New System.Drawing.Size(40, 25)
        Me.lZD.TabIndex = 112
        Me.lZD.Text = "0"
        Me.lZD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNYamb
        '
        Me.lNYamb.BackColor = System.Drawing.Color.Transparent
        Me.lNYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lNYamb.Location = New System.Drawing.Point(334, 409)
        Me.lNYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNYamb.Name = "lNYamb"
        Me.lNYamb.Size = New System.Drawing.Size(41, 23)
        Me.lNYamb.TabIndex = 111
        Me.lNYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNKare
        '
        Me.lNKare.BackColor = System.Drawing.Color.Transparent
        Me.lNKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNKare.ForeColor = System.Drawing.Color.Yellow
        Me.lNKare.Location = New System.Drawing.Point(334, 384)
        Me.lNKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNKare.Name = "lNKare"
        Me.lNKare.Size = New System.Drawing.Size(41, 23)
        Me.lNKare.TabIndex = 110
        Me.lNKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNFul
        '
        Me.lNFul.BackColor = System.Drawing.Color.Transparent
        Me.lNFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNFul.ForeColor = System.Drawing.Color.Yellow
        Me.lNFul.Location = New System.Drawing.Point(334, 359)
        Me.lNFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNFul.Name = "lNFul"
        Me.lNFul.Size = New System.Drawing.Size(41, 23)
        Me.lNFul.TabIndex = 109
        Me.lNFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNKenta
        '
        Me.lNKenta.BackColor = System.Drawing.Color.Transparent
        Me.lNKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lNKenta.Location = New System.Drawing.Point(334, 334)
        Me.lNKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNKenta.Name = "lNKenta"
        Me.lNKenta.Size = New System.Drawing.Size(41, 23)
        Me.lNKenta.TabIndex = 108
        Me.lNKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lNTriling
        '
        Me.lNTriling.BackColor = System.Drawing.Color.Transparent
        Me.lNTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lNTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lNTriling.Location = New System.Drawing.Point(334, 309)
        Me.lNTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNTriling.Name = "lNTriling"
        Me.lNTriling.Size = New System.Drawing.Size(41, 23)
        Me.lNTriling.TabIndex = 107
        Me.lNTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lN2para
        '
        Me.lN2para.BackColor = System.Drawing.Color.Transparent
        Me.lN2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lN2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lN2para.ForeColor = System.Drawing.Color.Yellow
        Me.lN2para.Location = New System.Drawing.Point(334, 284)
        Me.lN2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lN2para.Name = "lN2para"
        Me.lN2para.Size = New System.Drawing.Size(41, 23)
        Me.lN2para.TabIndex = 106
        Me.lN2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNYamb
        '
        Me.lSNYamb.BackColor = System.Drawing.Color.Transparent
        Me.lSNYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lSNYamb.Location = New System.Drawing.Point(293, 409)
        Me.lSNYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNYamb.Name = "lSNYamb"
        Me.lSNYamb.Size = New System.Drawing.Size(41, 23)
        Me.lSNYamb.TabIndex = 105
        Me.lSNYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNKare
        '
        Me.lSNKare.BackColor = System.Drawing.Color.Transparent
        Me.lSNKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNKare.ForeColor = System.Drawing.Color.Yellow
        Me.lSNKare.Location = New System.Drawing.Point(293, 384)
        Me.lSNKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNKare.Name = "lSNKare"
        Me.lSNKare.Size = New System.Drawing.Size(41, 23)
        Me.lSNKare.TabIndex = 104
        Me.lSNKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNFul
        '
        Me.lSNFul.BackColor = System.Drawing.Color.Transparent
        Me.lSNFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNFul.ForeColor = System.Drawing.Color.Yellow
        Me.lSNFul.Location = New System.Drawing.Point(293, 359)
        Me.lSNFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNFul.Name = "lSNFul"
        Me.lSNFul.Size = New System.Drawing.Size(41, 23)
        Me.lSNFul.TabIndex = 103
        Me.lSNFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNKenta
        '
        Me.lSNKenta.BackColor = System.Drawing.Color.Transparent
        Me.lSNKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lSNKenta.Location = New System.Drawing.Point(293, 334)
        Me.lSNKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNKenta.Name = "lSNKenta"
        Me.lSNKenta.Size = New System.Drawing.Size(41, 23)
        Me.lSNKenta.TabIndex = 102
        Me.lSNKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNTriling
        '
        Me.lSNTriling.BackColor = System.Drawing.Color.Transparent
        Me.lSNTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lSNTriling.Location = New System.Drawing.Point(293, 309)
        Me.lSNTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNTriling.Name = "lSNTriling"
        Me.lSNTriling.Size = New System.Drawing.Size(41, 23)
        Me.lSNTriling.TabIndex = 101
        Me.lSNTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSN2para
        '
        Me.lSN2para.BackColor = System.Drawing.Color.Transparent
        Me.lSN2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSN2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSN2para.ForeColor = System.Drawing.Color.Yellow
        Me.lSN2para.Location = New System.Drawing.Point(293, 284)
        Me.lSN2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSN2para.Name = "lSN2para"
        Me.lSN2para.Size = New System.Drawing.Size(41, 23)
        Me.lSN2para.TabIndex = 100
        Me.lSN2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRYamb
        '
        Me.lRYamb.BackColor = System.Drawing.Color.Transparent
        Me.lRYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lRYamb.Location = New System.Drawing.Point(251, 409)
        Me.lRYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRYamb.Name = "lRYamb"
        Me.lRYamb.Size = New System.Drawing.Size(41, 23)
        Me.lRYamb.TabIndex = 99
        Me.lRYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRKare
        '
        Me.lRKare.BackColor = System.Drawing.Color.Transparent
        Me.lRKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRKare.ForeColor = System.Drawing.Color.Yellow
        Me.lRKare.Location = New System.Drawing.Point(251, 384)
        Me.lRKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRKare.Name = "lRKare"
        Me.lRKare.Size = New System.Drawing.Size(41, 23)
        Me.lRKare.TabIndex = 98
        Me.lRKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRFul
        '
        Me.lRFul.BackColor = System.Drawing.Color.Transparent
        Me.lRFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRFul.ForeColor = System.Drawing.Color.Yellow
        Me.lRFul.Location = New System.Drawing.Point(251, 359)
        Me.lRFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRFul.Name = "lRFul"
        Me.lRFul.Size = New System.Drawing.Size(41, 23)
        Me.lRFul.TabIndex = 97
        Me.lRFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRKenta
        '
        Me.lRKenta.BackColor = System.Drawing.Color.Transparent
        Me.lRKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lRKenta.Location = New System.Drawing.Point(251, 334)
        Me.lRKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRKenta.Name = "lRKenta"
        Me.lRKenta.Size = New System.Drawing.Size(41, 23)
        Me.lRKenta.TabIndex = 96
        Me.lRKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lRTriling
        '
        Me.lRTriling.BackColor = System.Drawing.Color.Transparent
        Me.lRTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lRTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lRTriling.Location = New System.Drawing.Point(251, 309)
        Me.lRTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lRTriling.Name = "lRTriling"
        Me.lRTriling.Size = New System.Drawing.Size(41, 23)
        Me.lRTriling.TabIndex = 95
        Me.lRTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lR2para
        '
        Me.lR2para.BackColor = System.Drawing.Color.Transparent
        Me.lR2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lR2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lR2para.ForeColor = System.Drawing.Color.Yellow
        Me.lR2para.Location = New System.Drawing.Point(251, 284)
        Me.lR2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lR2para.Name = "lR2para"
        Me.lR2para.Size = New System.Drawing.Size(41, 23)
        Me.lR2para.TabIndex = 94
        Me.lR2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGYamb
        '
        Me.lGYamb.BackColor = System.Drawing.Color.Transparent
        Me.lGYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lGYamb.Location = New System.Drawing.Point(209, 409)
        Me.lGYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGYamb.Name = "lGYamb"
        Me.lGYamb.Size = New System.Drawing.Size(41, 23)
        Me.lGYamb.TabIndex = 93
        Me.lGYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGKare
        '
        Me.lGKare.BackColor = System.Drawing.Color.Transparent
        Me.lGKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGKare.ForeColor = System.Drawing.Color.Yellow
        Me.lGKare.Location = New System.Drawing.Point(209, 384)
        Me.lGKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGKare.Name = "lGKare"
        Me.lGKare.Size = New System.Drawing.Size(41, 23)
        Me.lGKare.TabIndex = 92
        Me.lGKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGFul
        '
        Me.lGFul.BackColor = System.Drawing.Color.Transparent
        Me.lGFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGFul.ForeColor = System.Drawing.Color.Yellow
        Me.lGFul.Location = New System.Drawing.Point(209, 359)
        Me.lGFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGFul.Name = "lGFul"
        Me.lGFul.Size = New System.Drawing.Size(41, 23)
        Me.lGFul.TabIndex = 91
        Me.lGFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGKenta
        '
        Me.lGKenta.BackColor = System.Drawing.Color.Transparent
        Me.lGKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGKenta.ForeColor = System.Drawing.Color.Yellow
        Me.lGKenta.Location = New System.Drawing.Point(209, 334)
        Me.lGKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGKenta.Name = "lGKenta"
        Me.lGKenta.Size = New System.Drawing.Size(41, 23)
        Me.lGKenta.TabIndex = 90
        Me.lGKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lGTriling
        '
        Me.lGTriling.BackColor = System.Drawing.Color.Transparent
        Me.lGTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lGTriling.ForeColor = System.Drawing.Color.Yellow
        Me.lGTriling.Location = New System.Drawing.Point(209, 309)
        Me.lGTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lGTriling.Name = "lGTriling"
        Me.lGTriling.Size = New System.Drawing.Size(41, 23)
        Me.lGTriling.TabIndex = 89
        Me.lGTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lG2para
        '
        Me.lG2para.BackColor = System.Drawing.Color.Transparent
        Me.lG2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lG2para.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lG2para.ForeColor = System.Drawing.Color.Yellow
        Me.lG2para.Location = New System.Drawing.Point(209, 284)
        Me.lG2para.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lG2para.Name = "lG2para"
        Me.lG2para.Size = New System.Drawing.Size(41, 23)
        Me.lG2para.TabIndex = 88
        Me.lG2para.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDGYamb
        '
        Me.lDGYamb.BackColor = System.Drawing.Color.Transparent
        Me.lDGYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDGYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDGYamb.ForeColor = System.Drawing.Color.Yellow
        Me.lDGYamb.Location = New System.Drawing.Point(168, 409)
        Me.lDGYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDGYamb.Name = "lDGYamb"
        Me.lDGYamb.Size = New System.Drawing.Size(41, 23)
        Me.lDGYamb.TabIndex = 87
        Me.lDGYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDGKare
        '
        Me.lDGKare.BackColor = System.Drawing.Color.Transparent
        Me.lDGKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lDGKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lDGKare.ForeColor = System.Drawing.Color.Yellow
        Me.lDGKare.Location = New System.Drawing.Point(168, 384)
        Me.lDGKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lDGKare.Name = "lDGKare"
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
        Me.lNMin.Location = New System.Drawing.Point(334, 234)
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
        Me.lNMax.Location = New System.Drawing.Point(334, 209)
        Me.lNMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lNMax.Name = "lNMax"
        Me.lNMax.Size = New System.Drawing.Size(41, 23)
        Me.lNMax.TabIndex = 62
        Me.lNMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNMin
        '
        Me.lSNMin.BackColor = System.Drawing.Color.Transparent
        Me.lSNMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lSNMin.Location = New System.Drawing.Point(293, 234)
        Me.lSNMin.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNMin.Name = "lSNMin"
        Me.lSNMin.Size = New System.Drawing.Size(41, 23)
        Me.lSNMin.TabIndex = 61
        Me.lSNMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lSNMax
        '
        Me.lSNMax.BackColor = System.Drawing.Color.Transparent
        Me.lSNMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSNMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSNMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lSNMax.Location = New System.Drawing.Point(293, 209)
        Me.lSNMax.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSNMax.Name = "lSNMax"
        Me.lSNMax.Size = New System.Drawing.Size(41, 23)
        Me.lSNMax.TabIndex = 60
        Me.lSNMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'lZbir1
        '
        Me.lZbir1.BackColor = System.Drawing.Color.MediumBlue
        Me.lZbir1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZbir1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZbir1.ForeColor = System.Drawing.Color.White
        Me.lZbir1.Location = New System.Drawing.Point(398, 215)
        Me.lZbir1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZbir1.Name = "lZbir1"
        Me.lZbir1.Size = New System.Drawing.Size(54, 34)
        Me.lZbir1.TabIndex = 120
        Me.lZbir1.Text = "0"
        Me.lZbir1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZbir2
        '
        Me.lZbir2.BackColor = System.Drawing.Color.MediumBlue
        Me.lZbir2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZbir2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZbir2.ForeColor = System.Drawing.Color.White
        Me.lZbir2.Location = New System.Drawing.Point(398, 290)
        Me.lZbir2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZbir2.Name = "lZbir2"
        Me.lZbir2.Size = New System.Drawing.Size(54, 34)
        Me.lZbir2.TabIndex = 121
        Me.lZbir2.Text = "0"
        Me.lZbir2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZbir3
        '
        Me.lZbir3.BackColor = System.Drawing.Color.MediumBlue
        Me.lZbir3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZbir3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZbir3.ForeColor = System.Drawing.Color.White
        Me.lZbir3.Location = New System.Drawing.Point(398, 465)
        Me.lZbir3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZbir3.Name = "lZbir3"
        Me.lZbir3.Size = New System.Drawing.Size(54, 34)
        Me.lZbir3.TabIndex = 122
        Me.lZbir3.Text = "0"
        Me.lZbir3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZBIR
        '
        Me.lZBIR.BackColor = System.Drawing.Color.ForestGreen
        Me.lZBIR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZBIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZBIR.ForeColor = System.Drawing.Color.Yellow
        Me.lZBIR.Location = New System.Drawing.Point(584, 134)
        Me.lZBIR.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZBIR.Name = "lZBIR"
        Me.lZBIR.Size = New System.Drawing.Size(93, 34)
        Me.lZBIR.TabIndex = 123
        Me.lZBIR.Text = "0"
        Me.lZBIR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lPlayer
        '
        Me.lPlayer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lPlayer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lPlayer.ForeColor = System.Drawing.Color.Yellow
        Me.lPlayer.Location = New System.Drawing.Point(438, 85)
        Me.lPlayer.Name = "lPlayer"
        Me.lPlayer.Size = New System.Drawing.Size(385, 33)
        Me.lPlayer.TabIndex = 124
        Me.lPlayer.Text = "Player"
        Me.lPlayer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1
        '
        Me.l1.BackColor = System.Drawing.Color.LightGreen
        Me.l1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1.ImageList = Me.imgMain
        Me.l1.Location = New System.Drawing.Point(490, 343)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(50, 50)
        Me.l1.TabIndex = 125
        Me.l1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgMain
        '
        Me.imgMain.ImageStream = CType(resources.GetObject("imgMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imgMain.Images.SetKeyName(0, "i1")
        Me.imgMain.Images.SetKeyName(1, "i2")
        Me.imgMain.Images.SetKeyName(2, "i3")
        Me.imgMain.Images.SetKeyName(3, "i4")
        Me.imgMain.Images.SetKeyName(4, "i5")
        Me.imgMain.Images.SetKeyName(5, "i6")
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
        'l2
        '
        Me.l2.BackColor = System.Drawing.Color.LightGreen
        Me.l2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l2.ImageList = Me.imgMain
        Me.l2.Location = New System.Drawing.Point(547, 343)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(50, 50)
        Me.l2.TabIndex = 126
        Me.l2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l3
        '
        Me.l3.BackColor = System.Drawing.Color.LightGreen
        Me.l3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l3.ImageList = Me.imgMain
        Me.l3.Location = New System.Drawing.Point(604, 343)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(50, 50)
        Me.l3.TabIndex = 127
        Me.l3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4
        '
        Me.l4.BackColor = System.Drawing.Color.LightGreen
        Me.l4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l4.ImageList = Me.imgMain
        Me.l4.Location = New System.Drawing.Point(661, 343)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(50, 50)
        Me.l4.TabIndex = 128
        Me.l4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l5
        '
        Me.l5.BackColor = System.Drawing.Color.LightGreen
        Me.l5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l5.ImageList = Me.imgMain
        Me.l5.Location = New System.Drawing.Point(718, 343)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(50, 50)
        Me.l5.TabIndex = 129
        Me.l5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB5
        '
        Me.lB5.BackColor = System.Drawing.Color.CadetBlue
        Me.lB5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB5.ImageList = Me.imgMain
        Me.lB5.Location = New System.Drawing.Point(690, 403)
        Me.lB5.Name = "lB5"
        Me.lB5.Size = New System.Drawing.Size(50, 50)
        Me.lB5.TabIndex = 134
        Me.lB5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB4
        '
        Me.lB4.BackColor = System.Drawing.Color.CadetBlue
        Me.lB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB4.ImageList = Me.imgMain
        Me.lB4.Location = New System.Drawing.Point(633, 403)
        Me.lB4.Name = "lB4"
        Me.lB4.Size = New System.Drawing.Size(50, 50)
        Me.lB4.TabIndex = 133
        Me.lB4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB3
        '
        Me.lB3.BackColor = System.Drawing.Color.CadetBlue
        Me.lB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB3.ImageList = Me.imgMain
        Me.lB3.Location = New System.Drawing.Point(576, 403)
        Me.lB3.Name = "lB3"
        Me.lB3.Size = New System.Drawing.Size(50, 50)
        Me.lB3.TabIndex = 132
        Me.lB3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB2
        '
        Me.lB2.BackColor = System.Drawing.Color.CadetBlue
        Me.lB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB2.ImageList = Me.imgMain
        Me.lB2.Location = New System.Drawing.Point(519, 403)
        Me.lB2.Name = "lB2"
        Me.lB2.Size = New System.Drawing.Size(50, 50)
        Me.lB2.TabIndex = 131
        Me.lB2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB1
        '
        Me.lB1.BackColor = System.Drawing.Color.CadetBlue
        Me.lB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB1.ImageList = Me.imgMain
        Me.lB1.Location = New System.Drawing.Point(462, 403)
        Me.lB1.Name = "lB1"
        Me.lB1.Size = New System.Drawing.Size(50, 50)
        Me.lB1.TabIndex = 130
        Me.lB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB6
        '
        Me.lB6.BackColor = System.Drawing.Color.CadetBlue
        Me.lB6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB6.ImageList = Me.imgMain
        Me.lB6.Location = New System.Drawing.Point(747, 403)
        Me.lB6.Name = "lB6"
        Me.lB6.Size = New System.Drawing.Size(50, 50)
        Me.lB6.TabIndex = 135
        Me.lB6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(577, 468)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "Bacanje:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lBacanje
        '
        Me.lBacanje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lBacanje.Location = New System.Drawing.Point(652, 462)
        Me.lBacanje.Name = "lBacanje"
        Me.lBacanje.Size = New System.Drawing.Size(33, 28)
        Me.lBacanje.TabIndex = 137
        Me.lBacanje.Text = "0"
        Me.lBacanje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cBacaj
        '
        Me.cBacaj.BackColor = System.Drawing.Color.Green
        Me.cBacaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cBacaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cBacaj.ForeColor = System.Drawing.Color.Yellow
        Me.cBacaj.Location = New System.Drawing.Point(547, 285)
        Me.cBacaj.Name = "cBacaj"
        Me.cBacaj.Size = New System.Drawing.Size(164, 39)
        Me.cBacaj.TabIndex = 138
        Me.cBacaj.Text = "Bacaj"
        Me.cBacaj.UseVisualStyleBackColor = False
        '
        'tMain
        '
        Me.tMain.Interval = 10
        '
        'tTick
        '
        Me.tTick.Interval = 600
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IgraToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(820, 24)
        Me.MenuStrip1.TabIndex = 139
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'IgraToolStripMenuItem
        '
        Me.IgraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NovaIgraToolStripMenuItem, Me.GlavniMeniToolStripMenuItem, Me.ToolStripSeparator2, Me.mnuUndo, Me.ToolStripSeparator1, Me.mnuSave, Me.mnuLoad, Me.ToolStripMenuItem1, Me.NajboljiRezultatiToolStripMenuItem, Me.OpcijeToolStripMenuItem, Me.ToolStripMenuItem2, Me.PomocToolStripMenuItem, Me.ToolStripMenuItem3, Me.IzlazToolStripMenuItem})
        Me.IgraToolStripMenuItem.Name = "IgraToolStripMenuItem"
        Me.IgraToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.IgraToolStripMenuItem.Text = "&Igra"
        '
        'NovaIgraToolStripMenuItem
        '
        Me.NovaIgraToolStripMenuItem.Image = CType(resources.GetObject("NovaIgraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NovaIgraToolStripMenuItem.Name = "NovaIgraToolStripMenuItem"
        Me.NovaIgraToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NovaIgraToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.NovaIgraToolStripMenuItem.Text = "Nova igra"
        '
        'GlavniMeniToolStripMenuItem
        '
        Me.GlavniMeniToolStripMenuItem.Image = CType(resources.GetObject("GlavniMeniToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GlavniMeniToolStripMenuItem.Name = "GlavniMeniToolStripMenuItem"
        Me.GlavniMeniToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.GlavniMeniToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.GlavniMeniToolStripMenuItem.Text = "Glavni meni..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(211, 6)
        '
        'mnuUndo
        '
        Me.mnuUndo.Enabled = False
        Me.mnuUndo.Image = CType(resources.GetObject("mnuUndo.Image"), System.Drawing.Image)
        Me.mnuUndo.Name = "mnuUndo"
        Me.mnuUndo.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuUndo.Size = New System.Drawing.Size(214, 22)
        Me.mnuUndo.Text = "Poništi poslednji upis..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(211, 6)
        '
        'mnuSave
        '
        Me.mnuSave.Image = CType(resources.GetObject("mnuSave.Image"), System.Drawing.Image)
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(214, 22)
        Me.mnuSave.Text = "Snimi igru..."
        '
        'mnuLoad
        '
        Me.mnuLoad.Image = CType(resources.GetObject("mnuLoad.Image"), System.Drawing.Image)
        Me.mnuLoad.Name = "mnuLoad"
        Me.mnuLoad.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuLoad.Size = New System.Drawing.Size(214, 22)
        Me.mnuLoad.Text = "Učitaj igru..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(211, 6)
        '
        'NajboljiRezultatiToolStripMenuItem
        '
        Me.NajboljiRezultatiToolStripMenuItem.Image = CType(resources.GetObject("NajboljiRezultatiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NajboljiRezultatiToolStripMenuItem.Name = "NajboljiRezultatiToolStripMenuItem"
        Me.NajboljiRezultatiToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NajboljiRezultatiToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.NajboljiRezultatiToolStripMenuItem.Text = "Najbolji rezultati..."
        '
        'OpcijeToolStripMenuItem
        '
        Me.OpcijeToolStripMenuItem.Image = CType(resources.GetObject("OpcijeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpcijeToolStripMenuItem.Name = "OpcijeToolStripMenuItem"
        Me.OpcijeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpcijeToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.OpcijeToolStripMenuItem.Text = "Opcije..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(211, 6)
        '
        'PomocToolStripMenuItem
        '
        Me.PomocToolStripMenuItem.Image = CType(resources.GetObject("PomocToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PomocToolStripMenuItem.Name = "PomocToolStripMenuItem"
        Me.PomocToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.PomocToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.PomocToolStripMenuItem.Text = "Pomoć..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(211, 6)
        '
        'IzlazToolStripMenuItem
        '
        Me.IzlazToolStripMenuItem.Image = CType(resources.GetObject("IzlazToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IzlazToolStripMenuItem.Name = "IzlazToolStripMenuItem"
        Me.IzlazToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.IzlazToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.IzlazToolStripMenuItem.Text = "Izlaz"
        '
        'lSample
        '
        Me.lSample.BackColor = System.Drawing.Color.Transparent
        Me.lSample.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lSample.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lSample.Location = New System.Drawing.Point(394, 36)
        Me.lSample.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lSample.Name = "lSample"
        Me.lSample.Size = New System.Drawing.Size(41, 23)
        Me.lSample.TabIndex = 140
        Me.lSample.Text = "sample"
        Me.lSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lSample.Visible = False
        '
        'imgTemp
        '
        Me.imgTemp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgTemp.Location = New System.Drawing.Point(402, 68)
        Me.imgTemp.Name = "imgTemp"
        Me.imgTemp.Size = New System.Drawing.Size(50, 50)
        Me.imgTemp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTemp.TabIndex = 141
        Me.imgTemp.TabStop = False
        Me.imgTemp.WaitOnLoad = True
        Me.imgTemp.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(473, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 18)
        Me.Label3.TabIndex = 142
        Me.Label3.Text = "Preostali broj poteza:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lPotezi
        '
        Me.lPotezi.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lPotezi.ForeColor = System.Drawing.Color.DarkGreen
        Me.lPotezi.Location = New System.Drawing.Point(473, 217)
        Me.lPotezi.Name = "lPotezi"
        Me.lPotezi.Size = New System.Drawing.Size(164, 34)
        Me.lPotezi.TabIndex = 143
        Me.lPotezi.Text = "112"
        Me.lPotezi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.panVreme.Location = New System.Drawing.Point(656, 195)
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
        Me.cdbSave.DefaultExt = "x1y"
        Me.cdbSave.Filter = "WeldeRio Yamb Game (*.x1y)|*.x1y"
        Me.cdbSave.RestoreDirectory = True
        Me.cdbSave.Title = "Snimi igru..."
        '
        'cdbOpen
        '
        Me.cdbOpen.DefaultExt = "x1y"
        Me.cdbOpen.Filter = "WeldeRio Yamb Game (*.x1y)|*.x1y"
        Me.cdbOpen.Title = "Izaberite snimljenu igru..."
        '
        'Player
        '
        Me.Player.Enabled = True
        Me.Player.Location = New System.Drawing.Point(495, 41)
        Me.Player.Name = "Player"
        Me.Player.OcxState = CType(resources.GetObject("Player.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Player.Size = New System.Drawing.Size(74, 23)
        Me.Player.TabIndex = 260
        Me.Player.TabStop = False
        Me.Player.Visible = False
        '
        'fYamb1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSeaGreen
        Me.ClientSize = New System.Drawing.Size(820, 518)
        Me.Controls.Add(Me.Player)
        Me.Controls.Add(Me.panVreme)
        Me.Controls.Add(Me.lPotezi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.imgTemp)
        Me.Controls.Add(Me.lSample)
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
        Me.Controls.Add(Me.lPlayer)
        Me.Controls.Add(Me.lZBIR)
        Me.Controls.Add(Me.lZbir3)
        Me.Controls.Add(Me.lZbir2)
        Me.Controls.Add(Me.lZbir1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "fYamb1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WeldeRio Yamb - 1 igrač"
        Me.Panel1.ResumeLayout(False)
        Me.SN.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.imgTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panVreme.ResumeLayout(False)
        Me.panVreme.PerformLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
