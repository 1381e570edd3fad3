' Handles clicks on three score cells of the second scoreboard (the l1-prefixed labels). Each
' handler runs the same flow: it checks turn and write state, writes a score into the clicked
' cell, rebuilds the subtotals and the grand total, uses up one move, and then passes the turn.
' The handlers share the form state Upisano, RightButton, Najava, SlNajava, BrPoteza and lBacanje.
' The order matters: every guard must pass before the cell is written, and the move count is
' decremented before AddPotez2 runs and before the turn changes.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1N6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N6.Click
        ' Any runtime error, such as CInt failing on a non-numeric label text, jumps to Err, which
        ' still uses up the move.
        On Error GoTo Err
        ' The handler acts only while pct2 is visible. The end of the handler hides pct2 and shows
        ' pct1, which hands the turn over.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano becomes True after a write, so a second click in the same turn is refused.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        ' A pending RightButton flag is cleared here and uses up this click without writing
        ' anything.
        If RightButton = True Then RightButton = False : Exit Sub
        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' When Najava is False, this cell is accepted only if lBacanje shows "1". For example,
        ' Najava False with lBacanje "2" shows the message and exits.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' When Najava is True, the click goes ahead only if this cell currently shows "N".
        If Najava = True And l1N6.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim rde As MsgBoxResult
        ' rde keeps its default value unless every Tag is empty, so the check on the next line
        ' exits only when the user explicitly answers No.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rde = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        If rde = MsgBoxResult.No Then Exit Sub
        ' Only Tags equal to "6" add to this cell.
        Dim j As String = "6"
        With l1N6 'Za svako polje u tabli
            ' A cell that is empty or shows "N" counts as free and is reset to "0" before the sum
            ' is built.
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0" : .ForeColor = Color.Yellow
            End If
            ' For example, Tags "6", "6", "3", "6", "" give 0+6+6+6 = 18.
            If l1.Tag = j Then .Text = CStr(CInt(.Text) + CInt(j))
            If l2.Tag = j Then .Text = CStr(CInt(.Text) + CInt(j))
            If l3.Tag = j Then .Text = CStr(CInt(.Text) + CInt(j))
            If l4.Tag = j Then .Text = CStr(CInt(.Text) + CInt(j))
            If l5.Tag = j Then .Text = CStr(CInt(.Text) + CInt(j))
            SetColor(l1N6, "6")
        End With
        ' l1ZN is rebuilt from scratch from every non-empty cell from l1N1 to l1N6, so a bonus
        ' from an earlier recompute is never counted twice.
        l1ZN.Text = "0"
        If l1N1.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N1.Text))
        If l1N2.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N2.Text))
        If l1N3.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N3.Text))
        If l1N4.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N4.Text))
        If l1N5.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N5.Text))
        If l1N6.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N6.Text))
        'Zbir N1-N6
        If l1N1.Text <> "" And l1N2.Text <> "" And l1N3.Text <> "" And l1N4.Text <> "" And l1N5.Text <> "" And l1N6.Text <> "" Then
            ' The 30 bonus applies only when all six cells are filled and their sum is at least
            ' 60. For example, a sum of 62 becomes 92, while 59 stays 59.
            If CInt(l1ZN.Text) >= 60 Then
                l1ZN.Text = CStr(CInt(l1ZN.Text) + 30)
            End If
        End If
        'Zbir 1
        l1Zbir1.Text = CStr(CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text))
        ' The grand total is always the sum of the three column sums.
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        ' BrPoteza counts the writes that remain. When it reaches 0, GameOver2 receives both
        ' totals and both player names, and the handler exits without the sound, AddPotez2 or the
        ' turn change.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' This call differs from the column handlers below only in its final True argument and in
        ' passing l1ZN with l1Zbir1.
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resets for the next turn: the roll counter goes back to 0, cBacaj is enabled, Najava is
        ' cleared and Upisano is set.
        lBacanje.Text = 0 : cBacaj.Enabled = True : Najava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True
        Exit Sub
' The error path repeats the tail of the handler so that a failed write still counts as a move.
' The cell is then forced to "0" in yellow after AddPotez2 has run.
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Najava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True : l1N6.Text = "0" : l1N6.ForeColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' This handler uses the reverse rule: Najava must be False, and the click needs either
    ''' SlNajava or an lBacanje of "1".
    ''' </summary>
    Private Sub l1SN2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1SN2para.Click
        On Error GoTo Err
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Without SlNajava, the cell can be written only when lBacanje shows "1".
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The filled-field check runs whether or not the column was announced.
        If l1SN2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim rde As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rde = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        If rde = MsgBoxResult.No Then Exit Sub
        ' ScoreDvaPara receives the five Tags as strings, and its result becomes the cell text.
        l1SN2para.Text = CStr(ScoreDvaPara(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag)))
        SetColor(l1SN2para, "2para")
        ' Unlike l1ZN, l1Z3SN is raised incrementally. This relies on the filled-cell check, which
        ' lets each cell be written only once.
        l1Z3SN.Text = CStr(CInt(l1Z3SN.Text) + CInt(l1SN2para.Text))
        ' Column sum three is rebuilt from all eight of its subtotals.
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        ' Besides the shared resets, this hides SN1 and clears SlNajava, which ends that state for
        ' the next turn.
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN1.Visible = False : SlNajava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True
        Exit Sub
' Same tail as the success path, but the cell ends as "0" no matter how far the handler got before
' the error.
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN1.Visible = False : SlNajava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True
        l1SN2para.Text = "0"
    End Sub
    ''' <summary>
    ''' This handler mirrors the l1SN2para handler but scores with ScoreTriling. It enforces the
    ''' same rule that Najava must be False.
    ''' </summary>
    Private Sub l1SNTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1SNTriling.Click
        On Error GoTo Err
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' As above, the click needs SlNajava or an lBacanje of "1".
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1SNTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim rde As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rde = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        If rde = MsgBoxResult.No Then Exit Sub
        ' ScoreTriling gets the five Tags, and its integer result is written as text.
        l1SNTriling.Text = CStr(ScoreTriling(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag)))
        SetColor(l1SNTriling, "Triling")
        ' The result adds onto the shared l1Z3SN subtotal, the same one that l1SN2para feeds.
        l1Z3SN.Text = CStr(CInt(l1Z3SN.Text) + CInt(l1SNTriling.Text))
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        ' Clearing SlNajava and hiding SN1 happen only on this path and on the error path.
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN1.Visible = False : SlNajava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True
        Exit Sub
' The error path passes the same arguments to AddPotez2, then sets the cell to "0".
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN1.Visible = False : SlNajava = False : Upisano = True : OcistiSvaPolja() : pct2.Visible = False : pct1.Visible = True : l1SNTriling.Text = "0"
    End Sub
End Class
