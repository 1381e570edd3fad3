Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        On Error GoTo merr
        Cursor.Current = Cursors.WaitCursor

        If tUpis.bProveriBonus Then
            ' A column total of 90 or more is taken to include a 30-point bonus, so 30 comes off
            ' each total: a column at 95 drops to 65, with the row and score totals reduced by 30
            ' as well.
            If CInt(tUpis.mColumnLabel.Text) >= 90 Then
                tUpis.mColumnLabel.Text = CInt(tUpis.mColumnLabel.Text) - 30
                tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - 30
                tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - 30
            End If
        End If

        If tUpis.bMaxMin Then
            ' In the bMaxorMin case the column total is reset to "0" outright rather than reduced,
            ' and the stored sMaxMinScore comes off the row and grand totals instead of the cell
            ' value.
            If tUpis.bMaxorMin Then
                tUpis.mColumnLabel.Text = "0"
                tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - CInt(tUpis.sMaxMinScore)
                tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - CInt(tUpis.sMaxMinScore)
            Else
                tUpis.mColumnLabel.Text = CInt(tUpis.mColumnLabel.Text) - CInt(tUpis.lLabel.Text)
                tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - CInt(tUpis.lLabel.Text)
                tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - CInt(tUpis.lLabel.Text)
                tUpis.lMaxMinColumn.Text = "0"
                tUpis.lMaxMinRow.Text = CInt(tUpis.lMaxMinRow.Text) - CInt(tUpis.sMaxMinScore)
                tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - CInt(tUpis.sMaxMinScore)
            End If
        Else
            ' All subtractions read lLabel.Text, so they must run before the cell is cleared on
            ' the next block.
            tUpis.mColumnLabel.Text = CInt(tUpis.mColumnLabel.Text) - CInt(tUpis.lLabel.Text)
            tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - CInt(tUpis.lLabel.Text)
            tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - CInt(tUpis.lLabel.Text)
        End If

        tUpis.lLabel.Text = ""
        tUpis.lLabel.BackColor = System.Drawing.Color.Transparent
        Upisano = False
        ' The move counter is raised by one and shown in lPotezi.
        BrPoteza = BrPoteza + 1
        lPotezi.Text = BrPoteza

        lBacanje.Text = tUpis.mLBacanje
        lBacanje1.Text = tUpis.mLBacanje1
        lBacanje2.Text = tUpis.mLBacanje2
        lBacanje.Tag = tUpis.mLBacanjeTag

        l1.Tag = tUpis.mL1Tag
        l2.Tag = tUpis.mL2Tag
        l3.Tag = tUpis.mL3Tag
        l4.Tag = tUpis.mL4Tag
        l5.Tag = tUpis.mL5Tag

        ' Each die label's Text is set from the same saved Tag value, so what is displayed matches
        ' what the Tag holds after the undo.
        l1.Text = tUpis.mL1Tag
        l2.Text = tUpis.mL2Tag
        l3.Text = tUpis.mL3Tag
        l4.Text = tUpis.mL4Tag
        l5.Text = tUpis.mL5Tag

        l11.Tag = tUpis.mL11Tag
        l12.Tag = tUpis.mL12Tag
        l13.Tag = tUpis.mL13Tag
        l14.Tag = tUpis.mL14Tag
        l15.Tag = tUpis.mL15Tag

        l11.Text = tUpis.mL11Tag
        l12.Text = tUpis.mL12Tag
        l13.Text = tUpis.mL13Tag
        l14.Text = tUpis.mL14Tag
        l15.Text = tUpis.mL15Tag

        l21.Tag = tUpis.mL21Tag
        l22.Tag = tUpis.mL22Tag
        l23.Tag = tUpis.mL23Tag
        l24.Tag = tUpis.mL24Tag
        l25.Tag = tUpis.mL25Tag

        l21.Text = tUpis.mL21Tag
        l22.Text = tUpis.mL22Tag
        l23.Text = tUpis.mL23Tag
        l24.Text = tUpis.mL24Tag
        l25.Text = tUpis.mL25Tag

        lB11.Tag = tUpis.mLB11Tag
        lB12.Tag = tUpis.mLB12Tag
        lB13.Tag = tUpis.mLB13Tag
        lB14.Tag = tUpis.mLB14Tag
        lB15.Tag = tUpis.mLB15Tag
        lB16.Tag = tUpis.mLB16Tag

        lB11.Text = tUpis.mLB11Tag
        lB12.Text = tUpis.mLB12Tag
        lB13.Text = tUpis.mLB13Tag
        lB14.Text = tUpis.mLB14Tag
        lB15.Text = tUpis.mLB15Tag
        lB16.Text = tUpis.mLB16Tag

        lB21.Tag = tUpis.mLB21Tag
        lB22.Tag = tUpis.mLB22Tag
        lB23.Tag = tUpis.mLB23Tag
        lB24.Tag = tUpis.mLB24Tag
        lB25.Tag = tUpis.mLB25Tag
        lB26.Tag = tUpis.mLB26Tag

        lB21.Text = tUpis.mLB21Tag
        lB22.Text = tUpis.mLB22Tag
        lB23.Text = tUpis.mLB23Tag
        lB24.Text = tUpis.mLB24Tag
        lB25.Text = tUpis.mLB25Tag
        lB26.Text = tUpis.mLB26Tag

        cBacaj.Enabled = tUpis.mcBacajEnabled
        cBacaj1.Enabled = tUpis.mcBacaj1Enabled
        cIzaberi.Enabled = tUpis.mcIzaberiEnabled
        cIzaberi2.Enabled = tUpis.mcIzaberi2Enabled

        Najava = tUpis.mNajava
        Dirigovano = tUpis.mDirigovana
        lNajava.Text = tUpis.mNajavaText
        lDirigovana.Text = tUpis.mDirigovanaText


        ' Any value other than "Nema" highlights panDirigovano in yellow.
        If lDirigovana.Text <> "Nema" Then
            panDirigovano.BackColor = System.Drawing.Color.Yellow
        Else
            panDirigovano.BackColor = System.Drawing.Color.Transparent
        End If


        cboNajava.Text = tUpis.mcboNajava
        cboNajava1.Text = tUpis.mcboNajava1

        ' If both Najava and Dirigovano are True, "D" ends up in the cell because it is written
        ' second.
        If Najava = True Then
            tUpis.lLabel.Text = "N"
            tUpis.lLabel.ForeColor = System.Drawing.Color.Red
        End If
        If Dirigovano = True Then
            tUpis.lLabel.Text = "D"
            tUpis.lLabel.ForeColor = System.Drawing.Color.Red
        End If

        pct1.Visible = tUpis.mpct1Visible
        pct2.Visible = tUpis.mpct2Visible

        MsgBox("Upis je poništen.", MsgBoxStyle.Information)
        Cursor.Current = Cursors.Default

        Exit Sub
merr:
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    Private Sub IgraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IgraToolStripMenuItem.Click
    End Sub

End Class
