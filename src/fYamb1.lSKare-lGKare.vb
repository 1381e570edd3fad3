' Handles clicks on the four Kare score cells of the form's third section, writing a score that
' ScoreKare computes from the dice tags l1 to l5 into the clicked cell. Each handler refuses the
' click if a write was already made this turn (Upisano), the cell is filled, or an announcement
' flag is set, and three of them also need another cell in their column to be filled first. After
' scoring, it adds the value to that column's sum label, rebuilds lZbir3 from eight column sums
' and lZBIR from the three section sums, then counts down BrPoteza. While moves remain, it records
' the move with AddPotez1, resets the throw counter, re-enables cBacaj, marks the turn as written
' and clears the fields. An error runs the same bookkeeping and sets the cell to "0".
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kare cell of column S; this is the only one of the four handlers with no check for column
    ''' order.
    ''' </summary>
    Private Sub lSKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSKare.Click
        ' Any runtime error below, such as CInt on a label whose text is not a number, jumps to
        ' vrati, which still uses up the move.
        On Error GoTo vrati

        ' Upisano is set to True by every completed write below, so a second cell cannot be filled
        ' in the same turn.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lSKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Najava and SlNajava each block the cell with the same message.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim ispis As MsgBoxResult
        ' The warning appears only when every die tag is empty; otherwise ispis keeps its default
        ' value 0, which is not vbNo (7), so the write goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ispis = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If ispis = vbNo Then
            Exit Sub
        End If
        ' Whatever ScoreKare returns must convert with CInt two lines down, or control falls into
        ' vrati.
        lSKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSKare, "Kare")
        ' Running column sum: if lZ3S shows 45 and the cell receives 44, lZ3S becomes 89, and the
        ' Integer is stored back as text.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSKare.Text)
        ' The third-section sum is recomputed from all eight column sums rather than adjusted, so
        ' every one of those labels must hold an integer.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' Example: section sums of 60, 30 and 89 give a grand total of 179.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        ' On the last move, GameOver gets the grand total and the player name and the handler
        ' leaves at once, skipping the sound, AddPotez1, the throw reset and Upisano.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez1 receives the form, the clicked label and the three sum labels this write
        ' changed.
        AddPotez1(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Throw count back to 0 and the throw button enabled, so the next turn can start.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Error path: shows the error text, then still uses up the move and runs the same end-of-turn
' steps; the column and section sums are not touched here.
vrati:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' The cell is set to "0" last, after OcistiSvaPolja, so it shows as filled; on the final
        ' move GameOver exits before reaching this line.
        lSKare.Text = "0"
    End Sub

    ''' <summary>
    ''' Kare cell of column GD; it opens only after lGDFul has a value.
    ''' </summary>
    Private Sub lGDKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDKare.Click
        On Error GoTo vrati

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lGDKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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
        ' Column order: the Kare cell in GD stays closed while lGDFul is still blank.
        If lGDFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim ispis As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ispis = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If ispis = vbNo Then
            Exit Sub
        End If
        lGDKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGDKare, "Kare")
        ' Same running-sum step as for column S, applied to lZ3GD.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The move is recorded against lZ3GD, the sum label of this column.
        AddPotez1(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
vrati:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' Forces a zero score into the GD cell once the error bookkeeping is done.
        lGDKare.Text = "0"
    End Sub

    ''' <summary>
    ''' Kare cell of column DG; it requires lDGYamb to be filled first.
    ''' </summary>
    Private Sub lDGKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGKare.Click
        On Error GoTo vrati

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lDGKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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
        ' Column order: a blank lDGYamb means this cell is not yet allowed.
        If lDGYamb.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim ispis As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ispis = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If ispis = vbNo Then
            Exit Sub
        End If
        lDGKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGKare, "Kare")
        ' Adds the new score into lZ3DG before the section total is rebuilt from it.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
vrati:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Error path for DG, repeating the bookkeeping against lZ3DG.
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lDGKare.Text = "0"
    End Sub

    ''' <summary>
    ''' Kare cell of column G; it requires lGYamb to be filled first.
    ''' </summary>
    Private Sub lGKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGKare.Click
        On Error GoTo vrati

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lGKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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
        ' Column order: writing here is refused while lGYamb is empty.
        If lGYamb.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim ispis As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ispis = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If ispis = vbNo Then
            Exit Sub
        End If
        lGKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGKare, "Kare")
        ' lZ3G collects this cell's score, and lZbir3 and lZBIR then read it.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Same error path as the other handlers, applied to column G and lZ3G.
vrati:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' The G cell ends at "0" after an error, except on the final move, where GameOver has
        ' already exited.
        lGKare.Text = "0"
    End Sub

End Class
