' Click handlers for the fives and sixes cells of the l1 column. Each handler checks whose turn it
' is and whether the cell may be written, then scores the dice whose Tag matches the cell's face.
' It then rebuilds the l1ZSN subtotal and the l1Zbir1 and l1ZBIR totals and hands the turn over.
' Turn ownership is held in the visibility of pct1 and pct2, and the form fields Upisano,
' RightButton, Najava, SlNajava and BrPoteza are shared state that each handler reads and resets.
' A runtime error during scoring still uses up the move and ends the turn.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO.Directory
Imports Microsoft.VisualBasic

Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1SN5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1SN5.Click
        On Error GoTo ErrHandler
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' A pending RightButton flag absorbs exactly one click: it is cleared and nothing is
        ' written.
        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Unless SlNajava is set, the cell can be written only while lBacanje shows 1.
        If SlNajava = False And lBacanje.Text <> "1" Then MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information) : Exit Sub
        If l1SN5.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

        Dim odgovor As MsgBoxResult
        ' The question is asked only when no die carries a Tag. Otherwise odgovor keeps its
        ' default value, which is not No, so the next check lets the write go ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If odgovor = MsgBoxResult.No Then Exit Sub
        Dim broj As String = "5"
        With l1SN5
            ' The score is the face value times the number of dice tagged "5": tags 5, 5, 3, 5, 1
            ' give 0+5+5+5 = 15. Starting from "0" means a roll with no fives still fills the
            ' cell, with 0.
            .Text = "0"
            If l1.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l2.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l3.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l4.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l5.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            SetColor(l1SN5, "5")
        End With
        ' The subtotal is rebuilt from scratch over all six cells, skipping empty ones, so earlier
        ' writes are never counted twice.
        l1ZSN.Text = "0"
        If l1SN1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN1.Text)
        If l1SN2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN2.Text)
        If l1SN3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN3.Text)
        If l1SN4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN4.Text)
        If l1SN5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN5.Text)
        If l1SN6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN6.Text)
        ' The +30 bonus applies only when all six cells are filled and their sum is at least 60:
        ' 3, 8, 12, 16, 20, 24 sum to 83 and become 113. Because the subtotal was just recomputed,
        ' the bonus cannot stack.
        If l1SN1.Text <> "" And l1SN2.Text <> "" And l1SN3.Text <> "" And l1SN4.Text <> "" And l1SN5.Text <> "" And l1SN6.Text <> "" Then
            If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30
        End If
        ' CInt raises an error on empty or non-numeric text, which sends control to ErrHandler, so
        ' every summed label must already hold a number. l1ZBIR then adds the three column totals.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        ' On the last move, GameOver2 receives lZBIR and l1ZBIR with both player names, and the
        ' handler exits before the sound, AddPotez2 and the turn handoff.
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resetting the throw count and re-enabling cBacaj prepares the next turn. Showing pct1
        ' instead of pct2 makes the first guard reject further clicks on this column.
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN1.Visible = False
        SlNajava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True : Exit Sub

' The error path repeats the end-of-turn steps, so a failed write still costs a move and passes
' the turn. The cell is forced to "0" last.
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN1.Visible = False
        SlNajava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True : l1SN5.Text = "0" : Exit Sub
    End Sub

    ''' <summary>
    ''' Same flow as l1SN5_Click, but for sixes: tags 6, 2, 6, 6, 6 give 24.
    ''' </summary>
    Private Sub l1SN6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1SN6.Click
        On Error GoTo ErrHandler
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = False And lBacanje.Text <> "1" Then MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information) : Exit Sub
        If l1SN6.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

        Dim odgovor As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If odgovor = MsgBoxResult.No Then Exit Sub
        Dim broj As String = "6"
        With l1SN6
            .Text = "0"
            If l1.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l2.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l3.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l4.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l5.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            SetColor(l1SN6, "6")
        End With
        l1ZSN.Text = "0"
        If l1SN1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN1.Text)
        If l1SN2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN2.Text)
        If l1SN3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN3.Text)
        If l1SN4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN4.Text)
        If l1SN5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN5.Text)
        If l1SN6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN6.Text)
        If l1SN1.Text <> "" And l1SN2.Text <> "" And l1SN3.Text <> "" And l1SN4.Text <> "" And l1SN5.Text <> "" And l1SN6.Text <> "" Then
            If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30
        End If
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN1.Visible = False
        SlNajava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True : Exit Sub

' As in l1SN5_Click, an error still ends the turn. Because "0" is not empty, the filled-cell guard
' blocks any later write to this cell.
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN1.Visible = False
        SlNajava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True : l1SN6.Text = "0" : Exit Sub
    End Sub
End Class
