' Two click handlers write a score into this column's threes cell (l1SN3) and fours cell (l1SN4)
' for the player whose turn is marked by pct2, then rebuild the column's totals and pass the turn
' on. Each handler first runs the same chain of guards before it writes anything. The score is the
' sum of every die among l1–l5 whose Tag equals the cell's face value. Both handlers share form
' state with the rest of the class: Upisano, SlNajava, Najava, RightButton, lBacanje and the move
' counter BrPoteza. A runtime error jumps to err1, which still completes the turn and then forces
' the cell to "0".
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1SN3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SN3.Click
        ' Any runtime error jumps to err1, for example CInt on a total label that is empty or not
        ' numeric.
        On Error GoTo err1
        
        Dim Rslt As MsgBoxResult


        ' pct2's visibility marks whose turn it is. Each completed write hides pct2 and shows
        ' pct1.
        If Me.pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano becomes True after every write, so a second write in the same turn is refused.
        ' These handlers never reset it.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A pending right-button flag uses up this click: the flag is cleared and nothing is
        ' written, so the next left click goes ahead normally.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The cell accepts a value only when SlNajava is True or lBacanje reads "1". VB's And
        ' evaluates both sides.
        If (SlNajava = False And lBacanje.Text <> "1") Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A box that already holds a value cannot be overwritten, announced or not.
        If (l1SN3.Text <> "") Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Rslt is set only when no die is tagged. Otherwise it keeps its default value, which is
        ' not No, so the next line exits only on an explicit No.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Rslt = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If Rslt = MsgBoxResult.No Then Exit Sub

        'Upis i računanje
        With l1SN3
            ' Worked example: Tags "3","1","3","3","5" give 0+3+3+3 = 9. With no matching dice the
            ' cell keeps "0", so a zero is written.
            Dim a As String = "3"
            .Text = "0"
            If (l1.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            If (l2.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            If (l3.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            If (l4.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            If (l5.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            SetColor(l1SN3, "3")
        End With


        ' l1ZSN is rebuilt from scratch and empty cells are skipped, so writing one cell never
        ' double-counts the others.
        l1ZSN.Text = "0"
        If l1SN1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN1.Text)
        If l1SN2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN2.Text)
        If l1SN3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN3.Text)
        If l1SN4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN4.Text)
        If l1SN5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN5.Text)
        If l1SN6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN6.Text)

        ' The 30-point bonus needs all six cells filled and a sum of at least 60. For example, 3,
        ' 8, 12, 16, 10 and 12 sum to 61, and with the bonus the total is 91.
        If (l1SN1.Text <> "" And l1SN2.Text <> "" And l1SN3.Text <> "" And l1SN4.Text <> "" And l1SN5.Text <> "" And l1SN6.Text <> "") Then _
        If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30

        ' Eight subtotal labels feed l1Zbir1. If any one of them is empty, CInt throws and control
        ' goes to err1.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + _
            CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the writes left. At zero, GameOver2 receives both players' grand totals
        ' and the turn handover is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")


        ' AddPotez2 receives the clicked cell along with the three recomputed totals.
        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        ' The turn is reset: the throw count goes back to zero, throwing is enabled again, the
        ' announcement is cleared and the turn markers are swapped.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN1.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

' The error path repeats the whole turn completion, so a failed write still uses up a move. The
' cell is set to "0" last, unless the game has just ended.
err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")


        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN1.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1SN3.Text = "0"
    End Sub

    ''' <summary>
    ''' l1SN4 follows exactly the same steps as l1SN3, with face value "4".
    ''' </summary>
    Private Sub l1SN4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SN4.Click
        On Error GoTo err1
        
        Dim Rslt As MsgBoxResult


        If Me.pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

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

        If (SlNajava = False And lBacanje.Text <> "1") Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If (l1SN4.Text <> "") Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Rslt = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If Rslt = MsgBoxResult.No Then Exit Sub

        'Upis i računanje
        With l1SN4
            ' Worked example: Tags "4","4","2","6","4" give 12.
            Dim a As String = "4"
            .Text = "0"
            If (l1.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            If (l2.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            If (l3.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            If (l4.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            If (l5.Tag = a) Then .Text = CInt(.Text) + CInt(a)
            SetColor(l1SN4, "4")
        End With


        l1ZSN.Text = "0"
        If l1SN1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN1.Text)
        If l1SN2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN2.Text)
        If l1SN3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN3.Text)
        If l1SN4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN4.Text)
        If l1SN5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN5.Text)
        If l1SN6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN6.Text)

        If (l1SN1.Text <> "" And l1SN2.Text <> "" And l1SN3.Text <> "" And l1SN4.Text <> "" And l1SN5.Text <> "" And l1SN6.Text <> "") Then _
        If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + _
            CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")


        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN1.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

' As with l1SN3, the move is used up and the turn is handed over, and l1SN4 ends up as "0".
err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")


        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN1.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1SN4.Text = "0"
    End Sub
End Class
