' Handles clicks on the "Ful" cell in three columns, held in the labels lDGFul, lGFul and lRFul.
' Each handler runs a chain of guards on the shared turn state (pct1 visibility, Upisano, Najava,
' Dirigovano, BrPoteza) and on that column's own entry rule. It then scores the dice tags of l1 to
' l5 through ScoreFul and adds the result into that column's subtotal, into lZbir3 and into lZBIR.
' Next it uses up one move, and either calls GameOver4 or hands the turn over by resetting the
' dice, the throw counters and the buttons. The error handlers repeat that hand-over and force the
' cell to "0", so an error still ends the turn.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guards run in order, and the first one that fails shows a message and exits with nothing
    ''' changed.
    ''' </summary>
    Private Sub lDGFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDGFul.Click
        On Error GoTo ErrHandl

        Dim Response As MsgBoxResult
        ' A hidden pct1 means the turn belongs to the other side. The hand-over below hides pct1
        ' and shows pct2.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    ' Upisano is set True after an entry, so a second entry in the same turn is refused.
    If Upisano = True Then
      MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    If lDGFul.Text <> "" Then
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
    ' In this column, Ful opens only once lDGKare holds a value, which enforces the fill order.
    If lDGKare.Text = "" Then
      MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
      Exit Sub
    End If
    If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
      Response = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
    End If
    If Response = MsgBoxResult.No Then
      Exit Sub
    End If
    ' If the user confirmed a partial selection, empty tags go into ScoreFul as well. The score is
    ' stored as the cell's text.
    lDGFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag) ' bodovanje Ful

    SetColor(lDGFul, "Ful")

    ' Totals live only in label text and are re-parsed with CInt each time. Example: lZ3DG "40"
    ' plus Ful "38" gives "78". Non-numeric text throws and jumps to ErrHandl.
    lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGFul.Text)
    ' lZbir3 is rebuilt from all eight column subtotals rather than adjusted, so it stays
    ' consistent with them. lZBIR then sums the three section totals.
    lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
    lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

    ' BrPoteza counts the entries left. When it reaches 0, the game ends and the hand-over is
    ' skipped.
    BrPoteza = BrPoteza - 1
    If BrPoteza = 0 Then
      GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
    Else
      sndPlay("upis.wav")
      ' AddPotez4 receives the form, the clicked cell and the three total labels that this entry
      ' changed.
      AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
      lBacanje2.Text = 0
      lBacanje1.Text = 0
      cBacaj.Enabled = True
      cBacaj1.Enabled = True
      Upisano = True
      ' From here on, the dice l1 to l5 lose their text, tag and image, and the throw counter
      ' returns to "0", so the next turn starts with no dice chosen.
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
    End If

    Exit Sub

' The handler still uses up the move and hands the turn over, so an error cannot leave the turn
' stuck. Subtotals keep whatever values they reached before the error.
ErrHandl:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            ' The cell is forced to "0" so it counts as filled from now on.
            lDGFul.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as lDGFul_Click, but the cell depends on lGKare and adds into lZ3G.
    ''' </summary>
    Private Sub lGFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGFul.Click
        On Error GoTo ErrHandl

        Dim Response As MsgBoxResult
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    If Upisano = True Then
      MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    If lGFul.Text <> "" Then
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
    ' This column's Ful opens only after lGKare holds a value.
    If lGKare.Text = "" Then
      MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
      Exit Sub
    End If
    If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
      Response = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
    End If
    If Response = MsgBoxResult.No Then
      Exit Sub
    End If

    lGFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag) ' bodovanje Ful

    SetColor(lGFul, "Ful")

    ' Adds into lZ3G, the subtotal of this column, before lZbir3 and lZBIR are rebuilt.
    lZ3G.Text = CInt(lZ3G.Text) + CInt(lGFul.Text)
    lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
    lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

    BrPoteza = BrPoteza - 1
    If BrPoteza = 0 Then
        GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
    Else
        sndPlay("upis.wav")
        ' The subtotal argument is lZ3G, matching the column updated above.
        AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
    End If

    Exit Sub

' The same recovery as in lDGFul_Click: the move is still used up and the turn handed over.
ErrHandl:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            ' Forcing "0" marks the cell as filled even though scoring failed.
            lGFul.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other two handlers, but this column has no prerequisite cell. Its rule
    ''' depends instead on the throw number and on the moves left.
    ''' </summary>
    Private Sub lRFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRFul.Click
        On Error GoTo ErrHandl

        Dim Response As MsgBoxResult
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    If Upisano = True Then
      MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    If lRFul.Text <> "" Then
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
    ' While more than two entries remain, this cell accepts only a first-throw result. Example:
    ' BrPoteza 5 with lBacanje "2" is refused. With BrPoteza 2 or 1, any throw passes this guard.
    If lBacanje.Text <> "1" And BrPoteza > 2 Then
      MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
      Exit Sub
    End If

    If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
      Response = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
    End If
    If Response = MsgBoxResult.No Then
      Exit Sub
    End If

    lRFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag) ' bodovanje Ful
    ' With exactly two entries left, a later throw is accepted but scores 0. Example: BrPoteza 2
    ' with lBacanje "3" gives "0", while BrPoteza 1 with lBacanje "3" keeps the real score.
    If BrPoteza = 2 And lBacanje.Text <> "1" Then
      lRFul.Text = "0"
    End If
    SetColor(lRFul, "Ful")

    ' Adds into lZ3R, the subtotal of this column.
    lZ3R.Text = CInt(lZ3R.Text) + CInt(lRFul.Text)
    lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
    lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

    BrPoteza = BrPoteza - 1
    If BrPoteza = 0 Then
      GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
    Else
      sndPlay("upis.wav")
      ' The subtotal argument is lZ3R, matching the column updated above.
      AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
      l1.Image = Nothing
      l2.Image = Nothing
      l3.Image = Nothing
      l4.Image = Nothing
      l5.Image = Nothing
    End If

    Exit Sub

' The same recovery as the other handlers: report the error, use up the move and pass the turn.
ErrHandl:
    MsgBox(Err.Description, MsgBoxStyle.Critical)

    BrPoteza = BrPoteza - 1
    If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
    Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
      l1.Image = Nothing
      l2.Image = Nothing
      l3.Image = Nothing
      l4.Image = Nothing
      l5.Image = Nothing
            ' Forced to "0" so that the cell reads as filled on later clicks.
            lRFul.Text = "0"
    End If
    End Sub
End Class
