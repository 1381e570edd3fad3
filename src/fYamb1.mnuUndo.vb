' Reverses the last score entry referenced by tUpis and puts the game back to the state held in
' that object's saved fields. The cell's value, plus any extra points counted with it, is
' subtracted from the column, row and total labels. The cell is then cleared, and the dice, button
' and announcement state are restored from tUpis. Any runtime error jumps to L0.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        On Error GoTo L0
        Cursor.Current = Cursors.WaitCursor
        ' When the flag is set and the column sum is at least 90, 30 is removed from column, row
        ' and total before the cell value itself (column 95 becomes 65).
        If tUpis.bProveriBonus = True Then
            If CInt(tUpis.mColumnLabel.Text) >= 90 Then
                tUpis.mColumnLabel.Text = CInt(tUpis.mColumnLabel.Text) - 30
                tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - 30
                tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - 30
            End If
        End If
        If tUpis.bMaxMin = True Then
            ' With bMaxorMin true, the column is reset to "0" and only sMaxMinScore is taken off
            ' row and total; otherwise the cell value and sMaxMinScore are both removed from the
            ' total.
            If tUpis.bMaxorMin = True Then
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
            ' An empty lLabel makes CInt raise an error, so nothing after it runs and control goes
            ' to L0.
            tUpis.mColumnLabel.Text = CInt(tUpis.mColumnLabel.Text) - CInt(tUpis.lLabel.Text)
            tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - CInt(tUpis.lLabel.Text)
            tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - CInt(tUpis.lLabel.Text)
        End If
        ' The cell is cleared only after the sums above have read its value.
        tUpis.lLabel.Text = ""
        tUpis.lLabel.BackColor = Color.Transparent
        Upisano = False
        ' Undoing gives the move back to the counter.
        BrPoteza = BrPoteza + 1
        lPotezi.Text = BrPoteza
        lBacanje.Text = tUpis.mLBacanje
        ' Each die's tag and caption get the same stored value.
        l1.Tag = tUpis.mL1Tag
        l2.Tag = tUpis.mL2Tag
        l3.Tag = tUpis.mL3Tag
        l4.Tag = tUpis.mL4Tag
        l5.Tag = tUpis.mL5Tag
        l1.Text = tUpis.mL1Tag
        l2.Text = tUpis.mL2Tag
        l3.Text = tUpis.mL3Tag
        l4.Text = tUpis.mL4Tag
        l5.Text = tUpis.mL5Tag
        lB1.Tag = tUpis.mLB11Tag
        lB2.Tag = tUpis.mLB12Tag
        lB3.Tag = tUpis.mLB13Tag
        lB4.Tag = tUpis.mLB14Tag
        lB5.Tag = tUpis.mLB15Tag
        lB6.Tag = tUpis.mLB16Tag
        lB1.Text = tUpis.mLB11Tag
        lB2.Text = tUpis.mLB12Tag
        lB3.Text = tUpis.mLB13Tag
        lB4.Text = tUpis.mLB14Tag
        lB5.Text = tUpis.mLB15Tag
        lB6.Text = tUpis.mLB16Tag

        cBacaj.Enabled = tUpis.mcBacajEnabled
        Najava = tUpis.mNajava
        SlNajava = tUpis.mSLnajava
        SN.Visible = tUpis.mSNVisible
        ' A restored announcement marks the cell with a red "N".
        If Najava = True Then
            tUpis.lLabel.Text = "N"
            tUpis.lLabel.ForeColor = Color.Red
        End If
        MsgBox("Upis je poništen.", MsgBoxStyle.Information)
        Cursor.Current = Cursors.Default
        Exit Sub
L0:
        ' Sums changed before the error are not rolled back.
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub
End Class
