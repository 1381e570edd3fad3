' Click handlers for the first two fields of the R column on a dice game form; each handler writes
' a score into its field after the first throw. A handler first refuses the write if one was
' already made this turn, an announcement is active, the throw counter is not 1, or the field is
' already filled. It also asks for confirmation when no die is selected. It then adds up the dice
' whose Tag matches the field's value, recomputes the column subtotal with its bonus and the form
' totals, and for the ones field also the lZ2R product. Finally it uses up one move, ends the game
' when moves run out, records the move through AddPotez1 and resets the turn state.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR1.Click
        On Error GoTo Err
        ' Upisano is set true at the end of this handler, so a second write in the same turn is
        ' refused here.
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' The throw counter must read exactly "1", so this field accepts a write only right after
        ' the first throw.
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim Msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        ' Msg keeps its default value when the prompt was not shown, and that value is not No, so
        ' the write goes on.
        If Msg = MsgBoxResult.No Then Exit Sub
        Dim Vrednost As String = "1" ' Vrednost koju hoce da upise
        With lR1
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starting from "0" means that with no matching dice the field still gets 0, which
            ' marks it as filled.
            .Text = "0"
            ' Each selected die holds its face as text in Tag, so tags 1, 1, 3, empty, 1 give 3.
            If l1.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost) 'Ovo provjerava da li je jednako vrednosti i da ih sabere
            If l2.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l3.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l4.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l5.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            SetColor(lR1, "1")
        End With
        ' The subtotal is rebuilt from all six fields every time, and empty fields are skipped.
        lZR.Text = "0"
        If lR1.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If lR2.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If lR3.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If lR4.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If lR5.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If lR6.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        ' The bonus of 30 applies only when all six fields are filled and they total at least 60,
        ' e.g. 3+8+12+16+20+24 = 83 becomes 113.
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If
        ' Every subtotal label must hold a number, or CInt raises an error and control jumps to
        ' Err.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' The lZ2R score needs max, min and ones all filled, and it is their difference times the
        ' ones value.
        If lRMax.Text <> "" And lRMin.Text <> "" And lR1.Text <> "" Then
            If CInt(lRMin.Text) >= CInt(lRMax.Text) Then
                lZ2R.Text = "0"
            Else
                If lR1.Text = "0" Then lZ2R.Text = "0" : GoTo preskoci
                ' For example, max 28, min 8 and ones 3 give (28 - 8) * 3 = 60, which the next
                ' line raises to 90.
                lZ2R.Text = ((CInt(lRMax.Text) - CInt(lRMin.Text)) * CInt(lR1.Text))
                If CInt(lZ2R.Text) >= 60 Then lZ2R.Text = CInt(lZ2R.Text) + 30
preskoci:
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        ' lZbir3 is added as it stands, since this handler does not recompute it.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' On the last move the handler returns here, so it skips the sound, the move record and
        ' the turn reset.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Passing lZ2R, lZbir2 and the new lZ2R text records the ones field's effect on the second
        ' column along with the move.
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, True, False, lZ2R, lZbir2, lZ2R.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Any runtime error, such as CInt on a non-numeric label, lands here; the move is still consumed
' and recorded as on success.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, True, False, lZ2R, lZbir2, lZ2R.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' After the fields are cleared, the clicked field is set to "0" so it counts as filled
        ' even though no score was computed.
        lR1.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lR1_Click for the value 2, without the lZ2R product, so lZbir2 is left
    ''' unchanged.
    ''' </summary>
    Private Sub lR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR2.Click
        On Error GoTo Err
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim Msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If Msg = MsgBoxResult.No Then Exit Sub
        Dim Vrednost As String = "2" ' Vrednost koju hoce da upise
        With lR2
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            ' For example, tags 2, 2, 5, 2, empty give 6.
            If l1.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost) 'Ovo provjerava da li je jednako vrednosti i da ih sabere
            If l2.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l3.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l4.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l5.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            SetColor(lR2, "2")
        End With
        lZR.Text = "0"
        If lR1.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If lR2.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If lR3.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If lR4.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If lR5.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If lR6.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' No second-column labels are passed here; Nothing and "0" stand in their places.
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lR2.Text = "0"
    End Sub
End Class
