' Two click handlers let the local player write a score into the 6 and 5 boxes of the lGD column
' on a two-player dice scoresheet form. Each handler checks the turn and entry flags, sums the
' selected dice that match the box's face value, then rebuilds the lGD column total, lZbir1 and
' the grand total lZBIR. Each entry decrements the shared mMain.BrPoteza counter, and the game
' ends when it reaches zero. Otherwise the move is recorded through AddPotez4 and the turn passes
' over by swapping pct1 and pct2 visibility. The column fills in a fixed order: lGDMax must hold a
' value before 6 can be written, and 6 before 5.
Imports System.Drawing.Bitmap
Imports System.Drawing.Image
Imports System.Timers.Timer
Imports System.IO.File
Imports System.Media
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.Sockets
Imports IxriDor.mMain.DirektTCP
Imports System.Text.Encoding

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region " Upis 6 "

    ''' <summary>
    ''' Scores the 6 box as six times the number of dice whose Tag is "6". A box that is already
    ''' written, out of order or a second entry in the same turn exits before any total changes.
    ''' </summary>
    Private Sub lGD6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD6.Click
        ' A runtime error jumps to g, which still uses up the move and hands the turn over.
        On Error GoTo g
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Enforces the column order: the 6 box can only be written once lGDMax is filled.
        If lGDMax.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        Dim s4 As MsgBoxResult
        ' s4 keeps its default value unless no die is selected, so the prompt appears only then.
        ' Only a No answer aborts; Yes goes on and scores the box as 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
                    s4 = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
                                "Nastaviti?", MsgBoxStyle.YesNo)
        If s4 = vbNo Then Exit Sub
        Dim bb As String, lP As Label
        bb = "6" : lP = lGD6
        If lP.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        ' Seeding with 0 means a roll with no matching dice writes 0 rather than leaving the box
        ' empty. The box then counts as filled for the duplicate check and for the next box's
        ' order check.
        lP.Text = 0
        ' Each matching die adds the face value. For example, Tags 6, 3, 6, 6, 1 give 0+6+6+6 =
        ' 18.
        If l1.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)
        If l2.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)
        If l3.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)
        If l4.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)
        If l5.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)

        Call SetColor(lGD6, "6")
        lP = Nothing
        ' The column total is rebuilt from scratch over all six boxes, skipping empty ones, so it
        ' does not depend on which box was just written. For example, boxes 1 to 6 holding empty,
        ' empty, 9, 12, 15, 18 give 54.
        lZGD.Text = 0
        If lGD1.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If lGD2.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If lGD3.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If lGD4.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If lGD5.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If lGD6.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)

        ' The eight column totals feed lZbir1, and lZBIR adds lZbir1, lZbir2 and lZbir3. Each of
        ' these labels must already hold a number, or CInt raises and control goes to g.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + _
                                    CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Reaching 0 calls GameOver4 with both players' totals and names, then exits before the
        ' turn handoff below.
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        ' The move is recorded before the dice state is cleared, so AddPotez4 runs while the
        ' written box and the updated totals are in place.
        Call AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        ' Upisano makes the second guard reject another entry. Hiding pct1 below makes the first
        ' guard reject further clicks.
        Upisano = True
        Call OcistiSvaPolja()
        mMain.bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        ' Clears dice faces, selections, throw counters and the announcement label so the next
        ' roll starts empty.
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = 0 : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
' After showing the error text, the error path repeats the end-of-turn steps of the normal path,
' including the move decrement and the possible game over.
g:      MsgBox(Err.Description, 16)
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        mMain.bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = 0 : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        ' The box is set to 0 after the handoff, so a failed entry still leaves a filled box worth
        ' no points. This line is not reached when GameOver4 has run.
        lGD6.Text = 0
        Exit Sub
    End Sub

#End Region

#Region " Upis 5 "

    ''' <summary>
    ''' Same flow as the 6 box with face value 5. For example, Tags 5, 5, 2, 5, 5 give 20.
    ''' </summary>
    Private Sub lGD5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD5.Click
        On Error GoTo g
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' The 5 box can only be written once the 6 box is filled, continuing the column's downward
        ' order.
        If lGD6.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        Dim s4 As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
                    s4 = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
                                "Nastaviti?", MsgBoxStyle.YesNo)
        If s4 = vbNo Then Exit Sub
        Dim bb As String, lP As Label
        bb = "5" : lP = lGD5
        If lP.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        lP.Text = 0
        If l1.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)
        If l2.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)
        If l3.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)
        If l4.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)
        If l5.Tag = bb Then lP.Text = CInt(lP.Text) + CInt(bb)

        Call SetColor(lGD5, "5")
        lP = Nothing
        lZGD.Text = 0
        If lGD1.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If lGD2.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If lGD3.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If lGD4.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If lGD5.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If lGD6.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + _
                                    CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        mMain.bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = 0 : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
g:      MsgBox(Err.Description, 16)
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        mMain.bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = 0 : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        ' As in the 6 handler, a failed entry leaves 0 in the 5 box.
        lGD5.Text = 0
        Exit Sub
    End Sub

#End Region

End Class
