' Enters the current dice into two cells of one scoring column on a two-player Yamb form, then
' rebuilds the column, row and grand totals. Both handlers share form state: pct1/pct2 visibility
' marks whose turn it is, Upisano allows one entry per turn, Najava and SlNajava block entry
' during an announcement, and BrPoteza counts the moves left. Each handler either ends the game
' through GameOver2 or records the move with AddPotez2 and passes the turn.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lGD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD2.Click
        On Error GoTo err_

        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' lGD2 can only be filled once lGD3 holds a value, which fixes the order in which this
        ' column is filled.
        If lGD3.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        Dim Rez1 As MsgBoxResult
        ' Rez1 is only set when no die has a Tag. Otherwise it keeps its default, which is not
        ' vbNo, so the handler carries on.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Rez1 = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Rez1 = vbNo Then
            Exit Sub
        End If
        Dim bpn As String = "2"
        With lGD2
            ' This check runs after the no-dice prompt, so clicking a filled cell can still show
            ' that prompt first.
            If Not .Text = "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
            ' Adds 2 for each die whose Tag is "2". With tags "2","5","2","","2" the cell becomes
            ' 6, and with no match it stays 0.
            .Text = "0"
            If l1.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            If l2.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            If l3.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            If l4.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            If l5.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            SetColor(lGD2, "2")

        End With

        ' Rebuilds the column total from scratch and skips empty cells, so an earlier total is
        ' never counted twice.
        lZGD.Text = "0"
        If Not lGD1.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If Not lGD2.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If Not lGD3.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If Not lGD4.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If Not lGD5.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If Not lGD6.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        ' Every column total must parse as an integer. Otherwise CInt raises an error and control
        ' jumps to err_.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = (CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))

        BrPoteza -= 1
        ' On the last move, GameOver2 receives both players' totals and the handler exits before
        ' the sound, the move record and the turn handoff.
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resets the roll counter, re-enables rolling, blocks further entries this turn and moves
        ' the turn marker from pct1 to pct2.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
' A run-time error is reported but still counts as a completed move. The cell is forced to "0"
' only at the end, and only if the game did not end.
err_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        lGD2.Text = "0"
    End Sub

    Private Sub lGD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD1.Click
        On Error GoTo err_

        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' lGD1 needs lGD2 filled first.
        If lGD2.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        Dim Rez1 As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Rez1 = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Rez1 = vbNo Then
            Exit Sub
        End If
        Dim bpn As String = "1"
        With lGD1
            If Not .Text = "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
            .Text = "0"
            If l1.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            If l2.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            If l3.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            If l4.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            If l5.Tag = bpn Then
                .Text = CInt(.Text) + CInt(bpn)
            End If
            SetColor(lGD1, "1")
        End With
        lZGD.Text = "0"
        If Not lGD1.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If Not lGD2.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If Not lGD3.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If Not lGD4.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If Not lGD5.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If Not lGD6.Text = "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        ' Unlike the lGD2 handler, this path adds a 30-point bonus once the column total reaches
        ' 60, so 62 becomes 92.
        If CInt(lZGD.Text) >= 60 Then
            lZGD.Text = CInt(lZGD.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' Second-row score is (lGDMax − lGDMin) × lGD1. With max 28, min 8 and lGD1 3 it is 60,
        ' which earns the bonus and gives 90. It is 0 if min is not below max or if lGD1 is "0".
        ' If either limit is empty, lZ2GD keeps its earlier value.
        If Not lGDMax.Text = "" And Not lGDMin.Text = "" And Not lGD1.Text = "" Then
            If CInt(lGDMin.Text) >= CInt(lGDMax.Text) Then
                lZ2GD.Text = "0"
            ElseIf lGD1.Text = "0" Then
                lZ2GD.Text = "0"
            Else
                lZ2GD.Text = (CInt(lGDMax.Text) - CInt(lGDMin.Text)) * CInt(lGD1.Text)

                If CInt(lZ2GD.Text) >= 60 Then
                    lZ2GD.Text = CInt(lZ2GD.Text) + 30
                End If
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = (CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        ' Unlike the lGD2 handler, this passes lZ2GD, lZbir2 and the new second-row score to the
        ' move record.
        AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, True, False, lZ2GD, lZbir2, lZ2GD.Text, True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
err_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, True, False, lZ2GD, lZbir2, lZ2GD.Text, True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        lGD1.Text = "0"
    End Sub

End Class
