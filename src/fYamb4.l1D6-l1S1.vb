' Scores two cells of the l1-prefixed score sheet when this player clicks them: the cell in the D
' column's sixth row and the cell in the S column's first row. Each handler first refuses the
' click if it is the other player's turn, if this turn's entry is already made, or if an announced
' or directed field is pending. It then sums the selected dice that show the row's face value,
' recomputes the column, section and grand totals, and uses up one move from mMain.BrPoteza.
' Finally it records the move with mPonistiUpis.AddPotez4 for undo, resets the dice and throw
' counters, and passes the turn to the other player by swapping pct2 and pct1. The error path runs
' the same move-finishing steps, so a failed entry still uses up the turn and leaves "0" in the
' clicked cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1D6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1D6.Click
        On Error GoTo Err
        ' pct2 being visible marks this sheet's turn, and it is hidden again once the entry is
        ' made.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", vbExclamation)
            Exit Sub
        End If
        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If
        If mMain.Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Exit Sub
        End If
        ' The D column fills strictly top-down, so row 6 only opens once row 5 has a value.
        If l1D5.Text = "" Then
            MsgBox("Polje nije na redu!", vbInformation)
            Exit Sub
        End If

        Dim MsgRes As Microsoft.VisualBasic.MsgBoxResult


        ' A prompt appears only when no die is selected; otherwise MsgRes keeps its default value,
        ' which never equals No, so scoring goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MsgRes = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MsgRes = MsgBoxResult.No Then Exit Sub

        Dim s As String
        s = "6"

        With l1D6
            If .Text <> "" Then MsgBox("Polje je popunjeno!", vbInformation) : Exit Sub
            ' Starting from "0" lets each matching die add its face value. For example, dice
            ' tagged 6, 6, 3, 6, 1 give 18.
            .Text = "0"
            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
            mMain.SetColor(l1D6, "6")
        End With

        ' The column total is rebuilt from every filled D cell rather than added to, so it stays
        ' correct whatever order cells are filled in. Empty cells are skipped because CInt("")
        ' would raise an error.
        l1ZD.Text = "0"
        If l1D1.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        If l1D2.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        If l1D3.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        If l1D4.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        If l1D5.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        If l1D6.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)
        ' Bonus of 30 once the column reaches 60. Here the check does not require all six D cells
        ' to be filled: 62 becomes 92.
        If CInt(l1ZD.Text) >= 60 Then l1ZD.Text = CInt(l1ZD.Text) + 30

        ' The first-section sum adds every column total, so all of them must already hold numbers.
        ' An empty one makes CInt fail and sends control to Err.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + _
        CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the moves left. When it reaches zero, the game ends with both sheets'
        ' totals before the undo record, sound and turn handover run.
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        ' The move is recorded for undo with this column's total, the section sum and the grand
        ' total. No second-section cell is passed here.
        mPonistiUpis.AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        mMain.Upisano = True

        ' The per-turn state is cleared and the dice are reset, so the next player starts with no
        ' selection, no throws and no announcement.
        OcistiSvaPolja()

        mMain.bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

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

        lBacanje.Text = 0

        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' With two moves left and CheckDirigovana true, the turn swap just done is reversed. This
        ' player moves again to finish the remaining announced field.
        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() = True Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
        End If

        Exit Sub
' Any runtime error lands here, such as CInt on a non-numeric cell. The handler still uses up the
' move and hands over the turn exactly like the normal path.
Err:

        MsgBox(Err.Description, vbCritical)
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If


        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()

        mMain.bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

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

        lBacanje.Text = 0

        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() = True Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
        End If

        ' The clicked cell is forced to "0" last, so a failed entry still counts as filled.
        l1D6.Text = "0"
    End Sub

    ''' <summary>
    ''' Unlike D, the S column has no row-order check, so S1 can be filled at any time once the turn
    ''' checks pass.
    ''' </summary>
    Private Sub l1S1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1S1.Click
        On Error GoTo Err
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", vbExclamation)
            Exit Sub
        End If
        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If
        If mMain.Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Exit Sub
        End If
        Dim MsgRes As Microsoft.VisualBasic.MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MsgRes = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MsgRes = MsgBoxResult.No Then Exit Sub

        Dim s As String
        s = "1"

        With l1S1
            If .Text <> "" Then MsgBox("Polje je popunjeno!", vbInformation) : Exit Sub
            .Text = "0"
            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
            mMain.SetColor(l1S1, "1")
        End With

        l1ZS.Text = "0"
        If l1S1.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S1.Text)
        If l1S2.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S2.Text)
        If l1S3.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S3.Text)
        If l1S4.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S4.Text)
        If l1S5.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S5.Text)
        If l1S6.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S6.Text)
        ' The S column bonus is given only when all six S cells are filled and their sum is at
        ' least 60. An early high sum earns nothing until the column is complete.
        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" _
        And l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" Then
            If CInt(l1ZS.Text) >= 60 Then l1ZS.Text = CInt(l1ZS.Text) + 30
        End If

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + _
        CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        ' The second-section S value needs Max, Min and S1 all filled. Until then l1Z2S keeps
        ' whatever it held.
        If l1SMax.Text <> "" And l1SMin.Text <> "" And l1S1.Text <> "" Then
            ' If Min is not below Max, or S1 is "0", the product is set to 0, and GoTo nst skips
            ' the formula and bonus.
            If CInt(l1SMin.Text) >= CInt(l1SMax.Text) Then l1Z2S.Text = "0" : GoTo nst
            If l1S1.Text = "0" Then l1Z2S.Text = "0" : GoTo nst
            ' The product is (Max − Min) × S1, plus 30 when it reaches 60. For example, Max 28,
            ' Min 8 and S1 3 give 20 × 3 = 60, which becomes 90.
            l1Z2S.Text = (CInt(l1SMax.Text) - CInt(l1SMin.Text)) * CInt(l1S1.Text)
            If CInt(l1Z2S.Text) >= 60 Then l1Z2S.Text = CInt(l1Z2S.Text) + 30
        End If
nst:
        ' The second-section sum is rebuilt from all of its column values, so the grand total
        ' below reflects the new l1Z2S.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + _
        CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)


        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        ' This undo record also passes the second-section cell l1Z2S, its sum and its current
        ' text, because an S1 entry can change that section too.
        mPonistiUpis.AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, True, False, l1Z2S, l1Zbir2, l1Z2S.Text, True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()

        mMain.bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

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

        lBacanje.Text = 0

        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() = True Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
        End If

        Exit Sub
' As in the D6 handler, an error still uses up the move, records it, resets the dice and passes
' the turn.
Err:

        MsgBox(Err.Description, vbCritical)
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, True, False, l1Z2S, l1Zbir2, l1Z2S.Text, True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()

        mMain.bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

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

        lBacanje.Text = 0

        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() = True Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
        End If

        ' S1 is set to "0" after the error path, so the cell counts as used.
        l1S1.Text = "0"
    End Sub

End Class
