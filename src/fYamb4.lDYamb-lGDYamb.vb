' Three click handlers write a score into one of three labels for the player whose marker pct1 is
' showing, then pass the turn to the other player. Each handler runs the same chain of guards and
' scores the five dice tags through mDetermine1.ScoreYamb. It adds the score to one column
' subtotal, rebuilds lZbir3 and the grand total lZBIR, and counts BrPoteza down. When BrPoteza
' reaches zero, GameOver4 gets both players' totals and the handler returns; otherwise AddPotez4
' records the move and the dice, throw counters and buttons are reset. All three handlers share
' the form-level flags Upisano, Najava, Dirigovano and bVecSeMenja.
Imports System.Windows.Forms

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in order, and the first one that fails shows a message and leaves without
    ''' changing any state: wrong player's turn, a write already made this turn, field already
    ''' filled, Najava or Dirigovano set, or lDKare still empty. So this field can only be written
    ''' once lDKare holds text.
    ''' </summary>
    Private Sub lDYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDYamb.Click
        Dim x As MsgBoxResult
        ' Any runtime error after this point jumps to bye, for example CInt on non-numeric label
        ' text or a failure inside ScoreYamb; that path still spends the move and passes the turn.
        On Error GoTo bye
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lDYamb.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If lDKare.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        ' x is only assigned when at least one die tag is empty. Otherwise it keeps its default of
        ' zero, which is not MsgBoxResult.No, so a full set of dice skips the prompt and goes
        ' straight to scoring.
        If x = MsgBoxResult.No Then
            Exit Sub
        End If
        lDYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDYamb, "Yamb")
        ' If lZ3D shows 40 and ScoreYamb gives 50, lZ3D becomes 90; the integer sum is converted
        ' back to text on assignment.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDYamb.Text)
        ' lZbir3 is rebuilt from all eight subtotal labels rather than incremented, so every one
        ' of them must hold numeric text; an empty one makes CInt throw and sends control to bye.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' For example, lZbir1 at 120, lZbir2 at 80 and lZbir3 at 90 give lZBIR 290.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' With BrPoteza at 1 this write is the last one: GameOver4 receives this player's total
        ' and name plus l1ZBIR and lPlayer2, and Exit Sub skips the sound, the move record and the
        ' whole turn reset below.
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' AddPotez4 gets the form, the clicked label, the subtotal that changed and both totals;
        ' the remaining arguments are fixed for this kind of write.
        AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Setting Upisano makes the second guard reject another write this turn, and hiding pct1
        ' while showing pct2 makes the first guard reject clicks until the turn comes back.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = ""
        ' Clearing Text, Tag and Image of l1 to l5 empties the dice, so the next score cannot
        ' reuse this turn's tags.
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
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
' The error path repeats the normal ending: it counts BrPoteza down, may end the game, records the
' move and resets the turn. It then sets the field to "0" whatever it held before; any subtotal
' already changed before the error keeps that change.
bye:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' Because "0" is non-empty, the field counts as filled and the third guard rejects later
        ' clicks on it.
        lDYamb.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow as lDYamb_Click but with no check that another field holds text, so lSYamb can be
    ''' written on any turn where the remaining guards pass; the score goes into lZ3S.
    ''' </summary>
    Private Sub lSYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSYamb.Click
        Dim x As MsgBoxResult
        On Error GoTo bye
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lSYamb.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' One empty die tag is enough to raise the prompt; answering Yes scores whatever tags are
        ' present.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If x = MsgBoxResult.No Then
            Exit Sub
        End If
        lSYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSYamb, "Yamb")
        ' For example, lZ3S at 30 plus a score of 45 becomes 75, which then feeds the lZbir3
        ' rebuild on the next line.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' Ending the game here skips every reset below, so the dice and buttons keep their last
        ' state.
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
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
' On error, lZ3S is still passed to AddPotez4 and lSYamb ends as "0", which blocks it from being
' written again.
bye:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        lSYamb.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow as lDYamb_Click, except this field is gated on lGDKare holding text and the score
    ''' goes into lZ3GD.
    ''' </summary>
    Private Sub lGDYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDYamb.Click
        Dim x As MsgBoxResult
        On Error GoTo bye
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lGDYamb.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If lGDKare.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If x = MsgBoxResult.No Then
            Exit Sub
        End If
        ' ScoreYamb receives the five tags as they stand, including empty ones if the player
        ' agreed to write with dice missing.
        lGDYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGDYamb, "Yamb")
        ' lZ3GD must already hold numeric text; if it is empty, CInt throws and bye runs, leaving
        ' lGDYamb set to "0".
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        ' Upisano is set before OcistiSvaPolja runs, and bVecSeMenja is set right after it.
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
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
' The turn is handed over exactly as on success, so an error never leaves the same player able to
' write twice.
bye:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' Writing "0" last means the field ends filled even if ScoreYamb had already put a value
        ' there before the error.
        lGDYamb.Text = "0"
    End Sub
End Class
