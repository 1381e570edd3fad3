' Option Strict Off lets these handlers assign numbers to Text properties and compare the
' Object-typed Tag values with strings without explicit conversion. Each click handler writes one
' score cell on the sheet whose cells carry the l1 prefix, and only while pct2 is visible. It
' checks the cell and turn state, then scores the five dice tags with ScoreKenta or ScoreFul. It
' adds the score to the column subtotal and rebuilds the section and grand totals. It then spends
' one move from BrPoteza and either ends the game through GameOver4 or records the move with
' AddPotez4, clears the dice and hands the turn to pct1.
Option Strict Off
Option Explicit On

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in a fixed order and each one exits after its message. A cell can be written
    ''' only while pct2 shows, once per turn (Upisano), only when it is still empty, and never while
    ''' an announced or directed cell is pending.
    ''' </summary>
    Private Sub l1GKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles l1GKenta.Click
        On Error GoTo eRR
        Dim ii As MsgBoxResult
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' This cell opens only after l1GFul holds a value, so the cells of this column fill in a
        ' set order.
        If l1GFul.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        ' ii stays at its default value when every die has a tag, so the write goes on. Only an
        ' explicit No to the prompt cancels it.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            ii = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If ii = MsgBoxResult.No Then Exit Sub
        ' ScoreKenta receives the throw count from lBacanje as well as the five dice tags, so the
        ' score can depend on which throw produced the dice.
        l1GKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GKenta, "Kenta")
        ' CInt raises an error on non-numeric text, and control then jumps to eRR. For example, a
        ' subtotal of "35" plus a cell of "66" is stored as "101".
        l1Z3G.Text = CInt(l1Z3G.Text) + CInt(l1GKenta.Text)
        ' The section total is recomputed from all eight column subtotals rather than incremented,
        ' so it matches them whichever column changed.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + _
                        CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the moves left. At zero the handler leaves right after GameOver4, so the
        ' sound, AddPotez4 and the reset below are skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez4 receives the clicked cell together with the column subtotal, section total and
        ' grand total that this write changed.
        AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Setting Upisano makes the second guard reject any further write this turn.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' Hiding pct2 and showing pct1 passes the turn, and the first guard then blocks these
        ' cells.
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' With two moves left, a true result from CheckDirigovana gives the turn straight back by
        ' showing pct2 again.
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' A runtime error anywhere above lands here. The move is still spent and the turn is passed the
' same way as on success.
eRR:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' The cell gets "0" only after the reset, so a failed write still leaves the cell filled.
        ' When GameOver4 ends the game above, this line is not reached.
        l1GKenta.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as l1GKenta, except that this column has no ordering guard. Instead it limits when
    ''' a score can be entered by the throw count.
    ''' </summary>
    Private Sub l1RKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles l1RKenta.Click
        On Error GoTo ERR
        Dim ii As MsgBoxResult
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1RKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' While more than one move remains, this cell accepts a write only when lBacanje reads
        ' "1".
        If lBacanje.Text <> "1" And BrPoteza > 1 Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            ii = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If ii = MsgBoxResult.No Then Exit Sub
        l1RKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        ' On the last move any throw gets past the guard above, but the score is then forced to
        ' zero. For example, with BrPoteza 1 and lBacanje "3", the cell is written as "0".
        If BrPoteza = 1 And lBacanje.Text <> "1" Then l1RKenta.Text = "0"
        SetColor(l1RKenta, "Kenta")
        ' The score feeds the l1Z3R subtotal, which is the one passed to AddPotez4 below.
        l1Z3R.Text = CInt(l1Z3R.Text) + CInt(l1RKenta.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + _
                        CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' Error path matching the one in l1GKenta: the move is spent, the turn is handed over, and the
' cell ends as "0".
ERR:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Setting this after the reset marks the cell as filled, so the emptiness guard rejects
        ' later clicks on it.
        l1RKenta.Text = "0"
    End Sub

    ''' <summary>
    ''' Ful handler for the column whose subtotal is l1Z3D. It follows the same validate, score,
    ''' total and hand-off flow as the Kenta handlers.
    ''' </summary>
    Private Sub l1DFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles l1DFul.Click
        On Error GoTo ERR
        Dim ii As MsgBoxResult
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DFul.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' This cell opens only after l1DKenta holds a value.
        If l1DKenta.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            ii = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If ii = MsgBoxResult.No Then Exit Sub
        ' ScoreFul takes only the five dice tags and not the throw count.
        l1DFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DFul, "Ful")
        ' The score is added to l1Z3D. Because the section total is rebuilt from all subtotals on
        ' the next line, it picks up the change.
        l1Z3D.Text = CInt(l1Z3D.Text) + CInt(l1DFul.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + _
                        CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        ' On the final move the game ends here, before this cell is recorded through AddPotez4 or
        ' the dice are cleared.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' Error path: it repeats the move accounting and hand-off, then fills the cell with "0".
ERR:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        l1DFul.Text = "0"
    End Sub

End Class
