' Declares the XML-serializable request and reply shapes for the siat namespace. Reply types hold
' codes, descriptions, a transaccion flag and flattened message lists. Every request type derives
' from solicitudRecepcion, so XmlSerializer writes its eleven shared elements first and each
' subclass's own elements after them, with each class's Order values starting again at 0. Every
' class sits on modelDto, an abstract parent that adds nothing to model. Child elements are
' unqualified, so they carry no namespace even though the types belong to the siat namespace.
Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElectCompraVenta

    ''' <summary>
    ''' MustInherit, so it can never be created or serialized by itself; it only gives every DTO
    ''' below one parent. DesignerCategory("code") makes Visual Studio open these classes in the
    ''' code editor, not a designer.
    ''' </summary>
    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public MustInherit Class modelDto
        Inherits model
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class mensajeServicio
        Inherits modelDto
        ''' <summary>
        ''' Order fixes the element sequence: codigo is written before descripcion. Once one member
        ''' of a class has an Order, XmlSerializer requires every serialized member of that class to
        ''' have one.
        ''' </summary>
        <XmlElement("codigo", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigo As Integer
        <XmlElement("descripcion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property descripcion As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class mensajeRecepcion
        Inherits modelDto
        ''' <summary>
        ''' Same two-element layout as mensajeServicio, kept as its own type so respuestaRecepcion
        ''' lists its own message type.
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
        ''' XmlElement on an array writes one mensajesList element per item straight inside the
        ''' reply, with no wrapping list element. IsNullable lets an item that is Nothing appear as
        ''' an element marked xsi:nil.
        ''' </summary>
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property mensajesList As mensajeServicio()
        ''' <summary>
        ''' Integer and Boolean members are always written, even when never set. Here that means
        ''' False; Integer members are written as 0.
        ''' </summary>
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaRecepcion
        Inherits modelDto
        ''' <summary>
        ''' Five elements in this order: codigoDescripcion, codigoEstado, codigoRecepcion,
        ''' mensajesList, transaccion. String members that are Nothing are left out.
        ''' </summary>
        <XmlElement("codigoDescripcion", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoDescripcion As String
        <XmlElement("codigoEstado", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoEstado As Integer
        <XmlElement("codigoRecepcion", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoRecepcion As String
        ''' <summary>
        ''' Flattened list sitting between codigoRecepcion and transaccion. It follows the same
        ''' per-item and xsi:nil rules as in respuestaComunicacion.
        ''' </summary>
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=3)>
        Public Property mensajesList As mensajeRecepcion()
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudRecepcion
        Inherits modelDto
        ''' <summary>
        ''' Common base of every request type below. Its eleven elements, Order 0 through 10, always
        ''' come first in a subclass's XML; codigoPuntoVenta is the only one of them that can be
        ''' switched off.
        ''' </summary>
        <XmlElement("codigoAmbiente", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente As Integer
        <XmlElement("codigoDocumentoSector", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoDocumentoSector As Integer
        <XmlElement("codigoEmision", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoEmision As Integer
        <XmlElement("codigoModalidad", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property codigoModalidad As Integer
        <XmlElement("codigoPuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property codigoPuntoVenta As Integer
        ''' <summary>
        ''' XmlSerializer pairs this flag with codigoPuntoVenta by name. While it is False, its
        ''' default, codigoPuntoVenta is left out even if it holds a value, so a caller must set it
        ''' to True to send a code, including 0. XmlIgnore keeps the flag itself out of the XML.
        ''' </summary>
        <XmlIgnore>
        Public Property codigoPuntoVentaSpecified As Boolean
        ''' <summary>
        ''' Unlike the numeric codes, this is a String, so when it is Nothing it is omitted rather
        ''' than written as 0.
        ''' </summary>
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property codigoSistema As String
        <XmlElement("codigoSucursal", Form:=XmlSchemaForm.Unqualified, Order:=6)>
        Public Property codigoSucursal As Integer
        <XmlElement("cufd", Form:=XmlSchemaForm.Unqualified, Order:=7)>
        Public Property cufd As String
        <XmlElement("cuis", Form:=XmlSchemaForm.Unqualified, Order:=8)>
        Public Property cuis As String
        ''' <summary>
        ''' Long, so it can hold values beyond the Integer range.
        ''' </summary>
        <XmlElement("nit", Form:=XmlSchemaForm.Unqualified, Order:=9)>
        Public Property nit As Long
        <XmlElement("tipoFacturaDocumento", Form:=XmlSchemaForm.Unqualified, Order:=10)>
        Public Property tipoFacturaDocumento As Integer
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudRecepcionFactura
        Inherits solicitudRecepcion
        ''' <summary>
        ''' The byte array is written as base64 text. Example element order: codigoAmbiente …
        ''' tipoFacturaDocumento, then archivo, fechaEnvio, hashArchivo.
        ''' </summary>
        <XmlElement("archivo", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property archivo As Byte()
        ''' <summary>
        ''' Plain String: no date conversion happens here, so the caller supplies the text already
        ''' formatted.
        ''' </summary>
        <XmlElement("fechaEnvio", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property fechaEnvio As String
        <XmlElement("hashArchivo", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property hashArchivo As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudAnulacion
        Inherits solicitudRecepcion
        ''' <summary>
        ''' codigoMotivo and cuf follow the eleven inherited elements. codigoMotivo, being an
        ''' Integer, is always written.
        ''' </summary>
        <XmlElement("codigoMotivo", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoMotivo As Integer
        <XmlElement("cuf", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property cuf As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudVerificacionEstado
        Inherits solicitudRecepcion
        ''' <summary>
        ''' Adds a single cuf element after the inherited ones.
        ''' </summary>
        <XmlElement("cuf", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property cuf As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudReversionAnulacion
        Inherits solicitudRecepcion
        ''' <summary>
        ''' Same layout as solicitudVerificacionEstado; only the XML type name differs.
        ''' </summary>
        <XmlElement("cuf", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property cuf As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudRecepcionMasiva
        Inherits solicitudRecepcionFactura
        ''' <summary>
        ''' Two inheritance levels: the eleven base elements, then archivo, fechaEnvio and
        ''' hashArchivo, then cantidadFacturas. The count is set by the caller and is not derived
        ''' from archivo.
        ''' </summary>
        <XmlElement("cantidadFacturas", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property cantidadFacturas As Integer
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudRecepcionPaquete
        Inherits solicitudRecepcionFactura
        ''' <summary>
        ''' Order after the inherited file elements: cafc, cantidadFacturas, codigoEvento. cafc is
        ''' omitted when it is Nothing.
        ''' </summary>
        <XmlElement("cafc", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property cafc As String
        <XmlElement("cantidadFacturas", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property cantidadFacturas As Integer
        <XmlElement("codigoEvento", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoEvento As Long
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudValidacionRecepcion
        Inherits solicitudRecepcion
        ''' <summary>
        ''' Same String type as respuestaRecepcion.codigoRecepcion, so a received value can be
        ''' passed straight in.
        ''' </summary>
        <XmlElement("codigoRecepcion", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoRecepcion As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class ventaAnexo
        Inherits modelDto
        ''' <summary>
        ''' All three members are Strings, and any left as Nothing is omitted from the annex
        ''' element.
        ''' </summary>
        <XmlElement("codigo", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigo As String
        <XmlElement("codigoProducto", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoProducto As String
        <XmlElement("tipoCodigo", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property tipoCodigo As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudRecepcionAnexos
        Inherits solicitudRecepcion
        ''' <summary>
        ''' Flattened: one anexosList element per ventaAnexo, all written before cuf.
        ''' </summary>
        <XmlElement("anexosList", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property anexosList As ventaAnexo()
        <XmlElement("cuf", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property cuf As String
    End Class

End Namespace
