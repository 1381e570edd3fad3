' Handles clicks on three score cells of the fYamb2 form, lGMin, lRMin and lSN1, for the player
' whose turn is shown by pct1 being visible. Each handler runs guard checks against shared form
' state (Upisano, Najava, SlNajava, lBacanje). It then writes a value computed from the Tag values
' of l1 through l5 into the clicked cell and recomputes the affected column results and the totals
' lZbir1, lZbir2 and lZBIR. Every entry decrements BrPoteza; at zero GameOver2 ends the game,
' otherwise AddPotez2 records the move and pct1 and pct2 swap to pass the turn.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lGMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGMin.Click

        ' CInt on an empty Text throws, so a sum below can jump to Err_ after the cell has already
        ' been written.
        On Error GoTo Err_

        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Return
        End If

        If lGMin.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Return
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If

        ' Unlike lRMin, this cell only opens once lG2para holds a value; an empty lG2para means
        ' the cell is not yet in order.
        If lG2para.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Return
        End If

        ' Or evaluates all five comparisons, and any empty Tag blocks the entry, so the sum below
        ' always has five operands.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Return
        End If

        ' The cell gets the plain sum of the five Tags, for example 2+3+3+5+6 gives 19.
        lGMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        mMain.SetColor(lGMin, "Min")

        ' The column result is only computed once Max, Min and lG1 are all filled; until then lZ2G
        ' keeps its previous text.
        If lGMax.Text <> "" And lGMin.Text <> "" And lG1.Text <> "" Then
            ' Worked case: Max 27, Min 9, lG1 3 gives 18*3 = 54, with no bonus; with lG1 4 it
            ' gives 72, which reaches 60 and becomes 102.
            If CInt(lGMin.Text) >= CInt(lGMax.Text) Then
                lZ2G.Text = "0"
            ElseIf lG1.Text = "0" Then
                lZ2G.Text = "0"
            Else
                lZ2G.Text = (CInt(lGMax.Text) - CInt(lGMin.Text)) * CInt(lG1.Text)
                If CInt(lZ2G.Text) >= 60 Then lZ2G.Text = CInt(lZ2G.Text) + 30
            End If
        End If

        ' The second column total is re-summed in full from its eight result labels, so each must
        ' already hold a number or CInt throws and Err_ runs.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' At zero the game ends and the turn handover in the Else branch is skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' Nothing fills the second label pair because this cell changes only the second
            ' column.
            AddPotez2(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)
            ' Resetting lBacanje, enabling cBacaj and setting Upisano prepares the next turn;
            ' hiding pct1 makes the first guard reject further clicks here.
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If

        Exit Sub

' The error path shows the message and then mirrors the normal ending, so a failed entry still
' costs a move and passes the turn.
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            ' The cell is forced to "0" only when the game continues, overwriting any value
            ' written before the error.
            lGMin.Text = "0"
        End If

    End Sub

    Private Sub lRMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRMin.Click

        On Error GoTo Err_

        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Return
        End If

        If lRMin.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Return
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If

        ' This cell accepts an entry only right after the first throw, when lBacanje reads "1".
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Return
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Return
        End If

        lRMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        mMain.SetColor(lRMin, "Min")

        ' Same rule as lZ2G: Max 28, Min 8, lR1 2 gives 40, with no bonus; Min at or above Max, or
        ' lR1 "0", gives 0.
        If lRMax.Text <> "" And lRMin.Text <> "" And lR1.Text <> "" Then
            If CInt(lRMin.Text) >= CInt(lRMax.Text) Then
                lZ2R.Text = "0"
            ElseIf lR1.Text = "0" Then
                lZ2R.Text = "0"
            Else
                lZ2R.Text = (CInt(lRMax.Text) - CInt(lRMin.Text)) * CInt(lR1.Text)
                If CInt(lZ2R.Text) >= 60 Then lZ2R.Text = CInt(lZ2R.Text) + 30
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If

        Exit Sub

Err_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            ' As in lGMin, only the continuing-game branch resets the cell to "0".
            lRMin.Text = "0"
        End If

    End Sub

    Private Sub lSN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSN1.Click

        Dim mdg As MsgBoxResult

        On Error GoTo Err_

        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Return
        End If

        ' A pending RightButton flag swallows exactly one click: it is cleared and nothing is
        ' written.
        If RightButton = True Then
            RightButton = False
            Return
        End If

        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If

        ' Entry is allowed when SlNajava is set or right after the first throw; with both false it
        ' is blocked.
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Return
        End If

        If lSN1.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Return
        End If

        ' And requires all five Tags to be empty before asking; in every other case mdg keeps its
        ' default, which is not No, so the entry proceeds.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            mdg = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If mdg = MsgBoxResult.No Then Return

        ' Each Tag equal to "1" adds 1, so the cell counts matching Tags: Tags 1,1,3,1,6 give 3,
        ' and no match leaves 0.
        Dim i As String = "1"

        With lSN1
            .Text = "0"
            If l1.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l2.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l3.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l4.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l5.Tag = i Then .Text = CInt(.Text) + CInt(i)
            mMain.SetColor(lSN1, "1")
        End With

        ' lZSN is rebuilt from every filled lSN cell, and empty cells are skipped rather than read
        ' as numbers.
        lZSN.Text = "0"
        If lSN1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        If lSN2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        If lSN3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        If lSN4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        If lSN5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        If lSN6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)

        ' The +30 bonus applies only when all six cells are filled and their sum reaches 60, so 62
        ' becomes 92.
        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then
                lZSN.Text = CInt(lZSN.Text) + 30
            End If
        End If

        ' lSN1 feeds both columns, so the first column total is re-summed here as well.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' lSN1 is the multiplier for lZ2SN, using the same rule as lZ2G: Max 25, Min 10 and lSN1 3
        ' give 45.
        If lSNMax.Text <> "" And lSNMin.Text <> "" And lSN1.Text <> "" Then
            If CInt(lSNMin.Text) >= CInt(lSNMax.Text) Then
                lZ2SN.Text = "0"
            ElseIf lSN1.Text = "0" Then
                lZ2SN.Text = "0"
            Else
                lZ2SN.Text = (CInt(lSNMax.Text) - CInt(lSNMin.Text)) * CInt(lSN1.Text)
                If CInt(lZ2SN.Text) >= 60 Then lZ2SN.Text = CInt(lZ2SN.Text) + 30
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' Both the first-column pair (lZSN, lZbir1) and the second-column pair are passed,
            ' because this entry changed both columns.
            AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, True, False, lZ2SN, lZbir2, lZ2SN.Text, True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            ' Hiding SN and clearing SlNajava ends the announcement with this entry, so the guard
            ' at the top blocks later entries unless lBacanje reads "1".
            SN.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If

        Exit Sub

Err_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, True, False, lZ2SN, lZbir2, lZ2SN.Text, True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            ' In the continuing-game branch the cell is reset to "0" after the error.
            lSN1.Text = "0"
        End If

    End Sub

End Class
