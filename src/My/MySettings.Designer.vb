Option Strict On
Option Explicit On


Namespace My
<System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Friend NotInheritable Class MySettings
    Inherits System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As MySettings = CType(System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
    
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
     Global.System.Configuration.DefaultSettingValueAttribute("740")>  _
    Public Property Altura() As Integer
        Get
            Return CType(Me("Altura"),Integer)
        End Get
        Set
            Me("Altura") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("560")>  _
    Public Property Anchura() As Integer
        Get
            Return CType(Me("Anchura"),Integer)
        End Get
        Set
            Me("Anchura") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property Izquierda() As Integer
        Get
            Return CType(Me("Izquierda"),Integer)
        End Get
        Set
            Me("Izquierda") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
    Public Property Derecha() As Integer
        Get
            Return CType(Me("Derecha"),Integer)
        End Get
        Set
            Me("Derecha") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("no")>  _
    Public Property Maximitzat() As String
        Get
            Return CType(Me("Maximitzat"),String)
        End Get
        Set
            Me("Maximitzat") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ChatFont() As Global.System.Drawing.Font
        Get
            Return CType(Me("ChatFont"),Global.System.Drawing.Font)
        End Get
        Set
            Me("ChatFont") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property NETUserName() As String
        Get
            Return CType(Me("NETUserName"),String)
        End Get
        Set
            Me("NETUserName") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property NETUserPass() As String
        Get
            Return CType(Me("NETUserPass"),String)
        End Get
        Set
            Me("NETUserPass") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property NETUserDesc() As String
        Get
            Return CType(Me("NETUserDesc"),String)
        End Get
        Set
            Me("NETUserDesc") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property NETUserIP() As String
        Get
            Return CType(Me("NETUserIP"),String)
        End Get
        Set
            Me("NETUserIP") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property NETUserIPServ() As String
        Get
            Return CType(Me("NETUserIPServ"),String)
        End Get
        Set
            Me("NETUserIPServ") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Times")>  _
    Public Property UserFontFamily() As String
        Get
            Return CType(Me("UserFontFamily"),String)
        End Get
        Set
            Me("UserFontFamily") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
    Public Property UserFontColorSystem() As Global.System.Drawing.Color
        Get
            Return CType(Me("UserFontColorSystem"),Global.System.Drawing.Color)
        End Get
        Set
            Me("UserFontColorSystem") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
    Public Property UserFontUnderLine() As Integer
        Get
            Return CType(Me("UserFontUnderLine"),Integer)
        End Get
        Set
            Me("UserFontUnderLine") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
    Public Property UserFontBold() As Integer
        Get
            Return CType(Me("UserFontBold"),Integer)
        End Get
        Set
            Me("UserFontBold") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
    Public Property UserFontItalic() As Integer
        Get
            Return CType(Me("UserFontItalic"),Integer)
        End Get
        Set
            Me("UserFontItalic") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
    Public Property UsePassServer() As Integer
        Get
            Return CType(Me("UsePassServer"),Integer)
        End Get
        Set
            Me("UsePassServer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property txtPassServer() As String
        Get
            Return CType(Me("txtPassServer"),String)
        End Get
        Set
            Me("txtPassServer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property ConfirmarEntrades() As Integer
        Get
            Return CType(Me("ConfirmarEntrades"),Integer)
        End Get
        Set
            Me("ConfirmarEntrades") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
    Public Property UserFontColor() As String
        Get
            Return CType(Me("UserFontColor"),String)
        End Get
        Set
            Me("UserFontColor") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property FontEditorApuntes() As Global.System.Drawing.Font
        Get
            Return CType(Me("FontEditorApuntes"),Global.System.Drawing.Font)
        End Get
        Set
            Me("FontEditorApuntes") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property FontEditorApuntesACC() As Global.System.Drawing.Font
        Get
            Return CType(Me("FontEditorApuntesACC"),Global.System.Drawing.Font)
        End Get
        Set
            Me("FontEditorApuntesACC") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
    Public Property ColorFontEditor() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorFontEditor"),Global.System.Drawing.Color)
        End Get
        Set
            Me("ColorFontEditor") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
    Public Property ColorFontEditorACC() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorFontEditorACC"),Global.System.Drawing.Color)
        End Get
        Set
            Me("ColorFontEditorACC") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
    Public Property XColorTAG() As Global.System.Drawing.Color
        Get
            Return CType(Me("XColorTAG"),Global.System.Drawing.Color)
        End Get
        Set
            Me("XColorTAG") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
    Public Property XColorAttTAG() As Global.System.Drawing.Color
        Get
            Return CType(Me("XColorAttTAG"),Global.System.Drawing.Color)
        End Get
        Set
            Me("XColorAttTAG") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
    Public Property XColorTAGACC() As Global.System.Drawing.Color
        Get
            Return CType(Me("XColorTAGACC"),Global.System.Drawing.Color)
        End Get
        Set
            Me("XColorTAGACC") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
    Public Property XColorAttTAGACC() As Global.System.Drawing.Color
        Get
            Return CType(Me("XColorAttTAGACC"),Global.System.Drawing.Color)
        End Get
        Set
            Me("XColorAttTAGACC") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property SonidoCHAT() As Integer
        Get
            Return CType(Me("SonidoCHAT"),Integer)
        End Get
        Set
            Me("SonidoCHAT") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("5507")>  _
    Public Property NetUserPortClient() As Integer
        Get
            Return CType(Me("NetUserPortClient"),Integer)
        End Get
        Set
            Me("NetUserPortClient") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("5507")>  _
    Public Property NetUserPortServer() As Integer
        Get
            Return CType(Me("NetUserPortServer"),Integer)
        End Get
        Set
            Me("NetUserPortServer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
    Public Property UserFontSize() As Integer
        Get
            Return CType(Me("UserFontSize"),Integer)
        End Get
        Set
            Me("UserFontSize") = value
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
        Friend ReadOnly Property Settings() As Global.SelveRen.My.MySettings
            Get
                Return Global.SelveRen.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
