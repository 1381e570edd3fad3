' Three click handlers record a score in a Kare cell of the second player's sheet, one handler
' each for the S, GD and DG columns. Each handler runs the same sequence. It checks the turn and
' the cell, scores the Tag values of l1 to l5 with ScoreKare, and updates the column subtotal, the
' section sum and the grand total. It then counts down BrPoteza, logs the move with AddPotez4,
' clears the throw state and passes the turn by swapping pct2 and pct1. The `here` label repeats
' these turn-ending steps after any runtime error, so a failed write still uses up the move.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the S-column Kare cell. Each guard returns early with a message, so nothing changes
    ''' unless every check passes.
    ''' </summary>
    Private Sub l1SKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1SKare.Click
        Dim X As MsgBoxResult

        ' From here on, any runtime error jumps to `here`. An example is CInt on a label whose
        ' text is not a number.
        On Error GoTo here 'ZA GREŠKE

        'ako nije na redu drugi igrac
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Return
        End If

        ' Upisano is set True at the end of every write, on both paths, so a second click in the
        ' same turn is refused.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Return
        End If
        ' Any non-empty text counts as filled, including the "0" that the error path leaves
        ' behind.
        If l1SKare.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Return
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Return
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Return

        'Ako nisam nijeda kockica kockao
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            X = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If X = MsgBoxResult.No Then Return

        ' The score is placed in the cell first because the sums below read it back from the cell
        ' through CInt.
        l1SKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(l1SKare, "Kare")
        'izračunava zbirove
        l1Z3S.Text = CInt(l1Z3S.Text) + CInt(l1SKare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the writes left. When it reaches 0, GameOver4 receives both totals and
        ' both names, and the handler exits before any reset or sound.
        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        ' Passes the form, the clicked cell and the three labels updated above, so the move is
        ' recorded with its new values.
        Call AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        ' Both throw counters go back to 0 and both throw buttons are enabled again, so the next
        ' turn starts from a clean state.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        bVecSeMenja = True

        ' Hands the turn to the player marked by pct1. This is what the guard at the top checks
        ' against.
        pct2.Visible = False
        pct1.Visible = True

        'ocisti slike iz baze
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""


        'DODATO ZA NOVU VERZIJU 1.3.0
        lBacanje.Text = "0"
        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' This check uses the value after the decrement. When two writes remain and
        ' CheckDirigovana returns True, the marker is switched back and the same player moves
        ' again.
        If (BrPoteza = 2) Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub

' The error path shows the error text and then repeats the normal turn-ending steps. Unless the
' game ends here, it finishes by writing "0" into the cell, so the cell then counts as filled.
here:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        Call AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        'ocisti slike iz baze
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""


        'DODATO ZA NOVU VERZIJU 1.3.0
        lBacanje.Text = "0"
        lNajava.Text = "Nema"


        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If (BrPoteza = 2) Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        'OVO NE DIRAJ NE ZNAM TO ČEMU SLUŽI
        l1SKare.Text = "0"
    End Sub

    ''' <summary>
    ''' Works like l1SKare_Click for the GD column, with one extra ordering check before scoring.
    ''' The score goes into the l1Z3GD subtotal.
    ''' </summary>
    Private Sub l1GDKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GDKare.Click
        Dim X As MsgBoxResult

        On Error GoTo here 'ZA GREŠKE

        'ako nije na redu drugi igrac
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Return
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Return
        End If
        If l1GDKare.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Return
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Return
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Return
        ' A GD Kare cell is accepted only after l1GDFul already holds a value. This keeps the
        ' cells of this column filled in sequence.
        If l1GDFul.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Return

        'Ako nisam nijeda kockica kockao
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' As in the S handler, X is only set when all five Tag values are empty. Otherwise it
            ' keeps a value that is not No.
            X = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If X = MsgBoxResult.No Then Return

        l1GDKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(l1GDKare, "Kare")
        'izračunava zbirove
        l1Z3GD.Text = CInt(l1Z3GD.Text) + CInt(l1GDKare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        ' The subtotal passed here is l1Z3GD, matching the label updated above.
        Call AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        'ocisti slike iz baze
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""


        'DODATO ZA NOVU VERZIJU 1.3.0
        lBacanje.Text = "0"
        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing


        ' Same rule as in the S handler: a True result from CheckDirigovana with two writes left
        ' keeps the turn with this player.
        If (BrPoteza = 2) Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
' Failure here is handled the same way as in the S handler. The GD Kare cell ends as "0" unless
' BrPoteza reached 0 first.
here:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        Call AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        'ocisti slike iz baze
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""


        'DODATO ZA NOVU VERZIJU 1.3.0
        lBacanje.Text = "0"
        lNajava.Text = "Nema"


        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If (BrPoteza = 2) Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        'OVO NE DIRAJ NE ZNAM TO ČEMU SLUŽI
        l1GDKare.Text = "0"
    End Sub

    ''' <summary>
    ''' Works like l1SKare_Click for the DG column, gated on l1DGYamb instead. The score goes into
    ''' the l1Z3DG subtotal.
    ''' </summary>
    Private Sub l1DGKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DGKare.Click
        Dim X As MsgBoxResult

        On Error GoTo here 'ZA GREŠKE

        'ako nije na redu drugi igrac
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Return
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Return
        End If
        If l1DGKare.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Return
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Return
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Return
        ' A DG Kare cell is accepted only when l1DGYamb is already filled. This fixes the order in
        ' which this column is written.
        If l1DGYamb.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Return

        'Ako nisam nijeda kockica kockao
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            X = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If X = MsgBoxResult.No Then Return

        l1DGKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(l1DGKare, "Kare")
        'izračunava zbirove
        l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DGKare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1

        ' When the last write is used, the game ends at this point and the turn-reset steps below
        ' are skipped.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        ' Logs the move with l1Z3DG as the changed subtotal.
        Call AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        'ocisti slike iz baze
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""


        'DODATO ZA NOVU VERZIJU 1.3.0
        lBacanje.Text = "0"
        lNajava.Text = "Nema"

        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If (BrPoteza = 2) Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
' The same recovery as the other two handlers: the turn still ends, and l1DGKare is set to "0"
' when BrPoteza has not reached 0.
here:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        Call AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        'ocisti slike iz baze
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""


        'DODATO ZA NOVU VERZIJU 1.3.0
        lBacanje.Text = "0"
        lNajava.Text = "Nema"


        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' The turn only returns to this player when exactly two writes remain and CheckDirigovana
        ' returns True.
        If (BrPoteza = 2) Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        'OVO NE DIRAJ NE ZNAM TO ČEMU SLUŽI
        l1DGKare.Text = "0"
    End Sub


End Class
