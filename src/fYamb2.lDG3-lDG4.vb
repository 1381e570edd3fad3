' Score entry for two cells, lDG3 and lDG4, in one column of a two-player form, with both handlers
' following the same sequence. Guards first refuse the click if pct1 is hidden (not this player's
' turn), if a score was already entered, if an announcement is pending, or if the cell before it
' is still empty. The cell then gets the sum of the selected dice showing its face value. The
' column, round and grand totals are recomputed, and the turn passes to pct2 through the shared
' flags Upisano and BrPoteza.
Option Explicit On
Imports WMPLib

Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form


    Private Sub lDG3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG3.Click
        ' Any runtime error below, such as CInt failing on a label's text, jumps to the Err label,
        ' which still ends the turn.
        On Error GoTo Err
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub ' KATANEC ODGOVARAJUĆEG PLAYERA : END
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub '            KORISNIK VEĆ IZVRŠIO UPIS? :
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub '                NAJAVA :
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub '               SLUČAJNA NAJAVA :
        ' Cells are filled in order, so lDG3 is accepted only after lDG2 holds a value.
        If lDG2.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub '                STROGI PRIORITET :
        Dim Sigurn As MsgBoxResult
        ' A die counts as selected when its Tag is non-empty, and the prompt appears only when
        ' none of the five is selected.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Sigurn = _
        MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        ' When the prompt is skipped, Sigurn keeps its default value, which never equals No, so
        ' the entry proceeds. Only an explicit No cancels.
        If Sigurn = MsgBoxResult.No Then Exit Sub '                                                 SIGURNOSNI UPIT :
        Dim Broj As String = "3"
        With lDG3
            ' A filled cell is never overwritten. Starting from "0" means that with no matching
            ' dice the cell scores zero.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub ' POPUNJENOST :
            .Text = "0"
            ' Each selected die whose Tag equals "3" adds 3, so tags 3, 3, 5, 3, 1 give 9. Tags
            ' are compared as strings, so they must hold the bare digit.
            If l1.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj) '                       SABIRANJE BROJEVA :
            If l2.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l3.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l4.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l5.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            Call SetColor(lDG3, "3")
        End With
        ' The column subtotal is rebuilt from scratch over all six cells, skipping empty ones, so
        ' it is correct whichever cell was just filled.
        lZDG.Text = "0"
        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text) '       ZBIR JEDINICA, BLOKOVA :
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        ' The bonus applies only once all six cells are filled. A sum of 62 becomes 92, while 59
        ' stays 59.
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If
        ' The round total adds the eight column subtotals. Each must already hold a number, since
        ' CInt on an empty text raises an error and sends control to Err.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) _
                     + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' The grand total adds the three round totals.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text) '   UKUPAN ZBIR RUNDI :

        ' BrPoteza counts the entries left. When this entry was the last, GameOver2 receives both
        ' players' totals and names, and the handler stops without passing the turn.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez2 receives the clicked cell together with the column, round and grand total
        ' labels. Its other arguments are fixed for this column.
        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        ' Clearing the throw count and enabling cBacaj lets the next side roll.
        lBacanje.Text = 0 '                                 RESET BACANJA :
        cBacaj.Enabled = True '                             OMOGUĆI PRIMU :
        ' Setting Upisano makes the guard at the top refuse further entries this turn.
        Upisano = True '                                    UPIS IZVRŠEN :
        OcistiSvaPolja() '                                  OĆISTI SVE TAGOVE :
        ' Hiding pct1 makes the turn guard reject clicks until pct1 is shown again.
        pct1.Visible = False : pct2.Visible = True '        PREBACI NA KOMPA :
        Exit Sub
' The error path repeats the end-of-turn steps, so a failed entry still uses up a move and passes
' the turn.
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 '                                 RESET BACANJA :
        cBacaj.Enabled = True '                             OMOGUĆI PRIMU :
        Upisano = True '                                    UPIS IZVRŠEN :
        OcistiSvaPolja() '                                  OĆISTI SVE TAGOVE :
        pct1.Visible = False : pct2.Visible = True '        PREBACI NA KOMPA :
        ' The failed cell is set to "0" so that it counts as filled from now on.
        lDG3.Text = "0"
    End Sub


    ''' <summary>
    ''' Same flow as lDG3, with face value 4 and lDG3 as the cell that must be filled first.
    ''' </summary>
    Private Sub lDG4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG4.Click
        On Error GoTo Err
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub ' KATANEC ODGOVARAJUĆEG PLAYERA : END
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub '            KORISNIK VEĆ IZVRŠIO UPIS? :
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub '                NAJAVA :
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub '               SLUČAJNA NAJAVA :
        If lDG3.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub '                STROGI PRIORITET :
        Dim Sigurn As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Sigurn = _
        MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        If Sigurn = MsgBoxResult.No Then Exit Sub '                                                 SIGURNOSNI UPIT :
        Dim Broj As String = "4"
        With lDG4
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub ' POPUNJENOST :
            .Text = "0"
            ' Each selected die tagged "4" adds 4, so four selected fours give 16.
            If l1.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj) '                       SABIRANJE BROJEVA :
            If l2.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l3.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l4.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l5.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            Call SetColor(lDG4, "4")
        End With
        lZDG.Text = "0"
        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text) '       ZBIR JEDINICA, BLOKOVA :
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            ' The bonus rule matches lDG3: it applies only when all six cells are filled and their
            ' sum reaches at least 60.
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) _
                     + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text) '   UKUPAN ZBIR RUNDI :

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 '                                 RESET BACANJA :
        cBacaj.Enabled = True '                             OMOGUĆI PRIMU :
        Upisano = True '                                    UPIS IZVRŠEN :
        OcistiSvaPolja() '                                  OĆISTI SVE TAGOVE :
        pct1.Visible = False : pct2.Visible = True '        PREBACI NA KOMPA :
        Exit Sub
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 '                                 RESET BACANJA :
        cBacaj.Enabled = True '                             OMOGUĆI PRIMU :
        Upisano = True '                                    UPIS IZVRŠEN :
        OcistiSvaPolja() '                                  OĆISTI SVE TAGOVE :
        pct1.Visible = False : pct2.Visible = True '        PREBACI NA KOMPA :
        ' As in lDG3, the cell becomes "0" after the turn has already been handed over.
        lDG4.Text = "0"
    End Sub

End Class
