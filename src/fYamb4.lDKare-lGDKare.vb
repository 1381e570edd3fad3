' Records a four-of-a-kind style score into one of three cells on the form (lDKare, lSKare,
' lGDKare) for the player whose indicator pct1 is visible. Each handler runs a chain of guards,
' writes the ScoreKare result for the five dice Tags into its cell, adds it to that column's
' subtotal, and recomputes lZbir3 and the grand total lZBIR. It then counts down BrPoteza and
' either ends the game through GameOver4 or hands the turn over by swapping pct1 and pct2 and
' clearing the dice. The handlers share the form's Upisano, Najava, Dirigovano, BrPoteza and
' bVecSeMenja, and an error at any step still completes the handover with the cell left at "0".
Option Strict Off
Option Explicit On

Imports WMPLib

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in order and the first match shows a message and leaves. Only the last one
    ''' asks instead of refusing. lDKare takes an entry only once lDFul holds text, so this cell is
    ''' filled after that one.
    ''' </summary>
    Private Sub lDKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDKare.Click
        ' Nastaviti keeps its default zero unless the prompt is shown, and zero is not
        ' MsgBoxResult.No, so the write goes ahead unless the player explicitly answers No.
        Dim Nastaviti As MsgBoxResult
        On Error GoTo ERROR_Renamed
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf lDKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lDFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Nastaviti = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Nastaviti = MsgBoxResult.No Then Exit Sub
        ' The ScoreKare result is stored as cell text and then read back with CInt, so a
        ' non-numeric result jumps to ERROR_Renamed.
        lDKare.Text = ScoreKare((l1.Tag), (l2.Tag), (l3.Tag), (l4.Tag), (l5.Tag))
        SetColor(lDKare, "Kare")
        ' The subtotal is kept as text and grows by the cell value; for example, lZ3D "20" plus a
        ' cell of "44" becomes "64".
        lZ3D.Text = CStr(CInt(lZ3D.Text) + CInt(lDKare.Text))
        ' lZbir3 is rebuilt from all eight column subtotals instead of being incremented, so it
        ' always matches them. lZBIR then adds the three section totals.
        lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))

        ' BrPoteza counts the entries left. When it reaches 0, GameOver4 gets this player's total
        ' and name plus l1ZBIR and lPlayer2, and the handler exits before any handover.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez4 receives the form, the clicked cell and the two total labels this entry
        ' changed, along with the subtotal label.
        AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' With Option Strict Off, the integer 0 is converted to the text "0".
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Setting Upisano makes the second guard refuse another entry. Hiding pct1 and showing
        ' pct2 makes the first guard refuse any further clicks on these cells.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        ' The dice Text, Tag and Image are cleared so the next throw starts empty, and the throw
        ' counter and lNajava are reset.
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
        Exit Sub
' The handler repeats the normal handover, so a failure while scoring still passes the turn and
' uses up one BrPoteza. Subtotals may stay unchanged if the error came before they were updated.
ERROR_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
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
        ' Marking the cell "0" makes the filled-cell guard treat it as used. This step is skipped
        ' when BrPoteza reached 0 above.
        lDKare.Text = "0"
    End Sub

    ''' <summary>
    ''' Unlike the other two handlers, lSKare checks no preceding cell, so it can be filled whenever
    ''' the remaining guards pass. Otherwise it follows the same steps and adds into lZ3S.
    ''' </summary>
    Private Sub lSKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSKare.Click
        Dim Nastaviti As MsgBoxResult
        On Error GoTo ERROR_Renamed
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf lSKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Nastaviti = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' Only a No answer to the empty-selection prompt cancels. Yes, or no prompt at all, scores
        ' the current Tags.
        If Nastaviti = MsgBoxResult.No Then Exit Sub
        lSKare.Text = ScoreKare((l1.Tag), (l2.Tag), (l3.Tag), (l4.Tag), (l5.Tag))
        SetColor(lSKare, "Kare")
        ' The lZ3S subtotal is read and written as text, so a non-numeric value here also jumps to
        ' ERROR_Renamed.
        lZ3S.Text = CStr(CInt(lZ3S.Text) + CInt(lSKare.Text))
        lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))

        ' When this is the last entry, the game ends here and the dice and turn indicators are not
        ' reset.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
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
        Exit Sub
' This path still hands the turn over and decrements BrPoteza, then sets lSKare to "0".
ERROR_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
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
        lSKare.Text = "0"
    End Sub

    ''' <summary>
    ''' lGDKare takes an entry only once lGDFul holds text, and it scores into the lZ3GD subtotal.
    ''' </summary>
    Private Sub lGDKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGDKare.Click
        Dim Nastaviti As MsgBoxResult
        On Error GoTo ERROR_Renamed
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf lGDKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lGDFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Nastaviti = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Nastaviti = MsgBoxResult.No Then Exit Sub
        lGDKare.Text = ScoreKare((l1.Tag), (l2.Tag), (l3.Tag), (l4.Tag), (l5.Tag))
        SetColor(lGDKare, "Kare")
        ' For example, lZ3GD "0" plus a cell of "36" gives "36", and lZbir3 is rebuilt from it on
        ' the next line.
        lZ3GD.Text = CStr(CInt(lZ3GD.Text) + CInt(lGDKare.Text))
        lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))

        BrPoteza = BrPoteza - 1
        ' The game ends here when no entries remain, before the turn passes to the other player.
        If BrPoteza = 0 Then GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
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
        Exit Sub
' A failure anywhere above still consumes the entry and passes the turn, then the cell is left at
' "0".
ERROR_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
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
        ' The zero is written last and skipped if GameOver4 was reached, so on the final entry the
        ' cell may stay empty after an error.
        lGDKare.Text = "0"
    End Sub

End Class
