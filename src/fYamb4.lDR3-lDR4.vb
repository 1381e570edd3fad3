' Handles clicks on the third and fourth cells of a directed column in a two-player dice game, and
' writes a score only into the cell currently marked "D". Each handler first checks the turn and
' the state flags held on the form: pct1 visibility, Upisano, Najava and Dirigovano. It then sums
' the matching dice faces, read from the Tag of l1–l5, into the cell. Next it rebuilds the column
' subtotal lZSN with its bonus and rolls it into lZbir1 and lZBIR. Finally it decrements BrPoteza
' and either ends the game through GameOver4 or records the move with AddPotez4 and resets the
' dice and controls for the second player.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ' 3.lDR
    Private Sub lDR3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDR3.Click

        ' Any runtime error, such as CInt on label text that is not a number, jumps to Prekini,
        ' which still completes the end of the turn.
        On Error GoTo Prekini

        ' pct1 being visible marks this player's turn; the end of the handler hides it and shows
        ' pct2.
        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano blocks a second entry in the same turn; it becomes True once an entry is written
        ' below.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' This cell accepts a score only while a direction is active and its own text is the "D"
        ' marker.
        If Not Dirigovano Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano And lDR3.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim da As MsgBoxResult
        ' da keeps its default value when any die has a Tag, so the vbNo test only stops the entry
        ' when the player declines; accepting with no dice scores 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then da = (MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo))
        If da = vbNo Then Exit Sub

        ' The score is the face value times the number of dice whose Tag equals sNum. For example,
        ' Tags "3","3","5","3","1" give 3+3+3 = 9.
        With lDR3
            Dim sNum As String = "3"
            .Text = 0
            If l1.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
            If l2.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
            If l3.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
            If l4.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
            If l5.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
        End With

        ' lZSN is rebuilt from all six cells each time, skipping empty ones, so it does not depend
        ' on any earlier partial sum.
        lZSN.Text = 0
        If lDR1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR1.Text)
        If lDR2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR2.Text)
        If lDR3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR3.Text)
        If lDR4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR4.Text)
        If lDR5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR5.Text)
        If lDR6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR6.Text)
        ' The +30 bonus applies only when all six cells are filled and their sum reaches 60. For
        ' example, 62 becomes 92, while 59 stays 59.
        If lDR1.Text <> "" And lDR2.Text <> "" And lDR3.Text <> "" And lDR4.Text <> "" And lDR5.Text <> "" And lDR6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then lZSN.Text = CInt(lZSN.Text) + 30 ' ajloz
        End If

        ' lZbir1 adds this column's eight subtotal labels and lZBIR adds the three column totals,
        ' so each label read here must hold a number.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the remaining moves; at 0 both players' totals go to GameOver4 instead
        ' of the turn being set up again.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            Call sndPlay("upis.wav")

            ' sender passes the clicked cell into the move record along with the recomputed
            ' subtotal and totals.
            AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True

            ' Clearing Dirigovano and its label means a new direction must be set before this
            ' column accepts another entry.
            Dirigovano = False : lDirigovana.Text = "Nema"
            lDR3.ForeColor = Color.Yellow
            SetColor(lDR3, "3")
            ' Setting Upisano and swapping pct1 and pct2 hands over the turn. The following lines
            ' clear dice text, tags and images and disable selection, so the next player starts
            ' from an empty roll.
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct1.Visible = False : pct2.Visible = True
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        End If
        Exit Sub
' Repeats the normal end of turn so an error still uses up a move and passes the turn; this path
' skips SetColor and finally writes 0 into the cell.
Prekini:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            Call sndPlay("upis.wav")

            AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True

            Dirigovano = False : lDirigovana.Text = "Nema"
            lDR3.ForeColor = Color.Yellow
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct1.Visible = False : pct2.Visible = True
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            ' The 0 leaves a number in the cell, so later CInt sums over lDR3 can read it.
            lDR3.Text = 0
        End If
    End Sub

    ' 4.lDR
    Private Sub lDR4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDR4.Click

        ' Same error routing as the third cell: a failure anywhere below still ends the turn
        ' through Prekini.
        On Error GoTo Prekini

        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not Dirigovano Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The Dirigovano test here is already known to be True, so in practice only the "D" marker
        ' decides whether this cell is the directed one.
        If Dirigovano And lDR4.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim da As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then da = (MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo))
        If da = vbNo Then Exit Sub

        ' With fours, Tags "4","4","2","6","4" give 4+4+4 = 12, and dice tagged with other faces
        ' add nothing.
        With lDR4
            Dim sNum As String = "4"
            .Text = 0
            If l1.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
            If l2.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
            If l3.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
            If l4.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
            If l5.Tag = sNum Then
                .Text = CInt(.Text) + CInt(sNum)
            End If
        End With

        lZSN.Text = 0
        If lDR1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR1.Text)
        If lDR2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR2.Text)
        If lDR3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR3.Text)
        If lDR4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR4.Text)
        If lDR5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR5.Text)
        If lDR6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR6.Text)
        ' The bonus check reads all six cells after this one has been written, so filling the last
        ' empty cell can trigger the +30 on this turn.
        If lDR1.Text <> "" And lDR2.Text <> "" And lDR3.Text <> "" And lDR4.Text <> "" And lDR5.Text <> "" And lDR6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then lZSN.Text = CInt(lZSN.Text) + 30 ' ajloz
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            Call sndPlay("upis.wav")

            AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True

            Dirigovano = False : lDirigovana.Text = "Nema"
            lDR4.ForeColor = Color.Yellow
            ' SetColor receives the face this cell scores, together with the cell; the ForeColor
            ' set just before marks it as filled.
            SetColor(lDR4, "4")
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct1.Visible = False : pct2.Visible = True
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        End If
        Exit Sub
' The error path for the fourth cell mirrors the normal path, without SetColor, and ends by
' writing 0 into lDR4.
Prekini:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            Call sndPlay("upis.wav")

            AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True

            Dirigovano = False : lDirigovana.Text = "Nema"
            lDR4.ForeColor = Color.Yellow
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct1.Visible = False : pct2.Visible = True
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            ' Setting 0 keeps lDR4 parseable for the subtotal sums in later turns.
            lDR4.Text = 0
        End If
    End Sub

End Class
