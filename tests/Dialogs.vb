Imports System.Linq
Imports System.Reflection

''' <summary>
''' Runs code that may open MsgBox or InputBox and answers each dialog from a timer on the same
''' thread, as a user would. A reply names the message box button to press ("Yes", "No", "OK")
''' or the text to type into an input box; Nothing cancels an input box. With no reply left, a
''' message box gets its first button and an input box is cancelled. Other modal forms are closed.
''' Returns what each dialog said, in order.
''' </summary>
Friend Module Dialogs
    Public Function Answer(ByVal action As Action, ByVal ParamArray replies() As String) As List(Of String)
        Dim shown As New List(Of String)
        Dim queue As New Queue(Of String)(replies)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal Then AnswerForm(f, shown, queue)
                               Next
                               t.Start()
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>Lets the form timers run for the given time, as the program's message loop does.</summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim stopAt As Date = Now.AddMilliseconds(ms)
        Do While Now < stopAt
            Application.DoEvents()
        Loop
    End Sub

    Private Sub AnswerForm(ByVal f As Form, ByVal shown As List(Of String), ByVal queue As Queue(Of String))
        Dim reply As String = If(queue.Count > 0, queue.Dequeue(), Nothing)
        Dim buttons As List(Of Button) = f.Controls.OfType(Of Button)().ToList()
        Dim box As TextBox = f.Controls.OfType(Of TextBox)().FirstOrDefault()
        If f.GetType().Name = "MessageBoxForm" Then
            shown.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
            Dim pick As Button = buttons.FirstOrDefault(Function(b) String.Equals(b.Text, reply, StringComparison.OrdinalIgnoreCase))
            If pick Is Nothing Then pick = buttons.OrderBy(Function(b) b.Left).First()
            pick.PerformClick()
        ElseIf box IsNot Nothing Then
            shown.Add(f.Controls.OfType(Of Label)().First().Text)
            If reply Is Nothing Then
                f.DialogResult = DialogResult.Cancel
            Else
                box.Text = reply
                f.DialogResult = DialogResult.OK
            End If
        Else
            shown.Add(f.Name)
            f.Close()
        End If
    End Sub
End Module
