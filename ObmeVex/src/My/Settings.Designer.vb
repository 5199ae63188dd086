Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"),  _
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
        Public Property SET_LOGIN_SAVE_USERID() As String
            Get
                Return CType(Me("SET_LOGIN_SAVE_USERID"),String)
            End Get
            Set
                Me("SET_LOGIN_SAVE_USERID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SET_LOGIN_SAVE_USERPWD() As String
            Get
                Return CType(Me("SET_LOGIN_SAVE_USERPWD"),String)
            End Get
            Set
                Me("SET_LOGIN_SAVE_USERPWD") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SET_LOGIN_AUTOLOGIN() As Boolean
            Get
                Return CType(Me("SET_LOGIN_AUTOLOGIN"),Boolean)
            End Get
            Set
                Me("SET_LOGIN_AUTOLOGIN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1020, 730")>  _
        Public Property SET_MAINFORM_SIZE() As Global.System.Drawing.Size
            Get
                Return CType(Me("SET_MAINFORM_SIZE"),Global.System.Drawing.Size)
            End Get
            Set
                Me("SET_MAINFORM_SIZE") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SET_MAINFORM_IS_TOOLBAR() As Boolean
            Get
                Return CType(Me("SET_MAINFORM_IS_TOOLBAR"),Boolean)
            End Get
            Set
                Me("SET_MAINFORM_IS_TOOLBAR") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SET_MAINFORM_IS_STATUSBAR() As Boolean
            Get
                Return CType(Me("SET_MAINFORM_IS_STATUSBAR"),Boolean)
            End Get
            Set
                Me("SET_MAINFORM_IS_STATUSBAR") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property SET_MAINFORM_LOCATION() As Global.System.Drawing.Point
            Get
                Return CType(Me("SET_MAINFORM_LOCATION"),Global.System.Drawing.Point)
            End Get
            Set
                Me("SET_MAINFORM_LOCATION") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SET_MAINFORM_IS_WINDOW_ACTIVEFORM() As Boolean
            Get
                Return CType(Me("SET_MAINFORM_IS_WINDOW_ACTIVEFORM"),Boolean)
            End Get
            Set
                Me("SET_MAINFORM_IS_WINDOW_ACTIVEFORM") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SET_IS_DEVELOPER() As Boolean
            Get
                Return CType(Me("SET_IS_DEVELOPER"),Boolean)
            End Get
            Set
                Me("SET_IS_DEVELOPER") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("#b7afa3,#c1dad6,#f5fafa,#ffffff,#000000,#000000,#000000,#000000")>  _
        Public Property SET_COLOR() As String
            Get
                Return CType(Me("SET_COLOR"),String)
            End Get
            Set
                Me("SET_COLOR") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property SET_MAINFORM_WINDOW_STATUS() As Integer
            Get
                Return CType(Me("SET_MAINFORM_WINDOW_STATUS"),Integer)
            End Get
            Set
                Me("SET_MAINFORM_WINDOW_STATUS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SET_IS_UPDATE() As Boolean
            Get
                Return CType(Me("SET_IS_UPDATE"),Boolean)
            End Get
            Set
                Me("SET_IS_UPDATE") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property SET_LIST_SIZE() As Integer
            Get
                Return CType(Me("SET_LIST_SIZE"),Integer)
            End Get
            Set
                Me("SET_LIST_SIZE") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SET_Form_Stting() As String
            Get
                Return CType(Me("SET_Form_Stting"),String)
            End Get
            Set
                Me("SET_Form_Stting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SET_SplitPosition() As String
            Get
                Return CType(Me("SET_SplitPosition"),String)
            End Get
            Set
                Me("SET_SplitPosition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C")>  _
        Public Property SET_START_MENU() As String
            Get
                Return CType(Me("SET_START_MENU"),String)
            End Get
            Set
                Me("SET_START_MENU") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SET_AL_EXCEL_ORDER_Recipe() As String
            Get
                Return CType(Me("SET_AL_EXCEL_ORDER_Recipe"),String)
            End Get
            Set
                Me("SET_AL_EXCEL_ORDER_Recipe") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2010-01-01")>  _
        Public Property SET_SHOW_HealthLic() As Date
            Get
                Return CType(Me("SET_SHOW_HealthLic"),Date)
            End Get
            Set
                Me("SET_SHOW_HealthLic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("A")>  _
        Public Property SET_EstimateDiv() As String
            Get
                Return CType(Me("SET_EstimateDiv"),String)
            End Get
            Set
                Me("SET_EstimateDiv") = value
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
        Friend ReadOnly Property Settings() As Global.ObmeVex.My.MySettings
            Get
                Return Global.ObmeVex.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
