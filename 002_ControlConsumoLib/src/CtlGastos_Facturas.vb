' The supplier's invoices of expenses (Gastos_Facturas), for the purchases book.
Public Class CtlGastos_Facturas
    ''' <summary>
    ''' Zero means Guardar inserts a new row; any other value means Guardar updates that row, and
    ''' ExisteFactura leaves that row out of its duplicate count.
    ''' </summary>
    Private Gastos_FacturaID As Integer

    ''' <summary>
    ''' Call this before Guardar or ExisteFactura to work on an existing row; otherwise the field
    ''' keeps its default of 0.
    ''' </summary>
    Public Sub SetGastos_FacturaID(id As Integer)
        Gastos_FacturaID = id
    End Sub

    ''' <summary>
    ''' nroFactura is sent as a string. descuento passes through VariableGeneral.NZ with 0 as the
    ''' fallback and is then converted by CDbl before it is stored.
    ''' </summary>
    Public Sub Guardar(nit As String, nombre As String, nroFactura As Integer, nroAutorizacion As String, codigo As String, fecha As Date, importe As Double, descuento As Object,
                       gastoID As Integer, ice As Double, exento As Double, montoFacturado As Double)
        ' One parameter list serves both branches: @p0 to @p11 follow the column order, and @p12,
        ' the current ID, is read only by the UPDATE's WHERE.
        Dim valores = Prm(nit, nombre, nroFactura.ToString, nroAutorizacion, codigo, fecha, importe, CDbl(VariableGeneral.NZ(descuento, 0)), gastoID, ice, exento, montoFacturado, Gastos_FacturaID)
        ' The field's value picks the branch, so an instance still at 0 always inserts.
        If Gastos_FacturaID = 0 Then
            ' The placeholder list and the column list must stay in the same order, because @pN is
            ' matched by position in valores.
            BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11", "Gastos_Facturas(Nit,Nombre,NroFactura,NroAutorizacion,Codigo,Fecha,Importe,Descuento,GastoID,ICE,Exento,MontoFacturado)", Gastos_FacturaID, "", valores)
        Else
            ' Rewrites every column of the row whose ID is in @p12.
            BD.ConsultWithOutAlerts("UPDATE Gastos_Facturas SET Nit=@p0,Nombre=@p1,NroFactura=@p2,NroAutorizacion=@p3,Codigo=@p4,Fecha=@p5,Importe=@p6,Descuento=@p7,GastoID=@p8,ICE=@p9,Exento=@p10,MontoFacturado=@p11 WHERE Gastos_FacturaID=@p12", valores)
        End If
    End Sub

    ''' <summary>
    ''' Counts rows with the same tax number, invoice number and authorization number, other than
    ''' the current row. Example: while editing row 7, if only row 7 matches, the count is 0 and the
    ''' result is False.
    ''' </summary>
    Public Function ExisteFactura(nit As String, nroFactura As Integer, nroAutorizacion As String) As Boolean
        ' COUNT(*) always returns one row, so reading Rows(0)(0) is safe even when nothing
        ' matches.
        Return BD.ConsultaVer("SELECT count(*) FROM Gastos_Facturas WHERE Nit=@p0 AND NroFactura=@p1 AND NroAutorizacion=@p2 AND Gastos_FacturaID<>@p3",
                              Prm(nit, nroFactura.ToString, nroAutorizacion, Gastos_FacturaID)).Rows(0)(0) > 0
    End Function
    ''' <summary>
    ''' Returns every column of the invoices linked to one expense.
    ''' </summary>
    Public Function DevolverFastos_Facturas(gastoID As Integer) As DataTable
        Return BD.ConsultaVer("SELECT * FROM Gastos_Facturas WHERE GastoID=@p0", Prm(gastoID))
    End Function
    ''' <summary>
    ''' The upper bound is one day past hasta, at midnight, so times during hasta are included.
    ''' Example: from 1 March to 31 March queries from 1 March 00:00 to 1 April 00:00; because
    ''' BETWEEN is inclusive, a row dated exactly 1 April 00:00 is included too.
    ''' </summary>
    Public Function devolverReporteFactura(desde As Date, hasta As Date) As DataTable
        Return BD.ConsultaVer("SELECT Gastos_Facturas.Fecha, Gastos_Facturas.Nit, Gastos_Facturas.Nombre, Gastos_Facturas.NroFactura, Gastos_Facturas.NroAutorizacion, Gastos_Facturas.Codigo, Gastos_Facturas.Importe, Gastos_Facturas.ICE, Gastos_Facturas.Exento, Gastos_Facturas.Descuento, Gastos_Facturas.MontoFacturado FROM Gastos_Facturas WHERE Gastos_Facturas.Fecha BETWEEN @p0 AND @p1 ORDER BY Gastos_Facturas.Fecha",
                              Prm(desde.Date, hasta.Date.AddDays(1)))
    End Function
    ' The same rows with the columns of the tax office's purchases book.
    Public Function devolverReporteFacturaFormatoImpuestos1(desde As Date, hasta As Date) As DataTable
        ' Nro numbers the rows by Fecha. The fiscal credit is 13% of MontoFacturado, cast to
        ' numeric and rounded to 2 decimals: 57.35 gives 7.4555, reported as 7.46. The date bounds
        ' are the same as in devolverReporteFactura.
        Return BD.ConsultaVer("SELECT ROW_NUMBER() OVER (ORDER BY Fecha) AS Nro, Fecha AS ""FECHA DE LA FACTURA O DUI"", Nit AS ""NIT PROVEEDOR"", Nombre AS ""NOMBRE O RAZON SOCIAL"", NroFactura AS ""N° DE LA FACTURA"", NroAutorizacion AS ""N° DE AUTORIZACION"", Importe AS ""IMPORTE TOTAL DE LA COMPRA"", ICE AS ""IMPORTE ICE"", Exento AS ""IMPORTE EXENTO"", Descuento AS ""DESCUENTOS"", MontoFacturado AS ""IMPORTE BASE PARA CREDITO FISCAL"", round(CAST(MontoFacturado * 0.13 AS numeric), 2) AS ""CREDITO FISCAL"", Codigo AS ""CODIGO DE CONTROL"" FROM Gastos_Facturas WHERE Fecha BETWEEN @p0 AND @p1",
                              Prm(desde.Date, hasta.Date.AddDays(1)))
    End Function
End Class
