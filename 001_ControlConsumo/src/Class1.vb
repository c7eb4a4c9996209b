' Maps an order XML document onto objects for System.Xml.Serialization.XmlSerializer. PEDIDO is
' the root element, and PEDIDOORDEN is each repeated line item inside it. Both types are nested in
' Class1, so a serializer is built for Class1.PEDIDO, and the outer class holds no state of its
' own. Each public property becomes a child element with the property's exact name, read and
' written through a private backing field with no checks or conversion. On read, the serializer
' fills PEDIDO's scalar fields and turns the repeated ORDEN elements into one PEDIDOORDEN each.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Xml
Imports System.Xml.Serialization
Public Class Class1


    <System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True),
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)>
    Partial Public Class PEDIDO

        ''' <summary>
        ''' The backing fields are plain strings, so order number, time, total and identifiers reach
        ''' callers as the raw element text, with no validation or parsing on load.
        ''' </summary>
        Private oRDER_NOField As String

        Private pLACE_TIMEField As String

        Private oRDER_TOTALField As String

        Private cHECKOUT_METHODField() As String

        Private oRDER_ADDRESS_1Field As String

        Private oRDER_ADDRESS_2Field As String

        Private oRDER_TYPEField As String

        Private dELIVERY_NAMEField As String

        Private dELIVERY_PHONEField As String

        Private oRDER_BILLINGField As String

        Private oRDER_NITField As String

        Private oRDENField() As PEDIDOORDEN

        Public Property ORDER_NO() As String
            Get
                Return Me.oRDER_NOField
            End Get
            Set(value As String)
                Me.oRDER_NOField = value
            End Set
        End Property

        Public Property PLACE_TIME() As String
            Get
                Return Me.pLACE_TIMEField
            End Get
            Set(value As String)
                Me.pLACE_TIMEField = value
            End Set
        End Property

        Public Property ORDER_TOTAL() As String
            Get
                Return Me.oRDER_TOTALField
            End Get
            Set(value As String)
                Me.oRDER_TOTALField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array makes each CHECKOUT_METHOD element a direct, repeated child of
        ''' PEDIDO, with no wrapper list element. For example, two CHECKOUT_METHOD elements give an
        ''' array of length 2 in document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CHECKOUT_METHOD")>
        Public Property CHECKOUT_METHOD() As String()
            Get
                Return Me.cHECKOUT_METHODField
            End Get
            Set(value() As String)
                Me.cHECKOUT_METHODField = value
            End Set
        End Property

        Public Property ORDER_ADDRESS_1() As String
            Get
                Return Me.oRDER_ADDRESS_1Field
            End Get
            Set(value As String)
                Me.oRDER_ADDRESS_1Field = value
            End Set
        End Property

        Public Property ORDER_ADDRESS_2() As String
            Get
                Return Me.oRDER_ADDRESS_2Field
            End Get
            Set(value As String)
                Me.oRDER_ADDRESS_2Field = value
            End Set
        End Property

        Public Property ORDER_TYPE() As String
            Get
                Return Me.oRDER_TYPEField
            End Get
            Set(value As String)
                Me.oRDER_TYPEField = value
            End Set
        End Property

        Public Property DELIVERY_NAME() As String
            Get
                Return Me.dELIVERY_NAMEField
            End Get
            Set(value As String)
                Me.dELIVERY_NAMEField = value
            End Set
        End Property

        Public Property DELIVERY_PHONE() As String
            Get
                Return Me.dELIVERY_PHONEField
            End Get
            Set(value As String)
                Me.dELIVERY_PHONEField = value
            End Set
        End Property

        Public Property ORDER_BILLING() As String
            Get
                Return Me.oRDER_BILLINGField
            End Get
            Set(value As String)
                Me.oRDER_BILLINGField = value
            End Set
        End Property

        Public Property ORDER_NIT() As String
            Get
                Return Me.oRDER_NITField
            End Get
            Set(value As String)
                Me.oRDER_NITField = value
            End Set
        End Property

        ''' <summary>
        ''' As with CHECKOUT_METHOD, each ORDEN child of PEDIDO becomes one PEDIDOORDEN in this
        ''' array, in document order, with no enclosing list element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ORDEN")>
        Public Property ORDEN() As PEDIDOORDEN()
            Get
                Return Me.oRDENField
            End Get
            Set(value() As PEDIDOORDEN)
                Me.oRDENField = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Partial Public Class PEDIDOORDEN

        ''' <summary>
        ''' PEDIDOORDEN has no XmlRoot attribute, so if it is serialized on its own, its root
        ''' element takes the class name rather than ORDEN.
        ''' </summary>
        Private oRDER_NAMEField As String

        Private oPTIONSField As String

        ''' <summary>
        ''' QUANTITY is the only typed member. Its element text must be a valid xsd:decimal such as
        ''' 2 or 1.5, or deserialization throws InvalidOperationException. UNIT_PRICE stays a
        ''' string, so computing a line total means parsing it first.
        ''' </summary>
        Private qUANTITYField As Decimal

        Private uNIT_PRICEField As String

        ''' <summary>
        ''' Typed as Object, so without an xsi:type attribute the serializer stores the element's
        ''' content as an array of XmlNode rather than as a string.
        ''' </summary>
        Private oRDER_NOTEField As Object

        Public Property ORDER_NAME() As String
            Get
                Return Me.oRDER_NAMEField
            End Get
            Set(value As String)
                Me.oRDER_NAMEField = value
            End Set
        End Property

        Public Property OPTIONS() As String
            Get
                Return Me.oPTIONSField
            End Get
            Set(value As String)
                Me.oPTIONSField = value
            End Set
        End Property

        Public Property QUANTITY() As Decimal
            Get
                Return Me.qUANTITYField
            End Get
            Set(value As Decimal)
                Me.qUANTITYField = value
            End Set
        End Property

        Public Property UNIT_PRICE() As String
            Get
                Return Me.uNIT_PRICEField
            End Get
            Set(value As String)
                Me.uNIT_PRICEField = value
            End Set
        End Property

        ''' <summary>
        ''' Callers reading the note must check its runtime type, since the value is whatever the
        ''' serializer produced for the ORDER_NOTE element.
        ''' </summary>
        Public Property ORDER_NOTE() As Object
            Get
                Return Me.oRDER_NOTEField
            End Get
            Set(value As Object)
                Me.oRDER_NOTEField = value
            End Set
        End Property
    End Class

End Class
