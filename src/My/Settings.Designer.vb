Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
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
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastUserName() As String
            Get
                Return CType(Me("LastUserName"),String)
            End Get
            Set
                Me("LastUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastPassword() As String
            Get
                Return CType(Me("LastPassword"),String)
            End Get
            Set
                Me("LastPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastServer() As String
            Get
                Return CType(Me("LastServer"),String)
            End Get
            Set
                Me("LastServer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")>  _
        Public Property LastCallsWarningThresholds() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("LastCallsWarningThresholds"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("LastCallsWarningThresholds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")>  _
        Public Property LastCallsAlertThresholds() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("LastCallsAlertThresholds"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("LastCallsAlertThresholds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")>  _
        Public Property LastAgentsWarningThresholds() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("LastAgentsWarningThresholds"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("LastAgentsWarningThresholds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")>  _
        Public Property LastAgentsAlertThresholds() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("LastAgentsAlertThresholds"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("LastAgentsAlertThresholds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")>  _
        Public Property QueueNames() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("QueueNames"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("QueueNames") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FirstRun() As Boolean
            Get
                Return CType(Me("FirstRun"),Boolean)
            End Get
            Set
                Me("FirstRun") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SavePassword() As Boolean
            Get
                Return CType(Me("SavePassword"),Boolean)
            End Get
            Set
                Me("SavePassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("700")>  _
        Public Property LastFormWidth() As Integer
            Get
                Return CType(Me("LastFormWidth"),Integer)
            End Get
            Set
                Me("LastFormWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("400")>  _
        Public Property LastFormHeight() As String
            Get
                Return CType(Me("LastFormHeight"),String)
            End Get
            Set
                Me("LastFormHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property LastMainFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("LastMainFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("LastMainFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property QueueColumnsFont() As String
            Get
                Return CType(Me("QueueColumnsFont"),String)
            End Get
            Set
                Me("QueueColumnsFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property OtherColumnsFont() As String
            Get
                Return CType(Me("OtherColumnsFont"),String)
            End Get
            Set
                Me("OtherColumnsFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>  _
        Public Property AudioEnable() As String
            Get
                Return CType(Me("AudioEnable"),String)
            End Get
            Set
                Me("AudioEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Once")>  _
        Public Property AudioMode() As String
            Get
                Return CType(Me("AudioMode"),String)
            End Get
            Set
                Me("AudioMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\windows\media\chord.wav")>  _
        Public Property AudioFile() As String
            Get
                Return CType(Me("AudioFile"),String)
            End Get
            Set
                Me("AudioFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property AudioInterval() As Integer
            Get
                Return CType(Me("AudioInterval"),Integer)
            End Get
            Set
                Me("AudioInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("No")>  _
        Public Property AlwaysOnTop() As String
            Get
                Return CType(Me("AlwaysOnTop"),String)
            End Get
            Set
                Me("AlwaysOnTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Placeholder</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</A"& _ 
            "rrayOfString>")>  _
        Public Property UnusedColumns() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("UnusedColumns"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("UnusedColumns") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Queue Name</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Cal"& _ 
            "ls Waiting</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Agents Available</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>A"& _ 
            "gents Logged In</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Calls Abandoned</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Ca"& _ 
            "lls Answered</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Total Calls</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Longest"& _ 
            " Wait Duration</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")>  _
        Public Property SelectedColumns() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("SelectedColumns"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("SelectedColumns") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Placeholder</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</A"& _ 
            "rrayOfString>")>  _
        Public Property UnusedQueues() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("UnusedQueues"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("UnusedQueues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Placeholder</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</A"& _ 
            "rrayOfString>")>  _
        Public Property SelectedQueues() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("SelectedQueues"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("SelectedQueues") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QueueRow() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("QueueRow"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("QueueRow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")>  _
        Public Property LastWaitWarningThresholds() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("LastWaitWarningThresholds"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("LastWaitWarningThresholds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-inst"& _ 
            "ance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")>  _
        Public Property LastWaitAlertThresholds() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("LastWaitAlertThresholds"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("LastWaitAlertThresholds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>  _
        Public Property WaitAudioEnable() As String
            Get
                Return CType(Me("WaitAudioEnable"),String)
            End Get
            Set
                Me("WaitAudioEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Once")>  _
        Public Property WaitAudioMode() As String
            Get
                Return CType(Me("WaitAudioMode"),String)
            End Get
            Set
                Me("WaitAudioMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\windows\media\chord.wav")>  _
        Public Property WaitAudioFile() As String
            Get
                Return CType(Me("WaitAudioFile"),String)
            End Get
            Set
                Me("WaitAudioFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property WaitAudioInterval() As Integer
            Get
                Return CType(Me("WaitAudioInterval"),Integer)
            End Get
            Set
                Me("WaitAudioInterval") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Vertical.Wave.Viewpoint.GARLAVIO.QView.My.MySettings
            Get
                Return Global.Vertical.Wave.Viewpoint.GARLAVIO.QView.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
