' Designer-maintained half of the game form: it declares every control as a Friend WithEvents
' field and builds them through InitializeComponent in the constructor. The fields include a grid
' of score labels, several panels, a roll button, timers, a menu, file dialogs, an image list and
' an embedded media player. Because each field is WithEvents, any Handles clause in the class
' binds to whatever control instance the field currently holds. Dispose tears down the shared
' components container before handing off to the base Form. Layout edits belong in the designer,
' since it regenerates this code.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first: until it does, every control field below is Nothing, and
    ''' any member that touches a label, timer or menu item would raise a NullReferenceException.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are released only on the explicit Dispose path. When disposing is False
        ' the call comes from finalization, where the container may already have been collected,
        ' so it is left alone.
        If disposing Then
            ' The container can be Nothing if no designer component ever required it, so the guard
            ' prevents a NullReferenceException during shutdown.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is True, so the Form always releases its own
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The score labels follow a two-part naming scheme. A prefix (D, S, GD, DG, N, SN, R, G)
    ''' selects a column, and a suffix (1 to 6, Min, Max, 2para, Triling, Kenta, Ful, Kare, Yamb)
    ''' selects a row, so lDGKenta is column DG, row Kenta. Renaming one breaks that pattern for any
    ''' code that relies on it.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lD1 As System.Windows.Forms.Label
    Friend WithEvents lD2 As System.Windows.Forms.Label
    Friend WithEvents lDG6 As System.Windows.Forms.Label
    Friend WithEvents lDG5 As System.Windows.Forms.Label
    Friend WithEvents lDG4 As System.Windows.Forms.Label
    Friend WithEvents lDG3 As System.Windows.Forms.Label
    Friend WithEvents lDG2 As System.Windows.Forms.Label
    Friend WithEvents lDG1 As System.Windows.Forms.Label
    Friend WithEvents lGD6 As System.Windows.Forms.Label
    Friend WithEvents lGD5 As System.Windows.Forms.Label
    Friend WithEvents lGD4 As System.Windows.Forms.Label
    Friend WithEvents lGD3 As System.Windows.Forms.Label
    Friend WithEvents lGD2 As System.Windows.Forms.Label
    Friend WithEvents lGD1 As System.Windows.Forms.Label
    Friend WithEvents lS6 As System.Windows.Forms.Label
    Friend WithEvents lS5 As System.Windows.Forms.Label
    Friend WithEvents lS4 As System.Windows.Forms.Label
    Friend WithEvents lS3 As System.Windows.Forms.Label
    Friend WithEvents lS2 As System.Windows.Forms.Label
    Friend WithEvents lS1 As System.Windows.Forms.Label
    Friend WithEvents lD6 As System.Windows.Forms.Label
    Friend WithEvents lD5 As System.Windows.Forms.Label
    Friend WithEvents lD4 As System.Windows.Forms.Label
    Friend WithEvents lD3 As System.Windows.Forms.Label
    Friend WithEvents lNYamb As System.Windows.Forms.Label
    Friend WithEvents lNKare As System.Windows.Forms.Label
    Friend WithEvents lNFul As System.Windows.Forms.Label
    Friend WithEvents lNKenta As System.Windows.Forms.Label
    Friend WithEvents lNTriling As System.Windows.Forms.Label
    Friend WithEvents lN2para As System.Windows.Forms.Label
    Friend WithEvents lSNYamb As System.Windows.Forms.Label
    Friend WithEvents lSNKare As System.Windows.Forms.Label
    Friend WithEvents lSNFul As System.Windows.Forms.Label
    Friend WithEvents lSNKenta As System.Windows.Forms.Label
    Friend WithEvents lSNTriling As System.Windows.Forms.Label
    Friend WithEvents lSN2para As System.Windows.Forms.Label
    Friend WithEvents lRYamb As System.Windows.Forms.Label
    Friend WithEvents lRKare As System.Windows.Forms.Label
    Friend WithEvents lRFul As System.Windows.Forms.Label
    Friend WithEvents lRKenta As System.Windows.Forms.Label
    Friend WithEvents lRTriling As System.Windows.Forms.Label
    Friend WithEvents lR2para As System.Windows.Forms.Label
    Friend WithEvents lGYamb As System.Windows.Forms.Label
    Friend WithEvents lGKare As System.Windows.Forms.Label
    Friend WithEvents lGFul As System.Windows.Forms.Label
    Friend WithEvents lGKenta As System.Windows.Forms.Label
    Friend WithEvents lGTriling As System.Windows.Forms.Label
    Friend WithEvents lG2para As System.Windows.Forms.Label
    Friend WithEvents lDGYamb As System.Windows.Forms.Label
    Friend WithEvents lDGKare As System.Windows.Forms.Label
    Friend WithEvents lDGFul As System.Windows.Forms.Label
    Friend WithEvents lDGKenta As System.Windows.Forms.Label
    Friend WithEvents lDGTriling As System.Windows.Forms.Label
    Friend WithEvents lDG2para As System.Windows.Forms.Label
    Friend WithEvents lGDYamb As System.Windows.Forms.Label
    Friend WithEvents lGDKare As System.Windows.Forms.Label
    Friend WithEvents lGDFul As System.Windows.Forms.Label
    Friend WithEvents lGDKenta As System.Windows.Forms.Label
    Friend WithEvents lGDTriling As System.Windows.Forms.Label
    Friend WithEvents lGD2para As System.Windows.Forms.Label
    Friend WithEvents lSYamb As System.Windows.Forms.Label
    Friend WithEvents lSKare As System.Windows.Forms.Label
    Friend WithEvents lSFul As System.Windows.Forms.Label
    Friend WithEvents lSKenta As System.Windows.Forms.Label
    Friend WithEvents lSTriling As System.Windows.Forms.Label
    Friend WithEvents lS2para As System.Windows.Forms.Label
    Friend WithEvents lDYamb As System.Windows.Forms.Label
    Friend WithEvents lDKare As System.Windows.Forms.Label
    Friend WithEvents lDFul As System.Windows.Forms.Label
    Friend WithEvents lDKenta As System.Windows.Forms.Label
    Friend WithEvents lDTriling As System.Windows.Forms.Label
    Friend WithEvents lD2para As System.Windows.Forms.Label
    Friend WithEvents lNMin As System.Windows.Forms.Label
    Friend WithEvents lNMax As System.Windows.Forms.Label
    Friend WithEvents lSNMin As System.Windows.Forms.Label
    Friend WithEvents lSNMax As System.Windows.Forms.Label
    Friend WithEvents lRMin As System.Windows.Forms.Label
    Friend WithEvents lRMax As System.Windows.Forms.Label
    Friend WithEvents lGMin As System.Windows.Forms.Label
    Friend WithEvents lGMax As System.Windows.Forms.Label
    Friend WithEvents lDGMin As System.Windows.Forms.Label
    Friend WithEvents lDGMax As System.Windows.Forms.Label
    Friend WithEvents lGDMin As System.Windows.Forms.Label
    Friend WithEvents lGDMax As System.Windows.Forms.Label
    Friend WithEvents lSMin As System.Windows.Forms.Label
    Friend WithEvents lSMax As System.Windows.Forms.Label
    Friend WithEvents lDMin As System.Windows.Forms.Label
    Friend WithEvents lDMax As System.Windows.Forms.Label
    Friend WithEvents lN6 As System.Windows.Forms.Label
    Friend WithEvents lN5 As System.Windows.Forms.Label
    Friend WithEvents lN4 As System.Windows.Forms.Label
    Friend WithEvents lN3 As System.Windows.Forms.Label
    Friend WithEvents lN2 As System.Windows.Forms.Label
    ''' <summary>
    ''' lB1 and lB6 break the prefix pattern used by the other lettered labels, so they do not fit
    ''' the column scheme above.
    ''' </summary>
    Friend WithEvents lB1 As System.Windows.Forms.Label
    Friend WithEvents lB6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lBacanje As System.Windows.Forms.Label
    ''' <summary>
    ''' cBacaj is the only Button declared on the form. Its Click event can reach code only through
    ''' a Handles clause or an AddHandler call on this field.
    ''' </summary>
    Friend WithEvents cBacaj As System.Windows.Forms.Button
    ''' <summary>
    ''' These are Windows Forms timers, so their Tick events run on the UI thread and can update
    ''' labels directly. A timer fires only while Enabled is True.
    ''' </summary>
    Friend WithEvents tMain As System.Windows.Forms.Timer
    Friend WithEvents tTick As System.Windows.Forms.Timer
    Friend WithEvents SN As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents IgraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovaIgraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GlavniMeniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NajboljiRezultatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcijeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PomocToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IzlazToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An ImageList stores images at one fixed ImageSize, and anything retrieved from it is
    ''' returned at that size, not at the size of the source image.
    ''' </summary>
    Friend WithEvents imgMain As System.Windows.Forms.ImageList
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lSample As System.Windows.Forms.Label
    Friend WithEvents imgTemp As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lPotezi As System.Windows.Forms.Label
    ''' <summary>
    ''' tmrPotezi is a third timer, separate from tMain and tTick. Its Tick is handled
    ''' independently, so enabling it affects none of the others.
    ''' </summary>
    Friend WithEvents tmrPotezi As System.Windows.Forms.Timer
    ''' <summary>
    ''' panVreme groups the hour, minute and second labels, so showing or hiding the panel toggles
    ''' all three readouts together.
    ''' </summary>
    Friend WithEvents panVreme As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lSecond As System.Windows.Forms.Label
    Friend WithEvents lMinute As System.Windows.Forms.Label
    Friend WithEvents lHour As System.Windows.Forms.Label
    ''' <summary>
    ''' tVreme and tGameOver are further independent timers. Each runs only while its own Enabled
    ''' property is True.
    ''' </summary>
    Friend WithEvents tVreme As System.Windows.Forms.Timer
    Friend WithEvents tGameOver As System.Windows.Forms.Timer
    ''' <summary>
    ''' The save and open dialogs return DialogResult.OK only when the user confirms a file.
    ''' FileName should therefore be read only after checking that result.
    ''' </summary>
    Friend WithEvents cdbSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cdbOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoad As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Player wraps an ActiveX control through AxHost. Its COM component has to be registered on
    ''' the machine, or the form fails when it creates this control.
    ''' </summary>
    Friend WithEvents Player As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' mnuUndo sits in the menu alongside mnuSave and mnuLoad. Its Enabled property can be toggled
    ''' at run time like any other ToolStripMenuItem.
    ''' </summary>
    Friend WithEvents mnuUndo As System.Windows.Forms.ToolStripMenuItem
End Class
