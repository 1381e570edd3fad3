' Handles clicks on the lS5 and lS6 score cells for the turn that pct1 marks, writing the sum of
' matching Tag values from l1 to l5 into the clicked cell. A handler refuses the click when it is
' the other turn, a value was already written this turn, an announcement flag is set, or the cell
' is already filled. After writing, it recomputes the lZS section total with its 30-point bonus,
' then the column total lZbir1 and the grand total lZBIR. Every write, even one that errors, uses
' up one move from BrPoteza. At zero GameOver2 ends the game; otherwise the turn passes to pct2
' and the shared turn state is reset.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

#Region "Sekcijski listing"
    Private Sub lS5_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles lS5.Click
        ' Any runtime error below jumps to ErrHandler, which still ends the turn instead of
        ' leaving the move open.
        On Error GoTo ErrHandler
        ' When pct1 is hidden it is the other turn, so this cell cannot be written now.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set True at the end of a write, so a second click in the same turn stops
        ' here.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' If either announcement flag is set, a click on this cell is refused.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Msg As MsgBoxResult
        ' Msg keeps its default value unless this prompt runs, so when any Tag is set the check
        ' below does not exit.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Msg = MsgBoxResult.No Then Exit Sub
        Dim tag1 As String
        'start
        tag1 = "5"

        ' Non-empty Text marks a used cell; only the empty string counts as free.
        With Me.lS5
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Starts from 0 and adds 5 for each matching Tag: Tags 5, 5, 2, 5, 6 give 15, and no
            ' match writes 0.
            .Text = "0"
            If l1.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            If l2.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            If l3.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            If l4.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            If l5.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            'end 
            SetColor(Me.lS5, "5")
        End With

        'provera da li ima sekcije 
        lZS.Text = "0"
        ' lZS is rebuilt from scratch over all six cells rather than incremented, so it stays
        ' right whichever cell was filled last.
        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
        ' The bonus is checked only once all six cells are filled: cells summing to 62 make lZS
        ' 92, while a sum of 59 stays 59.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then
                lZS.Text = CInt(lZS.Text) + 30
            End If
        End If

        'racuna dodatne bodove
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + _
        CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + _
        CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' lZBIR adds lZbir1, which already includes the fresh lZS, to lZbir2 and lZbir3, so the
        ' grand total reflects this write before GameOver2 or AddPotez2 read it.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + _
        CInt(lZbir3.Text)
        ' BrPoteza counts the remaining moves; reaching 0 passes both players' totals to GameOver2
        ' and skips the turn handover.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' AddPotez2 receives the clicked control and the updated totals.
        AddPotez2(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resetting lBacanje and re-enabling cBacaj, then swapping pct1 for pct2, prepares the
        ' next turn, while Upisano blocks any further write in this one.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' Repeats the normal turn-ending steps, so an error still uses up the move and passes the turn.
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' The cell is set to 0 after the handover, so it no longer counts as free.
        lS5.Text = "0"
    End Sub

    ''' <summary>
    ''' Follows the same flow as lS5_Click, with tag1 set to 6.
    ''' </summary>
    Private Sub lS6_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles lS6.Click
        On Error GoTo ErrHandler
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Msg = MsgBoxResult.No Then Exit Sub
        Dim tag1 As String
        'start
        tag1 = "6"

        With Me.lS6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Each Tag equal to 6 adds 6: Tags 6, 6, 6, 1, 3 give 18.
            .Text = "0"
            If l1.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            If l2.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            If l3.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            If l4.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            If l5.Tag = tag1 Then .Text = CInt(.Text) + CInt(tag1)
            'end 
            SetColor(Me.lS6, "6")
        End With

        'provera da li ima sekcije 
        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then
                lZS.Text = CInt(lZS.Text) + 30
            End If
        End If

        'racuna dodatne bodove
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + _
        CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + _
        CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + _
        CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' Sets lS6 to 0 after the handover, closing the cell.
        lS6.Text = "0"
    End Sub
#End Region


End Class
