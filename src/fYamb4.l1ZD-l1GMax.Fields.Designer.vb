Partial Class fYamb4
    Inherits System.Windows.Forms.Form

    Friend WithEvents l1ZD As System.Windows.Forms.Label
    Friend WithEvents l1NYamb As System.Windows.Forms.Label
    Friend WithEvents l1NKare As System.Windows.Forms.Label
    Friend WithEvents l1NFul As System.Windows.Forms.Label
    Friend WithEvents l1NKenta As System.Windows.Forms.Label
    Friend WithEvents l1NTriling As System.Windows.Forms.Label
    Friend WithEvents l1N2para As System.Windows.Forms.Label
    Friend WithEvents l1RYamb As System.Windows.Forms.Label
    Friend WithEvents l1RKare As System.Windows.Forms.Label
    Friend WithEvents l1RFul As System.Windows.Forms.Label
    Friend WithEvents l1RKenta As System.Windows.Forms.Label
    Friend WithEvents l1RTriling As System.Windows.Forms.Label
    Friend WithEvents l1R2para As System.Windows.Forms.Label
    Friend WithEvents l1GYamb As System.Windows.Forms.Label
    Friend WithEvents l1Gkare As System.Windows.Forms.Label
    Friend WithEvents l1GFul As System.Windows.Forms.Label
    Friend WithEvents l1GKenta As System.Windows.Forms.Label
    Friend WithEvents l1GTriling As System.Windows.Forms.Label
    Friend WithEvents l1G2para As System.Windows.Forms.Label
    Friend WithEvents l1DGYamb As System.Windows.Forms.Label
    Friend WithEvents l1DGKare As System.Windows.Forms.Label
    Friend WithEvents l1DGFul As System.Windows.Forms.Label
    Friend WithEvents l1DGKenta As System.Windows.Forms.Label
    Friend WithEvents l1DGTriling As System.Windows.Forms.Label
    Friend WithEvents l1DG2para As System.Windows.Forms.Label
    Friend WithEvents l1GDYamb As System.Windows.Forms.Label
    Friend WithEvents l1GDKare As System.Windows.Forms.Label
    Friend WithEvents l1GDFul As System.Windows.Forms.Label
    Friend WithEvents l1GDKenta As System.Windows.Forms.Label
    Friend WithEvents l1GDTriling As System.Windows.Forms.Label
    Friend WithEvents l1GD2para As System.Windows.Forms.Label
    Friend WithEvents l1SYamb As System.Windows.Forms.Label
    Friend WithEvents l1SKare As System.Windows.Forms.Label
    Friend WithEvents l1SFul As System.Windows.Forms.Label
    Friend WithEvents l1SKenta As System.Windows.Forms.Label
    Friend WithEvents l1STriling As System.Windows.Forms.Label
    Friend WithEvents l1S2para As System.Windows.Forms.Label
    Friend WithEvents l1DYamb As System.Windows.Forms.Label
    Friend WithEvents l1DKare As System.Windows.Forms.Label
    Friend WithEvents l1DFul As System.Windows.Forms.Label
    Friend WithEvents l1DKenta As System.Windows.Forms.Label
    Friend WithEvents l1DTriling As System.Windows.Forms.Label
    Friend WithEvents l1D2para As System.Windows.Forms.Label
    Friend WithEvents l1NMin As System.Windows.Forms.Label
    Friend WithEvents l1NMax As System.Windows.Forms.Label
    Friend WithEvents l1RMin As System.Windows.Forms.Label
    Friend WithEvents l1RMax As System.Windows.Forms.Label
    Friend WithEvents l1GMin As System.Windows.Forms.Label
    Friend WithEvents l1GMax As System.Windows.Forms.Label

End Class
