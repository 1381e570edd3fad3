' Three click handlers write a Kenta score into one of three column fields for the side whose
' marker pct1 is showing. Each handler first runs guard checks, may ask for confirmation when dice
' are unselected, gets the score from ScoreKenta and adds it to that column's subtotal. It then
' recomputes lZbir3 and lZBIR and decrements BrPoteza, calling GameOver4 when BrPoteza reaches
' zero. Otherwise it records the move with AddPotez4, resets dice and throw state, and swaps pct1
' and pct2 so the other side plays. Upisano, Najava, Dirigovano, BrPoteza and bVecSeMenja are
' shared form state that these handlers read or set.
Imports WMPLib

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lDGKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDGKenta.Click
        ' Any runtime error in the body jumps to Err, for example CInt on a label that does not
        ' hold a number, and that path still ends the turn.
        On Error GoTo Err
        ' The guards run in order. The first one that fails shows its message and returns before
        ' any state changes; a hidden pct1 means it is the other side's turn.
        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano becomes True after a write, so a second click in the same turn is refused here.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Any text counts as filled, including the "0" written by the error path.
        If lDGKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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
        ' Column order: this field accepts a write only once lDGFul holds text.
        If lDGFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' When no prompt is shown, Provera keeps its default value 0, which is not
        ' MsgBoxResult.No, so the write goes ahead. Only an explicit No cancels it.
        Dim Provera As MsgBoxResult

        ' An empty Tag on any of the five dice marks that die as unselected.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Provera = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If Provera = MsgBoxResult.No Then
            Exit Sub
        End If

        ' ScoreKenta receives the throw-count text and the five die tags. Its result is stored as
        ' text and parsed back with CInt on the following lines.
        lDGKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lDGKenta, "Kenta")

        ' The order matters: column subtotal first, then lZbir3 over eight column labels, then
        ' lZBIR over three section sums. Changing the order leaves stale totals. Example: lZ3DG
        ' "20" plus a score of 66 gives "86", and both lZbir3 and lZBIR rise by 66.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the remaining writes. At 0 the totals and both names go to GameOver4,
        ' and the handler exits before the sound, AddPotez4 and the reset.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' AddPotez4 receives the form, the clicked label, this column's subtotal label and both
        ' total labels; the remaining arguments are fixed values.
        AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' The throw counters are reset and both throw buttons are enabled for the next turn; the
        ' number assigned is stored as the text "0".
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True

        Upisano = True

        ' With pct1 hidden and pct2 shown, every handler here refuses clicks until pct1 is visible
        ' again.
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        ' The dice lose their text, tag and image. Empty tags are what the confirmation check
        ' treats as unselected, lBacanje returns to "0" and lNajava to "Nema".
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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        Exit Sub
' The error path shows the message and repeats the turn-ending sequence, including its own
' BrPoteza decrement and GameOver4 check, without adding anything to the subtotals.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True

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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' "0" is written last, after the reset, so the field counts as filled and later clicks on
        ' it are refused.
        lDGKenta.Text = "0"

    End Sub
    ''' <summary>
    ''' Same flow as the lDGKenta handler, but the score goes into column subtotal lZ3G and the
    ''' order gate is lGFul.
    ''' </summary>
    Private Sub lGKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGKenta.Click

        On Error GoTo Err
        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lGKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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
        ' Column order: this field accepts a write only once lGFul holds text.
        If lGFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Provera As MsgBoxResult

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Provera = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If Provera = MsgBoxResult.No Then
            Exit Sub
        End If

        lGKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lGKenta, "Kenta")

        ' Only lZ3G changes here; lZbir3 and lZBIR are then rebuilt from all of their parts.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' lZ3G is passed as the subtotal label so the recorded move refers to this column.
        AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True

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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        Exit Sub
' As in the first handler, this path decrements BrPoteza, ends the turn and leaves the field at
' "0" without changing the subtotals.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True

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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' This marks the field filled even when the failure happened before ScoreKenta returned.
        lGKenta.Text = "0"

    End Sub
    ''' <summary>
    ''' This column has no column-order gate. It limits writes by throw count instead and may force
    ''' the score to zero.
    ''' </summary>
    Private Sub lRKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRKenta.Click

        On Error GoTo Err
        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lRKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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

        ' The write is refused when the throw count is not "1" and more than two writes remain.
        ' Example: BrPoteza 5 with lBacanje "2" is refused; with BrPoteza 2 or less, any throw
        ' passes this check.
        If lBacanje.Text <> "1" And BrPoteza > 2 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Provera As MsgBoxResult

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Provera = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If Provera = MsgBoxResult.No Then
            Exit Sub
        End If

        lRKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        ' Only when exactly two writes remain does a write after any throw other than the first
        ' score 0; with BrPoteza 1 the computed score is kept. Example: BrPoteza 2 and lBacanje
        ' "3" gives 0, so lZ3R stays the same.
        If BrPoteza = 2 And lBacanje.Text <> "1" Then
            lRKenta.Text = 0
        End If
        SetColor(lRKenta, "Kenta")

        ' lRKenta may already hold the number 0 from the rule above; CInt reads it like any other
        ' score.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' lZ3R is passed as the subtotal label so the recorded move refers to this column.
        AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True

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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        Exit Sub
' This path matches the other two handlers: BrPoteza is decremented, the turn ends and the field
' is left at "0".
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True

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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' This marks the field filled so the non-empty check refuses later clicks on it.
        lRKenta.Text = "0"

    End Sub


End Class
