' Handles clicks on three Max cells (lDMax, lSMax, lGDMax) of the score sheet for the player whose
' turn marker is pct1. Each handler first checks several conditions: it must be this player's
' turn, nothing may be written yet this turn, the cell must be empty, no Najava or Dirigovano may
' be pending, and five dice must be chosen. It then stores the dice total, recomputes that
' column's difference score and the sheet sums, and counts down BrPoteza. When moves remain, it
' records the move with mPonistiUpis, passes the turn to pct2 and clears the dice; otherwise it
' calls mMain.GameOver4. A runtime error jumps to lgr, which still consumes the move and passes
' the turn.
Imports WMPLib

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Writes the D column Max cell; unlike the other two handlers, it also requires lD6 to be
    ''' filled first.
    ''' </summary>
    Private Sub lDMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDMax.Click
        On Error GoTo lgr
        ' The visible turn marker decides whose move it is; a hidden pct1 means the other player
        ' must play.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano stays True after a write in this turn, so this check allows one write per turn.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not lDMax.Text = "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A pending Najava or Dirigovano blocks writing into this cell through a plain click.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Max is reachable only after lD6 holds a value; otherwise the cell is reported as not yet
        ' in turn.
        If lD6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Each die's face value lives in its Tag, and an empty Tag means that die has not been
        ' chosen; the turn-end reset below clears all five.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The cell gets the plain sum of the five dice, so 6+6+5+5+4 gives 26; CInt raises an
        ' error on a non-numeric Tag, which sends control to lgr.
        lDMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        mMain.SetColor(lDMax, "Max")

        ' The difference score is computed only once Max, Min and the 1 cell of the column are all
        ' filled; otherwise lZ2D keeps its current text.
        If Not lDMax.Text = "" And Not lDMin.Text = "" And Not lD1.Text = "" Then

            ' A Min that is not below Max, or a 1 cell holding zero, scores 0.
            If CInt(lDMin.Text) >= CInt(lDMax.Text) Then
                lZ2D.Text = "0"
            ElseIf lD1.Text = "0" Then
                lZ2D.Text = "0"
            Else

                ' The score is (Max − Min) times the 1 cell, plus 30 from 60 up: Max 28, Min 8 and
                ' lD1 3 give 20·3 = 60, which becomes 90; with lD1 2 the score is 40 and gets no
                ' bonus.
                lZ2D.Text = (CInt(lDMax.Text) - CInt(lDMin.Text)) * CInt(lD1.Text)
                If CInt(lZ2D.Text) >= 60 Then
                    lZ2D.Text = CInt(lZ2D.Text) + 30
                End If

            End If
        End If


        ' lZbir2 sums the eight difference cells of the columns and lZBIR adds the three section
        ' sums; CInt fails on an empty cell, so each of these labels must hold a number or control
        ' goes to lgr.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts remaining writes; reaching 0 hands both totals and both names to
        ' mMain.GameOver4 instead of passing the turn.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else

            mMain.sndPlay("upis.wav")
            ' The undo entry is recorded before the dice and turn state are cleared; it receives
            ' the clicked cell, the difference cell with its new text and both sum labels.
            mPonistiUpis.AddPotez4(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)

            lBacanje2.Text = 0 : lBacanje1.Text = 0
            ' Setting Upisano makes the guard above refuse another write until it is cleared
            ' again.
            cBacaj.Enabled = True : cBacaj1.Enabled = True : Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            ' Swapping the markers gives the turn to the other player, so the pct1 guard now
            ' rejects clicks here.
            pct1.Visible = False : pct2.Visible = True


            ' Clearing every Tag forces the next player to choose five dice again before any write
            ' passes the five-dice check.
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""

            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        End If

        Exit Sub
' Any failing conversion or call above lands here; this path repeats the normal turn end, so the
' move is consumed even when the write is incomplete.
lgr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The move is counted here as well, just as on the normal path.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else

            mMain.sndPlay("upis.wav")
            mPonistiUpis.AddPotez4(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)

            lBacanje2.Text = 0 : lBacanje1.Text = 0
            cBacaj.Enabled = True : cBacaj1.Enabled = True : Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct1.Visible = False : pct2.Visible = True


            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""

            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            ' Setting the Max cell to 0 makes it read as filled so it cannot be clicked again;
            ' this also replaces any sum stored before the error.
            lDMax.Text = "0"
        End If
    End Sub
    ''' <summary>
    ''' Same flow for the S column, but with no order check, so this Max cell can be written at any
    ''' point.
    ''' </summary>
    Private Sub lSMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSMax.Click
        On Error GoTo lgr
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not lSMax.Text = "" Then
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

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        lSMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        mMain.SetColor(lSMax, "Max")

        ' Same difference rule as the D column, using lSMin and lS1 and storing the result into
        ' lZ2S.
        If Not lSMax.Text = "" And Not lSMin.Text = "" And Not lS1.Text = "" Then

            If CInt(lSMin.Text) >= CInt(lSMax.Text) Then
                lZ2S.Text = "0"
            ElseIf lS1.Text = "0" Then
                lZ2S.Text = "0"
            Else

                lZ2S.Text = (CInt(lSMax.Text) - CInt(lSMin.Text)) * CInt(lS1.Text)
                If CInt(lZ2S.Text) >= 60 Then
                    lZ2S.Text = CInt(lZ2S.Text) + 30
                End If

            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else

            mMain.sndPlay("upis.wav")
            ' The undo entry here carries lZ2S, the S column's difference cell.
            mPonistiUpis.AddPotez4(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text, False)

            lBacanje2.Text = 0 : lBacanje1.Text = 0
            cBacaj.Enabled = True : cBacaj1.Enabled = True : Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True

            pct1.Visible = False : pct2.Visible = True


            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""

            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        End If

        Exit Sub
' This error path mirrors the normal turn end and then marks lSMax as 0.
lgr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else

            mMain.sndPlay("upis.wav")
            mPonistiUpis.AddPotez4(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text, False)


            lBacanje2.Text = 0 : lBacanje1.Text = 0
            cBacaj.Enabled = True : cBacaj1.Enabled = True : Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True

            pct1.Visible = False : pct2.Visible = True


            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""

            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            lSMax.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' GD column version, again without an order check; its difference score lands in lZ2GD.
    ''' </summary>
    Private Sub lGDMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDMax.Click
        On Error GoTo lgr
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        If Not lGDMax.Text = "" Then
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

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        lGDMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        mMain.SetColor(lGDMax, "Max")

        If Not lGDMax.Text = "" And Not lGDMin.Text = "" And Not lGD1.Text = "" Then

            If CInt(lGDMin.Text) >= CInt(lGDMax.Text) Then
                lZ2GD.Text = "0"
            ElseIf lGD1.Text = "0" Then
                lZ2GD.Text = "0"
            Else

                ' For example, Max 27, Min 9 and lGD1 2 give 18·2 = 36, which is under 60, so no
                ' bonus is added.
                lZ2GD.Text = (CInt(lGDMax.Text) - CInt(lGDMin.Text)) * CInt(lGD1.Text)
                If CInt(lZ2GD.Text) >= 60 Then
                    lZ2GD.Text = CInt(lZ2GD.Text) + 30
                End If

            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else

            mMain.sndPlay("upis.wav")
            mPonistiUpis.AddPotez4(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text, False)

            lBacanje2.Text = 0 : lBacanje1.Text = 0
            cBacaj.Enabled = True : cBacaj1.Enabled = True : Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True

            pct1.Visible = False : pct2.Visible = True

            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""

            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        End If

        Exit Sub
' As in the other error paths, the move still counts, the turn passes to pct2 and lGDMax ends as
' 0.
lgr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else

            mMain.sndPlay("upis.wav")
            mPonistiUpis.AddPotez4(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text, False)

            lBacanje2.Text = 0 : lBacanje1.Text = 0
            cBacaj.Enabled = True : cBacaj1.Enabled = True : Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True

            pct1.Visible = False : pct2.Visible = True

            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""

            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            lGDMax.Text = "0"
        End If
    End Sub

End Class
