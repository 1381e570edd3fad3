' Handles clicks on two cells of one scoring column, lD3 and lD4, for the player whose turn is
' shown by pct1 being visible. Each handler checks the turn and the state flags, and requires the
' cell above to be filled. It then scores the cell from the Tag values of l1 through l5 and
' recomputes the column total lZD and the totals lZbir1 and lZBIR. It also decrements the shared
' move counter BrPoteza. At zero it calls GameOver2; otherwise it records the move through
' AddPotez2, sets Upisano and passes the turn by swapping pct1 and pct2.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lD3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lD3.Click
        ' Any runtime error, such as CInt failing on non-numeric label text, jumps to gre, and
        ' that path still uses up a move.
        On Error GoTo gre
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano allows one write per turn; this handler sets it True after a successful write.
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
        ' Cells fill in strict order, so lD3 opens only once lD2 holds text, and lD4 waits on lD3
        ' the same way.
        If lD2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim msRes As Microsoft.VisualBasic.MsgBoxResult
        ' The five Tags are all compared because the line uses And rather than AndAlso, and the
        ' prompt appears only when every Tag is empty.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msRes = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' When no prompt was shown, msRes keeps its default value, which is not No, so the write
        ' goes ahead.
        If msRes = MsgBoxResult.No Then
            Exit Sub
        End If
        '---------------------
        Dim vred As String = "3" 'vrednost polja
        With lD3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' The cell starts at "0" and gains vred once for each Tag that equals the string
                ' "3". For example, Tags "3","3","5","3","" give 0+3+3+3 = 9.
                .Text = "0"
                If l1.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
                If l2.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
                If l3.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
                If l4.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
                If l5.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
            End If
            SetColor(lD3, "3")
        End With
        '-----------
        lZD.Text = "0"
        ' The column total is rebuilt from scratch over every non-empty cell. For example, lD1=2,
        ' lD2=8 and lD3=9 with the rest empty give lZD = 19.
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)


        ' lZbir1 adds eight column totals, and every one of them must already hold numeric text or
        ' CInt raises an error and control moves to gre.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + _
        CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the moves left. The final write ends the game with this player's grand
        ' total and l1ZBIR instead of passing the turn.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else : sndPlay("upis.wav")
        AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        ' OcistiSvaPolja runs only after Upisano is set and before the turn indicators swap, so
        ' that order holds in both exit paths.
        Call OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        End If
        Exit Sub
' The error path repeats the turn handover, so a failed write still counts as a move and the turn
' still passes.
gre:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else : sndPlay("upis.wav")
        AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' After the handover, the cell is forced to "0" so it counts as filled and the next cell
        ' in order can open.
        lD3.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as lD3_Click, but it scores Tags equal to "4" and requires lD3 to be filled first.
    ''' </summary>
    Private Sub lD4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lD4.Click
        On Error GoTo gre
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
        If lD3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim msRes As Microsoft.VisualBasic.MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msRes = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msRes = MsgBoxResult.No Then
            Exit Sub
        End If
        '---------------------
        Dim vred As String = "4" 'vrednost polja
        With lD4
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' For example, Tags "4","4","4","4","1" give lD4 = 16.
                .Text = "0"
                If l1.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
                If l2.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
                If l3.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
                If l4.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
                If l5.Tag = vred Then
                    .Text = (CInt(.Text) + CInt(vred))
                End If
            End If
            ' SetColor gets the same cell and value string that the scoring loop above used.
            SetColor(lD4, "4")
        End With
        '-----------
        lZD.Text = "0"
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)


        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + _
        CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' Both handlers share BrPoteza, so a write to either cell brings the game closer to
        ' GameOver2.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else : sndPlay("upis.wav")
        AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        End If
        Exit Sub
gre:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else : sndPlay("upis.wav")
        AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' This matches the error path of lD3_Click: the failed cell is set to "0" so lD5 becomes
        ' reachable.
        lD4.Text = "0"
        End If

    End Sub

End Class
