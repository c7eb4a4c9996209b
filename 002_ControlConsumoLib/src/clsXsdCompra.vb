''' <summary>
''' Schemas of the purchase-sale invoice XML (computerised and electronic) that clsCreateXMLFactura
''' writes: header (cabecera), one or more lines (detalle) and, for the electronic one, the signature.
''' </summary>
Public Class clsXsdCompra
    ''' <summary>
    ''' Each entry is "name:xsdType", with a trailing "?" for a nillable field. Because the schema
    ''' is an xs:sequence, the array order is the order the elements must appear in. No minOccurs is
    ''' set, so every field must be present, even when nil.
    ''' </summary>
    Private Shared ReadOnly Cabecera As String() = {"nitEmisor:long", "razonSocialEmisor:string", "municipio:string", "telefono:string?",
        "numeroFactura:long", "cuf:string", "cufd:string", "codigoSucursal:integer", "direccion:string", "codigoPuntoVenta:integer?",
        "fechaEmision:dateTime", "nombreRazonSocial:string?", "codigoTipoDocumentoIdentidad:integer", "numeroDocumento:string",
        "complemento:string?", "codigoCliente:string", "codigoMetodoPago:integer", "numeroTarjeta:long?", "montoTotal:decimal",
        "montoTotalSujetoIva:decimal", "codigoMoneda:integer", "tipoCambio:decimal", "montoTotalMoneda:decimal", "montoGiftCard:decimal?",
        "descuentoAdicional:decimal?", "codigoExcepcion:integer?", "cafc:string?", "leyenda:string", "usuario:string", "codigoDocumentoSector:integer"}
    ''' <summary>
    ''' Uses the same format as the header. Each detalle element of the invoice must follow this
    ''' order.
    ''' </summary>
    Private Shared ReadOnly Detalle As String() = {"actividadEconomica:string", "codigoProductoSin:long", "codigoProducto:string", "descripcion:string",
        "cantidad:decimal", "unidadMedida:integer", "precioUnitario:decimal", "montoDescuento:decimal?", "subTotal:decimal",
        "numeroSerie:string?", "numeroImei:string?"}

    Public Function xsdComputarizadaCompraVenta() As String
        ' The signature fragment is empty, so the sequence ends after the detalle lines.
        Return Esquema("facturaComputarizadaCompraVenta", "")
    End Function
    Public Function xsdElectronicaCompraVenta() As String
        ' Appends one required element from the XML digital-signature namespace. processContents
        ' skip means its contents are not validated.
        Return Esquema("facturaElectronicaCompraVenta", "<xs:any namespace=""http://www.w3.org/2000/09/xmldsig#"" processContents=""skip""/>")
    End Function

    ''' <summary>
    ''' The root holds one cabecera, one or more detalle, then the signature fragment. There is no
    ''' targetNamespace, so the elements must be in no namespace.
    ''' </summary>
    Private Shared Function Esquema(raiz As String, firma As String) As String
        Return "<?xml version=""1.0"" encoding=""UTF-8""?><xs:schema xmlns:xs=""http://www.w3.org/2001/XMLSchema"" elementFormDefault=""qualified"">" &
            "<xs:element name=""" & raiz & """><xs:complexType><xs:sequence>" &
            "<xs:element name=""cabecera"">" & Campos(Cabecera) & "</xs:element>" &
            "<xs:element name=""detalle"" maxOccurs=""unbounded"">" & Campos(Detalle) & "</xs:element>" & firma &
            "</xs:sequence></xs:complexType></xs:element></xs:schema>"
    End Function
    ' "nombre:tipo", with "?" when the value may come as xsi:nil.
    Private Shared Function Campos(lista As String()) As String
        Dim sb As New Text.StringBuilder("<xs:complexType><xs:sequence>")
        For Each c As String In lista
            ' For "telefono:string?", trimming and splitting gives {"telefono","string"}. The
            ' untrimmed c still ends in "?", so the output is <xs:element name="telefono"
            ' type="xs:string" nillable="true"/>.
            Dim p As String() = c.TrimEnd("?"c).Split(":"c)
            sb.Append("<xs:element name=""" & p(0) & """ type=""xs:" & p(1) & """" & If(c.EndsWith("?"), " nillable=""true""", "") & "/>")
        Next
        Return sb.Append("</xs:sequence></xs:complexType>").ToString
    End Function
End Class
