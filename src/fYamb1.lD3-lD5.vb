' Scores the third, fourth and fifth fields of one column, lD3, lD4 and lD5, when the player
' clicks them, and refreshes that column's sum and the running totals. Each handler first rejects
' the click if Upisano, Najava or SlNajava is set, or if the field just above is still blank, so
' the column fills strictly top-down. It then adds the handler's face value once for each of l1 to
' l5 whose Tag equals it, and writes the result into the clicked label. Next it recomputes lZD,
' lZbir1 and lZBIR, counts down BrPoteza, and records the move with AddPotez1. It finally sets
' Upisano, which blocks further writes until it is cleared.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lD3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD3.Click

        On Error GoTo greska
        Dim Answer As MsgBoxResult
        ' Upisano, Najava and SlNajava are shared form state: any one of them set blocks writing
        ' here. An empty lD2 means the field above is not yet filled.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lD2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Answer keeps its default value unless this prompt is shown. That default is not vbNo, so
        ' the handler carries on whenever some Tag is set.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Answer = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Answer = vbNo Then Exit Sub
        Dim Bodova As String, x As Label

        Bodova = "3"
        x = lD3
        ' The field-occupied check runs only after the confirmation prompt, so a filled field can
        ' still raise that prompt first.
        If x.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        ' Starting from "0" means the field scores 0 when no Tag matches, instead of staying
        ' blank.
        x.Text = "0"
        ' Each of the five Tags is checked on its own, so equal values add up. For example, Tags
        ' "3", "3", "1", "3" and "" give 9.
        If l1.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l2.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l3.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l4.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l5.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        ' SetColor receives the same label and face value that were just scored.
        SetColor(lD3, Bodova)
        x = Nothing
        lZD.Text = "0"
        ' The column sum is rebuilt from scratch, skipping blank fields, so lZD always matches the
        ' fields shown.
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)
        ' lZbir1 adds eight column sums and lZBIR adds the three partial totals. CInt on blank or
        ' non-numeric text raises an error, which jumps to greska.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' When the last move is used up, GameOver receives the grand total and the handler exits.
        ' AddPotez1, the sound and Upisano are then all skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resetting lBacanje and enabling cBacaj prepares the next throw. Upisano then blocks
        ' another write until it is cleared elsewhere.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Any runtime error above lands here. The move is still counted and recorded, as on the normal
' path.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' The field is forced to "0" only after OcistiSvaPolja runs, whatever partial value was
        ' written before the error.
        lD3.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lD3, but with face value 4. It can be written only once lD3 holds a value.
    ''' </summary>
    Private Sub lD4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD4.Click
        On Error GoTo greska
        Dim Answer As MsgBoxResult
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lD3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Answer = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Answer = vbNo Then Exit Sub
        Dim Bodova As String, x As Label

        ' Example: Tags "4", "4", "2", "4" and "" give 4+4+4 = 12 in lD4.
        Bodova = "4"
        x = lD4
        If x.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        x.Text = "0"
        If l1.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l2.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l3.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l4.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l5.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        SetColor(lD4, Bodova)
        x = Nothing
        lZD.Text = "0"
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)
        ' These totals are recomputed even though only lD4 changed, so the display cannot drift
        ' from the fields.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' BrPoteza counts the moves left. Reaching zero ends the game before the move is recorded
        ' through AddPotez1.
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' On error the lD4 field ends as "0", and the move is still spent.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lD4.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow with face value 5, gated on lD4 being filled. This keeps lD3, lD4 and lD5 in
    ''' order.
    ''' </summary>
    Private Sub lD5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD5.Click
        On Error GoTo greska
        Dim Answer As MsgBoxResult
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lD4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Answer = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Answer = vbNo Then Exit Sub
        Dim Bodova As String, x As Label

        ' Example: five Tags of "5" give 25. With no Tag of "5" the field scores 0.
        Bodova = "5"
        x = lD5
        If x.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        x.Text = "0"
        If l1.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l2.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l3.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l4.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        If l5.Tag = Bodova Then
            x.Text = CInt(x.Text) + CInt(Bodova)
        End If
        ' The label is colored after its score is set and before the sums are refreshed.
        SetColor(lD5, Bodova)
        x = Nothing
        lZD.Text = "0"
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' The error path below decrements BrPoteza too. A failure after this line would therefore
        ' count the move twice.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' As in the other handlers, a failed write leaves this field at "0" rather than blank.
        lD5.Text = "0"
    End Sub

End Class
