' Saves and restores the board state of three game forms (fYamb4, fYamb2 and fYamb1) through one
' shared IniFile object aimed at the path in sIniPath. Each Save routine copies label texts into a
' "Values" section, and counters, flags, Tags and control states into an "Other" section. Its Load
' partner reads the same section and key pairs back into the same controls, and calls
' mMain.SetColor on each cell it fills except the lZ sum labels. Every routine starts by building
' a fresh IniFile, so sIniPath must be set before any of them runs. Any runtime error jumps to a
' handler that shows the message and restores the default cursor, and work done before the error
' stays done.
Option Strict Off
Option Explicit On

Module mLoadSave
    ''' <summary>
    ''' Shared IniFile used by all six routines. Each call discards the previous instance and builds
    ''' a new one before setting FileName, so after a call the field still holds that call's object
    ''' and path.
    ''' </summary>
    Public ini As IniFile
    ''' <summary>
    ''' Path of the save file, copied into ini.FileName at the start of each save and load. None of
    ''' these routines assigns it, so the caller must set it before the first save or load.
    ''' </summary>
    Public sIniPath As String
    Public CurBrojPoteza As Integer
    Public bUcitanaIgra As Boolean = False

    ''' <summary>
    ''' Writes the fYamb4 form to the file. The 140 unprefixed cells go to "Values" first, then the
    ''' 140 l1-prefixed cells, then turn and UI state to "Other". Load4Game reads back each key
    ''' written here. Each key string is spelled out in the code rather than taken from the
    ''' control's name, so keys and controls are kept in step by hand.
    ''' </summary>
    Public Sub Save4Game(ByVal fForm As fYamb4)
        ' From here on any runtime error, whether from IniFile or from a conversion such as CStr
        ' on a Tag, jumps to ErrorHandler. The keys written before the error have been issued;
        ' this call does not write the keys after it.
        On Error GoTo ErrorHandler
        ' The wait cursor covers the long run of writes. Both the normal exit and the error path
        ' below set it back to Default, so neither path leaves it showing.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Dropping the old reference and creating a new IniFile gives this save an object that no
        ' earlier save or load has touched.
        ini = Nothing
        ini = New IniFile

        ' FileName must be set before the first WriteString, because every call below relies on
        ' the object's FileName to know where to write. Here that is sIniPath.
        ini.FileName = sIniPath

        ' The first sheet's number rows: 48 keys in eight groups of six (D, S, DG, GD, G, R, N,
        ' DR, with suffixes 1 to 6). Each label's Text is copied as is, with no numeric
        ' conversion, so the loader restores exactly what the cell showed.
        ini.WriteString("Values", "lD1", fForm.lD1.Text)
        ini.WriteString("Values", "lD2", fForm.lD2.Text)
        ini.WriteString("Values", "lD3", fForm.lD3.Text)
        ini.WriteString("Values", "lD4", fForm.lD4.Text)
        ini.WriteString("Values", "lD5", fForm.lD5.Text)
        ini.WriteString("Values", "lD6", fForm.lD6.Text)
        ini.WriteString("Values", "lS1", fForm.lS1.Text)
        ini.WriteString("Values", "lS2", fForm.lS2.Text)
        ini.WriteString("Values", "lS3", fForm.lS3.Text)
        ini.WriteString("Values", "lS4", fForm.lS4.Text)
        ini.WriteString("Values", "lS5", fForm.lS5.Text)
        ini.WriteString("Values", "lS6", fForm.lS6.Text)
        ini.WriteString("Values", "lDG1", fForm.lDG1.Text)
        ini.WriteString("Values", "lDG2", fForm.lDG2.Text)
        ini.WriteString("Values", "lDG3", fForm.lDG3.Text)
        ini.WriteString("Values", "lDG4", fForm.lDG4.Text)
        ini.WriteString("Values", "lDG5", fForm.lDG5.Text)
        ini.WriteString("Values", "lDG6", fForm.lDG6.Text)
        ini.WriteString("Values", "lGD1", fForm.lGD1.Text)
        ini.WriteString("Values", "lGD2", fForm.lGD2.Text)
        ini.WriteString("Values", "lGD3", fForm.lGD3.Text)
        ini.WriteString("Values", "lGD4", fForm.lGD4.Text)
        ini.WriteString("Values", "lGD5", fForm.lGD5.Text)
        ini.WriteString("Values", "lGD6", fForm.lGD6.Text)
        ini.WriteString("Values", "lG1", fForm.lG1.Text)
        ini.WriteString("Values", "lG2", fForm.lG2.Text)
        ini.WriteString("Values", "lG3", fForm.lG3.Text)
        ini.WriteString("Values", "lG4", fForm.lG4.Text)
        ini.WriteString("Values", "lG5", fForm.lG5.Text)
        ini.WriteString("Values", "lG6", fForm.lG6.Text)
        ini.WriteString("Values", "lR1", fForm.lR1.Text)
        ini.WriteString("Values", "lR2", fForm.lR2.Text)
        ini.WriteString("Values", "lR3", fForm.lR3.Text)
        ini.WriteString("Values", "lR4", fForm.lR4.Text)
        ini.WriteString("Values", "lR5", fForm.lR5.Text)
        ini.WriteString("Values", "lR6", fForm.lR6.Text)
        ini.WriteString("Values", "lN1", fForm.lN1.Text)
        ini.WriteString("Values", "lN2", fForm.lN2.Text)
        ini.WriteString("Values", "lN3", fForm.lN3.Text)
        ini.WriteString("Values", "lN4", fForm.lN4.Text)
        ini.WriteString("Values", "lN5", fForm.lN5.Text)
        ini.WriteString("Values", "lN6", fForm.lN6.Text)
        ini.WriteString("Values", "lDR1", fForm.lDR1.Text)
        ini.WriteString("Values", "lDR2", fForm.lDR2.Text)
        ini.WriteString("Values", "lDR3", fForm.lDR3.Text)
        ini.WriteString("Values", "lDR4", fForm.lDR4.Text)
        ini.WriteString("Values", "lDR5", fForm.lDR5.Text)
        ini.WriteString("Values", "lDR6", fForm.lDR6.Text)
        ' Max and Min cells, one pair per group (16 keys). Load4Game passes "Max" or "Min" to
        ' SetColor for these, whatever the group.
        ini.WriteString("Values", "lDMax", fForm.lDMax.Text)
        ini.WriteString("Values", "lDMin", fForm.lDMin.Text)
        ini.WriteString("Values", "lSMax", fForm.lSMax.Text)
        ini.WriteString("Values", "lSMin", fForm.lSMin.Text)
        ini.WriteString("Values", "lDGMax", fForm.lDGMax.Text)
        ini.WriteString("Values", "lDGMin", fForm.lDGMin.Text)
        ini.WriteString("Values", "lGDMax", fForm.lGDMax.Text)
        ini.WriteString("Values", "lGDMin", fForm.lGDMin.Text)
        ini.WriteString("Values", "lGMax", fForm.lGMax.Text)
        ini.WriteString("Values", "lGMin", fForm.lGMin.Text)
        ini.WriteString("Values", "lRMax", fForm.lRMax.Text)
        ini.WriteString("Values", "lRMin", fForm.lRMin.Text)
        ini.WriteString("Values", "lNMax", fForm.lNMax.Text)
        ini.WriteString("Values", "lNMin", fForm.lNMin.Text)
        ini.WriteString("Values", "lDRMax", fForm.lDRMax.Text)
        ini.WriteString("Values", "lDRMin", fForm.lDRMin.Text)
        ' 2para and Triling cells for the eight groups (16 keys). They are written here pairwise
        ' per group; Load4Game reads them interleaved with Kenta, which does not matter because
        ' reads match writes by key, not by position.
        ini.WriteString("Values", "lD2para", fForm.lD2para.Text)
        ini.WriteString("Values", "lDTriling", fForm.lDTriling.Text)
        ini.WriteString("Values", "lS2para", fForm.lS2para.Text)
        ini.WriteString("Values", "lSTriling", fForm.lSTriling.Text)
        ini.WriteString("Values", "lDG2para", fForm.lDG2para.Text)
        ini.WriteString("Values", "lDGTriling", fForm.lDGTriling.Text)
        ini.WriteString("Values", "lGD2para", fForm.lGD2para.Text)
        ini.WriteString("Values", "lGDTriling", fForm.lGDTriling.Text)
        ini.WriteString("Values", "lG2para", fForm.lG2para.Text)
        ini.WriteString("Values", "lGTriling", fForm.lGTriling.Text)
        ini.WriteString("Values", "lR2para", fForm.lR2para.Text)
        ini.WriteString("Values", "lRTriling", fForm.lRTriling.Text)
        ini.WriteString("Values", "lN2para", fForm.lN2para.Text)
        ini.WriteString("Values", "lNTriling", fForm.lNTriling.Text)
        ini.WriteString("Values", "lDR2para", fForm.lDR2para.Text)
        ini.WriteString("Values", "lDRTriling", fForm.lDRTriling.Text)
        ' Kenta and Ful cells (16 keys). Load4Game reads the Ful cells in a separate later block
        ' together with Kare and Yamb.
        ini.WriteString("Values", "lDKenta", fForm.lDKenta.Text)
        ini.WriteString("Values", "lDFul", fForm.lDFul.Text)
        ini.WriteString("Values", "lSKenta", fForm.lSKenta.Text)
        ini.WriteString("Values", "lSFul", fForm.lSFul.Text)
        ini.WriteString("Values", "lDGKenta", fForm.lDGKenta.Text)
        ini.WriteString("Values", "lDGFul", fForm.lDGFul.Text)
        ini.WriteString("Values", "lGDKenta", fForm.lGDKenta.Text)
        ini.WriteString("Values", "lGDFul", fForm.lGDFul.Text)
        ini.WriteString("Values", "lGKenta", fForm.lGKenta.Text)
        ini.WriteString("Values", "lGFul", fForm.lGFul.Text)
        ini.WriteString("Values", "lRKenta", fForm.lRKenta.Text)
        ini.WriteString("Values", "lRFul", fForm.lRFul.Text)
        ini.WriteString("Values", "lNKenta", fForm.lNKenta.Text)
        ini.WriteString("Values", "lNFul", fForm.lNFul.Text)
        ini.WriteString("Values", "lDRKenta", fForm.lDRKenta.Text)
        ini.WriteString("Values", "lDRFul", fForm.lDRFul.Text)
        ' Kare and Yamb cells (16 keys). These are the last first-sheet cells that Load4Game
        ' passes to SetColor.
        ini.WriteString("Values", "lDKare", fForm.lDKare.Text)
        ini.WriteString("Values", "lDYamb", fForm.lDYamb.Text)
        ini.WriteString("Values", "lSKare", fForm.lSKare.Text)
        ini.WriteString("Values", "lSYamb", fForm.lSYamb.Text)
        ini.WriteString("Values", "lDGKare", fForm.lDGKare.Text)
        ini.WriteString("Values", "lDGYamb", fForm.lDGYamb.Text)
        ini.WriteString("Values", "lGDKare", fForm.lGDKare.Text)
        ini.WriteString("Values", "lGDYamb", fForm.lGDYamb.Text)
        ini.WriteString("Values", "lGKare", fForm.lGKare.Text)
        ini.WriteString("Values", "lGYamb", fForm.lGYamb.Text)
        ini.WriteString("Values", "lRKare", fForm.lRKare.Text)
        ini.WriteString("Values", "lRYamb", fForm.lRYamb.Text)
        ini.WriteString("Values", "lNKare", fForm.lNKare.Text)
        ini.WriteString("Values", "lNYamb", fForm.lNYamb.Text)
        ini.WriteString("Values", "lDRKare", fForm.lDRKare.Text)
        ini.WriteString("Values", "lDRYamb", fForm.lDRYamb.Text)
        ' Sum labels: three per group (lZx, lZ2x, lZ3x), 24 keys. The loader supplies "0" as their
        ' default and does not pass them to SetColor.
        ini.WriteString("Values", "lZD", fForm.lZD.Text)
        ini.WriteString("Values", "lZ2D", fForm.lZ2D.Text)
        ini.WriteString("Values", "lZ3D", fForm.lZ3D.Text)
        ini.WriteString("Values", "lZS", fForm.lZS.Text)
        ini.WriteString("Values", "lZ2S", fForm.lZ2S.Text)
        ini.WriteString("Values", "lZ3S", fForm.lZ3S.Text)
        ini.WriteString("Values", "lZDG", fForm.lZDG.Text)
        ini.WriteString("Values", "lZ2DG", fForm.lZ2DG.Text)
        ini.WriteString("Values", "lZ3DG", fForm.lZ3DG.Text)
        ini.WriteString("Values", "lZGD", fForm.lZGD.Text)
        ini.WriteString("Values", "lZ2GD", fForm.lZ2GD.Text)
        ini.WriteString("Values", "lZ3GD", fForm.lZ3GD.Text)
        ini.WriteString("Values", "lZG", fForm.lZG.Text)
        ini.WriteString("Values", "lZ2G", fForm.lZ2G.Text)
        ini.WriteString("Values", "lZ3G", fForm.lZ3G.Text)
        ini.WriteString("Values", "lZR", fForm.lZR.Text)
        ini.WriteString("Values", "lZ2R", fForm.lZ2R.Text)
        ini.WriteString("Values", "lZ3R", fForm.lZ3R.Text)
        ini.WriteString("Values", "lZN", fForm.lZN.Text)
        ini.WriteString("Values", "lZ2N", fForm.lZ2N.Text)
        ini.WriteString("Values", "lZ3N", fForm.lZ3N.Text)
        ini.WriteString("Values", "lZSN", fForm.lZSN.Text)
        ini.WriteString("Values", "lZ2SN", fForm.lZ2SN.Text)
        ini.WriteString("Values", "lZ3SN", fForm.lZ3SN.Text)
        ' The three sub-totals and the grand total of the first sheet. The loader also reads these
        ' with a "0" default.
        ini.WriteString("Values", "lZbir1", fForm.lZbir1.Text)
        ini.WriteString("Values", "lZbir2", fForm.lZbir2.Text)
        ini.WriteString("Values", "lZbir3", fForm.lZbir3.Text)
        ini.WriteString("Values", "lZBIR", fForm.lZBIR.Text)

        ' The second sheet repeats the same 140 keys with an l1 prefix. This lets both sheets
        ' share the "Values" section without any key of one sheet matching a key of the other.
        ini.WriteString("Values", "l1D1", fForm.l1D1.Text)
        ini.WriteString("Values", "l1D2", fForm.l1D2.Text)
        ini.WriteString("Values", "l1D3", fForm.l1D3.Text)
        ini.WriteString("Values", "l1D4", fForm.l1D4.Text)
        ini.WriteString("Values", "l1D5", fForm.l1D5.Text)
        ini.WriteString("Values", "l1D6", fForm.l1D6.Text)
        ini.WriteString("Values", "l1S1", fForm.l1S1.Text)
        ini.WriteString("Values", "l1S2", fForm.l1S2.Text)
        ini.WriteString("Values", "l1S3", fForm.l1S3.Text)
        ini.WriteString("Values", "l1S4", fForm.l1S4.Text)
        ini.WriteString("Values", "l1S5", fForm.l1S5.Text)
        ini.WriteString("Values", "l1S6", fForm.l1S6.Text)
        ini.WriteString("Values", "l1DG1", fForm.l1DG1.Text)
        ini.WriteString("Values", "l1DG2", fForm.l1DG2.Text)
        ini.WriteString("Values", "l1DG3", fForm.l1DG3.Text)
        ini.WriteString("Values", "l1DG4", fForm.l1DG4.Text)
        ini.WriteString("Values", "l1DG5", fForm.l1DG5.Text)
        ini.WriteString("Values", "l1DG6", fForm.l1DG6.Text)
        ini.WriteString("Values", "l1GD1", fForm.l1GD1.Text)
        ini.WriteString("Values", "l1GD2", fForm.l1GD2.Text)
        ini.WriteString("Values", "l1GD3", fForm.l1GD3.Text)
        ini.WriteString("Values", "l1GD4", fForm.l1GD4.Text)
        ini.WriteString("Values", "l1GD5", fForm.l1GD5.Text)
        ini.WriteString("Values", "l1GD6", fForm.l1GD6.Text)
        ini.WriteString("Values", "l1G1", fForm.l1G1.Text)
        ini.WriteString("Values", "l1G2", fForm.l1G2.Text)
        ini.WriteString("Values", "l1G3", fForm.l1G3.Text)
        ini.WriteString("Values", "l1G4", fForm.l1G4.Text)
        ini.WriteString("Values", "l1G5", fForm.l1G5.Text)
        ini.WriteString("Values", "l1G6", fForm.l1G6.Text)
        ini.WriteString("Values", "l1R1", fForm.l1R1.Text)
        ini.WriteString("Values", "l1R2", fForm.l1R2.Text)
        ini.WriteString("Values", "l1R3", fForm.l1R3.Text)
        ini.WriteString("Values", "l1R4", fForm.l1R4.Text)
        ini.WriteString("Values", "l1R5", fForm.l1R5.Text)
        ini.WriteString("Values", "l1R6", fForm.l1R6.Text)
        ini.WriteString("Values", "l1N1", fForm.l1N1.Text)
        ini.WriteString("Values", "l1N2", fForm.l1N2.Text)
        ini.WriteString("Values", "l1N3", fForm.l1N3.Text)
        ini.WriteString("Values", "l1N4", fForm.l1N4.Text)
        ini.WriteString("Values", "l1N5", fForm.l1N5.Text)
        ini.WriteString("Values", "l1N6", fForm.l1N6.Text)
        ini.WriteString("Values", "l1DR1", fForm.l1DR1.Text)
        ini.WriteString("Values", "l1DR2", fForm.l1DR2.Text)
        ini.WriteString("Values", "l1DR3", fForm.l1DR3.Text)
        ini.WriteString("Values", "l1DR4", fForm.l1DR4.Text)
        ini.WriteString("Values", "l1DR5", fForm.l1DR5.Text)
        ini.WriteString("Values", "l1DR6", fForm.l1DR6.Text)
        ini.WriteString("Values", "l1DMax", fForm.l1DMax.Text)
        ini.WriteString("Values", "l1DMin", fForm.l1DMin.Text)
        ini.WriteString("Values", "l1SMax", fForm.l1SMax.Text)
        ini.WriteString("Values", "l1SMin", fForm.l1SMin.Text)
        ini.WriteString("Values", "l1DGMax", fForm.l1DGMax.Text)
        ini.WriteString("Values", "l1DGMin", fForm.l1DGMin.Text)
        ini.WriteString("Values", "l1GDMax", fForm.l1GDMax.Text)
        ini.WriteString("Values", "l1GDMin", fForm.l1GDMin.Text)
        ini.WriteString("Values", "l1GMax", fForm.l1GMax.Text)
        ini.WriteString("Values", "l1GMin", fForm.l1GMin.Text)
        ini.WriteString("Values", "l1RMax", fForm.l1RMax.Text)
        ini.WriteString("Values", "l1RMin", fForm.l1RMin.Text)
        ini.WriteString("Values", "l1NMax", fForm.l1NMax.Text)
        ini.WriteString("Values", "l1NMin", fForm.l1NMin.Text)
        ini.WriteString("Values", "l1DRMax", fForm.l1DRMax.Text)
        ini.WriteString("Values", "l1DRMin", fForm.l1DRMin.Text)
        ini.WriteString("Values", "l1D2para", fForm.l1D2para.Text)
        ini.WriteString("Values", "l1DTriling", fForm.l1DTriling.Text)
        ini.WriteString("Values", "l1S2para", fForm.l1S2para.Text)
        ini.WriteString("Values", "l1STriling", fForm.l1STriling.Text)
        ini.WriteString("Values", "l1DG2para", fForm.l1DG2para.Text)
        ini.WriteString("Values", "l1DGTriling", fForm.l1DGTriling.Text)
        ini.WriteString("Values", "l1GD2para", fForm.l1GD2para.Text)
        ini.WriteString("Values", "l1GDTriling", fForm.l1GDTriling.Text)
        ini.WriteString("Values", "l1G2para", fForm.l1G2para.Text)
        ini.WriteString("Values", "l1GTriling", fForm.l1GTriling.Text)
        ini.WriteString("Values", "l1R2para", fForm.l1R2para.Text)
        ini.WriteString("Values", "l1RTriling", fForm.l1RTriling.Text)
        ini.WriteString("Values", "l1N2para", fForm.l1N2para.Text)
        ini.WriteString("Values", "l1NTriling", fForm.l1NTriling.Text)
        ini.WriteString("Values", "l1DR2para", fForm.l1DR2para.Text)
        ini.WriteString("Values", "l1DRTriling", fForm.l1DRTriling.Text)
        ini.WriteString("Values", "l1DKenta", fForm.l1DKenta.Text)
        ini.WriteString("Values", "l1DFul", fForm.l1DFul.Text)
        ini.WriteString("Values", "l1SKenta", fForm.l1SKenta.Text)
        ini.WriteString("Values", "l1SFul", fForm.l1SFul.Text)
        ini.WriteString("Values", "l1DGKenta", fForm.l1DGKenta.Text)
        ini.WriteString("Values", "l1DGFul", fForm.l1DGFul.Text)
        ini.WriteString("Values", "l1GDKenta", fForm.l1GDKenta.Text)
        ini.WriteString("Values", "l1GDFul", fForm.l1GDFul.Text)
        ini.WriteString("Values", "l1GKenta", fForm.l1GKenta.Text)
        ini.WriteString("Values", "l1GFul", fForm.l1GFul.Text)
        ini.WriteString("Values", "l1RKenta", fForm.l1RKenta.Text)
        ini.WriteString("Values", "l1RFul", fForm.l1RFul.Text)
        ini.WriteString("Values", "l1NKenta", fForm.l1NKenta.Text)
        ini.WriteString("Values", "l1NFul", fForm.l1NFul.Text)
        ini.WriteString("Values", "l1DRKenta", fForm.l1DRKenta.Text)
        ini.WriteString("Values", "l1DRFul", fForm.l1DRFul.Text)
        ini.WriteString("Values", "l1DKare", fForm.l1DKare.Text)
        ini.WriteString("Values", "l1DYamb", fForm.l1DYamb.Text)
        ini.WriteString("Values", "l1SKare", fForm.l1SKare.Text)
        ini.WriteString("Values", "l1SYamb", fForm.l1SYamb.Text)
        ini.WriteString("Values", "l1DGKare", fForm.l1DGKare.Text)
        ini.WriteString("Values", "l1DGYamb", fForm.l1DGYamb.Text)
        ini.WriteString("Values", "l1GDKare", fForm.l1GDKare.Text)
        ini.WriteString("Values", "l1GDYamb", fForm.l1GDYamb.Text)
        ' The control is named l1Gkare but the key is written "l1GKare". Load4Game reads the same
        ' "l1GKare" spelling, so if this key text is edited, the read in Load4Game must be edited
        ' to match.
        ini.WriteString("Values", "l1GKare", fForm.l1Gkare.Text)
        ini.WriteString("Values", "l1GYamb", fForm.l1GYamb.Text)
        ini.WriteString("Values", "l1RKare", fForm.l1RKare.Text)
        ini.WriteString("Values", "l1RYamb", fForm.l1RYamb.Text)
        ini.WriteString("Values", "l1NKare", fForm.l1NKare.Text)
        ini.WriteString("Values", "l1NYamb", fForm.l1NYamb.Text)
        ini.WriteString("Values", "l1DRKare", fForm.l1DRKare.Text)
        ini.WriteString("Values", "l1DRYamb", fForm.l1DRYamb.Text)
        ini.WriteString("Values", "l1ZD", fForm.l1ZD.Text)
        ini.WriteString("Values", "l1Z2D", fForm.l1Z2D.Text)
        ini.WriteString("Values", "l1Z3D", fForm.l1Z3D.Text)
        ini.WriteString("Values", "l1ZS", fForm.l1ZS.Text)
        ini.WriteString("Values", "l1Z2S", fForm.l1Z2S.Text)
        ini.WriteString("Values", "l1Z3S", fForm.l1Z3S.Text)
        ini.WriteString("Values", "l1ZDG", fForm.l1ZDG.Text)
        ini.WriteString("Values", "l1Z2DG", fForm.l1Z2DG.Text)
        ini.WriteString("Values", "l1Z3DG", fForm.l1Z3DG.Text)
        ini.WriteString("Values", "l1ZGD", fForm.l1ZGD.Text)
        ini.WriteString("Values", "l1Z2GD", fForm.l1Z2GD.Text)
        ini.WriteString("Values", "l1Z3GD", fForm.l1Z3GD.Text)
        ini.WriteString("Values", "l1ZG", fForm.l1ZG.Text)
        ' Here too the control casing (l1Z2g) differs from the key ("l1Z2G"). The loader pairs by
        ' the key string, so keep that string identical in both places.
        ini.WriteString("Values", "l1Z2G", fForm.l1Z2g.Text)
        ini.WriteString("Values", "l1Z3G", fForm.l1Z3G.Text)
        ini.WriteString("Values", "l1ZR", fForm.l1ZR.Text)
        ini.WriteString("Values", "l1Z2R", fForm.l1Z2R.Text)
        ini.WriteString("Values", "l1Z3R", fForm.l1Z3R.Text)
        ini.WriteString("Values", "l1ZN", fForm.l1ZN.Text)
        ini.WriteString("Values", "l1Z2N", fForm.l1Z2N.Text)
        ini.WriteString("Values", "l1Z3N", fForm.l1Z3N.Text)
        ini.WriteString("Values", "l1ZSN", fForm.l1ZSN.Text)
        ini.WriteString("Values", "l1Z2SN", fForm.l1Z2SN.Text)
        ini.WriteString("Values", "l1Z3SN", fForm.l1Z3SN.Text)
        ' The second sheet's sub-totals and grand total close the "Values" section. Everything
        ' after goes to "Other".
        ini.WriteString("Values", "l1Zbir1", fForm.l1Zbir1.Text)
        ini.WriteString("Values", "l1Zbir2", fForm.l1Zbir2.Text)
        ini.WriteString("Values", "l1Zbir3", fForm.l1Zbir3.Text)
        ini.WriteString("Values", "l1ZBIR", fForm.l1ZBIR.Text)

        ' CStr turns the Boolean into "True" or "False", which the loader's CBool parses back. A
        ' hand-edited value CBool cannot parse makes the load jump to its handler.
        ini.WriteString("Other", "Upisano", CStr(mMain.Upisano))
        ' The integer counter is stored as its decimal text. For example, 57 becomes "57", which
        ' the loader turns back into 57 with CInt and also shows unconverted in lPotezi.
        ini.WriteString("Other", "BrPoteza", CStr(mMain.BrPoteza))
        ' The clock labels are stored as plain text with no parsing. The loader falls back to "00"
        ' for each.
        ini.WriteString("Other", "Hour", fForm.lHour.Text)
        ini.WriteString("Other", "Minute", fForm.lMinute.Text)
        ini.WriteString("Other", "Second", fForm.lSecond.Text)
        ' lBacanje's Text and its Tag are stored under separate keys. The Tag key's name includes
        ' ".Tag" only as part of the string; IniFile receives it as an ordinary key.
        ini.WriteString("Other", "lBacanje", fForm.lBacanje.Text)
        ' CStr flattens the Tag object to text. After Load4Game the Tag holds a String, whatever
        ' type it held before the save.
        ini.WriteString("Other", "lBacanje.Tag", CStr(fForm.lBacanje.Tag))
        ini.WriteString("Other", "lNajava", fForm.lNajava.Text)
        ini.WriteString("Other", "lDirigovana", fForm.lDirigovana.Text)

        ' Tags of l1 to l5, stored in "Other". These short keys cannot meet the "Values" keys such
        ' as "l1D1", because they sit in a different section.
        ini.WriteString("Other", "l1", CStr(fForm.l1.Tag))
        ini.WriteString("Other", "l2", CStr(fForm.l2.Tag))
        ini.WriteString("Other", "l3", CStr(fForm.l3.Tag))
        ini.WriteString("Other", "l4", CStr(fForm.l4.Tag))
        ini.WriteString("Other", "l5", CStr(fForm.l5.Tag))

        ' Tags of l11 to l15, converted the same way. Load4Game writes each value back into both
        ' the Tag and the Text of the same control.
        ini.WriteString("Other", "l11", CStr(fForm.l11.Tag))
        ini.WriteString("Other", "l12", CStr(fForm.l12.Tag))
        ini.WriteString("Other", "l13", CStr(fForm.l13.Tag))
        ini.WriteString("Other", "l14", CStr(fForm.l14.Tag))
        ini.WriteString("Other", "l15", CStr(fForm.l15.Tag))

        ' Tags of l21 to l25. With the two groups above, this makes fifteen Tag keys in groups of
        ' five.
        ini.WriteString("Other", "l21", CStr(fForm.l21.Tag))
        ini.WriteString("Other", "l22", CStr(fForm.l22.Tag))
        ini.WriteString("Other", "l23", CStr(fForm.l23.Tag))
        ini.WriteString("Other", "l24", CStr(fForm.l24.Tag))
        ini.WriteString("Other", "l25", CStr(fForm.l25.Tag))

        ' Tags of lB11 to lB16, a group of six. Load4Game clears these controls' images before
        ' restoring their Tag and Text.
        ini.WriteString("Other", "lB11", CStr(fForm.lB11.Tag))
        ini.WriteString("Other", "lB12", CStr(fForm.lB12.Tag))
        ini.WriteString("Other", "lB13", CStr(fForm.lB13.Tag))
        ini.WriteString("Other", "lB14", CStr(fForm.lB14.Tag))
        ini.WriteString("Other", "lB15", CStr(fForm.lB15.Tag))
        ini.WriteString("Other", "lB16", CStr(fForm.lB16.Tag))

        ' Tags of lB21 to lB26, the second group of six. Together with the 15 above, 27 control
        ' Tags are saved, plus lBacanje.Tag.
        ini.WriteString("Other", "lB21", CStr(fForm.lB21.Tag))
        ini.WriteString("Other", "lB22", CStr(fForm.lB22.Tag))
        ini.WriteString("Other", "lB23", CStr(fForm.lB23.Tag))
        ini.WriteString("Other", "lB24", CStr(fForm.lB24.Tag))
        ini.WriteString("Other", "lB25", CStr(fForm.lB25.Tag))
        ini.WriteString("Other", "lB26", CStr(fForm.lB26.Tag))

        ' Texts of lBacanje1 and lBacanje2. The loader defaults them to "0".
        ini.WriteString("Other", "lBacanje1", fForm.lBacanje1.Text)
        ini.WriteString("Other", "lBacanje2", fForm.lBacanje2.Text)

        ' Enabled flags of four buttons, stored as "True"/"False". On load, an absent key gives
        ' True for cBacaj and cBacaj1 and False for cIzaberi and cIzaberi2.
        ini.WriteString("Other", "cBacaj.Enabled", CStr(fForm.cBacaj.Enabled))
        ini.WriteString("Other", "cBacaj1.Enabled", CStr(fForm.cBacaj1.Enabled))
        ini.WriteString("Other", "cIzaberi.Enabled", CStr(fForm.cIzaberi.Enabled))
        ini.WriteString("Other", "cIzaberi2.Enabled", CStr(fForm.cIzaberi2.Enabled))

        ' Two mMain Booleans and the two combo texts. The loader parses the Booleans with CBool
        ' and falls back to "Nema" for the combo texts.
        ini.WriteString("Other", "Najava", CStr(mMain.Najava))
        ini.WriteString("Other", "Dirigovano", CStr(mMain.Dirigovano))
        ini.WriteString("Other", "cboNajava", fForm.cboNajava.Text)
        ini.WriteString("Other", "cboNajava1", fForm.cboNajava1.Text)

        ' Visibility of pct1 and pct2. The loader's fallbacks are True for pct1 and False for
        ' pct2.
        ini.WriteString("Other", "pct1.Visible", CStr(fForm.pct1.Visible))
        ini.WriteString("Other", "pct2.Visible", CStr(fForm.pct2.Visible))

        ' Both player names. The loader falls back to "Player" for each.
        ini.WriteString("Other", "lPlayer", fForm.lPlayer.Text)
        ini.WriteString("Other", "lPlayer2", fForm.lPlayer2.Text)

        ' On success the cursor goes back to Default here, before Exit Sub.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Without this Exit Sub, a successful save would run on into ErrorHandler and pop up a
        ' message box.
        Exit Sub
ErrorHandler:
        ' Shows the error text with an exclamation icon. The sub then ends normally, so the caller
        ' gets no error back and cannot tell from the call that the save stopped early.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        ' Resets the cursor on the error path as well, since the line that does it on success was
        ' skipped by the jump.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Restores an fYamb4 game written by Save4Game. Each cell's text is read from "Values" and
    ''' then passed to mMain.SetColor with a row tag; the lZ sums are read with a "0" default and
    ''' not passed on. Next come the counters, clock, dice-area controls, button states, player
    ''' names and flags from "Other". Finally lDirigovana's text decides the colour of
    ''' panDirigovano.
    ''' </summary>
    Public Sub Load4Game(ByVal fForm As fYamb4)
        ' A failed conversion further down (CBool or CInt on unexpected text) also jumps here.
        ' Controls filled before it keep their loaded values, and the ones after it keep whatever
        ' they showed before the load.
        On Error GoTo ErrorHandler
        ' The wait cursor stays up for the several hundred reads below and is reset on both exits.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' A fresh IniFile for this load, so nothing from the last save's object is used.
        ini = Nothing
        ini = New IniFile

        ' Setting FileName first makes every ReadString below read from sIniPath.
        ini.FileName = sIniPath

        fForm.lD1.Text = ini.ReadString("Values", "lD1", "")
        mMain.SetColor(fForm.lD1, "1")

        fForm.lD2.Text = ini.ReadString("Values", "lD2", "")
        mMain.SetColor(fForm.lD2, "2")

        fForm.lD3.Text = ini.ReadString("Values", "lD3", "")
        mMain.SetColor(fForm.lD3, "3")

        fForm.lD4.Text = ini.ReadString("Values", "lD4", "")
        mMain.SetColor(fForm.lD4, "4")

        fForm.lD5.Text = ini.ReadString("Values", "lD5", "")
        mMain.SetColor(fForm.lD5, "5")

        fForm.lD6.Text = ini.ReadString("Values", "lD6", "")
        mMain.SetColor(fForm.lD6, "6")

        ' The S group uses the same tags "1" to "6" as the D group. SetColor's second argument
        ' does not change between groups.
        fForm.lS1.Text = ini.ReadString("Values", "lS1", "")
        mMain.SetColor(fForm.lS1, "1")

        fForm.lS2.Text = ini.ReadString("Values", "lS2", "")
        mMain.SetColor(fForm.lS2, "2")

        fForm.lS3.Text = ini.ReadString("Values", "lS3", "")
        mMain.SetColor(fForm.lS3, "3")

        fForm.lS4.Text = ini.ReadString("Values", "lS4", "")
        mMain.SetColor(fForm.lS4, "4")

        fForm.lS5.Text = ini.ReadString("Values", "lS5", "")
        mMain.SetColor(fForm.lS5, "5")

        fForm.lS6.Text = ini.ReadString("Values", "lS6", "")
        mMain.SetColor(fForm.lS6, "6")

        ' The DG group, read with the same pattern. Each label is read from the key that carries
        ' its own name.
        fForm.lDG1.Text = ini.ReadString("Values", "lDG1", "")
        mMain.SetColor(fForm.lDG1, "1")

        fForm.lDG2.Text = ini.ReadString("Values", "lDG2", "")
        mMain.SetColor(fForm.lDG2, "2")

        fForm.lDG3.Text = ini.ReadString("Values", "lDG3", "")
        mMain.SetColor(fForm.lDG3, "3")

        fForm.lDG4.Text = ini.ReadString("Values", "lDG4", "")
        mMain.SetColor(fForm.lDG4, "4")

        fForm.lDG5.Text = ini.ReadString("Values", "lDG5", "")
        mMain.SetColor(fForm.lDG5, "5")

        fForm.lDG6.Text = ini.ReadString("Values", "lDG6", "")
        mMain.SetColor(fForm.lDG6, "6")

        ' The GD group, tags "1" to "6" again. The empty-text default passed to ReadString is the
        ' same as for the other groups.
        fForm.lGD1.Text = ini.ReadString("Values", "lGD1", "")
        mMain.SetColor(fForm.lGD1, "1")

        fForm.lGD2.Text = ini.ReadString("Values", "lGD2", "")
        mMain.SetColor(fForm.lGD2, "2")

        fForm.lGD3.Text = ini.ReadString("Values", "lGD3", "")
        mMain.SetColor(fForm.lGD3, "3")

        fForm.lGD4.Text = ini.ReadString("Values", "lGD4", "")
        mMain.SetColor(fForm.lGD4, "4")

        fForm.lGD5.Text = ini.ReadString("Values", "lGD5", "")
        mMain.SetColor(fForm.lGD5, "5")

        fForm.lGD6.Text = ini.ReadString("Values", "lGD6", "")
        mMain.SetColor(fForm.lGD6, "6")

        ' Here the R group is read before DR, G and N, an order that differs from Save4Game's. The
        ' reads match the writes by key, so the order has no effect.
        fForm.lR1.Text = ini.ReadString("Values", "lR1", "")
        mMain.SetColor(fForm.lR1, "1")

        fForm.lR2.Text = ini.ReadString("Values", "lR2", "")
        mMain.SetColor(fForm.lR2, "2")

        fForm.lR3.Text = ini.ReadString("Values", "lR3", "")
        mMain.SetColor(fForm.lR3, "3")

        fForm.lR4.Text = ini.ReadString("Values", "lR4", "")
        mMain.SetColor(fForm.lR4, "4")

        fForm.lR5.Text = ini.ReadString("Values", "lR5", "")
        mMain.SetColor(fForm.lR5, "5")

        fForm.lR6.Text = ini.ReadString("Values", "lR6", "")
        mMain.SetColor(fForm.lR6, "6")

        ' The DR group's six cells, read in turn with tags "1" to "6".
        fForm.lDR1.Text = ini.ReadString("Values", "lDR1", "")
        mMain.SetColor(fForm.lDR1, "1")

        fForm.lDR2.Text = ini.ReadString("Values", "lDR2", "")
        mMain.SetColor(fForm.lDR2, "2")

        fForm.lDR3.Text = ini.ReadString("Values", "lDR3", "")
        mMain.SetColor(fForm.lDR3, "3")

        fForm.lDR4.Text = ini.ReadString("Values", "lDR4", "")
        mMain.SetColor(fForm.lDR4, "4")

        fForm.lDR5.Text = ini.ReadString("Values", "lDR5", "")
        mMain.SetColor(fForm.lDR5, "5")

        fForm.lDR6.Text = ini.ReadString("Values", "lDR6", "")
        mMain.SetColor(fForm.lDR6, "6")

        ' The G group. In Save4Game it came before R; the key pairing keeps it correct here.
        fForm.lG1.Text = ini.ReadString("Values", "lG1", "")
        mMain.SetColor(fForm.lG1, "1")

        fForm.lG2.Text = ini.ReadString("Values", "lG2", "")
        mMain.SetColor(fForm.lG2, "2")

        fForm.lG3.Text = ini.ReadString("Values", "lG3", "")
        mMain.SetColor(fForm.lG3, "3")

        fForm.lG4.Text = ini.ReadString("Values", "lG4", "")
        mMain.SetColor(fForm.lG4, "4")

        fForm.lG5.Text = ini.ReadString("Values", "lG5", "")
        mMain.SetColor(fForm.lG5, "5")

        fForm.lG6.Text = ini.ReadString("Values", "lG6", "")
        mMain.SetColor(fForm.lG6, "6")

        ' The N group, the last of the eight number-row groups of the first sheet.
        fForm.lN1.Text = ini.ReadString("Values", "lN1", "")
        mMain.SetColor(fForm.lN1, "1")

        fForm.lN2.Text = ini.ReadString("Values", "lN2", "")
        mMain.SetColor(fForm.lN2, "2")

        fForm.lN3.Text = ini.ReadString("Values", "lN3", "")
        mMain.SetColor(fForm.lN3, "3")

        fForm.lN4.Text = ini.ReadString("Values", "lN4", "")
        mMain.SetColor(fForm.lN4, "4")

        fForm.lN5.Text = ini.ReadString("Values", "lN5", "")
        mMain.SetColor(fForm.lN5, "5")

        fForm.lN6.Text = ini.ReadString("Values", "lN6", "")
        mMain.SetColor(fForm.lN6, "6")

        ' Max and Min cells, with "Max" and "Min" as tags whatever the group. The empty line pairs
        ' inside this run carry no code.
        fForm.lDMax.Text = ini.ReadString("Values", "lDMax", "")
        mMain.SetColor(fForm.lDMax, "Max")

        fForm.lDMin.Text = ini.ReadString("Values", "lDMin", "")
        mMain.SetColor(fForm.lDMin, "Min")

        fForm.lSMax.Text = ini.ReadString("Values", "lSMax", "")
        mMain.SetColor(fForm.lSMax, "Max")

        fForm.lSMin.Text = ini.ReadString("Values", "lSMin", "")
        mMain.SetColor(fForm.lSMin, "Min")


        ' lG's Max and Min are read here before those of DG and GD. Key lookup makes this order
        ' harmless.
        fForm.lGMax.Text = ini.ReadString("Values", "lGMax", "")
        mMain.SetColor(fForm.lGMax, "Max")

        fForm.lGMin.Text = ini.ReadString("Values", "lGMin", "")
        mMain.SetColor(fForm.lGMin, "Min")

        fForm.lDGMax.Text = ini.ReadString("Values", "lDGMax", "")
        mMain.SetColor(fForm.lDGMax, "Max")

        fForm.lDGMin.Text = ini.ReadString("Values", "lDGMin", "")
        mMain.SetColor(fForm.lDGMin, "Min")

        fForm.lGDMax.Text = ini.ReadString("Values", "lGDMax", "")
        mMain.SetColor(fForm.lGDMax, "Max")

        fForm.lGDMin.Text = ini.ReadString("Values", "lGDMin", "")
        mMain.SetColor(fForm.lGDMin, "Min")

        fForm.lRMax.Text = ini.ReadString("Values", "lRMax", "")
        mMain.SetColor(fForm.lRMax, "Max")

        fForm.lRMin.Text = ini.ReadString("Values", "lRMin", "")
        mMain.SetColor(fForm.lRMin, "Min")

        ' DR's Max and Min come before N's here; N's pair follows after a blank line.
        fForm.lDRMax.Text = ini.ReadString("Values", "lDRMax", "")
        mMain.SetColor(fForm.lDRMax, "Max")

        fForm.lDRMin.Text = ini.ReadString("Values", "lDRMin", "")
        mMain.SetColor(fForm.lDRMin, "Min")


        fForm.lNMax.Text = ini.ReadString("Values", "lNMax", "")
        mMain.SetColor(fForm.lNMax, "Max")

        fForm.lNMin.Text = ini.ReadString("Values", "lNMin", "")
        mMain.SetColor(fForm.lNMin, "Min")

        ' From here the 2para, Triling and Kenta cells are read group by group, three per group,
        ' with those three names as tags.
        fForm.lD2para.Text = ini.ReadString("Values", "lD2para", "")
        mMain.SetColor(fForm.lD2para, "2para")

        fForm.lDTriling.Text = ini.ReadString("Values", "lDTriling", "")
        mMain.SetColor(fForm.lDTriling, "Triling")

        fForm.lDKenta.Text = ini.ReadString("Values", "lDKenta", "")
        mMain.SetColor(fForm.lDKenta, "Kenta")

        ' The S group's three cells, with the same tag strings as the D group above.
        fForm.lS2para.Text = ini.ReadString("Values", "lS2para", "")
        mMain.SetColor(fForm.lS2para, "2para")

        fForm.lSTriling.Text = ini.ReadString("Values", "lSTriling", "")
        mMain.SetColor(fForm.lSTriling, "Triling")

        fForm.lSKenta.Text = ini.ReadString("Values", "lSKenta", "")
        mMain.SetColor(fForm.lSKenta, "Kenta")

        fForm.lDG2para.Text = ini.ReadString("Values", "lDG2para", "")
        mMain.SetColor(fForm.lDG2para, "2para")

        fForm.lDGTriling.Text = ini.ReadString("Values", "lDGTriling", "")
        mMain.SetColor(fForm.lDGTriling, "Triling")

        fForm.lDGKenta.Text = ini.ReadString("Values", "lDGKenta", "")
        mMain.SetColor(fForm.lDGKenta, "Kenta")

        fForm.lGD2para.Text = ini.ReadString("Values", "lGD2para", "")
        mMain.SetColor(fForm.lGD2para, "2para")

        fForm.lGDTriling.Text = ini.ReadString("Values", "lGDTriling", "")
        mMain.SetColor(fForm.lGDTriling, "Triling")

        fForm.lGDKenta.Text = ini.ReadString("Values", "lGDKenta", "")
        mMain.SetColor(fForm.lGDKenta, "Kenta")

        fForm.lG2para.Text = ini.ReadString("Values", "lG2para", "")
        mMain.SetColor(fForm.lG2para, "2para")

        fForm.lGTriling.Text = ini.ReadString("Values", "lGTriling", "")
        mMain.SetColor(fForm.lGTriling, "Triling")

        fForm.lGKenta.Text = ini.ReadString("Values", "lGKenta", "")
        mMain.SetColor(fForm.lGKenta, "Kenta")

        ' R's three cells. As with the number rows, R comes before DR and N.
        fForm.lR2para.Text = ini.ReadString("Values", "lR2para", "")
        mMain.SetColor(fForm.lR2para, "2para")

        fForm.lRTriling.Text = ini.ReadString("Values", "lRTriling", "")
        mMain.SetColor(fForm.lRTriling, "Triling")

        fForm.lRKenta.Text = ini.ReadString("Values", "lRKenta", "")
        mMain.SetColor(fForm.lRKenta, "Kenta")

        fForm.lDR2para.Text = ini.ReadString("Values", "lDR2para", "")
        mMain.SetColor(fForm.lDR2para, "2para")

        fForm.lDRTriling.Text = ini.ReadString("Values", "lDRTriling", "")
        mMain.SetColor(fForm.lDRTriling, "Triling")

        fForm.lDRKenta.Text = ini.ReadString("Values", "lDRKenta", "")
        mMain.SetColor(fForm.lDRKenta, "Kenta")

        fForm.lN2para.Text = ini.ReadString("Values", "lN2para", "")
        mMain.SetColor(fForm.lN2para, "2para")

        fForm.lNTriling.Text = ini.ReadString("Values", "lNTriling", "")
        mMain.SetColor(fForm.lNTriling, "Triling")

        fForm.lNKenta.Text = ini.ReadString("Values", "lNKenta", "")
        mMain.SetColor(fForm.lNKenta, "Kenta")

        ' Ful, Kare and Yamb cells, three per group, tagged with those names. These are the last
        ' first-sheet cells passed to SetColor.
        fForm.lDFul.Text = ini.ReadString("Values", "lDFul", "")
        mMain.SetColor(fForm.lDFul, "Ful")

        fForm.lDKare.Text = ini.ReadString("Values", "lDKare", "")
        mMain.SetColor(fForm.lDKare, "Kare")

        fForm.lDYamb.Text = ini.ReadString("Values", "lDYamb", "")
        mMain.SetColor(fForm.lDYamb, "Yamb")

        fForm.lSFul.Text = ini.ReadString("Values", "lSFul", "")
        mMain.SetColor(fForm.lSFul, "Ful")

        fForm.lSKare.Text = ini.ReadString("Values", "lSKare", "")
        mMain.SetColor(fForm.lSKare, "Kare")

        fForm.lSYamb.Text = ini.ReadString("Values", "lSYamb", "")
        mMain.SetColor(fForm.lSYamb, "Yamb")

        fForm.lDGFul.Text = ini.ReadString("Values", "lDGFul", "")
        mMain.SetColor(fForm.lDGFul, "Ful")

        fForm.lDGKare.Text = ini.ReadString("Values", "lDGKare", "")
        mMain.SetColor(fForm.lDGKare, "Kare")

        fForm.lDGYamb.Text = ini.ReadString("Values", "lDGYamb", "")
        mMain.SetColor(fForm.lDGYamb, "Yamb")

        fForm.lGDFul.Text = ini.ReadString("Values", "lGDFul", "")
        mMain.SetColor(fForm.lGDFul, "Ful")

        fForm.lGDKare.Text = ini.ReadString("Values", "lGDKare", "")
        mMain.SetColor(fForm.lGDKare, "Kare")

        fForm.lGDYamb.Text = ini.ReadString("Values", "lGDYamb", "")
        mMain.SetColor(fForm.lGDYamb, "Yamb")

        fForm.lGFul.Text = ini.ReadString("Values", "lGFul", "")
        mMain.SetColor(fForm.lGFul, "Ful")

        fForm.lGKare.Text = ini.ReadString("Values", "lGKare", "")
        mMain.SetColor(fForm.lGKare, "Kare")

        fForm.lGYamb.Text = ini.ReadString("Values", "lGYamb", "")
        mMain.SetColor(fForm.lGYamb, "Yamb")

        fForm.lRFul.Text = ini.ReadString("Values", "lRFul", "")
        mMain.SetColor(fForm.lRFul, "Ful")

        fForm.lRKare.Text = ini.ReadString("Values", "lRKare", "")
        mMain.SetColor(fForm.lRKare, "Kare")

        fForm.lRYamb.Text = ini.ReadString("Values", "lRYamb", "")
        mMain.SetColor(fForm.lRYamb, "Yamb")

        ' DR's Ful, Kare and Yamb, read just before N's three to finish this stretch.
        fForm.lDRFul.Text = ini.ReadString("Values", "lDRFul", "")
        mMain.SetColor(fForm.lDRFul, "Ful")

        fForm.lDRKare.Text = ini.ReadString("Values", "lDRKare", "")
        mMain.SetColor(fForm.lDRKare, "Kare")

        fForm.lDRYamb.Text = ini.ReadString("Values", "lDRYamb", "")
        mMain.SetColor(fForm.lDRYamb, "Yamb")

        fForm.lNFul.Text = ini.ReadString("Values", "lNFul", "")
        mMain.SetColor(fForm.lNFul, "Ful")

        fForm.lNKare.Text = ini.ReadString("Values", "lNKare", "")
        mMain.SetColor(fForm.lNKare, "Kare")

        fForm.lNYamb.Text = ini.ReadString("Values", "lNYamb", "")
        mMain.SetColor(fForm.lNYamb, "Yamb")

        ' Sum labels get "0" as their default instead of an empty text and are not passed to
        ' SetColor. If a key is absent, the label reads "0" rather than blank.
        fForm.lZD.Text = ini.ReadString("Values", "lZD", "0")
        fForm.lZ2D.Text = ini.ReadString("Values", "lZ2D", "0")
        fForm.lZ3D.Text = ini.ReadString("Values", "lZ3D", "0")
        fForm.lZS.Text = ini.ReadString("Values", "lZS", "0")
        fForm.lZ2S.Text = ini.ReadString("Values", "lZ2S", "0")
        fForm.lZ3S.Text = ini.ReadString("Values", "lZ3S", "0")
        fForm.lZDG.Text = ini.ReadString("Values", "lZDG", "0")
        fForm.lZ2DG.Text = ini.ReadString("Values", "lZ2DG", "0")
        fForm.lZ3DG.Text = ini.ReadString("Values", "lZ3DG", "0")
        fForm.lZGD.Text = ini.ReadString("Values", "lZGD", "0")
        fForm.lZ2GD.Text = ini.ReadString("Values", "lZ2GD", "0")
        fForm.lZ3GD.Text = ini.ReadString("Values", "lZ3GD", "0")
        fForm.lZG.Text = ini.ReadString("Values", "lZG", "0")
        fForm.lZ2G.Text = ini.ReadString("Values", "lZ2G", "0")
        fForm.lZ3G.Text = ini.ReadString("Values", "lZ3G", "0")
        fForm.lZR.Text = ini.ReadString("Values", "lZR", "0")
        fForm.lZ2R.Text = ini.ReadString("Values", "lZ2R", "0")
        fForm.lZ3R.Text = ini.ReadString("Values", "lZ3R", "0")
        fForm.lZSN.Text = ini.ReadString("Values", "lZSN", "0")
        fForm.lZ2SN.Text = ini.ReadString("Values", "lZ2SN", "0")
        fForm.lZ3SN.Text = ini.ReadString("Values", "lZ3SN", "0")
        fForm.lZN.Text = ini.ReadString("Values", "lZN", "0")
        fForm.lZ2N.Text = ini.ReadString("Values", "lZ2N", "0")
        fForm.lZ3N.Text = ini.ReadString("Values", "lZ3N", "0")
        ' The first sheet's three sub-totals and grand total, also defaulting to "0".
        fForm.lZbir1.Text = ini.ReadString("Values", "lZbir1", "0")
        fForm.lZbir2.Text = ini.ReadString("Values", "lZbir2", "0")
        fForm.lZbir3.Text = ini.ReadString("Values", "lZbir3", "0")
        fForm.lZBIR.Text = ini.ReadString("Values", "lZBIR", "0")


        ' The second sheet follows the same pattern, with l1-prefixed keys and the same row tags.
        ' l1D1 gets "1", and so on.
        fForm.l1D1.Text = ini.ReadString("Values", "l1D1", "")
        mMain.SetColor(fForm.l1D1, "1")

        fForm.l1D2.Text = ini.ReadString("Values", "l1D2", "")
        mMain.SetColor(fForm.l1D2, "2")

        fForm.l1D3.Text = ini.ReadString("Values", "l1D3", "")
        mMain.SetColor(fForm.l1D3, "3")

        fForm.l1D4.Text = ini.ReadString("Values", "l1D4", "")
        mMain.SetColor(fForm.l1D4, "4")

        fForm.l1D5.Text = ini.ReadString("Values", "l1D5", "")
        mMain.SetColor(fForm.l1D5, "5")

        fForm.l1D6.Text = ini.ReadString("Values", "l1D6", "")
        mMain.SetColor(fForm.l1D6, "6")

        fForm.l1S1.Text = ini.ReadString("Values", "l1S1", "")
        mMain.SetColor(fForm.l1S1, "1")

        fForm.l1S2.Text = ini.ReadString("Values", "l1S2", "")
        mMain.SetColor(fForm.l1S2, "2")

        fForm.l1S3.Text = ini.ReadString("Values", "l1S3", "")
        mMain.SetColor(fForm.l1S3, "3")

        fForm.l1S4.Text = ini.ReadString("Values", "l1S4", "")
        mMain.SetColor(fForm.l1S4, "4")

        fForm.l1S5.Text = ini.ReadString("Values", "l1S5", "")
        mMain.SetColor(fForm.l1S5, "5")

        fForm.l1S6.Text = ini.ReadString("Values", "l1S6", "")
        mMain.SetColor(fForm.l1S6, "6")

        fForm.l1DG1.Text = ini.ReadString("Values", "l1DG1", "")
        mMain.SetColor(fForm.l1DG1, "1")

        fForm.l1DG2.Text = ini.ReadString("Values", "l1DG2", "")
        mMain.SetColor(fForm.l1DG2, "2")

        fForm.l1DG3.Text = ini.ReadString("Values", "l1DG3", "")
        mMain.SetColor(fForm.l1DG3, "3")

        fForm.l1DG4.Text = ini.ReadString("Values", "l1DG4", "")
        mMain.SetColor(fForm.l1DG4, "4")

        fForm.l1DG5.Text = ini.ReadString("Values", "l1DG5", "")
        mMain.SetColor(fForm.l1DG5, "5")

        fForm.l1DG6.Text = ini.ReadString("Values", "l1DG6", "")
        mMain.SetColor(fForm.l1DG6, "6")

        fForm.l1GD1.Text = ini.ReadString("Values", "l1GD1", "")
        mMain.SetColor(fForm.l1GD1, "1")

        fForm.l1GD2.Text = ini.ReadString("Values", "l1GD2", "")
        mMain.SetColor(fForm.l1GD2, "2")

        fForm.l1GD3.Text = ini.ReadString("Values", "l1GD3", "")
        mMain.SetColor(fForm.l1GD3, "3")

        fForm.l1GD4.Text = ini.ReadString("Values", "l1GD4", "")
        mMain.SetColor(fForm.l1GD4, "4")

        fForm.l1GD5.Text = ini.ReadString("Values", "l1GD5", "")
        mMain.SetColor(fForm.l1GD5, "5")

        fForm.l1GD6.Text = ini.ReadString("Values", "l1GD6", "")
        mMain.SetColor(fForm.l1GD6, "6")

        ' The l1R group is read before l1DR, l1G and l1N, mirroring the first sheet's order.
        fForm.l1R1.Text = ini.ReadString("Values", "l1R1", "")
        mMain.SetColor(fForm.l1R1, "1")

        fForm.l1R2.Text = ini.ReadString("Values", "l1R2", "")
        mMain.SetColor(fForm.l1R2, "2")

        fForm.l1R3.Text = ini.ReadString("Values", "l1R3", "")
        mMain.SetColor(fForm.l1R3, "3")

        fForm.l1R4.Text = ini.ReadString("Values", "l1R4", "")
        mMain.SetColor(fForm.l1R4, "4")

        fForm.l1R5.Text = ini.ReadString("Values", "l1R5", "")
        mMain.SetColor(fForm.l1R5, "5")

        fForm.l1R6.Text = ini.ReadString("Values", "l1R6", "")
        mMain.SetColor(fForm.l1R6, "6")

        fForm.l1DR1.Text = ini.ReadString("Values", "l1DR1", "")
        mMain.SetColor(fForm.l1DR1, "1")

        fForm.l1DR2.Text = ini.ReadString("Values", "l1DR2", "")
        mMain.SetColor(fForm.l1DR2, "2")

        fForm.l1DR3.Text = ini.ReadString("Values", "l1DR3", "")
        mMain.SetColor(fForm.l1DR3, "3")

        fForm.l1DR4.Text = ini.ReadString("Values", "l1DR4", "")
        mMain.SetColor(fForm.l1DR4, "4")

        fForm.l1DR5.Text = ini.ReadString("Values", "l1DR5", "")
        mMain.SetColor(fForm.l1DR5, "5")

        fForm.l1DR6.Text = ini.ReadString("Values", "l1DR6", "")
        mMain.SetColor(fForm.l1DR6, "6")

        fForm.l1G1.Text = ini.ReadString("Values", "l1G1", "")
        mMain.SetColor(fForm.l1G1, "1")

        fForm.l1G2.Text = ini.ReadString("Values", "l1G2", "")
        mMain.SetColor(fForm.l1G2, "2")

        fForm.l1G3.Text = ini.ReadString("Values", "l1G3", "")
        mMain.SetColor(fForm.l1G3, "3")

        fForm.l1G4.Text = ini.ReadString("Values", "l1G4", "")
        mMain.SetColor(fForm.l1G4, "4")

        fForm.l1G5.Text = ini.ReadString("Values", "l1G5", "")
        mMain.SetColor(fForm.l1G5, "5")

        fForm.l1G6.Text = ini.ReadString("Values", "l1G6", "")
        mMain.SetColor(fForm.l1G6, "6")

        fForm.l1N1.Text = ini.ReadString("Values", "l1N1", "")
        mMain.SetColor(fForm.l1N1, "1")

        fForm.l1N2.Text = ini.ReadString("Values", "l1N2", "")
        mMain.SetColor(fForm.l1N2, "2")

        fForm.l1N3.Text = ini.ReadString("Values", "l1N3", "")
        mMain.SetColor(fForm.l1N3, "3")

        fForm.l1N4.Text = ini.ReadString("Values", "l1N4", "")
        mMain.SetColor(fForm.l1N4, "4")

        fForm.l1N5.Text = ini.ReadString("Values", "l1N5", "")
        mMain.SetColor(fForm.l1N5, "5")

        fForm.l1N6.Text = ini.ReadString("Values", "l1N6", "")
        mMain.SetColor(fForm.l1N6, "6")

        ' The second sheet's Max and Min cells. As on the first sheet, G's pair is read ahead of
        ' DG's.
        fForm.l1DMax.Text = ini.ReadString("Values", "l1DMax", "")
        mMain.SetColor(fForm.l1DMax, "Max")

        fForm.l1DMin.Text = ini.ReadString("Values", "l1DMin", "")
        mMain.SetColor(fForm.l1DMin, "Min")

        fForm.l1SMax.Text = ini.ReadString("Values", "l1SMax", "")
        mMain.SetColor(fForm.l1SMax, "Max")

        fForm.l1SMin.Text = ini.ReadString("Values", "l1SMin", "")
        mMain.SetColor(fForm.l1SMin, "Min")


        fForm.l1GMax.Text = ini.ReadString("Values", "l1GMax", "")
        mMain.SetColor(fForm.l1GMax, "Max")

        fForm.l1GMin.Text = ini.ReadString("Values", "l1GMin", "")
        mMain.SetColor(fForm.l1GMin, "Min")

        fForm.l1DGMax.Text = ini.ReadString("Values", "l1DGMax", "")
        mMain.SetColor(fForm.l1DGMax, "Max")

        fForm.l1DGMin.Text = ini.ReadString("Values", "l1DGMin", "")
        mMain.SetColor(fForm.l1DGMin, "Min")

        fForm.l1GDMax.Text = ini.ReadString("Values", "l1GDMax", "")
        mMain.SetColor(fForm.l1GDMax, "Max")

        fForm.l1GDMin.Text = ini.ReadString("Values", "l1GDMin", "")
        mMain.SetColor(fForm.l1GDMin, "Min")

        fForm.l1RMax.Text = ini.ReadString("Values", "l1RMax", "")
        mMain.SetColor(fForm.l1RMax, "Max")

        fForm.l1RMin.Text = ini.ReadString("Values", "l1RMin", "")
        mMain.SetColor(fForm.l1RMin, "Min")

        fForm.l1DRMax.Text = ini.ReadString("Values", "l1DRMax", "")
        mMain.SetColor(fForm.l1DRMax, "Max")

        fForm.l1DRMin.Text = ini.ReadString("Values", "l1DRMin", "")
        mMain.SetColor(fForm.l1DRMin, "Min")

        fForm.l1NMax.Text = ini.ReadString("Values", "l1NMax", "")
        mMain.SetColor(fForm.l1NMax, "Max")

        fForm.l1NMin.Text = ini.ReadString("Values", "l1NMin", "")
        mMain.SetColor(fForm.l1NMin, "Min")


        ' The second sheet's 2para, Triling and Kenta cells, three per group.
        fForm.l1D2para.Text = ini.ReadString("Values", "l1D2para", "")
        mMain.SetColor(fForm.l1D2para, "2para")

        fForm.l1DTriling.Text = ini.ReadString("Values", "l1DTriling", "")
        mMain.SetColor(fForm.l1DTriling, "Triling")

        fForm.l1DKenta.Text = ini.ReadString("Values", "l1DKenta", "")
        mMain.SetColor(fForm.l1DKenta, "Kenta")

        fForm.l1S2para.Text = ini.ReadString("Values", "l1S2para", "")
        mMain.SetColor(fForm.l1S2para, "2para")

        fForm.l1STriling.Text = ini.ReadString("Values", "l1STriling", "")
        mMain.SetColor(fForm.l1STriling, "Triling")

        fForm.l1SKenta.Text = ini.ReadString("Values", "l1SKenta", "")
        mMain.SetColor(fForm.l1SKenta, "Kenta")

        fForm.l1DG2para.Text = ini.ReadString("Values", "l1DG2para", "")
        mMain.SetColor(fForm.l1DG2para, "2para")

        fForm.l1DGTriling.Text = ini.ReadString("Values", "l1DGTriling", "")
        mMain.SetColor(fForm.l1DGTriling, "Triling")

        fForm.l1DGKenta.Text = ini.ReadString("Values", "l1DGKenta", "")
        mMain.SetColor(fForm.l1DGKenta, "Kenta")

        fForm.l1GD2para.Text = ini.ReadString("Values", "l1GD2para", "")
        mMain.SetColor(fForm.l1GD2para, "2para")

        fForm.l1GDTriling.Text = ini.ReadString("Values", "l1GDTriling", "")
        mMain.SetColor(fForm.l1GDTriling, "Triling")

        fForm.l1GDKenta.Text = ini.ReadString("Values", "l1GDKenta", "")
        mMain.SetColor(fForm.l1GDKenta, "Kenta")

        fForm.l1G2para.Text = ini.ReadString("Values", "l1G2para", "")
        mMain.SetColor(fForm.l1G2para, "2para")

        fForm.l1GTriling.Text = ini.ReadString("Values", "l1GTriling", "")
        mMain.SetColor(fForm.l1GTriling, "Triling")

        fForm.l1GKenta.Text = ini.ReadString("Values", "l1GKenta", "")
        mMain.SetColor(fForm.l1GKenta, "Kenta")

        fForm.l1R2para.Text = ini.ReadString("Values", "l1R2para", "")
        mMain.SetColor(fForm.l1R2para, "2para")

        fForm.l1RTriling.Text = ini.ReadString("Values", "l1RTriling", "")
        mMain.SetColor(fForm.l1RTriling, "Triling")

        fForm.l1RKenta.Text = ini.ReadString("Values", "l1RKenta", "")
        mMain.SetColor(fForm.l1RKenta, "Kenta")

        fForm.l1DR2para.Text = ini.ReadString("Values", "l1DR2para", "")
        mMain.SetColor(fForm.l1DR2para, "2para")

        fForm.l1DRTriling.Text = ini.ReadString("Values", "l1DRTriling", "")
        mMain.SetColor(fForm.l1DRTriling, "Triling")

        fForm.l1DRKenta.Text = ini.ReadString("Values", "l1DRKenta", "")
        mMain.SetColor(fForm.l1DRKenta, "Kenta")

        fForm.l1N2para.Text = ini.ReadString("Values", "l1N2para", "")
        mMain.SetColor(fForm.l1N2para, "2para")

        fForm.l1NTriling.Text = ini.ReadString("Values", "l1NTriling", "")
        mMain.SetColor(fForm.l1NTriling, "Triling")

        fForm.l1NKenta.Text = ini.ReadString("Values", "l1NKenta", "")
        mMain.SetColor(fForm.l1NKenta, "Kenta")


        ' The second sheet's Ful, Kare and Yamb cells, three per group, in the same group order as
        ' the first sheet.
        fForm.l1DFul.Text = ini.ReadString("Values", "l1DFul", "")
        mMain.SetColor(fForm.l1DFul, "Ful")

        fForm.l1DKare.Text = ini.ReadString("Values", "l1DKare", "")
        mMain.SetColor(fForm.l1DKare, "Kare")

        fForm.l1DYamb.Text = ini.ReadString("Values", "l1DYamb", "")
        mMain.SetColor(fForm.l1DYamb, "Yamb")


        fForm.l1SFul.Text = ini.ReadString("Values", "l1SFul", "")
        mMain.SetColor(fForm.l1SFul, "Ful")

        fForm.l1SKare.Text = ini.ReadString("Values", "l1SKare", "")
        mMain.SetColor(fForm.l1SKare, "Kare")

        fForm.l1SYamb.Text = ini.ReadString("Values", "l1SYamb", "")
        mMain.SetColor(fForm.l1SYamb, "Yamb")


        fForm.l1DGFul.Text = ini.ReadString("Values", "l1DGFul", "")
        mMain.SetColor(fForm.l1DGFul, "Ful")

        fForm.l1DGKare.Text = ini.ReadString("Values", "l1DGKare", "")
        mMain.SetColor(fForm.l1DGKare, "Kare")

        fForm.l1DGYamb.Text = ini.ReadString("Values", "l1DGYamb", "")
        mMain.SetColor(fForm.l1DGYamb, "Yamb")


        fForm.l1GDFul.Text = ini.ReadString("Values", "l1GDFul", "")
        mMain.SetColor(fForm.l1GDFul, "Ful")

        fForm.l1GDKare.Text = ini.ReadString("Values", "l1GDKare", "")
        mMain.SetColor(fForm.l1GDKare, "Kare")

        fForm.l1GDYamb.Text = ini.ReadString("Values", "l1GDYamb", "")
        mMain.SetColor(fForm.l1GDYamb, "Yamb")

        fForm.l1GFul.Text = ini.ReadString("Values", "l1GFul", "")
        mMain.SetColor(fForm.l1GFul, "Ful")

        ' The control l1Gkare is filled from key "l1GKare", the spelling Save4Game wrote. Changing
        ' either string alone would leave this cell blank on load.
        fForm.l1Gkare.Text = ini.ReadString("Values", "l1GKare", "")
        mMain.SetColor(fForm.l1Gkare, "Kare")

        fForm.l1GYamb.Text = ini.ReadString("Values", "l1GYamb", "")
        mMain.SetColor(fForm.l1GYamb, "Yamb")

        fForm.l1RFul.Text = ini.ReadString("Values", "l1RFul", "")
        mMain.SetColor(fForm.l1RFul, "Ful")

        fForm.l1RKare.Text = ini.ReadString("Values", "l1RKare", "")
        mMain.SetColor(fForm.l1RKare, "Kare")

        fForm.l1RYamb.Text = ini.ReadString("Values", "l1RYamb", "")
        mMain.SetColor(fForm.l1RYamb, "Yamb")

        fForm.l1DRFul.Text = ini.ReadString("Values", "l1DRFul", "")
        mMain.SetColor(fForm.l1DRFul, "Ful")

        fForm.l1DRKare.Text = ini.ReadString("Values", "l1DRKare", "")
        mMain.SetColor(fForm.l1DRKare, "Kare")

        fForm.l1DRYamb.Text = ini.ReadString("Values", "l1DRYamb", "")
        mMain.SetColor(fForm.l1DRYamb, "Yamb")

        fForm.l1NFul.Text = ini.ReadString("Values", "l1NFul", "")
        mMain.SetColor(fForm.l1NFul, "Ful")

        fForm.l1NKare.Text = ini.ReadString("Values", "l1NKare", "")
        mMain.SetColor(fForm.l1NKare, "Kare")

        fForm.l1NYamb.Text = ini.ReadString("Values", "l1NYamb", "")
        mMain.SetColor(fForm.l1NYamb, "Yamb")

        ' The second sheet's sums, each defaulting to "0" and not passed to SetColor.
        fForm.l1ZD.Text = ini.ReadString("Values", "l1ZD", "0")
        fForm.l1Z2D.Text = ini.ReadString("Values", "l1Z2D", "0")
        fForm.l1Z3D.Text = ini.ReadString("Values", "l1Z3D", "0")
        fForm.l1ZS.Text = ini.ReadString("Values", "l1ZS", "0")
        fForm.l1Z2S.Text = ini.ReadString("Values", "l1Z2S", "0")
        fForm.l1Z3S.Text = ini.ReadString("Values", "l1Z3S", "0")
        fForm.l1ZDG.Text = ini.ReadString("Values", "l1ZDG", "0")
        fForm.l1Z2DG.Text = ini.ReadString("Values", "l1Z2DG", "0")
        fForm.l1Z3DG.Text = ini.ReadString("Values", "l1Z3DG", "0")
        fForm.l1ZGD.Text = ini.ReadString("Values", "l1ZGD", "0")
        fForm.l1Z2GD.Text = ini.ReadString("Values", "l1Z2GD", "0")
        fForm.l1Z3GD.Text = ini.ReadString("Values", "l1Z3GD", "0")
        fForm.l1ZG.Text = ini.ReadString("Values", "l1ZG", "0")
        ' The control l1Z2g is read from key "l1Z2G", matching the save's spelling.
        fForm.l1Z2g.Text = ini.ReadString("Values", "l1Z2G", "0")
        fForm.l1Z3G.Text = ini.ReadString("Values", "l1Z3G", "0")
        fForm.l1ZR.Text = ini.ReadString("Values", "l1ZR", "0")
        fForm.l1Z2R.Text = ini.ReadString("Values", "l1Z2R", "0")
        fForm.l1Z3R.Text = ini.ReadString("Values", "l1Z3R", "0")
        fForm.l1ZSN.Text = ini.ReadString("Values", "l1ZSN", "0")
        fForm.l1Z2SN.Text = ini.ReadString("Values", "l1Z2SN", "0")
        fForm.l1Z3SN.Text = ini.ReadString("Values", "l1Z3SN", "0")
        fForm.l1ZN.Text = ini.ReadString("Values", "l1ZN", "0")
        fForm.l1Z2N.Text = ini.ReadString("Values", "l1Z2N", "0")
        fForm.l1Z3N.Text = ini.ReadString("Values", "l1Z3N", "0")
        ' The second sheet's sub-totals and grand total end the "Values" reads.
        fForm.l1Zbir1.Text = ini.ReadString("Values", "l1Zbir1", "0")
        fForm.l1Zbir2.Text = ini.ReadString("Values", "l1Zbir2", "0")
        fForm.l1Zbir3.Text = ini.ReadString("Values", "l1Zbir3", "0")
        fForm.l1ZBIR.Text = ini.ReadString("Values", "l1ZBIR", "0")


        ' CBool turns "True"/"False" back into a Boolean. When the key is absent, CStr(False)
        ' makes the fallback False.
        mMain.Upisano = CBool(ini.ReadString("Other", "Upisano", CStr(False)))

        ' CInt converts the stored text, for example "57" to 57. If the key is absent, "224" gives
        ' 224, which is twice the 112 that LoadGame uses for the single form. Text that is not
        ' numeric raises an error and skips the rest of the load.
        mMain.BrPoteza = CInt(ini.ReadString("Other", "BrPoteza", "224"))
        ' The same key is read a second time as raw text for the display label, so lPotezi and
        ' mMain.BrPoteza show the same number whenever the text is numeric.
        fForm.lPotezi.Text = ini.ReadString("Other", "BrPoteza", "224")


        ' The clock labels are restored as text, with "00" where a key is absent. No number is
        ' parsed here, so a stored value cannot make the load fail.
        fForm.lHour.Text = ini.ReadString("Other", "Hour", "00")
        fForm.lMinute.Text = ini.ReadString("Other", "Minute", "00")
        fForm.lSecond.Text = ini.ReadString("Other", "Second", "00")

        ' The three lBacanje labels fall back to "0".
        fForm.lBacanje.Text = ini.ReadString("Other", "lBacanje", "0")
        fForm.lBacanje1.Text = ini.ReadString("Other", "lBacanje1", "0")
        fForm.lBacanje2.Text = ini.ReadString("Other", "lBacanje2", "0")

        ' The Tag receives a String, even if before the save it held another type that CStr had
        ' flattened.
        fForm.lBacanje.Tag = ini.ReadString("Other", "lBacanje.Tag", "")

        ' The images on the dice-area controls are cleared before their Tag and Text are restored,
        ' so no picture from the game on screen before the load stays behind.
        fForm.l1.Image = Nothing
        fForm.l2.Image = Nothing
        fForm.l3.Image = Nothing
        fForm.l4.Image = Nothing
        fForm.l5.Image = Nothing

        fForm.l11.Image = Nothing
        fForm.l12.Image = Nothing
        fForm.l13.Image = Nothing
        fForm.l14.Image = Nothing
        fForm.l15.Image = Nothing

        fForm.l21.Image = Nothing
        fForm.l22.Image = Nothing
        fForm.l23.Image = Nothing
        fForm.l24.Image = Nothing
        fForm.l25.Image = Nothing

        fForm.lB11.Image = Nothing
        fForm.lB12.Image = Nothing
        fForm.lB13.Image = Nothing
        fForm.lB14.Image = Nothing
        fForm.lB15.Image = Nothing
        fForm.lB16.Image = Nothing

        fForm.lB21.Image = Nothing
        fForm.lB22.Image = Nothing
        fForm.lB23.Image = Nothing
        fForm.lB24.Image = Nothing
        fForm.lB25.Image = Nothing
        fForm.lB26.Image = Nothing

        ' The Tag and then the Text of l1 to l5 are filled from the same "Other" key. Once loaded,
        ' each control's Text shows the same string as its Tag.
        fForm.l1.Tag = ini.ReadString("Other", "l1", "")
        fForm.l2.Tag = ini.ReadString("Other", "l2", "")
        fForm.l3.Tag = ini.ReadString("Other", "l3", "")
        fForm.l4.Tag = ini.ReadString("Other", "l4", "")
        fForm.l5.Tag = ini.ReadString("Other", "l5", "")

        fForm.l1.Text = ini.ReadString("Other", "l1", "")
        fForm.l2.Text = ini.ReadString("Other", "l2", "")
        fForm.l3.Text = ini.ReadString("Other", "l3", "")
        fForm.l4.Text = ini.ReadString("Other", "l4", "")
        fForm.l5.Text = ini.ReadString("Other", "l5", "")

        ' l11 to l15 are handled the same way: Tag first, then Text from the same key.
        fForm.l11.Tag = ini.ReadString("Other", "l11", "")
        fForm.l12.Tag = ini.ReadString("Other", "l12", "")
        fForm.l13.Tag = ini.ReadString("Other", "l13", "")
        fForm.l14.Tag = ini.ReadString("Other", "l14", "")
        fForm.l15.Tag = ini.ReadString("Other", "l15", "")

        fForm.l11.Text = ini.ReadString("Other", "l11", "")
        fForm.l12.Text = ini.ReadString("Other", "l12", "")
        fForm.l13.Text = ini.ReadString("Other", "l13", "")
        fForm.l14.Text = ini.ReadString("Other", "l14", "")
        fForm.l15.Text = ini.ReadString("Other", "l15", "")

        ' l21 to l25, the third group of five, restored in the same two passes.
        fForm.l21.Tag = ini.ReadString("Other", "l21", "")
        fForm.l22.Tag = ini.ReadString("Other", "l22", "")
        fForm.l23.Tag = ini.ReadString("Other", "l23", "")
        fForm.l24.Tag = ini.ReadString("Other", "l24", "")
        fForm.l25.Tag = ini.ReadString("Other", "l25", "")

        fForm.l21.Text = ini.ReadString("Other", "l21", "")
        fForm.l22.Text = ini.ReadString("Other", "l22", "")
        fForm.l23.Text = ini.ReadString("Other", "l23", "")
        fForm.l24.Text = ini.ReadString("Other", "l24", "")
        fForm.l25.Text = ini.ReadString("Other", "l25", "")

        ' lB11 to lB16 are restored as Tag and then Text, like the groups of five above.
        fForm.lB11.Tag = ini.ReadString("Other", "lB11", "")
        fForm.lB12.Tag = ini.ReadString("Other", "lB12", "")
        fForm.lB13.Tag = ini.ReadString("Other", "lB13", "")
        fForm.lB14.Tag = ini.ReadString("Other", "lB14", "")
        fForm.lB15.Tag = ini.ReadString("Other", "lB15", "")
        fForm.lB16.Tag = ini.ReadString("Other", "lB16", "")

        fForm.lB11.Text = ini.ReadString("Other", "lB11", "")
        fForm.lB12.Text = ini.ReadString("Other", "lB12", "")
        fForm.lB13.Text = ini.ReadString("Other", "lB13", "")
        fForm.lB14.Text = ini.ReadString("Other", "lB14", "")
        fForm.lB15.Text = ini.ReadString("Other", "lB15", "")
        fForm.lB16.Text = ini.ReadString("Other", "lB16", "")

        ' lB21 to lB26, the last group of control Tags saved by Save4Game.
        fForm.lB21.Tag = ini.ReadString("Other", "lB21", "")
        fForm.lB22.Tag = ini.ReadString("Other", "lB22", "")
        fForm.lB23.Tag = ini.ReadString("Other", "lB23", "")
        fForm.lB24.Tag = ini.ReadString("Other", "lB24", "")
        fForm.lB25.Tag = ini.ReadString("Other", "lB25", "")
        fForm.lB26.Tag = ini.ReadString("Other", "lB26", "")

        fForm.lB21.Text = ini.ReadString("Other", "lB21", "")
        fForm.lB22.Text = ini.ReadString("Other", "lB22", "")
        fForm.lB23.Text = ini.ReadString("Other", "lB23", "")
        fForm.lB24.Text = ini.ReadString("Other", "lB24", "")
        fForm.lB25.Text = ini.ReadString("Other", "lB25", "")
        fForm.lB26.Text = ini.ReadString("Other", "lB26", "")

        ' Enabled states are parsed with CBool. If a key is absent, the two cBacaj buttons come
        ' back enabled and the two cIzaberi buttons disabled.
        fForm.cBacaj.Enabled = CBool(ini.ReadString("Other", "cBacaj.Enabled", CStr(True)))
        fForm.cBacaj1.Enabled = CBool(ini.ReadString("Other", "cBacaj1.Enabled", CStr(True)))
        fForm.cIzaberi.Enabled = CBool(ini.ReadString("Other", "cIzaberi.Enabled", CStr(False)))
        fForm.cIzaberi2.Enabled = CBool(ini.ReadString("Other", "cIzaberi2.Enabled", CStr(False)))

        ' Player names fall back to "Player" when no value is stored.
        fForm.lPlayer.Text = ini.ReadString("Other", "lPlayer", "Player")
        fForm.lPlayer2.Text = ini.ReadString("Other", "lPlayer2", "Player")

        ' The two mMain flags are parsed back from "True"/"False", with False when a key is
        ' absent.
        mMain.Najava = CBool(ini.ReadString("Other", "Najava", CStr(False)))
        mMain.Dirigovano = CBool(ini.ReadString("Other", "Dirigovano", CStr(False)))
        ' lNajava's text falls back to "Nema".
        fForm.lNajava.Text = ini.ReadString("Other", "lNajava", "Nema")

        ' The panel's colour is derived from the restored text rather than saved. If the text is
        ' "Nema", or the key is absent so "Nema" is the fallback, the panel is Transparent; any
        ' other stored text makes it Yellow.
        fForm.lDirigovana.Text = ini.ReadString("Other", "lDirigovana", "Nema")
        If fForm.lDirigovana.Text <> "Nema" Then
            fForm.panDirigovano.BackColor = System.Drawing.Color.Yellow
        Else
            fForm.panDirigovano.BackColor = System.Drawing.Color.Transparent
        End If

        ' Both combo texts are restored as plain text, with "Nema" as the fallback.
        fForm.cboNajava.Text = ini.ReadString("Other", "cboNajava", "Nema")
        fForm.cboNajava1.Text = ini.ReadString("Other", "cboNajava1", "Nema")

        ' The two picture boxes' visibility, with pct1 shown and pct2 hidden when the keys are
        ' absent.
        fForm.pct1.Visible = CBool(ini.ReadString("Other", "pct1.Visible", CStr(True)))
        fForm.pct2.Visible = CBool(ini.ReadString("Other", "pct2.Visible", CStr(False)))

        ' After a full load the cursor goes back to Default and Exit Sub keeps control out of the
        ' handler below.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
ErrorHandler:
        ' The error text is shown and the load ends quietly. The form may then be partly loaded,
        ' with controls after the failing line left as they were.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes an fYamb2 game. Its cell layout uses an SN group where the four-player form has DR,
    ''' again in an unprefixed and an l1-prefixed sheet. Its "Other" section holds the Tags of l1 to
    ''' l5 and lB1 to lB6, one button state, the SN and SN1 visibility, mMain.Najava and
    ''' mMain.SlNajava, the picture boxes and two player names. Load2Game reads these keys back.
    ''' </summary>
    Public Sub Save2Game(ByVal fForm As fYamb2)
        ' Errors from any write below go to ErrorHandler, and the keys written before the error
        ' are not undone.
        On Error GoTo ErrorHandler

        ' The wait cursor for the duration of the save, reset on both exits.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' A new IniFile for this call, replacing the one held in the shared field.
        ini = Nothing
        ini = New IniFile

        ' The target path must be in place before the first write.
        ini.FileName = sIniPath


        ' 48 number-row keys in eight groups of six. Apart from the group order, these key names
        ' match those Save4Game and SaveGame use for the same cells.
        ini.WriteString("Values", "lD1", fForm.lD1.Text)
        ini.WriteString("Values", "lD2", fForm.lD2.Text)
        ini.WriteString("Values", "lD3", fForm.lD3.Text)
        ini.WriteString("Values", "lD4", fForm.lD4.Text)
        ini.WriteString("Values", "lD5", fForm.lD5.Text)
        ini.WriteString("Values", "lD6", fForm.lD6.Text)
        ini.WriteString("Values", "lS1", fForm.lS1.Text)
        ini.WriteString("Values", "lS2", fForm.lS2.Text)
        ini.WriteString("Values", "lS3", fForm.lS3.Text)
        ini.WriteString("Values", "lS4", fForm.lS4.Text)
        ini.WriteString("Values", "lS5", fForm.lS5.Text)
        ini.WriteString("Values", "lS6", fForm.lS6.Text)
        ini.WriteString("Values", "lDG1", fForm.lDG1.Text)
        ini.WriteString("Values", "lDG2", fForm.lDG2.Text)
        ini.WriteString("Values", "lDG3", fForm.lDG3.Text)
        ini.WriteString("Values", "lDG4", fForm.lDG4.Text)
        ini.WriteString("Values", "lDG5", fForm.lDG5.Text)
        ini.WriteString("Values", "lDG6", fForm.lDG6.Text)
        ini.WriteString("Values", "lGD1", fForm.lGD1.Text)
        ini.WriteString("Values", "lGD2", fForm.lGD2.Text)
        ini.WriteString("Values", "lGD3", fForm.lGD3.Text)
        ini.WriteString("Values", "lGD4", fForm.lGD4.Text)
        ini.WriteString("Values", "lGD5", fForm.lGD5.Text)
        ini.WriteString("Values", "lGD6", fForm.lGD6.Text)
        ini.WriteString("Values", "lG1", fForm.lG1.Text)
        ini.WriteString("Values", "lG2", fForm.lG2.Text)
        ini.WriteString("Values", "lG3", fForm.lG3.Text)
        ini.WriteString("Values", "lG4", fForm.lG4.Text)
        ini.WriteString("Values", "lG5", fForm.lG5.Text)
        ini.WriteString("Values", "lG6", fForm.lG6.Text)
        ini.WriteString("Values", "lR1", fForm.lR1.Text)
        ini.WriteString("Values", "lR2", fForm.lR2.Text)
        ini.WriteString("Values", "lR3", fForm.lR3.Text)
        ini.WriteString("Values", "lR4", fForm.lR4.Text)
        ini.WriteString("Values", "lR5", fForm.lR5.Text)
        ini.WriteString("Values", "lR6", fForm.lR6.Text)
        ini.WriteString("Values", "lN1", fForm.lN1.Text)
        ini.WriteString("Values", "lN2", fForm.lN2.Text)
        ini.WriteString("Values", "lN3", fForm.lN3.Text)
        ini.WriteString("Values", "lN4", fForm.lN4.Text)
        ini.WriteString("Values", "lN5", fForm.lN5.Text)
        ini.WriteString("Values", "lN6", fForm.lN6.Text)
        ' The SN group's six cells take the place the DR group has in Save4Game's layout.
        ini.WriteString("Values", "lSN1", fForm.lSN1.Text)
        ini.WriteString("Values", "lSN2", fForm.lSN2.Text)
        ini.WriteString("Values", "lSN3", fForm.lSN3.Text)
        ini.WriteString("Values", "lSN4", fForm.lSN4.Text)
        ini.WriteString("Values", "lSN5", fForm.lSN5.Text)
        ini.WriteString("Values", "lSN6", fForm.lSN6.Text)
        ' Max and Min per group, 16 keys, ending with SN's pair.
        ini.WriteString("Values", "lDMax", fForm.lDMax.Text)
        ini.WriteString("Values", "lDMin", fForm.lDMin.Text)
        ini.WriteString("Values", "lSMax", fForm.lSMax.Text)
        ini.WriteString("Values", "lSMin", fForm.lSMin.Text)
        ini.WriteString("Values", "lDGMax", fForm.lDGMax.Text)
        ini.WriteString("Values", "lDGMin", fForm.lDGMin.Text)
        ini.WriteString("Values", "lGDMax", fForm.lGDMax.Text)
        ini.WriteString("Values", "lGDMin", fForm.lGDMin.Text)
        ini.WriteString("Values", "lGMax", fForm.lGMax.Text)
        ini.WriteString("Values", "lGMin", fForm.lGMin.Text)
        ini.WriteString("Values", "lRMax", fForm.lRMax.Text)
        ini.WriteString("Values", "lRMin", fForm.lRMin.Text)
        ini.WriteString("Values", "lNMax", fForm.lNMax.Text)
        ini.WriteString("Values", "lNMin", fForm.lNMin.Text)
        ini.WriteString("Values", "lSNMax", fForm.lSNMax.Text)
        ini.WriteString("Values", "lSNMin", fForm.lSNMin.Text)
        ' 2para and Triling per group, 16 keys.
        ini.WriteString("Values", "lD2para", fForm.lD2para.Text)
        ini.WriteString("Values", "lDTriling", fForm.lDTriling.Text)
        ini.WriteString("Values", "lS2para", fForm.lS2para.Text)
        ini.WriteString("Values", "lSTriling", fForm.lSTriling.Text)
        ini.WriteString("Values", "lDG2para", fForm.lDG2para.Text)
        ini.WriteString("Values", "lDGTriling", fForm.lDGTriling.Text)
        ini.WriteString("Values", "lGD2para", fForm.lGD2para.Text)
        ini.WriteString("Values", "lGDTriling", fForm.lGDTriling.Text)
        ini.WriteString("Values", "lG2para", fForm.lG2para.Text)
        ini.WriteString("Values", "lGTriling", fForm.lGTriling.Text)
        ini.WriteString("Values", "lR2para", fForm.lR2para.Text)
        ini.WriteString("Values", "lRTriling", fForm.lRTriling.Text)
        ini.WriteString("Values", "lN2para", fForm.lN2para.Text)
        ini.WriteString("Values", "lNTriling", fForm.lNTriling.Text)
        ini.WriteString("Values", "lSN2para", fForm.lSN2para.Text)
        ini.WriteString("Values", "lSNTriling", fForm.lSNTriling.Text)
        ' Kenta and Ful per group, 16 keys.
        ini.WriteString("Values", "lDKenta", fForm.lDKenta.Text)
        ini.WriteString("Values", "lDFul", fForm.lDFul.Text)
        ini.WriteString("Values", "lSKenta", fForm.lSKenta.Text)
        ini.WriteString("Values", "lSFul", fForm.lSFul.Text)
        ini.WriteString("Values", "lDGKenta", fForm.lDGKenta.Text)
        ini.WriteString("Values", "lDGFul", fForm.lDGFul.Text)
        ini.WriteString("Values", "lGDKenta", fForm.lGDKenta.Text)
        ini.WriteString("Values", "lGDFul", fForm.lGDFul.Text)
        ini.WriteString("Values", "lGKenta", fForm.lGKenta.Text)
        ini.WriteString("Values", "lGFul", fForm.lGFul.Text)
        ini.WriteString("Values", "lRKenta", fForm.lRKenta.Text)
        ini.WriteString("Values", "lRFul", fForm.lRFul.Text)
        ini.WriteString("Values", "lNKenta", fForm.lNKenta.Text)
        ini.WriteString("Values", "lNFul", fForm.lNFul.Text)
        ini.WriteString("Values", "lSNKenta", fForm.lSNKenta.Text)
        ini.WriteString("Values", "lSNFul", fForm.lSNFul.Text)
        ' Kare and Yamb per group, 16 keys, the last of the first sheet's cells.
        ini.WriteString("Values", "lDKare", fForm.lDKare.Text)
        ini.WriteString("Values", "lDYamb", fForm.lDYamb.Text)
        ini.WriteString("Values", "lSKare", fForm.lSKare.Text)
        ini.WriteString("Values", "lSYamb", fForm.lSYamb.Text)
        ini.WriteString("Values", "lDGKare", fForm.lDGKare.Text)
        ini.WriteString("Values", "lDGYamb", fForm.lDGYamb.Text)
        ini.WriteString("Values", "lGDKare", fForm.lGDKare.Text)
        ini.WriteString("Values", "lGDYamb", fForm.lGDYamb.Text)
        ini.WriteString("Values", "lGKare", fForm.lGKare.Text)
        ini.WriteString("Values", "lGYamb", fForm.lGYamb.Text)
        ini.WriteString("Values", "lRKare", fForm.lRKare.Text)
        ini.WriteString("Values", "lRYamb", fForm.lRYamb.Text)
        ini.WriteString("Values", "lNKare", fForm.lNKare.Text)
        ini.WriteString("Values", "lNYamb", fForm.lNYamb.Text)
        ini.WriteString("Values", "lSNKare", fForm.lSNKare.Text)
        ini.WriteString("Values", "lSNYamb", fForm.lSNYamb.Text)
        ' 24 sum keys, three per group. Load2Game gives them a "0" default.
        ini.WriteString("Values", "lZD", fForm.lZD.Text)
        ini.WriteString("Values", "lZ2D", fForm.lZ2D.Text)
        ini.WriteString("Values", "lZ3D", fForm.lZ3D.Text)
        ini.WriteString("Values", "lZS", fForm.lZS.Text)
        ini.WriteString("Values", "lZ2S", fForm.lZ2S.Text)
        ini.WriteString("Values", "lZ3S", fForm.lZ3S.Text)
        ini.WriteString("Values", "lZDG", fForm.lZDG.Text)
        ini.WriteString("Values", "lZ2DG", fForm.lZ2DG.Text)
        ini.WriteString("Values", "lZ3DG", fForm.lZ3DG.Text)
        ini.WriteString("Values", "lZGD", fForm.lZGD.Text)
        ini.WriteString("Values", "lZ2GD", fForm.lZ2GD.Text)
        ini.WriteString("Values", "lZ3GD", fForm.lZ3GD.Text)
        ini.WriteString("Values", "lZG", fForm.lZG.Text)
        ini.WriteString("Values", "lZ2G", fForm.lZ2G.Text)
        ini.WriteString("Values", "lZ3G", fForm.lZ3G.Text)
        ini.WriteString("Values", "lZR", fForm.lZR.Text)
        ini.WriteString("Values", "lZ2R", fForm.lZ2R.Text)
        ini.WriteString("Values", "lZ3R", fForm.lZ3R.Text)
        ini.WriteString("Values", "lZN", fForm.lZN.Text)
        ini.WriteString("Values", "lZ2N", fForm.lZ2N.Text)
        ini.WriteString("Values", "lZ3N", fForm.lZ3N.Text)
        ini.WriteString("Values", "lZSN", fForm.lZSN.Text)
        ini.WriteString("Values", "lZ2SN", fForm.lZ2SN.Text)
        ini.WriteString("Values", "lZ3SN", fForm.lZ3SN.Text)
        ' Sub-totals and grand total of the first sheet.
        ini.WriteString("Values", "lZbir1", fForm.lZbir1.Text)
        ini.WriteString("Values", "lZbir2", fForm.lZbir2.Text)
        ini.WriteString("Values", "lZbir3", fForm.lZbir3.Text)
        ini.WriteString("Values", "lZBIR", fForm.lZBIR.Text)


        ' The second sheet with the l1 prefix, 140 keys in the same layout as the first.
        ini.WriteString("Values", "l1D1", fForm.l1D1.Text)
        ini.WriteString("Values", "l1D2", fForm.l1D2.Text)
        ini.WriteString("Values", "l1D3", fForm.l1D3.Text)
        ini.WriteString("Values", "l1D4", fForm.l1D4.Text)
        ini.WriteString("Values", "l1D5", fForm.l1D5.Text)
        ini.WriteString("Values", "l1D6", fForm.l1D6.Text)
        ini.WriteString("Values", "l1S1", fForm.l1S1.Text)
        ini.WriteString("Values", "l1S2", fForm.l1S2.Text)
        ini.WriteString("Values", "l1S3", fForm.l1S3.Text)
        ini.WriteString("Values", "l1S4", fForm.l1S4.Text)
        ini.WriteString("Values", "l1S5", fForm.l1S5.Text)
        ini.WriteString("Values", "l1S6", fForm.l1S6.Text)
        ini.WriteString("Values", "l1DG1", fForm.l1DG1.Text)
        ini.WriteString("Values", "l1DG2", fForm.l1DG2.Text)
        ini.WriteString("Values", "l1DG3", fForm.l1DG3.Text)
        ini.WriteString("Values", "l1DG4", fForm.l1DG4.Text)
        ini.WriteString("Values", "l1DG5", fForm.l1DG5.Text)
        ini.WriteString("Values", "l1DG6", fForm.l1DG6.Text)
        ini.WriteString("Values", "l1GD1", fForm.l1GD1.Text)
        ini.WriteString("Values", "l1GD2", fForm.l1GD2.Text)
        ini.WriteString("Values", "l1GD3", fForm.l1GD3.Text)
        ini.WriteString("Values", "l1GD4", fForm.l1GD4.Text)
        ini.WriteString("Values", "l1GD5", fForm.l1GD5.Text)
        ini.WriteString("Values", "l1GD6", fForm.l1GD6.Text)
        ini.WriteString("Values", "l1G1", fForm.l1G1.Text)
        ini.WriteString("Values", "l1G2", fForm.l1G2.Text)
        ini.WriteString("Values", "l1G3", fForm.l1G3.Text)
        ini.WriteString("Values", "l1G4", fForm.l1G4.Text)
        ini.WriteString("Values", "l1G5", fForm.l1G5.Text)
        ini.WriteString("Values", "l1G6", fForm.l1G6.Text)
        ini.WriteString("Values", "l1R1", fForm.l1R1.Text)
        ini.WriteString("Values", "l1R2", fForm.l1R2.Text)
        ini.WriteString("Values", "l1R3", fForm.l1R3.Text)
        ini.WriteString("Values", "l1R4", fForm.l1R4.Text)
        ini.WriteString("Values", "l1R5", fForm.l1R5.Text)
        ini.WriteString("Values", "l1R6", fForm.l1R6.Text)
        ini.WriteString("Values", "l1N1", fForm.l1N1.Text)
        ini.WriteString("Values", "l1N2", fForm.l1N2.Text)
        ini.WriteString("Values", "l1N3", fForm.l1N3.Text)
        ini.WriteString("Values", "l1N4", fForm.l1N4.Text)
        ini.WriteString("Values", "l1N5", fForm.l1N5.Text)
        ini.WriteString("Values", "l1N6", fForm.l1N6.Text)
        ini.WriteString("Values", "l1SN1", fForm.l1SN1.Text)
        ini.WriteString("Values", "l1SN2", fForm.l1SN2.Text)
        ini.WriteString("Values", "l1SN3", fForm.l1SN3.Text)
        ini.WriteString("Values", "l1SN4", fForm.l1SN4.Text)
        ini.WriteString("Values", "l1SN5", fForm.l1SN5.Text)
        ini.WriteString("Values", "l1SN6", fForm.l1SN6.Text)
        ini.WriteString("Values", "l1DMax", fForm.l1DMax.Text)
        ini.WriteString("Values", "l1DMin", fForm.l1DMin.Text)
        ini.WriteString("Values", "l1SMax", fForm.l1SMax.Text)
        ini.WriteString("Values", "l1SMin", fForm.l1SMin.Text)
        ini.WriteString("Values", "l1DGMax", fForm.l1DGMax.Text)
        ini.WriteString("Values", "l1DGMin", fForm.l1DGMin.Text)
        ini.WriteString("Values", "l1GDMax", fForm.l1GDMax.Text)
        ini.WriteString("Values", "l1GDMin", fForm.l1GDMin.Text)
        ini.WriteString("Values", "l1GMax", fForm.l1GMax.Text)
        ini.WriteString("Values", "l1GMin", fForm.l1GMin.Text)
        ini.WriteString("Values", "l1RMax", fForm.l1RMax.Text)
        ini.WriteString("Values", "l1RMin", fForm.l1RMin.Text)
        ini.WriteString("Values", "l1NMax", fForm.l1NMax.Text)
        ini.WriteString("Values", "l1NMin", fForm.l1NMin.Text)
        ' The control is spelled l1SNmax but the key is "l1SNMax". Load2Game reads that same key
        ' into the same control.
        ini.WriteString("Values", "l1SNMax", fForm.l1SNmax.Text)
        ini.WriteString("Values", "l1SNMin", fForm.l1SNMin.Text)
        ini.WriteString("Values", "l1D2para", fForm.l1D2para.Text)
        ini.WriteString("Values", "l1DTriling", fForm.l1DTriling.Text)
        ini.WriteString("Values", "l1S2para", fForm.l1S2para.Text)
        ini.WriteString("Values", "l1STriling", fForm.l1STriling.Text)
        ini.WriteString("Values", "l1DG2para", fForm.l1DG2para.Text)
        ini.WriteString("Values", "l1DGTriling", fForm.l1DGTriling.Text)
        ini.WriteString("Values", "l1GD2para", fForm.l1GD2para.Text)
        ini.WriteString("Values", "l1GDTriling", fForm.l1GDTriling.Text)
        ini.WriteString("Values", "l1G2para", fForm.l1G2para.Text)
        ini.WriteString("Values", "l1GTriling", fForm.l1GTriling.Text)
        ini.WriteString("Values", "l1R2para", fForm.l1R2para.Text)
        ini.WriteString("Values", "l1RTriling", fForm.l1RTriling.Text)
        ini.WriteString("Values", "l1N2para", fForm.l1N2para.Text)
        ini.WriteString("Values", "l1NTriling", fForm.l1NTriling.Text)
        ini.WriteString("Values", "l1SN2para", fForm.l1SN2para.Text)
        ini.WriteString("Values", "l1SNTriling", fForm.l1SNTriling.Text)
        ini.WriteString("Values", "l1DKenta", fForm.l1DKenta.Text)
        ini.WriteString("Values", "l1DFul", fForm.l1DFul.Text)
        ini.WriteString("Values", "l1SKenta", fForm.l1SKenta.Text)
        ini.WriteString("Values", "l1SFul", fForm.l1SFul.Text)
        ini.WriteString("Values", "l1DGKenta", fForm.l1DGKenta.Text)
        ini.WriteString("Values", "l1DGFul", fForm.l1DGFul.Text)
        ini.WriteString("Values", "l1GDKenta", fForm.l1GDKenta.Text)
        ini.WriteString("Values", "l1GDFul", fForm.l1GDFul.Text)
        ini.WriteString("Values", "l1GKenta", fForm.l1GKenta.Text)
        ini.WriteString("Values", "l1GFul", fForm.l1GFul.Text)
        ini.WriteString("Values", "l1RKenta", fForm.l1RKenta.Text)
        ini.WriteString("Values", "l1RFul", fForm.l1RFul.Text)
        ini.WriteString("Values", "l1NKenta", fForm.l1NKenta.Text)
        ini.WriteString("Values", "l1NFul", fForm.l1NFul.Text)
        ini.WriteString("Values", "l1SNKenta", fForm.l1SNKenta.Text)
        ini.WriteString("Values", "l1SNFul", fForm.l1SNFul.Text)
        ini.WriteString("Values", "l1DKare", fForm.l1DKare.Text)
        ini.WriteString("Values", "l1DYamb", fForm.l1DYamb.Text)
        ini.WriteString("Values", "l1SKare", fForm.l1SKare.Text)
        ini.WriteString("Values", "l1SYamb", fForm.l1SYamb.Text)
        ini.WriteString("Values", "l1DGKare", fForm.l1DGKare.Text)
        ini.WriteString("Values", "l1DGYamb", fForm.l1DGYamb.Text)
        ini.WriteString("Values", "l1GDKare", fForm.l1GDKare.Text)
        ini.WriteString("Values", "l1GDYamb", fForm.l1GDYamb.Text)
        ' The control l1Gkare is written under "l1GKare", the same key the other save routines use
        ' for this cell.
        ini.WriteString("Values", "l1GKare", fForm.l1Gkare.Text)
        ini.WriteString("Values", "l1GYamb", fForm.l1GYamb.Text)
        ini.WriteString("Values", "l1RKare", fForm.l1RKare.Text)
        ini.WriteString("Values", "l1RYamb", fForm.l1RYamb.Text)
        ini.WriteString("Values", "l1NKare", fForm.l1NKare.Text)
        ini.WriteString("Values", "l1NYamb", fForm.l1NYamb.Text)
        ini.WriteString("Values", "l1SNKare", fForm.l1SNKare.Text)
        ini.WriteString("Values", "l1SNYamb", fForm.l1SNYamb.Text)
        ini.WriteString("Values", "l1ZD", fForm.l1ZD.Text)
        ini.WriteString("Values", "l1Z2D", fForm.l1Z2D.Text)
        ini.WriteString("Values", "l1Z3D", fForm.l1Z3D.Text)
        ini.WriteString("Values", "l1ZS", fForm.l1ZS.Text)
        ini.WriteString("Values", "l1Z2S", fForm.l1Z2S.Text)
        ini.WriteString("Values", "l1Z3S", fForm.l1Z3S.Text)
        ini.WriteString("Values", "l1ZDG", fForm.l1ZDG.Text)
        ini.WriteString("Values", "l1Z2DG", fForm.l1Z2DG.Text)
        ini.WriteString("Values", "l1Z3DG", fForm.l1Z3DG.Text)
        ini.WriteString("Values", "l1ZGD", fForm.l1ZGD.Text)
        ini.WriteString("Values", "l1Z2GD", fForm.l1Z2GD.Text)
        ini.WriteString("Values", "l1Z3GD", fForm.l1Z3GD.Text)
        ini.WriteString("Values", "l1ZG", fForm.l1ZG.Text)
        ' The control l1Z2g goes to key "l1Z2G".
        ini.WriteString("Values", "l1Z2G", fForm.l1Z2g.Text)
        ini.WriteString("Values", "l1Z3G", fForm.l1Z3G.Text)
        ini.WriteString("Values", "l1ZR", fForm.l1ZR.Text)
        ini.WriteString("Values", "l1Z2R", fForm.l1Z2R.Text)
        ini.WriteString("Values", "l1Z3R", fForm.l1Z3R.Text)
        ini.WriteString("Values", "l1ZN", fForm.l1ZN.Text)
        ini.WriteString("Values", "l1Z2N", fForm.l1Z2N.Text)
        ini.WriteString("Values", "l1Z3N", fForm.l1Z3N.Text)
        ini.WriteString("Values", "l1ZSN", fForm.l1ZSN.Text)
        ini.WriteString("Values", "l1Z2SN", fForm.l1Z2SN.Text)
        ini.WriteString("Values", "l1Z3SN", fForm.l1Z3SN.Text)
        ' The second sheet's sub-totals and grand total.
        ini.WriteString("Values", "l1Zbir1", fForm.l1Zbir1.Text)
        ini.WriteString("Values", "l1Zbir2", fForm.l1Zbir2.Text)
        ini.WriteString("Values", "l1Zbir3", fForm.l1Zbir3.Text)
        ini.WriteString("Values", "l1ZBIR", fForm.l1ZBIR.Text)


        ' The Boolean is stored as "True" or "False" for CBool to read back.
        ini.WriteString("Other", "Upisano", CStr(mMain.Upisano))
        ' The counter is stored as decimal text. Load2Game falls back to "224" when the key is
        ' absent.
        ini.WriteString("Other", "BrPoteza", CStr(mMain.BrPoteza))
        ' The clock and lBacanje texts are stored as they are shown.
        ini.WriteString("Other", "Hour", fForm.lHour.Text)
        ini.WriteString("Other", "Minute", fForm.lMinute.Text)
        ini.WriteString("Other", "Second", fForm.lSecond.Text)
        ini.WriteString("Other", "lBacanje", fForm.lBacanje.Text)


        ' Tags of l1 to l5, flattened to text with CStr. These are the same "Other" keys Save4Game
        ' uses for its own l1 to l5.
        ini.WriteString("Other", "l1", CStr(fForm.l1.Tag))
        ini.WriteString("Other", "l2", CStr(fForm.l2.Tag))
        ini.WriteString("Other", "l3", CStr(fForm.l3.Tag))
        ini.WriteString("Other", "l4", CStr(fForm.l4.Tag))
        ini.WriteString("Other", "l5", CStr(fForm.l5.Tag))

        ' Tags of lB1 to lB6. Load2Game clears these controls' images and fills their Tag and Text
        ' from these keys.
        ini.WriteString("Other", "lB1", CStr(fForm.lB1.Tag))
        ini.WriteString("Other", "lB2", CStr(fForm.lB2.Tag))
        ini.WriteString("Other", "lB3", CStr(fForm.lB3.Tag))
        ini.WriteString("Other", "lB4", CStr(fForm.lB4.Tag))
        ini.WriteString("Other", "lB5", CStr(fForm.lB5.Tag))
        ini.WriteString("Other", "lB6", CStr(fForm.lB6.Tag))

        ' One Enabled flag. The loader defaults it to True.
        ini.WriteString("Other", "cBacaj.Enabled", CStr(fForm.cBacaj.Enabled))

        ' Visibility of SN and SN1. Load2Game falls back to False for both, while LoadGame falls
        ' back to True for SN.
        ini.WriteString("Other", "SN.Visible", CStr(fForm.SN.Visible))
        ini.WriteString("Other", "SN1.Visible", CStr(fForm.SN1.Visible))


        ' Two mMain Booleans. SlNajava is saved here and by SaveGame, and Najava by all three save
        ' routines.
        ini.WriteString("Other", "Najava", CStr(mMain.Najava))
        ini.WriteString("Other", "SlNajava", CStr(mMain.SlNajava))

        ' Picture box visibility, with the same keys and the same load defaults as the four-player
        ' form.
        ini.WriteString("Other", "pct1.Visible", CStr(fForm.pct1.Visible))
        ini.WriteString("Other", "pct2.Visible", CStr(fForm.pct2.Visible))

        ' Both player names.
        ini.WriteString("Other", "lPlayer", fForm.lPlayer.Text)
        ini.WriteString("Other", "lPlayer2", fForm.lPlayer2.Text)

        ' Success path: reset the cursor and leave before the handler.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
ErrorHandler:
        ' The message shows the error text, and the caller receives no error.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        ' Resets the cursor on the error path.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Restores an fYamb2 game. Each non-sum cell is read and passed to SetColor with its row tag,
    ''' the sums default to "0", and then the counter, clock, dice-area Tags and Texts, button and
    ''' SN visibility, flags, player names and picture boxes follow.
    ''' </summary>
    Public Sub Load2Game(ByVal fForm As fYamb2)
        ' Conversion errors from CBool or CInt below end the load here, with earlier controls
        ' already filled.
        On Error GoTo ErrorHandler

        ' The wait cursor during the reads.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        ' A fresh IniFile for this load.
        ini = Nothing
        ini = New IniFile

        ' Sets the path; the first read follows on the next line.
        ini.FileName = sIniPath
        ' As in Load4Game, each cell's Text is set before SetColor receives the label and its row
        ' tag, "1" to "6" for number rows.
        fForm.lD1.Text = ini.ReadString("Values", "lD1", "")
        mMain.SetColor(fForm.lD1, "1")

        fForm.lD2.Text = ini.ReadString("Values", "lD2", "")
        mMain.SetColor(fForm.lD2, "2")

        fForm.lD3.Text = ini.ReadString("Values", "lD3", "")
        mMain.SetColor(fForm.lD3, "3")

        fForm.lD4.Text = ini.ReadString("Values", "lD4", "")
        mMain.SetColor(fForm.lD4, "4")

        fForm.lD5.Text = ini.ReadString("Values", "lD5", "")
        mMain.SetColor(fForm.lD5, "5")

        fForm.lD6.Text = ini.ReadString("Values", "lD6", "")
        mMain.SetColor(fForm.lD6, "6")

        fForm.lS1.Text = ini.ReadString("Values", "lS1", "")
        mMain.SetColor(fForm.lS1, "1")

        fForm.lS2.Text = ini.ReadString("Values", "lS2", "")
        mMain.SetColor(fForm.lS2, "2")

        fForm.lS3.Text = ini.ReadString("Values", "lS3", "")
        mMain.SetColor(fForm.lS3, "3")

        fForm.lS4.Text = ini.ReadString("Values", "lS4", "")
        mMain.SetColor(fForm.lS4, "4")

        fForm.lS5.Text = ini.ReadString("Values", "lS5", "")
        mMain.SetColor(fForm.lS5, "5")

        fForm.lS6.Text = ini.ReadString("Values", "lS6", "")
        mMain.SetColor(fForm.lS6, "6")

        fForm.lDG1.Text = ini.ReadString("Values", "lDG1", "")
        mMain.SetColor(fForm.lDG1, "1")

        fForm.lDG2.Text = ini.ReadString("Values", "lDG2", "")
        mMain.SetColor(fForm.lDG2, "2")

        fForm.lDG3.Text = ini.ReadString("Values", "lDG3", "")
        mMain.SetColor(fForm.lDG3, "3")

        fForm.lDG4.Text = ini.ReadString("Values", "lDG4", "")
        mMain.SetColor(fForm.lDG4, "4")

        fForm.lDG5.Text = ini.ReadString("Values", "lDG5", "")
        mMain.SetColor(fForm.lDG5, "5")

        fForm.lDG6.Text = ini.ReadString("Values", "lDG6", "")
        mMain.SetColor(fForm.lDG6, "6")

        fForm.lGD1.Text = ini.ReadString("Values", "lGD1", "")
        mMain.SetColor(fForm.lGD1, "1")

        fForm.lGD2.Text = ini.ReadString("Values", "lGD2", "")
        mMain.SetColor(fForm.lGD2, "2")

        fForm.lGD3.Text = ini.ReadString("Values", "lGD3", "")
        mMain.SetColor(fForm.lGD3, "3")

        fForm.lGD4.Text = ini.ReadString("Values", "lGD4", "")
        mMain.SetColor(fForm.lGD4, "4")

        fForm.lGD5.Text = ini.ReadString("Values", "lGD5", "")
        mMain.SetColor(fForm.lGD5, "5")

        fForm.lGD6.Text = ini.ReadString("Values", "lGD6", "")
        mMain.SetColor(fForm.lGD6, "6")

        fForm.lR1.Text = ini.ReadString("Values", "lR1", "")
        mMain.SetColor(fForm.lR1, "1")

        fForm.lR2.Text = ini.ReadString("Values", "lR2", "")
        mMain.SetColor(fForm.lR2, "2")

        fForm.lR3.Text = ini.ReadString("Values", "lR3", "")
        mMain.SetColor(fForm.lR3, "3")

        fForm.lR4.Text = ini.ReadString("Values", "lR4", "")
        mMain.SetColor(fForm.lR4, "4")

        fForm.lR5.Text = ini.ReadString("Values", "lR5", "")
        mMain.SetColor(fForm.lR5, "5")

        fForm.lR6.Text = ini.ReadString("Values", "lR6", "")
        mMain.SetColor(fForm.lR6, "6")

        ' The SN group's number rows, tagged "1" to "6" like every other group's.
        fForm.lSN1.Text = ini.ReadString("Values", "lSN1", "")
        mMain.SetColor(fForm.lSN1, "1")

        fForm.lSN2.Text = ini.ReadString("Values", "lSN2", "")
        mMain.SetColor(fForm.lSN2, "2")

        fForm.lSN3.Text = ini.ReadString("Values", "lSN3", "")
        mMain.SetColor(fForm.lSN3, "3")

        fForm.lSN4.Text = ini.ReadString("Values", "lSN4", "")
        mMain.SetColor(fForm.lSN4, "4")

        fForm.lSN5.Text = ini.ReadString("Values", "lSN5", "")
        mMain.SetColor(fForm.lSN5, "5")

        fForm.lSN6.Text = ini.ReadString("Values", "lSN6", "")
        mMain.SetColor(fForm.lSN6, "6")

        fForm.lG1.Text = ini.ReadString("Values", "lG1", "")
        mMain.SetColor(fForm.lG1, "1")

        fForm.lG2.Text = ini.ReadString("Values", "lG2", "")
        mMain.SetColor(fForm.lG2, "2")

        fForm.lG3.Text = ini.ReadString("Values", "lG3", "")
        mMain.SetColor(fForm.lG3, "3")

        fForm.lG4.Text = ini.ReadString("Values", "lG4", "")
        mMain.SetColor(fForm.lG4, "4")

        fForm.lG5.Text = ini.ReadString("Values", "lG5", "")
        mMain.SetColor(fForm.lG5, "5")

        fForm.lG6.Text = ini.ReadString("Values", "lG6", "")
        mMain.SetColor(fForm.lG6, "6")

        fForm.lN1.Text = ini.ReadString("Values", "lN1", "")
        mMain.SetColor(fForm.lN1, "1")

        fForm.lN2.Text = ini.ReadString("Values", "lN2", "")
        mMain.SetColor(fForm.lN2, "2")

        fForm.lN3.Text = ini.ReadString("Values", "lN3", "")
        mMain.SetColor(fForm.lN3, "3")

        fForm.lN4.Text = ini.ReadString("Values", "lN4", "")
        mMain.SetColor(fForm.lN4, "4")

        fForm.lN5.Text = ini.ReadString("Values", "lN5", "")
        mMain.SetColor(fForm.lN5, "5")

        fForm.lN6.Text = ini.ReadString("Values", "lN6", "")
        mMain.SetColor(fForm.lN6, "6")

        ' Max and Min cells tagged "Max" and "Min". The SN pair comes before the N pair here.
        fForm.lDMax.Text = ini.ReadString("Values", "lDMax", "")
        mMain.SetColor(fForm.lDMax, "Max")

        fForm.lDMin.Text = ini.ReadString("Values", "lDMin", "")
        mMain.SetColor(fForm.lDMin, "Min")

        fForm.lSMax.Text = ini.ReadString("Values", "lSMax", "")
        mMain.SetColor(fForm.lSMax, "Max")

        fForm.lSMin.Text = ini.ReadString("Values", "lSMin", "")
        mMain.SetColor(fForm.lSMin, "Min")

        fForm.lGMax.Text = ini.ReadString("Values", "lGMax", "")
        mMain.SetColor(fForm.lGMax, "Max")

        fForm.lGMin.Text = ini.ReadString("Values", "lGMin", "")
        mMain.SetColor(fForm.lGMin, "Min")

        fForm.lDGMax.Text = ini.ReadString("Values", "lDGMax", "")
        mMain.SetColor(fForm.lDGMax, "Max")

        fForm.lDGMin.Text = ini.ReadString("Values", "lDGMin", "")
        mMain.SetColor(fForm.lDGMin, "Min")

        fForm.lGDMax.Text = ini.ReadString("Values", "lGDMax", "")
        mMain.SetColor(fForm.lGDMax, "Max")

        fForm.lGDMin.Text = ini.ReadString("Values", "lGDMin", "")
        mMain.SetColor(fForm.lGDMin, "Min")

        fForm.lRMax.Text = ini.ReadString("Values", "lRMax", "")
        mMain.SetColor(fForm.lRMax, "Max")

        fForm.lRMin.Text = ini.ReadString("Values", "lRMin", "")
        mMain.SetColor(fForm.lRMin, "Min")

        fForm.lSNMax.Text = ini.ReadString("Values", "lSNMax", "")
        mMain.SetColor(fForm.lSNMax, "Max")

        fForm.lSNMin.Text = ini.ReadString("Values", "lSNMin", "")
        mMain.SetColor(fForm.lSNMin, "Min")

        fForm.lNMax.Text = ini.ReadString("Values", "lNMax", "")
        mMain.SetColor(fForm.lNMax, "Max")

        fForm.lNMin.Text = ini.ReadString("Values", "lNMin", "")
        mMain.SetColor(fForm.lNMin, "Min")

        ' 2para, Triling and Kenta, three per group, each passed to SetColor with its own name as
        ' the tag.
        fForm.lD2para.Text = ini.ReadString("Values", "lD2para", "")
        mMain.SetColor(fForm.lD2para, "2para")

        fForm.lDTriling.Text = ini.ReadString("Values", "lDTriling", "")
        mMain.SetColor(fForm.lDTriling, "Triling")

        fForm.lDKenta.Text = ini.ReadString("Values", "lDKenta", "")
        mMain.SetColor(fForm.lDKenta, "Kenta")

        fForm.lS2para.Text = ini.ReadString("Values", "lS2para", "")
        mMain.SetColor(fForm.lS2para, "2para")

        fForm.lSTriling.Text = ini.ReadString("Values", "lSTriling", "")
        mMain.SetColor(fForm.lSTriling, "Triling")

        fForm.lSKenta.Text = ini.ReadString("Values", "lSKenta", "")
        mMain.SetColor(fForm.lSKenta, "Kenta")

        fForm.lDG2para.Text = ini.ReadString("Values", "lDG2para", "")
        mMain.SetColor(fForm.lDG2para, "2para")

        fForm.lDGTriling.Text = ini.ReadString("Values", "lDGTriling", "")
        mMain.SetColor(fForm.lDGTriling, "Triling")

        fForm.lDGKenta.Text = ini.ReadString("Values", "lDGKenta", "")
        mMain.SetColor(fForm.lDGKenta, "Kenta")

        fForm.lGD2para.Text = ini.ReadString("Values", "lGD2para", "")
        mMain.SetColor(fForm.lGD2para, "2para")

        fForm.lGDTriling.Text = ini.ReadString("Values", "lGDTriling", "")
        mMain.SetColor(fForm.lGDTriling, "Triling")

        fForm.lGDKenta.Text = ini.ReadString("Values", "lGDKenta", "")
        mMain.SetColor(fForm.lGDKenta, "Kenta")

        fForm.lG2para.Text = ini.ReadString("Values", "lG2para", "")
        mMain.SetColor(fForm.lG2para, "2para")

        fForm.lGTriling.Text = ini.ReadString("Values", "lGTriling", "")
        mMain.SetColor(fForm.lGTriling, "Triling")

        fForm.lGKenta.Text = ini.ReadString("Values", "lGKenta", "")
        mMain.SetColor(fForm.lGKenta, "Kenta")

        fForm.lR2para.Text = ini.ReadString("Values", "lR2para", "")
        mMain.SetColor(fForm.lR2para, "2para")

        fForm.lRTriling.Text = ini.ReadString("Values", "lRTriling", "")
        mMain.SetColor(fForm.lRTriling, "Triling")

        fForm.lRKenta.Text = ini.ReadString("Values", "lRKenta", "")
        mMain.SetColor(fForm.lRKenta, "Kenta")

        ' SN's three cells are read before N's. Key lookup keeps them paired with the right
        ' writes.
        fForm.lSN2para.Text = ini.ReadString("Values", "lSN2para", "")
        mMain.SetColor(fForm.lSN2para, "2para")

        fForm.lSNTriling.Text = ini.ReadString("Values", "lSNTriling", "")
        mMain.SetColor(fForm.lSNTriling, "Triling")

        fForm.lSNKenta.Text = ini.ReadString("Values", "lSNKenta", "")
        mMain.SetColor(fForm.lSNKenta, "Kenta")

        fForm.lN2para.Text = ini.ReadString("Values", "lN2para", "")
        mMain.SetColor(fForm.lN2para, "2para")

        fForm.lNTriling.Text = ini.ReadString("Values", "lNTriling", "")
        mMain.SetColor(fForm.lNTriling, "Triling")

        fForm.lNKenta.Text = ini.ReadString("Values", "lNKenta", "")
        mMain.SetColor(fForm.lNKenta, "Kenta")

        ' Ful, Kare and Yamb, three per group.
        fForm.lDFul.Text = ini.ReadString("Values", "lDFul", "")
        mMain.SetColor(fForm.lDFul, "Ful")

        fForm.lDKare.Text = ini.ReadString("Values", "lDKare", "")
        mMain.SetColor(fForm.lDKare, "Kare")

        fForm.lDYamb.Text = ini.ReadString("Values", "lDYamb", "")
        mMain.SetColor(fForm.lDYamb, "Yamb")

        fForm.lSFul.Text = ini.ReadString("Values", "lSFul", "")
        mMain.SetColor(fForm.lSFul, "Ful")

        fForm.lSKare.Text = ini.ReadString("Values", "lSKare", "")
        mMain.SetColor(fForm.lSKare, "Kare")

        fForm.lSYamb.Text = ini.ReadString("Values", "lSYamb", "")
        mMain.SetColor(fForm.lSYamb, "Yamb")

        fForm.lDGFul.Text = ini.ReadString("Values", "lDGFul", "")
        mMain.SetColor(fForm.lDGFul, "Ful")

        fForm.lDGKare.Text = ini.ReadString("Values", "lDGKare", "")
        mMain.SetColor(fForm.lDGKare, "Kare")

        fForm.lDGYamb.Text = ini.ReadString("Values", "lDGYamb", "")
        mMain.SetColor(fForm.lDGYamb, "Yamb")

        fForm.lGDFul.Text = ini.ReadString("Values", "lGDFul", "")
        mMain.SetColor(fForm.lGDFul, "Ful")

        fForm.lGDKare.Text = ini.ReadString("Values", "lGDKare", "")
        mMain.SetColor(fForm.lGDKare, "Kare")

        fForm.lGDYamb.Text = ini.ReadString("Values", "lGDYamb", "")
        mMain.SetColor(fForm.lGDYamb, "Yamb")

        fForm.lGFul.Text = ini.ReadString("Values", "lGFul", "")
        mMain.SetColor(fForm.lGFul, "Ful")

        fForm.lGKare.Text = ini.ReadString("Values", "lGKare", "")
        mMain.SetColor(fForm.lGKare, "Kare")

        fForm.lGYamb.Text = ini.ReadString("Values", "lGYamb", "")
        mMain.SetColor(fForm.lGYamb, "Yamb")

        fForm.lRFul.Text = ini.ReadString("Values", "lRFul", "")
        mMain.SetColor(fForm.lRFul, "Ful")

        fForm.lRKare.Text = ini.ReadString("Values", "lRKare", "")
        mMain.SetColor(fForm.lRKare, "Kare")

        fForm.lRYamb.Text = ini.ReadString("Values", "lRYamb", "")
        mMain.SetColor(fForm.lRYamb, "Yamb")

        ' SN's Ful, Kare and Yamb, then N's.
        fForm.lSNFul.Text = ini.ReadString("Values", "lSNFul", "")
        mMain.SetColor(fForm.lSNFul, "Ful")

        fForm.lSNKare.Text = ini.ReadString("Values", "lSNKare", "")
        mMain.SetColor(fForm.lSNKare, "Kare")

        fForm.lSNYamb.Text = ini.ReadString("Values", "lSNYamb", "")
        mMain.SetColor(fForm.lSNYamb, "Yamb")

        fForm.lNFul.Text = ini.ReadString("Values", "lNFul", "")
        mMain.SetColor(fForm.lNFul, "Ful")

        fForm.lNKare.Text = ini.ReadString("Values", "lNKare", "")
        mMain.SetColor(fForm.lNKare, "Kare")

        fForm.lNYamb.Text = ini.ReadString("Values", "lNYamb", "")
        mMain.SetColor(fForm.lNYamb, "Yamb")

        ' Sum labels fall back to "0" and are not passed to SetColor.
        fForm.lZD.Text = ini.ReadString("Values", "lZD", "0")
        fForm.lZ2D.Text = ini.ReadString("Values", "lZ2D", "0")
        fForm.lZ3D.Text = ini.ReadString("Values", "lZ3D", "0")
        fForm.lZS.Text = ini.ReadString("Values", "lZS", "0")
        fForm.lZ2S.Text = ini.ReadString("Values", "lZ2S", "0")
        fForm.lZ3S.Text = ini.ReadString("Values", "lZ3S", "0")
        fForm.lZDG.Text = ini.ReadString("Values", "lZDG", "0")
        fForm.lZ2DG.Text = ini.ReadString("Values", "lZ2DG", "0")
        fForm.lZ3DG.Text = ini.ReadString("Values", "lZ3DG", "0")
        fForm.lZGD.Text = ini.ReadString("Values", "lZGD", "0")
        fForm.lZ2GD.Text = ini.ReadString("Values", "lZ2GD", "0")
        fForm.lZ3GD.Text = ini.ReadString("Values", "lZ3GD", "0")
        fForm.lZG.Text = ini.ReadString("Values", "lZG", "0")
        fForm.lZ2G.Text = ini.ReadString("Values", "lZ2G", "0")
        fForm.lZ3G.Text = ini.ReadString("Values", "lZ3G", "0")
        fForm.lZR.Text = ini.ReadString("Values", "lZR", "0")
        fForm.lZ2R.Text = ini.ReadString("Values", "lZ2R", "0")
        fForm.lZ3R.Text = ini.ReadString("Values", "lZ3R", "0")
        fForm.lZSN.Text = ini.ReadString("Values", "lZSN", "0")
        fForm.lZ2SN.Text = ini.ReadString("Values", "lZ2SN", "0")
        fForm.lZ3SN.Text = ini.ReadString("Values", "lZ3SN", "0")
        fForm.lZN.Text = ini.ReadString("Values", "lZN", "0")
        fForm.lZ2N.Text = ini.ReadString("Values", "lZ2N", "0")
        fForm.lZ3N.Text = ini.ReadString("Values", "lZ3N", "0")
        fForm.lZbir1.Text = ini.ReadString("Values", "lZbir1", "0")
        fForm.lZbir2.Text = ini.ReadString("Values", "lZbir2", "0")
        fForm.lZbir3.Text = ini.ReadString("Values", "lZbir3", "0")
        fForm.lZBIR.Text = ini.ReadString("Values", "lZBIR", "0")

        ' The l1-prefixed second sheet, with the same row tags as the first.
        fForm.l1D1.Text = ini.ReadString("Values", "l1D1", "")
        mMain.SetColor(fForm.l1D1, "1")

        fForm.l1D2.Text = ini.ReadString("Values", "l1D2", "")
        mMain.SetColor(fForm.l1D2, "2")

        fForm.l1D3.Text = ini.ReadString("Values", "l1D3", "")
        mMain.SetColor(fForm.l1D3, "3")

        fForm.l1D4.Text = ini.ReadString("Values", "l1D4", "")
        mMain.SetColor(fForm.l1D4, "4")

        fForm.l1D5.Text = ini.ReadString("Values", "l1D5", "")
        mMain.SetColor(fForm.l1D5, "5")

        fForm.l1D6.Text = ini.ReadString("Values", "l1D6", "")
        mMain.SetColor(fForm.l1D6, "6")

        fForm.l1S1.Text = ini.ReadString("Values", "l1S1", "")
        mMain.SetColor(fForm.l1S1, "1")

        fForm.l1S2.Text = ini.ReadString("Values", "l1S2", "")
        mMain.SetColor(fForm.l1S2, "2")

        fForm.l1S3.Text = ini.ReadString("Values", "l1S3", "")
        mMain.SetColor(fForm.l1S3, "3")

        fForm.l1S4.Text = ini.ReadString("Values", "l1S4", "")
        mMain.SetColor(fForm.l1S4, "4")

        fForm.l1S5.Text = ini.ReadString("Values", "l1S5", "")
        mMain.SetColor(fForm.l1S5, "5")

        fForm.l1S6.Text = ini.ReadString("Values", "l1S6", "")
        mMain.SetColor(fForm.l1S6, "6")

        fForm.l1DG1.Text = ini.ReadString("Values", "l1DG1", "")
        mMain.SetColor(fForm.l1DG1, "1")

        fForm.l1DG2.Text = ini.ReadString("Values", "l1DG2", "")
        mMain.SetColor(fForm.l1DG2, "2")

        fForm.l1DG3.Text = ini.ReadString("Values", "l1DG3", "")
        mMain.SetColor(fForm.l1DG3, "3")

        fForm.l1DG4.Text = ini.ReadString("Values", "l1DG4", "")
        mMain.SetColor(fForm.l1DG4, "4")

        fForm.l1DG5.Text = ini.ReadString("Values", "l1DG5", "")
        mMain.SetColor(fForm.l1DG5, "5")

        fForm.l1DG6.Text = ini.ReadString("Values", "l1DG6", "")
        mMain.SetColor(fForm.l1DG6, "6")

        fForm.l1GD1.Text = ini.ReadString("Values", "l1GD1", "")
        mMain.SetColor(fForm.l1GD1, "1")

        fForm.l1GD2.Text = ini.ReadString("Values", "l1GD2", "")
        mMain.SetColor(fForm.l1GD2, "2")

        fForm.l1GD3.Text = ini.ReadString("Values", "l1GD3", "")
        mMain.SetColor(fForm.l1GD3, "3")

        fForm.l1GD4.Text = ini.ReadString("Values", "l1GD4", "")
        mMain.SetColor(fForm.l1GD4, "4")

        fForm.l1GD5.Text = ini.ReadString("Values", "l1GD5", "")
        mMain.SetColor(fForm.l1GD5, "5")

        fForm.l1GD6.Text = ini.ReadString("Values", "l1GD6", "")
        mMain.SetColor(fForm.l1GD6, "6")

        fForm.l1R1.Text = ini.ReadString("Values", "l1R1", "")
        mMain.SetColor(fForm.l1R1, "1")

        fForm.l1R2.Text = ini.ReadString("Values", "l1R2", "")
        mMain.SetColor(fForm.l1R2, "2")

        fForm.l1R3.Text = ini.ReadString("Values", "l1R3", "")
        mMain.SetColor(fForm.l1R3, "3")

        fForm.l1R4.Text = ini.ReadString("Values", "l1R4", "")
        mMain.SetColor(fForm.l1R4, "4")

        fForm.l1R5.Text = ini.ReadString("Values", "l1R5", "")
        mMain.SetColor(fForm.l1R5, "5")

        fForm.l1R6.Text = ini.ReadString("Values", "l1R6", "")
        mMain.SetColor(fForm.l1R6, "6")

        ' The second sheet's SN group.
        fForm.l1SN1.Text = ini.ReadString("Values", "l1SN1", "")
        mMain.SetColor(fForm.l1SN1, "1")

        fForm.l1SN2.Text = ini.ReadString("Values", "l1SN2", "")
        mMain.SetColor(fForm.l1SN2, "2")

        fForm.l1SN3.Text = ini.ReadString("Values", "l1SN3", "")
        mMain.SetColor(fForm.l1SN3, "3")

        fForm.l1SN4.Text = ini.ReadString("Values", "l1SN4", "")
        mMain.SetColor(fForm.l1SN4, "4")

        fForm.l1SN5.Text = ini.ReadString("Values", "l1SN5", "")
        mMain.SetColor(fForm.l1SN5, "5")

        fForm.l1SN6.Text = ini.ReadString("Values", "l1SN6", "")
        mMain.SetColor(fForm.l1SN6, "6")

        fForm.l1G1.Text = ini.ReadString("Values", "l1G1", "")
        mMain.SetColor(fForm.l1G1, "1")

        fForm.l1G2.Text = ini.ReadString("Values", "l1G2", "")
        mMain.SetColor(fForm.l1G2, "2")

        fForm.l1G3.Text = ini.ReadString("Values", "l1G3", "")
        mMain.SetColor(fForm.l1G3, "3")

        fForm.l1G4.Text = ini.ReadString("Values", "l1G4", "")
        mMain.SetColor(fForm.l1G4, "4")

        fForm.l1G5.Text = ini.ReadString("Values", "l1G5", "")
        mMain.SetColor(fForm.l1G5, "5")

        fForm.l1G6.Text = ini.ReadString("Values", "l1G6", "")
        mMain.SetColor(fForm.l1G6, "6")

        fForm.l1N1.Text = ini.ReadString("Values", "l1N1", "")
        mMain.SetColor(fForm.l1N1, "1")

        fForm.l1N2.Text = ini.ReadString("Values", "l1N2", "")
        mMain.SetColor(fForm.l1N2, "2")

        fForm.l1N3.Text = ini.ReadString("Values", "l1N3", "")
        mMain.SetColor(fForm.l1N3, "3")

        fForm.l1N4.Text = ini.ReadString("Values", "l1N4", "")
        mMain.SetColor(fForm.l1N4, "4")

        fForm.l1N5.Text = ini.ReadString("Values", "l1N5", "")
        mMain.SetColor(fForm.l1N5, "5")

        fForm.l1N6.Text = ini.ReadString("Values", "l1N6", "")
        mMain.SetColor(fForm.l1N6, "6")

        fForm.l1DMax.Text = ini.ReadString("Values", "l1DMax", "")
        mMain.SetColor(fForm.l1DMax, "Max")

        fForm.l1DMin.Text = ini.ReadString("Values", "l1DMin", "")
        mMain.SetColor(fForm.l1DMin, "Min")

        fForm.l1SMax.Text = ini.ReadString("Values", "l1SMax", "")
        mMain.SetColor(fForm.l1SMax, "Max")

        fForm.l1SMin.Text = ini.ReadString("Values", "l1SMin", "")
        mMain.SetColor(fForm.l1SMin, "Min")

        fForm.l1GMax.Text = ini.ReadString("Values", "l1GMax", "")
        mMain.SetColor(fForm.l1GMax, "Max")

        fForm.l1GMin.Text = ini.ReadString("Values", "l1GMin", "")
        mMain.SetColor(fForm.l1GMin, "Min")

        fForm.l1DGMax.Text = ini.ReadString("Values", "l1DGMax", "")
        mMain.SetColor(fForm.l1DGMax, "Max")

        fForm.l1DGMin.Text = ini.ReadString("Values", "l1DGMin", "")
        mMain.SetColor(fForm.l1DGMin, "Min")

        fForm.l1GDMax.Text = ini.ReadString("Values", "l1GDMax", "")
        mMain.SetColor(fForm.l1GDMax, "Max")

        fForm.l1GDMin.Text = ini.ReadString("Values", "l1GDMin", "")
        mMain.SetColor(fForm.l1GDMin, "Min")

        fForm.l1RMax.Text = ini.ReadString("Values", "l1RMax", "")
        mMain.SetColor(fForm.l1RMax, "Max")

        fForm.l1RMin.Text = ini.ReadString("Values", "l1RMin", "")
        mMain.SetColor(fForm.l1RMin, "Min")

        ' The control l1SNmax is filled from key "l1SNMax" and then passed to SetColor as "Max".
        fForm.l1SNmax.Text = ini.ReadString("Values", "l1SNMax", "")
        mMain.SetColor(fForm.l1SNmax, "Max")

        fForm.l1SNMin.Text = ini.ReadString("Values", "l1SNMin", "")
        mMain.SetColor(fForm.l1SNMin, "Min")

        fForm.l1NMax.Text = ini.ReadString("Values", "l1NMax", "")
        mMain.SetColor(fForm.l1NMax, "Max")

        fForm.l1NMin.Text = ini.ReadString("Values", "l1NMin", "")
        mMain.SetColor(fForm.l1NMin, "Min")

        fForm.l1D2para.Text = ini.ReadString("Values", "l1D2para", "")
        mMain.SetColor(fForm.l1D2para, "2para")

        fForm.l1DTriling.Text = ini.ReadString("Values", "l1DTriling", "")
        mMain.SetColor(fForm.l1DTriling, "Triling")

        fForm.l1DKenta.Text = ini.ReadString("Values", "l1DKenta", "")
        mMain.SetColor(fForm.l1DKenta, "Kenta")

        fForm.l1S2para.Text = ini.ReadString("Values", "l1S2para", "")
        mMain.SetColor(fForm.l1S2para, "2para")

        fForm.l1STriling.Text = ini.ReadString("Values", "l1STriling", "")
        mMain.SetColor(fForm.l1STriling, "Triling")

        fForm.l1SKenta.Text = ini.ReadString("Values", "l1SKenta", "")
        mMain.SetColor(fForm.l1SKenta, "Kenta")

        fForm.l1DG2para.Text = ini.ReadString("Values", "l1DG2para", "")
        mMain.SetColor(fForm.l1DG2para, "2para")

        fForm.l1DGTriling.Text = ini.ReadString("Values", "l1DGTriling", "")
        mMain.SetColor(fForm.l1DGTriling, "Triling")

        fForm.l1DGKenta.Text = ini.ReadString("Values", "l1DGKenta", "")
        mMain.SetColor(fForm.l1DGKenta, "Kenta")

        fForm.l1GD2para.Text = ini.ReadString("Values", "l1GD2para", "")
        mMain.SetColor(fForm.l1GD2para, "2para")

        fForm.l1GDTriling.Text = ini.ReadString("Values", "l1GDTriling", "")
        mMain.SetColor(fForm.l1GDTriling, "Triling")

        fForm.l1GDKenta.Text = ini.ReadString("Values", "l1GDKenta", "")
        mMain.SetColor(fForm.l1GDKenta, "Kenta")

        fForm.l1G2para.Text = ini.ReadString("Values", "l1G2para", "")
        mMain.SetColor(fForm.l1G2para, "2para")

        fForm.l1GTriling.Text = ini.ReadString("Values", "l1GTriling", "")
        mMain.SetColor(fForm.l1GTriling, "Triling")

        fForm.l1GKenta.Text = ini.ReadString("Values", "l1GKenta", "")
        mMain.SetColor(fForm.l1GKenta, "Kenta")

        fForm.l1R2para.Text = ini.ReadString("Values", "l1R2para", "")
        mMain.SetColor(fForm.l1R2para, "2para")

        fForm.l1RTriling.Text = ini.ReadString("Values", "l1RTriling", "")
        mMain.SetColor(fForm.l1RTriling, "Triling")

        fForm.l1RKenta.Text = ini.ReadString("Values", "l1RKenta", "")
        mMain.SetColor(fForm.l1RKenta, "Kenta")

        fForm.l1SN2para.Text = ini.ReadString("Values", "l1SN2para", "")
        mMain.SetColor(fForm.l1SN2para, "2para")

        fForm.l1SNTriling.Text = ini.ReadString("Values", "l1SNTriling", "")
        mMain.SetColor(fForm.l1SNTriling, "Triling")

        fForm.l1SNKenta.Text = ini.ReadString("Values", "l1SNKenta", "")
        mMain.SetColor(fForm.l1SNKenta, "Kenta")

        fForm.l1N2para.Text = ini.ReadString("Values", "l1N2para", "")
        mMain.SetColor(fForm.l1N2para, "2para")

        fForm.l1NTriling.Text = ini.ReadString("Values", "l1NTriling", "")
        mMain.SetColor(fForm.l1NTriling, "Triling")

        fForm.l1NKenta.Text = ini.ReadString("Values", "l1NKenta", "")
        mMain.SetColor(fForm.l1NKenta, "Kenta")

        fForm.l1DFul.Text = ini.ReadString("Values", "l1DFul", "")
        mMain.SetColor(fForm.l1DFul, "Ful")

        fForm.l1DKare.Text = ini.ReadString("Values", "l1DKare", "")
        mMain.SetColor(fForm.l1DKare, "Kare")

        fForm.l1DYamb.Text = ini.ReadString("Values", "l1DYamb", "")
        mMain.SetColor(fForm.l1DYamb, "Yamb")

        fForm.l1SFul.Text = ini.ReadString("Values", "l1SFul", "")
        mMain.SetColor(fForm.l1SFul, "Ful")

        fForm.l1SKare.Text = ini.ReadString("Values", "l1SKare", "")
        mMain.SetColor(fForm.l1SKare, "Kare")

        fForm.l1SYamb.Text = ini.ReadString("Values", "l1SYamb", "")
        mMain.SetColor(fForm.l1SYamb, "Yamb")

        fForm.l1DGFul.Text = ini.ReadString("Values", "l1DGFul", "")
        mMain.SetColor(fForm.l1DGFul, "Ful")

        fForm.l1DGKare.Text = ini.ReadString("Values", "l1DGKare", "")
        mMain.SetColor(fForm.l1DGKare, "Kare")

        fForm.l1DGYamb.Text = ini.ReadString("Values", "l1DGYamb", "")
        mMain.SetColor(fForm.l1DGYamb, "Yamb")

        fForm.l1GDFul.Text = ini.ReadString("Values", "l1GDFul", "")
        mMain.SetColor(fForm.l1GDFul, "Ful")

        fForm.l1GDKare.Text = ini.ReadString("Values", "l1GDKare", "")
        mMain.SetColor(fForm.l1GDKare, "Kare")

        fForm.l1GDYamb.Text = ini.ReadString("Values", "l1GDYamb", "")
        mMain.SetColor(fForm.l1GDYamb, "Yamb")

        fForm.l1GFul.Text = ini.ReadString("Values", "l1GFul", "")
        mMain.SetColor(fForm.l1GFul, "Ful")

        ' The control l1Gkare is filled from key "l1GKare".
        fForm.l1Gkare.Text = ini.ReadString("Values", "l1GKare", "")
        mMain.SetColor(fForm.l1Gkare, "Kare")

        fForm.l1GYamb.Text = ini.ReadString("Values", "l1GYamb", "")
        mMain.SetColor(fForm.l1GYamb, "Yamb")

        fForm.l1RFul.Text = ini.ReadString("Values", "l1RFul", "")
        mMain.SetColor(fForm.l1RFul, "Ful")

        fForm.l1RKare.Text = ini.ReadString("Values", "l1RKare", "")
        mMain.SetColor(fForm.l1RKare, "Kare")

        fForm.l1RYamb.Text = ini.ReadString("Values", "l1RYamb", "")
        mMain.SetColor(fForm.l1RYamb, "Yamb")

        fForm.l1SNFul.Text = ini.ReadString("Values", "l1SNFul", "")
        mMain.SetColor(fForm.l1SNFul, "Ful")

        fForm.l1SNKare.Text = ini.ReadString("Values", "l1SNKare", "")
        mMain.SetColor(fForm.l1SNKare, "Kare")

        fForm.l1SNYamb.Text = ini.ReadString("Values", "l1SNYamb", "")
        mMain.SetColor(fForm.l1SNYamb, "Yamb")

        fForm.l1NFul.Text = ini.ReadString("Values", "l1NFul", "")
        mMain.SetColor(fForm.l1NFul, "Ful")

        fForm.l1NKare.Text = ini.ReadString("Values", "l1NKare", "")
        mMain.SetColor(fForm.l1NKare, "Kare")

        fForm.l1NYamb.Text = ini.ReadString("Values", "l1NYamb", "")
        mMain.SetColor(fForm.l1NYamb, "Yamb")

        ' The second sheet's sums, defaulting to "0".
        fForm.l1ZD.Text = ini.ReadString("Values", "l1ZD", "0")
        fForm.l1Z2D.Text = ini.ReadString("Values", "l1Z2D", "0")
        fForm.l1Z3D.Text = ini.ReadString("Values", "l1Z3D", "0")
        fForm.l1ZS.Text = ini.ReadString("Values", "l1ZS", "0")
        fForm.l1Z2S.Text = ini.ReadString("Values", "l1Z2S", "0")
        fForm.l1Z3S.Text = ini.ReadString("Values", "l1Z3S", "0")
        fForm.l1ZDG.Text = ini.ReadString("Values", "l1ZDG", "0")
        fForm.l1Z2DG.Text = ini.ReadString("Values", "l1Z2DG", "0")
        fForm.l1Z3DG.Text = ini.ReadString("Values", "l1Z3DG", "0")
        fForm.l1ZGD.Text = ini.ReadString("Values", "l1ZGD", "0")
        fForm.l1Z2GD.Text = ini.ReadString("Values", "l1Z2GD", "0")
        fForm.l1Z3GD.Text = ini.ReadString("Values", "l1Z3GD", "0")
        fForm.l1ZG.Text = ini.ReadString("Values", "l1ZG", "0")
        ' The control l1Z2g is filled from key "l1Z2G".
        fForm.l1Z2g.Text = ini.ReadString("Values", "l1Z2G", "0")
        fForm.l1Z3G.Text = ini.ReadString("Values", "l1Z3G", "0")
        fForm.l1ZR.Text = ini.ReadString("Values", "l1ZR", "0")
        fForm.l1Z2R.Text = ini.ReadString("Values", "l1Z2R", "0")
        fForm.l1Z3R.Text = ini.ReadString("Values", "l1Z3R", "0")
        fForm.l1ZSN.Text = ini.ReadString("Values", "l1ZSN", "0")
        fForm.l1Z2SN.Text = ini.ReadString("Values", "l1Z2SN", "0")
        fForm.l1Z3SN.Text = ini.ReadString("Values", "l1Z3SN", "0")
        fForm.l1ZN.Text = ini.ReadString("Values", "l1ZN", "0")
        fForm.l1Z2N.Text = ini.ReadString("Values", "l1Z2N", "0")
        fForm.l1Z3N.Text = ini.ReadString("Values", "l1Z3N", "0")
        fForm.l1Zbir1.Text = ini.ReadString("Values", "l1Zbir1", "0")
        fForm.l1Zbir2.Text = ini.ReadString("Values", "l1Zbir2", "0")
        fForm.l1Zbir3.Text = ini.ReadString("Values", "l1Zbir3", "0")
        fForm.l1ZBIR.Text = ini.ReadString("Values", "l1ZBIR", "0")

        ' The Boolean is restored with CBool, False when the key is absent.
        mMain.Upisano = CBool(ini.ReadString("Other", "Upisano", CStr(False)))
        ' CInt on the stored text, with a fallback of "224". For example "200" gives 200. The next
        ' line reads the same key again as text for lPotezi.
        mMain.BrPoteza = CInt(ini.ReadString("Other", "BrPoteza", "224"))
        fForm.lPotezi.Text = ini.ReadString("Other", "BrPoteza", "224")


        ' The clock and lBacanje labels fall back to "00" and "0".
        fForm.lHour.Text = ini.ReadString("Other", "Hour", "00")
        fForm.lMinute.Text = ini.ReadString("Other", "Minute", "00")
        fForm.lSecond.Text = ini.ReadString("Other", "Second", "00")
        fForm.lBacanje.Text = ini.ReadString("Other", "lBacanje", "0")

        ' The dice-area images are cleared before Tags and Texts are restored.
        fForm.l1.Image = Nothing
        fForm.l2.Image = Nothing
        fForm.l3.Image = Nothing
        fForm.l4.Image = Nothing
        fForm.l5.Image = Nothing

        fForm.lB1.Image = Nothing
        fForm.lB2.Image = Nothing
        fForm.lB3.Image = Nothing
        fForm.lB4.Image = Nothing
        fForm.lB5.Image = Nothing
        fForm.lB6.Image = Nothing

        ' The Tag and then the Text of l1 to l5 come from the same key, so each control's Text
        ' matches its Tag after the load.
        fForm.l1.Tag = ini.ReadString("Other", "l1", "")
        fForm.l2.Tag = ini.ReadString("Other", "l2", "")
        fForm.l3.Tag = ini.ReadString("Other", "l3", "")
        fForm.l4.Tag = ini.ReadString("Other", "l4", "")
        fForm.l5.Tag = ini.ReadString("Other", "l5", "")

        fForm.l1.Text = ini.ReadString("Other", "l1", "")
        fForm.l2.Text = ini.ReadString("Other", "l2", "")
        fForm.l3.Text = ini.ReadString("Other", "l3", "")
        fForm.l4.Text = ini.ReadString("Other", "l4", "")
        fForm.l5.Text = ini.ReadString("Other", "l5", "")

        ' lB1 to lB6 are restored the same way, Tag first and then Text.
        fForm.lB1.Tag = ini.ReadString("Other", "lB1", "")
        fForm.lB2.Tag = ini.ReadString("Other", "lB2", "")
        fForm.lB3.Tag = ini.ReadString("Other", "lB3", "")
        fForm.lB4.Tag = ini.ReadString("Other", "lB4", "")
        fForm.lB5.Tag = ini.ReadString("Other", "lB5", "")
        fForm.lB6.Tag = ini.ReadString("Other", "lB6", "")

        fForm.lB1.Text = ini.ReadString("Other", "lB1", "")
        fForm.lB2.Text = ini.ReadString("Other", "lB2", "")
        fForm.lB3.Text = ini.ReadString("Other", "lB3", "")
        fForm.lB4.Text = ini.ReadString("Other", "lB4", "")
        fForm.lB5.Text = ini.ReadString("Other", "lB5", "")
        fForm.lB6.Text = ini.ReadString("Other", "lB6", "")

        ' The button comes back enabled when the key is absent.
        fForm.cBacaj.Enabled = CBool(ini.ReadString("Other", "cBacaj.Enabled", CStr(True)))

        ' Both SN panels come back hidden when the keys are absent. Text that CBool cannot parse
        ' sends control to ErrorHandler.
        fForm.SN.Visible = CBool(ini.ReadString("Other", "SN.Visible", CStr(False)))
        fForm.SN1.Visible = CBool(ini.ReadString("Other", "SN1.Visible", CStr(False)))


        ' Najava and SlNajava are restored into mMain, each False when absent.
        mMain.Najava = CBool(ini.ReadString("Other", "Najava", CStr(False)))
        mMain.SlNajava = CBool(ini.ReadString("Other", "SlNajava", CStr(False)))


        ' Player names fall back to "Player".
        fForm.lPlayer.Text = ini.ReadString("Other", "lPlayer", "Player")
        fForm.lPlayer2.Text = ini.ReadString("Other", "lPlayer2", "Player")

        ' Picture box visibility falls back to shown for pct1 and hidden for pct2.
        fForm.pct1.Visible = CBool(ini.ReadString("Other", "pct1.Visible", CStr(True)))
        fForm.pct2.Visible = CBool(ini.ReadString("Other", "pct2.Visible", CStr(False)))

        ' Normal end: reset the cursor and skip the handler.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
ErrorHandler:
        ' Shows the error and ends. Any controls after the failing line keep their pre-load state.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes an fYamb1 game, which has a single sheet: the same 140 unprefixed "Values" keys as
    ''' Save2Game's first sheet, then a shorter "Other" section. That section holds the Tags of l1
    ''' to l5 and lB1 to lB6, Najava and SlNajava, the cBacaj state, SN visibility and one player
    ''' name. LoadGame reads these keys back.
    ''' </summary>
    Public Sub SaveGame(ByVal fForm As fYamb1)
        ' Errors from any write below jump to ErrorHandler.
        On Error GoTo ErrorHandler

        ' The wait cursor while writing, restored on both exits.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' A new IniFile replaces the shared one for this save.
        ini = Nothing
        ini = New IniFile

        ' The file path is set before any write.
        ini.FileName = sIniPath


        ' 48 number-row keys in eight groups of six, the same names Save2Game uses for its first
        ' sheet.
        ini.WriteString("Values", "lD1", fForm.lD1.Text)
        ini.WriteString("Values", "lD2", fForm.lD2.Text)
        ini.WriteString("Values", "lD3", fForm.lD3.Text)
        ini.WriteString("Values", "lD4", fForm.lD4.Text)
        ini.WriteString("Values", "lD5", fForm.lD5.Text)
        ini.WriteString("Values", "lD6", fForm.lD6.Text)
        ini.WriteString("Values", "lS1", fForm.lS1.Text)
        ini.WriteString("Values", "lS2", fForm.lS2.Text)
        ini.WriteString("Values", "lS3", fForm.lS3.Text)
        ini.WriteString("Values", "lS4", fForm.lS4.Text)
        ini.WriteString("Values", "lS5", fForm.lS5.Text)
        ini.WriteString("Values", "lS6", fForm.lS6.Text)
        ini.WriteString("Values", "lDG1", fForm.lDG1.Text)
        ini.WriteString("Values", "lDG2", fForm.lDG2.Text)
        ini.WriteString("Values", "lDG3", fForm.lDG3.Text)
        ini.WriteString("Values", "lDG4", fForm.lDG4.Text)
        ini.WriteString("Values", "lDG5", fForm.lDG5.Text)
        ini.WriteString("Values", "lDG6", fForm.lDG6.Text)
        ini.WriteString("Values", "lGD1", fForm.lGD1.Text)
        ini.WriteString("Values", "lGD2", fForm.lGD2.Text)
        ini.WriteString("Values", "lGD3", fForm.lGD3.Text)
        ini.WriteString("Values", "lGD4", fForm.lGD4.Text)
        ini.WriteString("Values", "lGD5", fForm.lGD5.Text)
        ini.WriteString("Values", "lGD6", fForm.lGD6.Text)
        ini.WriteString("Values", "lG1", fForm.lG1.Text)
        ini.WriteString("Values", "lG2", fForm.lG2.Text)
        ini.WriteString("Values", "lG3", fForm.lG3.Text)
        ini.WriteString("Values", "lG4", fForm.lG4.Text)
        ini.WriteString("Values", "lG5", fForm.lG5.Text)
        ini.WriteString("Values", "lG6", fForm.lG6.Text)
        ini.WriteString("Values", "lR1", fForm.lR1.Text)
        ini.WriteString("Values", "lR2", fForm.lR2.Text)
        ini.WriteString("Values", "lR3", fForm.lR3.Text)
        ini.WriteString("Values", "lR4", fForm.lR4.Text)
        ini.WriteString("Values", "lR5", fForm.lR5.Text)
        ini.WriteString("Values", "lR6", fForm.lR6.Text)
        ini.WriteString("Values", "lN1", fForm.lN1.Text)
        ini.WriteString("Values", "lN2", fForm.lN2.Text)
        ini.WriteString("Values", "lN3", fForm.lN3.Text)
        ini.WriteString("Values", "lN4", fForm.lN4.Text)
        ini.WriteString("Values", "lN5", fForm.lN5.Text)
        ini.WriteString("Values", "lN6", fForm.lN6.Text)
        ' The SN group's six number-row cells.
        ini.WriteString("Values", "lSN1", fForm.lSN1.Text)
        ini.WriteString("Values", "lSN2", fForm.lSN2.Text)
        ini.WriteString("Values", "lSN3", fForm.lSN3.Text)
        ini.WriteString("Values", "lSN4", fForm.lSN4.Text)
        ini.WriteString("Values", "lSN5", fForm.lSN5.Text)
        ini.WriteString("Values", "lSN6", fForm.lSN6.Text)
        ' Max/Min, 2para/Triling, Kenta/Ful and Kare/Yamb follow, 16 keys each, in the same order
        ' as in Save2Game.
        ini.WriteString("Values", "lDMax", fForm.lDMax.Text)
        ini.WriteString("Values", "lDMin", fForm.lDMin.Text)
        ini.WriteString("Values", "lSMax", fForm.lSMax.Text)
        ini.WriteString("Values", "lSMin", fForm.lSMin.Text)
        ini.WriteString("Values", "lDGMax", fForm.lDGMax.Text)
        ini.WriteString("Values", "lDGMin", fForm.lDGMin.Text)
        ini.WriteString("Values", "lGDMax", fForm.lGDMax.Text)
        ini.WriteString("Values", "lGDMin", fForm.lGDMin.Text)
        ini.WriteString("Values", "lGMax", fForm.lGMax.Text)
        ini.WriteString("Values", "lGMin", fForm.lGMin.Text)
        ini.WriteString("Values", "lRMax", fForm.lRMax.Text)
        ini.WriteString("Values", "lRMin", fForm.lRMin.Text)
        ini.WriteString("Values", "lNMax", fForm.lNMax.Text)
        ini.WriteString("Values", "lNMin", fForm.lNMin.Text)
        ini.WriteString("Values", "lSNMax", fForm.lSNMax.Text)
        ini.WriteString("Values", "lSNMin", fForm.lSNMin.Text)
        ini.WriteString("Values", "lD2para", fForm.lD2para.Text)
        ini.WriteString("Values", "lDTriling", fForm.lDTriling.Text)
        ini.WriteString("Values", "lS2para", fForm.lS2para.Text)
        ini.WriteString("Values", "lSTriling", fForm.lSTriling.Text)
        ini.WriteString("Values", "lDG2para", fForm.lDG2para.Text)
        ini.WriteString("Values", "lDGTriling", fForm.lDGTriling.Text)
        ini.WriteString("Values", "lGD2para", fForm.lGD2para.Text)
        ini.WriteString("Values", "lGDTriling", fForm.lGDTriling.Text)
        ini.WriteString("Values", "lG2para", fForm.lG2para.Text)
        ini.WriteString("Values", "lGTriling", fForm.lGTriling.Text)
        ini.WriteString("Values", "lR2para", fForm.lR2para.Text)
        ini.WriteString("Values", "lRTriling", fForm.lRTriling.Text)
        ini.WriteString("Values", "lN2para", fForm.lN2para.Text)
        ini.WriteString("Values", "lNTriling", fForm.lNTriling.Text)
        ini.WriteString("Values", "lSN2para", fForm.lSN2para.Text)
        ini.WriteString("Values", "lSNTriling", fForm.lSNTriling.Text)
        ini.WriteString("Values", "lDKenta", fForm.lDKenta.Text)
        ini.WriteString("Values", "lDFul", fForm.lDFul.Text)
        ini.WriteString("Values", "lSKenta", fForm.lSKenta.Text)
        ini.WriteString("Values", "lSFul", fForm.lSFul.Text)
        ini.WriteString("Values", "lDGKenta", fForm.lDGKenta.Text)
        ini.WriteString("Values", "lDGFul", fForm.lDGFul.Text)
        ini.WriteString("Values", "lGDKenta", fForm.lGDKenta.Text)
        ini.WriteString("Values", "lGDFul", fForm.lGDFul.Text)
        ini.WriteString("Values", "lGKenta", fForm.lGKenta.Text)
        ini.WriteString("Values", "lGFul", fForm.lGFul.Text)
        ini.WriteString("Values", "lRKenta", fForm.lRKenta.Text)
        ini.WriteString("Values", "lRFul", fForm.lRFul.Text)
        ini.WriteString("Values", "lNKenta", fForm.lNKenta.Text)
        ini.WriteString("Values", "lNFul", fForm.lNFul.Text)
        ini.WriteString("Values", "lSNKenta", fForm.lSNKenta.Text)
        ini.WriteString("Values", "lSNFul", fForm.lSNFul.Text)
        ini.WriteString("Values", "lDKare", fForm.lDKare.Text)
        ini.WriteString("Values", "lDYamb", fForm.lDYamb.Text)
        ini.WriteString("Values", "lSKare", fForm.lSKare.Text)
        ini.WriteString("Values", "lSYamb", fForm.lSYamb.Text)
        ini.WriteString("Values", "lDGKare", fForm.lDGKare.Text)
        ini.WriteString("Values", "lDGYamb", fForm.lDGYamb.Text)
        ini.WriteString("Values", "lGDKare", fForm.lGDKare.Text)
        ini.WriteString("Values", "lGDYamb", fForm.lGDYamb.Text)
        ini.WriteString("Values", "lGKare", fForm.lGKare.Text)
        ini.WriteString("Values", "lGYamb", fForm.lGYamb.Text)
        ini.WriteString("Values", "lRKare", fForm.lRKare.Text)
        ini.WriteString("Values", "lRYamb", fForm.lRYamb.Text)
        ini.WriteString("Values", "lNKare", fForm.lNKare.Text)
        ini.WriteString("Values", "lNYamb", fForm.lNYamb.Text)
        ini.WriteString("Values", "lSNKare", fForm.lSNKare.Text)
        ini.WriteString("Values", "lSNYamb", fForm.lSNYamb.Text)
        ' 24 sum keys and then the four totals. LoadGame reads all of them with a "0" default.
        ini.WriteString("Values", "lZD", fForm.lZD.Text)
        ini.WriteString("Values", "lZ2D", fForm.lZ2D.Text)
        ini.WriteString("Values", "lZ3D", fForm.lZ3D.Text)
        ini.WriteString("Values", "lZS", fForm.lZS.Text)
        ini.WriteString("Values", "lZ2S", fForm.lZ2S.Text)
        ini.WriteString("Values", "lZ3S", fForm.lZ3S.Text)
        ini.WriteString("Values", "lZDG", fForm.lZDG.Text)
        ini.WriteString("Values", "lZ2DG", fForm.lZ2DG.Text)
        ini.WriteString("Values", "lZ3DG", fForm.lZ3DG.Text)
        ini.WriteString("Values", "lZGD", fForm.lZGD.Text)
        ini.WriteString("Values", "lZ2GD", fForm.lZ2GD.Text)
        ini.WriteString("Values", "lZ3GD", fForm.lZ3GD.Text)
        ini.WriteString("Values", "lZG", fForm.lZG.Text)
        ini.WriteString("Values", "lZ2G", fForm.lZ2G.Text)
        ini.WriteString("Values", "lZ3G", fForm.lZ3G.Text)
        ini.WriteString("Values", "lZR", fForm.lZR.Text)
        ini.WriteString("Values", "lZ2R", fForm.lZ2R.Text)
        ini.WriteString("Values", "lZ3R", fForm.lZ3R.Text)
        ini.WriteString("Values", "lZN", fForm.lZN.Text)
        ini.WriteString("Values", "lZ2N", fForm.lZ2N.Text)
        ini.WriteString("Values", "lZ3N", fForm.lZ3N.Text)
        ini.WriteString("Values", "lZSN", fForm.lZSN.Text)
        ini.WriteString("Values", "lZ2SN", fForm.lZ2SN.Text)
        ini.WriteString("Values", "lZ3SN", fForm.lZ3SN.Text)
        ini.WriteString("Values", "lZbir1", fForm.lZbir1.Text)
        ini.WriteString("Values", "lZbir2", fForm.lZbir2.Text)
        ini.WriteString("Values", "lZbir3", fForm.lZbir3.Text)
        ini.WriteString("Values", "lZBIR", fForm.lZBIR.Text)


        ' Upisano and BrPoteza are stored as text. LoadGame's fallback for the counter is "112",
        ' half the two-sheet forms' "224".
        ini.WriteString("Other", "Upisano", CStr(mMain.Upisano))
        ini.WriteString("Other", "BrPoteza", CStr(mMain.BrPoteza))
        ' The clock and lBacanje texts.
        ini.WriteString("Other", "Hour", fForm.lHour.Text)
        ini.WriteString("Other", "Minute", fForm.lMinute.Text)
        ini.WriteString("Other", "Second", fForm.lSecond.Text)
        ini.WriteString("Other", "lBacanje", fForm.lBacanje.Text)


        ' Tags of l1 to l5, converted with CStr.
        ini.WriteString("Other", "l1", CStr(fForm.l1.Tag))
        ini.WriteString("Other", "l2", CStr(fForm.l2.Tag))
        ini.WriteString("Other", "l3", CStr(fForm.l3.Tag))
        ini.WriteString("Other", "l4", CStr(fForm.l4.Tag))
        ini.WriteString("Other", "l5", CStr(fForm.l5.Tag))

        ' Tags of lB1 to lB6. LoadGame restores each into both Tag and Text.
        ini.WriteString("Other", "lB1", CStr(fForm.lB1.Tag))
        ini.WriteString("Other", "lB2", CStr(fForm.lB2.Tag))
        ini.WriteString("Other", "lB3", CStr(fForm.lB3.Tag))
        ini.WriteString("Other", "lB4", CStr(fForm.lB4.Tag))
        ini.WriteString("Other", "lB5", CStr(fForm.lB5.Tag))
        ini.WriteString("Other", "lB6", CStr(fForm.lB6.Tag))


        ' Here the two mMain flags are written before the button state, the reverse of Save2Game.
        ' Keys make the order irrelevant.
        ini.WriteString("Other", "Najava", CStr(mMain.Najava))
        ini.WriteString("Other", "SlNajava", CStr(mMain.SlNajava))

        ' The button's Enabled state and SN's visibility, stored as "True"/"False".
        ini.WriteString("Other", "cBacaj.Enabled", CStr(fForm.cBacaj.Enabled))
        ini.WriteString("Other", "SN.Visible", CStr(fForm.SN.Visible))
        ' A single player name is stored for this form.
        ini.WriteString("Other", "lPlayer", fForm.lPlayer.Text)

        ' Success path: reset the cursor and leave.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
ErrorHandler:
        ' Shows the error text; the sub returns without passing the error on.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        ' Resets the cursor on the error path.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Restores an fYamb1 game. The single sheet's cells are read and passed to SetColor with their
    ''' row tags, the sums default to "0", then the counter, clock, dice-area Tags and Texts, flags,
    ''' button state, SN visibility and player name are restored.
    ''' </summary>
    Public Sub LoadGame(ByVal fForm As fYamb1)
        On Error GoTo ErrorHandler

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        ini = Nothing
        ini = New IniFile

        ' The fresh IniFile gets its path just before the first read. Each cell's Text is set
        ' before the label goes to SetColor.
        ini.FileName = sIniPath
        fForm.lD1.Text = ini.ReadString("Values", "lD1", "")
        mMain.SetColor(fForm.lD1, "1")

        fForm.lD2.Text = ini.ReadString("Values", "lD2", "")
        mMain.SetColor(fForm.lD2, "2")

        fForm.lD3.Text = ini.ReadString("Values", "lD3", "")
        mMain.SetColor(fForm.lD3, "3")

        fForm.lD4.Text = ini.ReadString("Values", "lD4", "")
        mMain.SetColor(fForm.lD4, "4")

        fForm.lD5.Text = ini.ReadString("Values", "lD5", "")
        mMain.SetColor(fForm.lD5, "5")

        fForm.lD6.Text = ini.ReadString("Values", "lD6", "")
        mMain.SetColor(fForm.lD6, "6")

        fForm.lS1.Text = ini.ReadString("Values", "lS1", "")
        mMain.SetColor(fForm.lS1, "1")

        fForm.lS2.Text = ini.ReadString("Values", "lS2", "")
        mMain.SetColor(fForm.lS2, "2")

        fForm.lS3.Text = ini.ReadString("Values", "lS3", "")
        mMain.SetColor(fForm.lS3, "3")

        fForm.lS4.Text = ini.ReadString("Values", "lS4", "")
        mMain.SetColor(fForm.lS4, "4")

        fForm.lS5.Text = ini.ReadString("Values", "lS5", "")
        mMain.SetColor(fForm.lS5, "5")

        fForm.lS6.Text = ini.ReadString("Values", "lS6", "")
        mMain.SetColor(fForm.lS6, "6")

        fForm.lDG1.Text = ini.ReadString("Values", "lDG1", "")
        mMain.SetColor(fForm.lDG1, "1")

        fForm.lDG2.Text = ini.ReadString("Values", "lDG2", "")
        mMain.SetColor(fForm.lDG2, "2")

        fForm.lDG3.Text = ini.ReadString("Values", "lDG3", "")
        mMain.SetColor(fForm.lDG3, "3")

        fForm.lDG4.Text = ini.ReadString("Values", "lDG4", "")
        mMain.SetColor(fForm.lDG4, "4")

        fForm.lDG5.Text = ini.ReadString("Values", "lDG5", "")
        mMain.SetColor(fForm.lDG5, "5")

        fForm.lDG6.Text = ini.ReadString("Values", "lDG6", "")
        mMain.SetColor(fForm.lDG6, "6")

        fForm.lGD1.Text = ini.ReadString("Values", "lGD1", "")
        mMain.SetColor(fForm.lGD1, "1")

        fForm.lGD2.Text = ini.ReadString("Values", "lGD2", "")
        mMain.SetColor(fForm.lGD2, "2")

        fForm.lGD3.Text = ini.ReadString("Values", "lGD3", "")
        mMain.SetColor(fForm.lGD3, "3")

        fForm.lGD4.Text = ini.ReadString("Values", "lGD4", "")
        mMain.SetColor(fForm.lGD4, "4")

        fForm.lGD5.Text = ini.ReadString("Values", "lGD5", "")
        mMain.SetColor(fForm.lGD5, "5")

        fForm.lGD6.Text = ini.ReadString("Values", "lGD6", "")
        mMain.SetColor(fForm.lGD6, "6")

        fForm.lR1.Text = ini.ReadString("Values", "lR1", "")
        mMain.SetColor(fForm.lR1, "1")

        fForm.lR2.Text = ini.ReadString("Values", "lR2", "")
        mMain.SetColor(fForm.lR2, "2")

        fForm.lR3.Text = ini.ReadString("Values", "lR3", "")
        mMain.SetColor(fForm.lR3, "3")

        fForm.lR4.Text = ini.ReadString("Values", "lR4", "")
        mMain.SetColor(fForm.lR4, "4")

        fForm.lR5.Text = ini.ReadString("Values", "lR5", "")
        mMain.SetColor(fForm.lR5, "5")

        fForm.lR6.Text = ini.ReadString("Values", "lR6", "")
        mMain.SetColor(fForm.lR6, "6")

        ' The SN group, with tags "1" to "6" as for the other groups.
        fForm.lSN1.Text = ini.ReadString("Values", "lSN1", "")
        mMain.SetColor(fForm.lSN1, "1")

        fForm.lSN2.Text = ini.ReadString("Values", "lSN2", "")
        mMain.SetColor(fForm.lSN2, "2")

        fForm.lSN3.Text = ini.ReadString("Values", "lSN3", "")
        mMain.SetColor(fForm.lSN3, "3")

        fForm.lSN4.Text = ini.ReadString("Values", "lSN4", "")
        mMain.SetColor(fForm.lSN4, "4")

        fForm.lSN5.Text = ini.ReadString("Values", "lSN5", "")
        mMain.SetColor(fForm.lSN5, "5")

        fForm.lSN6.Text = ini.ReadString("Values", "lSN6", "")
        mMain.SetColor(fForm.lSN6, "6")

        fForm.lG1.Text = ini.ReadString("Values", "lG1", "")
        mMain.SetColor(fForm.lG1, "1")

        fForm.lG2.Text = ini.ReadString("Values", "lG2", "")
        mMain.SetColor(fForm.lG2, "2")

        fForm.lG3.Text = ini.ReadString("Values", "lG3", "")
        mMain.SetColor(fForm.lG3, "3")

        fForm.lG4.Text = ini.ReadString("Values", "lG4", "")
        mMain.SetColor(fForm.lG4, "4")

        fForm.lG5.Text = ini.ReadString("Values", "lG5", "")
        mMain.SetColor(fForm.lG5, "5")

        fForm.lG6.Text = ini.ReadString("Values", "lG6", "")
        mMain.SetColor(fForm.lG6, "6")

        fForm.lN1.Text = ini.ReadString("Values", "lN1", "")
        mMain.SetColor(fForm.lN1, "1")

        fForm.lN2.Text = ini.ReadString("Values", "lN2", "")
        mMain.SetColor(fForm.lN2, "2")

        fForm.lN3.Text = ini.ReadString("Values", "lN3", "")
        mMain.SetColor(fForm.lN3, "3")

        fForm.lN4.Text = ini.ReadString("Values", "lN4", "")
        mMain.SetColor(fForm.lN4, "4")

        fForm.lN5.Text = ini.ReadString("Values", "lN5", "")
        mMain.SetColor(fForm.lN5, "5")

        fForm.lN6.Text = ini.ReadString("Values", "lN6", "")
        mMain.SetColor(fForm.lN6, "6")

        ' Max and Min cells tagged "Max"/"Min". SN's pair is read before N's.
        fForm.lDMax.Text = ini.ReadString("Values", "lDMax", "")
        mMain.SetColor(fForm.lDMax, "Max")

        fForm.lDMin.Text = ini.ReadString("Values", "lDMin", "")
        mMain.SetColor(fForm.lDMin, "Min")

        fForm.lSMax.Text = ini.ReadString("Values", "lSMax", "")
        mMain.SetColor(fForm.lSMax, "Max")

        fForm.lSMin.Text = ini.ReadString("Values", "lSMin", "")
        mMain.SetColor(fForm.lSMin, "Min")

        fForm.lGMax.Text = ini.ReadString("Values", "lGMax", "")
        mMain.SetColor(fForm.lGMax, "Max")

        fForm.lGMin.Text = ini.ReadString("Values", "lGMin", "")
        mMain.SetColor(fForm.lGMin, "Min")

        fForm.lDGMax.Text = ini.ReadString("Values", "lDGMax", "")
        mMain.SetColor(fForm.lDGMax, "Max")

        fForm.lDGMin.Text = ini.ReadString("Values", "lDGMin", "")
        mMain.SetColor(fForm.lDGMin, "Min")

        fForm.lGDMax.Text = ini.ReadString("Values", "lGDMax", "")
        mMain.SetColor(fForm.lGDMax, "Max")

        fForm.lGDMin.Text = ini.ReadString("Values", "lGDMin", "")
        mMain.SetColor(fForm.lGDMin, "Min")

        fForm.lRMax.Text = ini.ReadString("Values", "lRMax", "")
        mMain.SetColor(fForm.lRMax, "Max")

        fForm.lRMin.Text = ini.ReadString("Values", "lRMin", "")
        mMain.SetColor(fForm.lRMin, "Min")

        fForm.lSNMax.Text = ini.ReadString("Values", "lSNMax", "")
        mMain.SetColor(fForm.lSNMax, "Max")

        fForm.lSNMin.Text = ini.ReadString("Values", "lSNMin", "")
        mMain.SetColor(fForm.lSNMin, "Min")

        fForm.lNMax.Text = ini.ReadString("Values", "lNMax", "")
        mMain.SetColor(fForm.lNMax, "Max")

        fForm.lNMin.Text = ini.ReadString("Values", "lNMin", "")
        mMain.SetColor(fForm.lNMin, "Min")

        ' 2para, Triling and Kenta, three per group.
        fForm.lD2para.Text = ini.ReadString("Values", "lD2para", "")
        mMain.SetColor(fForm.lD2para, "2para")

        fForm.lDTriling.Text = ini.ReadString("Values", "lDTriling", "")
        mMain.SetColor(fForm.lDTriling, "Triling")

        fForm.lDKenta.Text = ini.ReadString("Values", "lDKenta", "")
        mMain.SetColor(fForm.lDKenta, "Kenta")

        fForm.lS2para.Text = ini.ReadString("Values", "lS2para", "")
        mMain.SetColor(fForm.lS2para, "2para")

        fForm.lSTriling.Text = ini.ReadString("Values", "lSTriling", "")
        mMain.SetColor(fForm.lSTriling, "Triling")

        fForm.lSKenta.Text = ini.ReadString("Values", "lSKenta", "")
        mMain.SetColor(fForm.lSKenta, "Kenta")

        fForm.lDG2para.Text = ini.ReadString("Values", "lDG2para", "")
        mMain.SetColor(fForm.lDG2para, "2para")

        fForm.lDGTriling.Text = ini.ReadString("Values", "lDGTriling", "")
        mMain.SetColor(fForm.lDGTriling, "Triling")

        fForm.lDGKenta.Text = ini.ReadString("Values", "lDGKenta", "")
        mMain.SetColor(fForm.lDGKenta, "Kenta")

        fForm.lGD2para.Text = ini.ReadString("Values", "lGD2para", "")
        mMain.SetColor(fForm.lGD2para, "2para")

        fForm.lGDTriling.Text = ini.ReadString("Values", "lGDTriling", "")
        mMain.SetColor(fForm.lGDTriling, "Triling")

        fForm.lGDKenta.Text = ini.ReadString("Values", "lGDKenta", "")
        mMain.SetColor(fForm.lGDKenta, "Kenta")

        fForm.lG2para.Text = ini.ReadString("Values", "lG2para", "")
        mMain.SetColor(fForm.lG2para, "2para")

        fForm.lGTriling.Text = ini.ReadString("Values", "lGTriling", "")
        mMain.SetColor(fForm.lGTriling, "Triling")

        fForm.lGKenta.Text = ini.ReadString("Values", "lGKenta", "")
        mMain.SetColor(fForm.lGKenta, "Kenta")

        fForm.lR2para.Text = ini.ReadString("Values", "lR2para", "")
        mMain.SetColor(fForm.lR2para, "2para")

        fForm.lRTriling.Text = ini.ReadString("Values", "lRTriling", "")
        mMain.SetColor(fForm.lRTriling, "Triling")

        fForm.lRKenta.Text = ini.ReadString("Values", "lRKenta", "")
        mMain.SetColor(fForm.lRKenta, "Kenta")

        ' SN's three cells, read before N's.
        fForm.lSN2para.Text = ini.ReadString("Values", "lSN2para", "")
        mMain.SetColor(fForm.lSN2para, "2para")

        fForm.lSNTriling.Text = ini.ReadString("Values", "lSNTriling", "")
        mMain.SetColor(fForm.lSNTriling, "Triling")

        fForm.lSNKenta.Text = ini.ReadString("Values", "lSNKenta", "")
        mMain.SetColor(fForm.lSNKenta, "Kenta")

        fForm.lN2para.Text = ini.ReadString("Values", "lN2para", "")
        mMain.SetColor(fForm.lN2para, "2para")

        fForm.lNTriling.Text = ini.ReadString("Values", "lNTriling", "")
        mMain.SetColor(fForm.lNTriling, "Triling")

        fForm.lNKenta.Text = ini.ReadString("Values", "lNKenta", "")
        mMain.SetColor(fForm.lNKenta, "Kenta")

        ' Ful, Kare and Yamb, three per group.
        fForm.lDFul.Text = ini.ReadString("Values", "lDFul", "")
        mMain.SetColor(fForm.lDFul, "Ful")

        fForm.lDKare.Text = ini.ReadString("Values", "lDKare", "")
        mMain.SetColor(fForm.lDKare, "Kare")

        fForm.lDYamb.Text = ini.ReadString("Values", "lDYamb", "")
        mMain.SetColor(fForm.lDYamb, "Yamb")

        fForm.lSFul.Text = ini.ReadString("Values", "lSFul", "")
        mMain.SetColor(fForm.lSFul, "Ful")

        fForm.lSKare.Text = ini.ReadString("Values", "lSKare", "")
        mMain.SetColor(fForm.lSKare, "Kare")

        fForm.lSYamb.Text = ini.ReadString("Values", "lSYamb", "")
        mMain.SetColor(fForm.lSYamb, "Yamb")

        fForm.lDGFul.Text = ini.ReadString("Values", "lDGFul", "")
        mMain.SetColor(fForm.lDGFul, "Ful")

        fForm.lDGKare.Text = ini.ReadString("Values", "lDGKare", "")
        mMain.SetColor(fForm.lDGKare, "Kare")

        fForm.lDGYamb.Text = ini.ReadString("Values", "lDGYamb", "")
        mMain.SetColor(fForm.lDGYamb, "Yamb")

        fForm.lGDFul.Text = ini.ReadString("Values", "lGDFul", "")
        mMain.SetColor(fForm.lGDFul, "Ful")

        fForm.lGDKare.Text = ini.ReadString("Values", "lGDKare", "")
        mMain.SetColor(fForm.lGDKare, "Kare")

        fForm.lGDYamb.Text = ini.ReadString("Values", "lGDYamb", "")
        mMain.SetColor(fForm.lGDYamb, "Yamb")

        fForm.lGFul.Text = ini.ReadString("Values", "lGFul", "")
        mMain.SetColor(fForm.lGFul, "Ful")

        fForm.lGKare.Text = ini.ReadString("Values", "lGKare", "")
        mMain.SetColor(fForm.lGKare, "Kare")

        fForm.lGYamb.Text = ini.ReadString("Values", "lGYamb", "")
        mMain.SetColor(fForm.lGYamb, "Yamb")

        fForm.lRFul.Text = ini.ReadString("Values", "lRFul", "")
        mMain.SetColor(fForm.lRFul, "Ful")

        fForm.lRKare.Text = ini.ReadString("Values", "lRKare", "")
        mMain.SetColor(fForm.lRKare, "Kare")

        fForm.lRYamb.Text = ini.ReadString("Values", "lRYamb", "")
        mMain.SetColor(fForm.lRYamb, "Yamb")

        ' SN's Ful, Kare and Yamb, followed by N's.
        fForm.lSNFul.Text = ini.ReadString("Values", "lSNFul", "")
        mMain.SetColor(fForm.lSNFul, "Ful")

        fForm.lSNKare.Text = ini.ReadString("Values", "lSNKare", "")
        mMain.SetColor(fForm.lSNKare, "Kare")

        fForm.lSNYamb.Text = ini.ReadString("Values", "lSNYamb", "")
        mMain.SetColor(fForm.lSNYamb, "Yamb")

        fForm.lNFul.Text = ini.ReadString("Values", "lNFul", "")
        mMain.SetColor(fForm.lNFul, "Ful")

        fForm.lNKare.Text = ini.ReadString("Values", "lNKare", "")
        mMain.SetColor(fForm.lNKare, "Kare")

        fForm.lNYamb.Text = ini.ReadString("Values", "lNYamb", "")
        mMain.SetColor(fForm.lNYamb, "Yamb")

        ' Sum labels and totals fall back to "0" and are not passed to SetColor.
        fForm.lZD.Text = ini.ReadString("Values", "lZD", "0")
        fForm.lZ2D.Text = ini.ReadString("Values", "lZ2D", "0")
        fForm.lZ3D.Text = ini.ReadString("Values", "lZ3D", "0")
        fForm.lZS.Text = ini.ReadString("Values", "lZS", "0")
        fForm.lZ2S.Text = ini.ReadString("Values", "lZ2S", "0")
        fForm.lZ3S.Text = ini.ReadString("Values", "lZ3S", "0")
        fForm.lZDG.Text = ini.ReadString("Values", "lZDG", "0")
        fForm.lZ2DG.Text = ini.ReadString("Values", "lZ2DG", "0")
        fForm.lZ3DG.Text = ini.ReadString("Values", "lZ3DG", "0")
        fForm.lZGD.Text = ini.ReadString("Values", "lZGD", "0")
        fForm.lZ2GD.Text = ini.ReadString("Values", "lZ2GD", "0")
        fForm.lZ3GD.Text = ini.ReadString("Values", "lZ3GD", "0")
        fForm.lZG.Text = ini.ReadString("Values", "lZG", "0")
        fForm.lZ2G.Text = ini.ReadString("Values", "lZ2G", "0")
        fForm.lZ3G.Text = ini.ReadString("Values", "lZ3G", "0")
        fForm.lZR.Text = ini.ReadString("Values", "lZR", "0")
        fForm.lZ2R.Text = ini.ReadString("Values", "lZ2R", "0")
        fForm.lZ3R.Text = ini.ReadString("Values", "lZ3R", "0")
        fForm.lZSN.Text = ini.ReadString("Values", "lZSN", "0")
        fForm.lZ2SN.Text = ini.ReadString("Values", "lZ2SN", "0")
        fForm.lZ3SN.Text = ini.ReadString("Values", "lZ3SN", "0")
        fForm.lZN.Text = ini.ReadString("Values", "lZN", "0")
        fForm.lZ2N.Text = ini.ReadString("Values", "lZ2N", "0")
        fForm.lZ3N.Text = ini.ReadString("Values", "lZ3N", "0")
        fForm.lZbir1.Text = ini.ReadString("Values", "lZbir1", "0")
        fForm.lZbir2.Text = ini.ReadString("Values", "lZbir2", "0")
        fForm.lZbir3.Text = ini.ReadString("Values", "lZbir3", "0")
        fForm.lZBIR.Text = ini.ReadString("Values", "lZBIR", "0")

        ' The Boolean is restored with CBool, with False as the fallback.
        mMain.Upisano = CBool(ini.ReadString("Other", "Upisano", CStr(False)))
        ' The fallback here is "112", half the "224" the two-sheet loaders use. Stored text such
        ' as "90" becomes 90 through CInt, and non-numeric text aborts the load at this line.
        mMain.BrPoteza = CInt(ini.ReadString("Other", "BrPoteza", "112"))
        ' The same key is read again as raw text for the display label.
        fForm.lPotezi.Text = ini.ReadString("Other", "BrPoteza", "112")

        ' The clock labels default to "00" and lBacanje to "0".
        fForm.lHour.Text = ini.ReadString("Other", "Hour", "00")
        fForm.lMinute.Text = ini.ReadString("Other", "Minute", "00")
        fForm.lSecond.Text = ini.ReadString("Other", "Second", "00")
        fForm.lBacanje.Text = ini.ReadString("Other", "lBacanje", "0")

        ' Images on l1 to l5 and lB1 to lB6 are cleared before their Tags and Texts are restored.
        fForm.l1.Image = Nothing
        fForm.l2.Image = Nothing
        fForm.l3.Image = Nothing
        fForm.l4.Image = Nothing
        fForm.l5.Image = Nothing

        fForm.lB1.Image = Nothing
        fForm.lB2.Image = Nothing
        fForm.lB3.Image = Nothing
        fForm.lB4.Image = Nothing
        fForm.lB5.Image = Nothing
        fForm.lB6.Image = Nothing

        ' For l1 to l5, the Tag is filled from the stored string and the Text is then set from the
        ' same key.
        fForm.l1.Tag = ini.ReadString("Other", "l1", "")
        fForm.l2.Tag = ini.ReadString("Other", "l2", "")
        fForm.l3.Tag = ini.ReadString("Other", "l3", "")
        fForm.l4.Tag = ini.ReadString("Other", "l4", "")
        fForm.l5.Tag = ini.ReadString("Other", "l5", "")

        fForm.l1.Text = ini.ReadString("Other", "l1", "")
        fForm.l2.Text = ini.ReadString("Other", "l2", "")
        fForm.l3.Text = ini.ReadString("Other", "l3", "")
        fForm.l4.Text = ini.ReadString("Other", "l4", "")
        fForm.l5.Text = ini.ReadString("Other", "l5", "")

        ' lB1 to lB6 are handled the same way.
        fForm.lB1.Tag = ini.ReadString("Other", "lB1", "")
        fForm.lB2.Tag = ini.ReadString("Other", "lB2", "")
        fForm.lB3.Tag = ini.ReadString("Other", "lB3", "")
        fForm.lB4.Tag = ini.ReadString("Other", "lB4", "")
        fForm.lB5.Tag = ini.ReadString("Other", "lB5", "")
        fForm.lB6.Tag = ini.ReadString("Other", "lB6", "")

        fForm.lB1.Text = ini.ReadString("Other", "lB1", "")
        fForm.lB2.Text = ini.ReadString("Other", "lB2", "")
        fForm.lB3.Text = ini.ReadString("Other", "lB3", "")
        fForm.lB4.Text = ini.ReadString("Other", "lB4", "")
        fForm.lB5.Text = ini.ReadString("Other", "lB5", "")
        fForm.lB6.Text = ini.ReadString("Other", "lB6", "")

        ' mMain's two flags, each False when its key is absent.
        mMain.Najava = CBool(ini.ReadString("Other", "Najava", CStr(False)))
        mMain.SlNajava = CBool(ini.ReadString("Other", "SlNajava", CStr(False)))

        ' The button comes back enabled if no state was stored.
        fForm.cBacaj.Enabled = CBool(ini.ReadString("Other", "cBacaj.Enabled", CStr(True)))

        ' The fallback here is True, so SN shows when the key is absent. Load2Game uses False for
        ' the same key.
        fForm.SN.Visible = CBool(ini.ReadString("Other", "SN.Visible", CStr(True)))
        ' A single player name, falling back to "Player".
        fForm.lPlayer.Text = ini.ReadString("Other", "lPlayer", "Player")


        ' End of a full load: reset the cursor and skip the handler.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
ErrorHandler:
        ' Shows the error and ends. Controls after the failing line are left as they were.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        ' The cursor is reset on the error path too.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
End Module
