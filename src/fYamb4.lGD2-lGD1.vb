Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lGD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD2.Click
        On Error GoTo ErrorHandler
        ' lVr starts as zero, not No. When at least one die is selected, no prompt is shown and
        ' the entry goes ahead.
        Dim lVr As MsgBoxResult
        'ako je drugo polje na redu pa pokusa nesto da uveca ne zanima nas nista samo obavestenje
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The checks run in a fixed order: whose turn, already written, announced, directed,
        ' column order, dice chosen, box filled. The first failing check decides which message is
        ' shown.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only the box below must already hold a value. With this check the column fills from the
        ' bottom up, and lGD2 opens only after lGD3 is written.
        If lGD3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        'AKO NIJE IZABRAN NIJEDAN BROJ, UHVATICE GRESKU, TE JE OBAVESTIMO GDE SMO I POKUSAMO DA POPRAVIMO
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' Answering Yes with no dice selected still writes the box, and its score is 0.
            lVr = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        'nastavlja dalje igru
        If lVr = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim BR As String = "2"
        With lGD2
            ' The filled check runs after the no-dice prompt. A player can answer Yes and still be
            ' stopped here.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The score is the face value times the number of selected dice showing it. Tags
            ' 2,2,5,2,1 give 3 × 2 = 6.
            .Text = "0"
            If l1.Tag = BR Then .Text = CInt(.Text) + CInt(BR)
            If l2.Tag = BR Then .Text = CInt(.Text) + CInt(BR)
            If l3.Tag = BR Then .Text = CInt(.Text) + CInt(BR)
            If l4.Tag = BR Then .Text = CInt(.Text) + CInt(BR)
            If l5.Tag = BR Then .Text = CInt(.Text) + CInt(BR)

            SetColor(lGD2, "2")
        End With


        ' The column total is rebuilt from every filled box, not added to incrementally. Empty
        ' boxes are skipped.
        lZGD.Text = "0"
        If lGD1.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If lGD2.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If lGD3.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If lGD4.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If lGD5.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If lGD6.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)

        ' This section total adds all eight column totals of this section.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' The overall total adds the three section totals.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' Each written box uses up one move. At zero no boxes remain, so the game ends.
        BrPoteza -= 1
        'AKO JE DOSAO KRAJ IGRE, ISPISEMO IGRACA, SAMO NAPISEMO CETIRI IGRACA
        If BrPoteza = 0 Then
            ' The game ends before the sound, the log entry and the handover, so the final move is
            ' never passed to AddPotez4.
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        'BEZ OBZIRA STA RADIMO AKO PRODJE DO OVOG DELA POKAZAO JE DA ZELI DA ODBORI PRAVILO I UPISE VREDNOST
        Call sndPlay("upis.wav")
        ' The move is logged after all totals are updated, so the entry holds the final values.
        Call AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Upisano blocks a second entry in the same turn. The check near the top of the handler
        ' rejects any further clicks.
        Upisano = True
        Call OcistiSvaPolja()
        'boja dugmeta baciti
        bVecSeMenja = True
        ' Hiding pct1 passes the turn to the other player. The first check in the handler relies
        ' on this flag.
        pct1.Visible = False
        pct2.Visible = True
        'vraca u inicijalno stanje sve promenijive
        lBacanje.Tag = ""
        ' The dice tags are cleared so that the next turn's no-dice check starts empty.
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        ' The turn state goes back to zero throws and no announcement.
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        'onemogucujemo izbor kockica jer je isek
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        '-------------------------
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        '-------------------------
        Exit Sub

' A runtime error, such as CInt on non-numeric text, still uses up the move and hands over the
' turn. When the game does not end, the box is set to 0 at the end.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        'AKO JE DOSAO KRAJ IGRE, ISPISEMO IGRACA, SAMO NAPISEMO CETIRI IGRACA
        If BrPoteza = 0 Then
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        'BEZ OBZIRA STA RADIMO AKO PRODJE DO OVOG DELA POKAZAO JE DA ZELI DA ODBORI PRAVILO I UPISE VREDNOST
        Call sndPlay("upis.wav")
        ' The same log call as the normal path runs here, with the totals as they stood when the
        ' error occurred.
        Call AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        'boja dugmeta baciti
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        'vraca u inicijalno stanje sve promenijive
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        'onemogucujemo izbor kockica jer je isek
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        '-------------------------
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        '-------------------------
        lGD2.Text = "0"
    End Sub
    Private Sub lGD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD1.Click
        On Error GoTo ErrorHandler
        Dim lVr As MsgBoxResult
        'ako je drugo polje na redu pa pokusa nesto da uveca ne zanima nas nista samo obavestenje
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' lGD1 is the last box in the column and opens only after lGD2 holds a value.
        If lGD2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        'AKO NIJE IZABRAN NIJEDAN BROJ, UHVATICE GRESKU, TE JE OBAVESTIMO GDE SMO I POKUSAMO DA POPRAVIMO
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            lVr = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        'nastavlja dalje igru
        If lVr = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim BR As String = "1"
        With lGD1
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            If l1.Tag = BR Then .Text = CInt(.Text) + CInt(BR)
            If l2.Tag = BR Then .Text = CInt(.Text) + CInt(BR)
            If l3.Tag = BR Then .Text = CInt(.Text) + CInt(BR)
            If l4.Tag = BR Then .Text = CInt(.Text) + CInt(BR)
            If l5.Tag = BR Then .Text = CInt(.Text) + CInt(BR)

            SetColor(lGD1, "1")
        End With


        ' The column total is rebuilt, then gets a 30 bonus when it reaches 60. A sum of 62
        ' becomes 92.
        lZGD.Text = "0"
        If lGD1.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If lGD2.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If lGD3.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If lGD4.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If lGD5.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If lGD6.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        '----
        If CInt(lZGD.Text) >= 60 Then lZGD.Text = CInt(lZGD.Text) + 30

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        '--------------------------------------------------------------------------------------------------
        '--------------------------------------------------------------------------------------------------
        '--------------------------------------------------------------------------------------------------
        If lGDMax.Text <> "" And lGDMin.Text <> "" And lGD1.Text <> "" Then
            If CInt(lGDMin.Text) >= CInt(lGDMax.Text) Then
                lZ2GD.Text = "0"
            Else
                If lGD1.Text = "0" Then
                    lZ2GD.Text = "0"
                Else
                    lZ2GD.Text = (CInt(lGDMax.Text) - CInt(lGDMin.Text)) * CInt(lGD1.Text)
                    If CInt(lZ2GD.Text) >= 60 Then lZ2GD.Text = CInt(lZ2GD.Text) + 30
                End If
            End If
        End If
        '--------------------------------------------------------------------------------------------------
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1

        'AKO JE DOSAO KRAJ IGRE, ISPISEMO IGRACA
        If BrPoteza = 0 Then
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        'BEZ OBZIRA STA RADIMO AKO PRODJE DO OVOG DELA POKAZAO JE DA ZELI DA ODBORI PRAVILO I UPISE VREDNOST
        Call sndPlay("upis.wav")
        ' Unlike lGD2, this move also rewrote lZ2GD and lZbir2. Those controls and the new lZ2GD
        ' value go to AddPotez4 with the move.
        Call AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, True, False, lZ2GD, lZbir2, lZ2GD.Text, True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        'boja dugmeta baciti
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True

        'vraca u inicijalno stanje sve promenijive
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        'onemogucujemo izbor kockica jer je isek
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        '-------------------------
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        '-------------------------
        Exit Sub

' As in the normal path, a failed entry here counts as a move. If play continues, lGD1 ends as 0.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        'AKO JE DOSAO KRAJ IGRE, ISPISEMO IGRACA
        If BrPoteza = 0 Then
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        'BEZ OBZIRA STA RADIMO AKO PRODJE DO OVOG DELA POKAZAO JE DA ZELI DA ODBORI PRAVILO I UPISE VREDNOST
        Call sndPlay("upis.wav")
        Call AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, True, False, lZ2GD, lZbir2, lZ2GD.Text, True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        'boja dugmeta baciti
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True

        'vraca u inicijalno stanje sve promenijive
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        'onemogucujemo izbor kockica jer je isek
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        '-------------------------
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        '-------------------------
        lGD1.Text = "0"
    End Sub

End Class
