Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace FactElectCodigos

    <ServiceContract([Namespace]:="https://siat.impuestos.gob.bo/", ConfigurationName:="FactElectCodigos.ServicioFacturacionOperaciones")>
    Public Interface ServicioFacturacionOperaciones
        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function registroEventoSignificativo(request As registroEventoSignificativo) As registroEventoSignificativoResponse

        <OperationContract(Action:="", ReplyAction:="*"), XmlSerializerFormat(SupportFaults:=True), ServiceKnownType(GetType(model))>
        Function consultaEventoSignificativo(request As consultaEventoSignificativo) As consultaEventoSignificativoResponse

    End Interface

    <MessageContract(WrapperName:="registroEventoSignificativo", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class registroEventoSignificativo
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudEventoSignificativo", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudEventoSignificativo As solicitudEventoSignificativo
    End Class

    <MessageContract(WrapperName:="registroEventoSignificativoResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class registroEventoSignificativoResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaEventos", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaEventos As respuestaListaEventos
    End Class

    <MessageContract(WrapperName:="consultaEventoSignificativo", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class consultaEventoSignificativo
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("SolicitudConsultaEvento", Form:=XmlSchemaForm.Unqualified)>
        Public SolicitudConsultaEvento As solicitudConsultaEvento
    End Class

    <MessageContract(WrapperName:="consultaEventoSignificativoResponse", WrapperNamespace:="https://siat.impuestos.gob.bo/", IsWrapped:=True)>
    Public Class consultaEventoSignificativoResponse
        <MessageBodyMember([Namespace]:="https://siat.impuestos.gob.bo/", Order:=0), XmlElement("RespuestaListaEventos", Form:=XmlSchemaForm.Unqualified)>
        Public RespuestaListaEventos As respuestaListaEventos
    End Class

    Public Class ServicioFacturacionOperacionesClient
        Inherits ClientBase(Of ServicioFacturacionOperaciones)
        Implements ServicioFacturacionOperaciones

        Public Sub New(binding As System.ServiceModel.Channels.Binding, remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Private Function ServicioFacturacionOperaciones_registroEventoSignificativo(request As registroEventoSignificativo) As registroEventoSignificativoResponse Implements ServicioFacturacionOperaciones.registroEventoSignificativo
            Return MyBase.Channel.registroEventoSignificativo(request)
        End Function

        Public Function registroEventoSignificativo(SolicitudEventoSignificativo As solicitudEventoSignificativo) As respuestaListaEventos
            Dim inValue As New registroEventoSignificativo()
            inValue.SolicitudEventoSignificativo = SolicitudEventoSignificativo
            Return CType(Me, ServicioFacturacionOperaciones).registroEventoSignificativo(inValue).RespuestaListaEventos
        End Function

        Private Function ServicioFacturacionOperaciones_consultaEventoSignificativo(request As consultaEventoSignificativo) As consultaEventoSignificativoResponse Implements ServicioFacturacionOperaciones.consultaEventoSignificativo
            Return MyBase.Channel.consultaEventoSignificativo(request)
        End Function

        Public Function consultaEventoSignificativo(SolicitudConsultaEvento As solicitudConsultaEvento) As respuestaListaEventos
            Dim inValue As New consultaEventoSignificativo()
            inValue.SolicitudConsultaEvento = SolicitudConsultaEvento
            Return CType(Me, ServicioFacturacionOperaciones).consultaEventoSignificativo(inValue).RespuestaListaEventos
        End Function

    End Class

End Namespace
