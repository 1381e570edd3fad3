' Score-entry click handlers for the second player's sheet; they act only while pct2 is visible.
' Each handler checks the shared turn state (Upisano, Najava, SlNajava, lBacanje) and writes a
' score from the dice tags l1 to l5 into the clicked label. It then rebuilds the column sum, the
' section sum and the grand total l1ZBIR, and spends one of BrPoteza. Unless that ends the game,
' it records the move and hands the turn to the first player by swapping pct1 and pct2 visibility.
Imports WMPLib.WindowsMediaPlayerClass
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1R5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1R5.Click
        ' Any runtime error jumps to gr, which still uses up the move and passes the turn.
        On Error GoTo gr
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This field accepts an entry only when lBacanje reads exactly "1".
        If Not lBacanje.Text = "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim rs As MsgBoxResult
        ' When all five dice tags are empty, the player is asked to confirm. If the prompt is
        ' skipped, rs keeps its default value, which is not No, so scoring goes on.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            rs = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If rs = MsgBoxResult.No Then Exit Sub
        ' Br is both the face being matched and the points added per match, so dice tagged 5, 5,
        ' 3, 5, 1 give 15.
        Dim Br As String = "5"
        With l1R5
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Setting the field to "0" first means a roll with no fives is stored as 0, which
            ' marks the field as filled.
            .Text = "0"
            If l1.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            If l2.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            If l3.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            If l4.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            If l5.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            SetColor(l1R5, "5")
        End With
        ' l1ZR is rebuilt from scratch on every entry. The +30 below is therefore applied again on
        ' each rebuild rather than stacked.
        l1ZR.Text = "0"
        If Not l1R1.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
        If Not l1R2.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
        If Not l1R3.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
        If Not l1R4.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
        If Not l1R5.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
        If Not l1R6.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
        ' The bonus needs all six fields l1R1 to l1R6 filled and a sum of at least 60; for
        ' example, 62 becomes 92 and 58 stays 58.
        If Not l1R1.Text = "" And Not l1R2.Text = "" And Not l1R3.Text = "" And Not l1R4.Text = "" And Not l1R5.Text = "" And Not l1R6.Text = "" Then
            If CInt(l1ZR.Text) >= 60 Then
                l1ZR.Text = CInt(l1ZR.Text) + 30
            End If
        End If
        ' The first section sum adds eight column sums, so each of those labels must already hold
        ' a number or CInt raises an error and control goes to gr.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        ' When the last move is spent, GameOver2 gets both players' totals and names. Exit Sub
        ' then skips the sound, the move record and the turn handoff.
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez2 receives this form, the clicked label and the three sum labels updated above.
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Upisano blocks a second entry in the same turn. Resetting lBacanje to 0 and enabling
        ' cBacaj let the next player start throwing.
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' The error path repeats the normal bookkeeping so that a failed entry still costs a move. It then
' forces the field to "0" so it no longer reads empty.
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1R5.Text = "0"
    End Sub

    ''' <summary>
    ''' Same steps as l1R5_Click, but matching sixes and writing to l1R6.
    ''' </summary>
    Private Sub l1R6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1R6.Click
        On Error GoTo gr
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Not lBacanje.Text = "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim rs As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            rs = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If rs = MsgBoxResult.No Then Exit Sub
        ' With Br as "6", dice tagged 6, 6, 6, 2, 6 give 24.
        Dim Br As String = "6"
        With l1R6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            If l1.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            If l2.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            If l3.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            If l4.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            If l5.Tag = Br Then .Text = CInt(.Text) + CInt(Br)
            SetColor(l1R6, "6")
        End With
        l1ZR.Text = "0"
        If Not l1R1.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
        If Not l1R2.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
        If Not l1R3.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
        If Not l1R4.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
        If Not l1R5.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
        If Not l1R6.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
        ' l1R6 is one of the six fields the bonus check needs, so filling it can trigger the +30
        ' when the sum reaches 60.
        If Not l1R1.Text = "" And Not l1R2.Text = "" And Not l1R3.Text = "" And Not l1R4.Text = "" And Not l1R5.Text = "" And Not l1R6.Text = "" Then
            If CInt(l1ZR.Text) >= 60 Then
                l1ZR.Text = CInt(l1ZR.Text) + 30
            End If
        End If
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in l1R5_Click, the field is set to "0" only after the totals have been rebuilt.
        l1R6.Text = "0"
    End Sub


    ''' <summary>
    ''' Scores the clicked field through ScoreDvaPara and adds the result to the l1Z3D column sum,
    ''' which then feeds l1Zbir3.
    ''' </summary>
    Private Sub l1D2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1D2para.Click
        On Error GoTo gr
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Unlike the l1R handlers, the already-filled check comes before the announcement checks.
        If l1D2para.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' l1DMin must hold a value before this field can be entered, which fixes the fill order
        ' within the column.
        If l1DMin.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        Dim rs As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            rs = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If rs = MsgBoxResult.No Then Exit Sub
        ' ScoreDvaPara receives the five dice tags in order, and its result must convert with CInt
        ' in the next steps.
        l1D2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1D2para, "2para")
        ' l1Z3D is increased by this entry instead of being rebuilt from the column's fields, so
        ' it stays correct only because each field can be written once.
        l1Z3D.Text = CInt(l1Z3D.Text) + CInt(l1D2para.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The last argument is False here, while the l1R handlers pass True.
        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
gr:
        ' The error handler shows the error text, then still spends the move, passes the turn and
        ' sets l1D2para to "0".
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1D2para.Text = "0"
    End Sub

End Class
