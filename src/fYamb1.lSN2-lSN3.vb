' Scores the second and third fields of the SN column by summing the selected dice that show the
' field's face value. Each handler checks the turn state held in the shared flags Upisano,
' RightButton, Najava and SlNajava and the throw counter lBacanje before writing anything. It then
' recomputes the column subtotal lZSN, the row total lZbir1 and the grand total lZBIR in that
' order, because each later sum reads the label the earlier one just set. Each write uses up one
' move from BrPoteza, and the last move ends the game through GameOver. Otherwise the turn is
' closed by recording it with AddPotez1, resetting the throw counter, re-enabling throwing and
' clearing the dice.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in a fixed order, and a rejected click changes no field. The only exception
    ''' is the RightButton guard, which clears its own flag.
    ''' </summary>
    Private Sub lSN2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSN2.Click
        Dim response As MsgBoxResult

        ' Any runtime error, such as CInt on a label holding non-numeric text, jumps to
        ' ErrorHandler, which still ends the turn.
        On Error GoTo ErrorHandler

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A click flagged as a right-button click is swallowed once: resetting the flag lets the
        ' next click go through normally.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' When this column has not been announced, a write is allowed only right after the first
        ' throw, when lBacanje reads 1.
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lSN2.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' With no die tagged, the field would score 0, so the player must confirm writing that
        ' zero.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            response = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        ' When the prompt is not shown, response keeps its default value, which is not No, so this
        ' exits only when the player declined.
        If response = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim pmVrednostKRUTO As String

        pmVrednostKRUTO = "2"

        With lSN2
            .Text = "0"
            ' A die counts only when its Tag equals the face value; for example, tags 2, 2, 5, 2
            ' and empty give 2+2+2 = 6.
            If l1.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If
            If l2.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If
            If l3.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If
            If l4.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If
            If l5.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If

            SetColor(lSN2, "2")

        End With

        'SABIRANJE ZBIRA SEKCIJE
        lZSN.Text = "0"

        ' The subtotal is rebuilt from zero over all six fields, skipping empty ones, so the order
        ' in which the fields were filled does not matter.
        If lSN1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        If lSN2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        If lSN3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        If lSN4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        If lSN5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        If lSN6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)

        'POVECANJE VELIKE SEKCIJE
        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And _
           lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            ' The 30-point bonus applies only once all six fields are filled; for example,
            ' 3+6+9+12+15+18 = 63 becomes 93, while a full column totalling 59 stays at 59.
            If CInt(lZSN.Text) >= 60 Then
                lZSN.Text = CInt(lZSN.Text) + 30
            End If
        End If

        'Sve RED 1
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        'Ukupno RED 2
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Each completed write uses up one move; at zero the game ends before the sound, the move
        ' record and the turn reset below run.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver(CInt(Me.lZBIR.Text), Me.lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' The move is recorded first, then the turn state is reset; setting Upisano to True makes
        ' the first guard reject any further write this turn.
        AddPotez1(Me, sender, Me.lZSN, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub

' On error the turn is still closed with the same steps as the normal path, so a failed write does
' not leave the player stuck on this turn.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver(CInt(Me.lZBIR.Text), Me.lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, Me.lZSN, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True

        OcistiSvaPolja()
        ' Writing 0 after the reset makes the field count as filled, so the filled-field guard
        ' rejects it from now on.
        lSN2.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lSN2_Click, but with face value 3, filling lSN3.
    ''' </summary>
    Private Sub lSN3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSN3.Click
        Dim response As MsgBoxResult

        On Error GoTo ErrorHandler

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The same announcement rule applies: this is allowed only after the first throw unless
        ' the column was announced.
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lSN3.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            response = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        ' Declining the zero-score prompt leaves the turn open, so the player can pick another
        ' field.
        If response = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim pmVrednostKRUTO As String

        pmVrednostKRUTO = "3"

        With lSN3
            .Text = "0"
            ' For example, three dice tagged 3 and two tagged 6 score 3+3+3 = 9.
            If l1.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If
            If l2.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If
            If l3.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If
            If l4.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If
            If l5.Tag = pmVrednostKRUTO Then
                .Text = CInt(.Text) + CInt(pmVrednostKRUTO)
            End If

            SetColor(lSN3, "3")

        End With

        'SABIRANJE ZBIRA SEKCIJE
        lZSN.Text = "0"

        If lSN1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        If lSN2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        If lSN3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        If lSN4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        If lSN5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        If lSN6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)

        'POVECANJE VELIKE SEKCIJE
        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And _
           lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            ' The bonus check is repeated in every field's handler because any of the six fields
            ' may be the last one filled.
            If CInt(lZSN.Text) >= 60 Then
                lZSN.Text = CInt(lZSN.Text) + 30
            End If
        End If

        'Sve RED 1
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        'Ukupno RED 2
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' As in lSN2_Click, the final move goes to GameOver, which receives the grand total and
        ' the player label.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver(CInt(Me.lZBIR.Text), Me.lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, Me.lZSN, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub

' The error path mirrors the normal turn close, so the move counter still drops by one.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver(CInt(Me.lZBIR.Text), Me.lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez1(Me, sender, Me.lZSN, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True

        OcistiSvaPolja()
        ' The field holds 0 so that it counts as used, even though the totals computed before the
        ' error are kept.
        lSN3.Text = "0"
    End Sub

End Class
