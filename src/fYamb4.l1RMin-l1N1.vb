' Two click handlers let the player whose marker pct2 is showing write a score into a sheet cell
' from the five dice, whose values sit in the Tag of l1 to l5. Each handler checks turn and
' announcement state first, then writes the cell, recomputes the dependent subtotals and l1ZBIR,
' and decrements BrPoteza. If BrPoteza reaches zero, GameOver4 ends the game. Otherwise the move
' goes to AddPotez4, the dice are cleared and the turn passes to pct1. The err_ blocks repeat that
' bookkeeping, so a runtime error still ends the turn, and they then force the cell to "0".
Option Strict Off
Option Explicit On
Partial Public Class fYamb4
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region 
    'kad klikne na polje
    Private Sub l1RMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RMin.Click
        ' Any runtime error after this point, such as CInt failing on a non-numeric Tag or Text,
        ' jumps to err_.
        On Error GoTo err_
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        'prevera
        If l1RMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' A write is allowed only when lBacanje shows "1", unless BrPoteza is 1 or less, which
        ' means this is the last move.
        If lBacanje.Text <> "1" And BrPoteza > 1 Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        ' The Or chain requires all five dice to have a value; one empty Tag blocks the write.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        ' The cell gets the sum of the five dice, for example 1+2+2+3+4 = 12.
        l1RMin.Text = CStr(CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag))
        ' On the last move, a write made when lBacanje is not "1" gets past the check above, but
        ' the cell scores 0.
        If BrPoteza = 1 And lBacanje.Text <> "1" Then l1RMin.Text = "0"
        SetColor(l1RMin, "Min")
        'mali2
        If l1RMax.Text <> "" And l1RMin.Text <> "" And l1R1.Text <> "" Then
            ' When Min is not below Max, the product row gets 0.
            If CInt(l1RMin.Text) >= CInt(l1RMax.Text) Then
                l1Z2R.Text = "0"
            Else
                ' If l1R1 holds "0", the product would be zero anyway, so the formula is skipped.
                If l1R1.Text = "0" Then l1Z2R.Text = "0" : GoTo preskoci11_
                ' With Max 30, Min 8 and l1R1 3, this gives (30-8)*3 = 66. Since 66 ≥ 60, the next
                ' line adds 30, making 96. With Max 25 and Min 12 it is 39, and no bonus is added.
                l1Z2R.Text = CStr((CInt(l1RMax.Text) - CInt(l1RMin.Text)) * CInt(l1R1.Text))
                If CInt(l1Z2R.Text) >= 60 Then l1Z2R.Text = CStr(CInt(l1Z2R.Text) + 30)
preskoci11_:    End If
        End If
        'zbir2
        l1Zbir2.Text = CStr(CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        'zbir1
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        ' BrPoteza counts the moves left and drops by one on each write.
        BrPoteza = BrPoteza - 1
        ' GameOver4 runs before AddPotez4 and the reset, and the handler exits right away.
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z2R, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2R.Text, False)
        ' Option Strict Off lets the integer 0 be assigned to Text, where it becomes "0".
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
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
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' With two moves left and CheckDirigovana true, the turn is handed straight back to this
        ' player.
        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

        End If
        Exit Sub
        'greska
err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z2R, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2R.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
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
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

        End If
        ' On the error path the cell always ends as "0", even if a sum was written before the
        ' error.
        l1RMin.Text = "0"
    End Sub
    Private Sub l1N1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1N1.Click
        On Error GoTo err_
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' A pending RightButton flag swallows this click and is cleared, so the next click is
        ' handled normally.
        If RightButton Then RightButton = False : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Without an announcement, the cell can only be written after the first throw.
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' With an announcement active, lNajava must read "1" for this cell to accept the write.
        If Najava = True And lNajava.Text <> "1" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        Dim poruka As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then poruka = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If poruka = MsgBoxResult.No Then Exit Sub
        ' broj is the face value being counted. The cell scores broj for each die whose Tag equals
        ' it.
        Dim broj As String = "1"

        With l1N1
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' The cell starts at "0", so a selection with no ones is stored as a valid zero. For
            ' example, dice 1,1,3,1,5 give 3.
            .Text = "0"
            If l1.Tag = broj Then
                .Text = CStr(CInt(.Text) + CInt(broj))
            End If
            If l2.Tag = broj Then
                .Text = CStr(CInt(.Text) + CInt(broj))
            End If
            If l3.Tag = broj Then
                .Text = CStr(CInt(.Text) + CInt(broj))
            End If
            If l4.Tag = broj Then
                .Text = CStr(CInt(.Text) + CInt(broj))
            End If
            If l5.Tag = broj Then
                .Text = CStr(CInt(.Text) + CInt(broj))
            End If
            SetColor(l1N1, "1")
        End With
        'medjuzbir
        l1ZN.Text = "0"
        ' Empty number cells are skipped, so the subtotal only covers cells already filled.
        If l1N1.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N1.Text))
        If l1N2.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N2.Text))
        If l1N3.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N3.Text))
        If l1N4.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N4.Text))
        If l1N5.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N5.Text))
        If l1N6.Text <> "" Then l1ZN.Text = CStr(CInt(l1ZN.Text) + CInt(l1N6.Text))
        ' The +30 bonus applies only when all six number cells are filled and their sum is at
        ' least 60.
        If l1N1.Text <> "" And l1N2.Text <> "" And l1N3.Text <> "" And l1N4.Text <> "" And l1N5.Text <> "" And l1N6.Text <> "" Then
            If CInt(l1ZN.Text) >= 60 Then l1ZN.Text = CStr(CInt(l1ZN.Text) + 30)
        End If
        'zbir1
        l1Zbir1.Text = CStr(CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text))
        'mali1
        If l1NMax.Text <> "" And l1NMin.Text <> "" And l1N1.Text <> "" Then
            If CInt(l1NMin.Text) >= CInt(l1NMax.Text) Then
                l1Z2N.Text = "0"
            Else
                If l1N1.Text = "0" Then l1Z2N.Text = "0" : GoTo preskoci1_
                ' The multiplier is the ones count just written. For example, Max 28, Min 10 and 2
                ' ones give 36, with no bonus.
                l1Z2N.Text = CStr((CInt(l1NMax.Text) - CInt(l1NMin.Text)) * CInt(l1N1.Text))
                If CInt(l1Z2N.Text) >= 60 Then l1Z2N.Text = CStr(CInt(l1Z2N.Text) + 30)
preskoci1_:    End If
        End If
        'zbir2
        l1Zbir2.Text = CStr(CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        'zbir1
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        
        lDR1.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "1"
        lDR1.ForeColor = System.Drawing.Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        ' Unlike l1RMin_Click, the sound plays before this decrement, so it plays even on the
        ' final move.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        ' Both the first-block and second-block targets are passed, so both recomputed rows are
        ' recorded with the move.
        AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, True, False, l1Z2N, l1Zbir2, l1Z2N.Text, True) 'pamti da je dirigovano
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' The announcement is cleared here because this cell may have been the announced one.
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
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
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

        End If
        Exit Sub
        'greska
err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        lDR1.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "1"
        lDR1.ForeColor = System.Drawing.Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, True, False, l1Z2N, l1Zbir2, l1Z2N.Text, True) 'pamti da je dirigovano
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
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
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' Here the cell is forced to "0" before the turn-back check. In l1RMin_Click this happens
        ' after the check.
        l1N1.Text = "0"
        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

        End If
    End Sub
End Class
