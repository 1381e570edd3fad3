' Two click handlers each write a score into their own field, l1N4 or l1N5, then refresh the
' column totals and hand the turn over. Each one runs a fixed chain of checks on shared form state
' (pct2 visibility, Upisano, RightButton, SlNajava, Najava, lBacanje). It then sums the value Pom
' over the controls l1 to l5 whose Tag matches, and recomputes l1ZN with its bonus, then l1Zbir1
' and l1ZBIR. Last, it decrements BrPoteza and either ends the game through GameOver2 or records
' the move with AddPotez2 and swaps pct2 for pct1.
Option Explicit On
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    '───────────────────────────────────────────────────────────────────────────────────────────────────────────────────
    '4
    '───────────────────────────────────────────────────────────────────────────────────────────────────────────────────
    Private Sub l1N4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N4.Click

        ' Any runtime error from here on, such as CInt on non-numeric text, jumps to Err2, which
        ' still uses up the move and hands the turn over.
        On Error GoTo Err2

        'PROVERE:
        'RUKA
        If Not pct2.Visible Then
            ' Style 48 shows a warning icon; each early exit in this chain leaves every field and
            ' flag untouched.
            MsgBox("Na redu je drugi igrač!", 48, vbNullString)
            Exit Sub
        End If

        'NAJAVA DA DRUGO POLJE JE NAJAVLJENO
        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48, vbNullString)
            Exit Sub
        End If

        ' A set RightButton swallows exactly one click and is cleared, so the next click goes
        ' through the checks normally.
        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Drugo polje je najavljeno!", 64, vbNullString)
            Exit Sub
        End If

        'NAJAVA NEKOG POLJA ILI NULTO BACANJE NA JEDNOM
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", 64, vbNullString)
            Exit Sub
        End If

        'NAJAVA MISLI DA SU GA IZGNDALI
        If Najava And l1N4.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", 64, vbNullString)
            Exit Sub
        End If

        Dim odg As MsgBoxResult

        ' The prompt appears only when all five Tags are empty. Otherwise odg keeps its default 0,
        ' which never equals vbNo (7), so the exit below is skipped.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", 4, vbNullString)
        End If

        'ODUSEN DA NASTAVI BEZ IZABRANIH KOCKICA
        If odg = vbNo Then Exit Sub

        'AKO JE OK
        Dim Pom As String = "4"

        ' "N" counts as writable. The field is reset to "0" before summing, so a field with no
        ' matching tag still ends non-empty and counts as filled in the column checks below.
        With l1N4
            'POLJE NIJE OK
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", 64, vbNullString)
                Exit Sub
            End If

            ''POLJE JE OK
            '' 0 ---> DODAT DA SE ZNA DA JE POLJE OBRADJENO
            .Text = 0
            .ForeColor = System.Drawing.Color.Yellow
            ' Each matching control adds 4. For example, three Tags equal to "4" give 0+4+4+4 =
            ' 12.
            If l1.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)
            If l2.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)
            If l3.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)
            If l4.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)
            If l5.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)

            'BOJENJE POLJA
            SetColor(Me.l1N4, Pom)

        End With

        'SABERI 1# KOLONU
        l1ZN.Text = 0
        ' l1ZN is rebuilt from scratch over all six fields, skipping empty ones. Any field still
        ' showing "N" makes CInt throw and sends control to Err2.
        If l1N1.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
        If l1N2.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
        If l1N3.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
        If l1N4.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
        If l1N5.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
        If l1N6.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)


        'ZA SVAKI SLUCAJ
        If l1N1.Text <> "" And _
            l1N2.Text <> "" And _
            l1N3.Text <> "" And _
            l1N4.Text <> "" And _
            l1N5.Text <> "" And _
            l1N6.Text <> "" Then

            ' The bonus applies only once all six fields are filled. For example, 3+8+12+16+20+18
            ' = 77 is at least 60 and becomes 107, while a total of 59 stays 59.
            If CInt(l1ZN.Text) >= 60 Then l1ZN.Text = CInt(l1ZN.Text) + 30

        End If

        'SABERI
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' The grand total needs l1Zbir2 and l1Zbir3 to hold numeric text as well.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'SLEDECI UPIS
        BrPoteza -= 1

        'IGRA PROSLA
        If BrPoteza = 0 Then
            ' On the last move, the game ends before the sound, AddPotez2 and the turn handover,
            ' so none of those run.
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        '------------------------------------------------------------------------------------------------------------------

        'ZVUK
        sndPlay("upis.wav")

        'SNIMI
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resets the throw counter and re-enables cBacaj. Setting Upisano makes the check above
        ' refuse further writes, and hiding pct2 makes the first check refuse clicks here.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True


        Exit Sub


Err2:
        ' Style 16 shows a critical icon. The handler then repeats the normal bookkeeping, so a
        ' failed write still counts as a move.
        MsgBox(Err.Description, 16, vbNullString)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        'ZVUK
        sndPlay("upis.wav")

        'SNIMI
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        ' Done after the reset, so the field shows "0" whether or not the summing step was
        ' reached.
        l1N4.Text = "0"

        l1N4.ForeColor = System.Drawing.Color.Yellow

        Exit Sub

    End Sub

    '───────────────────────────────────────────────────────────────────────────────────────────────────────────────────
    '5
    '───────────────────────────────────────────────────────────────────────────────────────────────────────────────────
    Private Sub l1N5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N5.Click

        ' Same flow as l1N4_Click, but for field l1N5 with Pom set to "5".
        On Error GoTo Err2

        'PROVERE:
        'RUKA
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", 48, vbNullString)
            Exit Sub
        End If

        'NAJAVA DA DRUGO POLJE JE NAJAVLJENO
        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48, vbNullString)
            Exit Sub
        End If

        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Drugo polje je najavljeno!", 64, vbNullString)
            Exit Sub
        End If

        'NAJAVA NEKOG POLJA ILI NULTO BACANJE NA JEDNOM
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", 64, vbNullString)
            Exit Sub
        End If

        'NAJAVA MISLI DA SU GA IZGNDALI
        If Najava And l1N5.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", 64, vbNullString)
            Exit Sub
        End If

        Dim odg As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", 4, vbNullString)
        End If

        'ODUSEN DA NASTAVI BEZ IZABRANIH KOCKICA
        If odg = vbNo Then Exit Sub

        'AKO JE OK
        Dim Pom As String = "5"

        ' The filled-field check and the reset to "0" work as in l1N4_Click, so an unmatched write
        ' leaves "0".
        With l1N5
            'POLJE NIJE OK
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", 64, vbNullString)
                Exit Sub
            End If

            ''POLJE JE OK
            '' 0 ---> DODAT DA SE ZNA DA JE POLJE OBRADJENO
            .Text = 0
            .ForeColor = System.Drawing.Color.Yellow
            ' Each matching Tag adds 5. For example, two matches give 0+5+5 = 10.
            If l1.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)
            If l2.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)
            If l3.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)
            If l4.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)
            If l5.Tag = Pom Then .Text = CInt(.Text) + CInt(Pom)

            'BOJENJE POLJA
            SetColor(Me.l1N5, Pom)

        End With

        'SABERI 1# KOLONU
        l1ZN.Text = 0
        If l1N1.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
        If l1N2.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
        If l1N3.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
        If l1N4.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
        If l1N5.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
        If l1N6.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)


        'ZA SVAKI SLUCAJ
        If l1N1.Text <> "" And _
            l1N2.Text <> "" And _
            l1N3.Text <> "" And _
            l1N4.Text <> "" And _
            l1N5.Text <> "" And _
            l1N6.Text <> "" Then

            ' The same bonus of 30 is added when all six fields are filled and their sum is at
            ' least 60, so whichever field completes the column triggers it.
            If CInt(l1ZN.Text) >= 60 Then l1ZN.Text = CInt(l1ZN.Text) + 30

        End If

        'SABERI
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'SLEDECI UPIS
        BrPoteza -= 1

        'IGRA PROSLA
        If BrPoteza = 0 Then
            ' Totals are handed to GameOver2 as text, taken straight from the labels.
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        '------------------------------------------------------------------------------------------------------------------

        'ZVUK
        sndPlay("upis.wav")

        'SNIMI
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        ' The turn handover matches the normal path of l1N4_Click.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub


Err2:
        ' Even on error, BrPoteza drops, so the game can end from this path too.
        MsgBox(Err.Description, 16, vbNullString)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        'ZVUK
        sndPlay("upis.wav")

        'SNIMI
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        ' Forces l1N5 to a visible "0" so it stays marked as used after a failed write.
        l1N5.Text = "0"

        l1N5.ForeColor = System.Drawing.Color.Yellow

        Exit Sub

    End Sub

End Class
