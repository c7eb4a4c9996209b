' Invoices (Facturas): issuing, finding, correcting and the invoice reports.
Public Class ctlFacturas
    ''' <summary>
    ''' Holds the invoice currently loaded. Every getter, update and delete works on its FacturaID,
    ''' so a search, LlenarClase or InsertarFactura must come first.
    ''' </summary>
    Private ReadOnly clsFac As New clsFacturas
    ''' <summary>
    ''' Records which book the loaded invoice came from and is passed to clsFacturas.Tabla. A
    ''' successful Buscar or InsertarFactura sets it, and ModificarFactura, Actualizar and
    ''' eliminarFactura use it to pick the table.
    ''' </summary>
    Private fact2 As Boolean

    Public Function GetFacturaID() As Integer
        Return clsFac._FacturaID
    End Function
    Public Sub SetFacturaID(id As Object)
        ' A null id becomes 0. fact2 is not changed, so the book stays the one from the last load.
        clsFac._FacturaID = VariableGeneral.NZ(id, 0)
    End Sub
    Public Function GetVisitaID() As Integer
        Return clsFac._VisitaID
    End Function
    Public Function getAgruparPagoID() As Integer
        Return clsFac._AgruparPagoID
    End Function
    Public Function GetCodigoID() As Integer
        Return clsFac._CodigoID
    End Function
    Public Function getDocumentoSector() As Integer
        Return clsFac._DocumentoSector
    End Function
    Public Function getEstado() As Integer
        Return clsFac._EstadoSiat
    End Function

    Public Function LlenarClase(Optional factura2 As Boolean = False) As clsFacturas
        ' Reads from the book given by factura2 (the first book by default), not from fact2. When
        ' no row matches, clsFac keeps its previous values. The returned object is the shared
        ' clsFac instance itself.
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM " & clsFacturas.Tabla(factura2) & " WHERE FacturaID=@p0", Prm(clsFac._FacturaID))
        If dt.Rows.Count > 0 Then clsFac.Cargar(dt.Rows(0))
        Return clsFac
    End Function

    Private Function Buscar(factura2 As Boolean, where As String, ParamArray valores() As Object) As Boolean
        ' The newest match comes first (highest FacturaID). The values are bound by position to
        ' @p0, @p1 and so on in the where text.
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM " & clsFacturas.Tabla(factura2) & " WHERE " & where & " ORDER BY FacturaID DESC", Prm(valores))
        ' On no match, neither fact2 nor the loaded invoice changes.
        If dt.Rows.Count = 0 Then Return False
        fact2 = factura2
        clsFac.Cargar(dt.Rows(0))
        Return True
    End Function
    ' The valid invoice of an account (in the second book with factura2).
    Public Function buscarPorVisitaID(visitaID As Integer, factura2 As Boolean) As Boolean
        ' Invoices with Anulada 1 are skipped, and a null Anulada counts as valid.
        Return Buscar(factura2, "VisitaID=@p0 AND COALESCE(Anulada,0)=0", visitaID)
    End Function
    ' The last invoice of an account, annulled or not; factura2 tells which book it is in.
    Public Function buscarPorVisitaIDConAnulada(visitaID As Integer, ByRef factura2 As Boolean) As Boolean
        factura2 = False
        ' The first book is searched first, so when both books hold an invoice for the account,
        ' the first-book one is returned.
        If Buscar(False, "VisitaID=@p0", CInt(visitaID)) Then Return True
        factura2 = Buscar(True, "VisitaID=@p0", CInt(visitaID))
        Return factura2
    End Function
    Public Function buscarPorNro(nroFactura As Object) As Boolean
        ' Searches the first book only; a null number becomes 0 before the CLng conversion.
        Return Buscar(False, "NroFactura=@p0", CLng(VariableGeneral.NZ(nroFactura, 0)))
    End Function
    ' Number of the valid invoice of the account (0 if none); factura2 tells whether it is in the second book.
    Public Function visitatieneFactura(visitaID As Integer, ByRef factura2 As Boolean, documentoSector As Object) As Integer
        factura2 = False
        ' Checks the first book, then the second, and returns NroFactura of the one found. The
        ' found invoice stays loaded for later calls.
        If buscarPorVisitaID(visitaID, False) Then Return clsFac._NroFactura
        If buscarPorVisitaID(visitaID, True) Then
            factura2 = True
            Return clsFac._NroFactura
        End If
        Return 0
    End Function
    ' The account of the invoice only in the second book (0 if it has none).
    Public Function visitatieneSoloFactura(visitaID As Integer, ByRef soloFactura As Boolean, documentoSector As Object) As Integer
        soloFactura = buscarPorVisitaID(visitaID, True)
        ' When the second book has a valid invoice for the account, this returns visitaID itself
        ' rather than an invoice number.
        Return If(soloFactura, visitaID, 0)
    End Function

    ' Issues an invoice; its ID is kept (GetFacturaID).
    Public Function InsertarFactura(nit As String, nombre As String, fecha As Date, nroFactura As Long, factura2 As Object, monto As Double, montoICE As Double, visitaID As Integer,
                                    codigoID As Integer, codigo As String, agruparPagoID As Integer, descuento As Double, imprimio As Boolean, montoGiftCard As Double, correo As String,
                                    complemento As String, celular As String, ley As Object, tipoDocumentoID As Integer, fueraLineaID As Integer, cufdID As Integer, documentoSector As Integer) As Boolean
        ' A null factura2 means the first book.
        fact2 = CBool(VariableGeneral.NZ(factura2, False))
        ' Cleared so the check after the insert can tell whether a new ID came back.
        clsFac._FacturaID = 0
        Dim err As String = ""
        ' The values list has 22 parameters and two literals. @p0 to @p20 fill NIT through
        ' DocumentoSector, Anulada and FlagSync start at 0, and @p21, the machine name, fills pc.
        ' ley becomes 0 when null and is then read with Val, so "3" gives 3 and non-numeric text
        ' gives 0.
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,0,0,@p21",
                             clsFacturas.Tabla(fact2) & "(NIT,Nombre,FechaEmision,NroFactura,Monto,MontoICE,VisitaID,CodigoID,Codigo,agruparPagoID,Descuento,Imprimio,montoGiftCard,Correo,Complemento,Celular,LeyID,TipoDocumentoID,fueraLineaid,cufdID,DocumentoSector,Anulada,FlagSync,pc)",
                             clsFac._FacturaID, err,
                             Prm(nit, nombre, fecha, nroFactura, monto, montoICE, visitaID, codigoID, codigo, agruparPagoID, descuento, Bit(imprimio), montoGiftCard, correo, complemento, celular,
                                 CInt(Val(VariableGeneral.NZ(ley, 0))), tipoDocumentoID, fueraLineaID, cufdID, documentoSector.ToString, My.Computer.Name))
        ' A FacturaID still 0 after the insert means no row was created.
        If clsFac._FacturaID = 0 Then Return False
        ' Reloads the new row from the same book so every getter reflects what was stored.
        LlenarClase(fact2)
        Return True
    End Function
    ' Corrects the invoice found (its client, number, code and amounts).
    Public Function ModificarFactura(nit As String, nombre As String, fecha As Date, nroFactura As Object, codigo As String, monto As Double, montoICE As Double, descuento As Double,
                                     codigoID As Integer, ley As String, fueraLineaID As Integer, cufdID As Integer, imprimio As Boolean, montoGiftCard As Double, correo As String, complemento As String) As Boolean
        ' Writes to the loaded invoice in the book of the last load and returns True only when the
        ' call reports 1. The values held in clsFac are not refreshed.
        Return BD.ConsultWithOutAlerts("UPDATE " & clsFacturas.Tabla(fact2) & " SET NIT=@p0, Nombre=@p1, FechaEmision=@p2, NroFactura=@p3, Codigo=@p4, Monto=@p5, MontoICE=@p6, Descuento=@p7, CodigoID=@p8, Correo=@p9, Complemento=@p10, montoGiftCard=@p11 WHERE FacturaID=@p12",
                                       Prm(nit, nombre, fecha, CLng(VariableGeneral.NZ(nroFactura, 0)), codigo, monto, montoICE, descuento, codigoID, correo, complemento, montoGiftCard, clsFac._FacturaID)) = 1
    End Function
    Private Sub Actualizar(campo As String, valor As Object)
        ' campo goes into the statement as a column name, so callers pass fixed names such as
        ' Descuento or EstadoSiat. The table follows fact2.
        BD.ConsultWithOutAlerts("UPDATE " & clsFacturas.Tabla(fact2) & " SET " & campo & "=@p0 WHERE FacturaID=@p1", Prm(valor, clsFac._FacturaID))
    End Sub
    Public Sub UpdateDescuento(descuento As Double)
        Actualizar("Descuento", descuento)
    End Sub
    Public Sub setEstado(estado As Object)
        ' The in-memory state is set first, so getEstado matches the stored value. A null becomes
        ' 0, and text such as "5" is parsed by Val.
        clsFac._EstadoSiat = Val(VariableGeneral.NZ(estado, 0))
        Actualizar("EstadoSiat", clsFac._EstadoSiat)
    End Sub
    Public Sub setContingenciaID(id As Integer)
        Actualizar("fueraLineaid", id)
    End Sub
    Public Sub setcodigoRecepcion(codigo As Object)
        Actualizar("CodigoRecepcion", VariableGeneral.NZ(codigo, "").ToString)
    End Sub
    Public Sub EmailEnviado()
        Actualizar("EmailEnviado", 1)
    End Sub
    Public Sub eliminarFactura()
        ' Deletes the loaded invoice from its book's table.
        BD.ConsultaEliminar(clsFacturas.Tabla(fact2), "FacturaID = " & clsFac._FacturaID)
    End Sub

    ' The last invoice data used with a NIT or a phone, to fill the invoice form.
    Public Sub getUltimoNombreEmailTelefonoPorNIT(nit As String, ByRef nombre As String, ByRef correo As String, ByRef celular As String, ByRef tipoDocumento As Integer)
        ' Searches only the first book. When nothing matches, the ByRef values keep what the
        ' caller passed in.
        If Buscar(False, "NIT=@p0", nit) Then
            nombre = clsFac._Nombre
            correo = clsFac._Correo
            ' Celular is read with a second query on Facturas by the found FacturaID, and a null
            ' becomes an empty string.
            celular = VariableGeneral.NZ(BD.ConsultaVer("SELECT Celular FROM Facturas WHERE FacturaID=@p0", Prm(clsFac._FacturaID)).Rows(0)(0), "")
            tipoDocumento = clsFac._TipoDocumentoID
        End If
    End Sub
    Public Sub getUltimoNombreEmailNITPorCelular(celular As String, ByRef nombre As String, ByRef correo As String, ByRef nit As String, ByRef tipoDocumento As Integer)
        ' Same lookup keyed by phone: the newest first-book invoice with that Celular.
        If Buscar(False, "Celular=@p0", celular) Then
            nombre = clsFac._Nombre
            correo = clsFac._Correo
            nit = clsFac._NIT
            tipoDocumento = clsFac._TipoDocumentoID
        End If
    End Sub
    Public Function CargarNombreNitxNombreClientes(nombre As String) As DataTable
        ' Matches the text anywhere in the name. Because DISTINCT works on name and NIT pairs, one
        ' name with two NITs appears twice.
        Return BD.ConsultaVer("SELECT DISTINCT Nombre, NIT FROM Facturas WHERE Nombre LIKE @p0 ORDER BY Nombre", Prm("%" & nombre & "%"))
    End Function
    Public Sub DevolverFacturaXVisita2(ByRef nit As String, ByRef nombre As String, ByRef nroFactura As Object, visitaID As Integer)
        ' Tries the second book first. Only valid invoices count, and nothing is set when neither
        ' book has one.
        If buscarPorVisitaID(visitaID, True) OrElse buscarPorVisitaID(visitaID, False) Then
            nit = clsFac._NIT
            nombre = clsFac._Nombre
            nroFactura = clsFac._NroFactura
        End If
    End Sub

    ' Invoices of today: how many and for how much.
    Public Sub SemaforoVentasActuales(ByRef cantidad As Integer, ByRef monto As Double)
        ' Today is midnight of the current day, so this counts everything issued since then. count
        ' always returns a number, but sum is null when there are no rows, hence the NZ.
        Dim dt As DataTable = BD.ConsultaVer("SELECT count(*), sum(Monto) FROM Facturas WHERE COALESCE(Anulada,0)=0 AND FechaEmision >= @p0", Prm(Today))
        cantidad = dt.Rows(0)(0)
        monto = VariableGeneral.NZ(dt.Rows(0)(1), 0)
    End Sub
    ' Invoices issued offline (contingency) not yet sent to the SIN.
    Public Function CuantasFacturaEnContingenciaHay(Optional todas As Boolean = False) As Integer
        ' With todas, the state is ignored and every invoice with fueraLineaid above 0 is counted.
        ' Otherwise invoices with EstadoSiat 908 are left out, and a null state counts as 0.
        Return BD.ConsultaVer("SELECT count(*) FROM Facturas WHERE COALESCE(fueraLineaid,0) > 0 AND (@p0=1 OR COALESCE(EstadoSiat,0) <> 908)", Prm(Bit(todas))).Rows(0)(0)
    End Function
    Public Function HayFacturasDespuesDeFecha(fecha As Date) As Boolean
        ' Compares strictly after fecha, so an invoice issued at exactly that moment does not
        ' count.
        Return BD.ConsultaVer("SELECT count(*) FROM Facturas WHERE FechaEmision > @p0", Prm(fecha)).Rows(0)(0) > 0
    End Function
    ' Can the dosage (CodigosFacturas) be removed: no invoice uses it.
    Public Function VerificarCodigo(codigoID As Integer) As Boolean
        ' Returns True only when no invoice, annulled or not, refers to the code.
        Return BD.ConsultaVer("SELECT count(*) FROM Facturas WHERE CodigoID=@p0", Prm(codigoID)).Rows(0)(0) = 0
    End Function

    ' Reports: the invoices between two dates (with or without name, with or without annulled ones).
    Private Function Reporte(desde As Date, hasta As Date, conNombre As Boolean, sinNombre As Boolean, conAnuladas As Boolean, Optional campos As String = "") As DataTable
        ' BETWEEN includes both ends, so hasta must carry the end time wanted.
        Dim where As String = "Facturas.FechaEmision BETWEEN @p0 AND @p1"
        If Not conAnuladas Then where &= " AND COALESCE(Facturas.Anulada,0)=0"
        ' An empty name or the value of VariableGeneral._SinNombre2 counts as nameless. conNombre
        ' alone keeps only named invoices, sinNombre alone keeps only nameless ones, and both or
        ' neither apply no name filter.
        If conNombre And Not sinNombre Then where &= " AND COALESCE(Facturas.Nombre,'') NOT IN ('', @p2)"
        If sinNombre And Not conNombre Then where &= " AND COALESCE(Facturas.Nombre,'') IN ('', @p2)"
        ' campos is appended to the column list, which is how PagoCon adds its column. @p2 is
        ' always bound, even when no name filter uses it.
        Return BD.ConsultaVer("SELECT Facturas.FacturaID, Facturas.NroFactura, Facturas.FechaEmision AS Fecha, Facturas.NIT, Facturas.Nombre, Facturas.Monto, Facturas.Descuento, Facturas.Codigo AS Codigo_Control, CASE WHEN Facturas.Anulada=1 THEN 'A' ELSE 'V' END AS Estado, Facturas.VisitaID, Facturas.agruparPagoID AS AgruparPagoID, Facturas.EstadoSiat" & campos & " FROM Facturas WHERE " & where & " ORDER BY Facturas.NroFactura",
                              Prm(desde, hasta, VariableGeneral._SinNombre2))
    End Function
    ''' <summary>
    ''' Gives one account name per invoice: when the account was paid through several cash accounts,
    ''' max picks the alphabetically last name.
    ''' </summary>
    Private Const PagoCon As String = ", (SELECT max(Cuentas.Nombre) FROM (Pagos INNER JOIN DetalleCuenta ON DetalleCuenta.ID = Pagos.DetalleCuentaID) INNER JOIN Cuentas ON Cuentas.CuentaID = Pagos.CuentaID WHERE DetalleCuenta.VisitaID = Facturas.VisitaID) AS PagoCon"
    Public Function devolverReporteFactura(desde As Date, hasta As Date, conNombre As Boolean, sinNombre As Boolean, conAnuladas As Boolean, conPago As Boolean, consolidado As Boolean, noEnSiat As Boolean) As DataTable
        Dim dt As DataTable = Reporte(desde, hasta, conNombre, sinNombre, conAnuladas, If(conPago, PagoCon, ""))
        If Not noEnSiat Then Return dt
        ' The SIAT filter runs in memory on the result. IsNull maps a null state to 0, so those
        ' rows are kept.
        Dim filas() As DataRow = dt.Select("IsNull(EstadoSiat, 0) <> 908")
        ' CopyToDataTable throws when given no rows, so an empty filter returns an empty clone of
        ' the schema instead.
        Return If(filas.Length > 0, filas.CopyToDataTable(), dt.Clone())
    End Function
    Public Function devolverReporteFacturaLite(desde As Date, hasta As Date, conNombre As Boolean, sinNombre As Boolean, conAnuladas As Boolean, conPago As Boolean, consolidado As Boolean) As DataTable
        ' Returns the same table as devolverReporteFactura, without the SIAT filter.
        Return Reporte(desde, hasta, conNombre, sinNombre, conAnuladas, If(conPago, PagoCon, ""))
    End Function
    Public Function devolverReporteFacturaOdonto(desde As Date, hasta As Date, conNombre As Boolean, sinNombre As Boolean, conAnuladas As Boolean, conPago As Boolean, consolidado As Boolean) As DataTable
        Return Reporte(desde, hasta, conNombre, sinNombre, conAnuladas, If(conPago, PagoCon, ""))
    End Function
    ' The sales book in the tax office's columns.
    Public Function devolverReporteFacturaFormatoImpuestos2022(desde As Date, hasta As Date, conNombre As Boolean, sinNombre As Boolean, conAnuladas As Boolean, soloFactura2 As Boolean, consolidado As Boolean) As DataTable
        ' Nro numbers the rows by invoice number. The base is Monto − ICE − gift card, and the
        ' debit is 13% of it rounded to 2 places: Monto 100, ICE 0 and gift card 10 give base 90
        ' and debit 11.70. soloFactura2 picks the book.
        Return BD.ConsultaVer("SELECT ROW_NUMBER() OVER (ORDER BY NroFactura) AS Nro, 3 AS Especificacion, FechaEmision AS ""FECHA DE LA FACTURA"", NroFactura AS ""N° DE LA FACTURA"", Codigo AS ""CODIGO DE AUTORIZACION"", NIT AS ""NIT / CI CLIENTE"", COALESCE(Complemento,'') AS COMPLEMENTO, Nombre AS ""NOMBRE O RAZON SOCIAL"", Monto AS ""IMPORTE TOTAL DE LA VENTA"", COALESCE(MontoICE,0) AS ""IMPORTE ICE"", COALESCE(Descuento,0) AS ""DESCUENTOS, BONIFICACIONES Y REBAJAS SUJETAS AL IVA"", COALESCE(montoGiftCard,0) AS ""IMPORTE GIFT CARD"", Monto - COALESCE(MontoICE,0) - COALESCE(montoGiftCard,0) AS ""IMPORTE BASE PARA DEBITO FISCAL"", round(CAST((Monto - COALESCE(MontoICE,0) - COALESCE(montoGiftCard,0)) * 0.13 AS numeric), 2) AS ""DEBITO FISCAL"", CASE WHEN Anulada=1 THEN 'A' ELSE 'V' END AS ESTADO FROM " & clsFacturas.Tabla(soloFactura2) & " WHERE FechaEmision BETWEEN @p0 AND @p1" & If(conAnuladas, "", " AND COALESCE(Anulada,0)=0"),
                              Prm(desde, hasta))
    End Function
    Public Function devolverReporteFacturaFormatoImpuestos2022fsv(desde As Date, hasta As Date, conNombre As Boolean, sinNombre As Boolean, conAnuladas As Boolean, soloFactura2 As Boolean, consolidado As Boolean) As DataTable
        ' Returns the same table as devolverReporteFacturaFormatoImpuestos2022.
        Return devolverReporteFacturaFormatoImpuestos2022(desde, hasta, conNombre, sinNombre, conAnuladas, soloFactura2, consolidado)
    End Function
    Public Function devolverReporteFacturaPorHoras(desde As Date, hasta As Date) As DataTable
        ' Groups valid invoices by hour of emission, so one issued at 14:35 falls in hour 14.
        ' Hours with no invoices do not appear.
        Return BD.ConsultaVer("SELECT DATEPART(hour, FechaEmision) AS Hora, count(*) AS Facturas, sum(Monto) AS Monto FROM Facturas WHERE COALESCE(Anulada,0)=0 AND FechaEmision BETWEEN @p0 AND @p1 GROUP BY DATEPART(hour, FechaEmision) ORDER BY 1",
                              Prm(desde, hasta))
    End Function
    ' Books: invoiced per day, per cash account and per shift.
    Public Function DevolverReporte1(desde As Date, hasta As Date) As DataTable
        ' Groups by calendar day. Desde, Hasta and Cantidad include annulled invoices, while Monto
        ' adds only valid ones.
        Return BD.ConsultaVer("SELECT CAST(FechaEmision AS date) AS Fecha, min(NroFactura) AS Desde, max(NroFactura) AS Hasta, count(*) AS Cantidad, sum(CASE WHEN COALESCE(Anulada,0)=0 THEN Monto ELSE 0 END) AS Monto FROM Facturas WHERE FechaEmision BETWEEN @p0 AND @p1 GROUP BY CAST(FechaEmision AS date) ORDER BY 1",
                              Prm(desde, hasta))
    End Function
    Public Function DevolverReportePorMovimientos(desde As Date, hasta As Date) As DataTable
        ' Joins each valid invoice to every payment on the lines of its account and sums
        ' Pagos.MontoBs per cash account name.
        Return BD.ConsultaVer("SELECT Cuentas.Nombre AS Cuenta, sum(Pagos.MontoBs) AS Monto FROM ((Facturas INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Facturas.VisitaID) INNER JOIN Pagos ON Pagos.DetalleCuentaID = DetalleCuenta.ID) INNER JOIN Cuentas ON Cuentas.CuentaID = Pagos.CuentaID WHERE COALESCE(Facturas.Anulada,0)=0 AND Facturas.FechaEmision BETWEEN @p0 AND @p1 GROUP BY Cuentas.Nombre",
                              Prm(desde, hasta))
    End Function
    Public Function DevolverReportePorTurnos(desde As Date, hasta As Date) As DataTable
        ' Shifts are chosen by start time within the range, and an open shift (null FechaFin)
        ' takes @p1 as its end. The left join keeps shifts with no invoices, giving a count of 0
        ' and a null sum.
        Return BD.ConsultaVer("SELECT Turnos.TurnoID, Turnos.Nro, Turnos.FechaIni, Turnos.FechaFin, count(Facturas.FacturaID) AS Facturas, sum(Facturas.Monto) AS Monto FROM Turnos LEFT JOIN Facturas ON Facturas.FechaEmision BETWEEN Turnos.FechaIni AND COALESCE(Turnos.FechaFin, @p1) AND COALESCE(Facturas.Anulada,0)=0 WHERE Turnos.FechaIni BETWEEN @p0 AND @p1 GROUP BY Turnos.TurnoID, Turnos.Nro, Turnos.FechaIni, Turnos.FechaFin ORDER BY Turnos.FechaIni",
                              Prm(desde, hasta))
    End Function
End Class
