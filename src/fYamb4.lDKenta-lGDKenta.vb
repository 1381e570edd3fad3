' Handles clicks on three Kenta cells of the score sheet, each in its own column, for the player
' whose turn it is. Each handler follows the same path. It refuses the click unless pct1 is
' showing and no entry was made this turn, and it refuses a filled cell or one blocked by
' mMain.Najava or mMain.Dirigovano. Otherwise it scores the dice with mDetermine1.ScoreKenta, adds
' the result to the column subtotal and rebuilds the section and grand totals. It then counts down
' mMain.BrPoteza and ends the game through mMain.GameOver4 at zero; otherwise it records the move
' with mPonistiUpis.AddPotez4 and passes the turn by swapping pct1 and pct2 and clearing the dice.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "1 2 3 4 5 Kenta Triling"
    ''' <summary>
    ''' Scores the Kenta cell of the column whose subtotal is lZ3D. This cell only opens once
    ''' lDTriling has a value, and any runtime error still ends the turn, leaving the cell at 0.
    ''' </summary>
    Private Sub lDKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDKenta.Click
        ' Any error from here on jumps to Err, which still uses up the move. One example is CInt
        ' on a label whose Text is not numeric.
        On Error GoTo Err

        ' A hidden pct1 means the turn belongs to the second player, so the click is refused
        ' before anything changes.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf mMain.Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A cell counts as filled when its Text is not empty, so any earlier score, including 0,
        ' blocks a second entry.
        If lDKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf mMain.Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf mMain.Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lDTriling.Text = "" Then
            ' The column has a fill order: this cell is refused while lDTriling is still empty.
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' When all five dice tags are set, retVal keeps its default value, which is not No, so the
        ' write goes ahead without a prompt. A prompt answered Yes also goes ahead.
        Dim retVal As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            retVal = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If retVal = MsgBoxResult.No Then Exit Sub

        ' The score depends on the throw count in lBacanje.Text and on each die's Tag. Dice with
        ' an empty Tag are passed in as they are.
        lDKenta.Text = mDetermine1.ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        mMain.SetColor(lDKenta, "Kenta")
        ' The score is added to this column's running subtotal: lZ3D at 40 plus a score of 50
        ' gives 90. lZbir3 is then rebuilt from all eight column subtotals, and lZBIR from the
        ' three section totals, so each of those labels must hold numeric text.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' When no moves remain, the game ends here, and the sound, the undo record and the turn
        ' handover below are skipped.
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub

        End If
        mMain.sndPlay("upis.wav")
        ' The undo record gets the clicked cell (sender) and the subtotal, section total and grand
        ' total this write changed.
        mPonistiUpis.AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Resetting both throw counters and enabling both throw buttons sets up the next throw.
        ' With Upisano now True, any further write this turn fails the check at the top.
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()

        mMain.bVecSeMenja = True
        ' Swapping pct1 and pct2 passes the turn, so the pct1 check now refuses clicks on this
        ' sheet. The dice lose their text, tag and image, the throw count goes back to 0 and
        ' lNajava to Nema.
        pct1.Visible = False : pct2.Visible = True : lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""

        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
' On any error the message is shown and the turn ends exactly as on the normal path, so a failed
' score cannot be retried. The subtotals are not adjusted on this path.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub

        End If
        mMain.sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()

        mMain.bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True : lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""

        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' Set last, so the cell counts as filled afterwards. It is reached only when moves remain;
        ' on the final move the handler exits before this.
        lDKenta.Text = "0"
    End Sub

    ''' <summary>
    ''' Follows the same flow as lDKenta_Click for the column whose subtotal is lZ3S. No other cell
    ''' has to be filled first, so this cell can be written any time while it is empty.
    ''' </summary>
    Private Sub lSKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSKenta.Click
        On Error GoTo Err

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf mMain.Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lSKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf mMain.Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf mMain.Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim retVal As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            retVal = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        ' Only an explicit No cancels; the default retVal or a Yes carries on to scoring.
        If retVal = MsgBoxResult.No Then Exit Sub

        lSKenta.Text = mDetermine1.ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        mMain.SetColor(lSKenta, "Kenta")
        ' Only lZ3S grows. The other seven column subtotals are read unchanged to rebuild lZbir3.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub

        End If
        mMain.sndPlay("upis.wav")
        ' The undo record names lZ3S as the subtotal this move changed.
        mPonistiUpis.AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()

        mMain.bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True : lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""

        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
' The error path matches lDKenta_Click: the turn still passes and lSKenta ends at 0 unless the
' game was over.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub

        End If
        mMain.sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()

        mMain.bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True : lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""

        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        lSKenta.Text = "0"
    End Sub

    ''' <summary>
    ''' Follows the same flow for the column whose subtotal is lZ3GD, with the same order rule as
    ''' lDKenta_Click but tied to lGDTriling.
    ''' </summary>
    Private Sub lGDKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDKenta.Click
        On Error GoTo Err

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf mMain.Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGDKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf mMain.Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf mMain.Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lGDTriling.Text = "" Then
            ' Refused while lGDTriling is empty, so this column is filled in order just like the
            ' one using lZ3D.
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim retVal As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            retVal = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If retVal = MsgBoxResult.No Then Exit Sub

        lGDKenta.Text = mDetermine1.ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        mMain.SetColor(lGDKenta, "Kenta")
        ' Adds into lZ3GD before the section and grand totals are rebuilt; the rebuild must come
        ' after this line to include the new score.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub

        End If
        mMain.sndPlay("upis.wav")
        ' The undo record names lZ3GD as the subtotal this move changed.
        mPonistiUpis.AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()

        mMain.bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True : lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""

        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
' The error path matches the other two handlers: the move is counted, the turn passes, and
' lGDKenta is finally set to 0.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub

        End If
        mMain.sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()

        mMain.bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True : lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""

        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        lGDKenta.Text = "0"
    End Sub

#End Region

End Class
