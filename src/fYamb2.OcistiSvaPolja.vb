' Resets a group of five controls and a group of six by emptying each one's Text and Tag and
' removing its Image.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub OcistiSvaPolja()
        ' A failing assignment is skipped and the remaining ones still run, so one faulty control
        ' cannot stop the reset.
        On Error Resume Next
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        lB1.Text = "" : lB1.Tag = ""
        lB2.Text = "" : lB2.Tag = ""
        lB3.Text = "" : lB3.Tag = ""
        lB4.Text = "" : lB4.Tag = ""
        lB5.Text = "" : lB5.Tag = ""
        lB6.Text = "" : lB6.Tag = ""
        lB1.Image = Nothing
        lB2.Image = Nothing
        lB3.Image = Nothing
        lB4.Image = Nothing
        lB5.Image = Nothing
        lB6.Image = Nothing
    End Sub

End Class
