' Defines the XmlSerializer request and response types for obtaining cuis and cufd codes,
' verifying a NIT, and reporting the outcome of communication, configuration, bulk and revocation
' calls. The three requests share environment, modality, branch, system and taxpayer fields in a
' fixed Order. solicitudCufd repeats solicitudCuis and adds a cuis element after codigoSucursal.
' Responses share one pattern, a transaccion flag plus a mensajeServicio list. respuestaCuis and
' respuestaCufd add a code and a validity date whose presence is tracked by a Specified flag.
' mensajeServicio is the item type of every mensajesList here and in the event types.
Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElectCodigos

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudCuis
        ''' <summary>
        ''' Order numbers fix the element sequence. Inserting a field means renumbering the ones
        ''' after it, and every serialized member must keep an Order.
        ''' </summary>
        <XmlElement("codigoAmbiente", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente As Integer
        <XmlElement("codigoModalidad", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoModalidad As Integer
        <XmlElement("codigoPuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoPuntoVenta As Integer
        ''' <summary>
        ''' Defaults to False, so codigoPuntoVenta is omitted from the request until the caller sets
        ''' this to True.
        ''' </summary>
        <XmlIgnore>
        Public Property codigoPuntoVentaSpecified As Boolean
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property codigoSistema As String
        <XmlElement("codigoSucursal", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property codigoSucursal As Integer
        ''' <summary>
        ''' nit is Long and always written, 0 when unset.
        ''' </summary>
        <XmlElement("nit", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property nit As Long
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudCufd
        <XmlElement("codigoAmbiente", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente As Integer
        <XmlElement("codigoModalidad", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoModalidad As Integer
        <XmlElement("codigoPuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoPuntoVenta As Integer
        <XmlIgnore>
        Public Property codigoPuntoVentaSpecified As Boolean
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property codigoSistema As String
        <XmlElement("codigoSucursal", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property codigoSucursal As Integer
        ''' <summary>
        ''' cuis takes Order 5, which pushes nit to 6 compared with solicitudCuis. A Nothing cuis is
        ''' left out of the XML rather than sent empty.
        ''' </summary>
        <XmlElement("cuis", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property cuis As String
        <XmlElement("nit", Form:=XmlSchemaForm.Unqualified, Order:=6)>
        Public Property nit As Long
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudVerificarNit
        ''' <summary>
        ''' Unlike solicitudCuis and solicitudCufd, there is no point-of-sale field here.
        ''' </summary>
        <XmlElement("codigoAmbiente", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente As Integer
        <XmlElement("codigoModalidad", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoModalidad As Integer
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoSistema As String
        <XmlElement("codigoSucursal", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property codigoSucursal As Integer
        <XmlElement("cuis", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property cuis As String
        <XmlElement("nit", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property nit As Long
        ''' <summary>
        ''' nitParaVerificacion is a separate element after nit, and both are Long. Swapping the two
        ''' values produces valid XML for the wrong number, with no serializer error.
        ''' </summary>
        <XmlElement("nitParaVerificacion", Form:=XmlSchemaForm.Unqualified, Order:=6)>
        Public Property nitParaVerificacion As Long
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class mensajeServicio
        Inherits modelDto
        ''' <summary>
        ''' codigo is numeric and descripcion is free text. Each mensajesList item in a response is
        ''' read into one instance.
        ''' </summary>
        <XmlElement("codigo", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigo As Integer
        <XmlElement("descripcion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property descripcion As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaComunicacion
        Inherits modelDto
        ''' <summary>
        ''' Also returned by ServicioFacturacionClient.verificarComunicacion. Repeated mensajesList
        ''' siblings become array items, and the array carries no wrapper element.
        ''' </summary>
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property mensajesList As mensajeServicio()
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaConfiguracion
        Inherits modelDto
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property mensajesList As mensajeServicio()
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaCuis
        Inherits modelDto
        ''' <summary>
        ''' codigo is a string, not a number. It is Nothing after reading if the response lacks the
        ''' element.
        ''' </summary>
        <XmlElement("codigo", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigo As String
        <XmlElement("fechaVigencia", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property fechaVigencia As Date
        ''' <summary>
        ''' Set while reading only when fechaVigencia was present. When False, fechaVigencia holds
        ''' Date.MinValue and is not a real date.
        ''' </summary>
        <XmlIgnore>
        Public Property fechaVigenciaSpecified As Boolean
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=2)>
        Public Property mensajesList As mensajeServicio()
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaCufd
        Inherits modelDto
        <XmlElement("codigo", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigo As String
        ''' <summary>
        ''' codigoControl and direccion are extra strings that only this response carries. Either is
        ''' Nothing when missing.
        ''' </summary>
        <XmlElement("codigoControl", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoControl As String
        <XmlElement("direccion", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property direccion As String
        <XmlElement("fechaVigencia", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property fechaVigencia As Date
        ''' <summary>
        ''' Same rule as respuestaCuis: test this before using fechaVigencia.
        ''' </summary>
        <XmlIgnore>
        Public Property fechaVigenciaSpecified As Boolean
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=4)>
        Public Property mensajesList As mensajeServicio()
        ''' <summary>
        ''' transaccion reads as False when absent, because Boolean has no Specified flag here.
        ''' </summary>
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaCuisMasivo
        Inherits modelDto
        ''' <summary>
        ''' Only the outcome flag and messages: no code is returned for this call.
        ''' </summary>
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property mensajesList As mensajeServicio()
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaNotificaRevocado
        Inherits modelDto
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property mensajesList As mensajeServicio()
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaVerificarNit
        Inherits modelDto
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property mensajesList As mensajeServicio()
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property transaccion As Boolean
    End Class

End Namespace
