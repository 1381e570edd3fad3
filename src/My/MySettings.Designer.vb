Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Player1() As String
            Get
                Return CType(Me("Player1"),String)
            End Get
            Set
                Me("Player1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Player2() As String
            Get
                Return CType(Me("Player2"),String)
            End Get
            Set
                Me("Player2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj1() As String
            Get
                Return CType(Me("Naj1"),String)
            End Get
            Set
                Me("Naj1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj1rez() As Integer
            Get
                Return CType(Me("Naj1rez"),Integer)
            End Get
            Set
                Me("Naj1rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj2() As String
            Get
                Return CType(Me("Naj2"),String)
            End Get
            Set
                Me("Naj2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj2rez() As Integer
            Get
                Return CType(Me("Naj2rez"),Integer)
            End Get
            Set
                Me("Naj2rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj3() As String
            Get
                Return CType(Me("Naj3"),String)
            End Get
            Set
                Me("Naj3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj3rez() As Integer
            Get
                Return CType(Me("Naj3rez"),Integer)
            End Get
            Set
                Me("Naj3rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4() As String
            Get
                Return CType(Me("Naj4"),String)
            End Get
            Set
                Me("Naj4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4rez() As Integer
            Get
                Return CType(Me("Naj4rez"),Integer)
            End Get
            Set
                Me("Naj4rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj5() As String
            Get
                Return CType(Me("Naj5"),String)
            End Get
            Set
                Me("Naj5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj5rez() As Integer
            Get
                Return CType(Me("Naj5rez"),Integer)
            End Get
            Set
                Me("Naj5rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property kockice() As String
            Get
                Return CType(Me("kockice"),String)
            End Get
            Set
                Me("kockice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bZvuk() As Boolean
            Get
                Return CType(Me("bZvuk"),Boolean)
            End Get
            Set
                Me("bZvuk") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property custom1() As String
            Get
                Return CType(Me("custom1"),String)
            End Get
            Set
                Me("custom1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property custom2() As String
            Get
                Return CType(Me("custom2"),String)
            End Get
            Set
                Me("custom2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property custom3() As String
            Get
                Return CType(Me("custom3"),String)
            End Get
            Set
                Me("custom3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property custom4() As String
            Get
                Return CType(Me("custom4"),String)
            End Get
            Set
                Me("custom4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property custom5() As String
            Get
                Return CType(Me("custom5"),String)
            End Get
            Set
                Me("custom5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property custom6() As String
            Get
                Return CType(Me("custom6"),String)
            End Get
            Set
                Me("custom6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Crimson")>  _
        Public Property colorYamb() As Global.System.Drawing.Color
            Get
                Return CType(Me("colorYamb"),Global.System.Drawing.Color)
            End Get
            Set
                Me("colorYamb") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property colorMaxResult() As Global.System.Drawing.Color
            Get
                Return CType(Me("colorMaxResult"),Global.System.Drawing.Color)
            End Get
            Set
                Me("colorMaxResult") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("64, 0, 64")>  _
        Public Property colorZero() As Global.System.Drawing.Color
            Get
                Return CType(Me("colorZero"),Global.System.Drawing.Color)
            End Get
            Set
                Me("colorZero") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bBoje() As Boolean
            Get
                Return CType(Me("bBoje"),Boolean)
            End Get
            Set
                Me("bBoje") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("64, 0, 64")>  _
        Public Property colorZeroDefault() As Global.System.Drawing.Color
            Get
                Return CType(Me("colorZeroDefault"),Global.System.Drawing.Color)
            End Get
            Set
                Me("colorZeroDefault") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj6() As String
            Get
                Return CType(Me("Naj6"),String)
            End Get
            Set
                Me("Naj6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj7() As String
            Get
                Return CType(Me("Naj7"),String)
            End Get
            Set
                Me("Naj7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj8() As String
            Get
                Return CType(Me("Naj8"),String)
            End Get
            Set
                Me("Naj8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj9() As String
            Get
                Return CType(Me("Naj9"),String)
            End Get
            Set
                Me("Naj9") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj10() As String
            Get
                Return CType(Me("Naj10"),String)
            End Get
            Set
                Me("Naj10") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj6rez() As Integer
            Get
                Return CType(Me("Naj6rez"),Integer)
            End Get
            Set
                Me("Naj6rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj7rez() As Integer
            Get
                Return CType(Me("Naj7rez"),Integer)
            End Get
            Set
                Me("Naj7rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj8rez() As Integer
            Get
                Return CType(Me("Naj8rez"),Integer)
            End Get
            Set
                Me("Naj8rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj9rez() As Integer
            Get
                Return CType(Me("Naj9rez"),Integer)
            End Get
            Set
                Me("Naj9rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj10rez() As Integer
            Get
                Return CType(Me("Naj10rez"),Integer)
            End Get
            Set
                Me("Naj10rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_1() As String
            Get
                Return CType(Me("Naj4_1"),String)
            End Get
            Set
                Me("Naj4_1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_2() As String
            Get
                Return CType(Me("Naj4_2"),String)
            End Get
            Set
                Me("Naj4_2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_3() As String
            Get
                Return CType(Me("Naj4_3"),String)
            End Get
            Set
                Me("Naj4_3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_4() As String
            Get
                Return CType(Me("Naj4_4"),String)
            End Get
            Set
                Me("Naj4_4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_5() As String
            Get
                Return CType(Me("Naj4_5"),String)
            End Get
            Set
                Me("Naj4_5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_6() As String
            Get
                Return CType(Me("Naj4_6"),String)
            End Get
            Set
                Me("Naj4_6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_7() As String
            Get
                Return CType(Me("Naj4_7"),String)
            End Get
            Set
                Me("Naj4_7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_8() As String
            Get
                Return CType(Me("Naj4_8"),String)
            End Get
            Set
                Me("Naj4_8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_9() As String
            Get
                Return CType(Me("Naj4_9"),String)
            End Get
            Set
                Me("Naj4_9") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")>  _
        Public Property Naj4_10() As String
            Get
                Return CType(Me("Naj4_10"),String)
            End Get
            Set
                Me("Naj4_10") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_1rez() As Integer
            Get
                Return CType(Me("Naj4_1rez"),Integer)
            End Get
            Set
                Me("Naj4_1rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_2rez() As Integer
            Get
                Return CType(Me("Naj4_2rez"),Integer)
            End Get
            Set
                Me("Naj4_2rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_3rez() As Integer
            Get
                Return CType(Me("Naj4_3rez"),Integer)
            End Get
            Set
                Me("Naj4_3rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_4rez() As Integer
            Get
                Return CType(Me("Naj4_4rez"),Integer)
            End Get
            Set
                Me("Naj4_4rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_5rez() As Integer
            Get
                Return CType(Me("Naj4_5rez"),Integer)
            End Get
            Set
                Me("Naj4_5rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_6rez() As Integer
            Get
                Return CType(Me("Naj4_6rez"),Integer)
            End Get
            Set
                Me("Naj4_6rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_7rez() As Integer
            Get
                Return CType(Me("Naj4_7rez"),Integer)
            End Get
            Set
                Me("Naj4_7rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_8rez() As Integer
            Get
                Return CType(Me("Naj4_8rez"),Integer)
            End Get
            Set
                Me("Naj4_8rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_9rez() As Integer
            Get
                Return CType(Me("Naj4_9rez"),Integer)
            End Get
            Set
                Me("Naj4_9rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_10rez() As Integer
            Get
                Return CType(Me("Naj4_10rez"),Integer)
            End Get
            Set
                Me("Naj4_10rez") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bPotezi() As Boolean
            Get
                Return CType(Me("bPotezi"),Boolean)
            End Get
            Set
                Me("bPotezi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bScreens() As Boolean
            Get
                Return CType(Me("bScreens"),Boolean)
            End Get
            Set
                Me("bScreens") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property bVreme() As Boolean
            Get
                Return CType(Me("bVreme"),Boolean)
            End Get
            Set
                Me("bVreme") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj1_ID() As Integer
            Get
                Return CType(Me("Naj1_ID"),Integer)
            End Get
            Set
                Me("Naj1_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj2_ID() As Integer
            Get
                Return CType(Me("Naj2_ID"),Integer)
            End Get
            Set
                Me("Naj2_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj3_ID() As Integer
            Get
                Return CType(Me("Naj3_ID"),Integer)
            End Get
            Set
                Me("Naj3_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_ID() As Integer
            Get
                Return CType(Me("Naj4_ID"),Integer)
            End Get
            Set
                Me("Naj4_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj5_ID() As Integer
            Get
                Return CType(Me("Naj5_ID"),Integer)
            End Get
            Set
                Me("Naj5_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj6_ID() As Integer
            Get
                Return CType(Me("Naj6_ID"),Integer)
            End Get
            Set
                Me("Naj6_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj7_ID() As Integer
            Get
                Return CType(Me("Naj7_ID"),Integer)
            End Get
            Set
                Me("Naj7_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj8_ID() As Integer
            Get
                Return CType(Me("Naj8_ID"),Integer)
            End Get
            Set
                Me("Naj8_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj9_ID() As Integer
            Get
                Return CType(Me("Naj9_ID"),Integer)
            End Get
            Set
                Me("Naj9_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj10_ID() As Integer
            Get
                Return CType(Me("Naj10_ID"),Integer)
            End Get
            Set
                Me("Naj10_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_1_ID() As Integer
            Get
                Return CType(Me("Naj4_1_ID"),Integer)
            End Get
            Set
                Me("Naj4_1_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_2_ID() As Integer
            Get
                Return CType(Me("Naj4_2_ID"),Integer)
            End Get
            Set
                Me("Naj4_2_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_3_ID() As Integer
            Get
                Return CType(Me("Naj4_3_ID"),Integer)
            End Get
            Set
                Me("Naj4_3_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_4_ID() As Integer
            Get
                Return CType(Me("Naj4_4_ID"),Integer)
            End Get
            Set
                Me("Naj4_4_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_5_ID() As Integer
            Get
                Return CType(Me("Naj4_5_ID"),Integer)
            End Get
            Set
                Me("Naj4_5_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_6_ID() As Integer
            Get
                Return CType(Me("Naj4_6_ID"),Integer)
            End Get
            Set
                Me("Naj4_6_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_7_ID() As Integer
            Get
                Return CType(Me("Naj4_7_ID"),Integer)
            End Get
            Set
                Me("Naj4_7_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_8_ID() As Integer
            Get
                Return CType(Me("Naj4_8_ID"),Integer)
            End Get
            Set
                Me("Naj4_8_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_9_ID() As Integer
            Get
                Return CType(Me("Naj4_9_ID"),Integer)
            End Get
            Set
                Me("Naj4_9_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Naj4_10_ID() As Integer
            Get
                Return CType(Me("Naj4_10_ID"),Integer)
            End Get
            Set
                Me("Naj4_10_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 64, 64")>  _
        Public Property clrMaxMin() As Global.System.Drawing.Color
            Get
                Return CType(Me("clrMaxMin"),Global.System.Drawing.Color)
            End Get
            Set
                Me("clrMaxMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property bMuzika() As Boolean
            Get
                Return CType(Me("bMuzika"),Boolean)
            End Get
            Set
                Me("bMuzika") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property sURL() As String
            Get
                Return CType(Me("sURL"),String)
            End Get
            Set
                Me("sURL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property sNumberOfScreens() As String
            Get
                Return CType(Me("sNumberOfScreens"),String)
            End Get
            Set
                Me("sNumberOfScreens") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.IxriDor.My.MySettings
            Get
                Return Global.IxriDor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
