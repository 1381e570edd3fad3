' Handles clicks on three scoresheet cells (the fives and sixes cells of one column and the
' two-pairs cell of another), writing the current dice into the clicked cell as the turn's entry.
' Each handler checks the same shared form state in order: Upisano, RightButton, Najava, SlNajava
' and lBacanje. It then derives the cell value from the dice labels' Tag strings and recomputes
' the column subtotal, column total and grand total in lZBIR. It then decrements BrPoteza, calling
' GameOver at zero; otherwise it records the move through AddPotez1, resets the turn state and
' calls OcistiSvaPolja. Option Strict Off lets label Text strings and integers convert implicitly
' throughout.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports WMPLib
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

#Region " Standard Code "
    ''' <summary>
    ''' Scores the fives cell: each die whose Tag is "5" adds 5, so tags "5","5","2","5","" give 15.
    ''' </summary>
    Private Sub lN5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN5.Click
        On Error GoTo Err_Handler
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton Then
            RightButton = False
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True And lN5.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim answer As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If answer = MsgBoxResult.No Then Exit Sub
        End If
        Dim V1 As String = "5"
        With lN5
            ' Only an empty cell or the "N" announcement marker may be written; the marker is
            ' replaced by "0" before the dice are added.
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            Else
                .Text = "0"
                .ForeColor = Color.Yellow
            End If
            If l1.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            If l2.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            If l3.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            If l4.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            If l5.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            SetColor(lN5, "5")
        End With
        ' The subtotal is rebuilt from scratch over every non-empty cell, so it stays correct
        ' whatever order the cells were filled in.
        lZN.Text = "0"
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            ' The bonus applies only once all six cells hold values; for example, cells summing to
            ' 65 become 95, while 59 stays 59.
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If
        ' The column total adds its eight subtotals, and the grand total adds the three column
        ' totals.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        ' On the last move the handler exits here, so the sound, AddPotez1 and the turn reset
        ' below do not run.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        ' Ends the turn: the throw counter returns to 0, throwing is re-enabled, the announcement
        ' clears and Upisano blocks a second entry until it is reset.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' A runtime error in the steps above, such as CInt on non-numeric label text, lands here; after
' the message, the turn is still counted and closed exactly as on the normal path.
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        ' Forces the cell to a yellow 0 after OcistiSvaPolja, replacing any partial value; this is
        ' skipped when BrPoteza reached zero.
        lN5.Text = "0"
        lN5.ForeColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Mirrors lN5_Click with the face value "6"; two dice tagged "6" score 12.
    ''' </summary>
    Private Sub lN6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN6.Click
        On Error GoTo Err_Handler
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton Then
            RightButton = False
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True And lN6.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim answer As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If answer = MsgBoxResult.No Then Exit Sub
        End If
        Dim V1 As String = "6"
        With lN6
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            Else
                .Text = "0"
                .ForeColor = Color.Yellow
            End If
            If l1.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            If l2.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            If l3.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            If l4.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            If l5.Tag = V1 Then .Text = CInt(.Text) + CInt(V1)
            SetColor(lN6, "6")
        End With
        lZN.Text = "0"
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        lN6.Text = "0"
        lN6.ForeColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Scores the two-pairs cell of the column that is filled only after a SlNajava announcement,
    ''' using ScoreDvaPara on the five dice tags.
    ''' </summary>
    Private Sub lSN2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSN2para.Click
        On Error GoTo Err_Handler
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton Then
            RightButton = False
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSN2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim answer As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If answer = MsgBoxResult.No Then Exit Sub
        End If
        lSN2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSN2para, "2para")
        ' This subtotal is increased by the new value instead of being rebuilt, so it must already
        ' hold the running sum of its filled cells; for example, 14 plus a new 22 gives 36.
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lSN2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Same call as in the lN handlers, but it passes this column's subtotal and total and
        ' False as the final argument.
        AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Hides SN and clears SlNajava, so the next entry needs a fresh announcement or a first
        ' throw.
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        ' The error path leaves the cell at 0 here; lZ3SN keeps whatever value it had before the
        ' error.
        lSN2para.Text = "0"
    End Sub
#End Region

End Class
