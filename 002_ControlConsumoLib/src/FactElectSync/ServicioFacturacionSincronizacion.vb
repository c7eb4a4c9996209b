' Defines the WCF client contract for the synchronization endpoint in the siat namespace, along
' with the message classes for each of its nineteen operations. A caller fills a request wrapper
' holding one SolicitudSincronizacion element (verificarComunicacion holds none). WCF serializes
' it inside an element named after the operation and reads the reply from an element with that
' name plus Response, whose single member is returned. Each operation is declared twice, blocking
' and Task-returning, and WCF folds each pair into one operation by the Async suffix. Thirteen
' replies reuse respuestaListaParametricas; six have their own type.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElectSync

    ''' <summary>
    ''' ClientBase or ChannelFactory finds the endpoint configuration through ConfigurationName, so
    ''' renaming it means changing the matching contract entry in config.
    ''' </summary>
    <ServiceContract([Namespace]:="https://siat.impuestos.gob.bo/", ConfigurationName:="FactElectSync.ServicioFacturacionSincronizacion")>
    Public Interface ServicioFacturacionSincronizacion
        ''' <summary>
        ''' XmlSerializerFormat makes WCF use XmlSerializer instead of DataContractSerializer, and
        ''' the XmlElement and Form settings on the message classes depend on that. SupportFaults
        ''' reads SOAP faults with the same serializer. Action "" sends an empty SOAP action, so the
        ''' wrapper element name is what separates requests.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaMotivoAnulacion(request As sincronizarParametricaMotivoAnulacion) As sincronizarParametricaMotivoAnulacionResponse

        ''' <summary>
        ''' Because this name ends in Async and it returns a Task of the same response, WCF treats
        ''' it as the same operation as the blocking method above. Callers can await it instead of
        ''' blocking a thread.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaMotivoAnulacionAsync(request As sincronizarParametricaMotivoAnulacion) As Task(Of sincronizarParametricaMotivoAnulacionResponse)

        ''' <summary>
        ''' The result comes back as respuestaListaActividades, not the shared parametric list type.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarActividades(request As sincronizarActividades) As sincronizarActividadesResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarActividadesAsync(request As sincronizarActividades) As Task(Of sincronizarActividadesResponse)

        ''' <summary>
        ''' The reply is respuestaFechaHora, although the request is the same
        ''' SolicitudSincronizacion body as the catalog calls.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarFechaHora(request As sincronizarFechaHora) As sincronizarFechaHoraResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarFechaHoraAsync(request As sincronizarFechaHora) As Task(Of sincronizarFechaHoraResponse)

        ''' <summary>
        ''' The reply uses its own type, respuestaListaParametricasLeyendas, rather than the generic
        ''' parametric list.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarListaLeyendasFactura(request As sincronizarListaLeyendasFactura) As sincronizarListaLeyendasFacturaResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarListaLeyendasFacturaAsync(request As sincronizarListaLeyendasFactura) As Task(Of sincronizarListaLeyendasFacturaResponse)

        ''' <summary>
        ''' Uses the generic respuestaListaParametricas reply, the same reply type as
        ''' sincronizarParametricaMotivoAnulacion.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaTipoHabitacion(request As sincronizarParametricaTipoHabitacion) As sincronizarParametricaTipoHabitacionResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaTipoHabitacionAsync(request As sincronizarParametricaTipoHabitacion) As Task(Of sincronizarParametricaTipoHabitacionResponse)

        ''' <summary>
        ''' The reply type respuestaListaActividadesDocumentoSector is distinct from what
        ''' sincronizarActividades returns, despite the similar name.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarListaActividadesDocumentoSector(request As sincronizarListaActividadesDocumentoSector) As sincronizarListaActividadesDocumentoSectorResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarListaActividadesDocumentoSectorAsync(request As sincronizarListaActividadesDocumentoSector) As Task(Of sincronizarListaActividadesDocumentoSectorResponse)

        ''' <summary>
        ''' Generic parametric reply; only the wrapper element name tells it apart from the other
        ''' catalog calls.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaTipoDocumentoIdentidad(request As sincronizarParametricaTipoDocumentoIdentidad) As sincronizarParametricaTipoDocumentoIdentidadResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaTipoDocumentoIdentidadAsync(request As sincronizarParametricaTipoDocumentoIdentidad) As Task(Of sincronizarParametricaTipoDocumentoIdentidadResponse)

        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaUnidadMedida(request As sincronizarParametricaUnidadMedida) As sincronizarParametricaUnidadMedidaResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaUnidadMedidaAsync(request As sincronizarParametricaUnidadMedida) As Task(Of sincronizarParametricaUnidadMedidaResponse)

        ''' <summary>
        ''' Generic parametric reply, not a dedicated document-sector type.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaTipoDocumentoSector(request As sincronizarParametricaTipoDocumentoSector) As sincronizarParametricaTipoDocumentoSectorResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaTipoDocumentoSectorAsync(request As sincronizarParametricaTipoDocumentoSector) As Task(Of sincronizarParametricaTipoDocumentoSectorResponse)

        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaTiposFactura(request As sincronizarParametricaTiposFactura) As sincronizarParametricaTiposFacturaResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaTiposFacturaAsync(request As sincronizarParametricaTiposFactura) As Task(Of sincronizarParametricaTiposFacturaResponse)

        ''' <summary>
        ''' The only operation whose request has no body member. The reply comes back under an
        ''' element named return, holding respuestaComunicacion.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function verificarComunicacion(request As verificarComunicacion) As verificarComunicacionResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function verificarComunicacionAsync(request As verificarComunicacion) As Task(Of verificarComunicacionResponse)

        ''' <summary>
        ''' Despite its list-style name, the reply is the generic respuestaListaParametricas, not a
        ''' dedicated type.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarListaMensajesServicios(request As sincronizarListaMensajesServicios) As sincronizarListaMensajesServiciosResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarListaMensajesServiciosAsync(request As sincronizarListaMensajesServicios) As Task(Of sincronizarListaMensajesServiciosResponse)

        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaTipoMetodoPago(request As sincronizarParametricaTipoMetodoPago) As sincronizarParametricaTipoMetodoPagoResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaTipoMetodoPagoAsync(request As sincronizarParametricaTipoMetodoPago) As Task(Of sincronizarParametricaTipoMetodoPagoResponse)

        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaEventosSignificativos(request As sincronizarParametricaEventosSignificativos) As sincronizarParametricaEventosSignificativosResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaEventosSignificativosAsync(request As sincronizarParametricaEventosSignificativos) As Task(Of sincronizarParametricaEventosSignificativosResponse)

        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaTipoPuntoVenta(request As sincronizarParametricaTipoPuntoVenta) As sincronizarParametricaTipoPuntoVentaResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaTipoPuntoVentaAsync(request As sincronizarParametricaTipoPuntoVenta) As Task(Of sincronizarParametricaTipoPuntoVentaResponse)

        ''' <summary>
        ''' The reply is respuestaListaProductos, one of the six operations with a dedicated reply
        ''' type.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarListaProductosServicios(request As sincronizarListaProductosServicios) As sincronizarListaProductosServiciosResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarListaProductosServiciosAsync(request As sincronizarListaProductosServicios) As Task(Of sincronizarListaProductosServiciosResponse)

        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaTipoEmision(request As sincronizarParametricaTipoEmision) As sincronizarParametricaTipoEmisionResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaTipoEmisionAsync(request As sincronizarParametricaTipoEmision) As Task(Of sincronizarParametricaTipoEmisionResponse)

        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaPaisOrigen(request As sincronizarParametricaPaisOrigen) As sincronizarParametricaPaisOrigenResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaPaisOrigenAsync(request As sincronizarParametricaPaisOrigen) As Task(Of sincronizarParametricaPaisOrigenResponse)

        ''' <summary>
        ''' Last operation pair; generic parametric reply.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function sincronizarParametricaTipoMoneda(request As sincronizarParametricaTipoMoneda) As sincronizarParametricaTipoMonedaResponse

        <OperationContract(Action:="", ReplyAction:="*")>
        Function sincronizarParametricaTipoMonedaAsync(request As sincronizarParametricaTipoMoneda) As Task(Of sincronizarParametricaTipoMonedaResponse)

    End Interface

    ''' <summary>
    ''' IsWrapped places the body inside an element named sincronizarParametricaMotivoAnulacion in
    ''' the siat namespace. Every request body here carries the same payload and the action is
    ''' empty, so this name is what tells the operations apart on the wire.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaMotivoAnulacion", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaMotivoAnulacion
        ''' <summary>
        ''' The XmlElement name overrides the field name for the single body member at Order 0. Form
        ''' Unqualified writes the child without a namespace, even though the wrapper has one.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    ''' <summary>
    ''' WCF expects the reply inside an element with this exact name and takes this class's member
    ''' from it.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaMotivoAnulacionResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaMotivoAnulacionResponse
        ''' <summary>
        ''' The XML element name, RespuestaListaParametricas, is case-sensitive; a reply child with
        ''' any other name leaves this field Nothing.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Same single-member request shape as the wrapper above; only the wrapper name differs.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarActividades", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarActividades
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarActividadesResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarActividadesResponse
        ''' <summary>
        ''' Read from a RespuestaListaActividades child, which differs from the generic parametric
        ''' element name.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaActividades", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaActividades As respuestaListaActividades
    End Class

    ''' <summary>
    ''' Same request payload as the others; the wrapper name selects the date-and-time operation.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarFechaHora", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarFechaHora
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarFechaHoraResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarFechaHoraResponse
        ''' <summary>
        ''' The single member is respuestaFechaHora under the element RespuestaFechaHora.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaFechaHora", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaFechaHora As respuestaFechaHora
    End Class

    ''' <summary>
    ''' Request wrapper for the legend list; its payload has the same shape as all the other
    ''' requests.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarListaLeyendasFactura", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarListaLeyendasFactura
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarListaLeyendasFacturaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarListaLeyendasFacturaResponse
        ''' <summary>
        ''' The element name, RespuestaListaParametricasLeyendas, extends the generic name, so the
        ''' generic response classes cannot read it.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricasLeyendas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricasLeyendas As respuestaListaParametricasLeyendas
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaTipoHabitacion", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoHabitacion
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaTipoHabitacionResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoHabitacionResponse
        ''' <summary>
        ''' Generic parametric reply element, identical in shape to the motivoAnulacion response.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Request wrapper for the activity/document-sector list.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarListaActividadesDocumentoSector", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarListaActividadesDocumentoSector
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarListaActividadesDocumentoSectorResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarListaActividadesDocumentoSectorResponse
        ''' <summary>
        ''' Its own element and type name, RespuestaListaActividadesDocumentoSector, not shared with
        ''' sincronizarActividadesResponse.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaActividadesDocumentoSector", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaActividadesDocumentoSector As respuestaListaActividadesDocumentoSector
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the same as the other catalog requests.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaTipoDocumentoIdentidad", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoDocumentoIdentidad
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaTipoDocumentoIdentidadResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoDocumentoIdentidadResponse
        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaUnidadMedida", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaUnidadMedida
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaUnidadMedidaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaUnidadMedidaResponse
        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaTipoDocumentoSector", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoDocumentoSector
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaTipoDocumentoSectorResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoDocumentoSectorResponse
        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaTiposFactura", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTiposFactura
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaTiposFacturaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTiposFacturaResponse
        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' No members at all, so the request body is just this empty wrapper element.
    ''' </summary>
    <MessageContract(WrapperName:="verificarComunicacion", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarComunicacion
    End Class

    <MessageContract(WrapperName:="verificarComunicacionResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarComunicacionResponse
        ''' <summary>
        ''' return is a VB keyword, hence the brackets; in the XML it is the plain element return.
        ''' It is the only reply element here whose name does not start with Respuesta.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("return", Form:=XmlSchemaForm.Unqualified)>
        Public [return] As respuestaComunicacion
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarListaMensajesServicios", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarListaMensajesServicios
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarListaMensajesServiciosResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarListaMensajesServiciosResponse
        ''' <summary>
        ''' Generic parametric element, even though the operation name suggests a message list.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaTipoMetodoPago", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoMetodoPago
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaTipoMetodoPagoResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoMetodoPagoResponse
        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaEventosSignificativos", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaEventosSignificativos
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaEventosSignificativosResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaEventosSignificativosResponse
        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaTipoPuntoVenta", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoPuntoVenta
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaTipoPuntoVentaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoPuntoVentaResponse
        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarListaProductosServicios", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarListaProductosServicios
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarListaProductosServiciosResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarListaProductosServiciosResponse
        ''' <summary>
        ''' Read from the RespuestaListaProductos element into its own respuestaListaProductos type.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaProductos", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaProductos As respuestaListaProductos
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaTipoEmision", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoEmision
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaTipoEmisionResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoEmisionResponse
        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Request wrapper; the body is the shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaPaisOrigen", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaPaisOrigen
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaPaisOrigenResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaPaisOrigenResponse
        ''' <summary>
        ''' Generic parametric reply.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

    ''' <summary>
    ''' Last request wrapper; its body is the same shared SolicitudSincronizacion element.
    ''' </summary>
    <MessageContract(WrapperName:="sincronizarParametricaTipoMoneda", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoMoneda
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudSincronizacion", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudSincronizacion As solicitudSincronizacion
    End Class

    <MessageContract(WrapperName:="sincronizarParametricaTipoMonedaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class sincronizarParametricaTipoMonedaResponse
        ''' <summary>
        ''' Last reply: the generic RespuestaListaParametricas element, read into the shared
        ''' respuestaListaParametricas type.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaParametricas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaParametricas As respuestaListaParametricas
    End Class

End Namespace
