' Handles clicks on the four Kare score cells of the third section, in columns S, GD, DG and G,
' during the turn of the player whose marker is pct1. Each handler runs the same chain of guards,
' writes the ScoreKare result for the dice tags l1–l5 into its cell, adds it to that column's
' running subtotal, rebuilds the section total lZbir3 and the grand total lZBIR, then spends one
' move from the form-level BrPoteza counter. If moves remain, it passes the turn by resetting the
' throw count, enabling cBacaj, setting Upisano, calling OcistiSvaPolja and swapping pct1 for
' pct2; at zero it calls GameOver2 instead.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column S has no prerequisite cell, so unlike the other three handlers it checks only turn,
    ''' an earlier write, emptiness and announcement.
    ''' </summary>
    Private Sub lSKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSKare.Click
        Dim odgovor As MsgBoxResult
        ' Any runtime error after this point, such as CInt failing on non-numeric label text,
        ' jumps to skretanje, which still uses up the move.
        On Error GoTo skretanje
        ' A hidden pct1 means the other player holds the turn, so the click is refused without
        ' changing any state.
        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano blocks a second write in the same turn; a cell with any text is already scored
        ' and cannot be overwritten.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Me.lSKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' While either announcement flag is set, this cell cannot be written, because the check
        ' does not look at which cell was announced.
        If Najava = True Or SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The player is asked only when all five tags are empty; otherwise odgovor keeps its
        ' default value, which is not No, so the write goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If odgovor = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The score is stored as the cell's text, and that non-empty text is what the emptiness
        ' guard later treats as a filled cell.
        Me.lSKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSKare, "Kare")
        ' Example: a subtotal of 30 and a Kare of 44 give 74. Totals live only in label text and
        ' are parsed again with CInt each time.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSKare.Text)
        ' lZbir3 is rebuilt from all eight column subtotals rather than incremented, so it always
        ' matches them.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' The grand total is the sum of the three section totals.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the remaining writes. The write that brings it to zero ends the game
        ' before any handover, so the turn is not passed.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        ' Handover: reset the throws to 0, allow the next throw, mark this turn as written, call
        ' OcistiSvaPolja and show the other player's marker.
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Exit Sub
' The error path repeats the normal handover but does not recompute the totals, so a failed write
' still costs a move and passes the turn.
skretanje:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        ' The cell is set to "0" only after the handover, which marks it as filled so it cannot be
        ' chosen again.
        Me.lSKare.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow as lSKare_Click, but for column GD and with an extra check on the order of
    ''' filling.
    ''' </summary>
    Private Sub lGDKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDKare.Click
        Dim odgovor As MsgBoxResult
        On Error GoTo skretanje
        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Me.lGDKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True Or SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Column GD is filled in sequence: Kare is allowed only once the Ful cell of that column
        ' holds a value.
        If Me.lGDFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If odgovor = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.lGDKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGDKare, "Kare")
        ' Adds the score into the GD subtotal lZ3GD; the section and grand totals are then rebuilt
        ' the same way as for column S.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Exit Sub
' Same recovery as in lSKare_Click, ending with lGDKare set to "0".
skretanje:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Me.lGDKare.Text = "0"
    End Sub
    ''' <summary>
    ''' Handler for column DG. It is identical except for the cell it writes, its subtotal lZ3DG and
    ''' its prerequisite cell.
    ''' </summary>
    Private Sub lDGKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGKare.Click
        Dim odgovor As MsgBoxResult
        On Error GoTo skretanje
        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Me.lDGKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True Or SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Column DG is filled from the other end: Kare becomes available only after that column's
        ' Yamb cell is filled.
        If Me.lDGYamb.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If odgovor = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.lDGKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGKare, "Kare")
        ' Only the DG subtotal changes; the other seven subtotals enter the section total
        ' unchanged.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Exit Sub
skretanje:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Me.lDGKare.Text = "0"
    End Sub
    ''' <summary>
    ''' Handler for column G. It differs from the others only in its cell, its subtotal lZ3G and its
    ''' prerequisite cell.
    ''' </summary>
    Private Sub lGKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGKare.Click
        Dim odgovor As MsgBoxResult
        On Error GoTo skretanje
        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Me.lGKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True Or SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' In column G as well, Kare is allowed only after lGYamb holds a value.
        If Me.lGYamb.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If odgovor = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.lGKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGKare, "Kare")
        ' Adds the score into lZ3G before the section total is rebuilt from all eight subtotals.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Exit Sub
skretanje:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        ' After a failed write, lGKare is marked as used with "0", so the field cannot be scored
        ' again.
        Me.lGKare.Text = "0"
    End Sub
End Class
