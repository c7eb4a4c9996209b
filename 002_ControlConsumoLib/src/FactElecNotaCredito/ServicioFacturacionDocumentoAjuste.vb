' A WCF client for the tax service's adjustment-document operations: receiving a document,
' checking its status, cancelling it, reversing a cancellation, and checking the connection. The
' interface declares the five operations, and each one has a request class and a response class
' that wrap the message body. The client class implements the interface privately by forwarding
' each request to the channel. Its public methods of the same names take the bare request object,
' wrap it, call through the interface and return only the body of the reply. Every message and
' element uses the one service namespace, and the body elements are unqualified.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElecNotaCredito

    ''' <summary>
    ''' ConfigurationName is the key WCF uses to match this contract in configuration, and Namespace
    ''' is the XML namespace of the operations and their wrapper elements.
    ''' </summary>
    <ServiceContract([Namespace]:="https://siat.impuestos.gob.bo/", ConfigurationName:="FactElecNotaCredito.ServicioFacturacionDocumentoAjuste")>
    Public Interface ServicioFacturacionDocumentoAjuste
        ''' <summary>
        ''' The request is sent with an empty action, and ReplyAction "*" accepts a reply with any
        ''' action. XmlSerializerFormat serializes the bodies with XmlSerializer, so the XmlElement
        ''' and XmlType attributes on the message and data classes set the XML. SupportFaults lets
        ''' SOAP faults come back through that serializer, and ServiceKnownType adds the type model
        ''' to the types the serializer knows.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function recepcionDocumentoAjuste(request As recepcionDocumentoAjuste) As recepcionDocumentoAjusteResponse

        ''' <summary>
        ''' Checks the status of an adjustment document, with the same operation settings as the
        ''' reception call.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function verificacionEstadoDocumentoAjuste(request As verificacionEstadoDocumentoAjuste) As verificacionEstadoDocumentoAjusteResponse

        ''' <summary>
        ''' Cancels an adjustment document; the cancellation reason and CUF go in the
        ''' solicitudAnulacion body.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function anulacionDocumentoAjuste(request As anulacionDocumentoAjuste) As anulacionDocumentoAjusteResponse

        ''' <summary>
        ''' Undoes a cancellation for the CUF in the request.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function reversionAnulacionDocumentoAjuste(request As reversionAnulacionDocumentoAjuste) As reversionAnulacionDocumentoAjusteResponse

        ''' <summary>
        ''' Takes an empty request body and returns respuestaComunicacion rather than
        ''' respuestaRecepcion.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function verificarComunicacion(request As verificarComunicacion) As verificarComunicacionResponse

    End Interface

    ''' <summary>
    ''' IsWrapped puts the body inside an element named after the operation, in the service
    ''' namespace; the request object is written as the unqualified child
    ''' SolicitudServicioRecepcionDocumentoAjuste.
    ''' </summary>
    <MessageContract(WrapperName:="recepcionDocumentoAjuste", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class recepcionDocumentoAjuste
        ''' <summary>
        ''' solicitudRecepcionFactura carries the base identification fields plus the file bytes,
        ''' send date and file hash.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioRecepcionDocumentoAjuste", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioRecepcionDocumentoAjuste As solicitudRecepcionFactura
    End Class

    ''' <summary>
    ''' The reply element is RespuestaServicioFacturacion of type respuestaRecepcion, the same name
    ''' and type the status, cancellation and reversion replies use.
    ''' </summary>
    <MessageContract(WrapperName:="recepcionDocumentoAjusteResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class recepcionDocumentoAjusteResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    ''' <summary>
    ''' Wraps the status-check request, whose body adds only the CUF to the common fields.
    ''' </summary>
    <MessageContract(WrapperName:="verificacionEstadoDocumentoAjuste", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificacionEstadoDocumentoAjuste
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioVerificacionEstadoDocumentoAjuste", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioVerificacionEstadoDocumentoAjuste As solicitudVerificacionEstado
    End Class

    ''' <summary>
    ''' The status reply reuses respuestaRecepcion, so codigoEstado and the message list are read
    ''' the same way as after reception.
    ''' </summary>
    <MessageContract(WrapperName:="verificacionEstadoDocumentoAjusteResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificacionEstadoDocumentoAjusteResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    ''' <summary>
    ''' Wraps the cancellation request under its own element name.
    ''' </summary>
    <MessageContract(WrapperName:="anulacionDocumentoAjuste", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class anulacionDocumentoAjuste
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioAnulacionDocumentoAjuste", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioAnulacionDocumentoAjuste As solicitudAnulacion
    End Class

    ''' <summary>
    ''' The cancellation reply shares the element name and type of every other adjustment reply.
    ''' </summary>
    <MessageContract(WrapperName:="anulacionDocumentoAjusteResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class anulacionDocumentoAjusteResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    ''' <summary>
    ''' Wraps the reversion request, whose body adds only the CUF.
    ''' </summary>
    <MessageContract(WrapperName:="reversionAnulacionDocumentoAjuste", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class reversionAnulacionDocumentoAjuste
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudServicioReversionAnulacionDocumentoAjuste", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudServicioReversionAnulacionDocumentoAjuste As solicitudReversionAnulacion
    End Class

    ''' <summary>
    ''' The reversion reply is read the same way as the other adjustment replies.
    ''' </summary>
    <MessageContract(WrapperName:="reversionAnulacionDocumentoAjusteResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class reversionAnulacionDocumentoAjusteResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaServicioFacturacion", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaServicioFacturacion As respuestaRecepcion
    End Class

    ''' <summary>
    ''' Has no body members, so the wrapper element is sent empty.
    ''' </summary>
    <MessageContract(WrapperName:="verificarComunicacion", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarComunicacion
    End Class

    ''' <summary>
    ''' The reply body is a single element named "return".
    ''' </summary>
    <MessageContract(WrapperName:="verificarComunicacionResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarComunicacionResponse
        ''' <summary>
        ''' Brackets let the VB keyword Return be used as the field name that maps to the "return"
        ''' element.
        ''' </summary>
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("return", Form:=XmlSchemaForm.Unqualified)>
        Public [return] As respuestaComunicacion
    End Class

    ''' <summary>
    ''' Each operation has a private interface member that sends the wrapped request over the
    ''' channel, and a public method that hides the wrapping.
    ''' </summary>
    Public Class ServicioFacturacionDocumentoAjusteClient
        Inherits ClientBase(Of ServicioFacturacionDocumentoAjuste)
        Implements ServicioFacturacionDocumentoAjuste

        ''' <summary>
        ''' This is the only constructor, so the caller must always give the binding and the
        ''' endpoint address.
        ''' </summary>
        Public Sub New(binding As System.ServiceModel.Channels.Binding, remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Explicit, private implementation: it frees the public name for the simpler overload
        ''' below while WCF still calls through the interface.
        ''' </summary>
        Private Function ServicioFacturacionDocumentoAjuste_recepcionDocumentoAjuste(request As recepcionDocumentoAjuste) As recepcionDocumentoAjusteResponse Implements ServicioFacturacionDocumentoAjuste.recepcionDocumentoAjuste
            Return MyBase.Channel.recepcionDocumentoAjuste(request)
        End Function

        ''' <summary>
        ''' Puts the request into a new wrapper, calls the private member by casting Me to the
        ''' interface, and returns only RespuestaServicioFacturacion from the reply.
        ''' </summary>
        Public Function recepcionDocumentoAjuste(SolicitudServicioRecepcionDocumentoAjuste As solicitudRecepcionFactura) As respuestaRecepcion
            Dim inValue As New recepcionDocumentoAjuste()
            inValue.SolicitudServicioRecepcionDocumentoAjuste = SolicitudServicioRecepcionDocumentoAjuste
            Return CType(Me, ServicioFacturacionDocumentoAjuste).recepcionDocumentoAjuste(inValue).RespuestaServicioFacturacion
        End Function

        ''' <summary>
        ''' Sends the wrapped status-check request through the channel.
        ''' </summary>
        Private Function ServicioFacturacionDocumentoAjuste_verificacionEstadoDocumentoAjuste(request As verificacionEstadoDocumentoAjuste) As verificacionEstadoDocumentoAjusteResponse Implements ServicioFacturacionDocumentoAjuste.verificacionEstadoDocumentoAjuste
            Return MyBase.Channel.verificacionEstadoDocumentoAjuste(request)
        End Function

        ''' <summary>
        ''' Same wrap, call and unwrap steps, for a status check.
        ''' </summary>
        Public Function verificacionEstadoDocumentoAjuste(SolicitudServicioVerificacionEstadoDocumentoAjuste As solicitudVerificacionEstado) As respuestaRecepcion
            Dim inValue As New verificacionEstadoDocumentoAjuste()
            inValue.SolicitudServicioVerificacionEstadoDocumentoAjuste = SolicitudServicioVerificacionEstadoDocumentoAjuste
            Return CType(Me, ServicioFacturacionDocumentoAjuste).verificacionEstadoDocumentoAjuste(inValue).RespuestaServicioFacturacion
        End Function

        ''' <summary>
        ''' Sends the wrapped cancellation request through the channel.
        ''' </summary>
        Private Function ServicioFacturacionDocumentoAjuste_anulacionDocumentoAjuste(request As anulacionDocumentoAjuste) As anulacionDocumentoAjusteResponse Implements ServicioFacturacionDocumentoAjuste.anulacionDocumentoAjuste
            Return MyBase.Channel.anulacionDocumentoAjuste(request)
        End Function

        ''' <summary>
        ''' Same wrap, call and unwrap steps, for a cancellation.
        ''' </summary>
        Public Function anulacionDocumentoAjuste(SolicitudServicioAnulacionDocumentoAjuste As solicitudAnulacion) As respuestaRecepcion
            Dim inValue As New anulacionDocumentoAjuste()
            inValue.SolicitudServicioAnulacionDocumentoAjuste = SolicitudServicioAnulacionDocumentoAjuste
            Return CType(Me, ServicioFacturacionDocumentoAjuste).anulacionDocumentoAjuste(inValue).RespuestaServicioFacturacion
        End Function

        ''' <summary>
        ''' Sends the wrapped reversion request through the channel.
        ''' </summary>
        Private Function ServicioFacturacionDocumentoAjuste_reversionAnulacionDocumentoAjuste(request As reversionAnulacionDocumentoAjuste) As reversionAnulacionDocumentoAjusteResponse Implements ServicioFacturacionDocumentoAjuste.reversionAnulacionDocumentoAjuste
            Return MyBase.Channel.reversionAnulacionDocumentoAjuste(request)
        End Function

        ''' <summary>
        ''' Same wrap, call and unwrap steps, for reversing a cancellation.
        ''' </summary>
        Public Function reversionAnulacionDocumentoAjuste(SolicitudServicioReversionAnulacionDocumentoAjuste As solicitudReversionAnulacion) As respuestaRecepcion
            Dim inValue As New reversionAnulacionDocumentoAjuste()
            inValue.SolicitudServicioReversionAnulacionDocumentoAjuste = SolicitudServicioReversionAnulacionDocumentoAjuste
            Return CType(Me, ServicioFacturacionDocumentoAjuste).reversionAnulacionDocumentoAjuste(inValue).RespuestaServicioFacturacion
        End Function

        ''' <summary>
        ''' Sends the empty communication-check wrapper.
        ''' </summary>
        Private Function ServicioFacturacionDocumentoAjuste_verificarComunicacion(request As verificarComunicacion) As verificarComunicacionResponse Implements ServicioFacturacionDocumentoAjuste.verificarComunicacion
            Return MyBase.Channel.verificarComunicacion(request)
        End Function

        ''' <summary>
        ''' Needs no argument, since the request wrapper has no fields; it returns the "return"
        ''' member of the reply.
        ''' </summary>
        Public Function verificarComunicacion() As respuestaComunicacion
            Dim inValue As New verificarComunicacion()
            Return CType(Me, ServicioFacturacionDocumentoAjuste).verificarComunicacion(inValue).return
        End Function

    End Class

End Namespace
