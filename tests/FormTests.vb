Imports System.Linq

''' <summary>
''' Base of the test classes that open forms. After each test it closes every form still open,
''' without the exit question, so no game's timers run on into the next test.
''' </summary>
Public MustInherit Class FormTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            IxriDor.mMain.bPitaj = False
            If Not f.IsDisposed Then Dialogs.Answer(Sub() f.Close())
            f.Dispose()
        Next
        IxriDor.mMain.bPitaj = True
    End Sub
End Class
