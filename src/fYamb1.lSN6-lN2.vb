' Handles clicks on two scoring cells of the form, lSN6 and lN2, each writing the sum of the dice
' that show its face value (6 or 2) into the cell. Both handlers follow the same steps: guard
' checks on the shared flags Upisano, RightButton, Najava and SlNajava and on lBacanje, scoring
' the cell, rebuilding that column's total with its bonus, then the totals lZbir1 and lZBIR, and
' finally ending the turn. Ending the turn decrements BrPoteza and calls GameOver when it reaches
' zero. Otherwise it calls AddPotez1, re-enables cBacaj and sets Upisano so that no second entry
' is made. A runtime error jumps to a handler that still ends the turn and leaves the clicked cell
' at "0".
Imports IxriDor.mMain

Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lSN6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSN6.Click

        On Error GoTo L0

        Dim Odgovor As MsgBoxResult


        ' Upisano blocks a second entry in the same turn; both the normal path and the error path
        ' set it True.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A click flagged by RightButton is consumed here: the flag is reset and nothing is
        ' scored.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' This column accepts an entry only when SlNajava is set or lBacanje shows "1"; a set
        ' Najava was already refused above.
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lSN6.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The Yes/No prompt appears only when all five Tags are empty; if it is not shown, Odgovor
        ' keeps its default value, which is not No, so scoring goes on.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Odgovor = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) _
                            & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If Odgovor = MsgBoxResult.No Then
            Exit Sub
        End If

        With lSN6

            Dim IconVal As String
            IconVal = "6"
            .Text = "0"

            ' Each Tag equal to "6" adds 6, so Tags 6, 6, 3, 6, 1 give 18; with no match the cell
            ' stays "0".
            If l1.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            If l2.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            If l3.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            If l4.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            If l5.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            SetColor(lSN6, "6")

        End With

        'Simple Zbir

        lZSN.Text = "0"

        ' The column total is rebuilt from scratch over all six cells, skipping empty ones, so it
        ' stays correct whichever cell was just written.
        If lSN1.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        End If

        If lSN2.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        End If

        If lSN3.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        End If

        If lSN4.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        End If

        If lSN5.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        End If

        If lSN6.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)
        End If

        ' The 30-point bonus applies only when all six cells are filled and their sum is at least
        ' 60; for example, 63 becomes 93.
        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then lZSN.Text = CInt(lZSN.Text) + 30
        End If


        'Ukupan zbir
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' lZbir1 adds the eight column totals, each of which must hold numeric text for CInt, and
        ' lZBIR adds the three partial totals.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


        'Kraj poteza

        BrPoteza -= 1

        ' On the last move, GameOver receives the final total and the player, and the method
        ' returns before the turn-reset steps.
        If BrPoteza = 0 Then
            Call GameOver(lZBIR.Text, lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Setting lBacanje to 0 and enabling cBacaj start the next roll; clearing SlNajava means
        ' the next turn needs it set again.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        Call OcistiSvaPolja()
        Exit Sub

' A runtime error above lands here after its description is shown, and the turn still ends the
' same way.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            Call GameOver(lZBIR.Text, lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        Call OcistiSvaPolja()
        ' This runs after OcistiSvaPolja, so the cell reads "0" whatever state the error left it
        ' in.
        lSN6.Text = "0"

    End Sub

    Private Sub lN2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lN2.Click

        On Error GoTo L0

        Dim Odgovor As MsgBoxResult

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        ' The N column reverses the rule: it refuses when SlNajava is set and requires Najava or
        ' lBacanje "1".
        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' While Najava is set, only a cell showing "N" may be written.
        If Najava = True And lN2.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Odgovor = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) _
                            & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If Odgovor = MsgBoxResult.No Then
            Exit Sub
        End If

        With lN2
            Dim IconVal As String
            IconVal = "2"

            ' An empty cell or one marked "N" can be scored; any other text means it already holds
            ' a score.
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
                .ForeColor = Color.Yellow
            End If

            ' Same counting as the 6 column, with face value 2: Tags 2, 2, 5, 2, 2 give 8.
            If l1.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            If l2.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            If l3.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            If l4.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            If l5.Tag = IconVal Then
                .Text = CInt(.Text) + CInt(IconVal)
            End If

            SetColor(lN2, "2")
        End With

        'Simple Zbir
        lZN.Text = "0"

        If lN1.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        End If

        If lN2.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        End If

        If lN3.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        End If

        If lN4.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        End If

        If lN5.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        End If

        If lN6.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        End If

        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If

        'Ukupan zbir
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        'Kraj poteza
        BrPoteza -= 1

        If BrPoteza = 0 Then
            Call GameOver(lZBIR.Text, lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' This path clears Najava instead of SlNajava and leaves SN as it is.
        Najava = False
        Upisano = True
        Call OcistiSvaPolja()

        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            Call GameOver(lZBIR.Text, lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)


        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        Call OcistiSvaPolja()
        ' On error, the N cell ends as a yellow 0, the same starting state the normal scoring path
        ' uses.
        lN2.Text = "0"
        lN2.ForeColor = Color.Yellow

    End Sub

End Class
