' Scores the two-pairs row in three columns of a two-player dice score sheet, one click handler
' per cell. Each handler first runs guard checks and shows a message box when one fails: the first
' player's marker pct1 is hidden, an entry was already made this turn, the cell is filled, or the
' Najava or Dirigovano flag is set. Otherwise it scores the five dice tags with
' mDetermine1.ScoreDvaPara, updates the column, section and grand totals, and counts down
' BrPoteza, calling mMain.GameOver4 when it reaches zero. If the game continues, the handler
' records the move with mPonistiUpis.AddPotez4, passes the turn to pct2 and clears the dice, and
' an error path does the same turn hand-off.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in a fixed order, so the first one that fails decides which message is shown.
    ''' A cell counts as used as soon as its Text is non-empty, which is why the error path writes
    ''' "0" into it rather than leaving it blank.
    ''' </summary>
    Private Sub lD2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lD2para.Click
        Dim res As MsgBoxResult
        On Error GoTo err

        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lD2para.Text <> "" Then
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

        ' This cell accepts a value only after lDMin has text, so the column must be filled in
        ' order up to it.
        If lDMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then res = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If res = MsgBoxResult.No Then Exit Sub

        ' The score is stored as text and read back with CInt on the next lines, so a result that
        ' is not numeric raises an error there and jumps to err.
        lD2para.Text = mDetermine1.ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(Me.lD2para, "2para")

        ' lZ3D accumulates this column's section total, so 20 plus a score of 14 gives "34".
        ' lZbir3 then sums the eight column totals of this section, and lZBIR adds the three
        ' section sums. This order matters because lZBIR reads lZbir3 after it has just been
        ' updated.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lD2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the entries left. At zero, GameOver4 gets this player's total and name
        ' plus l1ZBIR and lPlayer2, and the rest of the turn reset is skipped.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        ' The move is recorded after all totals are updated, with the clicked cell passed as
        ' sender and the changed column, section and grand total labels.
        Call mPonistiUpis.AddPotez4(Me, sender, Me.lZ3D, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        Call OcistiSvaPolja()

        bVecSeMenja = True

        pct1.Visible = False
        pct2.Visible = True

        ' An empty Tag marks a die as unselected, so clearing every Tag, Text and Image lets the
        ' next turn start with no dice held and lBacanje at "0".
        Me.lBacanje.Tag = ""

        Me.l1.Text = ""
        Me.l1.Tag = ""

        Me.l2.Text = ""
        Me.l2.Tag = ""

        Me.l3.Text = ""
        Me.l3.Tag = ""

        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        Exit Sub
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")

        Call mPonistiUpis.AddPotez4(Me, sender, Me.lZ3D, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        Call OcistiSvaPolja()

        bVecSeMenja = True

        pct1.Visible = False
        pct2.Visible = True

        Me.lBacanje.Tag = ""

        Me.l1.Text = ""
        Me.l1.Tag = ""

        Me.l2.Text = ""
        Me.l2.Tag = ""

        Me.l3.Text = ""
        Me.l3.Tag = ""

        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' Written last, so the cell now counts as filled, worth 0, and cannot be chosen again.
        lD2para.Text = "0"

    End Sub

    ''' <summary>
    ''' Follows the same steps as lD2para_Click, with lZ3S as the column total. This handler has no
    ''' check on a previous cell, so this cell can be filled at any point in the game.
    ''' </summary>
    Private Sub lS2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lS2para.Click
        Dim res As MsgBoxResult
        On Error GoTo err

        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lS2para.Text <> "" Then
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

        ' As above: the No answer stops the entry only when no die is selected.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then res = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If res = MsgBoxResult.No Then Exit Sub

        lS2para.Text = mDetermine1.ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(Me.lS2para, "2para")

        ' Only lZ3S grows; the section and grand totals are then rebuilt from all their parts, as
        ' in the first handler.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lS2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        ' The same record call as the first handler, but with lZ3S as the column total label.
        Call mPonistiUpis.AddPotez4(Me, sender, Me.lZ3S, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        Call OcistiSvaPolja()

        bVecSeMenja = True

        pct1.Visible = False
        pct2.Visible = True

        Me.lBacanje.Tag = ""

        Me.l1.Text = ""
        Me.l1.Tag = ""

        Me.l2.Text = ""
        Me.l2.Tag = ""

        Me.l3.Text = ""
        Me.l3.Tag = ""

        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        Exit Sub
' Error path for this column; it writes "0" into lS2para at the end without changing any total.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")

        Call mPonistiUpis.AddPotez4(Me, sender, Me.lZ3S, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        Call OcistiSvaPolja()

        bVecSeMenja = True

        pct1.Visible = False
        pct2.Visible = True

        Me.lBacanje.Tag = ""

        Me.l1.Text = ""
        Me.l1.Tag = ""

        Me.l2.Text = ""
        Me.l2.Tag = ""

        Me.l3.Text = ""
        Me.l3.Tag = ""

        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        lS2para.Text = "0"

    End Sub

    ''' <summary>
    ''' Follows the same steps as lD2para_Click, using lZ3GD as the column total and requiring
    ''' lGDMin to be filled first.
    ''' </summary>
    Private Sub lGD2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGD2para.Click
        Dim res As MsgBoxResult
        On Error GoTo err


        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGD2para.Text <> "" Then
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

        ' This cell stays locked until lGDMin has text, matching the ordering rule of the first
        ' column.
        If lGDMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then res = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If res = MsgBoxResult.No Then Exit Sub

        lGD2para.Text = mDetermine1.ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(Me.lGD2para, "2para")

        ' For example, an lZ3GD of 0 plus a score of 18 gives "18", and lZbir3 and lZBIR are then
        ' recomputed from it.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGD2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        ' The move is recorded with lZ3GD so it is tied to this column's running total.
        Call mPonistiUpis.AddPotez4(Me, sender, Me.lZ3GD, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        Call OcistiSvaPolja()

        bVecSeMenja = True

        pct1.Visible = False
        pct2.Visible = True

        Me.lBacanje.Tag = ""

        Me.l1.Text = ""
        Me.l1.Tag = ""

        Me.l2.Text = ""
        Me.l2.Tag = ""

        Me.l3.Text = ""
        Me.l3.Tag = ""

        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        Exit Sub
' On error this handler skips the totals update and goes straight to the countdown and turn
' hand-off.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")

        Call mPonistiUpis.AddPotez4(Me, sender, Me.lZ3GD, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        Call OcistiSvaPolja()

        bVecSeMenja = True

        pct1.Visible = False
        pct2.Visible = True

        Me.lBacanje.Tag = ""

        Me.l1.Text = ""
        Me.l1.Tag = ""

        Me.l2.Text = ""
        Me.l2.Tag = ""

        Me.l3.Text = ""
        Me.l3.Tag = ""

        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        lGD2para.Text = "0"
    End Sub

End Class
