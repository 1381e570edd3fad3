' Stores the target control in cTXT, resets iCounter to zero and enables tmrFlash so its ticks
' begin.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "----- Private Methods -----"

    Private Sub FlashControl(Optional ByVal txt As System.Windows.Forms.Control = Nothing)
        cTXT = txt

        ' Calling with no argument, or with Nothing, targets lDirigovana instead.
        If cTXT Is Nothing Then cTXT = lDirigovana
        iCounter = 0
        tmrFlash.Enabled = True
    End Sub

#End Region

End Class
