' Builds the tax office's XML for purchase-sale invoices and credit/debit notes from database
' rows, then checks a saved file before it is sent. Both builders read the issuer's configuration
' row and the user's name. They fill the cabecera element, which Documento creates, through
' Elemento in the exact sequence the schema expects, then append one detalle element per line.
' Guardar signs the document only in the online electronic modality, then writes it to a fresh
' MemoryStream and to a file under Xml. The path comes back in nombreXml, which validarXML later
' reloads.
Imports System.IO
Imports System.Xml

''' <summary>
''' The invoice XML the tax office takes (purchase-sale, computerised or electronic and signed),
''' written to a stream and to a file under Xml\, and its check before sending.
''' </summary>
Public Class clsCreateXMLFactura
    ''' <summary>
    ''' The XML Schema instance namespace is used to declare xmlns:xsi, for the schema location
    ''' attribute and for every xsi:nil flag.
    ''' </summary>
    Private Const XSI As String = "http://www.w3.org/2001/XMLSchema-instance"

    ''' <summary>
    ''' Only the online electronic modality gets the electronic root; every other modality value
    ''' produces the computerised root. The root name also names the .xsd file referenced by
    ''' Documento.
    ''' </summary>
    Private Shared Function Raiz(codigoModalidad As Integer) As String
        Return If(codigoModalidad = clsFactElecConfig.FactModalidades.ElectronicaEnLinea, "facturaElectronicaCompraVenta", "facturaComputarizadaCompraVenta")
    End Function

    ''' <summary>
    ''' Writes the invoice of the order visitaID (the lines paid under agruparPagoID when it is
    ''' above 0, or the given detalle) to ms and to Xml\(rutaContingencia or cuf).xml, whose path
    ''' goes back in nombreXml.
    ''' </summary>
    Public Function crearXMLcompraVentaComputarizada(codigoDocumentoSector As Integer, codigoModalidad As Integer, ByRef ms As MemoryStream, ByRef nombreXml As String,
            cuf As String, cufd As String, codigoSucursal As Integer, nitEmisor As Long, fechaEmision As Date, nombreRazonSocial As String, numeroDocumento As String,
            complemento As String, montoTotal As Double, montoIce As Double, numeroFactura As Long, usuarioID As Integer, visitaID As Integer, detalle As DataTable,
            agruparPagoID As Integer, facturandoAnticipadamente As Boolean, codigoPuntoVenta As Integer, rutaContingencia As String, montoGiftCard As Double, cafc As String,
            descuentoAdicional As Double, tipoDocumentoIdentidad As Integer, enContingencia As Boolean, leyenda As String, nitVerificado As Boolean,
            ByRef errorXml As String, sinMensajes As Boolean) As Boolean
        Try
            ' A caller-supplied table must carry the columns ActividadSIN, CodigoSIN, ProductoID,
            ' Nombre, Cantidad, unidadSIN and PrecioUnit, just as DetalleVisita returns them.
            If detalle Is Nothing Then detalle = DetalleVisita(visitaID, agruparPagoID)
            ' Rows(0) throws when the configuration row is missing; the Catch then returns False
            ' with the message in errorXml.
            Dim emisor As DataRow = BD.ConsultaVer("select RazonSocial, Municipio, Telefono, Direccion from FactElectConfiguracion where ConfiguracionID = @id",
                                                   New Dictionary(Of String, Object) From {{"id", VariableGeneral.gConfiguracionID}}).Rows(0)
            Dim usuario As DataTable = BD.ConsultaVer("select Nombre from Meseros where MeseroID = @id", New Dictionary(Of String, Object) From {{"id", usuarioID}})

            Dim doc As XmlDocument = Documento(Raiz(codigoModalidad))
            Dim root As XmlElement = doc.DocumentElement
            ' Header elements are appended in call order, and that order is their order in the
            ' file, so the calls below must follow the schema's sequence.
            Dim cab As XmlElement = root("cabecera")
            Dim c = Sub(nombre As String, valor As Object) Elemento(cab, nombre, valor)
            c("nitEmisor", nitEmisor)
            c("razonSocialEmisor", emisor("RazonSocial"))
            c("municipio", emisor("Municipio"))
            c("telefono", emisor("Telefono"))
            c("numeroFactura", numeroFactura)
            c("cuf", cuf)
            c("cufd", cufd)
            c("codigoSucursal", codigoSucursal)
            c("direccion", emisor("Direccion"))
            c("codigoPuntoVenta", codigoPuntoVenta)
            c("fechaEmision", fechaEmision.ToString("yyyy-MM-ddTHH:mm:ss.fff"))
            c("nombreRazonSocial", nombreRazonSocial)
            c("codigoTipoDocumentoIdentidad", tipoDocumentoIdentidad)
            c("numeroDocumento", numeroDocumento)
            ' An empty or Nothing complemento is written as an xsi:nil element instead of an empty
            ' one.
            c("complemento", If(String.IsNullOrEmpty(complemento), Nothing, complemento))
            c("codigoCliente", numeroDocumento)
            ' Payment method, currency and exchange rate are fixed at 1, which is why
            ' montoTotalMoneda simply repeats montoTotal.
            c("codigoMetodoPago", 1)
            c("numeroTarjeta", Nothing)
            c("montoTotal", Monto(montoTotal))
            ' The gift card amount is taken out of the taxable base: a 150 total with a 50 gift
            ' card writes 100.00.
            c("montoTotalSujetoIva", Monto(montoTotal - montoGiftCard))
            c("codigoMoneda", 1)
            c("tipoCambio", 1)
            c("montoTotalMoneda", Monto(montoTotal))
            c("montoGiftCard", If(montoGiftCard > 0, Monto(montoGiftCard), Nothing))
            c("descuentoAdicional", Monto(descuentoAdicional))
            ' The exception code is 1 only for document type 5 with an unverified NIT, and 0 in
            ' every other case.
            c("codigoExcepcion", If(tipoDocumentoIdentidad = 5 And Not nitVerificado, 1, 0))
            ' cafc is written only in contingency and only when it is not empty; otherwise the
            ' element is nil.
            c("cafc", If(enContingencia AndAlso Not String.IsNullOrEmpty(cafc), cafc, Nothing))
            c("leyenda", leyenda)
            ' Falls back to the numeric user id when no waiter row matches.
            c("usuario", If(usuario.Rows.Count > 0, usuario.Rows(0)(0), usuarioID))
            c("codigoDocumentoSector", codigoDocumentoSector)

            For Each r As DataRow In detalle.Rows
                Dim det As XmlElement = doc.CreateElement("detalle")
                root.AppendChild(det)
                Dim d = Sub(nombre As String, valor As Object) Elemento(det, nombre, valor)
                d("actividadEconomica", r("ActividadSIN"))
                d("codigoProductoSin", r("CodigoSIN"))
                d("codigoProducto", r("ProductoID"))
                d("descripcion", r("Nombre"))
                d("cantidad", Monto(r("Cantidad")))
                d("unidadMedida", VariableGeneral.NZ(r("unidadSIN"), 58))
                d("precioUnitario", Monto(r("PrecioUnit")))
                d("montoDescuento", Monto(0))
                ' Lines carry no discount of their own. The subtotal is quantity times price
                ' rounded to two places, so 2 × 17.25 writes 34.50.
                d("subTotal", Monto(Math.Round(r("Cantidad") * r("PrecioUnit"), 2)))
                d("numeroSerie", Nothing)
                d("numeroImei", Nothing)
            Next

            ' The file is named after rutaContingencia when that is not empty, otherwise after the
            ' cuf. A Nothing rutaContingencia throws here and ends up in the Catch.
            Return Guardar(doc, codigoModalidad, ms, nombreXml, If(rutaContingencia.Length > 0, rutaContingencia, cuf), errorXml, sinMensajes)
        Catch ex As Exception
            ' Any failure, database errors included, is reported only through errorXml and False,
            ' and ms and nombreXml may be left untouched.
            errorXml = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the credit/debit note notaID on the invoice cufFactura: the invoice's lines (the
    ''' order's, or detalle) and the lines returned (DebitoCreditoDetalle), to ms and to
    ''' Xml\(rutaContingencia or cuf).xml.
    ''' </summary>
    Public Function crearXMLnotaDebitoCredito(documentoSectorFactura As Integer, codigoModalidad As Integer, ByRef ms As MemoryStream, ByRef nombreXml As String,
            cuf As String, cufFactura As String, cufd As String, codigoSucursal As Integer, nitEmisor As Long, fechaFactura As Date, fechaEmision As Date,
            nombreRazonSocial As String, numeroDocumento As String, complemento As String, montoFactura As Double, montoDevuelto As Double, numeroFactura As Long,
            numeroNota As Long, usuarioID As Integer, visitaID As Integer, detalle As DataTable, agruparPagoID As Integer, codigoPuntoVenta As Integer,
            rutaContingencia As String, descuento As Double, tipoDocumentoIdentidad As Integer, enContingencia As Boolean, leyenda As String, nitVerificado As Boolean,
            notaID As Integer, ByRef errorXml As String) As Boolean
        Try
            If detalle Is Nothing Then detalle = DetalleVisita(visitaID, agruparPagoID)
            ' Returned lines are joined to their account line and product so they share the
            ' columns Linea reads, and they are ordered by account line id.
            Dim devueltos As DataTable = BD.ConsultaVer("select d.ProductoID, n.Cantidad, n.SubTotal, n.Descuento, p.Nombre, p.ActividadSIN, p.CodigoSIN, p.unidadSIN from DebitoCreditoDetalle n " &
                "inner join DetalleCuenta d on d.ID = n.DetalleCuentaID inner join Productos p on p.ID = d.ProductoID where n.DebitoCreditoID = @nota order by d.ID",
                New Dictionary(Of String, Object) From {{"nota", notaID}})
            Dim emisor As DataRow = BD.ConsultaVer("select RazonSocial, Municipio, Telefono, Direccion from FactElectConfiguracion where ConfiguracionID = @id",
                                                   New Dictionary(Of String, Object) From {{"id", VariableGeneral.gConfiguracionID}}).Rows(0)
            Dim usuario As DataTable = BD.ConsultaVer("select Nombre from Meseros where MeseroID = @id", New Dictionary(Of String, Object) From {{"id", usuarioID}})
            Dim doc As XmlDocument = Documento(If(codigoModalidad = clsFactElecConfig.FactModalidades.ElectronicaEnLinea, "notaFiscalElectronicaCreditoDebito", "notaFiscalComputarizadaCreditoDebito"))
            Dim root As XmlElement = doc.DocumentElement
            Dim cab As XmlElement = root("cabecera")
            Dim c = Sub(nombre As String, valor As Object) Elemento(cab, nombre, valor)
            c("nitEmisor", nitEmisor)
            c("razonSocialEmisor", emisor("RazonSocial"))
            c("municipio", emisor("Municipio"))
            c("telefono", emisor("Telefono"))
            ' A note is numbered by numeroNotaCreditoDebito, while the original invoice's number,
            ' cuf and date follow as references.
            c("numeroNotaCreditoDebito", numeroNota)
            c("cuf", cuf)
            c("cufd", cufd)
            c("codigoSucursal", codigoSucursal)
            c("direccion", emisor("Direccion"))
            c("codigoPuntoVenta", codigoPuntoVenta)
            c("fechaEmision", fechaEmision.ToString("yyyy-MM-ddTHH:mm:ss.fff"))
            c("nombreRazonSocial", nombreRazonSocial)
            c("codigoTipoDocumentoIdentidad", tipoDocumentoIdentidad)
            c("numeroDocumento", numeroDocumento)
            c("complemento", If(String.IsNullOrEmpty(complemento), Nothing, complemento))
            c("codigoCliente", numeroDocumento)
            c("numeroFactura", numeroFactura)
            c("numeroAutorizacionCuf", cufFactura)
            c("fechaEmisionFactura", fechaFactura.ToString("yyyy-MM-ddTHH:mm:ss.fff"))
            c("montoTotalOriginal", Monto(montoFactura))
            c("montoTotalDevuelto", Monto(montoDevuelto))
            c("montoDescuentoCreditoDebito", If(descuento > 0, Monto(descuento), Nothing))
            ' The credit/debit amount is 13% of the returned amount, rounded to two places: 80
            ' returned gives 10.40.
            c("montoEfectivoCreditoDebito", Monto(Math.Round(montoDevuelto * 0.13, 2)))
            c("codigoExcepcion", If(tipoDocumentoIdentidad = 5 And Not nitVerificado, 1, 0))
            c("leyenda", leyenda)
            c("usuario", If(usuario.Rows.Count > 0, usuario.Rows(0)(0), usuarioID))
            ' The sector written is always the credit/debit note sector.
            c("codigoDocumentoSector", CInt(clsFactElecConfig.FactSectores.NotaDebitoCredito))

            For Each r As DataRow In detalle.Rows
                ' The invoice's original lines go in as transaction code 1, with no discount.
                Linea(root, r, r("Cantidad"), r("PrecioUnit"), 0, Math.Round(r("Cantidad") * r("PrecioUnit"), 2), 1)
            Next
            For Each r As DataRow In devueltos.Rows
                ' Returned lines use code 2, and their unit price is rebuilt from subtotal plus
                ' discount: subtotal 45 with discount 5 on quantity 2 gives 25.00. validarXML sums
                ' only these code-2 lines.
                Linea(root, r, r("Cantidad"), (r("SubTotal") + r("Descuento")) / r("Cantidad"), r("Descuento"), r("SubTotal"), 2)
            Next
            ' Notes always pass sinMensajes as False to Guardar.
            Return Guardar(doc, codigoModalidad, ms, nombreXml, If(rutaContingencia.Length > 0, rutaContingencia, cuf), errorXml, False)
        Catch ex As Exception
            errorXml = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one detalle element in the schema's field order, ending with the transaction code
    ''' that separates original lines from returned ones.
    ''' </summary>
    Private Shared Sub Linea(root As XmlElement, r As DataRow, cantidad As Double, precio As Double, descuento As Double, subTotal As Double, transaccion As Integer)
        Dim det As XmlElement = root.OwnerDocument.CreateElement("detalle")
        root.AppendChild(det)
        Dim d = Sub(nombre As String, valor As Object) Elemento(det, nombre, valor)
        d("actividadEconomica", r("ActividadSIN"))
        d("codigoProductoSin", r("CodigoSIN"))
        d("codigoProducto", r("ProductoID"))
        d("descripcion", r("Nombre"))
        d("cantidad", Monto(cantidad))
        d("unidadMedida", VariableGeneral.NZ(r("unidadSIN"), 58))
        d("precioUnitario", Monto(precio))
        d("montoDescuento", Monto(descuento))
        d("subTotal", Monto(subTotal))
        d("codigoDetalleTransaccion", transaccion)
    End Sub

    Private Shared Function Documento(raiz As String) As XmlDocument
        Dim doc As New XmlDocument
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", "UTF-8", "yes"))
        Dim root As XmlElement = doc.CreateElement(raiz)
        root.SetAttribute("xmlns:xsi", XSI)
        ' Setting the attribute with the XSI namespace makes it xsi:noNamespaceSchemaLocation,
        ' pointing at the root name plus ".xsd".
        root.SetAttribute("noNamespaceSchemaLocation", XSI, raiz & ".xsd")
        doc.AppendChild(root)
        ' cabecera is created first and empty, so it precedes every detalle the builders append
        ' later.
        root.AppendChild(doc.CreateElement("cabecera"))
        Return doc
    End Function

    ' Signs it in the electronic modality, then writes it to ms and to Xml\(nombre).xml.
    Private Shared Function Guardar(doc As XmlDocument, codigoModalidad As Integer, ByRef ms As MemoryStream, ByRef nombreXml As String, nombre As String, ByRef errorXml As String, sinMensajes As Boolean) As Boolean
        If codigoModalidad = clsFactElecConfig.FactModalidades.ElectronicaEnLinea Then
            Dim vigencia As DateTime
            ' Signing happens before saving, so both the stream and the file hold the signed
            ' document. If signing fails, nothing is written and the error text is left in
            ' errorXml.
            If Not New ctlFacturaElectronicaAlgoritmo().FirmarXML(doc, errorXml, vigencia, sinMensajes) Then Return False
        End If
        ' The caller's stream is replaced with a new one. After Save its position sits at the end,
        ' so a reader must rewind it; ToArray is not affected.
        ms = New MemoryStream
        doc.Save(ms)
        ' Backslashes become the platform's separator, so a name "lote\abc" is saved as
        ' Xml/lote/abc.xml relative to the working directory. CreateDirectory builds any missing
        ' folders, and WriteAllBytes overwrites an existing file.
        nombreXml = Path.Combine("Xml", nombre.Replace("\"c, Path.DirectorySeparatorChar) & ".xml")
        Directory.CreateDirectory(Path.GetDirectoryName(nombreXml))
        File.WriteAllBytes(nombreXml, ms.ToArray)
        Return True
    End Function

    ''' <summary>
    ''' Checks the written invoice before it is sent: its root, the header fields the tax office
    ''' requires, at least one line, and that the lines less the discount make the total.
    ''' </summary>
    Public Function validarXML(nombreXml As String, ByRef err As String, codigoDocumentoSector As Integer, codigoModalidad As Integer, sinMensajes As Boolean) As Boolean
        Try
            Dim doc As New XmlDocument
            doc.Load(nombreXml)
            Dim root As XmlElement = doc.DocumentElement
            ' The document type is inferred from the root: the note roots start with "nota" and
            ' the invoice roots do not.
            Dim esNota As Boolean = root.LocalName.StartsWith("nota")
            Dim faltan As New List(Of String)
            For Each campo In {"nitEmisor", "razonSocialEmisor", If(esNota, "numeroNotaCreditoDebito", "numeroFactura"), "cuf", "cufd", "fechaEmision", "nombreRazonSocial", "numeroDocumento",
                               If(esNota, "montoTotalDevuelto", "montoTotal"), If(esNota, "numeroAutorizacionCuf", "leyenda"), "codigoDocumentoSector"}
                ' A missing element and a nil or empty one are treated alike, since both give
                ' empty text.
                If String.IsNullOrEmpty(root.SelectSingleNode("cabecera/" & campo)?.InnerText) Then faltan.Add(campo)
            Next
            If faltan.Count > 0 Then err = "Faltan: " & String.Join(", ", faltan) : Return False
            ' For notes only the returned lines (code 2) count toward the total; for invoices
            ' every line counts.
            Dim lineas As XmlNodeList = root.SelectNodes(If(esNota, "detalle[codigoDetalleTransaccion='2']", "detalle"))
            If lineas.Count = 0 Then err = "La factura no tiene detalle" : Return False
            Dim suma As Decimal = 0
            For Each l As XmlNode In lineas
                suma += Decimal.Parse(l.SelectSingleNode("subTotal").InnerText, Globalization.CultureInfo.InvariantCulture)
            Next
            ' The values are parsed with the invariant culture to match Monto's dot decimal
            ' separator. A missing subTotal or total throws and is reported through the Catch.
            Dim total As Decimal = Decimal.Parse(root.SelectSingleNode(If(esNota, "cabecera/montoTotalDevuelto", "cabecera/montoTotal")).InnerText, Globalization.CultureInfo.InvariantCulture)
            Dim descuento As Decimal = If(esNota, 0D, Decimal.Parse(root.SelectSingleNode("cabecera/descuentoAdicional").InnerText, Globalization.CultureInfo.InvariantCulture))
            ' A difference of up to 0.01 is tolerated. Lines of 34.50 and 65.50 with a discount of
            ' 10 pass against a total of 90, while a total of 90.02 fails. Notes compare their
            ' returned lines against montoTotalDevuelto with no discount.
            If Math.Abs(suma - descuento - total) > 0.01D Then err = "El detalle (" & suma & ") menos el descuento (" & descuento & ") no da el total " & total : Return False
            Return True
        Catch ex As Exception
            err = ex.Message
            Return False
        End Try
    End Function

    Private Shared Function DetalleVisita(visitaID As Integer, agruparPagoID As Integer) As DataTable
        ' Only lines whose Borrada is null or 0 are taken, so deleted lines never reach the
        ' invoice.
        Dim sql As String = "select d.ProductoID, d.Cantidad, d.PrecioUnit, p.Nombre, p.ActividadSIN, p.CodigoSIN, p.unidadSIN from DetalleCuenta d inner join Productos p on p.ID = d.ProductoID " &
            "where d.VisitaID = @visita and coalesce(d.Borrada, 0) = 0"
        ' A positive agruparPagoID narrows the lines to those paid under that payment group. The
        ' @pago parameter is always supplied, even when the filter is not added.
        If agruparPagoID > 0 Then sql &= " and d.ID in (select DetalleCuentaID from Pagos where AgruparPagoID = @pago)"
        Return BD.ConsultaVer(sql & " order by d.ID", New Dictionary(Of String, Object) From {{"visita", visitaID}, {"pago", agruparPagoID}})
    End Function

    Private Shared Function Monto(valor As Double) As String
        ' The format gives at least two and at most five decimals with a dot: 12.5 becomes "12.50"
        ' and 1.234567 becomes "1.23457".
        Return valor.ToString("0.00###", Globalization.CultureInfo.InvariantCulture)
    End Function

    ' Empty values are written as xsi:nil, as the tax office's schema asks.
    Private Shared Sub Elemento(padre As XmlElement, nombre As String, valor As Object)
        Dim e As XmlElement = padre.OwnerDocument.CreateElement(nombre)
        ' Both Nothing and DBNull produce an empty element carrying xsi:nil="true", so nulls from
        ' database rows need no check at the call site.
        If valor Is Nothing OrElse IsDBNull(valor) Then
            e.SetAttribute("nil", XSI, "true")
        Else
            e.InnerText = Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture)
        End If
        padre.AppendChild(e)
    End Sub
End Class
