Imports System.Configuration

''' <summary>
''' Keeps named text values in a settings file. SharedFile is the program's own configuration
''' file, so every user of the program reads and writes the same values. The file is opened anew
''' for each call, so a value saved by one instance is seen by any other.
''' </summary>
Public Class AppSettings
    Public Enum Config
        SharedFile
    End Enum

    Private ReadOnly sExePath As String

    Public Sub New(ByVal eConfig As Config)
        sExePath = GetType(AppSettings).Assembly.Location
    End Sub

    ''' <summary>
    ''' Returns "" for a key that was never saved.
    ''' </summary>
    Public Function GetSetting(ByVal Key As String) As String
        Dim element As KeyValueConfigurationElement = ConfigurationManager.OpenExeConfiguration(sExePath).AppSettings.Settings(Key)
        If element Is Nothing Then Return ""
        Return element.Value
    End Function

    Public Sub SaveSetting(ByVal Key As String, ByVal Value As String)
        Dim cFile As Configuration = ConfigurationManager.OpenExeConfiguration(sExePath)
        cFile.AppSettings.Settings.Remove(Key)
        cFile.AppSettings.Settings.Add(Key, Value)
        cFile.Save(ConfigurationSaveMode.Modified)
    End Sub
End Class
