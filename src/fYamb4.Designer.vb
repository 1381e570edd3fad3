Partial Class fYamb4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fYamb4))
        Me.tTick = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.IgraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovaIgraTool1StripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GlavniMeniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSnimi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NajboljiRezultatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcijeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PomocToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.IzlazTool1StripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgMain = New System.Windows.Forms.ImageList(Me.components)
        Me.tMain = New System.Windows.Forms.Timer(Me.components)
        Me.cBacaj = New System.Windows.Forms.Button()
        Me.lBacanje2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lB16 = New System.Windows.Forms.Label()
        Me.lB15 = New System.Windows.Forms.Label()
        Me.lB14 = New System.Windows.Forms.Label()
        Me.lB13 = New System.Windows.Forms.Label()
        Me.lB12 = New System.Windows.Forms.Label()
        Me.lB11 = New System.Windows.Forms.Label()
        Me.l15 = New System.Windows.Forms.Label()
        Me.l14 = New System.Windows.Forms.Label()
        Me.l13 = New System.Windows.Forms.Label()
        Me.l12 = New System.Windows.Forms.Label()
        Me.l11 = New System.Windows.Forms.Label()
        Me.pct1 = New System.Windows.Forms.PictureBox()
        Me.lPlayer2 = New System.Windows.Forms.Label()
        Me.l1ZBIR = New System.Windows.Forms.Label()
        Me.l1Zbir3 = New System.Windows.Forms.Label()
        Me.l1Zbir2 = New System.Windows.Forms.Label()
        Me.l1Zbir1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.l1DRYamb = New System.Windows.Forms.Label()
        Me.l1DRKare = New System.Windows.Forms.Label()
        Me.l1DRFul = New System.Windows.Forms.Label()
        Me.l1DRKenta = New System.Windows.Forms.Label()
        Me.l1DRTriling = New System.Windows.Forms.Label()
        Me.l1DR2para = New System.Windows.Forms.Label()
        Me.l1DRMin = New System.Windows.Forms.Label()
        Me.l1DRMax = New System.Windows.Forms.Label()
        Me.l1DR6 = New System.Windows.Forms.Label()
        Me.l1DR5 = New System.Windows.Forms.Label()
        Me.l1DR4 = New System.Windows.Forms.Label()
        Me.l1DR3 = New System.Windows.Forms.Label()
        Me.l1DR2 = New System.Windows.Forms.Label()
        Me.l1DR1 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.l1Z3N = New System.Windows.Forms.Label()
        Me.l1Z3SN = New System.Windows.Forms.Label()
        Me.l1Z3R = New System.Windows.Forms.Label()
        Me.l1Z3G = New System.Windows.Forms.Label()
        Me.l1Z3DG = New System.Windows.Forms.Label()
        Me.l1Z3GD = New System.Windows.Forms.Label()
        Me.l1Z3S = New System.Windows.Forms.Label()
        Me.l1Z3D = New System.Windows.Forms.Label()
        Me.l1Z2N = New System.Windows.Forms.Label()
        Me.l1Z2SN = New System.Windows.Forms.Label()
        Me.l1Z2R = New System.Windows.Forms.Label()
        Me.l1Z2g = New System.Windows.Forms.Label()
        Me.l1Z2DG = New System.Windows.Forms.Label()
        Me.l1Z2GD = New System.Windows.Forms.Label()
        Me.l1Z2S = New System.Windows.Forms.Label()
        Me.l1Z2D = New System.Windows.Forms.Label()
        Me.l1ZN = New System.Windows.Forms.Label()
        Me.l1ZSN = New System.Windows.Forms.Label()
        Me.l1ZR = New System.Windows.Forms.Label()
        Me.l1ZG = New System.Windows.Forms.Label()
        Me.l1ZDG = New System.Windows.Forms.Label()
        Me.l1ZGD = New System.Windows.Forms.Label()
        Me.l1ZS = New System.Windows.Forms.Label()
        Me.l1ZD = New System.Windows.Forms.Label()
        Me.l1NYamb = New System.Windows.Forms.Label()
        Me.l1NKare = New System.Windows.Forms.Label()
        Me.l1NFul = New System.Windows.Forms.Label()
        Me.l1NKenta = New System.Windows.Forms.Label()
        Me.l1NTriling = New System.Windows.Forms.Label()
        Me.l1N2para = New System.Windows.Forms.Label()
        Me.l1RYamb = New System.Windows.Forms.Label()
        Me.l1RKare = New System.Windows.Forms.Label()
        Me.l1RFul = New System.Windows.Forms.Label()
        Me.l1RKenta = New System.Windows.Forms.Label()
        Me.l1RTriling = New System.Windows.Forms.Label()
        Me.l1R2para = New System.Windows.Forms.Label()
        Me.l1GYamb = New System.Windows.Forms.Label()
        Me.l1Gkare = New System.Windows.Forms.Label()
        Me.l1GFul = New System.Windows.Forms.Label()
        Me.l1GKenta = New System.Windows.Forms.Label()
        Me.l1GTriling = New System.Windows.Forms.Label()
        Me.l1G2para = New System.Windows.Forms.Label()
        Me.l1DGYamb = New System.Windows.Forms.Label()
        Me.l1DGKare = New System.Windows.Forms.Label()
        Me.l1DGFul = New System.Windows.Forms.Label()
        Me.l1DGKenta = New System.Windows.Forms.Label()
        Me.l1DGTriling = New System.Windows.Forms.Label()
        Me.l1DG2para = New System.Windows.Forms.Label()
        Me.l1GDYamb = New System.Windows.Forms.Label()
        Me.l1GDKare = New System.Windows.Forms.Label()
        Me.l1GDFul = New System.Windows.Forms.Label()
        Me.l1GDKenta = New System.Windows.Forms.Label()
        Me.l1GDTriling = New System.Windows.Forms.Label()
        Me.l1GD2para = New System.Windows.Forms.Label()
        Me.l1SYamb = New System.Windows.Forms.Label()
        Me.l1SKare = New System.Windows.Forms.Label()
        Me.l1SFul = New System.Windows.Forms.Label()
        Me.l1SKenta = New System.Windows.Forms.Label()
        Me.l1STriling = New System.Windows.Forms.Label()
        Me.l1S2para = New System.Windows.Forms.Label()
        Me.l1DYamb = New System.Windows.Forms.Label()
        Me.l1DKare = New System.Windows.Forms.Label()
        Me.l1DFul = New System.Windows.Forms.Label()
        Me.l1DKenta = New System.Windows.Forms.Label()
        Me.l1DTriling = New System.Windows.Forms.Label()
        Me.l1D2para = New System.Windows.Forms.Label()
        Me.l1NMin = New System.Windows.Forms.Label()
        Me.l1NMax = New System.Windows.Forms.Label()
        Me.l1RMin = New System.Windows.Forms.Label()
        Me.l1RMax = New System.Windows.Forms.Label()
        Me.l1GMin = New System.Windows.Forms.Label()
        Me.l1GMax = New System.Windows.Forms.Label()
        Me.l1DGMin = New System.Windows.Forms.Label()
        Me.l1DGMax = New System.Windows.Forms.Label()
        Me.l1GDMin = New System.Windows.Forms.Label()
        Me.l1GDMax = New System.Windows.Forms.Label()
        Me.l1SMin = New System.Windows.Forms.Label()
        Me.l1SMax = New System.Windows.Forms.Label()
        Me.l1DMin = New System.Windows.Forms.Label()
        Me.l1DMax = New System.Windows.Forms.Label()
        Me.l1N6 = New System.Windows.Forms.Label()
        Me.l1N5 = New System.Windows.Forms.Label()
        Me.l1N4 = New System.Windows.Forms.Label()
        Me.l1N3 = New System.Windows.Forms.Label()
        Me.l1N2 = New System.Windows.Forms.Label()
        Me.l1N1 = New System.Windows.Forms.Label()
        Me.l1R6 = New System.Windows.Forms.Label()
        Me.l1R5 = New System.Windows.Forms.Label()
        Me.l1R4 = New System.Windows.Forms.Label()
        Me.l1R3 = New System.Windows.Forms.Label()
        Me.l1R2 = New System.Windows.Forms.Label()
        Me.l1R1 = New System.Windows.Forms.Label()
        Me.l1G6 = New System.Windows.Forms.Label()
        Me.l1G5 = New System.Windows.Forms.Label()
        Me.l1G4 = New System.Windows.Forms.Label()
        Me.l1G3 = New System.Windows.Forms.Label()
        Me.l1G2 = New System.Windows.Forms.Label()
        Me.l1G1 = New System.Windows.Forms.Label()
        Me.l1DG6 = New System.Windows.Forms.Label()
        Me.l1DG5 = New System.Windows.Forms.Label()
        Me.l1DG4 = New System.Windows.Forms.Label()
        Me.l1DG3 = New System.Windows.Forms.Label()
        Me.l1DG2 = New System.Windows.Forms.Label()
        Me.l1DG1 = New System.Windows.Forms.Label()
        Me.l1GD6 = New System.Windows.Forms.Label()
        Me.l1GD5 = New System.Windows.Forms.Label()
        Me.l1GD4 = New System.Windows.Forms.Label()
        Me.l1GD3 = New System.Windows.Forms.Label()
        Me.l1GD2 = New System.Windows.Forms.Label()
        Me.l1GD1 = New System.Windows.Forms.Label()
        Me.l1S6 = New System.Windows.Forms.Label()
        Me.l1S5 = New System.Windows.Forms.Label()
        Me.l1S4 = New System.Windows.Forms.Label()
        Me.l1S3 = New System.Windows.Forms.Label()
        Me.l1S2 = New System.Windows.Forms.Label()
        Me.l1S1 = New System.Windows.Forms.Label()
        Me.l1D6 = New System.Windows.Forms.Label()
        Me.l1D5 = New System.Windows.Forms.Label()
        Me.l1D4 = New System.Windows.Forms.Label()
        Me.l1D3 = New System.Windows.Forms.Label()
        Me.l1D2 = New System.Windows.Forms.Label()
        Me.l1D1 = New System.Windows.Forms.Label()
        Me.lPlayer = New System.Windows.Forms.Label()
        Me.lZBIR = New System.Windows.Forms.Label()
        Me.lZbir3 = New System.Windows.Forms.Label()
        Me.lZbir2 = New System.Windows.Forms.Label()
        Me.lZbir1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lDRYamb = New System.Windows.Forms.Label()
        Me.lDRKare = New System.Windows.Forms.Label()
        Me.lDRFul = New System.Windows.Forms.Label()
        Me.lDRKenta = New System.Windows.Forms.Label()
        Me.lDRTriling = New System.Windows.Forms.Label()
        Me.lDR2para = New System.Windows.Forms.Label()
        Me.lDRMin = New System.Windows.Forms.Label()
        Me.lDRMax = New System.Windows.Forms.Label()
        Me.lDR6 = New System.Windows.Forms.Label()
        Me.lDR5 = New System.Windows.Forms.Label()
        Me.lDR4 = New System.Windows.Forms.Label()
        Me.lDR3 = New System.Windows.Forms.Label()
        Me.lDR2 = New System.Windows.Forms.Label()
        Me.lDR1 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lZ3N = New System.Windows.Forms.Label()
        Me.lZ3SN = New System.Windows.Forms.Label()
        Me.lZ3R = New System.Windows.Forms.Label()
        Me.lZ3G = New System.Windows.Forms.Label()
        Me.lZ3DG = New System.Windows.Forms.Label()
        Me.lZ3GD = New System.Windows.Forms.Label()
        Me.lZ3S = New System.Windows.Forms.Label()
        Me.lZ3D = New System.Windows.Forms.Label()
        Me.lZ2N = New System.Windows.Forms.Label()
        Me.lZ2SN = New System.Windows.Forms.Label()
        Me.lZ2R = New System.Windows.Forms.Label()
        Me.lZ2G = New System.Windows.Forms.Label()
        Me.lZ2DG = New System.Windows.Forms.Label()
        Me.lZ2GD = New System.Windows.Forms.Label()
        Me.lZ2S = New System.Windows.Forms.Label()
        Me.lZ2D = New System.Windows.Forms.Label()
        Me.lZN = New System.Windows.Forms.Label()
        Me.lZSN = New System.Windows.Forms.Label()
        Me.lZR = New System.Windows.Forms.Label()
        Me.lZG = New System.Windows.Forms.Label()
        Me.lZDG = New System.Windows.Forms.Label()
        Me.lZGD = New System.Windows.Forms.Label()
        Me.lZS = New System.Windows.Forms.Label()
        Me.lZD = New System.Windows.Forms.Label()
        Me.lNYamb = New System.Windows.Forms.Label()
        Me.lNKare = New System.Windows.Forms.Label()
        Me.lNFul = New System.Windows.Forms.Label()
        Me.lNKenta = New System.Windows.Forms.Label()
        Me.lNTriling = New System.Windows.Forms.Label()
        Me.lN2para = New System.Windows.Forms.Label()
        Me.lRYamb = New System.Windows.Forms.Label()
        Me.lRKare = New System.Windows.Forms.Label()
        Me.lRFul = New System.Windows.Forms.Label()
        Me.lRKenta = New System.Windows.Forms.Label()
        Me.lRTriling = New System.Windows.Forms.Label()
        Me.lR2para = New System.Windows.Forms.Label()
        Me.lGYamb = New System.Windows.Forms.Label()
        Me.lGKare = New System.Windows.Forms.Label()
        Me.lGFul = New System.Windows.Forms.Label()
        Me.lGKenta = New System.Windows.Forms.Label()
        Me.lGTriling = New System.Windows.Forms.Label()
        Me.lG2para = New System.Windows.Forms.Label()
        Me.lDGYamb = New System.Windows.Forms.Label()
        Me.lDGKare = New System.Windows.Forms.Label()
        Me.lDGFul = New System.Windows.Forms.Label()
        Me.lDGKenta = New System.Windows.Forms.Label()
        Me.lDGTriling = New System.Windows.Forms.Label()
        Me.lDG2para = New System.Windows.Forms.Label()
        Me.lGDYamb = New System.Windows.Forms.Label()
        Me.lGDKare = New System.Windows.Forms.Label()
        Me.lGDFul = New System.Windows.Forms.Label()
        Me.lGDKenta = New System.Windows.Forms.Label()
        Me.lGDTriling = New System.Windows.Forms.Label()
        Me.lGD2para = New System.Windows.Forms.Label()
        Me.lSYamb = New System.Windows.Forms.Label()
        Me.lSKare = New System.Windows.Forms.Label()
        Me.lSFul = New System.Windows.Forms.Label()
        Me.lSKenta = New System.Windows.Forms.Label()
        Me.lSTriling = New System.Windows.Forms.Label()
        Me.lS2para = New System.Windows.Forms.Label()
        Me.lDYamb = New System.Windows.Forms.Label()
        Me.lDKare = New System.Windows.Forms.Label()
        Me.lDFul = New System.Windows.Forms.Label()
        Me.lDKenta = New System.Windows.Forms.Label()
        Me.lDTriling = New System.Windows.Forms.Label()
        Me.lD2para = New System.Windows.Forms.Label()
        Me.lNMin = New System.Windows.Forms.Label()
        Me.lNMax = New System.Windows.Forms.Label()
        Me.lRMin = New System.Windows.Forms.Label()
        Me.lRMax = New System.Windows.Forms.Label()
        Me.lGMin = New System.Windows.Forms.Label()
        Me.lGMax = New System.Windows.Forms.Label()
        Me.lDGMin = New System.Windows.Forms.Label()
        Me.lDGMax = New System.Windows.Forms.Label()
        Me.lGDMin = New System.Windows.Forms.Label()
        Me.lGDMax = New System.Windows.Forms.Label()
        Me.lSMin = New System.Windows.Forms.Label()
        Me.lSMax = New System.Windows.Forms.Label()
        Me.lDMin = New System.Windows.Forms.Label()
        Me.lDMax = New System.Windows.Forms.Label()
        Me.lN6 = New System.Windows.Forms.Label()
        Me.lN5 = New System.Windows.Forms.Label()
        Me.lN4 = New System.Windows.Forms.Label()
        Me.lN3 = New System.Windows.Forms.Label()
        Me.lN2 = New System.Windows.Forms.Label()
        Me.lN1 = New System.Windows.Forms.Label()
        Me.lR6 = New System.Windows.Forms.Label()
        Me.lR5 = New System.Windows.Forms.Label()
        Me.lR4 = New System.Windows.Forms.Label()
        Me.lR3 = New System.Windows.Forms.Label()
        Me.lR2 = New System.Windows.Forms.Label()
        Me.lR1 = New System.Windows.Forms.Label()
        Me.lG6 = New System.Windows.Forms.Label()
        Me.lG5 = New System.Windows.Forms.Label()
        Me.lG4 = New System.Windows.Forms.Label()
        Me.lG3 = New System.Windows.Forms.Label()
        Me.lG2 = New System.Windows.Forms.Label()
        Me.lG1 = New System.Windows.Forms.Label()
        Me.lDG6 = New System.Windows.Forms.Label()
        Me.lDG5 = New System.Windows.Forms.Label()
        Me.lDG4 = New System.Windows.Forms.Label()
        Me.lDG3 = New System.Windows.Forms.Label()
        Me.lDG2 = New System.Windows.Forms.Label()
        Me.lDG1 = New System.Windows.Forms.Label()
        Me.lGD6 = New System.Windows.Forms.Label()
        Me.lGD5 = New System.Windows.Forms.Label()
        Me.lGD4 = New System.Windows.Forms.Label()
        Me.lGD3 = New System.Windows.Forms.Label()
        Me.lGD2 = New System.Windows.Forms.Label()
        Me.lGD1 = New System.Windows.Forms.Label()
        Me.lS6 = New System.Windows.Forms.Label()
        Me.lS5 = New System.Windows.Forms.Label()
        Me.lS4 = New System.Windows.Forms.Label()
        Me.lS3 = New System.Windows.Forms.Label()
        Me.lS2 = New System.Windows.Forms.Label()
        Me.lS1 = New System.Windows.Forms.Label()
        Me.lD6 = New System.Windows.Forms.Label()
        Me.lD5 = New System.Windows.Forms.Label()
        Me.lD4 = New System.Windows.Forms.Label()
        Me.lD3 = New System.Windows.Forms.Label()
        Me.lD2 = New System.Windows.Forms.Label()
        Me.lD1 = New System.Windows.Forms.Label()
        Me.l5 = New System.Windows.Forms.Label()
        Me.l4 = New System.Windows.Forms.Label()
        Me.l3 = New System.Windows.Forms.Label()
        Me.l2 = New System.Windows.Forms.Label()
        Me.l1 = New System.Windows.Forms.Label()
        Me.tTick1 = New System.Windows.Forms.Timer(Me.components)
        Me.tMain1 = New System.Windows.Forms.Timer(Me.components)
        Me.cBacaj1 = New System.Windows.Forms.Button()
        Me.lBacanje1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lB26 = New System.Windows.Forms.Label()
        Me.lB25 = New System.Windows.Forms.Label()
        Me.lB24 = New System.Windows.Forms.Label()
        Me.lB23 = New System.Windows.Forms.Label()
        Me.lB22 = New System.Windows.Forms.Label()
        Me.lB21 = New System.Windows.Forms.Label()
        Me.l25 = New System.Windows.Forms.Label()
        Me.l24 = New System.Windows.Forms.Label()
        Me.l23 = New System.Windows.Forms.Label()
        Me.l22 = New System.Windows.Forms.Label()
        Me.l21 = New System.Windows.Forms.Label()
        Me.cIzaberi2 = New System.Windows.Forms.Button()
        Me.cIzaberi = New System.Windows.Forms.Button()
        Me.pct2 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lBacanje = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lNajava = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboNajava = New System.Windows.Forms.ComboBox()
        Me.cboNajava1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lSample = New System.Windows.Forms.Label()
        Me.imgTemp = New System.Windows.Forms.PictureBox()
        Me.lPotezi = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tmrPotezi = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFlash = New System.Windows.Forms.Timer(Me.components)
        Me.panDirigovano = New System.Windows.Forms.Panel()
        Me.lDirigovana = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panVreme = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lSecond = New System.Windows.Forms.Label()
        Me.lMinute = New System.Windows.Forms.Label()
        Me.lHour = New System.Windows.Forms.Label()
        Me.tVreme = New System.Windows.Forms.Timer(Me.components)
        Me.tGameOver = New System.Windows.Forms.Timer(Me.components)
        Me.cdbSave = New System.Windows.Forms.SaveFileDialog()
        Me.cdbOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.pct1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pct2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panDirigovano.SuspendLayout()
        Me.panVreme.SuspendLayout()
        CType(Me.Player, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.MenuStrip1.Size = New System.Drawing.Size(1014, 24)
        Me.MenuStrip1.TabIndex = 141
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'IgraToolStripMenuItem
        '
        Me.IgraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NovaIgraTool1StripMenuItem, Me.GlavniMeniToolStripMenuItem, Me.ToolStripSeparator2, Me.mnuUndo, Me.ToolStripSeparator1, Me.mnuSnimi, Me.ToolStripMenuItem5, Me.ToolStripMenuItem1, Me.NajboljiRezultatiToolStripMenuItem, Me.OpcijeToolStripMenuItem, Me.ToolStripMenuItem2, Me.PomocToolStripMenuItem, Me.ToolStripMenuItem3, Me.IzlazTool1StripMenuItem})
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
        'mnuSnimi
        '
        Me.mnuSnimi.Image = CType(resources.GetObject("mnuSnimi.Image"), System.Drawing.Image)
        Me.mnuSnimi.Name = "mnuSnimi"
        Me.mnuSnimi.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSnimi.Size = New System.Drawing.Size(214, 22)
        Me.mnuSnimi.Text = "Snimi igru..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(214, 22)
        Me.ToolStripMenuItem5.Text = "Učitaj igru..."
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
        'tMain
        '
        Me.tMain.Interval = 10
        '
        'cBacaj
        '
        Me.cBacaj.BackColor = System.Drawing.Color.Green
        Me.cBacaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cBacaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cBacaj.ForeColor = System.Drawing.Color.Yellow
        Me.cBacaj.Location = New System.Drawing.Point(518, 553)
        Me.cBacaj.Name = "cBacaj"
        Me.cBacaj.Size = New System.Drawing.Size(164, 39)
        Me.cBacaj.TabIndex = 210
        Me.cBacaj.Text = "Bacaj"
        Me.cBacaj.UseVisualStyleBackColor = False
        '
        'lBacanje2
        '
        Me.lBacanje2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lBacanje2.Location = New System.Drawing.Point(973, 670)
        Me.lBacanje2.Name = "lBacanje2"
        Me.lBacanje2.Size = New System.Drawing.Size(33, 28)
        Me.lBacanje2.TabIndex = 209
        Me.lBacanje2.Text = "0"
        Me.lBacanje2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(898, 676)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 208
        Me.Label1.Text = "Bacanje:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lB16
        '
        Me.lB16.BackColor = System.Drawing.Color.CadetBlue
        Me.lB16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB16.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB16.ImageList = Me.imgMain
        Me.lB16.Location = New System.Drawing.Point(957, 605)
        Me.lB16.Name = "lB16"
        Me.lB16.Size = New System.Drawing.Size(50, 50)
        Me.lB16.TabIndex = 207
        Me.lB16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB15
        '
        Me.lB15.BackColor = System.Drawing.Color.CadetBlue
        Me.lB15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB15.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB15.ImageList = Me.imgMain
        Me.lB15.Location = New System.Drawing.Point(901, 605)
        Me.lB15.Name = "lB15"
        Me.lB15.Size = New System.Drawing.Size(50, 50)
        Me.lB15.TabIndex = 206
        Me.lB15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB14
        '
        Me.lB14.BackColor = System.Drawing.Color.CadetBlue
        Me.lB14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB14.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB14.ImageList = Me.imgMain
        Me.lB14.Location = New System.Drawing.Point(845, 605)
        Me.lB14.Name = "lB14"
        Me.lB14.Size = New System.Drawing.Size(50, 50)
        Me.lB14.TabIndex = 205
        Me.lB14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB13
        '
        Me.lB13.BackColor = System.Drawing.Color.CadetBlue
        Me.lB13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB13.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB13.ImageList = Me.imgMain
        Me.lB13.Location = New System.Drawing.Point(789, 605)
        Me.lB13.Name = "lB13"
        Me.lB13.Size = New System.Drawing.Size(50, 50)
        Me.lB13.TabIndex = 204
        Me.lB13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB12
        '
        Me.lB12.BackColor = System.Drawing.Color.CadetBlue
        Me.lB12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB12.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB12.ImageList = Me.imgMain
        Me.lB12.Location = New System.Drawing.Point(733, 605)
        Me.lB12.Name = "lB12"
        Me.lB12.Size = New System.Drawing.Size(50, 50)
        Me.lB12.TabIndex = 203
        Me.lB12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lB11
        '
        Me.lB11.BackColor = System.Drawing.Color.CadetBlue
        Me.lB11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lB11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lB11.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lB11.ImageList = Me.imgMain
        Me.lB11.Location = New System.Drawing.Point(677, 605)
        Me.lB11.Name = "lB11"
        Me.lB11.Size = New System.Drawing.Size(50, 50)
        Me.lB11.TabIndex = 202
        Me.lB11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l15
        '
        Me.l15.BackColor = System.Drawing.Color.LightGreen
        Me.l15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l15.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l15.ImageList = Me.imgMain
        Me.l15.Location = New System.Drawing.Point(931, 545)
        Me.l15.Name = "l15"
        Me.l15.Size = New System.Drawing.Size(50, 50)
        Me.l15.TabIndex = 201
        Me.l15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l14
        '
        Me.l14.BackColor = System.Drawing.Color.LightGreen
        Me.l14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l14.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l14.ImageList = Me.imgMain
        Me.l14.Location = New System.Drawing.Point(874, 545)
        Me.l14.Name = "l14"
        Me.l14.Size = New System.Drawing.Size(50, 50)
        Me.l14.TabIndex = 200
        Me.l14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l13
        '
        Me.l13.BackColor = System.Drawing.Color.LightGreen
        Me.l13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l13.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l13.ImageList = Me.imgMain
        Me.l13.Location = New System.Drawing.Point(817, 545)
        Me.l13.Name = "l13"
        Me.l13.Size = New System.Drawing.Size(50, 50)
        Me.l13.TabIndex = 199
        Me.l13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l12
        '
        Me.l12.BackColor = System.Drawing.Color.LightGreen
        Me.l12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l12.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l12.ImageList = Me.imgMain
        Me.l12.Location = New System.Drawing.Point(760, 545)
        Me.l12.Name = "l12"
        Me.l12.Size = New System.Drawing.Size(50, 50)
        Me.l12.TabIndex = 198
        Me.l12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l11
        '
        Me.l11.BackColor = System.Drawing.Color.LightGreen
        Me.l11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l11.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l11.ImageList = Me.imgMain
        Me.l11.Location = New System.Drawing.Point(703, 545)
        Me.l11.Name = "l11"
        Me.l11.Size = New System.Drawing.Size(50, 50)
        Me.l11.TabIndex = 197
        Me.l11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pct1
        '
        Me.pct1.Image = CType(resources.GetObject("pct1.Image"), System.Drawing.Image)
        Me.pct1.Location = New System.Drawing.Point(386, 33)
        Me.pct1.Name = "pct1"
        Me.pct1.Size = New System.Drawing.Size(38, 39)
        Me.pct1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct1.TabIndex = 195
        Me.pct1.TabStop = False
        '
        'lPlayer2
        '
        Me.lPlayer2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lPlayer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lPlayer2.ForeColor = System.Drawing.Color.Yellow
        Me.lPlayer2.Location = New System.Drawing.Point(676, 499)
        Me.lPlayer2.Name = "lPlayer2"
        Me.lPlayer2.Size = New System.Drawing.Size(335, 33)
        Me.lPlayer2.TabIndex = 194
        Me.lPlayer2.Text = "Player"
        Me.lPlayer2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1ZBIR
        '
        Me.l1ZBIR.BackColor = System.Drawing.Color.ForestGreen
        Me.l1ZBIR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l1ZBIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1ZBIR.ForeColor = System.Drawing.Color.Yellow
        Me.l1ZBIR.Location = New System.Drawing.Point(581, 501)
        Me.l1ZBIR.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1ZBIR.Name = "l1ZBIR"
        Me.l1ZBIR.Size = New System.Drawing.Size(93, 34)
        Me.l1ZBIR.TabIndex = 193
        Me.l1ZBIR.Text = "0"
        Me.l1ZBIR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Zbir3
        '
        Me.l1Zbir3.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Zbir3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l1Zbir3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Zbir3.ForeColor = System.Drawing.Color.White
        Me.l1Zbir3.Location = New System.Drawing.Point(581, 456)
        Me.l1Zbir3.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Zbir3.Name = "l1Zbir3"
        Me.l1Zbir3.Size = New System.Drawing.Size(55, 34)
        Me.l1Zbir3.TabIndex = 192
        Me.l1Zbir3.Text = "0"
        Me.l1Zbir3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Zbir2
        '
        Me.l1Zbir2.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Zbir2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l1Zbir2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Zbir2.ForeColor = System.Drawing.Color.White
        Me.l1Zbir2.Location = New System.Drawing.Point(583, 281)
        Me.l1Zbir2.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Zbir2.Name = "l1Zbir2"
        Me.l1Zbir2.Size = New System.Drawing.Size(53, 34)
        Me.l1Zbir2.TabIndex = 191
        Me.l1Zbir2.Text = "0"
        Me.l1Zbir2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1Zbir1
        '
        Me.l1Zbir1.BackColor = System.Drawing.Color.MediumBlue
        Me.l1Zbir1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l1Zbir1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1Zbir1.ForeColor = System.Drawing.Color.White
        Me.l1Zbir1.Location = New System.Drawing.Point(583, 206)
        Me.l1Zbir1.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1Zbir1.Name = "l1Zbir1"
        Me.l1Zbir1.Size = New System.Drawing.Size(53, 34)
        Me.l1Zbir1.TabIndex = 190
        Me.l1Zbir1.Text = "0"
        Me.l1Zbir1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Green
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.l1DRYamb)
        Me.Panel2.Controls.Add(Me.l1DRKare)
        Me.Panel2.Controls.Add(Me.l1DRFul)
        Me.Panel2.Controls.Add(Me.l1DRKenta)
        Me.Panel2.Controls.Add(Me.l1DRTriling)
        Me.Panel2.Controls.Add(Me.l1DR2para)
        Me.Panel2.Controls.Add(Me.l1DRMin)
        Me.Panel2.Controls.Add(Me.l1DRMax)
        Me.Panel2.Controls.Add(Me.l1DR6)
        Me.Panel2.Controls.Add(Me.l1DR5)
        Me.Panel2.Controls.Add(Me.l1DR4)
        Me.Panel2.Controls.Add(Me.l1DR3)
        Me.Panel2.Controls.Add(Me.l1DR2)
        Me.Panel2.Controls.Add(Me.l1DR1)
        Me.Panel2.Controls.Add(Me.Panel10)
        Me.Panel2.Controls.Add(Me.Panel11)
        Me.Panel2.Controls.Add(Me.Panel12)
        Me.Panel2.Controls.Add(Me.Panel13)
        Me.Panel2.Controls.Add(Me.Panel14)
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
        Me.Panel2.Location = New System.Drawing.Point(639, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(375, 459)
        Me.Panel2.TabIndex = 189
        '
        'l1DRYamb
        '
        Me.l1DRYamb.BackColor = System.Drawing.Color.Transparent
        Me.l1DRYamb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DRYamb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DRYamb.ForeColor = System.Drawing.Color.Yellow
        Me.l1DRYamb.Location = New System.Drawing.Point(335, 409)
        Me.l1DRYamb.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DRYamb.Name = "l1DRYamb"
        Me.l1DRYamb.Size = New System.Drawing.Size(41, 23)
        Me.l1DRYamb.TabIndex = 160
        Me.l1DRYamb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DRKare
        '
        Me.l1DRKare.BackColor = System.Drawing.Color.Transparent
        Me.l1DRKare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DRKare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DRKare.ForeColor = System.Drawing.Color.Yellow
        Me.l1DRKare.Location = New System.Drawing.Point(335, 384)
        Me.l1DRKare.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DRKare.Name = "l1DRKare"
        Me.l1DRKare.Size = New System.Drawing.Size(41, 23)
        Me.l1DRKare.TabIndex = 159
        Me.l1DRKare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DRFul
        '
        Me.l1DRFul.BackColor = System.Drawing.Color.Transparent
        Me.l1DRFul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DRFul.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DRFul.ForeColor = System.Drawing.Color.Yellow
        Me.l1DRFul.Location = New System.Drawing.Point(335, 359)
        Me.l1DRFul.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DRFul.Name = "l1DRFul"
        Me.l1DRFul.Size = New System.Drawing.Size(41, 23)
        Me.l1DRFul.TabIndex = 158
        Me.l1DRFul.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DRKenta
        '
        Me.l1DRKenta.BackColor = System.Drawing.Color.Transparent
        Me.l1DRKenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DRKenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DRKenta.ForeColor = System.Drawing.Color.Yellow
        Me.l1DRKenta.Location = New System.Drawing.Point(335, 334)
        Me.l1DRKenta.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DRKenta.Name = "l1DRKenta"
        Me.l1DRKenta.Size = New System.Drawing.Size(41, 23)
        Me.l1DRKenta.TabIndex = 157
        Me.l1DRKenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DRTriling
        '
        Me.l1DRTriling.BackColor = System.Drawing.Color.Transparent
        Me.l1DRTriling.Cursor = System.Windows.Forms.Cursors.Hand
        Me.l1DRTriling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.l1DRTriling.ForeColor = System.Drawing.Color.Yellow
        Me.l1DRTriling.Location = New System.Drawing.Point(335, 309)
        Me.l1DRTriling.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.l1DRTriling.Name = "l1DRTriling"
        Me.l1DRTriling.Size = New System.Drawing.Size(41, 23)
        Me.l1DRTriling.TabIndex = 156
        Me.l1DRTriling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1DR2para
        '
        Me.l1DR2para.BackColor = System.Drawing.Color.Transparent
        Me.l1DR2para.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub
End Class
