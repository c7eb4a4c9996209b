' Declares a WCF client for the tax service's invoicing operations. These cover receiving a single
' invoice or a package, checking invoice status, voiding and reversing a void, validating a
' received package, and checking connectivity. Each operation pairs a wrapped message-contract
' request class with a response class, all serialized by XmlSerializer. ServicioFacturacionClient
' exposes two layers. Private interface implementations hand message objects to the WCF channel.
' Public methods take the bare request object, wrap it, call through the interface and return the
' unwrapped respuestaRecepcion or respuestaComunicacion.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElectCompraVenta

    ''' <summary>
    ''' ConfigurationName is the key WCF uses to match an endpoint in application configuration. The
    ''' client below is built from an explicit binding and address instead.
    ''' </summary>
    <ServiceContract([Namespace]:="https://siat.impuestos.gob.bo/", ConfigurationName:="FactElectCompraVenta.ServicioFacturacion")>
    Public Interface ServicioFacturacion
        ''' <summary>
        ''' An empty Action sends an empty SOAPAction header, and ReplyAction "*" accepts a reply
        ''' with any action. SupportFaults makes SOAP faults deserialize through XmlSerializer as
        ''' well. ServiceKnownType registers model as a type allowed in messages.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function recepcionFactura(request As recepcionFactura) As recepcionFacturaResponse

        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function verificacionEstadoFactura(request As verificacionEstadoFactura) As verificacionEstadoFacturaResponse

        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function anulacionFactura(request As anulacionFactura) As anulacionFacturaResponse

        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function reversionAnulacionFactura(request As reversionAnulacionFactura) As reversionAnulacionFacturaResponse

        ''' <summary>
        ''' The package operation shares the same attributes and the same respuestaRecepcion reply
        ''' as the single-invoice one. Only the request type differs.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function recepcionPaqueteFactura(request As recepcionPaqueteFactura) As recepcionPaqueteFacturaResponse

        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function validacionRecepcionPaqueteFactura(request As validacionRecepcionPaqueteFactura) As validacionRecepcionPaqueteFacturaResponse

        ''' <summary>
        ''' The request message has no body members, so the call sends only an empty wrapper
        ''' element.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function verificarComunicacion(request As verificarComunicacion) As verificarComunicacionResponse

    End Interface

    ''' <summary>
    ''' IsWrapped makes WCF enclose the body in a recepcionFactura element in the service namespace.
    ''' The request object sits inside as an unprefixed SolicitudServicioRecepcionFactura child.
    ''' </summary>
    <MessageContract(WrapperName:="recepcionFactura", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class recepcionFactura
        ''' <summary>
        ''' A public field rather than a property; MessageBodyMember and XmlElement apply to fields
        ''' as well.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioRecepcionFactura", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioRecepcionFactura As solicitudRecepcionFactura
    End Class

    <MessageContract(WrapperName:="recepcionFacturaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class recepcionFacturaResponse
        ''' <summary>
        ''' Every response wrapper below holds the same respuestaRecepcion type under this element
        ''' name. Only the wrapper element name distinguishes them.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    <MessageContract(WrapperName:="verificacionEstadoFactura", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificacionEstadoFactura
        ''' <summary>
        ''' The body element name must match what the service expects. Renaming it here changes the
        ''' XML even though the VB field name would still compile.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioVerificacionEstadoFactura", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioVerificacionEstadoFactura As solicitudVerificacionEstado
    End Class

    <MessageContract(WrapperName:="verificacionEstadoFacturaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificacionEstadoFacturaResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    <MessageContract(WrapperName:="anulacionFactura", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class anulacionFactura
        ''' <summary>
        ''' Voiding has its own request type, solicitudAnulacion, but returns the shared
        ''' respuestaRecepcion.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioAnulacionFactura", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioAnulacionFactura As solicitudAnulacion
    End Class

    <MessageContract(WrapperName:="anulacionFacturaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class anulacionFacturaResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    <MessageContract(WrapperName:="reversionAnulacionFactura", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class reversionAnulacionFactura
        ''' <summary>
        ''' Reversal uses solicitudReversionAnulacion, kept distinct from the voiding request type.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioReversionAnulacionFactura", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioReversionAnulacionFactura As solicitudReversionAnulacion
    End Class

    <MessageContract(WrapperName:="reversionAnulacionFacturaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class reversionAnulacionFacturaResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    <MessageContract(WrapperName:="recepcionPaqueteFactura", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class recepcionPaqueteFactura
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioRecepcionPaquete", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioRecepcionPaquete As solicitudRecepcionPaquete
    End Class

    <MessageContract(WrapperName:="recepcionPaqueteFacturaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class recepcionPaqueteFacturaResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    <MessageContract(WrapperName:="validacionRecepcionPaqueteFactura", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class validacionRecepcionPaqueteFactura
        ''' <summary>
        ''' Validation of a package takes solicitudValidacionRecepcion, a different type from the
        ''' package request itself.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioValidacionRecepcionPaquete", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioValidacionRecepcionPaquete As solicitudValidacionRecepcion
    End Class

    <MessageContract(WrapperName:="validacionRecepcionPaqueteFacturaResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class validacionRecepcionPaqueteFacturaResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    ''' <summary>
    ''' No members: on the wire this is just an empty verificarComunicacion wrapper element.
    ''' </summary>
    <MessageContract(WrapperName:="verificarComunicacion", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarComunicacion
    End Class

    <MessageContract(WrapperName:="verificarComunicacionResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarComunicacionResponse
        ''' <summary>
        ''' Return is a VB keyword, so the field is bracketed. The XML element is still named
        ''' return.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("return", Form:=XmlSchemaForm.Unqualified)>
        Public [return] As respuestaComunicacion
    End Class

    ''' <summary>
    ''' Inherits channel creation and lifetime from ClientBase. Each contract method is implemented
    ''' privately, and the public overloads are the intended entry points.
    ''' </summary>
    Public Class ServicioFacturacionClient
        Inherits ClientBase(Of ServicioFacturacion)
        Implements ServicioFacturacion

        ''' <summary>
        ''' The only constructor, so the caller must always supply the binding and endpoint address.
        ''' ClientBase opens the channel on the first call if it is not yet open.
        ''' </summary>
        Public Sub New(binding As System.ServiceModel.Channels.Binding, remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Sends the message object unchanged to the channel, which serializes it and performs the
        ''' call. Communication failures and SOAP faults surface here as exceptions.
        ''' </summary>
        Private Function ServicioFacturacion_recepcionFactura(request As recepcionFactura) As recepcionFacturaResponse Implements ServicioFacturacion.recepcionFactura
            Return MyBase.Channel.recepcionFactura(request)
        End Function

        ''' <summary>
        ''' Callers pass only the request body; wrapping and unwrapping happen in this method.
        ''' </summary>
        Public Function recepcionFactura(SolicitudServicioRecepcionFactura As solicitudRecepcionFactura) As respuestaRecepcion
            Dim inValue As New recepcionFactura()
            inValue.SolicitudServicioRecepcionFactura = SolicitudServicioRecepcionFactura
            ' The cast is needed because the contract implementation is Private. Without it,
            ' recepcionFactura(inValue) on Me would bind to this public overload and not compile.
            ' If the reply lacks the body element, Nothing is returned.
            Return CType(Me, ServicioFacturacion).recepcionFactura(inValue).RespuestaServicioFacturacion
        End Function

        Private Function ServicioFacturacion_verificacionEstadoFactura(request As verificacionEstadoFactura) As verificacionEstadoFacturaResponse Implements ServicioFacturacion.verificacionEstadoFactura
            ' Same forwarding as the other private implementations: no logic between the caller
            ' and the channel.
            Return MyBase.Channel.verificacionEstadoFactura(request)
        End Function

        Public Function verificacionEstadoFactura(SolicitudServicioVerificacionEstadoFactura As solicitudVerificacionEstado) As respuestaRecepcion
            Dim inValue As New verificacionEstadoFactura()
            inValue.SolicitudServicioVerificacionEstadoFactura = SolicitudServicioVerificacionEstadoFactura
            ' Goes through the interface for the same reason as recepcionFactura, then returns
            ' only the respuestaRecepcion inside the response wrapper.
            Return CType(Me, ServicioFacturacion).verificacionEstadoFactura(inValue).RespuestaServicioFacturacion
        End Function

        Private Function ServicioFacturacion_anulacionFactura(request As anulacionFactura) As anulacionFacturaResponse Implements ServicioFacturacion.anulacionFactura
            Return MyBase.Channel.anulacionFactura(request)
        End Function

        Public Function anulacionFactura(SolicitudServicioAnulacionFactura As solicitudAnulacion) As respuestaRecepcion
            Dim inValue As New anulacionFactura()
            inValue.SolicitudServicioAnulacionFactura = SolicitudServicioAnulacionFactura
            ' Wrap, call through the interface, unwrap: this is the pattern each public method
            ' follows.
            Return CType(Me, ServicioFacturacion).anulacionFactura(inValue).RespuestaServicioFacturacion
        End Function

        Private Function ServicioFacturacion_reversionAnulacionFactura(request As reversionAnulacionFactura) As reversionAnulacionFacturaResponse Implements ServicioFacturacion.reversionAnulacionFactura
            Return MyBase.Channel.reversionAnulacionFactura(request)
        End Function

        Public Function reversionAnulacionFactura(SolicitudServicioReversionAnulacionFactura As solicitudReversionAnulacion) As respuestaRecepcion
            Dim inValue As New reversionAnulacionFactura()
            inValue.SolicitudServicioReversionAnulacionFactura = SolicitudServicioReversionAnulacionFactura
            ' The request body is assigned as given. A Nothing argument yields a wrapper with no
            ' body child, and the call is still made.
            Return CType(Me, ServicioFacturacion).reversionAnulacionFactura(inValue).RespuestaServicioFacturacion
        End Function

        Private Function ServicioFacturacion_recepcionPaqueteFactura(request As recepcionPaqueteFactura) As recepcionPaqueteFacturaResponse Implements ServicioFacturacion.recepcionPaqueteFactura
            Return MyBase.Channel.recepcionPaqueteFactura(request)
        End Function

        Public Function recepcionPaqueteFactura(SolicitudServicioRecepcionPaquete As solicitudRecepcionPaquete) As respuestaRecepcion
            Dim inValue As New recepcionPaqueteFactura()
            inValue.SolicitudServicioRecepcionPaquete = SolicitudServicioRecepcionPaquete
            ' The package request is handled exactly like a single invoice; only the message types
            ' change.
            Return CType(Me, ServicioFacturacion).recepcionPaqueteFactura(inValue).RespuestaServicioFacturacion
        End Function

        Private Function ServicioFacturacion_validacionRecepcionPaqueteFactura(request As validacionRecepcionPaqueteFactura) As validacionRecepcionPaqueteFacturaResponse Implements ServicioFacturacion.validacionRecepcionPaqueteFactura
            Return MyBase.Channel.validacionRecepcionPaqueteFactura(request)
        End Function

        Public Function validacionRecepcionPaqueteFactura(SolicitudServicioValidacionRecepcionPaquete As solicitudValidacionRecepcion) As respuestaRecepcion
            Dim inValue As New validacionRecepcionPaqueteFactura()
            inValue.SolicitudServicioValidacionRecepcionPaquete = SolicitudServicioValidacionRecepcionPaquete
            ' Returns the same respuestaRecepcion shape as the other invoice operations.
            Return CType(Me, ServicioFacturacion).validacionRecepcionPaqueteFactura(inValue).RespuestaServicioFacturacion
        End Function

        Private Function ServicioFacturacion_verificarComunicacion(request As verificarComunicacion) As verificarComunicacionResponse Implements ServicioFacturacion.verificarComunicacion
            ' Forwards the empty request message to the channel.
            Return MyBase.Channel.verificarComunicacion(request)
        End Function

        ''' <summary>
        ''' Takes no arguments because the request message has no body members.
        ''' </summary>
        Public Function verificarComunicacion() As respuestaComunicacion
            Dim inValue As New verificarComunicacion()
            ' .return reads the bracketed field of verificarComunicacionResponse, which is Nothing
            ' if the reply held no return element.
            Return CType(Me, ServicioFacturacion).verificarComunicacion(inValue).return
        End Function

    End Class

End Namespace
