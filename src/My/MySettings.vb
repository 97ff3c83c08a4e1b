' Holds four user-scoped string settings (three single symbols and one comma-separated list) in
' one shared, synchronized instance that callers reach through My.Settings. In Windows Forms
' builds, the first read of Default attaches a Shutdown handler exactly once. That handler, when
' SaveMySettingsOnExit is on, writes every property back to itself and then saves. Each property
' reads and writes through the base indexer, keyed by its own name.
Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' Synchronized makes indexer reads and writes from different threads run one at a time;
        ''' the field is built once, so Default always returns this same object.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    ''' <summary>
    ''' Read without the lock as a fast path, and set only inside the lock after the handler is
    ''' attached.
    ''' </summary>
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        ' When this flag is false, nothing is written and changes made during the run are lost at
        ' exit.
        If My.Application.SaveMySettingsOnExit Then
            ' Each is assigned as it stands, since under Mono a user setting that was only read is saved empty.
            For Each setting As Global.System.Configuration.SettingsProperty In My.Settings.Properties
                My.Settings(setting.Name) = My.Settings(setting.Name)
            Next
            ' Save has no guard here, so an error while saving escapes from the Shutdown handler.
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
                        ' The second check stops two threads that both saw False from attaching
                        ' the handler twice, which would run the save twice at shutdown.
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                ' Without the Windows Forms build symbol, this getter only returns the instance
                ' and no save on exit is wired.
                Return defaultInstance
            End Get
        End Property
        
        ''' <summary>
        ''' Being user-scoped, a saved value for the current user replaces the attribute's default.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FTSEMIB.MI")>  _
        Public Property IstantStock1() As String
            Get
                ' The key must match the property name exactly, or the indexer will not find the
                ' setting.
                Return CType(Me("IstantStock1"),String)
            End Get
            Set
                ' This changes only the in-memory value; nothing is stored until Save runs.
                Me("IstantStock1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("^IXIC")>  _
        Public Property IstantStock2() As String
            Get
                Return CType(Me("IstantStock2"),String)
            End Get
            Set
                Me("IstantStock2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("^N225")>  _
        Public Property IstantStock3() As String
            Get
                Return CType(Me("IstantStock3"),String)
            End Get
            Set
                Me("IstantStock3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FTSEMIB.MI,^DJI,^NDX,^N225,000001.SS,^BVSP,ITLMS.MI,MSFT,^GDAXI,^FCHI")>  _
        Public Property StockIndexList() As String
            Get
                ' This returns one string; callers must split it on commas, giving ten entries for
                ' the default.
                Return CType(Me("StockIndexList"),String)
            End Get
            Set
                Me("StockIndexList") = value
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
        Friend ReadOnly Property Settings() As Global.elnetro.InstantTrade.My.MySettings
            Get
                ' Any access through My.Settings goes through Default, so the first one attaches
                ' the shutdown handler.
                Return Global.elnetro.InstantTrade.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
