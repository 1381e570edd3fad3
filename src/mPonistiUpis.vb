' Records a snapshot of a Yamb form's state into the single module-level structure tUpis, so only
' one snapshot is held at a time. Three entry points do this, one for each form type (fYamb4,
' fYamb2, fYamb1), and they capture different subsets of that form's controls. Each call first
' stores the target, row, column and score labels plus optional MaxMin data, then copies label
' tags, control Enabled/Visible flags, texts and flags read from mMain. Fields that a call does
' not assign keep whatever an earlier call left there.
Imports AxWMPLib
Module mPonistiUpis
    ''' <summary>
    ''' Shared by all three AddPotez methods; every call overwrites the fields it assigns, and the
    ''' other fields keep earlier values.
    ''' </summary>
    Public tUpis As Upis
    ''' <summary>
    ''' A value type holding one captured state: label references, label Tag strings, control
    ''' Enabled/Visible flags, control texts, and the MaxMin and bonus settings passed in by the
    ''' caller.
    ''' </summary>
    Structure Upis
        Dim lLabel As Label
        Dim mL1Tag As String, mL2Tag As String, mL3Tag As String, mL4Tag As String, mL5Tag As String
        Dim mL11Tag As String, mL12Tag As String, mL13Tag As String, mL14Tag As String, mL15Tag As String
        Dim mL21Tag As String, mL22Tag As String, mL23Tag As String, mL24Tag As String, mL25Tag As String
        Dim mLB1Tag As String, mLB2Tag As String, mLB3Tag As String, mLB4Tag As String, mLB5Tag As String, mLB6Tag As String
        ''' <summary>
        ''' fYamb4 fills these slots from lB11 to lB16, while fYamb2 and fYamb1 fill the same slots
        ''' from their lB1 to lB6 labels.
        ''' </summary>
        Dim mLB11Tag As String, mLB12Tag As String, mLB13Tag As String, mLB14Tag As String, mLB15Tag As String, mLB16Tag As String
        Dim mLB21Tag As String, mLB22Tag As String, mLB23Tag As String, mLB24Tag As String, mLB25Tag As String, mLB26Tag As String
        Dim mNajava As Boolean, mDirigovana As Boolean
        Dim mSLnajava As Boolean
        Dim mNajavaText As String, mDirigovanaText As String
        Dim mcboNajava As String, mcboNajava1 As String
        Dim mLBacanje As String, mLBacanjeTag As String
        Dim mLBacanje1 As String, mLBacanje2 As String
        Dim mcBacajEnabled As Boolean, mcBacaj1Enabled As Boolean
        Dim mcIzaberiEnabled As Boolean, mcIzaberi2Enabled As Boolean
        Dim mpct1Visible As Boolean, mpct2Visible As Boolean
        Dim mSNVisible As Boolean, mSN1Visible As Boolean
        Dim mColumnLabel As Label, mRowLabel As Label, mScoreLabel As Label
        ''' <summary>
        ''' bMaxMin says whether MaxMin data was supplied. bMaxorMin is meaningful only when bMaxMin
        ''' is True, and the two label fields are set only on the path where bMaxorMin is False.
        ''' </summary>
        Dim bMaxMin As Boolean, bMaxorMin As Boolean
        Dim lMaxMinColumn As Label, lMaxMinRow As Label
        Dim sMaxMinScore As String
        Dim bProveriBonus As Boolean
    End Structure

    ''' <summary>
    ''' Captures the fullest snapshot: both throw buttons, both select buttons, both cboNajava
    ''' texts, all three l-label rows, the lB11 to lB26 tags, the announcement and directed label
    ''' texts, and all three lBacanje labels. It does not touch mSNVisible, mSN1Visible or
    ''' mSLnajava.
    ''' </summary>
    Public Sub AddPotez4(ByVal fForm As fYamb4, ByVal fLabel As Label, ByVal lColLabel As Label, ByVal lRowLabel As Label, ByVal lScoreLabel As Label, Optional ByVal MaxMinEffects As Boolean = False, Optional ByVal MaxIliMin As Boolean = True, Optional ByVal lMaxMinColumn As Label = Nothing, Optional ByVal lMaxMinRow As Label = Nothing, Optional ByVal sMaxMinScore As String = "0", Optional ByVal bProveriBonus As Boolean = False)
        ' When a statement fails, such as a Tag that cannot convert to String, execution moves on
        ' to the next statement. The field for that statement keeps its previous value, and the
        ' method still reaches the cursor reset.
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        With tUpis
            .lLabel = fLabel
            .mScoreLabel = lScoreLabel
            .mRowLabel = lRowLabel
            .mColumnLabel = lColLabel
            ' Example: MaxMinEffects True, MaxIliMin False, with labels colX and rowY and score
            ' "12", gives bMaxMin True, bMaxorMin False, the two labels stored, and sMaxMinScore
            ' "12". With MaxIliMin True, only the score is stored, and the earlier column and row
            ' labels stay.
            If MaxMinEffects = True Then
                .bMaxMin = True
                If MaxIliMin = False Then
                    .bMaxorMin = False
                    .lMaxMinColumn = lMaxMinColumn
                    .lMaxMinRow = lMaxMinRow
                    .sMaxMinScore = sMaxMinScore
                Else
                    .bMaxorMin = True
                    .sMaxMinScore = sMaxMinScore
                End If
            Else
                ' Only the flag is cleared here; bMaxorMin, the MaxMin labels and the score keep
                ' their earlier values.
                .bMaxMin = False
            End If
            .bProveriBonus = bProveriBonus
            ' From here on, values are read from fForm's controls at the moment of the call, so
            ' this method must run before those controls change.
            .mcBacaj1Enabled = fForm.cBacaj1.Enabled
            .mcBacajEnabled = fForm.cBacaj.Enabled
            .mcboNajava = fForm.cboNajava.Text
            .mcboNajava1 = fForm.cboNajava1.Text
            .mcIzaberi2Enabled = fForm.cIzaberi2.Enabled
            .mcIzaberiEnabled = fForm.cIzaberi.Enabled
            .mDirigovana = mMain.Dirigovano
            ' Tag is an Object, so each assignment converts it to String. A Tag of Nothing becomes
            ' Nothing.
            .mL1Tag = fForm.l1.Tag
            .mL2Tag = fForm.l2.Tag
            .mL3Tag = fForm.l3.Tag
            .mL4Tag = fForm.l4.Tag
            .mL5Tag = fForm.l5.Tag
            .mL11Tag = fForm.l11.Tag
            .mL12Tag = fForm.l12.Tag
            .mL13Tag = fForm.l13.Tag
            .mL14Tag = fForm.l14.Tag
            .mL15Tag = fForm.l15.Tag
            .mL21Tag = fForm.l21.Tag
            .mL22Tag = fForm.l22.Tag
            .mL23Tag = fForm.l23.Tag
            .mL24Tag = fForm.l24.Tag
            .mL25Tag = fForm.l25.Tag
            .mLB11Tag = fForm.lB11.Tag
            .mLB12Tag = fForm.lB12.Tag
            .mLB13Tag = fForm.lB13.Tag
            .mLB14Tag = fForm.lB14.Tag
            .mLB15Tag = fForm.lB15.Tag
            .mLB16Tag = fForm.lB16.Tag
            .mLB21Tag = fForm.lB21.Tag
            .mLB22Tag = fForm.lB22.Tag
            .mLB23Tag = fForm.lB23.Tag
            .mLB24Tag = fForm.lB24.Tag
            .mLB25Tag = fForm.lB25.Tag
            .mLB26Tag = fForm.lB26.Tag
            .mNajava = mMain.Najava
            .mpct1Visible = fForm.pct1.Visible
            .mpct2Visible = fForm.pct2.Visible
            .mNajavaText = fForm.lNajava.Text
            .mDirigovanaText = fForm.lDirigovana.Text
            .mLBacanje = fForm.lBacanje.Text
            .mLBacanje1 = fForm.lBacanje1.Text
            .mLBacanje2 = fForm.lBacanje2.Text
            .mLBacanjeTag = fForm.lBacanje.Tag
        End With
        ' Returns the cursor to the default that was replaced at the start.
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Snapshot for fYamb2: a single throw button, one row of l-labels, six lB labels, the pct1 and
    ''' pct2 visibility, the SN and SN1 visibility, lBacanje text, and the Najava and SlNajava flags
    ''' from mMain. The MaxMin handling is the same as in AddPotez4.
    ''' </summary>
    Public Sub AddPotez2(ByVal fForm As fYamb2, ByVal fLabel As Label, ByVal lColLabel As Label, ByVal lRowLabel As Label, ByVal lScoreLabel As Label, Optional ByVal MaxMinEffects As Boolean = False, Optional ByVal MaxIliMin As Boolean = True, Optional ByVal lMaxMinColumn As Label = Nothing, Optional ByVal lMaxMinRow As Label = Nothing, Optional ByVal sMaxMinScore As String = "0", Optional ByVal bProveriBonus As Boolean = False)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        With tUpis
            .lLabel = fLabel
            .mScoreLabel = lScoreLabel
            .mRowLabel = lRowLabel
            .mColumnLabel = lColLabel
            If MaxMinEffects = True Then
                .bMaxMin = True
                If MaxIliMin = False Then
                    .bMaxorMin = False
                    .lMaxMinColumn = lMaxMinColumn
                    .lMaxMinRow = lMaxMinRow
                    .sMaxMinScore = sMaxMinScore
                Else
                    .bMaxorMin = True
                    .sMaxMinScore = sMaxMinScore
                End If
            Else
                .bMaxMin = False
            End If
            .bProveriBonus = bProveriBonus
            .mcBacajEnabled = fForm.cBacaj.Enabled
            .mL1Tag = fForm.l1.Tag
            .mL2Tag = fForm.l2.Tag
            .mL3Tag = fForm.l3.Tag
            .mL4Tag = fForm.l4.Tag
            .mL5Tag = fForm.l5.Tag
            ' lB1 to lB6 are written into the mLB11 to mLB16 slots, the same slots AddPotez4 fills
            ' from lB11 to lB16.
            .mLB11Tag = fForm.lB1.Tag
            .mLB12Tag = fForm.lB2.Tag
            .mLB13Tag = fForm.lB3.Tag
            .mLB14Tag = fForm.lB4.Tag
            .mLB15Tag = fForm.lB5.Tag
            .mLB16Tag = fForm.lB6.Tag
            .mNajava = mMain.Najava
            .mpct1Visible = fForm.pct1.Visible
            .mpct2Visible = fForm.pct2.Visible
            ' Only the fYamb2 variant records SN1 visibility.
            .mSN1Visible = fForm.SN1.Visible
            .mSNVisible = fForm.SN.Visible
            .mLBacanje = fForm.lBacanje.Text
            .mSLnajava = mMain.SlNajava
        End With
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Snapshot for fYamb1: the same as AddPotez2 except that pct1, pct2 and SN1 visibility are not
    ''' recorded, so those fields keep earlier values.
    ''' </summary>
    Public Sub AddPotez1(ByVal fForm As fYamb1, ByVal fLabel As Label, ByVal lColLabel As Label, ByVal lRowLabel As Label, ByVal lScoreLabel As Label, Optional ByVal MaxMinEffects As Boolean = False, Optional ByVal MaxIliMin As Boolean = True, Optional ByVal lMaxMinColumn As Label = Nothing, Optional ByVal lMaxMinRow As Label = Nothing, Optional ByVal sMaxMinScore As String = "0", Optional ByVal bProveriBonus As Boolean = False)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        With tUpis
            .lLabel = fLabel
            .mScoreLabel = lScoreLabel
            .mRowLabel = lRowLabel
            .mColumnLabel = lColLabel
            If MaxMinEffects = True Then
                .bMaxMin = True
                If MaxIliMin = False Then
                    .bMaxorMin = False
                    .lMaxMinColumn = lMaxMinColumn
                    .lMaxMinRow = lMaxMinRow
                    .sMaxMinScore = sMaxMinScore
                Else
                    .bMaxorMin = True
                    .sMaxMinScore = sMaxMinScore
                End If
            Else
                .bMaxMin = False
            End If
            .bProveriBonus = bProveriBonus
            .mcBacajEnabled = fForm.cBacaj.Enabled
            .mL1Tag = fForm.l1.Tag
            .mL2Tag = fForm.l2.Tag
            .mL3Tag = fForm.l3.Tag
            .mL4Tag = fForm.l4.Tag
            .mL5Tag = fForm.l5.Tag
            .mLB11Tag = fForm.lB1.Tag
            .mLB12Tag = fForm.lB2.Tag
            .mLB13Tag = fForm.lB3.Tag
            .mLB14Tag = fForm.lB4.Tag
            .mLB15Tag = fForm.lB5.Tag
            .mLB16Tag = fForm.lB6.Tag
            .mNajava = mMain.Najava
            .mLBacanje = fForm.lBacanje.Text
            ' SN visibility is recorded here and in AddPotez2, but not for fYamb4.
            .mSNVisible = fForm.SN.Visible
            .mSLnajava = mMain.SlNajava
        End With
        Cursor.Current = Cursors.Default
    End Sub
End Module
