' Two click handlers let the player whose marker pct1 is showing write a score into the sixes box
' lGD6 or the fives box lGD5 of one column. Boxes in this column are filled in a fixed order: lGD6
' only after lGDMax, and lGD5 only after lGD6. Each handler checks the shared flags Upisano,
' Najava and SlNajava, then sums the matching dice from the tags of l1 to l5. It recomputes the
' column total lZGD and the totals lZbir1 and lZBIR, and counts down BrPoteza, calling GameOver2
' when it reaches zero. Otherwise it records the move with AddPotez2, resets the throw state and
' hands the turn over by swapping pct1 and pct2.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

#Region "Clicked on label"


#Region "Sestica (GD6)"

    ''' <summary>
    ''' Any runtime error in this handler jumps to Err, where the move is still counted and the turn
    ''' still passes.
    ''' </summary>
    Private Sub lGD6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGD6.Click
        On Error GoTo Err

        'Provera reda
        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'Provera upisanosti
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'Provera najave
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        'Provera Dozvole upisivanja
        If (lGDMax.Text = "") Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Provera Da li nema nista izabrano (L_Tag = "")
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim Odg = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
            If Odg = MsgBoxResult.No Then Exit Sub
        End If
        'Sada prestavlja broj strane na koju se kockica okrenula
        Dim pPogodak As String = "6"


        With lGD6
            If Not .Text = "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' The box starts at "0", so a throw with no sixes writes 0 into it. For tags
                ' "6","3","6","","6" the text goes 0, 6, 12, 18.
                .Text = "0"

                If l1.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                If l2.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                If l3.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                If l4.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                If l5.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                SetColor(lGD6, "6")

            End If

        End With

        ' The column total is rebuilt from every box, and empty boxes are skipped so CInt never
        ' sees "". For example, lGD1 "3", lGD6 "18" and the rest empty give 21.
        lZGD.Text = "0"
        If Not (lGD1.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If Not (lGD2.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If Not (lGD3.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If Not (lGD4.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If Not (lGD5.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If Not (lGD6.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)

        ' All eight column totals must already hold numeric text. A blank one makes CInt throw,
        ' which sends control to Err.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the moves left. At zero, GameOver2 receives both players' totals and
        ' names, and the handler exits before the sound, AddPotez2 and the turn change.
        BrPoteza -= 1
        'Ako su svi potezi odigrani
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)


        '((((((((((((' NAJAVE
        'NONE

        'Postavljanje indikatora
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        'PREBACI PRAVO NA IGRU

        OcistiSvaPolja()
        ' The turn check at the top reads pct1.Visible, so hiding it blocks this player until the
        ' markers are swapped back.
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub


        '(((((''DODATO -- KAD NEMA DOZVOLE ZA UPIS
Err:
        ' The same bookkeeping as the normal path runs here, so a failed entry still uses up a
        ' move and passes the turn.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        'Ako su svi potezi odigrani
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)


        '((((((((((((' NAJAVE
        'NONE

        'Postavljanje indikatora
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        'PREBACI PRAVO NA IGRU

        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' The box ends holding "0". That also satisfies the order check in lGD5_Click, even though
        ' lZGD was not rebuilt after this write.
        lGD6.Text = "0"

    End Sub

#End Region

#Region "Petica (GD5)"

    ''' <summary>
    ''' Same flow as lGD6_Click, but for face 5, and gated on lGD6 instead of lGDMax.
    ''' </summary>
    Private Sub lGD5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGD5.Click
        On Error GoTo Err

        'Provera reda
        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'Provera upisanosti
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'Provera najave
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        'Provera Dozvole upisivanja
        If (lGD6.Text = "") Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Provera Da li nema nista izabrano (L_Tag = "")
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim Odg = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
            If Odg = MsgBoxResult.No Then Exit Sub
        End If
        'Sada prestavlja broj strane na koju se kockica okrenula
        Dim pPogodak As String = "5"


        With lGD5
            If Not .Text = "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' For tags "5","5","2","1","5" the box goes 0, 5, 10, 15. A throw with no fives
                ' leaves it at 0.
                .Text = "0"

                If l1.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                If l2.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                If l3.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                If l4.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                If l5.Tag = pPogodak Then .Text = CInt(.Text) + CInt(pPogodak)
                SetColor(lGD5, "5")

            End If

        End With

        ' The total is rebuilt from all six boxes, so the new fives value is included along with
        ' any boxes written earlier.
        lZGD.Text = "0"
        If Not (lGD1.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If Not (lGD2.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If Not (lGD3.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If Not (lGD4.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If Not (lGD5.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If Not (lGD6.Text = "") Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' The game-over check happens before AddPotez2, so the final move of the game is not
        ' passed to it.
        BrPoteza -= 1
        'Ako su svi potezi odigrani
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)


        '((((((((((((' NAJAVE
        'NONE

        'Postavljanje indikatora
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        'PREBACI PRAVO NA IGRU

        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub


        '(((((''DODATO -- KAD NEMA DOZVOLE ZA UPIS
Err:
        ' This path also shows the error, counts the move and hands over the turn before forcing
        ' the box to "0".
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        'Ako su svi potezi odigrani
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)


        '((((((((((((' NAJAVE
        'NONE

        'Postavljanje indikatora
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        'PREBACI PRAVO NA IGRU

        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' Writing "0" marks the fives box as filled, so a later click reports it as already
        ' filled.
        lGD5.Text = "0"

    End Sub

#End Region

#End Region


End Class
