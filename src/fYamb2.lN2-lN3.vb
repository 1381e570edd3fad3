Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores the twos field of the N column for the player shown by pct1. The guards run in order,
    ''' then the field is filled and the totals are refreshed. After that the move is counted and
    ''' the turn passes to the other player.
    ''' </summary>
    Private Sub lN2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN2.Click

        ' Any runtime error jumps to label a. That path still finishes the move and then forces
        ' lN2 to "0", so an error never leaves the turn half done.
        On Error GoTo a

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A pending RightButton flag makes this click do nothing except clear the flag, so only
        ' the next click can write.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' With no announcement, writing is allowed only while lBacanje reads "1". With an
        ' announcement, only the field whose text is "N" may be written.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And lN2.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim MsgBag As MsgBoxResult

        ' MsgBag stays at its default of 0 unless this prompt is shown.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MsgBag = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        ' 7 is MsgBoxResult.No, so the move is cancelled only when the player answers No. A Yes
        ' answer, or no prompt at all, goes on to write the field.
        If MsgBag = 7 Then
            Exit Sub
        End If

        Dim iCifra$ = "2"

        With lN2
            ' A field can be written only while it is empty or holds the announcement marker "N".
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = 0
            .ForeColor = Color.Yellow
            ' Each die whose Tag equals "2" adds 2. For example, tags "2", "2", "5", "", "2" give
            ' 0+2+2+2 = 6.
            If l1.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)
            If l2.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)
            If l3.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)
            If l4.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)
            If l5.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)

            SetColor(lN2, "2")
        End With

        ' lZN is rebuilt from all six fields of the column, skipping empty ones.
        lZN.Text = 0
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)

        ' The +30 bonus applies only once all six fields are filled and their sum is at least 60.
        ' For example, 60 becomes 90, while 59 stays 59.
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And _
            lN5.Text <> "" And lN6.Text <> "" Then
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If

        ' lZbir1 adds this player's column totals, and lZBIR adds the three subtotals. If any of
        ' these labels holds non-numeric text, CInt throws and control goes to label a.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + _
            CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the moves left. When it reaches 0, GameOver2 receives both players'
        ' totals and names, and the turn handoff below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' This resets the throw counter and re-enables cBacaj. It also clears the announcement and
        ' sets Upisano, which blocks a second write in the same turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()

        ' Hiding pct1 makes every guard above reject this player's clicks until pct1 is shown
        ' again.
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

' The error path repeats the move-completion steps so play can continue after the message.
a:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        ' This overwrites whatever partial value was written before the error with a zero entry.
        lN2.Text = "0"
        lN2.ForeColor = Color.Yellow

    End Sub

    ''' <summary>
    ''' This handler matches lN2_Click step for step, but scores threes. Keeping the two handlers in
    ''' step matters when either one changes.
    ''' </summary>
    Private Sub lN3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN3.Click
        On Error GoTo a

        If pct1.Visible = False Then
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

        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Under an announcement, only lN3 showing "N" may be written here.
        If Najava = True And lN3.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim MsgBag As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MsgBag = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MsgBag = 7 Then
            Exit Sub
        End If

        Dim iCifra$ = "3"

        With lN3
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = 0
            .ForeColor = Color.Yellow
            ' Each die tagged "3" adds 3. For example, three such dice give 9.
            If l1.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)
            If l2.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)
            If l3.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)
            If l4.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)
            If l5.Tag = iCifra Then .Text = CInt(.Text) + CInt(iCifra)

            SetColor(lN3, "3")
        End With

        lZN.Text = 0
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)

        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And _
            lN5.Text <> "" And lN6.Text <> "" Then
            ' The same bonus rule applies here: all six fields filled and a sum of at least 60
            ' adds 30.
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + _
            CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' The game-over check comes before the sound and AddPotez2, so the last move records
        ' neither.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

' If the error happens after BrPoteza was already decremented above, this path decrements it
' again.
a:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        ' The error leaves lN3 recorded as zero in yellow.
        lN3.Text = "0"
        lN3.ForeColor = Color.Yellow

    End Sub
End Class
