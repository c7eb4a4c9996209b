' Holds the request and response shapes exchanged with the tax office's synchronization web
' service, read and written by XmlSerializer in the tax office's namespace.
' solicitudSincronizacion is the request: it carries the environment, point of sale, system,
' branch, cuis and nit. The other classes model replies. mensajeServicio and respuestaComunicacion
' describe a call's messages and its outcome. The list replies extend respuestaConfiguracion and
' carry arrays of catalogue items, legends and activity-sector pairs, or the server time. Each
' element's Order pins its position in the XML sequence, so the property order does not decide
' what goes on the wire.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElectSync

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudSincronizacion
        ''' <summary>
        ''' Order values must stay unique and consecutive within each class, because XmlSerializer
        ''' writes and expects elements in this sequence.
        ''' </summary>
        <XmlElement("codigoAmbiente", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente As Integer
        <XmlElement("codigoPuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoPuntoVenta As Integer
        ''' <summary>
        ''' By XmlSerializer's Specified convention, codigoPuntoVenta is left out of the request
        ''' unless this flag is set to True, even when the point of sale holds a value.
        ''' </summary>
        <XmlIgnore>
        Public Property codigoPuntoVentaSpecified As Boolean
        ''' <summary>
        ''' codigoSistema and cuis are strings, so a Nothing value is simply not written, while the
        ''' Integer and Long fields are always sent, as 0 when unset.
        ''' </summary>
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoSistema As String
        <XmlElement("codigoSucursal", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property codigoSucursal As Integer
        <XmlElement("cuis", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property cuis As String
        ''' <summary>
        ''' Long rather than Integer, so tax numbers beyond the Int32 range still fit.
        ''' </summary>
        <XmlElement("nit", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property nit As Long
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class mensajeServicio
        Inherits modelDto
        <XmlElement("codigo", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigo As Integer
        <XmlElement("descripcion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property descripcion As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaComunicacion
        Inherits modelDto
        ''' <summary>
        ''' XmlElement on an array writes each message as a repeated mensajesList sibling with no
        ''' wrapping element; IsNullable lets a Nothing entry appear as an xsi:nil element.
        ''' </summary>
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property mensajesList As mensajeServicio()
        ''' <summary>
        ''' Holds the service's own transaction flag as received; nothing here derives it from the
        ''' messages.
        ''' </summary>
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class parametricasDto
        ''' <summary>
        ''' The classifier code is kept as a string, so leading zeros or non-numeric codes survive
        ''' deserialization.
        ''' </summary>
        <XmlElement("codigoClasificador", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoClasificador As String
        <XmlElement("descripcion", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property descripcion As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class productosDto
        <XmlElement("codigoActividad", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoActividad As String
        <XmlElement("codigoProducto", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoProducto As String
        <XmlElement("descripcionProducto", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property descripcionProducto As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class parametricasLeyendasDto
        <XmlElement("codigoActividad", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoActividad As String
        <XmlElement("descripcionLeyenda", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property descripcionLeyenda As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class actividadesDocumentoSectorDto
        Inherits modelDto
        <XmlElement("codigoActividad", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoActividad As String
        ''' <summary>
        ''' The sector code is numeric here, while its type travels as text in tipoDocumentoSector.
        ''' </summary>
        <XmlElement("codigoDocumentoSector", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoDocumentoSector As Integer
        <XmlElement("tipoDocumentoSector", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property tipoDocumentoSector As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaListaParametricasLeyendas
        Inherits respuestaConfiguracion
        ''' <summary>
        ''' Legends come back as repeated listaLeyendas elements; when none arrive, the property
        ''' stays Nothing rather than an empty array.
        ''' </summary>
        <XmlElement("listaLeyendas", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property listaLeyendas As parametricasLeyendasDto()
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaListaActividadesDocumentoSector
        Inherits respuestaConfiguracion
        ''' <summary>
        ''' Same repeated-element layout as listaLeyendas, one element per activity and sector pair.
        ''' </summary>
        <XmlElement("listaActividadesDocumentoSector", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property listaActividadesDocumentoSector As actividadesDocumentoSectorDto()
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaFechaHora
        Inherits respuestaConfiguracion
        ''' <summary>
        ''' The server time is kept as the raw string it arrives as; callers must parse it
        ''' themselves.
        ''' </summary>
        <XmlElement("fechaHora", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property fechaHora As String
    End Class

End Namespace
