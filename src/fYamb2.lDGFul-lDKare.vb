' Click handlers on a two-player score form write a Ful or Kare result into one cell of the third
' score block, for the player whose indicator pct1 is visible. Each handler runs its checks in the
' same order: whose turn it is, whether a write was already made this turn, whether the cell is
' filled, the Najava and SlNajava flags, and then a cell-order or throw rule. It then scores with
' ScoreFul or ScoreKare, adds the result to its column subtotal and recomputes lZbir3 and lZBIR.
' BrPoteza is shared state: when it reaches zero, GameOver2 ends the game. Otherwise AddPotez2
' records the move, and pct1 and pct2 swap to hand over the turn. Option Strict Off lets Integer
' sums be assigned to Text and lets Tag values be compared with strings.
Option Strict Off
Option Explicit On
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes into lDGFul, adds the result to the lZ3DG subtotal, and only opens once lDGKare holds
    ''' a value.
    ''' </summary>
    Private Sub lDGFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDGFul.Click
        ' Any runtime error in the handler jumps to Error_Renamed, for example CInt on cell text
        ' that is not numeric. That path still uses up the move.
        On Error GoTo Error_Renamed

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDGFul.Text <> "" Then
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

        ' This check sets the order inside the column, so changing which cells must be filled
        ' first means changing this check.
        If lDGKare.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' intHan starts at 0, which is not MsgBoxResult.No. When all five Tags are set, no prompt
        ' appears and the write goes ahead. When any Tag is empty, the prompt appears, and only
        ' the answer No cancels.
        Dim intHan As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            intHan = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If intHan = MsgBoxResult.No Then
            Exit Sub
        End If

        ' CInt is applied to the text ScoreFul returns, so that text must be numeric or control
        ' goes to the error path.
        lDGFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGFul, "Ful")

        ' For example, if lZ3DG reads 40 and the cell gets 30, lZ3DG becomes 70. lZbir3 then
        ' re-adds all eight column subtotals rather than adding the difference, and lZBIR adds the
        ' three block totals.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' The counter drops once per write. At zero, GameOver2 receives this side's lZBIR and
        ' lPlayer and the other side's l1ZBIR and lPlayer2. The handler then exits without the
        ' sound, AddPotez2 or the turn swap.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' AddPotez2 receives the form, the clicked cell, this column's subtotal and both totals.
        ' The remaining arguments are the same constants in every handler here.
        AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' Resetting lBacanje to 0 and enabling cBacaj prepares the next throws. While Upisano
        ' stays True, every handler here stops at its second check. Hiding pct1 makes the first
        ' check refuse further clicks.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub

' The error path ends the move the same way but leaves the subtotal and totals as they were. It
' writes "0" into the cell last, so the cell then counts as filled. If BrPoteza hits zero here,
' the handler exits before that write.
Error_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        lDGFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lDGFul_Click, but this handler writes lGFul, adds the result to lZ3G, and
    ''' requires lGKare to be filled first.
    ''' </summary>
    Private Sub lGFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGFul.Click
        On Error GoTo Error_Renamed

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGFul.Text <> "" Then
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

        ' lGKare must already hold a value before this cell can be written.
        If lGKare.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim intHan As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            intHan = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If intHan = MsgBoxResult.No Then
            Exit Sub
        End If

        lGFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGFul, "Ful")

        ' Only lZ3G changes; lZbir3 and lZBIR are then rebuilt from all the parts.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub

Error_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' The error path leaves "0" in lGFul unless the game ended just before.
        lGFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes lRFul and adds the result to lZ3R. There is no cell-order check; the throw count
    ''' decides instead.
    ''' </summary>
    Private Sub lRFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRFul.Click
        On Error GoTo Error_Renamed

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lRFul.Text <> "" Then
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

        ' The comparison is on text, so lBacanje must read exactly "1". The handover writes 0, so
        ' this cell is closed until a first throw sets it to "1".
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim intHan As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            intHan = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If intHan = MsgBoxResult.No Then
            Exit Sub
        End If

        lRFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lRFul, "Ful")

        ' For example, with lZ3R at 0 and a cell value of 30, lZ3R becomes 30 before the block and
        ' grand totals are rebuilt.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub

Error_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' As in the other handlers, the error path marks the cell with "0" after handing over the
        ' turn.
        lRFul.Text = "0"
    End Sub


    ''' <summary>
    ''' Writes lDKare, adds the result to lZ3D, and only opens once lDFul holds a value.
    ''' </summary>
    Private Sub lDKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDKare.Click
        On Error GoTo Error_Renamed

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDKare.Text <> "" Then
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

        If lDFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim intHan As MsgBoxResult
        ' This condition uses And, unlike the Ful handlers. The prompt appears only when all five
        ' Tags are empty, so a partial selection goes straight to ScoreKare.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            intHan = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If intHan = MsgBoxResult.No Then
            Exit Sub
        End If

        ' As with ScoreFul, the returned text must be numeric because CInt is applied to it next.
        lDKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDKare, "Kare")

        ' lZ3D is the subtotal for this column. Both totals are recomputed from every subtotal, so
        ' their order after this line matters.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub

Error_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' On the error path, lDKare ends at "0", which blocks a second write through the
        ' filled-cell check.
        lDKare.Text = "0"
    End Sub

End Class
