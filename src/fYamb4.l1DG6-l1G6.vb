' Records a score in the sixes cell of two columns of the grid whose turn is shown by pct2 being
' visible. Each click handler runs a chain of guards and writes into the clicked cell the sum of
' every "6" among the Tags of l1 to l5. It then rebuilds the column total and the two sums from
' the cell texts, and spends one of the shared BrPoteza moves. Unless that move ends the game
' through GameOver4, the handler logs it with AddPotez4, clears the throw state and hands the turn
' to pct1. Runtime errors go to a handler that still finishes the turn.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form


    Private Sub l1DG6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DG6.Click

        ' Any runtime error in this handler jumps to GreskaKod, for example CInt on a non-numeric
        ' total label. That handler reports the error and still consumes the move.
        On Error GoTo GreskaKod

        ' The guards run in this order: wrong grid, a write already made this turn, a pending
        ' Najava, a pending Dirigovano, then the column order rule. Each one exits before any
        ' state changes.
        If pct2.Visible = False Then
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

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Cells in this column must be filled in order, so the sixes cell opens only once l1DG5
        ' has text.
        If (l1DG5.Text = "") Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' With no Tag set the cell scores 0, but the player may still confirm the write.
        If ((l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "")) Then
            If MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        ' The score starts from "0" and adds 6 for each matching Tag. For Tags "6","6","3","6",""
        ' the cell becomes 18. Text is reassigned from an Integer through implicit conversion to
        ' String.
        Dim vr_kock As String = "6"

        With l1DG6

            If (.Text <> "") Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = "0"

            If l1.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            If l2.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            If l3.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            If l4.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            If l5.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            SetColor(l1DG6, "6")

        End With

        ' The column total is rebuilt from all six cells instead of incremented. This skips empty
        ' cells and never counts an earlier write twice.
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)

        ' The 30-point bonus applies only when every cell is filled and the total reaches 60. For
        ' example, cells 2, 4, 9, 12, 15 and 18 total 60, so the column becomes 90.
        If (l1DG1.Text <> "") And (l1DG2.Text <> "") And (l1DG3.Text <> "") And (l1DG4.Text <> "") And (l1DG5.Text <> "") And (l1DG6.Text <> "") Then
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If

        ' Every column total label must already hold numeric text, because CInt on an empty string
        ' raises an error and jumps to GreskaKod. l1Zbir1 adds the eight column totals, and l1ZBIR
        ' adds the three partial sums.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the writes left in the game. When this write brings it to 0, GameOver4
        ' receives lZBIR, l1ZBIR and both player labels, and the rest of the turn is skipped.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' This is reached only when the game continues. It passes the form, the clicked cell, the
        ' column total and the two sums.
        AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resets the throw counters and re-enables both throw buttons for the next turn.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Upisano blocks a second write this turn. Swapping pct2 for pct1 passes the turn, so the
        ' first guard now rejects clicks here.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        ' Clears the Tags, texts and images of l1 to l5 and the announcement label, so the next
        ' turn starts with no selection.
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing


        ' With two writes left, the turn returns to this grid if CheckDirigovana returns True.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub

' After showing the error text, this runs the same end-of-turn sequence as the normal path, so a
' failed click still costs a move.
GreskaKod:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing


        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' After the turn is handed over, the clicked cell is set to "0" so that it counts as
        ' filled. This step is skipped when the move ended the game.
        l1DG6.Text = "0"

    End Sub

    ''' <summary>
    ''' Follows the same flow as l1DG6_Click for the other column. It differs only in the opening
    ''' rule and in having no bonus.
    ''' </summary>
    Private Sub l1G6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G6.Click

        On Error GoTo GreskaKod

        If pct2.Visible = False Then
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

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' This cell opens only once l1GMax has text.
        If (l1GMax.Text = "") Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If ((l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "")) Then
            If MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        Dim vr_kock As String = "6"

        With l1G6

            If (.Text <> "") Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = "0"

            If l1.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            If l2.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            If l3.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            If l4.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            If l5.Tag = vr_kock Then
                .Text = CInt(.Text) + CInt(vr_kock)
            End If

            SetColor(l1G6, "6")

        End With

        ' This column gets no 30-point bonus; its total is the plain sum of its filled cells.
        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing


        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub

' As in l1DG6_Click, an error still ends the turn and finally marks l1G6 with "0".
GreskaKod:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing


        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        l1G6.Text = "0"

    End Sub

End Class
