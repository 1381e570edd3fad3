' Scores the fifth and sixth cells of one column, each worth its face value times how many Tags on
' l1 to l5 match it, then updates that column's total, the form's grand totals and the move count.
' Both handlers run the same pipeline: guard checks against shared state in mMain, scoring into
' the clicked label, then the column and grand totals. After that they either call GameOver4 when
' mMain.BrPoteza reaches zero, or store an undo record through mPonistiUpis and run a reset that
' passes the turn from pct1 to pct2. The cells must be filled in order, since each handler refuses
' to run while the cell above it is empty. An error anywhere jumps to L0, which still uses up the
' move and hands the turn over.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guards run in a fixed order and stop at the first match, so only one message appears; the
    ''' cell is written only when pct1 is visible and none of mMain.Upisano, Najava or Dirigovano is
    ''' set.
    ''' </summary>
    Private Sub lDG5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG5.Click
        On Error GoTo L0
        Dim iOdabrano As MsgBoxResult
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", vbExclamation)
            Exit Sub
        ElseIf mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        ElseIf mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        ElseIf mMain.Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Exit Sub
        End If
        ' Enforces top-down filling: the fifth cell opens only once the fourth holds a value.
        If lDG4.Text = "" Then
            MsgBox("Polje nije na redu!", vbInformation)
            Exit Sub
        End If
        ' When no Tag is set the player may still confirm, and the cell is then scored as 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            iOdabrano = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", vbYesNo)
            If iOdabrano = vbNo Then
                Exit Sub
            End If
        End If
        Dim strVrednost As String = "5"
        With lDG5
            ' A cell that already holds text is never overwritten; an empty one is seeded with "0"
            ' so the additions below can pass it to CInt.
            If Not .Text = "" Then
                MsgBox("Polje je popunjeno!", vbInformation)
                Exit Sub
            Else
                .Text = "0"
            End If
            ' Each Tag equal to "5" adds 5, so Tags "5", "2", "5", "5", "" give 15; the result
            ' ranges from 0 to 25.
            If l1.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            If l2.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            If l3.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            If l4.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            If l5.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            mMain.SetColor(lDG5, "5")
        End With
        ' The column total is rebuilt from scratch rather than incremented, so it already includes
        ' the value just written above and empty cells add nothing.
        lZDG.Text = "0"

        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        ' The 30-point bonus applies only when all six cells are filled and their sum is at least
        ' 60: a sum of 62 becomes 92, while 59 stays 59.
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then
                lZDG.Text = CInt(lZDG.Text) + 30
            End If
        End If

        ' Every total label read here must hold a number, since CInt on empty text raises an error
        ' and sends control to L0.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' Each write spends one move from the shared counter; reaching zero ends the game with
        ' both players' totals and names instead of handing over the turn.
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
        Else
            mMain.sndPlay("upis.wav")
            ' The undo record is stored before the selection state is cleared, and it receives
            ' this cell as sender together with the totals just changed.
            mPonistiUpis.AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            ' Setting Upisano and swapping pct1 for pct2 makes the guards above reject any further
            ' click from this player until the turn comes back.
            mMain.Upisano = True

            OcistiSvaPolja()
            mMain.bVecSeMenja = True
            pct1.Visible = False
            pct2.Visible = True


            ' Clearing every Tag, Text and Image of l1 to l5 leaves nothing selected, so the next
            ' turn starts with no held values.
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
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
' Error path: reports the error, then performs the same end-of-move steps so a failed write still
' uses up a move and passes the turn.
L0:
        MsgBox(Err.Description, vbCritical)
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
            Exit Sub
        Else
            mMain.sndPlay("upis.wav")
            mPonistiUpis.AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            mMain.Upisano = True

            OcistiSvaPolja()
            mMain.bVecSeMenja = True
            pct1.Visible = False
            pct2.Visible = True


            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing

            ' On this path the cell is set to "0" after the undo record is taken, so it counts as
            ' filled and the sixth cell's ordering check lets it open.
            lDG5.Text = "0"
        End If
    End Sub

    Private Sub lDG6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG6.Click
        On Error GoTo L0
        Dim iOdabrano As MsgBoxResult
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", vbExclamation)
            Exit Sub
        ElseIf mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        ElseIf mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        ElseIf mMain.Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Exit Sub
        End If
        ' The sixth cell opens only after the fifth holds a value.
        If lDG5.Text = "" Then
            MsgBox("Polje nije na redu!", vbInformation)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            iOdabrano = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", vbYesNo)
            If iOdabrano = vbNo Then
                Exit Sub
            End If
        End If
        ' Same scoring with face value 6: Tags "6", "6", "1", "6", "6" give 24; the maximum is 30.
        Dim strVrednost As String = "6"
        With lDG6
            If Not .Text = "" Then
                MsgBox("Polje je popunjeno!", vbInformation)
                Exit Sub
            Else
                .Text = "0"
            End If
            If l1.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            If l2.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            If l3.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            If l4.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            If l5.Tag = strVrednost Then
                .Text = CInt(.Text) + CInt(strVrednost)
            End If
            mMain.SetColor(lDG6, "6")
        End With
        lZDG.Text = "0"

        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        ' The bonus test runs in both handlers, so whichever click fills the last empty cell
        ' applies it; because the total is rebuilt each time, the 30 is never added twice.
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then
                lZDG.Text = CInt(lZDG.Text) + 30
            End If
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
        Else
            mMain.sndPlay("upis.wav")
            ' Identical to the fifth cell's undo call except that the final argument is True here.
            mPonistiUpis.AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            mMain.Upisano = True

            OcistiSvaPolja()
            mMain.bVecSeMenja = True
            pct1.Visible = False
            pct2.Visible = True


            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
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
' Error path mirrors the fifth cell's handler: it reports the error, spends the move and either
' ends the game or hands over the turn.
L0:
        MsgBox(Err.Description, vbCritical)
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), CStr(lPlayer.Text), CInt(l1ZBIR.Text), CStr(lPlayer2.Text))
            Exit Sub
        Else
            mMain.sndPlay("upis.wav")
            mPonistiUpis.AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            mMain.Upisano = True

            OcistiSvaPolja()
            mMain.bVecSeMenja = True
            pct1.Visible = False
            pct2.Visible = True


            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing

            ' The sixth cell is set to "0" only when the game continues, after the undo record and
            ' reset, so it counts as filled from then on.
            lDG6.Text = "0"
        End If
    End Sub

End Class
