Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fYamb2))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.IgraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NovaIgraTool1StripMenuItem = New System.Windows.Forms.ToolStripMenuItem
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
        Me.IzlazTool1StripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lPlayer = New System.Windows.Forms.Label
        Me.lZBIR = New System.Windows.Forms.Label
        Me.lZbir3 = New System.Windows.Forms.Label
        Me.lZbir2 = New System.Windows.Forms.Label
        Me.lZbir1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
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
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.SN1 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.l1Z3N = New System.Windows.Forms.Label
        Me.l1Z3SN = New System.Windows.Forms.Label
        Me.l1Z3R = New System.Windows.Forms.Label
        Me.l1Z3G = New System.Windows.Forms.Label
        Me.l1Z3DG = New System.Windows.Forms.Label
        Me.l1Z3GD = New System.Windows.Forms.Label
        Me.l1Z3S = New System.Windows.Forms.Label
        Me.l1Z3D = New System.Windows.Forms.Label
        Me.l1Z2N = New System.Windows.Forms.Label
        Me.l1Z2SN = New System.Windows.Forms.Label
        Me.l1Z2R = New System.Windows.Forms.Label
        Me.l1Z2g = New System.Windows.Forms.Label
        Me.l1Z2DG = New System.Windows.Forms.Label
        Me.l1Z2GD = New System.Windows.Forms.Label
        Me.l1Z2S = New System.Windows.Forms.Label
        Me.l1Z2D = New System.Windows.Forms.Label
        Me.l1ZN = New System.Windows.Forms.Label
        Me.l1ZSN = New System.Windows.Forms.Label
        Me.l1ZR = New System.Windows.Forms.Label
        Me.l1ZG = New System.Windows.Forms.Label
        Me.l1ZDG = New System.Windows.Forms.Label
        Me.l1ZGD = New System.Windows.Forms.Label
        Me.l1ZS = New System.Windows.Forms.Label
        Me.l1ZD = New System.Windows.Forms.Label
        Me.l1NYamb = New System.Windows.Forms.Label
        Me.l1NKare = New System.Windows.Forms.Label
        Me.l1NFul = New System.Windows.Forms.Label
        Me.l1NKenta = New System.Windows.Forms.Label
        Me.l1NTriling = New System.Windows.Forms.Label
        Me.l1N2para = New System.Windows.Forms.Label
        Me.l1SNYamb = New System.Windows.Forms.Label
        Me.l1SNKare = New System.Windows.Forms.Label
        Me.l1SNFul = New System.Windows.Forms.Label
        Me.l1SNKenta = New System.Windows.Forms.Label
        Me.l1SNTriling = New System.Windows.Forms.Label
        Me.l1SN2para = New System.Windows.Forms.Label
        Me.l1RYamb = New System.Windows.Forms.Label
        Me.l1RKare = New System.Windows.Forms.Label
        Me.l1RFul = New System.Windows.Forms.Label
        Me.l1RKenta = New System.Windows.Forms.Label
        Me.l1RTriling = New System.Windows.Forms.Label
        Me.l1R2para = New System.Windows.Forms.Label
        Me.l1GYamb = New System.Windows.Forms.Label
        Me.l1Gkare = New System.Windows.Forms.Label
        Me.l1GFul = New System.Windows.Forms.Label
        Me.l1GKenta = New System.Windows.Forms.Label
        Me.l1GTriling = New System.Windows.Forms.Label
        Me.l1G2para = New System.Windows.Forms.Label
        Me.l1DGYamb = New System.Windows.Forms.Label
        Me.l1DGKare = New System.Windows.Forms.Label
        Me.l1DGFul = New System.Windows.Forms.Label
        Me.l1DGKenta = New System.Windows.Forms.Label
        Me.l1DGTriling = New System.Windows.Forms.Label
        Me.l1DG2para = New System.Windows.Forms.Label
        Me.l1GDYamb = New System.Windows.Forms.Label
        Me.l1GDKare = New System.Windows.Forms.Label
        Me.l1GDFul = New System.Windows.Forms.Label
        Me.l1GDKenta = New System.Windows.Forms.Label
        Me.l1GDTriling = New System.Windows.Forms.Label
        Me.l1GD2para = New System.Windows.Forms.Label
        Me.l1SYamb = New System.Windows.Forms.Label
        Me.l1SKare = New System.Windows.Forms.Label
        Me.l1SFul = New System.Windows.Forms.Label
        Me.l1SKenta = New System.Windows.Forms.Label
        Me.l1STriling = New System.Windows.Forms.Label
        Me.l1S2para = New System.Windows.Forms.Label
        Me.l1DYamb = New System.Windows.Forms.Label
        Me.l1DKare = New System.Windows.Forms.Label
        Me.l1DFul = New System.Windows.Forms.Label
        Me.l1DKenta = New System.Windows.Forms.Label
        Me.l1DTriling = New System.Windows.Forms.Label
        Me.l1D2para = New System.Windows.Forms.Label
        Me.l1NMin = New System.Windows.Forms.Label
        Me.l1NMax = New System.Windows.Forms.Label
        Me.l1SNMin = New System.Windows.Forms.Label
        Me.l1SNmax = New System.Windows.Forms.Label
        Me.l1RMin = New System.Windows.Forms.Label
        Me.l1RMax = New System.Windows.Forms.Label
        Me.l1GMin = New System.Windows.Forms.Label
        Me.l1GMax = New System.Windows.Forms.Label
        Me.l1DGMin = New System.Windows.Forms.Label
        Me.l1DGMax = New System.Windows.Forms.Label
        Me.l1GDMin = New System.Windows.Forms.Label
        Me.l1GDMax = New System.Windows.Forms.Label
        Me.l1SMin = New System.Windows.Forms.Label
        Me.l1SMax = New System.Windows.Forms.Label
        Me.l1DMin = New System.Windows.Forms.Label
        Me.l1DMax = New System.Windows.Forms.Label
        Me.l1N6 = New System.Windows.Forms.Label
        Me.l1N5 = New System.Windows.Forms.Label
        Me.l1N4 = New System.Windows.Forms.Label
        Me.l1N3 = New System.Windows.Forms.Label
        Me.l1N2 = New System.Windows.Forms.Label
        Me.l1N1 = New System.Windows.Forms.Label
        Me.l1SN6 = New System.Windows.Forms.Label
        Me.l1SN5 = New System.Windows.Forms.Label
        Me.l1SN4 = New System.Windows.Forms.Label
        Me.l1SN3 = New System.Windows.Forms.Label
        Me.l1SN2 = New System.Windows.Forms.Label
        Me.l1SN1 = New System.Windows.Forms.Label
        Me.l1R6 = New System.Windows.Forms.Label
        Me.l1R5 = New System.Windows.Forms.Label
        Me.l1R4 = New System.Windows.Forms.Label
        Me.l1R3 = New System.Windows.Forms.Label
        Me.l1R2 = New System.Windows.Forms.Label
        Me.l1R1 = New System.Windows.Forms.Label
        Me.l1G6 = New System.Windows.Forms.Label
        Me.l1G5 = New System.Windows.Forms.Label
        Me.l1G4 = New System.Windows.Forms.Label
        Me.l1G3 = New System.Windows.Forms.Label
        Me.l1G2 = New System.Windows.Forms.Label
        Me.l1G1 = New System.Windows.Forms.Label
        Me.l1DG6 = New System.Windows.Forms.Label
        Me.l1DG5 = New System.Windows.Forms.Label
        Me.l1DG4 = New System.Windows.Forms.Label
        Me.l1DG3 = New System.Windows.Forms.Label
        Me.l1DG2 = New System.Windows.Forms.Label
        Me.l1DG1 = New System.Windows.Forms.Label
        Me.l1GD6 = New System.Windows.Forms.Label
        Me.l1GD5 = New System.Windows.Forms.Label
        Me.l1GD4 = New System.Windows.Forms.Label
        Me.l1GD3 = New System.Windows.Forms.Label
        Me.l1GD2 = New System.Windows.Forms.Label
        Me.l1GD1 = New System.Windows.Forms.Label
        Me.l1S6 = New System.Windows.Forms.Label
        Me.l1S5 = New System.Windows.Forms.Label
        Me.l1S4 = New System.Windows.Forms.Label
        Me.l1S3 = New System.Windows.Forms.Label
        Me.l1S2 = New System.Windows.Forms.Label
        Me.l1S1 = New System.Windows.Forms.Label
        Me.l1D6 = New System.Windows.Forms.Label
        Me.l1D5 = New System.Windows.Forms.Label
        Me.l1D4 = New System.Windows.Forms.Label
        Me.l1D3 = New System.Windows.Forms.Label
        Me.l1D2 = New System.Windows.Forms.Label
        Me.l1D1 = New System.Windows.Forms.Label
        Me.l1Zbir3 = New System.Windows.Forms.Label
        Me.l1Zbir2 = New System.Windows.Forms.Label
        Me.l1Zbir1 = New System.Windows.Forms.Label
        Me.l1ZBIR = New System.Windows.Forms.Label
        Me.lPlayer2 = New System.Windows.Forms.Label
        Me.tTick = New System.Windows.Forms.Timer(Me.components)
        Me.tMain = New System.Windows.Forms.Timer(Me.components)
        Me.cBacaj = New System.Windows.Forms.Button
        Me.lBacanje = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lB6 = New System.Windows.Forms.Label
        Me.imgMain = New System.Windows.Forms.ImageList(Me.components)
        Me.lB5 = New System.Windows.Forms.Label
        Me.lB4 = New System.Windows.Forms.Label
        Me.lB3 = New System.Windows.Forms.Label
        Me.lB2 = New System.Windows.Forms.Label
        Me.lB1 = New System.Windows.Forms.Label
        Me.l5 = New System.Windows.Forms.Label
        Me.l4 = New System.Windows.Forms.Label
        Me.l3 = New System.Windows.Forms.Label
        Me.l2 = New System.Windows.Forms.Label
        Me.l1 = New System.Windows.Forms.Label
        Me.pct2 = New System.Windows.Forms.PictureBox
        Me.pct1 = New System.Windows.Forms.PictureBox
        Me.lSample = New System.Windows.Forms.Label
        Me.imgTemp = New System.Windows.Forms.PictureBox
        Me.lPotezi = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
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
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SN.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SN1.SuspendLayout()
        CType(Me.pct2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panVreme.SuspendLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IgraToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 140
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'IgraToolStripMenuItem
        '
        Me.IgraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NovaIgraTool1StripMenuItem, Me.GlavniMeniToolStripMenuItem, Me.ToolStripSeparator2, Me.mnuUndo, Me.ToolStripSeparator1, Me.mnuSave, Me.mnuLoad, Me.ToolStripMenuItem1, Me.NajboljiRezultatiToolStripMenuItem, Me.OpcijeToolStripMenuItem, Me.ToolStripMenuItem2, Me.PomocToolStripMenuItem, Me.ToolStripMenuItem3, Me.IzlazTool1StripMenuItem})
        Me.IgraToolStripMenuItem.Name = "IgraToolStripMenuItem"
        Me.IgraToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.IgraToolStripMenuItem.Text = "&Igra"
        '
        'NovaIgraTool1StripMenuItem
        '
        Me.NovaIgraTool1StripMenuItem.Image = CType(resources.GetObject("NovaIgraTool1StripMenuItem.Image"), System.Drawing.Image)
        Me.NovaIgraTool1StripMenuItem.Name = "NovaIgraTool1StripMenuItem"
        Me.NovaIgraTool1StripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NovaIgraTool1StripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.NovaIgraTool1StripMenuItem.Text = "Nova igra"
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
        'IzlazTool1StripMenuItem
        '
        Me.IzlazTool1StripMenuItem.Image = CType(resources.GetObject("IzlazTool1StripMenuItem.Image"), System.Drawing.Image)
        Me.IzlazTool1StripMenuItem.Name = "IzlazTool1StripMenuItem"
        Me.IzlazTool1StripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.IzlazTool1StripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.IzlazTool1StripMenuItem.Text = "Izlaz"
        '
        'lPlayer
        '
        Me.lPlayer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lPlayer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lPlayer.ForeColor = System.Drawing.Color.Yellow
        Me.lPlayer.Location = New System.Drawing.Point(7, 511)
        Me.lPlayer.Name = "lPlayer"
        Me.lPlayer.Size = New System.Drawing.Size(338, 33)
        Me.lPlayer.TabIndex = 146
        Me.lPlayer.Text = "Player"
        Me.lPlayer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZBIR
        '
        Me.lZBIR.BackColor = System.Drawing.Color.ForestGreen
        Me.lZBIR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZBIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZBIR.ForeColor = System.Drawing.Color.Yellow
        Me.lZBIR.Location = New System.Drawing.Point(127, 553)
        Me.lZBIR.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZBIR.Name = "lZBIR"
        Me.lZBIR.Size = New System.Drawing.Size(93, 34)
        Me.lZBIR.TabIndex = 145
        Me.lZBIR.Text = "0"
        Me.lZBIR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZbir3
        '
        Me.lZbir3.BackColor = System.Drawing.Color.MediumBlue
        Me.lZbir3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZbir3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZbir3.ForeColor = System.Drawing.Color.White
        Me.lZbir3.Location = New System.Drawing.Point(391, 465)
        Me.lZbir3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZbir3.Name = "lZbir3"
        Me.lZbir3.Size = New System.Drawing.Size(55, 34)
        Me.lZbir3.TabIndex = 144
        Me.lZbir3.Text = "0"
        Me.lZbir3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZbir2
        '
        Me.lZbir2.BackColor = System.Drawing.Color.MediumBlue
        Me.lZbir2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZbir2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZbir2.ForeColor = System.Drawing.Color.White
        Me.lZbir2.Location = New System.Drawing.Point(391, 290)
        Me.lZbir2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZbir2.Name = "lZbir2"
        Me.lZbir2.Size = New System.Drawing.Size(55, 34)
        Me.lZbir2.TabIndex = 143
        Me.lZbir2.Text = "0"
        Me.lZbir2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lZbir1
        '
        Me.lZbir1.BackColor = System.Drawing.Color.MediumBlue
        Me.lZbir1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lZbir1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lZbir1.ForeColor = System.Drawing.Color.White
        Me.lZbir1.Location = New System.Drawing.Point(391, 215)
        Me.lZbir1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lZbir1.Name = "lZbir1"
        Me.lZbir1.Size = New System.Drawing.Size(55, 34)
        Me.lZbir1.TabIndex = 142
        Me.lZbir1.Text = "0"
        Me.lZbir1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Green
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.Panel11)
        Me.Panel1.Controls.Add(Me.Panel12)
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
        Me.Panel1.Location = New System.Drawing.Point(11, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(375, 459)
        Me.Panel1.TabIndex = 141
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Red
        Me.Panel8.Location = New System.Drawing.Point(43, 35)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(39, 2)
        Me.Panel8.TabIndex = 146
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Red
        Me.Panel9.Location = New System.Drawing.Point(127, 235)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(39, 2)
        Me.Panel9.TabIndex = 145
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Red
        Me.Panel10.Location = New System.Drawing.Point(169, 430)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(39, 2)
        Me.Panel10.TabIndex = 144
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Red
        Me.Panel11.Location = New System.Drawing.Point(169, 35)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(39, 2)
        Me.Panel11.TabIndex = 143
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Red
        Me.Panel12.Location = New System.Drawing.Point(210, 430)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(39, 2)
        Me.Panel12.TabIndex = 142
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
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub
End Class
