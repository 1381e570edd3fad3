' Plays one round on the form. A timer pair rolls six random die values into the lB labels and
' then stops. Click handlers on the first two fields of a column score the dice placed in l1 to
' l5. tMain rewrites the dice on every tick until tTick disables it and decides, from lBacanje and
' BrPoteza, whether cBacaj may roll again. Each scoring handler refuses to run while Upisano,
' Najava or SlNajava is set, writes its field, rebuilds the column total lZD and the grand totals,
' and counts BrPoteza down, calling GameOver at zero. Otherwise it records the move through
' mPonistiUpis, resets lBacanje to 0, sets Upisano and clears the board with OcistiSvaPolja.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub tMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tMain.Tick

        On Error GoTo Err1
        ' A new Random is made on each tick. Next(1, 7) returns 1 to 6, so the loops below never
        ' repeat.
        Dim rnd As New System.Random
        Dim bacanje As Integer

        Do
            bacanje = rnd.Next(1, 7)
        Loop While bacanje = 7 'Da nikada ne bude 7 slucajno!

        ' The Integer is converted implicitly, so 4 becomes "4", and Tag and Text hold the digit
        ' as text.
        Dim strBac1 As String = bacanje

        Do
            bacanje = rnd.Next(1, 7)
        Loop While bacanje = 7 'Da nikada ne bude 7 slucajno!

        Dim strBac2 As String = bacanje

        Do
            bacanje = rnd.Next(1, 7)
        Loop While bacanje = 7 'Da nikada ne bude 7 slucajno!

        Dim strBac3 As String = bacanje

        Do
            bacanje = rnd.Next(1, 7)
        Loop While bacanje = 7 'Da nikada ne bude 7 slucajno!

        Dim strBac4 As String = bacanje

        Do
            bacanje = rnd.Next(1, 7)
        Loop While bacanje = 7 'Da nikada ne bude 7 slucajno!

        Dim strBac5 As String = bacanje

        Do
            bacanje = rnd.Next(1, 7)
        Loop While bacanje = 7 'Da nikada ne bude 7 slucajno!

        Dim strBac6 As String = bacanje

        ' On the first throw the chosen-dice labels l1 to l5 are wiped and Upisano is reset, which
        ' allows a new entry, and all six lB dice get new values.
        If lBacanje.Text = "1" Then 'Prvo bacanje!
            l1.Text = ""
            l1.Tag = ""
            l1.Image = Nothing
            l2.Text = ""
            l2.Tag = ""
            l2.Image = Nothing
            l3.Text = ""
            l3.Tag = ""
            l3.Image = Nothing
            l4.Text = ""
            l4.Tag = ""
            l4.Image = Nothing
            l5.Text = ""
            l5.Tag = ""
            l5.Image = Nothing
            Upisano = False
            lB1.Tag = strBac1
            lB1.Text = lB1.Tag
            lB2.Tag = strBac2
            lB2.Text = lB2.Tag
            lB3.Tag = strBac3
            lB3.Text = lB3.Tag
            lB4.Tag = strBac4
            lB4.Text = lB4.Tag
            lB5.Tag = strBac5
            lB5.Text = lB5.Tag
            lB6.Tag = strBac6
            lB6.Text = lB6.Tag
        Else
            ' On later throws only dice whose Tag is still non-empty are rerolled. An lB label
            ' with a cleared Tag keeps its empty value.
            If lB1.Tag <> "" Then
                lB1.Tag = strBac1
                lB1.Text = lB1.Tag
            End If
            If lB2.Tag <> "" Then
                lB2.Tag = strBac2
                lB2.Text = lB2.Tag
            End If
            If lB3.Tag <> "" Then
                lB3.Tag = strBac3
                lB3.Text = lB3.Tag
            End If
            If lB4.Tag <> "" Then
                lB4.Tag = strBac4
                lB4.Text = lB4.Tag
            End If
            If lB5.Tag <> "" Then
                lB5.Tag = strBac5
                lB5.Text = lB5.Tag
            End If
            If lB6.Tag <> "" Then
                lB6.Tag = strBac6
                lB6.Text = lB6.Tag
            End If
        End If
        Exit Sub
Err1:
        ' The error is only reported, and lB labels set before the error keep their new values.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    Private Sub tTick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTick.Tick
        ' Ends a roll by stopping tMain so the dice freeze, then decides whether cBacaj stays
        ' enabled. Normally the third throw is the last. When BrPoteza is 1 the limit moves to the
        ' fifth, so lBacanje "3" with BrPoteza 1 leaves the button on.
        cBacaj.Enabled = True
        tMain.Enabled = False
        If lBacanje.Text = "3" Then
            cBacaj.Enabled = False
        End If
        If BrPoteza = 1 Then
            If lBacanje.Text = "3" Then
                cBacaj.Enabled = True
            End If
            If lBacanje.Text = "5" Then
                cBacaj.Enabled = False
            End If
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Disabling itself makes this a one-shot handler, so it must be enabled again for the next
        ' roll.
        tTick.Enabled = False
    End Sub

    Private Sub lD1_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles lD1.Click '1

        Dim Odgovor As MsgBoxResult

        On Error GoTo Err1
        ' Upisano blocks a second entry until a first throw clears it in tMain_Tick.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If

        ' If no die is placed, the player must confirm scoring zero. When no question is asked,
        ' Odgovor keeps its default value 0, which is not No, so the code continues.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Odgovor = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim zbir As String = "1" 'Ovde menjamo za koji broj!!!

        With lD1
            ' A filled field cannot be overwritten.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
            ' Starts at 0 and adds zbir for each l label whose Tag equals it. For example, tags 1,
            ' 1, 4, 1 and empty give 3.
            .Text = "0"
            If l1.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l2.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l3.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l4.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l5.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            SetColor(lD1, "1")
        End With

        ' Rebuilds the column total from scratch and skips empty fields, so the total is right
        ' whichever fields are filled.
        lZD.Text = "0"
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)

        ' lZbir1 adds eight total labels and lZBIR adds the three block sums. CInt throws on an
        ' empty or non-numeric label, which sends control to Err1.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        ' The final move ends the game before the sound, the move record and the board reset run.
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")

        ' This call passes lZ2D and its current text, whereas lD2 passes Nothing and "0" in those
        ' places.
        mPonistiUpis.AddPotez1(Me, sender, lZD, lZbir1, lZBIR, True, False, lZ2D, lZbir2, lZ2D.Text, True)
        ' Assigning 0 stores "0", so the next roll is not treated as a first throw until lBacanje
        ' shows "1" again.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        Exit Sub

Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        ' On an error the move still counts. The same bookkeeping runs, and then the field is
        ' forced to "0", unless the game has just ended.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez1(Me, sender, lZD, lZbir1, lZBIR, True, False, lZ2D, lZbir2, lZ2D.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lD1.Text = "0"
    End Sub

    Private Sub lD2_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles lD2.Click '2
        Dim Odgovor As MsgBoxResult

        On Error GoTo Err1
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If

        ' Fields are filled in order, so lD2 is accepted only after lD1 has a value.
        If lD1.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Odgovor = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim zbir As String = "2" 'Ovde menjamo za koji broj!!!

        With lD2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
            .Text = "0"
            If l1.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l2.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l3.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l4.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l5.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            SetColor(lD2, "2")
        End With

        lZD.Text = "0"
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        Exit Sub
Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        ' As in lD1's error path, the field shows "0" after the board is cleared.
        lD2.Text = "0"
    End Sub
End Class
