' Records a score in one of four fields on the player's sheet: Kare in the R column, and Yamb in
' the D, S and GD columns. Each handler runs the same guard chain over the shared flags Upisano,
' Najava and SlNajava and the field's own text. It then scores the dice tags through ScoreKare or
' ScoreYamb, adds the result to its column label, and rebuilds lZbir3 and the grand total lZBIR.
' Every write spends one move from BrPoteza, and the move that brings it to 0 passes the total to
' GameOver. Otherwise AddPotez1 records the move, and the roll counter, roll button and Upisano
' are reset so the next write needs a fresh roll. On a runtime error the handler still spends the
' move and leaves "0" in the clicked field.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lRKare_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lRKare.Click

        ' Any runtime error below jumps to L0, including CInt on non-numeric label text or a
        ' failure inside ScoreKare; the move is spent either way.
        On Error GoTo L0

        ' menu keeps its default value unless the prompt below is shown, so the No check stops the
        ' handler only when the user actually answered No.
        Dim menu As MsgBoxResult

        ' Upisano is set true at the end of every write, so after one write every field here
        ' refuses input until the flag is cleared again.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lRKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' While either announcement flag is set, none of these four fields accepts a write.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Kare in this column accepts a write only straight after the first roll; lBacanje holds
        ' the roll count as text.
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Here the prompt appears only when no die is selected at all (every tag empty), unlike
        ' the Yamb handlers, which ask when any single die is unselected.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then menu = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If menu = MsgBoxResult.No Then Exit Sub

        lRKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)    'Upisivanje vrednosti u polje koje smo odabrali
        SetColor(lRKare, "Kare")

        ' Worked example: lZ3R at 40 plus a Kare of 28 gives 68. lZbir3 then re-adds all eight
        ' column labels, so each of them must already hold numeric text.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Example: with BrPoteza at 1 it drops to 0, GameOver receives the total, and the handler
        ' returns before the sound, AddPotez1 and the resets below.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' AddPotez1 receives the clicked field (sender) together with the column label and both
        ' sum labels that were just updated.
        AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Setting the roll count to 0 and enabling cBacaj lets a new roll begin; OcistiSvaPolja
        ' runs last, after Upisano is set.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub

' This path repeats the move bookkeeping but leaves the column and total labels as they were
' before the error.
L0:     'Ako se dogodila neka greška
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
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
        ' The zero is written only after AddPotez1 has run, so that call sees the field text as it
        ' stood when the error occurred.
        lRKare.Text = "0"

    End Sub

    Private Sub lDYamb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lDYamb.Click

        On Error GoTo L0

        Dim menu As MsgBoxResult

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDYamb.Text <> "" Then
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

        ' In the D column Yamb accepts a write only once lDKare is filled.
        If lDKare.Text = "" Then                                                'Proverava da li je polje na redu
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Because the test uses Or, the prompt appears if even one die is unselected.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then menu = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If menu = MsgBoxResult.No Then Exit Sub

        lDYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)    'Upisivanje vrednosti u polje koje smo odabrali
        SetColor(lDYamb, "Yamb")

        ' lZ3D accumulates this Yamb score before the third-section sum and the grand total are
        ' recomputed from the labels.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' The same move countdown and GameOver exit as in the Kare handler apply here.
        BrPoteza -= 1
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

L0:     'Ako se dogodila neka greška
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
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
        ' The D column sum is not changed on this path, so the "0" in lDYamb adds nothing to lZ3D.
        lDYamb.Text = "0"

    End Sub

    Private Sub lSYamb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lSYamb.Click

        On Error GoTo L0

        Dim menu As MsgBoxResult

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lSYamb.Text <> "" Then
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

        ' The S column has no order check, so this Yamb can be written whenever the flag and
        ' emptiness guards pass.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then menu = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If menu = MsgBoxResult.No Then Exit Sub

        lSYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)    'Upisivanje vrednosti u polje koje smo odabrali
        SetColor(lSYamb, "Yamb")

        ' Only lZ3S changes here; the other seven column labels are read as they stand to rebuild
        ' lZbir3.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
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

L0:     'Ako se dogodila neka greška
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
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
        ' As in the other handlers, a failed write still closes the field with "0", so a later
        ' click is refused as already filled.
        lSYamb.Text = "0"

    End Sub

    Private Sub lGDYamb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lGDYamb.Click

        On Error GoTo L0

        Dim menu As MsgBoxResult

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGDYamb.Text <> "" Then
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

        ' In the GD column Yamb becomes available only after lGDKare holds a value.
        If lGDKare.Text = "" Then                                                'Proverava da li je polje na redu
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The prompt fires if any of the five dice tags is empty; answering No leaves every label
        ' and flag untouched.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then menu = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If menu = MsgBoxResult.No Then Exit Sub

        lGDYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)    'Upisivanje vrednosti u polje koje smo odabrali
        SetColor(lGDYamb, "Yamb")

        ' lZ3GD receives this score; lZbir3 and lZBIR are then recomputed in full rather than
        ' incremented.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' The move is logged against lZ3GD so the record ties back to the column that changed.
        AddPotez1(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub

L0:     'Ako se dogodila neka greška
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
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
        ' This error path also resets the roll state and sets Upisano before writing the zero,
        ' matching the success path.
        lGDYamb.Text = "0"

    End Sub

End Class
