' Handles clicks on three score cells of fYamb4 (lDG2para, lG2para and lR2para), one each in the
' columns whose subtotals are lZ3DG, lZ3G and lZ3R. Each click is rejected unless it is the pct1
' player's turn, nothing has been entered yet this turn, the cell is empty, neither Najava nor
' Dirigovano is set, and the column's own ordering rule holds. An accepted click scores the dice
' Tags with ScoreDvaPara, colours the cell, and adds the score into the column subtotal, lZbir3
' and lZBIR. BrPoteza counts the entries left and ends the game through GameOver4 at zero;
' otherwise AddPotez4 records the move, the dice and throw counters are reset, and pct1/pct2 pass
' the turn. Option Strict Off lets the handlers compare Object Tags to strings and assign integers
' to Text.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Enters a score into lDG2para, allowed only once lDGTriling holds a value, and adds it to
        ''' the lZ3DG subtotal.
        ''' </summary>
        Private Sub lDG2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDG2para.Click
            ' Stays at its default of 0 unless the no-dice prompt is shown; 0 is not
            ' MsgBoxResult.No, so with at least one die selected the check below lets the entry
            ' through.
            Dim lResult As Microsoft.VisualBasic.MsgBoxResult

            'START
            On Error GoTo Err_Greska

            ' A visible pct1 marks this player's turn; a successful entry hides it again.
            If Not pct1.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Upisano is set True after an entry, so a second click in the same turn stops here.
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If lDG2para.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If


                If Najava = True Then
                    MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    If Dirigovano = True Then
                        MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If


                ' Ordering rule for this column: lDGTriling must already be filled before this
                ' cell can be written.
                If lDGTriling.Text = "" Then
                    MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            ' Tags l1 to l5 carry the kept dice values that ScoreDvaPara reads. If all are empty,
            ' the player is asked whether to continue, and Yes goes on to score the empty Tags.
            If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then
                lResult = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            End If
            If lResult = MsgBoxResult.No Then Exit Sub

            ' The score is written into the cell first because the subtotal update below reads it
            ' back with CInt.
            lDG2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)




            SetColor(lDG2para, "2para")

            ' Worked example: with lZ3DG at 20 and a cell score of 18, lZ3DG becomes 38. lZbir3 is
            ' then rebuilt from all eight subtotal labels and lZBIR from the three section sums,
            ' so every label read here must hold a number.
            lZ3DG.Text = CStr(CInt(lZ3DG.Text) + CInt(lDG2para.Text))
            lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
            lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))


            ' The totals are updated before this decrement so that GameOver4 receives the final
            ' lZBIR together with l1ZBIR and both player names.
            BrPoteza = BrPoteza - 1

            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            End If
            ' The sound, the AddPotez4 record and the reset below run only when entries remain;
            ' the last entry exits above without them.
            sndPlay("upis.wav")

            'UPIS U CELOJ formi
            AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)


            ' Option Strict Off lets the integer 0 be assigned to Text, giving "0"; both throw
            ' buttons are re-enabled for the next turn.
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True

            ' While Upisano stays True, the check at the top rejects further clicks; hiding pct1
            ' and showing pct2 hands the turn over.
            Upisano = True

            OcistiSvaPolja()
            bVecSeMenja = True
            pct1.Visible = False
            pct2.Visible = True
            lBacanje.Tag = ""


            ' The dice Tags must be cleared so the next turn's empty-selection check and
            ' ScoreDvaPara do not see this turn's dice.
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

' Reached on any runtime error after the checks began. The message is shown and the totals are not
' recomputed, but BrPoteza still drops, GameOver4 may run, the move is recorded and the turn
' passes as on success.
Err_Greska:
            MsgBox(Err.Description, MsgBoxStyle.Critical)

            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            End If

            sndPlay("upis.wav")

            'UPIS U CELOJ formi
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
            ' The cell ends as "0" after AddPotez4 has run, which makes it non-empty so the
            ' filled-cell check rejects later clicks; no subtotal includes this 0.
            lDG2para.Text = "0"

        End Sub

        ''' <summary>
        ''' Same flow as lDG2para_Click for lG2para, gated on lGTriling and adding into lZ3G.
        ''' </summary>
        Private Sub lG2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG2para.Click
            Dim lResult As Microsoft.VisualBasic.MsgBoxResult

            'START
            On Error GoTo Err_Greska

            If Not pct1.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If lG2para.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If


                If Najava = True Then
                    MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    If Dirigovano = True Then
                        MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If


                ' Ordering rule for this column: lGTriling must be filled first.
                If lGTriling.Text = "" Then
                    MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If


            If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then
                lResult = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            End If
            If lResult = MsgBoxResult.No Then Exit Sub

            ' Scored from the same dice Tags, then added into lZ3G before lZbir3 and lZBIR are
            ' rebuilt.
            lG2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

            SetColor(lG2para, "2para")

            lZ3G.Text = CStr(CInt(lZ3G.Text) + CInt(lG2para.Text))
            lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
            lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))

            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            End If

            sndPlay("upis.wav")

            'UPIS U CELOJ formi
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

            Exit Sub

' Error path mirrors the one in lDG2para_Click and leaves lG2para at "0".
Err_Greska:
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            BrPoteza = BrPoteza - 1

            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            End If

            sndPlay("upis.wav")

            'UPIS U CELOJ formi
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
            lG2para.Text = "0"

        End Sub

        ''' <summary>
        ''' Same flow for lR2para, whose rule depends on the throw count in lBacanje and on BrPoteza
        ''' rather than on another cell.
        ''' </summary>
        Private Sub lR2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lR2para.Click
            Dim lResult As Microsoft.VisualBasic.MsgBoxResult

            'START
            On Error GoTo Err_Greska

            If Not pct1.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If lR2para.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If


                If Najava = True Then
                    MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    If Dirigovano = True Then
                        MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If

                ' While more than two entries remain, this cell may only be written right after
                ' the first throw (lBacanje "1"); with two or fewer entries left, this check no
                ' longer applies.
                If (lBacanje.Text <> "1") And (BrPoteza > 2) Then
                    MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then
                lResult = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            End If

            If lResult = MsgBoxResult.No Then Exit Sub

            lR2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

            ' Worked cases: BrPoteza 2 with lBacanje "3" passes the check above, but the score is
            ' replaced by "0" here; BrPoteza 1 with lBacanje "3" keeps the ScoreDvaPara result.
            ' This override runs before SetColor and the subtotal, so the zero is what gets added.
            If (BrPoteza = 2) And (lBacanje.Text <> "1") Then
                lR2para.Text = "0"
            End If


            SetColor(lR2para, "2para")


            ' Adds into lZ3R, then rebuilds lZbir3 and lZBIR from the subtotals.
            lZ3R.Text = CStr(CInt(lZ3R.Text) + CInt(lR2para.Text))
            lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
            lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
            BrPoteza = BrPoteza - 1

            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            End If

            sndPlay("upis.wav")

            'UPIS U CELOJ formi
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

            Exit Sub

' Same error path as the other two handlers; lR2para ends as "0".
Err_Greska:
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            End If

            sndPlay("upis.wav")

            'UPIS U CELOJ formi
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
            lR2para.Text = "0"

        End Sub
    End Class
