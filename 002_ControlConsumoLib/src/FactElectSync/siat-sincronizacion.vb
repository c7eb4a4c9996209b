' These XML-serializable response objects are bound to the tax service's XML namespace and used
' for its synchronization calls. An abstract root provides property-change notification.
' respuestaConfiguracion carries a message list and a transaction flag, and each of the three list
' responses inherits these and adds one array of catalog entries. Every setter stores its value
' and then raises PropertyChanged with the property's name. This includes assignments made by
' XmlSerializer while it reads a reply. The XmlInclude attributes on the base types let the
' serializer map an xsi:type name in a reply to the matching derived class.
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace FactElectSync

    ''' <summary>
    ''' The include list names the derived types the serializer may find wherever a model is
    ''' declared. A new response type has to be added here and on every intermediate base it derives
    ''' from, or the serializer will reject it when it is read or written by xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(modelDto)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaComunicacion)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(actividadesDocumentoSectorDto)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(mensajeServicio)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaConfiguracion)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaProductos)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaActividadesDocumentoSector)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaParametricasLeyendas)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaFechaHora)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaActividades)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaParametricas)),
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="https://siat.impuestos.gob.bo/")>
    Public MustInherit Class model
        Implements System.ComponentModel.INotifyPropertyChanged


        ''' <summary>
        ''' Derived setters reach this event only through RaisePropertyChanged, because Visual Basic
        ''' lets only the declaring class use RaiseEvent on an event.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


        ''' <summary>
        ''' There is no equality check before raising, so assigning a property the value it already
        ''' holds still notifies listeners.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent with no attached handlers does nothing, so no null check on the delegate
            ' is needed.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' modelDto adds no members of its own. Its include list is model's list without modelDto
    ''' itself, so the serializer resolves the same derived types whether the declared type is model
    ''' or modelDto.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaComunicacion)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(actividadesDocumentoSectorDto)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(mensajeServicio)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaConfiguracion)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaProductos)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaActividadesDocumentoSector)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaParametricasLeyendas)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaFechaHora)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaActividades)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaParametricas)),
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="https://siat.impuestos.gob.bo/")>
    Public MustInherit Class modelDto
        Inherits model

    End Class


    ''' <summary>
    ''' Unlike its two bases, respuestaConfiguracion is not MustInherit, so it can be instantiated
    ''' for replies that carry only messages and the transaction flag. Its include list covers the
    ''' list responses derived from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaProductos)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaActividadesDocumentoSector)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaParametricasLeyendas)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaFechaHora)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaActividades)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(respuestaListaParametricas)),
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="https://siat.impuestos.gob.bo/")>
    Public Class respuestaConfiguracion
        Inherits modelDto

        Private mensajesListField() As mensajeServicio

        Private transaccionField As Boolean

        Private transaccionFieldSpecified As Boolean

        ''' <summary>
        ''' There is no wrapper element, so each array entry becomes its own mensajesList element.
        ''' IsNullable means a Nothing entry is written as an element marked xsi:nil instead of
        ''' being dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("mensajesList", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property mensajesList() As mensajeServicio()
            Get
                Return Me.mensajesListField
            End Get
            Set(ByVal value() As mensajeServicio)
                Me.mensajesListField = value
                Me.RaisePropertyChanged("mensajesList")
            End Set
        End Property

        ''' <summary>
        ''' The Boolean defaults to False, so on its own this value cannot tell an explicit false
        ''' from an absent element. The paired transaccionSpecified property carries that
        ''' distinction.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>
        Public Property transaccion() As Boolean
            Get
                Return Me.transaccionField
            End Get
            Set(ByVal value As Boolean)
                Me.transaccionField = value
                Me.RaisePropertyChanged("transaccion")
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this property out of the XML. The serializer treats a property named
        ''' transaccion plus "Specified" as the presence flag for transaccion. While it is False,
        ''' the transaccion element is omitted on write, and the serializer sets it to True when it
        ''' reads a transaccion element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property transaccionSpecified() As Boolean
            Get
                Return Me.transaccionFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.transaccionFieldSpecified = value
                Me.RaisePropertyChanged("transaccionSpecified")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' actividadesDto does not derive from model, so it declares its own PropertyChanged event and
    ''' raiser. The Order values fix the element sequence as codigoCaeb, then descripcion, then
    ''' tipoActividad, and a reply with these elements in a different order will not map to the same
    ''' properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="https://siat.impuestos.gob.bo/")>
    Public Class actividadesDto
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The three fields are strings, so activity codes are kept as text exactly as they arrive.
        ''' This preserves any leading zeros.
        ''' </summary>
        Private codigoCaebField As String

        Private descripcionField As String

        Private tipoActividadField As String

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>
        Public Property codigoCaeb() As String
            Get
                Return Me.codigoCaebField
            End Get
            Set(ByVal value As String)
                Me.codigoCaebField = value
                Me.RaisePropertyChanged("codigoCaeb")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>
        Public Property descripcion() As String
            Get
                Return Me.descripcionField
            End Get
            Set(ByVal value As String)
                Me.descripcionField = value
                Me.RaisePropertyChanged("descripcion")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>
        Public Property tipoActividad() As String
            Get
                Return Me.tipoActividadField
            End Get
            Set(ByVal value As String)
                Me.tipoActividadField = value
                Me.RaisePropertyChanged("tipoActividad")
            End Set
        End Property

        ''' <summary>
        ''' This event mirrors the one on model and is raised by every setter in actividadesDto
        ''' through the method below.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Order 0 here ranks only among this class's own elements. XmlSerializer writes and expects
    ''' the inherited mensajesList and transaccion elements first, and then the listaCodigos
    ''' entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="https://siat.impuestos.gob.bo/")>
    Public Class respuestaListaProductos
        Inherits respuestaConfiguracion

        Private listaCodigosField() As productosDto

        ''' <summary>
        ''' Each product entry is a separate listaCodigos element at the same level as the inherited
        ''' elements. A Nothing entry is written with xsi:nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("listaCodigos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property listaCodigos() As productosDto()
            Get
                Return Me.listaCodigosField
            End Get
            Set(ByVal value() As productosDto)
                Me.listaCodigosField = value
                Me.RaisePropertyChanged("listaCodigos")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' respuestaListaActividades reuses the inherited message list and transaction flag. It appends
    ''' its own repeated listaActividades elements after them, each holding one actividadesDto.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="https://siat.impuestos.gob.bo/")>
    Public Class respuestaListaActividades
        Inherits respuestaConfiguracion

        Private listaActividadesField() As actividadesDto

        ''' <summary>
        ''' The serializer maps each listaActividades element to one actividadesDto in this array. A
        ''' null entry is written as an xsi:nil element because IsNullable is set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("listaActividades", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property listaActividades() As actividadesDto()
            Get
                Return Me.listaActividadesField
            End Get
            Set(ByVal value() As actividadesDto)
                Me.listaActividadesField = value
                Me.RaisePropertyChanged("listaActividades")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' respuestaListaParametricas uses the same element name, listaCodigos, as
    ''' respuestaListaProductos. The two classes are siblings, so there is no clash, and the item
    ''' type depends only on which response class the reply is read into.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="https://siat.impuestos.gob.bo/")>
    Public Class respuestaListaParametricas
        Inherits respuestaConfiguracion

        Private listaCodigosField() As parametricasDto

        ''' <summary>
        ''' Changing this element name or its item type breaks the mapping for every reply read into
        ''' respuestaListaParametricas. The name must match the listaCodigos elements the service
        ''' sends.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("listaCodigos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=True, Order:=0)>
        Public Property listaCodigos() As parametricasDto()
            Get
                Return Me.listaCodigosField
            End Get
            Set(ByVal value() As parametricasDto)
                Me.listaCodigosField = value
                Me.RaisePropertyChanged("listaCodigos")
            End Set
        End Property
    End Class

End Namespace
