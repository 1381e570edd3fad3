' Three click handlers record a player's "Min" entry in one of three score columns (DG, G, R),
' each as the sum of the five selected dice. After the entry, the handler recomputes that column's
' second-section score from its Max, Min and "1" fields, then refreshes the section total lZbir2
' and the grand total lZBIR. The form-level BrPoteza counts the entries left; when it reaches
' zero, GameOver4 ends the game. Otherwise the move goes to AddPotez4, and the turn passes by
' hiding pct1, showing pct2, resetting the throw counters and clearing the dice. The flags
' Upisano, Najava and Dirigovano, and the Tag values of l1–l5, are state shared with the rest of
' the form.
Option Strict Off
Option Explicit On

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in order, and any that fails shows a message and returns before anything
    ''' changes: pct1 hidden means it is not this player's turn, Upisano means an entry was already
    ''' made this turn, and text in lDGMin means the field is used.
    ''' </summary>
    Private Sub lDGMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGMin.Click
        On Error GoTo Bacanje
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lDGMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' The Min field is refused while lDG2para is still empty, so in this column it can only be
        ' filled after that field holds a value.
        If lDG2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        ' Each dice label's Tag holds its face value, and an empty Tag means that die has not been
        ' chosen, so all five must be set before any sum is taken.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        End If

        ' Example: faces 1, 1, 2, 2 and 3 give 9.
        lDGMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        SetColor(lDGMin, "Min")

        ' The column score is computed only when Max, Min and lDG1 all hold values; if any is
        ' still empty, lZ2DG keeps whatever it already had.
        If lDGMax.Text <> "" And lDGMin.Text <> "" And lDG1.Text <> "" Then
            ' A Min that is not below Max scores nothing.
            If CInt(lDGMin.Text) >= CInt(lDGMax.Text) Then
                lZ2DG.Text = "0"
            Else
                If lDG1.Text = "0" Then
                    lZ2DG.Text = "0"
                Else
                    ' The difference is multiplied by the value in lDG1, and a product of 60 or
                    ' more earns 30 extra. For example, Max 27, Min 9 and lDG1 3 give 54 with no
                    ' bonus, while lDG1 4 gives 72, which becomes 102.
                    lZ2DG.Text = (CInt(lDGMax.Text) - CInt(lDGMin.Text)) * CInt(lDG1.Text)
                    If CInt(lZ2DG.Text) >= 60 Then
                        lZ2DG.Text = CInt(lZ2DG.Text) + 30
                    End If
                End If
            End If
        End If

        ' The sum uses CInt on all eight column scores, so each must already hold a number. An
        ' empty or non-numeric value raises an error that jumps to Bacanje.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' One entry is used up. When none are left, GameOver4 gets both totals and both player
        ' names, and the sound, AddPotez4 and the turn handover are skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' The move is logged with the sender, the updated column-score label, both total labels
        ' and the new column score.
        AddPotez4(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)

        ' The throw counters are reset and both throw buttons are enabled again. Upisano blocks a
        ' second entry, and swapping pct1 and pct2 hands the turn to the other player.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True
        ' Clearing every dice Tag forces the next player to choose five dice again before the
        ' guard above lets an entry through.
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
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
' Any runtime error in the handler lands here. After the message, it still uses up an entry and,
' unless the game ends, hands the turn over with the same steps as the normal path.
Bacanje:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' Writing "0" last leaves the field filled, so the "Polje je popunjeno" guard refuses it
        ' from then on.
        lDGMin.Text = "0"
    End Sub

    ''' <summary>
    ''' This is the same flow as lDGMin for the G column: the order guard checks lG2para, and the
    ''' score goes to lZ2G.
    ''' </summary>
    Private Sub lGMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGMin.Click
        On Error GoTo Bacanje
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lGMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If lG2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        End If

        lGMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        SetColor(lGMin, "Min")

        ' The score needs lGMax, lGMin and lG1 all filled.
        If lGMax.Text <> "" And lGMin.Text <> "" And lG1.Text <> "" Then
            If CInt(lGMin.Text) >= CInt(lGMax.Text) Then
                lZ2G.Text = "0"
            Else
                If lG1.Text = "0" Then
                    lZ2G.Text = "0"
                Else
                    ' For example, Max 28, Min 8 and lG1 3 give exactly 60, which reaches the
                    ' bonus threshold and becomes 90.
                    lZ2G.Text = (CInt(lGMax.Text) - CInt(lGMin.Text)) * CInt(lG1.Text)
                    If CInt(lZ2G.Text) >= 60 Then
                        lZ2G.Text = CInt(lZ2G.Text) + 30
                    End If
                End If
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
Bacanje:
        ' The error path matches the DG handler and finishes by writing "0" into lGMin.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        lGMin.Text = "0"
    End Sub

    ''' <summary>
    ''' Unlike the other two handlers, this one has no field-order guard; it restricts the entry by
    ''' throw count instead.
    ''' </summary>
    Private Sub lRMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRMin.Click
        On Error GoTo Bacanje
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lRMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' lBacanje.Text holds the current throw number. While more than two entries remain, this
        ' field accepts only an entry made right after the first throw. With two or fewer entries
        ' left, the guard no longer applies.
        If lBacanje.Text <> "1" And BrPoteza > 2 Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        End If

        ' Example: faces 2, 2, 3, 3 and 4 give 14.
        lRMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        ' With exactly two entries left and a throw other than the first, the sum is replaced by
        ' 0. Min then becomes lower than any positive Max, so Max 25 with lR1 2 scores (25 − 0) ×
        ' 2 = 50. With one entry left, the real sum is kept.
        If BrPoteza = 2 And lBacanje.Text <> "1" Then lRMin.Text = "0"

        SetColor(lRMin, "Min")

        If lRMax.Text <> "" And lRMin.Text <> "" And lR1.Text <> "" Then
            If CInt(lRMin.Text) >= CInt(lRMax.Text) Then
                lZ2R.Text = "0"
            Else
                If lR1.Text = "0" Then
                    lZ2R.Text = "0"
                Else
                    ' This is the same formula as the other columns: Max 26, Min 10 and lR1 4 give
                    ' 64, which becomes 94 with the bonus.
                    lZ2R.Text = (CInt(lRMax.Text) - CInt(lRMin.Text)) * CInt(lR1.Text)
                    If CInt(lZ2R.Text) >= 60 Then
                        lZ2R.Text = CInt(lZ2R.Text) + 30
                    End If
                End If
            End If
        End If

        ' lZ2R feeds into the section and grand totals here, the same way the other columns do.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
Bacanje:
        ' This error path uses up an entry and passes the turn just like the normal path, then
        ' writes "0" into lRMin.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        lRMin.Text = "0"
    End Sub

End Class
