' Handles clicks on the lS5 and lS6 score fields. Each handler checks that it is this side's turn,
' that no entry has been made yet and that neither Najava nor Dirigovano is set, then writes a
' score from the Tag values of l1 through l5 into the clicked field. Both handlers then rebuild
' lZS from lS1 to lS6, then lZbir1 from eight column totals, then lZBIR from three, in that order
' because each sum reads the one before it. The shared counter BrPoteza is decremented on each
' entry and ends the game at zero; otherwise the turn passes by swapping pct1 and pct2 visibility
' and clearing the selection state. Any runtime error jumps to an error path that still consumes
' the move and passes the turn.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lS5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lS5.Click
        Dim MsgRez As MsgBoxResult

        On Error GoTo GreskaPreduzeta

        ' pct1 is hidden at the end of every entry, so further clicks from this side stop here
        ' until pct1 is shown again.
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

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MsgRez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' When the prompt is not shown, MsgRez keeps its default value of 0, which is not No, so
        ' the entry goes ahead; only an explicit No cancels it.
        If MsgRez = MsgBoxResult.No Then Exit Sub

        Dim vr As String = "5"
        With lS5
            ' A filled field is never overwritten. This check runs after the prompt, so the prompt
            ' can appear before this refusal.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The score is 5 times the number of Tags equal to "5". Tags 5, 5, 2, 5, 3 give
            ' 0+5+5+5 = 15, and with no match "0" is written, which still counts as filling the
            ' field.
            .Text = "0"
            If l1.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l2.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l3.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l4.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l5.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            mMain.SetColor(lS5, "5")
        End With
        ' lZS is rebuilt from scratch over all six fields, skipping empty ones, so it stays
        ' correct whichever fields were filled earlier.
        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)

        ' The 30-point bonus applies only once all six fields hold a value and their sum reaches
        ' 60: a sum of 63 becomes 93, while 59 stays 59. Because lZS is recomputed on each entry,
        ' the bonus is never added twice.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then
                lZS.Text = CInt(lZS.Text) + 30
            End If
        End If

        ' lZbir1 reads lZS and lZBIR reads lZbir1, so this order must hold. CInt on an empty total
        ' raises an error, which goes to GreskaPreduzeta.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' The counter is decremented only after the totals are final, so GameOver4 receives the
        ' updated lZBIR together with l1ZBIR. At zero the method exits before the turn reset
        ' below.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Upisano blocks a second entry in this turn, and hiding pct1 makes the first guard reject
        ' further clicks from this side.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        ' Clearing every Tag means the next entry sees no selection and shows the confirmation
        ' prompt until the Tags are set again.
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        Exit Sub
' Reached from any runtime error in the handler. The message is shown, then the move is still
' consumed and the turn handed over with the same steps as the normal path.
GreskaPreduzeta:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' Written last, this replaces any score computed before the error, so the clicked field
        ' ends up filled with 0.
        lS5.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lS5_Click, except that Tags are matched against "6" instead of "5".
    ''' </summary>
    Private Sub lS6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lS6.Click
        Dim MsgRez As MsgBoxResult

        On Error GoTo GreskaPreduzeta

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

        ' The line continuation keeps the prompt under the If, so the prompt appears only when all
        ' five Tags are empty.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
          MsgRez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If MsgRez = MsgBoxResult.No Then Exit Sub

        Dim vr As String = "6"

        With lS6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            ' Tags 6, 6, 6, 1, 2 give 0+6+6+6 = 18; with no match the field is filled with 0.
            If l1.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l2.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l3.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l4.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l5.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            mMain.SetColor(lS6, "6")
        End With

        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)

        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then
                lZS.Text = CInt(lZS.Text) + 30
            End If
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        ' As in lS5_Click, reaching zero exits before the reset, so the turn state is left as it
        ' was.
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        Exit Sub
' The error path matches the lS5 handler and ends by writing 0 into lS6.
GreskaPreduzeta:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        lS6.Text = "0"
    End Sub

End Class
