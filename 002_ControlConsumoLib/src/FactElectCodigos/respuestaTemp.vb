' Defines two XML-serializable data classes: respuestaCufdMasivo holds an array of
' respuestaListaRegistroCufdSoapDto entries, a message array and a transaccion flag, and each
' entry carries its own codes, date, message array and flag. XmlSerializer maps each property to
' an unqualified child element, in the sequence set by Order, under the namespace given in
' XmlTypeAttribute. The companion Specified properties tell it whether an optional value-type
' element is written or was present. Every setter stores the value first and then raises a change
' notification that names the property, so listeners see each assignment.
Namespace FactElectCodigos
<Global.System.SerializableAttribute(),
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),
 Global.System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://siat.impuestos.gob.bo/")>
Partial Public Class respuestaCufdMasivo
    Inherits modelDto

    ''' <summary>
    ''' Backing array for listaRespuestasCufd; it starts as Nothing until assigned, so callers
    ''' should check before iterating.
    ''' </summary>
    Private listaRespuestasCufdField() As respuestaListaRegistroCufdSoapDto

    Private mensajesListField() As mensajeServicio

    Private transaccionField As Boolean

    ''' <summary>
    ''' Paired with transaccionField. When False, the transaccion element is left out on
    ''' serialization. After deserialization it tells whether the element was present, since
    ''' transaccionField alone reads False either way.
    ''' </summary>
    Private transaccionFieldSpecified As Boolean

    ''' <summary>
    ''' Mapped with XmlElement rather than XmlArray, so each entry is written as its own repeated
    ''' listaRespuestasCufd element directly under the parent, with no wrapper. IsNullable lets a
    ''' Nothing entry appear as a nil element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("listaRespuestasCufd", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
    Public Property listaRespuestasCufd() As respuestaListaRegistroCufdSoapDto()

        Get
            Return Me.listaRespuestasCufdField
        End Get

        Set(value As respuestaListaRegistroCufdSoapDto())
            Me.listaRespuestasCufdField = value
            ' Notification comes after the store, so handlers that read the property see the new
            ' array.
            Me.RaisePropertyChanged("listaRespuestasCufd")
        End Set

    End Property

    <System.Xml.Serialization.XmlElementAttribute("mensajesList", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=1)>
    Public Property mensajesList() As mensajeServicio()

        Get
            Return Me.mensajesListField
        End Get

        Set(value As mensajeServicio())
            Me.mensajesListField = value
            Me.RaisePropertyChanged("mensajesList")
        End Set

    End Property

    ''' <summary>
    ''' Orders 0, 1 and 2 fix the element sequence. Once any member has an Order, XmlSerializer
    ''' requires one on every serialized member, so a new property needs the next number.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>
    Public Property transaccion() As Boolean

        Get
            Return Me.transaccionField
        End Get

        Set(value As Boolean)
            Me.transaccionField = value
            Me.RaisePropertyChanged("transaccion")
        End Set

    End Property

    ''' <summary>
    ''' XmlIgnore keeps this flag out of the XML. XmlSerializer links it to transaccion only through
    ''' the name plus Specified, so renaming either property breaks the link.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property transaccionSpecified() As Boolean

        Get
            Return Me.transaccionFieldSpecified
        End Get

        Set(value As Boolean)
            Me.transaccionFieldSpecified = value
            Me.RaisePropertyChanged("transaccionSpecified")
        End Set

    End Property

End Class


''' <summary>
''' Implements INotifyPropertyChanged directly and declares its own event and raiser at the end of
''' the class.
''' </summary>
<Global.System.SerializableAttribute(),
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),
 Global.System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://siat.impuestos.gob.bo/")>
Public Class respuestaListaRegistroCufdSoapDto
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged

    Private codigoField As String

    Private codigoControlField As String

    Private codigoPuntoVentaField As Integer

    ''' <summary>
    ''' codigoPuntoVenta, codigoSucursal and fechaVigencia are value types, so a missing element
    ''' would look the same as 0 or Date.MinValue. Each one gets a Specified flag to tell these
    ''' apart.
    ''' </summary>
    Private codigoPuntoVentaFieldSpecified As Boolean

    Private codigoSucursalField As Integer

    Private codigoSucursalFieldSpecified As Boolean

    Private cuisField As String

    Private direccionField As String

    Private fechaVigenciaField As Date

    Private fechaVigenciaFieldSpecified As Boolean

    Private mensajeServicioListField() As mensajeServicio

    ''' <summary>
    ''' Unlike the outer class's transaccion, this one has no Specified flag. It is always written
    ''' and reads False when the element is absent.
    ''' </summary>
    Private transaccionField As Boolean

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>
    Public Property codigo() As String

        Get
            Return Me.codigoField
        End Get

        Set(value As String)
            Me.codigoField = value
            Me.RaisePropertyChanged("codigo")
        End Set

    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>
    Public Property codigoControl() As String

        Get
            Return Me.codigoControlField
        End Get

        Set(value As String)
            Me.codigoControlField = value
            Me.RaisePropertyChanged("codigoControl")
        End Set

    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>
    Public Property codigoPuntoVenta() As Integer

        Get
            Return Me.codigoPuntoVentaField
        End Get

        Set(value As Integer)
            Me.codigoPuntoVentaField = value
            Me.RaisePropertyChanged("codigoPuntoVenta")
        End Set

    End Property

    ''' <summary>
    ''' Must be set to True by the caller before serializing, or codigoPuntoVenta is omitted even
    ''' when it holds a nonzero value.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property codigoPuntoVentaSpecified() As Boolean

        Get
            Return Me.codigoPuntoVentaFieldSpecified
        End Get

        Set(value As Boolean)
            Me.codigoPuntoVentaFieldSpecified = value
            Me.RaisePropertyChanged("codigoPuntoVentaSpecified")
        End Set

    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>
    Public Property codigoSucursal() As Integer

        Get
            Return Me.codigoSucursalField
        End Get

        Set(value As Integer)
            Me.codigoSucursalField = value
            Me.RaisePropertyChanged("codigoSucursal")
        End Set

    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property codigoSucursalSpecified() As Boolean

        Get
            Return Me.codigoSucursalFieldSpecified
        End Get

        Set(value As Boolean)
            Me.codigoSucursalFieldSpecified = value
            Me.RaisePropertyChanged("codigoSucursalSpecified")
        End Set

    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>
    Public Property cuis() As String

        Get
            Return Me.cuisField
        End Get

        Set(value As String)
            Me.cuisField = value
            Me.RaisePropertyChanged("cuis")
        End Set

    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>
    Public Property direccion() As String

        Get
            Return Me.direccionField
        End Get

        Set(value As String)
            Me.direccionField = value
            Me.RaisePropertyChanged("direccion")
        End Set

    End Property

    ''' <summary>
    ''' Written as an xs:dateTime element by default. When fechaVigenciaSpecified is False, the
    ''' element is dropped whatever this value holds.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>
    Public Property fechaVigencia() As Date

        Get
            Return Me.fechaVigenciaField
        End Get

        Set(value As Date)
            Me.fechaVigenciaField = value
            Me.RaisePropertyChanged("fechaVigencia")
        End Set

    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property fechaVigenciaSpecified() As Boolean

        Get
            Return Me.fechaVigenciaFieldSpecified
        End Get

        Set(value As Boolean)
            Me.fechaVigenciaFieldSpecified = value
            Me.RaisePropertyChanged("fechaVigenciaSpecified")
        End Set

    End Property

    ''' <summary>
    ''' Same inline repeated-element layout as the outer lists. Each entry keeps its own messages,
    ''' separate from the outer mensajesList.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("mensajeServicioList", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=7)>
    Public Property mensajeServicioList() As mensajeServicio()

        Get
            Return Me.mensajeServicioListField
        End Get

        Set(value As mensajeServicio())
            Me.mensajeServicioListField = value
            Me.RaisePropertyChanged("mensajeServicioList")
        End Set

    End Property

    ''' <summary>
    ''' Order 8 is the last in this class's sequence of 0 through 8; the three Specified flags take
    ''' no Order because they are ignored.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>
    Public Property transaccion() As Boolean

        Get
            Return Me.transaccionField
        End Get

        Set(value As Boolean)
            Me.transaccionField = value
            Me.RaisePropertyChanged("transaccion")
        End Set

    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Called by every setter after it stores the value, even when the value is unchanged, so
    ''' listeners get one notification per assignment. RaiseEvent does nothing when no handler is
    ''' attached. It is protected so that derived classes can reuse it.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)

        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))

    End Sub

End Class

End Namespace
