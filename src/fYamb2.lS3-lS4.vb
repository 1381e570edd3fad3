' Handles clicks on two fields of the first player's score sheet, scoring the dice whose face
' matches the field (3 for lS3, 4 for lS4). Each handler first checks the turn (pct1 visible),
' whether a score was already entered, the announcement flags and the dice selection. It then
' fills the field and recomputes the column subtotal lZS, the sheet total lZbir1 and the grand
' total lZBIR, in that order. Last it consumes one of BrPoteza's moves and either ends the game
' through GameOver2 or records the move with AddPotez2 and hands the turn to the second player.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Runs only while pct1 is visible, Upisano is False and neither Najava nor SlNajava is set;
	''' any of these shows a message and leaves the sheet untouched.
	''' </summary>
	Private Sub lS3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS3.Click
        Dim odg As MsgBoxResult
        ' Any runtime error jumps to L0, which still ends the turn.
        On Error GoTo L0
            'Proveravam da li je red na prvom igraču!
            If Me.pct1.Visible=False Then 
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            'Ako već jednom nije uradio upis(Upisano=True) u ovom krugu!
            If Upisano=True Then 
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If 

            'Provera najave
            If Najava=True 
                MsgBox("Polje je najavljeno!",MsgBoxStyle.Information)
                Exit Sub
            End If
            If SlNajava=True 
                MsgBox("Polje je najavljeno!",MsgBoxStyle.Information)
                Exit Sub
            End If
            'Provera razmišljanj
            If l1.Tag="" And l2.Tag="" And l3.Tag="" And l4.Tag="" And l5.Tag="" Then
				odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            End If
            If odg = MsgBoxResult.No Then Exit Sub

            Dim strBrojKockice As String = "3"
            'Upis na odgovarajuće polje Slagalice
            With Me.lS3
                ' A field can be written only once; a filled field is refused before any state
                ' changes.
                If .Text<> "" Then 
                    MsgBox("Polje je popunjeno!",MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' The field is reset to 0 and then raised by 3 for each die whose Tag is "3". For
                ' example, Tags "3","3","5","3","1" give 9.
                .Text = 0
                If l1.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)
                If l2.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)
                If l3.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)
                If l4.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)
                If l5.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)

                SetColor(Me.lS3, "3")
            End With


            'Sabiranje bodova
            lZS.Text = 0
            ' lZS is rebuilt from all six fields, not just adjusted by the new entry, so empty
            ' fields count as nothing. This total must be ready before lZbir1 is computed below.
            If lS1.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
            End If
            If lS2.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
            End If
            If lS3.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
            End If
            If lS4.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
            End If
            If lS5.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
            End If
            If lS6.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
            End If

            ' The 30-point bonus is added only once every field is filled and their sum is at
            ' least 60. For example, 3+8+12+16+15+18 = 72 becomes 102.
            If Me.lS1.Text <> "" And Me.lS2.Text <> "" And Me.lS3.Text <> "" And Me.lS4.Text <> "" And Me.lS5.Text <> "" And Me.lS6.Text <> "" Then
                If CInt(Me.lZS.Text) >= 60 Then
                    Me.lZS.Text = CInt(Me.lZS.Text) + CInt(30)
                End If
            End If

            ' lZbir1 is the sum of all eight subtotal labels of this sheet, and lZBIR adds lZbir2
            ' and lZbir3 to it. Each of these labels must hold an integer, or CInt raises an error
            ' and control goes to L0.
            lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

            'Smanjujem preostaleze upise
            BrPoteza = BrPoteza - 1

            ' When the last move is used, GameOver2 gets both players' grand totals. The undo
            ' record, sound and turn swap are then skipped.
            If BrPoteza = 0 Then
                GameOver2(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(l1ZBIR.Text), Me.lPlayer2.Text)
                Exit Sub
            End If

            sndPlay("upis.wav")
            'Za PonistiUpis(Undo)
            AddPotez2(Me, CType(sender,Label), Me.lZS, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", True)
            ' Resetting the throw counter, enabling cBacaj and setting Upisano to True make the
            ' next throw start fresh.
            Me.lBacanje.Text = 0
            Me.cBacaj.Enabled = True
            Upisano = True 'Za novi potez 1
            OcistiSvaPolja()
            ' Hiding pct1 and showing pct2 passes the turn; the check at the top of both handlers
            ' reads this flag.
            Me.pct1.Visible = False
            Me.pct2.Visible = True
        Exit Sub
' The error path repeats the end-of-turn steps, so a failed entry still uses a move and passes the
' turn.
L0:
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            'Smanjujem preostaleze upise
            BrPoteza = BrPoteza - 1

            If BrPoteza = 0 Then
                GameOver2(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(l1ZBIR.Text), Me.lPlayer2.Text)
                Exit Sub
            End If

            sndPlay("upis.wav")
            'Za PonistiUpis(Undo)
            AddPotez2(Me, CType(sender,Label), Me.lZS, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", True)
            Me.lBacanje.Text = 0
            Me.cBacaj.Enabled = True
            Upisano = True 'Za novi potez 1
            OcistiSvaPolja()
            Me.pct1.Visible = False
            Me.pct2.Visible = True
            ' This runs after the turn swap and sets the field to 0. The totals above are not
            ' recomputed here, and the GameOver2 branch exits before this line.
            Me.lS3.Text=0
	End Sub

	''' <summary>
	''' Same flow as lS3_Click, with face value "4" and the result written to lS4.
	''' </summary>
	Private Sub lS4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS4.Click
        Dim odg As MsgBoxResult
        On Error GoTo L0
            'Proveravam da li je red na prvom igraču!
            If Me.pct1.Visible=False Then 
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            'Ako već jednom nije uradio upis(Upisano=True) u ovom krugu!
            If Upisano=True Then 
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If 

            'Provera najave
            If Najava=True 
                MsgBox("Polje je najavljeno!",MsgBoxStyle.Information)
                Exit Sub
            End If
            If SlNajava=True 
                MsgBox("Polje je najavljeno!",MsgBoxStyle.Information)
                Exit Sub
            End If
            'Provera razmišljanj
            If l1.Tag="" And l2.Tag="" And l3.Tag="" And l4.Tag="" And l5.Tag="" Then
				odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            End If
            If odg = MsgBoxResult.No Then Exit Sub

            ' A die counts only when its Tag equals this string exactly, so each matching die adds
            ' 4.
            Dim strBrojKockice As String = "4"
            'Upis na odgovarajuće polje Slagalice
            With Me.lS4
                If .Text<> "" Then 
                    MsgBox("Polje je popunjeno!",MsgBoxStyle.Information)
                    Exit Sub
                End If
                .Text = 0
                If l1.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)
                If l2.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)
                If l3.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)
                If l4.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)
                If l5.Tag = strBrojKockice Then .Text = CInt(.Text) + CInt(strBrojKockice)

                ' SetColor is called with the same face value as the field it colours.
                SetColor(Me.lS4, "4")
            End With


            'Sabiranje bodova
            lZS.Text = 0
            If lS1.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
            End If
            If lS2.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
            End If
            If lS3.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
            End If
            If lS4.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
            End If
            If lS5.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
            End If
            If lS6.Text <> "" Then
                lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
            End If

            ' The bonus test reads all six fields, so the lS4 entry can complete the column and
            ' trigger the +30.
            If Me.lS1.Text <> "" And Me.lS2.Text <> "" And Me.lS3.Text <> "" And Me.lS4.Text <> "" And Me.lS5.Text <> "" And Me.lS6.Text <> "" Then
                If CInt(Me.lZS.Text) >= 60 Then
                    Me.lZS.Text = CInt(Me.lZS.Text) + CInt(30)
                End If
            End If

            lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

            'Smanjujem preostaleze upise
            BrPoteza = BrPoteza - 1

            ' The game ends as soon as BrPoteza reaches zero, before this player's move is
            ' recorded for undo.
            If BrPoteza = 0 Then
                GameOver2(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(l1ZBIR.Text), Me.lPlayer2.Text)
                Exit Sub
            End If

            sndPlay("upis.wav")
            'Za PonistiUpis(Undo)
            AddPotez2(Me, CType(sender,Label), Me.lZS, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", True)
            Me.lBacanje.Text = 0
            Me.cBacaj.Enabled = True
            Upisano = True 'Za novi potez 1
            OcistiSvaPolja()
            Me.pct1.Visible = False
            Me.pct2.Visible = True
        Exit Sub
' As in lS3_Click, the error path shows the error, consumes a move and passes the turn to the
' second player.
L0:
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            'Smanjujem preostaleze upise
            BrPoteza = BrPoteza - 1

            If BrPoteza = 0 Then
                GameOver2(CInt(lZBIR.Text), Me.lPlayer.Text, CInt(l1ZBIR.Text), Me.lPlayer2.Text)
                Exit Sub
            End If

            sndPlay("upis.wav")
            'Za PonistiUpis(Undo)
            AddPotez2(Me, CType(sender,Label), Me.lZS, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", True)
            Me.lBacanje.Text = 0
            Me.cBacaj.Enabled = True
            Upisano = True 'Za novi potez 1
            OcistiSvaPolja()
            Me.pct1.Visible = False
            Me.pct2.Visible = True
            ' This field is set to 0 last, after AddPotez2 has run.
            Me.lS4.Text=0
	End Sub

#Region " Designer generated "

#End Region

End Class
