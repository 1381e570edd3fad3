' Two click handlers write a score into the fifth and sixth boxes of a column that accepts entries
' only when announced or on the first roll. Each handler checks turn and announcement flags, sums
' the dice whose Tag equals the box's face value, and rebuilds the column subtotal with a 30-point
' bonus. It then refreshes the column and grand totals, spends one move from BrPoteza, and either
' ends the game or passes the turn. Any runtime error jumps to Greska, which still consumes the
' move and passes the turn.
Imports IxriDor.mMain
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lSN5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSN5.Click
        On Error GoTo Greska
        ' pct1 being visible marks this player's turn; otherwise the click is refused.
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", 48) : Exit Sub
        ' Upisano allows only one write per turn and is set true once a write completes.
        If Upisano = True Then MsgBox("Već ste izvršili upis!", 48) : Exit Sub
        ' A pending right-button flag swallows this click once and is cleared, with no message.
        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then MsgBox("Drugo polje je najavljeno!", 64) : Exit Sub
        ' The column is open only if SlNajava is set or the roll counter still reads "1".
        If SlNajava = False And lBacanje.Text <> "1" Then MsgBox("Kolona nije najavljena!", 64) : Exit Sub
        ' A box that already holds a value cannot be overwritten, announced or not.
        If lSN5.Text <> "" Then MsgBox("Polje je popunjeno!", 64) : Exit Sub
        ' NA starts at 0, which is not vbNo, so with at least one die selected the handler goes on
        ' without asking.
        Dim NA As Microsoft.VisualBasic.MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            NA = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", vbYesNo)
        End If
        If NA = vbNo Then Exit Sub
        ' Only dice whose Tag equals s count; e.g. Tags 5,5,2,5 and an empty one give 5+5+5 = 15.
        Dim s As String = "5"
        With lSN5
            ' The integer 0 becomes the text "0" and serves as the running sum for CInt below.
            .Text = 0
            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
            SetColor(lSN5, s)
        End With
        ' The subtotal is rebuilt from all six boxes each time, so empty boxes simply add nothing.
        lZSN.Text = 0
        If lSN1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        If lSN2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        If lSN3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        If lSN4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        If lSN5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        If lSN6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)
        ' The bonus applies only once all six boxes are filled: 60 becomes 90, while 59 stays 59.
        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then lZSN.Text = CInt(lZSN.Text) + 30
        End If
        ' CInt on an empty subtotal throws, which sends control to Greska.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts moves left; reaching 0 ends the game with both players' totals and
        ' names.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            ' Resetting the roll counter and enabling cBacaj readies the next throw.
            lBacanje.Text = 0 : cBacaj.Enabled = True
            SN.Visible = False : SlNajava = False : Upisano = True
            OcistiSvaPolja()
            ' Swapping pct1 and pct2 hands the turn over; the first check above then blocks
            ' further clicks here.
            pct1.Visible = False : pct2.Visible = True
        End If
        Exit Sub
' After an error the turn still closes the same way, so a failed write never stalls the game.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            SN.Visible = False : SlNajava = False : Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False : pct2.Visible = True
            ' The box is forced to "0" so it counts as filled and cannot be chosen again.
            lSN5.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the fifth box, with face value "6".
    ''' </summary>
    Private Sub lSN6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSN6.Click
        On Error GoTo Greska
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", 48) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", 48) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then MsgBox("Drugo polje je najavljeno!", 64) : Exit Sub
        If SlNajava = False And lBacanje.Text <> "1" Then MsgBox("Kolona nije najavljena!", 64) : Exit Sub
        If lSN6.Text <> "" Then MsgBox("Polje je popunjeno!", 64) : Exit Sub
        Dim NA As Microsoft.VisualBasic.MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            NA = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", vbYesNo)
        End If
        If NA = vbNo Then Exit Sub
        Dim s As String = "6"
        With lSN6
            .Text = 0
            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
            SetColor(lSN6, s)
        End With
        lZSN.Text = 0
        If lSN1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        If lSN2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        If lSN3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        If lSN4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        If lSN5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        If lSN6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)
        ' The bonus test is repeated here so either of these boxes, if written last, can trigger
        ' it.
        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then lZSN.Text = CInt(lZSN.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            SN.Visible = False : SlNajava = False : Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False : pct2.Visible = True
        End If
        Exit Sub
' As above, an error still spends the move and passes the turn.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            SN.Visible = False : SlNajava = False : Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False : pct2.Visible = True
            ' Forcing "0" closes this box the same way as the fifth.
            lSN6.Text = "0"
        End If
    End Sub

End Class
