Imports System.IO
Imports IxriDor

''' <summary>
''' The two- and four-player save and load commands, with the file dialog cancelled after an
''' earlier use has left a file name in it.
''' </summary>
Public Class SaveLoadTests
    Inherits FormTests

    ''' <summary>
    ''' The theory runs once for the two-player board and once for the four-player board. Each row
    ''' names the save and load menu items, which are read through the form's non-public properties
    ''' by reflection, together with the two file dialogs.
    ''' </summary>
    <Theory>
    <InlineData(GetType(fYamb2), "mnuSave", "mnuLoad")>
    <InlineData(GetType(fYamb4), "mnuSnimi", "ToolStripMenuItem5")>
    Public Sub CancelledFileDialogNeitherSavesNorLoads(ByVal formType As Type, ByVal saveItem As String, ByVal loadItem As String)
        IxriDor.My.Settings.bZvuk = False
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "yambcancel.sav")
        ' The file sets a move count of 50. A load that went through would therefore move
        ' mMain.BrPoteza away from 224, the value the last assertion expects for either board.
        Dim saved As String = "[Other]" & vbCrLf & "BrPoteza=50" & vbCrLf
        File.WriteAllText(path, saved)
        Dim f As Form = CType(Activator.CreateInstance(formType), Form)
        Dim member = Function(name As String) formType.GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
        Dialogs.Answer(Sub() f.Show())
        ' Clearing the loaded-game flag keeps the "too soon after a load" rule from refusing the
        ' save before its file dialog opens.
        mLoadSave.bUcitanaIgra = False
        CType(member("cdbSave"), FileDialog).FileName = path
        CType(member("cdbOpen"), FileDialog).FileName = path
        Assert.Equal({"file dialog"}, Yamb1Tests.FileDialog(member(saveItem), False))
        ' A cancelled save must leave the file's text exactly as it was written.
        Assert.Equal(saved, File.ReadAllText(path))
        Assert.Equal({"file dialog"}, Yamb1Tests.FileDialog(member(loadItem), False))
        Assert.Equal(224, mMain.BrPoteza)
        File.Delete(path)
    End Sub
End Class
