' Click handlers for the cells lR3 and lR4, which score the dice showing 3 or 4 into the lR1–lR6
' group, then refresh the totals and pass the turn. Each handler runs the same steps. It checks
' guards on turn, a prior write, the Najava and Dirigovano flags and the throw count. It adds up
' die Tags that match the cell's face and rebuilds lZR, lZbir1 and lZBIR. It then decrements
' BrPoteza and either calls GameOver4 or resets the shared dice labels, throw counters and flags
' for the other player. The error path does the same hand-off and then writes 0 into the clicked
' cell.
Imports WMPLib
Imports System.Drawing

Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Bitmap
Imports System.Drawing.Font
Imports System.Drawing.SystemIcons
Imports System.Drawing.Icon
Imports System.Drawing.Drawing2D.HatchBrush
Imports System.Drawing.HatchStyle
Imports System.IO.File
Imports System.Drawing.Pen
Imports Microsoft.Win32

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lR3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR3.Click
        ' Any runtime error, such as CInt on a non-numeric label, jumps to Err. That path still
        ' ends the turn, so a failed click never leaves the turn half-finished.
        On Error GoTo Err
        ' Turn ownership is read from pct1's visibility. A successful write hides pct1, so a
        ' repeated click is refused by this line or by the Upisano check below.
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' The first-throw restriction only applies while more than 2 moves remain. Once BrPoteza
        ' is 2 or less, the write is allowed after any throw.
        If Not lBacanje.Text = "1" And BrPoteza > 2 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        End If
        Dim i As MsgBoxResult
        ' i keeps its default of 0 unless the prompt is shown, so without a prompt the vbNo test
        ' below never exits.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then i = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If i = vbNo Then Exit Sub
        ' With inferred typing B is a String. Die Tags are compared with it as text, and CInt
        ' turns it into the points added per matching die.
        Dim B = "3"
        With lR3
            If Not .Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starting from 0 means a cell with no matching dice is stored as 0, not left empty.
            ' It still counts as filled for the bonus check.
            .Text = "0"
            ' Each die whose Tag equals the face adds the face value. For example, Tags 3, 3, 5, 3
            ' and empty give 9.
            If l1.Tag = B Then .Text = CInt(.Text) + CInt(B)
            If l2.Tag = B Then .Text = CInt(.Text) + CInt(B)
            If l3.Tag = B Then .Text = CInt(.Text) + CInt(B)
            If l4.Tag = B Then .Text = CInt(.Text) + CInt(B)
            If l5.Tag = B Then .Text = CInt(.Text) + CInt(B)
            ' This rule wins over the sum. With exactly 2 moves left and any throw other than the
            ' first, the cell is scored 0.
            If BrPoteza = 2 And Not lBacanje.Text = "1" Then .Text = "0"
            SetColor(lR3, "3")
        End With

#Region "Zbir 1"
        ' lZR is rebuilt from scratch each time, so earlier totals cannot drift. Empty cells are
        ' skipped.
        lZR.Text = "0"
        If Not lR1.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If Not lR2.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If Not lR3.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If Not lR4.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If Not lR5.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If Not lR6.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        ' The bonus is only checked once all six cells hold a value, zeros included.
        If Not lR1.Text = "" And Not lR2.Text = "" And Not lR3.Text = "" And Not lR4.Text = "" And Not lR5.Text = "" And Not lR6.Text = "" Then
            ' For example, cells summing to 62 give lZR = 92, while 59 stays 59.
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If

        ' The column total adds eight subtotals, and every one of them must already hold a number
        ' or CInt raises an error.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
#End Region

        ' BrPoteza counts the writes still left. Reaching 0 means this was the last write, so the
        ' hand-off is skipped.
        BrPoteza -= 1

        ' GameOver4 receives both players' grand totals and names. Exit Sub leaves the final dice
        ' and flags as they are.
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Upisano and the pct1/pct2 swap together block further writes on this side until they are
        ' reset elsewhere.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error path repeats the normal ending, so BrPoteza is decremented even though the
        ' score may not have been stored.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' The cell is zeroed only after the hand-off, so it counts as filled. If GameOver4 ran
        ' above, this line is never reached.
        lR3.Text = "0"
    End Sub

    ''' <summary>
    ''' Same sequence as lR3_Click, with the face value set to 4.
    ''' </summary>
    Private Sub lR4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR4.Click
        On Error GoTo Err
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If Not lBacanje.Text = "1" And BrPoteza > 2 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        End If
        Dim i As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then i = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If i = vbNo Then Exit Sub
        ' Each matching die adds 4, so four 4s score 16 and no 4s score 0.
        Dim B = "4"
        With lR4
            If Not .Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = B Then .Text = CInt(.Text) + CInt(B)
            If l2.Tag = B Then .Text = CInt(.Text) + CInt(B)
            If l3.Tag = B Then .Text = CInt(.Text) + CInt(B)
            If l4.Tag = B Then .Text = CInt(.Text) + CInt(B)
            If l5.Tag = B Then .Text = CInt(.Text) + CInt(B)
            ' The same override as in lR3_Click applies: with 2 moves left and a later throw, the
            ' cell gets 0.
            If BrPoteza = 2 And Not lBacanje.Text = "1" Then .Text = "0"
            SetColor(lR4, "4")
        End With

#Region "Zbir 1"
        lZR.Text = "0"
        If Not lR1.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If Not lR2.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If Not lR3.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If Not lR4.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If Not lR5.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If Not lR6.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        If Not lR1.Text = "" And Not lR2.Text = "" And Not lR3.Text = "" And Not lR4.Text = "" And Not lR5.Text = "" And Not lR6.Text = "" Then
            ' lR4 feeds the same lZR sum and bonus as the other five cells. For example, 60
            ' becomes 90.
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
#End Region

        ' This decrement and the end-of-game check below mirror lR3_Click. Both handlers share one
        ' BrPoteza counter.
        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        Exit Sub
' On error the turn still passes to the other player, and lR4 is then set to 0 so it cannot be
' written again.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        lR4.Text = "0"
    End Sub

End Class
