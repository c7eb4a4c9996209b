' A WCF client for the tax service's operations contract: registering and querying significant
' events, registering a point of sale, and closing the system's operations. The pattern matches
' the codes client in the same namespace: a contract interface, a request and response wrapper
' class for each operation, a private forwarding member for each operation, and a public method
' that wraps the bare request and unwraps the reply. Registering and querying an event both return
' respuestaListaEventos, so callers read both replies the same way. Unlike the other two clients,
' this contract has no connection-check operation.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElectCodigos

    ''' <summary>
    ''' ConfigurationName is the key for this contract in configuration, and Namespace is the XML
    ''' namespace of its messages.
    ''' </summary>
    <ServiceContract([Namespace]:="https://siat.impuestos.gob.bo/", ConfigurationName:="FactElectCodigos.ServicioFacturacionOperaciones")>
    Public Interface ServicioFacturacionOperaciones
        ''' <summary>
        ''' An empty action is sent and any reply action is accepted; the body goes through
        ''' XmlSerializer, and SupportFaults lets faults be read through that serializer.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function registroEventoSignificativo(request As registroEventoSignificativo) As registroEventoSignificativoResponse

        ''' <summary>
        ''' Queries events with the same operation settings.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function consultaEventoSignificativo(request As consultaEventoSignificativo) As consultaEventoSignificativoResponse

        ''' <summary>
        ''' Registers a point of sale and has its own reply type.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function registroPuntoVenta(request As registroPuntoVenta) As registroPuntoVentaResponse

        ''' <summary>
        ''' Closes the system's operations and has its own reply type.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function cierreOperacionesSistema(request As cierreOperacionesSistema) As cierreOperacionesSistemaResponse

    End Interface

    ''' <summary>
    ''' The request goes inside a "registroEventoSignificativo" wrapper, with
    ''' SolicitudEventoSignificativo as its unqualified child.
    ''' </summary>
    <MessageContract(WrapperName:="registroEventoSignificativo", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class registroEventoSignificativo
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudEventoSignificativo", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudEventoSignificativo As solicitudEventoSignificativo
    End Class

    ''' <summary>
    ''' The reply element is RespuestaListaEventos, the same element the query reply uses.
    ''' </summary>
    <MessageContract(WrapperName:="registroEventoSignificativoResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class registroEventoSignificativoResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaEventos", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaEventos As respuestaListaEventos
    End Class

    ''' <summary>
    ''' Wraps the event query under its own request element.
    ''' </summary>
    <MessageContract(WrapperName:="consultaEventoSignificativo", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class consultaEventoSignificativo
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudConsultaEvento", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudConsultaEvento As solicitudConsultaEvento
    End Class

    ''' <summary>
    ''' The same reply element and type as event registration.
    ''' </summary>
    <MessageContract(WrapperName:="consultaEventoSignificativoResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class consultaEventoSignificativoResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaEventos", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaEventos As respuestaListaEventos
    End Class

    ''' <summary>
    ''' Wraps the point-of-sale registration request.
    ''' </summary>
    <MessageContract(WrapperName:="registroPuntoVenta", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class registroPuntoVenta
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudRegistroPuntoVenta", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudRegistroPuntoVenta As solicitudRegistroPuntoVenta
    End Class

    ''' <summary>
    ''' The reply body is read from RespuestaRegistroPuntoVenta.
    ''' </summary>
    <MessageContract(WrapperName:="registroPuntoVentaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class registroPuntoVentaResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaRegistroPuntoVenta", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaRegistroPuntoVenta As respuestaRegistroPuntoVenta
    End Class

    ''' <summary>
    ''' Wraps the request to close the system's operations.
    ''' </summary>
    <MessageContract(WrapperName:="cierreOperacionesSistema", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class cierreOperacionesSistema
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudOperaciones", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudOperaciones As solicitudOperaciones
    End Class

    ''' <summary>
    ''' The reply body is read from RespuestaCierreSistemas.
    ''' </summary>
    <MessageContract(WrapperName:="cierreOperacionesSistemaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class cierreOperacionesSistemaResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaCierreSistemas", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaCierreSistemas As respuestaCierreSistemas
    End Class

    ''' <summary>
    ''' Each operation has a private interface member and a public method of the same name with a
    ''' simpler signature.
    ''' </summary>
    Public Class ServicioFacturacionOperacionesClient
        Inherits ClientBase(Of ServicioFacturacionOperaciones)
        Implements ServicioFacturacionOperaciones

        ''' <summary>
        ''' The only constructor, so the binding and endpoint address must always be given.
        ''' </summary>
        Public Sub New(binding As System.ServiceModel.Channels.Binding, remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Forwards the wrapped event registration to the channel.
        ''' </summary>
        Private Function ServicioFacturacionOperaciones_registroEventoSignificativo(request As registroEventoSignificativo) As registroEventoSignificativoResponse Implements ServicioFacturacionOperaciones.registroEventoSignificativo
            Return MyBase.Channel.registroEventoSignificativo(request)
        End Function

        ''' <summary>
        ''' Wraps the request, calls through the interface by casting Me, and returns only
        ''' RespuestaListaEventos.
        ''' </summary>
        Public Function registroEventoSignificativo(SolicitudEventoSignificativo As solicitudEventoSignificativo) As respuestaListaEventos
            Dim inValue As New registroEventoSignificativo()
            inValue.SolicitudEventoSignificativo = SolicitudEventoSignificativo
            Return CType(Me, ServicioFacturacionOperaciones).registroEventoSignificativo(inValue).RespuestaListaEventos
        End Function

        ''' <summary>
        ''' Forwards the wrapped event query to the channel.
        ''' </summary>
        Private Function ServicioFacturacionOperaciones_consultaEventoSignificativo(request As consultaEventoSignificativo) As consultaEventoSignificativoResponse Implements ServicioFacturacionOperaciones.consultaEventoSignificativo
            Return MyBase.Channel.consultaEventoSignificativo(request)
        End Function

        ''' <summary>
        ''' Same wrap, call and unwrap steps; it returns the same reply type as registration.
        ''' </summary>
        Public Function consultaEventoSignificativo(SolicitudConsultaEvento As solicitudConsultaEvento) As respuestaListaEventos
            Dim inValue As New consultaEventoSignificativo()
            inValue.SolicitudConsultaEvento = SolicitudConsultaEvento
            Return CType(Me, ServicioFacturacionOperaciones).consultaEventoSignificativo(inValue).RespuestaListaEventos
        End Function

        ''' <summary>
        ''' Forwards the wrapped point-of-sale registration to the channel.
        ''' </summary>
        Private Function ServicioFacturacionOperaciones_registroPuntoVenta(request As registroPuntoVenta) As registroPuntoVentaResponse Implements ServicioFacturacionOperaciones.registroPuntoVenta
            Return MyBase.Channel.registroPuntoVenta(request)
        End Function

        ''' <summary>
        ''' Same wrap, call and unwrap steps, returning RespuestaRegistroPuntoVenta.
        ''' </summary>
        Public Function registroPuntoVenta(SolicitudRegistroPuntoVenta As solicitudRegistroPuntoVenta) As respuestaRegistroPuntoVenta
            Dim inValue As New registroPuntoVenta()
            inValue.SolicitudRegistroPuntoVenta = SolicitudRegistroPuntoVenta
            Return CType(Me, ServicioFacturacionOperaciones).registroPuntoVenta(inValue).RespuestaRegistroPuntoVenta
        End Function

        ''' <summary>
        ''' Forwards the wrapped closing request to the channel.
        ''' </summary>
        Private Function ServicioFacturacionOperaciones_cierreOperacionesSistema(request As cierreOperacionesSistema) As cierreOperacionesSistemaResponse Implements ServicioFacturacionOperaciones.cierreOperacionesSistema
            Return MyBase.Channel.cierreOperacionesSistema(request)
        End Function

        ''' <summary>
        ''' Same wrap, call and unwrap steps, returning RespuestaCierreSistemas.
        ''' </summary>
        Public Function cierreOperacionesSistema(SolicitudOperaciones As solicitudOperaciones) As respuestaCierreSistemas
            Dim inValue As New cierreOperacionesSistema()
            inValue.SolicitudOperaciones = SolicitudOperaciones
            Return CType(Me, ServicioFacturacionOperaciones).cierreOperacionesSistema(inValue).RespuestaCierreSistemas
        End Function

    End Class

End Namespace
