' Defines XML-serializable request and response data classes whose elements are unqualified and
' placed in a fixed order. The abstract model class and its abstract subclass modelDto carry
' XmlInclude lists, so XmlSerializer recognises the listed derived types when they are reached
' through either base. solicitudCufdMasivo holds a batch request whose datosSolicitud array holds
' solicitudListaCufdDto entries. Every property setter stores its value and then raises
' PropertyChanged with the property's own name. Each class keeps its own event and raise helper,
' because the two request classes do not inherit from model.
#Disable Warning BC42105 ' Se quita valor devuelto de la funci贸n porque la llamada se usa como una instrucci贸n
#Disable Warning BC42106 ' Se quita valor devuelto de la funci贸n porque la llamada se usa como una instrucci贸n
Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization

Namespace FactElectCodigos

    ''' <remarks/>
    <Serializable()>
    <System.Diagnostics.DebuggerStepThrough()>
    <System.ComponentModel.DesignerCategory("code")>
    <System.Xml.Serialization.XmlType(Namespace:="https://siat.impuestos.gob.bo/")>
    <System.Xml.Serialization.XmlInclude(GetType(modelDto))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaCufdMasivo))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaCuis))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaCufd))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaCuisMasivo))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaConfiguracion))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaNotificaRevocado))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaVerificarNit))>
    <System.Xml.Serialization.XmlInclude(GetType(mensajeServicio))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaComunicacion))>
    <GeneratedCode("System.Xml", "4.8.9037.0")>
    Public MustInherit Class model
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Declared once here for every class derived from model, which raises it only through
        ''' RaisePropertyChanged, because a VB event can only be raised directly inside the class
        ''' that declares it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected so that derived classes can notify listeners; with no subscribers the call
        ''' does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            ' PropertyChangedEvent is the implicit delegate field behind the event; reading it
            ' once into a local means a handler removed between the check and the call cannot turn
            ' the call into a null reference.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <remarks/>
    <Serializable()>
    <System.Diagnostics.DebuggerStepThrough()>
    <System.ComponentModel.DesignerCategory("code")>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaCufdMasivo))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaCuis))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaCufd))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaCuisMasivo))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaConfiguracion))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaNotificaRevocado))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaVerificarNit))>
    <System.Xml.Serialization.XmlInclude(GetType(mensajeServicio))>
    <System.Xml.Serialization.XmlInclude(GetType(respuestaComunicacion))>
    <GeneratedCode("System.Xml", "4.8.9037.0")>
    <System.Xml.Serialization.XmlType(Namespace:="https://siat.impuestos.gob.bo/")>
    Public MustInherit Class modelDto
        Inherits model
    End Class

    ''' <remarks/>
    <Serializable()>
    <System.Diagnostics.DebuggerStepThrough()>
    <System.ComponentModel.DesignerCategory("code")>
    <System.Xml.Serialization.XmlType(Namespace:="https://siat.impuestos.gob.bo/")>
    <GeneratedCode("System.Xml", "4.8.9037.0")>
    Partial Public Class solicitudListaCufdDto
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Stays 0 until set, and is written only when codigoPuntoVentaFieldSpecified is True.
        ''' </summary>
        Private codigoPuntoVentaField As Integer

        ''' <summary>
        ''' Backs codigoPuntoVentaSpecified, which XmlSerializer consults by naming convention: when
        ''' False, no codigoPuntoVenta element is written, whatever value it holds.
        ''' </summary>
        Private codigoPuntoVentaFieldSpecified As Boolean

        ''' <summary>
        ''' Has no Specified companion, so it is always serialized and appears as 0 if never
        ''' assigned.
        ''' </summary>
        Private codigoSucursalField As Integer

        ''' <summary>
        ''' When this is Nothing, XmlSerializer writes no cuis element at all, rather than an empty
        ''' one.
        ''' </summary>
        Private cuisField As String

        ''' <remarks/>
        <System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoPuntoVenta() As Integer
            Get
                Return Me.codigoPuntoVentaField
            End Get
            Set
                ' The value is not compared with the old one, so assigning an unchanged value
                ' still raises the notification.
                Me.codigoPuntoVentaField = value
                Me.RaisePropertyChanged("codigoPuntoVenta")
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlIgnore()>
        Public Property codigoPuntoVentaSpecified() As Boolean
            Get
                ' XmlIgnore on this property keeps the flag out of the XML; it only decides
                ' whether codigoPuntoVenta is written.
                Return Me.codigoPuntoVentaFieldSpecified
            End Get
            Set
                ' Setting the value does not turn this flag on; callers must set it themselves for
                ' the value to reach the XML.
                Me.codigoPuntoVentaFieldSpecified = value
                Me.RaisePropertyChanged("codigoPuntoVentaSpecified")
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoSucursal() As Integer
            Get
                Return Me.codigoSucursalField
            End Get
            Set
                ' Order 1 places this element between codigoPuntoVenta and cuis in every
                ' serialized entry.
                Me.codigoSucursalField = value
                Me.RaisePropertyChanged("codigoSucursal")
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>
        Public Property cuis() As String
            Get
                Return Me.cuisField
            End Get
            Set
                ' The string is stored as given; length and format are not checked here.
                Me.cuisField = value
                Me.RaisePropertyChanged("cuis")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Duplicates the helper in model because this class has its own event and no base class.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing and the call is skipped.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

    ''' <remarks/>
    <Serializable()>
    <System.Diagnostics.DebuggerStepThrough()>
    <System.ComponentModel.DesignerCategory("code")>
    <System.Xml.Serialization.XmlType(Namespace:="https://siat.impuestos.gob.bo/")>
    <GeneratedCode("System.Xml", "4.8.9037.0")>
    Partial Public Class solicitudCufdMasivo
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The Order values 0 to 4 on this class fix the element sequence as codigoAmbiente,
        ''' codigoModalidad, codigoSistema, datosSolicitud and then nit.
        ''' </summary>
        Private codigoAmbienteField As Integer

        Private codigoModalidadField As Integer

        Private codigoSistemaField As String

        ''' <summary>
        ''' XmlElement on an array means no wrapper element: each entry is written as its own
        ''' sibling datosSolicitud element, for example three entries give three consecutive
        ''' datosSolicitud elements.
        ''' </summary>
        Private datosSolicitudField() As solicitudListaCufdDto

        ''' <summary>
        ''' A Long rather than an Integer, and it has no Specified flag, so it is always written
        ''' last and is 0 when unset.
        ''' </summary>
        Private nitField As Long

        ''' <remarks/>
        <System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoAmbiente() As Integer
            Get
                Return Me.codigoAmbienteField
            End Get
            Set
                Me.codigoAmbienteField = value
                Me.RaisePropertyChanged("codigoAmbiente")
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>
        Public Property codigoModalidad() As Integer
            Get
                Return Me.codigoModalidadField
            End Get
            Set
                Me.codigoModalidadField = value
                Me.RaisePropertyChanged("codigoModalidad")
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>
        Public Property codigoSistema() As String
            Get
                Return Me.codigoSistemaField
            End Get
            Set
                ' A Nothing value leaves out the codigoSistema element.
                Me.codigoSistemaField = value
                Me.RaisePropertyChanged("codigoSistema")
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlElement("datosSolicitud", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>
        Public Property datosSolicitud() As solicitudListaCufdDto()
            Get
                Return Me.datosSolicitudField
            End Get
            Set
                ' Notifies only when the array itself is replaced; changing an element inside it
                ' raises nothing on this object, although each entry raises its own events.
                Me.datosSolicitudField = value
                Me.RaisePropertyChanged("datosSolicitud")
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>
        Public Property nit() As Long
            Get
                Return Me.nitField
            End Get
            Set
                ' Always set before the notification, so handlers reading nit see the new value.
                Me.nitField = value
                Me.RaisePropertyChanged("nit")
            End Set
        End Property

        ''' <summary>
        ''' Independent of the event in model, since this class implements INotifyPropertyChanged
        ''' directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(propertyName As String)
            ' Read into a local for the same reason as in model, so that an unsubscribe that
            ' happens concurrently cannot null the delegate between the test and the call.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
#Enable Warning BC42106 ' Se quita valor devuelto de la funci贸n porque la llamada se usa como una instrucci贸n
#Enable Warning BC42105 ' Se quita valor devuelto de la funci贸n porque la llamada se usa como una instrucci贸n
