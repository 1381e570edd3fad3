' Partial form class that declares the window's controls as fields and releases its component
' container when the form is disposed. Nearly every control is a Friend WithEvents field, so other
' parts of this class can attach handlers with Handles clauses, and other code in the same
' assembly can read or set them directly. The labels come in mirrored groups: names starting with
' l1 repeat the names starting with l, with the same column and row suffixes (Z, Z2, Z3, DR,
' Zbir). Besides the labels there are six timers, an image list, two file dialogs, a button, two
' combo boxes and an embedded media player control. Dispose is the only method, and it ties
' together the component container and the base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True only on an explicit Dispose call, not during finalization.
        ' Managed objects such as the component container are touched only in that case, because
        ' during finalization they may already have been collected.
        If disposing Then
            ' The container can be Nothing if it was never created, so it is checked before being
            ' disposed; calling Dispose on Nothing would throw NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Form cleanup runs on both the disposing and the finalizing path. Skipping it
        ' would leave the window handle and child controls unreleased.
        MyBase.Dispose(disposing)
    End Sub

#Region "Area"
    ''' <summary>
    ''' This container is the collection that Dispose releases as one unit. Anything placed in it is
    ''' freed together with the form, without needing its own Dispose call.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents means that assigning a new Timer to this field moves any Handles-bound Tick
    ''' handler to the new instance. Setting the field to Nothing detaches the handler.
    ''' </summary>
    Friend WithEvents tTick As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents IgraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovaIgraTool1StripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GlavniMeniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NajboljiRezultatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcijeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PomocToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IzlazTool1StripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Image lists hold their images by index or key, so code that reads from imgMain depends on
    ''' the order or keys in which images were added.
    ''' </summary>
    Friend WithEvents imgMain As System.Windows.Forms.ImageList
    Friend WithEvents tMain As System.Windows.Forms.Timer
    ''' <summary>
    ''' This is the only Button declared here, so any Click handling for the form's single push
    ''' button is bound to this field.
    ''' </summary>
    Friend WithEvents cBacaj As System.Windows.Forms.Button
    Friend WithEvents lBacanje2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lB16 As System.Windows.Forms.Label
    Friend WithEvents lB15 As System.Windows.Forms.Label
    Friend WithEvents lB14 As System.Windows.Forms.Label
    Friend WithEvents lB13 As System.Windows.Forms.Label
    Friend WithEvents lB12 As System.Windows.Forms.Label
    Friend WithEvents lB11 As System.Windows.Forms.Label
    Friend WithEvents l15 As System.Windows.Forms.Label
    Friend WithEvents l14 As System.Windows.Forms.Label
    Friend WithEvents l13 As System.Windows.Forms.Label
    Friend WithEvents l12 As System.Windows.Forms.Label
    Friend WithEvents l11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Two picture boxes are declared, this one and imgTemp. Both are plain PictureBox instances
    ''' even though imgTemp has an image-style prefix.
    ''' </summary>
    Friend WithEvents pct1 As System.Windows.Forms.PictureBox
    Friend WithEvents lPlayer2 As System.Windows.Forms.Label
    Friend WithEvents l1ZBIR As System.Windows.Forms.Label
    Friend WithEvents l1Zbir3 As System.Windows.Forms.Label
    Friend WithEvents l1Zbir2 As System.Windows.Forms.Label
    Friend WithEvents l1Zbir1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Panels act as containers, so the position of a label placed inside one is measured relative
    ''' to the panel, not the form. Moving or hiding the panel moves or hides all of its children.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents l1Z3N As System.Windows.Forms.Label
    Friend WithEvents l1Z3SN As System.Windows.Forms.Label
    Friend WithEvents l1Z3R As System.Windows.Forms.Label
    Friend WithEvents l1Z3G As System.Windows.Forms.Label
    Friend WithEvents l1Z3DG As System.Windows.Forms.Label
    Friend WithEvents l1Z3GD As System.Windows.Forms.Label
    Friend WithEvents l1Z3S As System.Windows.Forms.Label
    Friend WithEvents l1Z3D As System.Windows.Forms.Label
    Friend WithEvents l1Z2N As System.Windows.Forms.Label
    Friend WithEvents l1Z2SN As System.Windows.Forms.Label
    Friend WithEvents l1Z2R As System.Windows.Forms.Label
    Friend WithEvents l1Z2g As System.Windows.Forms.Label
    Friend WithEvents l1Z2DG As System.Windows.Forms.Label
    Friend WithEvents l1Z2GD As System.Windows.Forms.Label
    Friend WithEvents l1Z2S As System.Windows.Forms.Label
    Friend WithEvents l1Z2D As System.Windows.Forms.Label
    Friend WithEvents l1ZN As System.Windows.Forms.Label
    Friend WithEvents l1ZSN As System.Windows.Forms.Label
    Friend WithEvents l1ZR As System.Windows.Forms.Label
    Friend WithEvents l1ZG As System.Windows.Forms.Label
    Friend WithEvents l1ZDG As System.Windows.Forms.Label
    Friend WithEvents l1ZGD As System.Windows.Forms.Label
    Friend WithEvents l1ZS As System.Windows.Forms.Label
    Friend WithEvents lPlayer As System.Windows.Forms.Label
    Friend WithEvents lZBIR As System.Windows.Forms.Label
    Friend WithEvents lZbir3 As System.Windows.Forms.Label
    Friend WithEvents lZbir2 As System.Windows.Forms.Label
    Friend WithEvents lZbir1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Panel1 is the counterpart of Panel2, matching the pattern of the l versus l1 label groups
    ''' declared around it.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lZ3N As System.Windows.Forms.Label
    Friend WithEvents lZ3SN As System.Windows.Forms.Label
    Friend WithEvents lZ3R As System.Windows.Forms.Label
    Friend WithEvents lZ3G As System.Windows.Forms.Label
    Friend WithEvents lZ3DG As System.Windows.Forms.Label
    Friend WithEvents lZ3GD As System.Windows.Forms.Label
    Friend WithEvents lZ3S As System.Windows.Forms.Label
    Friend WithEvents lZ3D As System.Windows.Forms.Label
    Friend WithEvents lZ2N As System.Windows.Forms.Label
    Friend WithEvents lZ2SN As System.Windows.Forms.Label
    Friend WithEvents lZ2R As System.Windows.Forms.Label
    Friend WithEvents lZ2G As System.Windows.Forms.Label
    Friend WithEvents lZ2DG As System.Windows.Forms.Label
    Friend WithEvents lZ2GD As System.Windows.Forms.Label
    Friend WithEvents lZ2S As System.Windows.Forms.Label
    Friend WithEvents lZ2D As System.Windows.Forms.Label
    Friend WithEvents lZN As System.Windows.Forms.Label
    Friend WithEvents lZSN As System.Windows.Forms.Label
    Friend WithEvents lZR As System.Windows.Forms.Label
    Friend WithEvents lZG As System.Windows.Forms.Label
    Friend WithEvents lZDG As System.Windows.Forms.Label
    Friend WithEvents lZGD As System.Windows.Forms.Label
    Friend WithEvents lZS As System.Windows.Forms.Label
    Friend WithEvents lZD As System.Windows.Forms.Label
    ''' <summary>
    ''' The lN, lR, lG, lDG and lGD groups each hold the same six suffixes (Yamb, Kare, Ful, Kenta,
    ''' Triling, 2para). Code that walks one group by name therefore needs all six labels in each
    ''' group to exist.
    ''' </summary>
    Friend WithEvents lNYamb As System.Windows.Forms.Label
    Friend WithEvents lNKare As System.Windows.Forms.Label
    Friend WithEvents lNFul As System.Windows.Forms.Label
    Friend WithEvents lNKenta As System.Windows.Forms.Label
    Friend WithEvents lNTriling As System.Windows.Forms.Label
    Friend WithEvents lN2para As System.Windows.Forms.Label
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
    ''' <summary>
    ''' The lDR group has fourteen labels, running from 1 to 6 and then Max, Min, 2para, Triling,
    ''' Kenta, Ful, Kare and Yamb. The l1DR group that follows repeats those same fourteen suffixes.
    ''' </summary>
    Friend WithEvents lDRTriling As System.Windows.Forms.Label
    Friend WithEvents lDR2para As System.Windows.Forms.Label
    Friend WithEvents lDRMin As System.Windows.Forms.Label
    Friend WithEvents lDRMax As System.Windows.Forms.Label
    Friend WithEvents lDR6 As System.Windows.Forms.Label
    Friend WithEvents lDR5 As System.Windows.Forms.Label
    Friend WithEvents lDR4 As System.Windows.Forms.Label
    Friend WithEvents lDR3 As System.Windows.Forms.Label
    Friend WithEvents lDR2 As System.Windows.Forms.Label
    Friend WithEvents lDR1 As System.Windows.Forms.Label
    Friend WithEvents l1DRYamb As System.Windows.Forms.Label
    Friend WithEvents l1DRKare As System.Windows.Forms.Label
    Friend WithEvents l1DRFul As System.Windows.Forms.Label
    Friend WithEvents l1DRKenta As System.Windows.Forms.Label
    Friend WithEvents l1DRTriling As System.Windows.Forms.Label
    Friend WithEvents l1DR2para As System.Windows.Forms.Label
    Friend WithEvents l1DRMin As System.Windows.Forms.Label
    Friend WithEvents l1DRMax As System.Windows.Forms.Label
    Friend WithEvents l1DR6 As System.Windows.Forms.Label
    Friend WithEvents l1DR5 As System.Windows.Forms.Label
    Friend WithEvents l1DR4 As System.Windows.Forms.Label
    Friend WithEvents l1DR3 As System.Windows.Forms.Label
    Friend WithEvents l1DR2 As System.Windows.Forms.Label
    Friend WithEvents l1DR1 As System.Windows.Forms.Label
    Friend WithEvents lBacanje As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lNajava As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Two combo boxes, cboNajava and cboNajava1, follow the same unprefixed and 1-suffixed pairing
    ''' used by the label groups.
    ''' </summary>
    Friend WithEvents cboNajava As System.Windows.Forms.ComboBox
    Friend WithEvents cboNajava1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lSample As System.Windows.Forms.Label
    Friend WithEvents imgTemp As System.Windows.Forms.PictureBox
    Friend WithEvents lPotezi As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' tmrPotezi and tmrFlash are separate timers, each with its own Interval and Enabled state, so
    ''' starting or stopping one does not affect the other.
    ''' </summary>
    Friend WithEvents tmrPotezi As System.Windows.Forms.Timer
    Friend WithEvents tmrFlash As System.Windows.Forms.Timer
    Friend WithEvents panDirigovano As System.Windows.Forms.Panel
    Friend WithEvents lDirigovana As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panVreme As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lSecond As System.Windows.Forms.Label
    Friend WithEvents lMinute As System.Windows.Forms.Label
    Friend WithEvents lHour As System.Windows.Forms.Label
    ''' <summary>
    ''' tVreme and tGameOver are separate timers. Stopping one leaves the other running, so each
    ''' must be stopped on its own.
    ''' </summary>
    Friend WithEvents tVreme As System.Windows.Forms.Timer
    Friend WithEvents tGameOver As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' mnuSnimi and the menu items around it are WithEvents fields. A Click handler bound with
    ''' Handles stays attached only while this field refers to the same item instance.
    ''' </summary>
    Friend WithEvents mnuSnimi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The save and open dialogs are kept as fields, so each keeps properties such as FileName and
    ''' Filter between uses instead of starting fresh each time.
    ''' </summary>
    Friend WithEvents cdbSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cdbOpen As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' AxWindowsMediaPlayer is the ActiveX wrapper from the AxWMPLib interop assembly. It can only
    ''' be created when the Windows Media Player COM control is registered on the machine, and its
    ''' properties are unavailable until its ActiveX handle exists.
    ''' </summary>
    Friend WithEvents Player As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The mnuUndo menu item is a WithEvents field like the other items, so any undo handler is
    ''' bound to it through a Handles clause.
    ''' </summary>
    Friend WithEvents mnuUndo As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Unlike the controls above, cTXT is Private and not WithEvents, so no Handles clause can bind
    ''' to it. Its type is the base Control class, so code using it can reach only members common to
    ''' all controls unless it casts.
    ''' </summary>
    Private cTXT As System.Windows.Forms.Control
    ''' <summary>
    ''' An Integer field that starts at 0 when the form is constructed. It is shared by every method
    ''' of this class that reads or writes it.
    ''' </summary>
    Private iCounter As Integer
#End Region
End Class
