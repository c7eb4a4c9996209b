' Defines the XML shapes exchanged with the tax service for significant events, event queries,
' point-of-sale registration, operations requests and system closure, all read and written by
' XmlSerializer in the service namespace. Request classes (named solicitud...) carry environment,
' branch, system and taxpayer identifiers. Response classes carry a transaccion flag, a list of
' mensajeServicio entries and, where needed, a result such as a reception code or point-of-sale
' code. respuestaListaEventos nests eventosDto items. Every element has an explicit Order, so
' element sequence on the wire follows those numbers, and child elements carry no namespace
' prefix.
Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElectCodigos

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudEventoSignificativo
        ''' <summary>
        ''' Once one member sets Order, XmlSerializer requires every serialized member of the class
        ''' to set one too. A property added here without an Order makes building the serializer
        ''' throw.
        ''' </summary>
        <XmlElement("codigoAmbiente", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente As Integer
        <XmlElement("codigoMotivoEvento", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoMotivoEvento As Integer
        <XmlElement("codigoPuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoPuntoVenta As Integer
        ''' <summary>
        ''' XmlSerializer pairs this flag with codigoPuntoVenta. It defaults to False, so the
        ''' point-of-sale element is left out of the request unless the caller sets it to True, even
        ''' when codigoPuntoVenta is nonzero. XmlIgnore keeps the flag itself off the wire.
        ''' </summary>
        <XmlIgnore>
        Public Property codigoPuntoVentaSpecified As Boolean
        ''' <summary>
        ''' Being non-nullable, a string element that is Nothing is omitted from the XML entirely
        ''' rather than sent as an empty element.
        ''' </summary>
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property codigoSistema As String
        <XmlElement("codigoSucursal", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property codigoSucursal As Integer
        <XmlElement("cufd", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property cufd As String
        ''' <summary>
        ''' cufd and cufdEvento are separate elements at Order 5 and 6. Assigning one value to the
        ''' wrong property still serializes without error.
        ''' </summary>
        <XmlElement("cufdEvento", Form:=XmlSchemaForm.Unqualified, Order:=6)>
        Public Property cufdEvento As String
        <XmlElement("cuis", Form:=XmlSchemaForm.Unqualified, Order:=7)>
        Public Property cuis As String
        <XmlElement("descripcion", Form:=XmlSchemaForm.Unqualified, Order:=8)>
        Public Property descripcion As String
        ''' <summary>
        ''' Order follows the element names alphabetically, so the end time is written before the
        ''' start time. Neither date has a Specified flag, so an unset value is still sent as
        ''' Date.MinValue.
        ''' </summary>
        <XmlElement("fechaHoraFinEvento", Form:=XmlSchemaForm.Unqualified, Order:=9)>
        Public Property fechaHoraFinEvento As Date
        <XmlElement("fechaHoraInicioEvento", Form:=XmlSchemaForm.Unqualified, Order:=10)>
        Public Property fechaHoraInicioEvento As Date
        ''' <summary>
        ''' nit is a Long, so values past Integer range fit. Like the other value-type fields it is
        ''' always written, as 0 when unset.
        ''' </summary>
        <XmlElement("nit", Form:=XmlSchemaForm.Unqualified, Order:=11)>
        Public Property nit As Long
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudConsultaEvento
        <XmlElement("codigoAmbiente", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente As Integer
        <XmlElement("codigoPuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoPuntoVenta As Integer
        ''' <summary>
        ''' Same opt-in as in solicitudEventoSignificativo: leave it False to send the query without
        ''' a codigoPuntoVenta element.
        ''' </summary>
        <XmlIgnore>
        Public Property codigoPuntoVentaSpecified As Boolean
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoSistema As String
        <XmlElement("codigoSucursal", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property codigoSucursal As Integer
        <XmlElement("cufd", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property cufd As String
        <XmlElement("cuis", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property cuis As String
        ''' <summary>
        ''' A single date stands in for the start/end pair used when registering an event. It is
        ''' always serialized, so it must be set before sending.
        ''' </summary>
        <XmlElement("fechaEvento", Form:=XmlSchemaForm.Unqualified, Order:=6)>
        Public Property fechaEvento As Date
        <XmlElement("nit", Form:=XmlSchemaForm.Unqualified, Order:=7)>
        Public Property nit As Long
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class eventosDto
        <XmlElement("codigoEvento", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoEvento As Integer
        ''' <summary>
        ''' Long here while codigoEvento is Integer. This matches codigoRecepcionEventoSignificativo
        ''' in respuestaListaEventos, which has the same type.
        ''' </summary>
        <XmlElement("codigoRecepcionEventoSignificativo", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoRecepcionEventoSignificativo As Long
        <XmlElement("descripcion", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property descripcion As String
        ''' <summary>
        ''' With no Specified flag, a missing fechaFin or fechaInicio element leaves the value at
        ''' Date.MinValue after reading. Absence cannot be told apart from that date.
        ''' </summary>
        <XmlElement("fechaFin", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property fechaFin As Date
        <XmlElement("fechaInicio", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property fechaInicio As Date
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaListaEventos
        Inherits modelDto
        <XmlElement("codigoRecepcionEventoSignificativo", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoRecepcionEventoSignificativo As Long
        ''' <summary>
        ''' Set by XmlSerializer while reading: True only when the
        ''' codigoRecepcionEventoSignificativo element was present. Check it before trusting a 0
        ''' code.
        ''' </summary>
        <XmlIgnore>
        Public Property codigoRecepcionEventoSignificativoSpecified As Boolean
        ''' <summary>
        ''' No XmlArray wrapper, so each item appears as a repeated sibling listaCodigos element and
        ''' is read into one eventosDto. IsNullable lets an item be marked nil.
        ''' </summary>
        <XmlElement("listaCodigos", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=1)>
        Public Property listaCodigos As eventosDto()
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=2)>
        Public Property mensajesList As mensajeServicio()
        ''' <summary>
        ''' transaccion has no Specified flag. It is always written, and it reads as False when the
        ''' element is missing.
        ''' </summary>
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudRegistroPuntoVenta
        ''' <summary>
        ''' Carries no codigoPuntoVenta. The point-of-sale code travels in
        ''' respuestaRegistroPuntoVenta instead.
        ''' </summary>
        <XmlElement("codigoAmbiente", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente As Integer
        <XmlElement("codigoModalidad", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoModalidad As Integer
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoSistema As String
        <XmlElement("codigoSucursal", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property codigoSucursal As Integer
        ''' <summary>
        ''' codigoModalidad and codigoTipoPuntoVenta are plain Integers, always serialized, so 0 is
        ''' sent when they are left unset.
        ''' </summary>
        <XmlElement("codigoTipoPuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property codigoTipoPuntoVenta As Integer
        <XmlElement("cuis", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property cuis As String
        <XmlElement("descripcion", Form:=XmlSchemaForm.Unqualified, Order:=6)>
        Public Property descripcion As String
        <XmlElement("nit", Form:=XmlSchemaForm.Unqualified, Order:=7)>
        Public Property nit As Long
        <XmlElement("nombrePuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=8)>
        Public Property nombrePuntoVenta As String
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaRegistroPuntoVenta
        Inherits modelDto
        <XmlElement("codigoPuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoPuntoVenta As Integer
        ''' <summary>
        ''' True after reading only if the response contained codigoPuntoVenta. Otherwise
        ''' codigoPuntoVenta stays 0.
        ''' </summary>
        <XmlIgnore>
        Public Property codigoPuntoVentaSpecified As Boolean
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=1)>
        Public Property mensajesList As mensajeServicio()
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property transaccion As Boolean
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class solicitudOperaciones
        <XmlElement("codigoAmbiente", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente As Integer
        <XmlElement("codigoModalidad", Form:=XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoModalidad As Integer
        <XmlElement("codigoPuntoVenta", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoPuntoVenta As Integer
        ''' <summary>
        ''' Same opt-in flag as the other requests: codigoPuntoVenta is only sent when this is True.
        ''' </summary>
        <XmlIgnore>
        Public Property codigoPuntoVentaSpecified As Boolean
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=3)>
        Public Property codigoSistema As String
        <XmlElement("codigoSucursal", Form:=XmlSchemaForm.Unqualified, Order:=4)>
        Public Property codigoSucursal As Integer
        <XmlElement("cuis", Form:=XmlSchemaForm.Unqualified, Order:=5)>
        Public Property cuis As String
        <XmlElement("nit", Form:=XmlSchemaForm.Unqualified, Order:=6)>
        Public Property nit As Long
    End Class

    <Serializable, DesignerCategory("code"), XmlType([Namespace]:="https://siat.impuestos.gob.bo/")>
    Public Partial Class respuestaCierreSistemas
        Inherits modelDto
        ''' <summary>
        ''' The response echoes codigoSistema as a string. It is Nothing after reading if the
        ''' element is absent.
        ''' </summary>
        <XmlElement("codigoSistema", Form:=XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoSistema As String
        <XmlElement("mensajesList", Form:=XmlSchemaForm.Unqualified, IsNullable:=True, Order:=1)>
        Public Property mensajesList As mensajeServicio()
        <XmlElement("transaccion", Form:=XmlSchemaForm.Unqualified, Order:=2)>
        Public Property transaccion As Boolean
    End Class

End Namespace
