' A WCF client for the tax service's codes operations: getting a CUIS, getting a CUFD, verifying a
' tax number, and checking the connection. It follows the same pattern as the other service
' clients: a contract interface, a request and response wrapper class for each operation, and a
' client class that privately forwards wrapped messages to the channel. The public methods take
' the bare request, wrap it, call through the interface and unwrap the reply body. Because this
' namespace is FactElectCodigos, its verificarComunicacion wrapper classes are separate types from
' the ones of the same name in FactElecNotaCredito.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElectCodigos

    ''' <summary>
    ''' ConfigurationName matches this contract to configuration entries, and Namespace puts the
    ''' operations and wrappers in the service's XML namespace.
    ''' </summary>
    <ServiceContract([Namespace]:="https://siat.impuestos.gob.bo/", ConfigurationName:="FactElectCodigos.ServicioFacturacionCodigos")>
    Public Interface ServicioFacturacionCodigos
        ''' <summary>
        ''' An empty action is sent, and ReplyAction "*" accepts a reply with any action;
        ''' XmlSerializer formats the body, and SupportFaults lets fault details be read.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function cuis(request As cuis) As cuisResponse

        ''' <summary>
        ''' Requests a CUFD using the same operation settings.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function cufd(request As cufd) As cufdResponse

        ''' <summary>
        ''' Sends a tax number to be verified.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function verificarNit(request As verificarNit) As verificarNitResponse

        ''' <summary>
        ''' Connection check with an empty request body.
        ''' </summary>
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function verificarComunicacion(request As verificarComunicacion) As verificarComunicacionResponse

    End Interface

    ''' <summary>
    ''' The request goes inside a "cuis" wrapper element, with SolicitudCuis as its unqualified
    ''' child.
    ''' </summary>
    <MessageContract(WrapperName:="cuis", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class cuis
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudCuis", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudCuis As solicitudCuis
    End Class

    ''' <summary>
    ''' The reply body is read from the RespuestaCuis element.
    ''' </summary>
    <MessageContract(WrapperName:="cuisResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class cuisResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaCuis", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaCuis As respuestaCuis
    End Class

    ''' <summary>
    ''' The request goes inside a "cufd" wrapper element, with SolicitudCufd as its child.
    ''' </summary>
    <MessageContract(WrapperName:="cufd", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class cufd
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudCufd", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudCufd As solicitudCufd
    End Class

    ''' <summary>
    ''' The reply body is read from the RespuestaCufd element.
    ''' </summary>
    <MessageContract(WrapperName:="cufdResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class cufdResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaCufd", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaCufd As respuestaCufd
    End Class

    ''' <summary>
    ''' Wraps the tax-number verification request.
    ''' </summary>
    <MessageContract(WrapperName:="verificarNit", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarNit
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudVerificarNit", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudVerificarNit As solicitudVerificarNit
    End Class

    ''' <summary>
    ''' The reply body is read from the RespuestaVerificarNit element.
    ''' </summary>
    <MessageContract(WrapperName:="verificarNitResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarNitResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaVerificarNit", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaVerificarNit As respuestaVerificarNit
    End Class

    ''' <summary>
    ''' Has no body members, so the wrapper is sent empty.
    ''' </summary>
    <MessageContract(WrapperName:="verificarComunicacion", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarComunicacion
    End Class

    ''' <summary>
    ''' The reply body is a single "return" element.
    ''' </summary>
    <MessageContract(WrapperName:="verificarComunicacionResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class verificarComunicacionResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("return", Form:=XmlSchemaForm.Unqualified)>
        Public [return] As respuestaComunicacion
    End Class

    ''' <summary>
    ''' It implements the contract privately and exposes one simpler public method for each
    ''' operation.
    ''' </summary>
    Public Class ServicioFacturacionCodigosClient
        Inherits ClientBase(Of ServicioFacturacionCodigos)
        Implements ServicioFacturacionCodigos

        ''' <summary>
        ''' The only constructor, so the binding and endpoint address must always be given.
        ''' </summary>
        Public Sub New(binding As System.ServiceModel.Channels.Binding, remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Private interface member that sends the wrapped request over the channel.
        ''' </summary>
        Private Function ServicioFacturacionCodigos_cuis(request As cuis) As cuisResponse Implements ServicioFacturacionCodigos.cuis
            Return MyBase.Channel.cuis(request)
        End Function

        ''' <summary>
        ''' Wraps the request, calls through the interface by casting Me, and returns only
        ''' RespuestaCuis.
        ''' </summary>
        Public Function cuis(SolicitudCuis As solicitudCuis) As respuestaCuis
            Dim inValue As New cuis()
            inValue.SolicitudCuis = SolicitudCuis
            Return CType(Me, ServicioFacturacionCodigos).cuis(inValue).RespuestaCuis
        End Function

        ''' <summary>
        ''' Forwards the CUFD wrapper to the channel.
        ''' </summary>
        Private Function ServicioFacturacionCodigos_cufd(request As cufd) As cufdResponse Implements ServicioFacturacionCodigos.cufd
            Return MyBase.Channel.cufd(request)
        End Function

        ''' <summary>
        ''' Same wrap, call and unwrap steps, returning RespuestaCufd.
        ''' </summary>
        Public Function cufd(SolicitudCufd As solicitudCufd) As respuestaCufd
            Dim inValue As New cufd()
            inValue.SolicitudCufd = SolicitudCufd
            Return CType(Me, ServicioFacturacionCodigos).cufd(inValue).RespuestaCufd
        End Function

        ''' <summary>
        ''' Forwards the tax-number wrapper to the channel.
        ''' </summary>
        Private Function ServicioFacturacionCodigos_verificarNit(request As verificarNit) As verificarNitResponse Implements ServicioFacturacionCodigos.verificarNit
            Return MyBase.Channel.verificarNit(request)
        End Function

        ''' <summary>
        ''' Same wrap, call and unwrap steps, returning RespuestaVerificarNit.
        ''' </summary>
        Public Function verificarNit(SolicitudVerificarNit As solicitudVerificarNit) As respuestaVerificarNit
            Dim inValue As New verificarNit()
            inValue.SolicitudVerificarNit = SolicitudVerificarNit
            Return CType(Me, ServicioFacturacionCodigos).verificarNit(inValue).RespuestaVerificarNit
        End Function

        ''' <summary>
        ''' Forwards the empty communication-check wrapper to the channel.
        ''' </summary>
        Private Function ServicioFacturacionCodigos_verificarComunicacion(request As verificarComunicacion) As verificarComunicacionResponse Implements ServicioFacturacionCodigos.verificarComunicacion
            Return MyBase.Channel.verificarComunicacion(request)
        End Function

        ''' <summary>
        ''' Takes no argument and returns the "return" member of the reply.
        ''' </summary>
        Public Function verificarComunicacion() As respuestaComunicacion
            Dim inValue As New verificarComunicacion()
            Return CType(Me, ServicioFacturacionCodigos).verificarComunicacion(inValue).return
        End Function

    End Class

End Namespace
