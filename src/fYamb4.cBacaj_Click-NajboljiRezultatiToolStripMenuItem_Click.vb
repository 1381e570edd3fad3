' Runs a dice screen with two parallel sets of six dice. Each set has its own throw button, roll
' counter label, pair of timers, announcement combo and select button. A throw click raises that
' set's counter and starts both of its timers: the fast timer rerolls the dice on every tick, and
' the other timer's first tick stops it and decides whether the throw button stays enabled. On a
' set's first throw all six dice are filled and the announcement state in mMain is reset; on later
' throws only dice whose Tag is non-empty are rerolled. A select click copies that set's l-label
' Tags into the shared l1..l5 labels and marks the set active through lBacanje.Tag ("2" for the
' first set, "1" for the second), so later throws of the active set also update lBacanje.
Partial Public Class fYamb4
	Inherits System.Windows.Forms.Form

	Private Sub cBacaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBacaj.Click
		On Error GoTo Err_Handler
		mMain.sndPlay("kockice.wav")

		Cursor.Current = Cursors.WaitCursor
		' CInt parses the label, adds one, and the sum is stored back as text, so "2" becomes "3";
		' text that is not a number raises an error, which the handler reports.
		lBacanje2.Text = CInt(lBacanje2.Text) + 1

		' Tag "2" means cIzaberi made this set active, so the shared counter follows its throws.
		If lBacanje.Tag = "2" Then
			lBacanje.Text = lBacanje2.Text
		End If

		cBacaj.Enabled = False
		cIzaberi.Enabled = True
		' tMain keeps rerolling on every tick until tTick's first tick disables it, which gives
		' the rolling effect; a throw needs both timers started here to finish.
		tMain.Enabled = True
		tTick.Enabled = True

		Exit Sub

Err_Handler:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
	End Sub

	Private Sub tMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tMain.Tick
		On Error GoTo Err_Handler

		Dim r As Integer
		Dim s As String
		Dim s1 As String
		Dim s2 As String
		Dim s3 As String
		Dim s4 As String
		Dim s5 As String
		Dim rnd As Random = New Random()

		Do
		' Next(1, 7) excludes its upper bound, so each die gets a value from 1 to 6.
		r = rnd.Next(1, 7) 'Uzmi nasumican broj 1-6 dole!
		Loop Until (r <> 7)
		s = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s1 = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s2 = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s3 = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s4 = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s5 = r

		' Counter "1" is the first throw of the turn: earlier picks in l11..l15 are cleared, the
		' announcement is reset to "Nema", and all six dice get values.
		If lBacanje2.Text = "1" Then
			l11.Text = "" : l11.Tag = "" : l11.Image = Nothing
			l12.Text = "" : l12.Tag = "" : l12.Image = Nothing
			l13.Text = "" : l13.Tag = "" : l13.Image = Nothing
			l14.Text = "" : l14.Tag = "" : l14.Image = Nothing
			l15.Text = "" : l15.Tag = "" : l15.Image = Nothing

			mMain.Najava = False
			mMain.bVecSeMenja = True
			cboNajava1.Text = "Nema"
			mMain.Upisano = False

			lB11.Tag = s
			lB11.Text = lB11.Tag

			lB12.Tag = s1
			lB12.Text = lB12.Tag

			lB13.Tag = s2
			lB13.Text = lB13.Tag

			lB14.Tag = s3
			lB14.Text = lB14.Tag

			lB15.Tag = s4
			lB15.Text = lB15.Tag

			lB16.Tag = s5
			lB16.Text = lB16.Tag

			Exit Sub
		Else
			' On later throws a die is rerolled only while its Tag is non-empty; a die with an
			' empty Tag keeps what it shows.
			If lB11.Tag <> "" Then
				lB11.Tag = s
				lB11.Text = lB11.Tag
			End If

			If lB12.Tag <> "" Then
				lB12.Tag = s1
				lB12.Text = lB12.Tag
			End If

			If lB13.Tag <> "" Then
				lB13.Tag = s2
				lB13.Text = lB13.Tag
			End If

			If lB14.Tag <> "" Then
				lB14.Tag = s3
				lB14.Text = lB14.Tag
			End If

			If lB15.Tag <> "" Then
				lB15.Tag = s4
				lB15.Text = lB15.Tag
			End If

			If lB16.Tag <> "" Then
				lB16.Tag = s5
				lB16.Text = lB16.Tag
			End If
		End If

		Exit Sub

Err_Handler:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
	End Sub

	''' <summary>
	''' Ends a throw by stopping the rolling timer and deciding from the counter whether another
	''' throw is allowed; it disables itself at the end, so it runs once per throw.
	''' </summary>
	Private Sub tTick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTick.Tick
		cBacaj.Enabled = True
		tMain.Enabled = False

		' Under the default limit the third throw is the last one.
		If lBacanje2.Text = "3" Then
			cBacaj.Enabled = False
		End If

		' When mMain.BrPoteza is below 3 the limit rises to five: at "3" the button is turned back
		' on and at "5" it is turned off, so a counter of "4" leaves it enabled.
		If mMain.BrPoteza < 3 Then
			If lBacanje2.Text = "3" Then
				cBacaj.Enabled = True
			End If

			If lBacanje2.Text = "5" Then
				cBacaj.Enabled = False
			End If
		End If

		' An announcement can be chosen only right after the first throw; from the second throw
		' on, the combo is locked.
		If lBacanje2.Text <> "1" Then
			cboNajava1.Enabled = False
		Else
			cboNajava1.Enabled = True
		End If

		Cursor.Current = Cursors.Default

		tTick.Enabled = False
	End Sub

	Private Sub IzlazToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IzlazTool1StripMenuItem.Click
		Me.Close()
	End Sub

	Private Sub NovaIgraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovaIgraTool1StripMenuItem.Click
		Dim X As MsgBoxResult = MsgBox("Da li ste sigurni da želite novu igru?", MsgBoxStyle.YesNo)

		If X = MsgBoxResult.No Then
			Exit Sub
		End If

		' A new fYamb4 with its own fresh controls is shown before this form closes, so the new
		' game starts from its initial state.
		Dim nYamb As New fYamb4
		nYamb.Show()

		' bPitaj is cleared before Close, so it is already False while this form closes.
		mMain.bPitaj = False
		Me.Close()
	End Sub

	Private Sub GlavniMeniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlavniMeniToolStripMenuItem.Click
		Dim X As MsgBoxResult = MsgBox("Da li ste sigurni da želite da izađete?", MsgBoxStyle.YesNo)

		If X = MsgBoxResult.No Then
			Exit Sub
		End If

		Dim nMain As New fMain
		nMain.Show()

		mMain.bPitaj = False
		Me.Close()
	End Sub

	''' <summary>
	''' Applies the same limits as tTick_Tick to the second set, which counts in lBacanje1 and
	''' announces through cboNajava.
	''' </summary>
	Private Sub tTick1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTick1.Tick
		cBacaj1.Enabled = True
		tMain1.Enabled = False

		If lBacanje1.Text = "3" Then
			cBacaj1.Enabled = False
		End If

		If mMain.BrPoteza < 3 Then
			If lBacanje1.Text = "3" Then
				cBacaj1.Enabled = True
			End If

			If lBacanje1.Text = "5" Then
				cBacaj1.Enabled = False
			End If
		End If

		If lBacanje1.Text <> "1" Then
			cboNajava.Enabled = False
		Else
			cboNajava.Enabled = True
		End If

		Cursor.Current = Cursors.Default

		tTick1.Enabled = False
	End Sub

	''' <summary>
	''' Mirrors tMain_Tick for the second set: it rolls lB21..lB26 and clears l21..l25 on that set's
	''' first throw.
	''' </summary>
	Private Sub tMain1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tMain1.Tick
		On Error GoTo Err_Handler

		Dim r As Integer
		Dim s As String
		Dim s1 As String
		Dim s2 As String
		Dim s3 As String
		Dim s4 As String
		Dim s5 As String
		Dim rnd As Random = New Random()

		Do
		r = rnd.Next(1, 7) 'Uzmi nasumican broj 1-6 dole!
		Loop Until (r <> 7)
		s = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s1 = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s2 = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s3 = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s4 = r

		Do
		r = rnd.Next(1, 7)
		Loop Until (r <> 7)
		s5 = r

		If lBacanje1.Text = "1" Then
			l21.Text = "" : l21.Tag = "" : l21.Image = Nothing
			l22.Text = "" : l22.Tag = "" : l22.Image = Nothing
			l23.Text = "" : l23.Tag = "" : l23.Image = Nothing
			l24.Text = "" : l24.Tag = "" : l24.Image = Nothing
			l25.Text = "" : l25.Tag = "" : l25.Image = Nothing

			mMain.Najava = False
			mMain.bVecSeMenja = True
			cboNajava.Text = "Nema"
			mMain.Upisano = False

			lB21.Tag = s
			lB21.Text = lB21.Tag

			lB22.Tag = s1
			lB22.Text = lB22.Tag

			lB23.Tag = s2
			lB23.Text = lB23.Tag

			lB24.Tag = s3
			lB24.Text = lB24.Tag

			lB25.Tag = s4
			lB25.Text = lB25.Tag

			lB26.Tag = s5
			lB26.Text = lB26.Tag

			Exit Sub
		Else
			If lB21.Tag <> "" Then
				lB21.Tag = s
				lB21.Text = lB21.Tag
			End If

			If lB22.Tag <> "" Then
				lB22.Tag = s1
				lB22.Text = lB22.Tag
			End If

			If lB23.Tag <> "" Then
				lB23.Tag = s2
				lB23.Text = lB23.Tag
			End If

			If lB24.Tag <> "" Then
				lB24.Tag = s3
				lB24.Text = lB24.Tag
			End If

			If lB25.Tag <> "" Then
				lB25.Tag = s4
				lB25.Text = lB25.Tag
			End If

			If lB26.Tag <> "" Then
				lB26.Tag = s5
				lB26.Text = lB26.Tag
			End If
		End If

		Exit Sub

Err_Handler:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
	End Sub

	Private Sub cBacaj1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBacaj1.Click
		On Error GoTo Err_Handler
		mMain.sndPlay("kockice.wav")

		Cursor.Current = Cursors.WaitCursor
		lBacanje1.Text = CInt(lBacanje1.Text) + 1

		' Tag "1" marks the second set as the one selected through cIzaberi2.
		If lBacanje.Tag = "1" Then
			lBacanje.Text = lBacanje1.Text
		End If

		cBacaj1.Enabled = False
		cIzaberi2.Enabled = True
		tMain1.Enabled = True
		tTick1.Enabled = True

		Exit Sub
Err_Handler:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
	End Sub

	Private Sub cIzaberi2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cIzaberi2.Click
		' With Resume Next, a step that fails, such as the sound, is skipped and the copying
		' continues.
		On Error Resume Next
		mMain.sndPlay("click.wav")

		l1.Text = "" : l1.Tag = "" : l1.Image = Nothing
		l2.Text = "" : l2.Tag = "" : l2.Image = Nothing
		l3.Text = "" : l3.Tag = "" : l3.Image = Nothing
		l4.Text = "" : l4.Tag = "" : l4.Image = Nothing
		l5.Text = "" : l5.Tag = "" : l5.Image = Nothing

		' Both Tag and Text take the Tag of l21..l25, so the shared labels show the stored values
		' rather than what those labels display.
		l1.Tag = l21.Tag
		l1.Text = l21.Tag
		l2.Tag = l22.Tag
		l2.Text = l22.Tag
		l3.Tag = l23.Tag
		l3.Text = l23.Tag
		l4.Tag = l24.Tag
		l4.Text = l24.Tag
		l5.Tag = l25.Tag
		l5.Text = l25.Tag

		lBacanje.Text = lBacanje1.Text
		' Marks the second set active so that cBacaj1_Click keeps lBacanje in step.
		lBacanje.Tag = "1"
		lNajava.Text = cboNajava.Text

		' Any announcement text other than "Nema" turns mMain.Najava on.
		If cboNajava.Text <> "Nema" Then
			mMain.Najava = True
		Else
			mMain.Najava = False
		End If
	End Sub

	''' <summary>
	''' Works like cIzaberi2_Click but for the first set, tagging lBacanje "2" and taking the
	''' announcement from cboNajava1.
	''' </summary>
	Private Sub cIzaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cIzaberi.Click
		On Error Resume Next
		mMain.sndPlay("click.wav")

		l1.Text = "" : l1.Tag = "" : l1.Image = Nothing
		l2.Text = "" : l2.Tag = "" : l2.Image = Nothing
		l3.Text = "" : l3.Tag = "" : l3.Image = Nothing
		l4.Text = "" : l4.Tag = "" : l4.Image = Nothing
		l5.Text = "" : l5.Tag = "" : l5.Image = Nothing

		l1.Tag = l11.Tag
		l1.Text = l11.Tag
		l2.Tag = l12.Tag
		l2.Text = l12.Tag
		l3.Tag = l13.Tag
		l3.Text = l13.Tag
		l4.Tag = l14.Tag
		l4.Text = l14.Tag
		l5.Tag = l15.Tag
		l5.Text = l15.Tag

		lBacanje.Text = lBacanje2.Text
		lBacanje.Tag = "2"
		lNajava.Text = cboNajava1.Text

		If cboNajava1.Text <> "Nema" Then
			mMain.Najava = True
		Else
			mMain.Najava = False
		End If
	End Sub

	Private Sub NajboljiRezultatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NajboljiRezultatiToolStripMenuItem.Click
		Dim high As fHigh = New fHigh
		' Passing Me makes fHigh an owned window, so it stays in front of this form.
		high.Show(Me)
	End Sub
End Class
