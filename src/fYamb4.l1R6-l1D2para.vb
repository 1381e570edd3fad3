' Handles clicks on two of the second player's score cells: the sixes cell l1R6 and the two-pairs
' cell l1D2para. Each handler first checks the shared turn flags (pct2, Upisano, Najava,
' Dirigovano) and then scores the dice faces held in the Tag of l1–l5. It then refreshes the
' subtotals and the grand total l1ZBIR and decrements the shared move counter BrPoteza. Next it
' records the move through mPonistiUpis.AddPotez4 and hands the turn to the other player by
' swapping pct1 and pct2. A runtime error jumps to the err label, which still consumes the turn
' and leaves the cell showing "0".
Option Strict Off

Imports WMPLib
Imports System.Media

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The cell takes a value only when it is this player's turn, no write has been made yet, and
    ''' the cell is empty.
    ''' </summary>
    Private Sub l1R6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1R6.Click
        ' Any runtime error after this point, such as CInt on a non-numeric Text, jumps to the err
        ' label instead of aborting the click.
        On Error GoTo err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' The cell is only accepted right after the first throw, unless at most one move remains.
        If lBacanje.Text <> "1" And BrPoteza > 1 Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim odg As MsgBoxResult
        ' odg keeps its default value when at least one die is selected, so the next line only
        ' exits when the user answers No.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If odg = MsgBoxResult.No Then Exit Sub
        Dim Broj As String = "6"
        With l1R6
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            ' Each die whose Tag equals "6" adds 6. For example, tags 6, 6, 3, 6 and "" give 18.
            If l1.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l2.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l3.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l4.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l5.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            ' On the final move the cell may be entered after a later throw, but it then always
            ' scores 0.
            If BrPoteza = 1 And lBacanje.Text <> "1" Then .Text = "0"

            SetColor(l1R6, "6")
        End With
        ' The sum is rebuilt from all six number rows rather than added to, so empty rows are
        ' simply skipped.
        l1ZR.Text = 0
        If l1R1.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
        If l1R2.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
        If l1R3.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
        If l1R4.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
        If l1R5.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
        If l1R6.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
        ' The 30-point bonus applies only once all six rows are filled. For example,
        ' 3+8+12+16+20+24 = 83, which is at least 60, so the subtotal becomes 113.
        If l1R1.Text <> "" And l1R2.Text <> "" And l1R3.Text <> "" And l1R4.Text <> "" And l1R5.Text <> "" And l1R6.Text <> "" Then
            If CInt(l1ZR.Text) >= 60 Then l1ZR.Text = CInt(l1ZR.Text) + 30
        End If

        ' l1Zbir1 sums the eight column subtotals of the first section, and l1ZBIR adds the three
        ' section totals.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        ' BrPoteza counts the writes left in the game. At zero, GameOver4 receives both grand
        ' totals with the player names, and the turn handoff below is skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        ' The undo record receives the clicked cell plus the subtotal and totals this write
        ' changed. Its last flag is True here but False in the two-pairs handler.
        mPonistiUpis.AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resetting the throw counters and enabling both roll buttons prepares the board for the
        ' next player's throws.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Setting Upisano makes the check at the top of every handler reject a second write in the
        ' same turn.
        Upisano = True
        OcistiSvaPolja()

        bVecSeMenja = True

        ' Swapping the pictures passes the turn. The pct2 check at the top of the handlers depends
        ' on this state.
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' With two moves left, a true result from CheckDirigovana gives the turn straight back to
        ' this player.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then pct1.Visible = False : pct2.Visible = True : MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information) : Exit Sub
        End If
        Exit Sub
' The error path repeats the whole handoff, so a failed write still uses up a move and ends the
' turn.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then pct1.Visible = False : pct2.Visible = True : MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        ' The cell is set to "0" after the handoff, so it counts as filled even though the totals
        ' above may not include it.
        l1R6.Text = "0"
    End Sub
    ''' <summary>
    ''' Unlike the sixes cell, this one is scored by ScoreDvaPara and adds to the third section.
    ''' </summary>
    Private Sub l1D2para_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1D2para.Click
        On Error GoTo err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1D2para.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' The cell can only be written after l1DMin has a value, which enforces a fill order
        ' within the column.
        If l1DMin.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        Dim odg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If odg = MsgBoxResult.No Then Exit Sub

        ' ScoreDvaPara receives the five face tags as strings, and its result becomes the cell
        ' text.
        l1D2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1D2para, "2para")

        ' The column subtotal l1Z3D is increased by the new score instead of being rebuilt from
        ' its rows.
        l1Z3D.Text = CInt(l1Z3D.Text) + CInt(l1D2para.Text)

        ' l1Zbir3 sums the eight subtotals of the third section before the grand total is
        ' refreshed.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        ' The undo record names l1Z3D and l1Zbir3 as the values this write changed.
        mPonistiUpis.AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then pct1.Visible = False : pct2.Visible = True : MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information) : Exit Sub
        End If
        Exit Sub
' As in the sixes handler, an error still consumes the move, passes the turn, and finally leaves
' the cell at "0".
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then pct1.Visible = False : pct2.Visible = True : MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        l1D2para.Text = "0"
    End Sub
End Class
