' Handles clicks on the lN1 and lN2 fields of the scoresheet, each of which writes a score into
' its field for the current player's turn. Each handler follows the same path. It checks the turn
' and announcement state, sums the matching values from the Tag of l1 through l5, and recomputes
' the section total lZN, the row total lZbir1 and the grand total lZBIR. It then marks the field
' as directed, counts down BrPoteza, and hands the turn over by swapping pct1 and pct2 and
' clearing the shared roll state. The flags Upisano, Najava, Dirigovano and RightButton are shared
' form state that these handlers both read and set.
Imports AxWMPLib
Imports WMPLib

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form


#Region " Slobodna polja 1. kategorije  "

    ''' <summary>
    ''' Writes the ones field. Beyond the shared path, it also recomputes the second-sum cell lZ2N
    ''' and the row total lZbir2, because this field's value feeds that formula.
    ''' </summary>
    Private Sub lN1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN1.Click
        Dim myPlayer As WindowsMediaPlayer
        Dim Message As MsgBoxResult
        myPlayer = New WindowsMediaPlayer
        myPlayer.settings.playCount = 1
        Dim bSet As String
        ' Any runtime error below, such as CInt on empty or non-numeric label text, jumps to
        ' ErrorHandler. That handler still completes the turn, so a failed write never leaves the
        ' turn half done.
        On Error GoTo ErrorHandler
        ' When pct1 is hidden it is the other player's turn; control skips straight to the end,
        ' past the error block.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            GoTo movedice
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A pending RightButton flag swallows exactly one click: the flag is cleared and nothing
        ' is written, so the next click proceeds normally.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' With no announcement, writing is allowed only when lBacanje reads "1". With an
        ' announcement, lNajava must name this field's number, here "1".
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True And lNajava.Text <> "1" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' If no Tag is set the user may still confirm. The field is then written as 0, which
        ' effectively scratches it.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Message = MsgBox("Niste izabrali nijednu kockicu!" + Chr(13) + Chr(10) + "Nastaviti?", MsgBoxStyle.YesNo)
            If Message = vbNo Then
                Exit Sub
            End If
        End If
        bSet = "1"
        With lN1
            ' A non-empty field is already filled and stays untouched. Otherwise it is seeded with
            ' "0" so the CInt additions below start from a number.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If

            ' Each of l1 through l5 whose Tag equals "1" adds 1. For example, Tags "1", "4", "1",
            ' "6", "1" give 3.
            If l1.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)
            If l2.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)
            If l3.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)
            If l4.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)
            If l5.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)

            Call SetColor(lN1, "1")
        End With
        ' lZN is rebuilt from scratch on every write, counting only filled fields, so the order in
        ' which the six fields are filled does not matter.
        lZN.Text = "0"
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        ' The 30-point bonus applies only once all six fields are filled. For example,
        ' 3+8+12+16+20+24 = 83 is at least 60, so lZN becomes 113. A partly filled column never
        ' gets the bonus, whatever its sum.
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            If CInt(lZN.Text) >= 60 Then
                lZN.Text = CInt(lZN.Text) + 30
            End If
        End If
        ' Every one of these cells must already hold a number; an empty one makes CInt throw,
        ' which sends control to ErrorHandler.
        lZbir1.Text = CInt(lZD.Text) +
           CInt(lZS.Text) +
           CInt(lZGD.Text) +
           CInt(lZDG.Text) +
           CInt(lZG.Text) +
           CInt(lZR.Text) +
           CInt(lZSN.Text) +
           CInt(lZN.Text)

        'drugi zbir gde je vrednost = 1. polje * ( max - min )
        If lNMax.Text <> "" And lNMin.Text <> "" And lN1.Text <> "" Then
            ' The second sum is lN1 times the spread from lNMin up to lNMax, with 0 when lNMin is
            ' not below lNMax or lN1 is "0". For example, lNMax 25, lNMin 10 and lN1 3 give 45,
            ' with no bonus. With lN1 5 the result is 75, which reaches 60 and becomes 105.
            If CInt(lNMin.Text) >= CInt(lNMax.Text) Then
                lZ2N.Text = "0"
            Else
                If lN1.Text = "0" Then
                    lZ2N.Text = "0"
                Else
                    lZ2N.Text = (CInt(lNMax.Text) - CInt(lNMin.Text)) * CInt(lN1.Text)
                    If CInt(lZ2N.Text) >= 60 Then
                        lZ2N.Text = CInt(lZ2N.Text) + 30
                    End If
                End If
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) +
           CInt(lZ2S.Text) +
           CInt(lZ2GD.Text) +
           CInt(lZ2DG.Text) +
           CInt(lZ2G.Text) +
           CInt(lZ2R.Text) +
           CInt(lZ2SN.Text) +
           CInt(lZ2N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Marks this field as the directed one. While Dirigovano stays True, both handlers refuse
        ' further writes at the Dirigovano guard.
        l1DR1.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "1"
        l1DR1.ForeColor = Color.Red

        FlashControl(Nothing)
        Call sndPlay("dirig.wav")
        ' BrPoteza counts the remaining moves. When it reaches 0, GameOver4 receives both players'
        ' totals and the sub exits before the turn reset below.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            ' The True, False pair and the lZ2N arguments are what distinguish this call from the
            ' one in lN2_Click, which passes Nothing and "0" instead.
            AddPotez4(Me, lN1, lZN, lZbir1, lZBIR, True, False, lZ2N, lZbir2, lZ2N.Text, True)
        End If
        ' Resets the roll counters and re-enables both roll buttons so the next player can start a
        ' fresh roll.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        ' Hiding pct1 and showing pct2 passes the turn. Any further click on these fields then
        ' fails the first guard until pct1 is shown again.
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = ""
        ' Clears the Text, Tag and Image of l1 through l5 so no selection carries over into the
        ' next player's write.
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
' On success, execution falls through to this label with Err.Number at 0, so the block is skipped
' and nothing is applied twice.
ErrorHandler:
        ' It repeats the whole turn-ending sequence, so a failed calculation still consumes the
        ' move and passes the turn.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            l1DR1.Text = "D"
            Dirigovano = True
            lDirigovana.Text = "1"
            l1DR1.ForeColor = Color.Red

            FlashControl(Nothing)
            Call sndPlay("dirig.wav")
            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
                Exit Sub
            Else
                AddPotez4(Me, lN1, lZN, lZbir1, lZBIR, True, False, lZ2N, lZbir2, lZ2N.Text, True)
            End If
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Najava = False
            lNajava.Text = "Nema"
            Upisano = True
            Call OcistiSvaPolja()
            bVecSeMenja = True
            pct1.Visible = False
            pct2.Visible = True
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
            ' After an error the field is forced to "0", so it counts as filled and cannot be
            ' written again.
            lN1.Text = "0"
        End If
' The other-player guard jumps here, leaving every field and flag unchanged.
movedice:
    End Sub

    ''' <summary>
    ''' Writes the twos field with the same guards and turn handover as lN1_Click. It does not touch
    ''' lZ2N or lZbir2, because the second-sum formula reads only lN1.
    ''' </summary>
    Private Sub lN2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN2.Click
        Dim myPlayer As WindowsMediaPlayer
        Dim Message As MsgBoxResult
        myPlayer = New WindowsMediaPlayer
        myPlayer.settings.playCount = 1
        Dim bSet As String
        On Error GoTo ErrorHandler
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            GoTo movedice
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True And lNajava.Text <> "2" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Message = MsgBox("Niste izabrali nijednu kockicu!" + Chr(13) + Chr(10) + "Nastaviti?", MsgBoxStyle.YesNo)
            If Message = vbNo Then
                Exit Sub
            End If
        End If
        bSet = "2"
        With lN2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If

            ' Each matching Tag adds 2. For example, Tags "2", "2", "5", "2", "3" give 6.
            If l1.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)
            If l2.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)
            If l3.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)
            If l4.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)
            If l5.Tag = bSet Then .Text = CInt(.Text) + CInt(bSet)
            Call SetColor(lN2, "2")
        End With
        lZN.Text = "0"
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            If CInt(lZN.Text) >= 60 Then
                lZN.Text = CInt(lZN.Text) + 30
            End If
        End If
        lZbir1.Text = CInt(lZD.Text) +
           CInt(lZS.Text) +
           CInt(lZGD.Text) +
           CInt(lZDG.Text) +
           CInt(lZG.Text) +
           CInt(lZR.Text) +
           CInt(lZSN.Text) +
           CInt(lZN.Text)

        ' lZbir2 is used as it currently stands, since this handler does not recompute it.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        l1DR2.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "2"
        l1DR2.ForeColor = Color.Red

        FlashControl(Nothing)
        Call sndPlay("dirig.wav")
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            ' Nothing and "0" are passed for the second-sum arguments, along with False, True
            ' where lN1_Click passes True, False.
            AddPotez4(Me, lN2, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        End If
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
' This block mirrors the one in lN1_Click. It completes the turn and then forces lN2 to "0".
ErrorHandler:
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            l1DR2.Text = "D"
            Dirigovano = True
            lDirigovana.Text = "2"
            l1DR2.ForeColor = Color.Red
            FlashControl(Nothing)
            Call sndPlay("dirig.wav")
            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
                Exit Sub
            Else
                AddPotez4(Me, lN2, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            End If
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Najava = False
            lNajava.Text = "Nema"

            Upisano = True
            Call OcistiSvaPolja()
            bVecSeMenja = True
            pct1.Visible = False
            pct2.Visible = True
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
            lN2.Text = "0"
        End If
movedice:
    End Sub

#End Region


End Class
