' Abstract root of the XML-serializable message types in this namespace, giving each one
' property-change notification. XmlSerializer reads the XmlInclude list so it can write and read
' derived objects held in base-typed members, tagging them with xsi:type. Derived setters call
' RaisePropertyChanged after storing a new value.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FactElecNotaCredito
''' <summary>
''' A derived type that is not listed here cannot be serialized through a model-typed reference, and
''' XmlSerializer throws InvalidOperationException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(modelDto)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaComunicacion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(mensajeServicio)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(mensajeRecepcion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaRecepcion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudRecepcion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudVerificacionEstado)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudRecepcionFactura)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudReversionAnulacion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(solicitudAnulacion)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://siat.impuestos.gob.bo/")>  _
Public MustInherit Class model
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Public Event PropertyChanged As PropertyChangedEventHandler _
            Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' The name is passed on unchecked. RaiseEvent does nothing when no handler is attached, so
    ''' calling this before anyone subscribes is harmless.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
