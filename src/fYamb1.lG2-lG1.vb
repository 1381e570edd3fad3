' Scores two cells of one dice-game column on the form, lG2 and lG1, each taking the sum of the
' selected dice that show its face value. Both handlers first check the shared flags Upisano,
' Najava and SlNajava, and accept a cell only once the cell below it is filled, so the column
' fills upward. After the write they recompute the column total lZG and the totals lZbir1, lZbir2
' and lZBIR, then use up one move in BrPoteza. They then either end the game or record the move
' through mPonistiUpis.AddPotez1 and reset the form for the next throw.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the twos cell, which accepts a value only after lG3 is filled.
    ''' </summary>
    Private Sub lG2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lG2.Click
        Dim Odgovor As Microsoft.VisualBasic.MsgBoxResult

        On Error GoTo Err_lG2

        ' Upisano stays True after a write until other code clears it, so each turn allows one
        ' write.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lG3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A die's Tag holds its chosen face as text, and an empty Tag means it is not selected. If
        ' some die is selected, no prompt is shown and Odgovor keeps its default, which is not No,
        ' so the write goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then ' Kockice nisu izabrane
            Odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If Odgovor = MsgBoxResult.No Then
            Exit Sub
        End If

        'DOK SU OVDJE, ZNACI DA SU SVI ISPLATIVI UVIJETI ISPUNJENI... ZA SADA...
Start_lG2:

        Dim Vrijednost As String: Vrijednost = "2"

        Dim Element As Label: Element = lG2

        ' A filled cell is never overwritten; an empty one starts at "0" so the additions below
        ' can parse it.
        If Element.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        Else
            Element.Text = "0"
        End If

        ' Each selected die that shows 2 adds 2; for example, Tags "2", "2", "5", "" and "2" give
        ' 0+2+2+2 = 6.
        If l1.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        If l2.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        If l3.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        If l4.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        If l5.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        SetColor(lG2, "2")

        Element = Nothing

        ' lZG is rebuilt from scratch over every filled cell, so empty cells count as nothing.
        lZG.Text = "0"

        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)

        ' Every total label must hold a number here, or CInt raises an error and control jumps to
        ' Err_lG2.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' A move is used up even when the cell scores 0; at zero moves the game ends before
        ' anything is recorded.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GoTo GameOverLG2

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resets the throw counter and re-enables throwing for the next turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        Exit Sub

' On error the move is still consumed, recorded and closed, and the cell is forced to "0" so it
' counts as filled.
Err_lG2:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GoTo GameOverLG2


        sndPlay("upis.wav")

        mPonistiUpis.AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        lG2.Text = "0"
        Exit Sub

GameOverLG2:

        GameOver(lZBIR.Text, lPlayer.Text)

    End Sub

    ''' <summary>
    ''' Writes the ones cell, which accepts a value only after lG2 is filled, and also updates the
    ''' second section through lZ2G.
    ''' </summary>
    Private Sub lG1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lG1.Click
        Dim Odgovor As Microsoft.VisualBasic.MsgBoxResult


        On Error GoTo Err_lG1

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lG2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then ' Kockice nisu izabrane
            Odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If Odgovor = MsgBoxResult.No Then
            Exit Sub
        End If
        'DOK SU OVDJE, ZNACI DA SU SVI ISPLATIVI UVIJETI ISPUNJENI... ZA SADA...

Start_lG1:

        Dim Vrijednost As String: Vrijednost = "1"

        Dim Element As Label: Element = lG1

        If Element.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        Else
            Element.Text = "0"
        End If

        If l1.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        If l2.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        If l3.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        If l4.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        If l5.Tag = Vrijednost Then
            Element.Text = CInt(Element.Text) + CInt(Vrijednost)
        End If

        SetColor(lG1, "1")

        Element = Nothing

        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)

        ' The 30-point bonus for a column total of at least 60 is applied only in this handler, so
        ' 60 becomes 90.
        If CInt(lZG.Text) >= 60 Then
            lZG.Text = CInt(lZG.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        '2. ZADATAK
        If Not lGMax.Text = "" And Not lGMin.Text = "" And Not lG1.Text = "" Then 'MAX, MIN i 1 popunjeni
            ' This score is computed only when lGMax, lGMin and lG1 are all filled; it is zero if
            ' the minimum is not below the maximum.
            If CInt(lGMin.Text) >= CInt(lGMax.Text) Then
                lZ2G.Text = "0"
                GoTo Skip2
            End If
            ' It is also zero if no ones were scored.
            If lG1.Text = "0" Then
                lZ2G.Text = "0"
                GoTo Skip2
            End If
Start_lZ2G:
            ' For example, max 28, min 8 and ones 3 give (28 − 8) × 3 = 60, and the bonus below
            ' raises that to 90.
            lZ2G.Text = ((CInt(lGMax.Text) - CInt(lGMin.Text)) * CInt(lG1.Text))

            If CInt(lZ2G.Text) >= 60 Then
                lZ2G.Text = CInt(lZ2G.Text) + 30
            End If
        End If

Skip2:

        ' lZbir2 is recomputed even when lZ2G was not touched, so lZBIR always reflects the
        ' current second-section values.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GoTo GameOverLG1

        sndPlay("upis.wav")

        ' Unlike lG2, this call also passes lZ2G, lZbir2 and lZ2G's current text, because this
        ' write can change the second section.
        mPonistiUpis.AddPotez1(Me, sender, lZG, lZbir1, lZBIR, True, False, lZ2G, lZbir2, lZ2G.Text, True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        Exit Sub

Err_lG1:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GoTo GameOverLG1


        sndPlay("upis.wav")

        mPonistiUpis.AddPotez1(Me, sender, lZG, lZbir1, lZBIR, True, False, lZ2G, lZbir2, lZ2G.Text, True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        ' The cell is set to "0" only after AddPotez1 has run, so the move is recorded with the
        ' value the cell held when the error occurred.
        lG1.Text = "0"
        Exit Sub

GameOverLG1:

        ' GameOver receives the final grand total and the player label.
        GameOver(lZBIR.Text, lPlayer.Text)

    End Sub

End Class
