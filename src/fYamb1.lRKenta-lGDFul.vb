' Handles clicks on four scoring cells of a dice-game sheet (lRKenta, lDFul, lSFul and lGDFul) and
' writes a computed score into the clicked cell. Each handler runs the same pipeline: it refuses
' the click based on form state (Upisano, Najava, SlNajava, an already filled cell, and a
' column-specific rule), asks for confirmation when any die Tag is empty, scores with ScoreKenta
' or ScoreFul, then adds the value into a column subtotal, lZbir3 and lZBIR. BrPoteza is then
' decremented; at zero GameOver ends play, otherwise AddPotez1 records the move and the throw
' state is reset for the next turn. Any runtime error jumps to Greska, which finishes the turn the
' same way and leaves the cell at "0".
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lRKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRKenta.Click

        ' Any runtime error below jumps to Greska, including CInt on a label whose text is not
        ' numeric, and that path still consumes the turn.
        On Error GoTo Greska

        ' Upisano is set True at the end of both the normal path and the error path, so this check
        ' refuses a second entry within the same turn.
        If Upisano = True Then

            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

            Exit Sub

        End If

        If lRKenta.Text <> "" Then

            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

            Exit Sub

        End If

        ' Either announcement flag blocks this cell; both checks give the same message.
        If Najava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If

        If SlNajava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If

        ' This column accepts an entry only when lBacanje.Text is exactly "1", so a click after
        ' the second or third throw, or before any throw ("0"), is refused.
        If lBacanje.Text <> "1" Then

            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)

            Exit Sub

        End If
        Dim MSG As MsgBoxResult

        ' Or evaluates all five comparisons, so one die with an empty Tag is enough to trigger the
        ' prompt.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then

            MSG = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If

        ' 7 is the numeric value of MsgBoxResult.No. When no prompt was shown, MSG keeps its
        ' default of 0 and the entry proceeds; Yes (6) also proceeds.
        If MSG = 7 Then Exit Sub


        ' Only ScoreKenta receives the throw count from lBacanje.Text; the ScoreFul calls below
        ' get just the five dice Tags.
        lRKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)


        SetColor(lRKenta, "Kenta")

        ' Example: if lZ3R shows "20" and the score is "45", lZ3R becomes "65".
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRKenta.Text)

        ' lZbir3 is rebuilt from all eight column subtotals rather than incremented, so after this
        ' line it matches those labels exactly.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + _
                      CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' The grand total is the sum of the three section totals.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the entries left. When this entry is the last one, GameOver runs and the
        ' sound, move record and turn reset below are skipped.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver(CInt(lZBIR.Text), lPlayer.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        ' AddPotez1 receives the clicked cell as sender along with the three labels this entry
        ' changed, before the turn state is reset.
        AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' Setting the throw count to 0 and re-enabling cBacaj lets the next turn start from its
        ' first throw.
        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()

        Exit Sub
' Any values already written before the error keep their state; only the turn bookkeeping is
' repeated here.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver(CInt(lZBIR.Text), lPlayer.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()
        ' Writing "0" last makes the cell read as filled, so the "Polje je popunjeno" check
        ' refuses it later; on the GameOver exit above, this line is not reached.
        lRKenta.Text = "0"

    End Sub

    Private Sub lDFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDFul.Click

        On Error GoTo Greska

        If Upisano = True Then

            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

            Exit Sub

        End If
        If lDFul.Text <> "" Then

            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

            Exit Sub

        End If
        If Najava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If
        If SlNajava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If
        ' lDFul is accepted only after lDKenta holds a value; an empty lDKenta means this column
        ' has not yet reached this cell.
        If lDKenta.Text = "" Then

            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)

            Exit Sub

        End If
        Dim MSG As MsgBoxResult

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then

            MSG = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If

        If MSG = 7 Then Exit Sub


        lDFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lDFul, "Ful")

        ' The Ful score goes into the lZ3D subtotal; lZbir3 and lZBIR are then rebuilt exactly as
        ' in lRKenta_Click.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDFul.Text)


        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + _
                      CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' As in lRKenta_Click, the final entry ends the game here before any reset.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver(CInt(lZBIR.Text), lPlayer.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()

        Exit Sub
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver(CInt(lZBIR.Text), lPlayer.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()
        ' As in lRKenta_Click, "0" marks the cell as used after a failed entry.
        lDFul.Text = "0"
    End Sub

    Private Sub lSFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSFul.Click

        On Error GoTo Greska

        If Upisano = True Then

            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

            Exit Sub

        End If
        ' lSFul has neither a throw-count rule nor an order rule, so it accepts an entry after any
        ' throw.
        If lSFul.Text <> "" Then

            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

            Exit Sub

        End If
        If Najava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If
        If SlNajava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If

        Dim MSG As MsgBoxResult

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then

            MSG = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If

        If MSG = 7 Then Exit Sub

        lSFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lSFul, "Ful")

        ' The lSFul score is added to the lZ3S subtotal.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSFul.Text)


        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + _
                      CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver(CInt(lZBIR.Text), lPlayer.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()

        Exit Sub
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error path consumes the turn exactly like the normal tail above.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver(CInt(lZBIR.Text), lPlayer.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()
        ' "0" marks lSFul as used after a failed entry.
        lSFul.Text = "0"
    End Sub


    Private Sub lGDFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDFul.Click

        On Error GoTo Greska

        If Upisano = True Then

            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

            Exit Sub

        End If
        If lGDFul.Text <> "" Then

            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

            Exit Sub

        End If
        If Najava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If
        If SlNajava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If
        ' lGDFul is accepted only after lGDKenta holds a value.
        If lGDKenta.Text = "" Then

            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)

            Exit Sub

        End If

        Dim MSG As MsgBoxResult

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then

            MSG = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If

        If MSG = 7 Then Exit Sub


        lGDFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lGDFul, "Ful")
        ' The lGDFul score is added to the lZ3GD subtotal before the totals are rebuilt.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDFul.Text)

        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + _
                      CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver(CInt(lZBIR.Text), lPlayer.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()

        Exit Sub
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error path consumes the turn exactly like the normal tail above.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver(CInt(lZBIR.Text), lPlayer.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()
        ' "0" marks lGDFul as used, unless GameOver already exited above.
        lGDFul.Text = "0"
    End Sub

End Class
