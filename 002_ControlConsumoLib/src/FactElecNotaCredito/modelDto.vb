' Abstract intermediate layer between model and the concrete request, response and message
' classes. It adds no members, so it inherits change notification as is. It repeats its own
' XmlInclude list so that members typed as modelDto can also hold and round-trip their subclasses.
Imports System.Xml.Serialization

Namespace FactElecNotaCredito
''' <summary>
''' This list matches model's minus modelDto itself. A new subclass placed under modelDto needs an
''' entry in both lists to serialize through either base type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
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
Public MustInherit Class modelDto
    Inherits model
End Class
End Namespace
