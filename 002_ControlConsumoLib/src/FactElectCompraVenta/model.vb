' Abstract base for the XML message types in this namespace. It lets each derived request and
' response class send change notifications, and it registers those classes with XmlSerializer.
' Derived classes call RaisePropertyChanged from their property setters so that bound listeners
' learn about new values.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FactElectCompraVenta
    
    ''' <summary>
    ''' The XmlInclude list lets XmlSerializer read and write these derived types wherever a member
    ''' is declared as model, tagging each with xsi:type. A new subclass that is missing from this
    ''' list cannot be serialized through the base type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://siat.impuestos.gob.bo/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(modelDto)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaComunicacion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(mensajeServicio)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(mensajeRecepcion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaRecepcion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ventaAnexo)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudRecepcion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudAnulacion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudVerificacionEstado)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudRecepcionAnexos)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudValidacionRecepcion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudReversionAnulacion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudRecepcionFactura)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudRecepcionMasiva)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudRecepcionPaquete))>  _
    Public MustInherit Class model
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The caller supplies the property name, and it is not checked. When no handlers are
        ''' attached, RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
