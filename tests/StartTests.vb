Imports System.IO
Imports System.Linq

''' <summary>
''' The program starts to its main menu, each game form opens with its
''' dice shown after a throw, and the INI and shared settings stores keep what they are given.
''' </summary>
Public Class StartTests
    Inherits FormTests
    <Fact>
    Public Sub ProgramStartsToMainMenu()
        Dim seen As String = ""
        Dim t As New Timer With {.Interval = 200}
        ' The timer fires once, 200 ms into Run. It records which forms are visible, then closes
        ' the first open form so Run returns.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               seen = String.Join(",", Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).Select(Function(f) f.Name))
                               Application.OpenForms(0).Close()
                           End Sub
        t.Start()
        Dialogs.Answer(Sub() IxriDor.My.MyProject.Application.Run(New String() {}))
        ' Only the main menu may be visible once the program has started.
        Assert.Equal("fMain", seen)
    End Sub

    <Theory>
    <InlineData(GetType(IxriDor.fYamb1), "lB")>
    <InlineData(GetType(IxriDor.fYamb2), "lB")>
    <InlineData(GetType(IxriDor.fYamb4), "lB1")>
    Public Sub GameFormOpensAndShowsThrownDice(ByVal formType As Type, ByVal dicePrefix As String)
        IxriDor.My.Settings.bZvuk = False
        Dim f As Form = CType(Activator.CreateInstance(formType), Form)
        Dialogs.Answer(Sub() f.Show())
        Dim throwButton As Button = CType(formType.GetProperty("cBacaj", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f), Button)
        Dialogs.Answer(Sub()
                           throwButton.PerformClick()
                           ' Five seconds of pumping let the throw finish, and wrapping the pump
                           ' in Answer answers any dialog that appears during it.
                           Pump(5000)
                       End Sub)
        Dim dice As Label() = (From n In {"1", "2", "3", "4", "5", "6"}
                               Select CType(formType.GetProperty(dicePrefix & n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f), Label)).ToArray()
        Assert.True(f.Visible)
        Assert.All(dice, Sub(d) Assert.NotNull(d.Image))
        IxriDor.mMain.bPitaj = False
        f.Close()
    End Sub

    <Fact>
    Public Sub IniFileWritesAndReadsBack()
        ' GetTempFileName creates an empty file, so the INI store starts with no sections.
        Dim iniPath As String = Path.GetTempFileName()
        Dim ini As New IxriDor.IniFile With {.FileName = iniPath}
        ini.WriteString("Other", "cBacaj.Enabled", "True")
        ini.WriteString("Values", "lPlayer", "Đorđe Šćepanović Žič")
        ini.WriteString("Values", "lD1", "")
        Dim again As New IxriDor.IniFile With {.FileName = iniPath}
        Assert.Equal("True", again.ReadString("Other", "cBacaj.Enabled", "False"))
        Assert.Equal("Đorđe Šćepanović Žič", again.ReadString("Values", "lPlayer", ""))
        ' A key written with an empty value reads back as "", not as the default. A key never
        ' written gives the default "x".
        Assert.Equal("", again.ReadString("Values", "lD1", "x"))
        Assert.Equal("x", again.ReadString("Values", "lD2", "x"))
        File.Delete(iniPath)
        ' Once the file is deleted, even a key written earlier falls back to the default.
        Assert.Equal("x", again.ReadString("Values", "lPlayer", "x"))
    End Sub

    <Fact>
    Public Sub AppSettingsKeepsValueAcrossInstances()
        ' A random value keeps a value left from an earlier run from passing the test.
        Dim value As String = CStr(New Random().Next(1, 100000))
        Call New IxriDor.AppSettings(IxriDor.AppSettings.Config.SharedFile).SaveSetting("Number", value)
        Assert.Equal(value, New IxriDor.AppSettings(IxriDor.AppSettings.Config.SharedFile).GetSetting("Number"))
        ' A key never saved reads back as "".
        Assert.Equal("", New IxriDor.AppSettings(IxriDor.AppSettings.Config.SharedFile).GetSetting("NeverSaved"))
    End Sub
End Class
