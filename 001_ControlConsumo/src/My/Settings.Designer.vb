Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.9.0.0"),  _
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
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SettingMesaID() As Integer
            Get
                Return CType(Me("SettingMesaID"),Integer)
            End Get
            Set
                Me("SettingMesaID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("n/a")>  _
        Public Property SettingPuertoBalanza() As String
            Get
                Return CType(Me("SettingPuertoBalanza"),String)
            End Get
            Set
                Me("SettingPuertoBalanza") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SettingTaraBalanza() As Double
            Get
                Return CType(Me("SettingTaraBalanza"),Double)
            End Get
            Set
                Me("SettingTaraBalanza") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SettingMantenerUsuarioLog() As Boolean
            Get
                Return CType(Me("SettingMantenerUsuarioLog"),Boolean)
            End Get
            Set
                Me("SettingMantenerUsuarioLog") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SettingEscogerMesero() As Boolean
            Get
                Return CType(Me("SettingEscogerMesero"),Boolean)
            End Get
            Set
                Me("SettingEscogerMesero") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DeepSkyBlue")>  _
        Public Property SettingMesaLibre() As Global.System.Drawing.Color
            Get
                Return CType(Me("SettingMesaLibre"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SettingMesaLibre") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property SettingMesaOcupada() As Global.System.Drawing.Color
            Get
                Return CType(Me("SettingMesaOcupada"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SettingMesaOcupada") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LightGreen")>  _
        Public Property SettingFondo() As Global.System.Drawing.Color
            Get
                Return CType(Me("SettingFondo"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SettingFondo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Silver")>  _
        Public Property SettingOtro() As Global.System.Drawing.Color
            Get
                Return CType(Me("SettingOtro"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SettingOtro") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SettingEsTouch() As Boolean
            Get
                Return CType(Me("SettingEsTouch"),Boolean)
            End Get
            Set
                Me("SettingEsTouch") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SettingArqueoCiego() As Boolean
            Get
                Return CType(Me("SettingArqueoCiego"),Boolean)
            End Get
            Set
                Me("SettingArqueoCiego") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SettingProductoLector() As Integer
            Get
                Return CType(Me("SettingProductoLector"),Integer)
            End Get
            Set
                Me("SettingProductoLector") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SettingEsCaja() As Boolean
            Get
                Return CType(Me("SettingEsCaja"),Boolean)
            End Get
            Set
                Me("SettingEsCaja") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SettingImpresora() As String
            Get
                Return CType(Me("SettingImpresora"),String)
            End Get
            Set
                Me("SettingImpresora") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property Setting_cluster_Zoom() As Integer
            Get
                Return CType(Me("Setting_cluster_Zoom"),Integer)
            End Get
            Set
                Me("Setting_cluster_Zoom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property Setting_Label_Zoom() As Integer
            Get
                Return CType(Me("Setting_Label_Zoom"),Integer)
            End Get
            Set
                Me("Setting_Label_Zoom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TA_Color() As String
            Get
                Return CType(Me("TA_Color"),String)
            End Get
            Set
                Me("TA_Color") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TA_Transparency() As String
            Get
                Return CType(Me("TA_Transparency"),String)
            End Get
            Set
                Me("TA_Transparency") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TA_Format() As String
            Get
                Return CType(Me("TA_Format"),String)
            End Get
            Set
                Me("TA_Format") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("320")>  _
        Public Property SettingSplitterWidth() As Integer
            Get
                Return CType(Me("SettingSplitterWidth"),Integer)
            End Get
            Set
                Me("SettingSplitterWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SettingNuevaCuenta() As Boolean
            Get
                Return CType(Me("SettingNuevaCuenta"),Boolean)
            End Get
            Set
                Me("SettingNuevaCuenta") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SettingModeloBalanza() As Integer
            Get
                Return CType(Me("SettingModeloBalanza"),Integer)
            End Get
            Set
                Me("SettingModeloBalanza") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SettingDropBox() As String
            Get
                Return CType(Me("SettingDropBox"),String)
            End Get
            Set
                Me("SettingDropBox") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SettingWhatsapp() As Short
            Get
                Return CType(Me("SettingWhatsapp"),Short)
            End Get
            Set
                Me("SettingWhatsapp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 12.75pt, style=Bold")>  _
        Public Property SettingFontKDS() As Global.System.Drawing.Font
            Get
                Return CType(Me("SettingFontKDS"),Global.System.Drawing.Font)
            End Get
            Set
                Me("SettingFontKDS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SettingSINActividad() As Integer
            Get
                Return CType(Me("SettingSINActividad"),Integer)
            End Get
            Set
                Me("SettingSINActividad") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SettingSINCodigo() As Integer
            Get
                Return CType(Me("SettingSINCodigo"),Integer)
            End Get
            Set
                Me("SettingSINCodigo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SettingSINUnidad() As Integer
            Get
                Return CType(Me("SettingSINUnidad"),Integer)
            End Get
            Set
                Me("SettingSINUnidad") = value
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
        Friend ReadOnly Property Settings() As Global.ControlConsumo.My.MySettings
            Get
                Return Global.ControlConsumo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
