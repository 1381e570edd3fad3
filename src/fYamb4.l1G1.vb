' Writes the sum of the selected dice showing 1 into the l1G1 cell, but only after a chain of
' guards has ruled out a wrong turn, a second write, an announced or directed field, an
' out-of-order cell and an already filled cell. It then rebuilds the column total l1ZG, the
' section totals l1Zbir1 and l1Zbir2, and the grand total l1ZBIR from the other labels' text, so
' every label it reads must hold an integer. Finally it counts down BrPoteza and ends the game at
' zero. Otherwise it records the move with AddPotez4, clears the dice and hands the turn to pct1.
' Any runtime error jumps to Kraj, which shows the message and runs the same hand-over.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1G1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G1.Click
        Dim Res As MsgBoxResult
        On Error GoTo Kraj
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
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
        ' l1G2 must already hold a value before l1G1 can be written, which fixes the order in
        ' which this column is filled.
        If l1G2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Tags carry the face values of the dice the player selected; with none selected the write
        ' would score 0, so the player is asked to confirm first.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Res = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' When no question was asked, Res keeps its default value of 0, which is not No, so the
        ' write goes on.
        If Res = MsgBoxResult.No Then Exit Sub
        Dim Vrednost As String = "1"
        With l1G1
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' Starts from 0 and adds 1 for each selected die whose tag is "1"; for example,
                ' tags 1, 1, 3, 1, 5 give 3.
                .Text = "0"
                If l1.Tag = Vrednost Then .Text = CStr(CInt(.Text) + CInt(Vrednost))
                If l2.Tag = Vrednost Then .Text = CStr(CInt(.Text) + CInt(Vrednost))
                If l3.Tag = Vrednost Then .Text = CStr(CInt(.Text) + CInt(Vrednost))
                If l4.Tag = Vrednost Then .Text = CStr(CInt(.Text) + CInt(Vrednost))
                If l5.Tag = Vrednost Then .Text = CStr(CInt(.Text) + CInt(Vrednost))
                SetColor(l1G1, "1")
            End If
        End With
        ' The column total adds only the filled cells G1 to G6, and a sum of 60 or more earns a
        ' 30-point bonus, so 62 becomes 92.
        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CStr(CInt(l1ZG.Text) + CInt(l1G1.Text))
        If l1G2.Text <> "" Then l1ZG.Text = CStr(CInt(l1ZG.Text) + CInt(l1G2.Text))
        If l1G3.Text <> "" Then l1ZG.Text = CStr(CInt(l1ZG.Text) + CInt(l1G3.Text))
        If l1G4.Text <> "" Then l1ZG.Text = CStr(CInt(l1ZG.Text) + CInt(l1G4.Text))
        If l1G5.Text <> "" Then l1ZG.Text = CStr(CInt(l1ZG.Text) + CInt(l1G5.Text))
        If l1G6.Text <> "" Then l1ZG.Text = CStr(CInt(l1ZG.Text) + CInt(l1G6.Text))
        If CInt(l1ZG.Text) >= 60 Then l1ZG.Text = CStr(CInt(l1ZG.Text) + 30)
        l1Zbir1.Text = CStr(CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + _
         CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text))
        ' The middle section scores (max minus min) times the ones. For example, max 25, min 10
        ' and ones 3 give 45, while max 28, min 6 and ones 3 give 66, which becomes 96 with the
        ' bonus. A min that is not below the max, or zero ones, scores 0.
        If l1GMax.Text <> "" And l1GMin.Text <> "" And l1G1.Text <> "" Then
            If CInt(l1GMin.Text) >= CInt(l1GMax.Text) Then
                l1Z2g.Text = "0"
            ElseIf l1G1.Text = "0" Then
                l1Z2g.Text = "0"
            Else
                l1Z2g.Text = CStr((CInt(l1GMax.Text) - CInt(l1GMin.Text)) * CInt(l1G1.Text))
                If CInt(l1Z2g.Text) >= 60 Then l1Z2g.Text = CStr(CInt(l1Z2g.Text) + 30)
            End If
        End If
        l1Zbir2.Text = CStr(CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + _
         CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        ' The grand total adds the three section totals; l1Zbir3 is read here but not
        ' recalculated.
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        ' BrPoteza counts the remaining writes; reaching 0 passes both totals and both player
        ' names to GameOver4 and skips the hand-over.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZG, l1Zbir1, l1ZBIR, True, False, l1Z2g, l1Zbir2, l1Z2g.Text, True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Setting Upisano makes the guard at the top reject any further write this turn.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        ' Clears the dice values, tags and images so the next turn starts with no selection.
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
        ' With two writes left, if CheckDirigovana reports that an announced field still remains,
        ' the turn goes straight back to pct2.
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' Reached from any runtime error above, such as CInt on non-numeric label text; after the message
' it completes the turn in the same way.
Kraj:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZG, l1Zbir1, l1ZBIR, True, False, l1Z2g, l1Zbir2, l1Z2g.Text, True)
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
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Forces the cell to "0" after the error path, so the cell reads as filled and the guard
        ' above rejects any later write to it.
        Me.l1G1.Text = "0"
    End Sub
End Class
