' Handles clicks on the score cells l1N4 and l1N5 of one scoresheet column, writing the total of
' the selected dice of that face into the clicked cell while pct2 is showing. Each handler passes
' a chain of turn and announcement checks, sums the matching dice, and rebuilds the column,
' subtotal and grand totals. It then marks the cell as directed, spends one remaining move,
' records the move and hands the turn to pct1. Shared form state (Upisano, Najava, Dirigovano,
' BrPoteza and the dice labels l1–l5 with their Tag values) is read before it is reset, so the
' order of these steps matters. Any runtime error goes to Greska, which still closes the turn.
Imports AxWMPLib

Partial Public Class fYamb4
    Inherits Form

    ''' <summary>
    ''' Each guard below returns early and changes nothing, except the guard that clears a pending
    ''' RightButton flag, so that flag swallows exactly one click.
    ''' </summary>
    Private Sub l1N4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N4.Click
        On Error GoTo Greska
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Without an announcement the cell may be filled only when lBacanje reads 1. With an
        ' announcement, lNajava must name this cell's face.
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And lNajava.Text <> "4" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        Dim Rezultat As MsgBoxResult
        ' A die's Tag holds its face value while it is selected. When no die is selected the user
        ' must confirm a zero entry. If the prompt is skipped, Rezultat keeps its default value,
        ' which is not No, so the handler continues.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Rezultat = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Rezultat = MsgBoxResult.No Then Exit Sub
        Dim BRC As String = "4"
        With l1N4
            ' The occupied check runs after the prompt, so a confirmed empty selection on a filled
            ' cell still stops here.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            ' Each selected die whose Tag equals BRC adds 4, and dice of other faces add nothing.
            ' For example, Tags 4, 4, 2, 4 and empty give 12.
            If l1.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            If l2.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            If l3.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            If l4.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            If l5.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            SetColor(l1N4, "4")
        End With
        ' The column total is rebuilt from all six cells and skips empty ones, so it stays correct
        ' whatever order the cells were filled in.
        l1ZN.Text = "0"
        If l1N1.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
        If l1N2.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
        If l1N3.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
        If l1N4.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
        If l1N5.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
        If l1N6.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)
        ' The 30-point bonus applies only when all six cells are filled and their sum reaches 60.
        ' For example, 3+8+12+16+20+24=83 becomes 113, while a full column summing to 59 stays 59.
        If l1N1.Text <> "" And l1N2.Text <> "" And l1N3.Text <> "" And l1N4.Text <> "" And l1N5.Text <> "" And l1N6.Text <> "" Then
            If CInt(l1ZN.Text) >= 60 Then l1ZN.Text = CInt(l1ZN.Text) + 30
        End If
        ' All eight section totals must hold numbers. An empty or non-numeric label makes CInt
        ' throw, which sends control to Greska.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' Marks face 4 as the directed cell. While Dirigovano stays True, the guard above refuses
        ' any further directed entry.
        lDR4.Text = "D" : Dirigovano = True : lDirigovana.Text = "4"
        lDR4.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        ' BrPoteza counts the remaining moves. When it reaches zero, both players' totals go to
        ' GameOver4 and the turn handover below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        ' The move is recorded before the dice state is wiped, and AddPotez4 receives the clicked
        ' cell together with the freshly updated total labels.
        AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        ' These resets clear throws, announcement and dice for a fresh turn. Upisano = True makes
        ' any later click here refuse a second entry.
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        Najava = False : lNajava.Text = "Nema" : Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' Swapping the indicators passes the turn, so pct2.Visible = False now trips the first
        ' guard.
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' With exactly two moves left, a True result from CheckDirigovana hands the turn straight
        ' back to this side with a message.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' After showing the error text, this path repeats the turn-ending steps so the game still
' advances.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        lDR4.Text = "D" : Dirigovano = True : lDirigovana.Text = "4"
        lDR4.ForeColor = Color.Red : FlashControl(Nothing) : sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        Najava = False : lNajava.Text = "Nema" : Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' The cell is forced to 0 after the reset, even if a sum was already written before the
        ' error. The column totals are not recomputed on this path.
        l1N4.Text = "0"
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same flow as the l1N4 handler for face five: an announcement must name 5, and
    ''' each selected 5 adds 5. For example, Tags 5, 5, 5, 1, 3 give 15.
    ''' </summary>
    Private Sub l1N5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N5.Click
        On Error GoTo Greska
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And lNajava.Text <> "5" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        Dim Rezultat As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Rezultat = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Rezultat = MsgBoxResult.No Then Exit Sub
        ' BRC serves both as the Tag value to match and as the points each match adds.
        Dim BRC As String = "5"
        With l1N5
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            If l2.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            If l3.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            If l4.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            If l5.Tag = BRC Then .Text = CInt(.Text) + CInt(BRC)
            SetColor(l1N5, "5")
        End With
        l1ZN.Text = "0"
        If l1N1.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
        If l1N2.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
        If l1N3.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
        If l1N4.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
        If l1N5.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
        If l1N6.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)
        If l1N1.Text <> "" And l1N2.Text <> "" And l1N3.Text <> "" And l1N4.Text <> "" And l1N5.Text <> "" And l1N6.Text <> "" Then
            If CInt(l1ZN.Text) >= 60 Then l1ZN.Text = CInt(l1ZN.Text) + 30
        End If
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' lDR5 and lDirigovana record face 5 as the directed cell, and the Dirigovano guard then
        ' blocks later directed clicks.
        lDR5.Text = "D" : Dirigovano = True : lDirigovana.Text = "5"
        lDR5.ForeColor = Color.Red : FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        Najava = False : lNajava.Text = "Nema" : Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                ' Of the two handlers, only this one plays the sound again when the turn is handed
                ' back.
                sndPlay("dirig.wav")
            End If
        End If
        Exit Sub
' This error path mirrors the l1N4 one, but it plays no sound before closing the turn and zeroing
' l1N5.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        lDR5.Text = "D" : Dirigovano = True : lDirigovana.Text = "5"
        lDR5.ForeColor = Color.Red : FlashControl(Nothing)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        Najava = False : lNajava.Text = "Nema" : Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' As with l1N4, the zero overwrites any sum computed before the error, and the column
        ' totals are left as they were.
        l1N5.Text = "0"
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
    End Sub
End Class
