' Stand-in for the outside FileAssociation helper that fMain uses to register the saved-game
' extensions. It writes the association under the current user's Software\Classes key through
' Microsoft.Win32.Registry; Windows merges that key into the classes root, and Mono keeps it in
' the user's own registry files.
Imports Microsoft.Win32

Namespace Org.Mentalis.Utilities
    Public Class FileAssociation
        Public Extension As String
        Public ContentType As String
        Public IconPath As String
        Public IconIndex As Integer
        Public FullName As String
        Public ProperName As String
        Private ReadOnly cCommands As New Dictionary(Of String, String)

        Public Sub AddCommand(ByVal Verb As String, ByVal Command As String)
            cCommands(Verb) = Command
        End Sub

        ''' <summary>
        ''' The extension key names ProperName as its file type; that type's key holds the full
        ''' name, the icon and one shell\verb\command key for each added command.
        ''' </summary>
        Public Sub Create()
            Using classes As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Classes")
                Using ext As RegistryKey = classes.CreateSubKey(Extension)
                    ext.SetValue("", ProperName)
                    ext.SetValue("Content Type", ContentType)
                End Using
                Using fileType As RegistryKey = classes.CreateSubKey(ProperName)
                    fileType.SetValue("", FullName)
                    Using icon As RegistryKey = fileType.CreateSubKey("DefaultIcon")
                        icon.SetValue("", IconPath & "," & IconIndex)
                    End Using
                    For Each verb As KeyValuePair(Of String, String) In cCommands
                        Using command As RegistryKey = fileType.CreateSubKey("shell\" & verb.Key & "\command")
                            command.SetValue("", verb.Value)
                        End Using
                    Next
                End Using
            End Using
        End Sub
    End Class
End Namespace
