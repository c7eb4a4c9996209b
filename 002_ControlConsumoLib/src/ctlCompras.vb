''' <summary>
''' Records stock purchases in the Compras table and lists them with the amount already paid.
''' CompraID selects the row: zero makes GuardarCompra insert, and any other value makes it update
''' and lets EliminarCompra delete. Each listing reuses the Lista query, which joins supplier and
''' warehouse names and sums the paid expenses of each purchase, then adds its own filter and order.
''' </summary>
Public Class ctlCompras
    Private CompraID As Integer

    Public Function GetCompraID() As Integer
        Return CompraID
    End Function
    Public Sub SetCompraID(ByVal ID As Integer)
        CompraID = ID
    End Sub

    ' Creates the purchase the first time, then updates it.
    Public Sub GuardarCompra(ByVal NroComprobante As String, ByVal FechaRecepcion As Date, ByVal ImporteCompra As Double, ByVal Comentarios As String, ByVal ProveedorID As Integer, ByVal MeseroID As Integer, ByVal AlmacenID As Integer)
        ' The voucher number goes through Val, so "12A" stores 12 and a non-numeric text stores 0.
        Dim p As New Dictionary(Of String, Object) From {{"n", CInt(Val(NroComprobante))}, {"f", FechaRecepcion}, {"i", ImporteCompra}, {"c", Comentarios}, {"p", ProveedorID}, {"m", MeseroID}, {"a", AlmacenID}}
        If CompraID = 0 Then
            BD.ConsultaInsertar3("@n, @f, @i, @c, @p, @m, @a", "Compras(NroComprobante, FechaRecepcion, ImporteCompra, Comentarios, ProveedorID, MeseroID, AlmacenID)", CompraID, "", p)
        Else
            ' The key is added only for the update; the insert does not refer to @id.
            p.Add("id", CompraID)
            BD.ConsultWithOutAlerts("update Compras set NroComprobante = @n, FechaRecepcion = @f, ImporteCompra = @i, Comentarios = @c, ProveedorID = @p, MeseroID = @m, AlmacenID = @a where CompraID = @id", p)
        End If
    End Sub
    Public Sub EliminarCompra()
        BD.ConsultWithOutAlerts("delete from Compras where CompraID = @id", New Dictionary(Of String, Object) From {{"id", CompraID}})
    End Sub

    Public Function DevolverSgteNro() As Integer
        ' Next voucher is the highest plus one, e.g. 57 gives 58; coalesce makes the first one 1.
        Return BD.ConsultaVer("select coalesce(max(NroComprobante), 0) + 1 from Compras").Rows(0)(0)
    End Function

    ''' <summary>
    ''' Pagado counts only expenses linked to the purchase that have a FechaSalida; left joins keep
    ''' purchases without supplier or warehouse.
    ''' </summary>
    Private Const Lista As String = "select Compras.CompraID, Compras.NroComprobante, Compras.FechaRecepcion as FechaPedido, Compras.ImporteCompra, coalesce((select sum(Gastos.Monto) from Gastos where Gastos.compraID = Compras.CompraID and Gastos.FechaSalida is not null), 0) as Pagado, Proveedores.NombreEmpresa as Proveedores, Almacenes.Nombre as Almacen, Compras.AlmacenID, Compras.Comentarios from (Compras left join Proveedores on Proveedores.ProveedorID = Compras.ProveedorID) left join Almacenes on Almacenes.AlmacenID = Compras.AlmacenID"
    Public Function DevolverCompras1() As DataTable
        Return BD.ConsultaVer(Lista & " order by Compras.FechaRecepcion desc")
    End Function
    ' The last month's purchases.
    Public Function DevolverComprasParciales() As DataTable
        ' Counts back one calendar month from today's date.
        Return BD.ConsultaVer(Lista & " where Compras.FechaRecepcion >= @f order by Compras.FechaRecepcion desc", New Dictionary(Of String, Object) From {{"f", Today.AddMonths(-1)}})
    End Function
    ' Purchases not fully paid yet.
    Public Function DevolverComprasDeudas() As DataTable
        ' Wrapping Lista in a subquery lets the WHERE use the Pagado alias; e.g. 500 bought and
        ' 300 paid is listed, 500 and 500 is not.
        Return BD.ConsultaVer("select * from (" & Lista & ") as tab1 where ImporteCompra > Pagado order by FechaPedido desc")
    End Function
    Public Function devolverComprasCodigos() As DataTable
        Return BD.ConsultaVer("select CompraID, cast(NroComprobante as varchar(20)) as NroComprobante from Compras order by NroComprobante desc")
    End Function
    ' Supplier 0 or warehouse 0: all.
    Public Function devolverCompraReporte(ByVal desde As Date, ByVal hasta As Date, ByVal ProveedorID As Integer, ByVal AlmacenID As Integer) As DataTable
        ' between includes both dates; a supplier or warehouse of 0 turns that filter off.
        Return BD.ConsultaVer(Lista & " where Compras.FechaRecepcion between @d and @h and (@p = 0 or Compras.ProveedorID = @p) and (@a = 0 or Compras.AlmacenID = @a) order by Compras.FechaRecepcion", New Dictionary(Of String, Object) From {{"d", desde}, {"h", hasta}, {"p", ProveedorID}, {"a", AlmacenID}})
    End Function

    Public Sub DevolverDatosComprasPorComprasID(ByRef NroComprobante As Integer, ByRef FechaRecepcion As Date, ByRef Proveedor As String, ByRef ImporteCompra As Double, ByVal CompraID As Integer, ByRef Comentarios As String)
        Dim tbl As DataTable = BD.ConsultaVer(Lista & " where Compras.CompraID = @id", New Dictionary(Of String, Object) From {{"id", CompraID}})
        If tbl.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = tbl.Rows(0)
        ' Null fields become 0 or "", while the date is read as it comes; an unknown CompraID
        ' leaves every output untouched.
        NroComprobante = If(IsDBNull(r("NroComprobante")), 0, r("NroComprobante"))
        FechaRecepcion = r("FechaPedido")
        Proveedor = If(IsDBNull(r("Proveedores")), "", r("Proveedores"))
        ImporteCompra = If(IsDBNull(r("ImporteCompra")), 0, r("ImporteCompra"))
        Comentarios = If(IsDBNull(r("Comentarios")), "", r("Comentarios"))
    End Sub
    Public Function DevolverMesero(ByVal CompraID As Integer) As Integer
        Dim tbl As DataTable = BD.ConsultaVer("select MeseroID from Compras where CompraID = @id", New Dictionary(Of String, Object) From {{"id", CompraID}})
        ' Gives 0 both for an unknown purchase and for one with no MeseroID.
        If tbl.Rows.Count = 0 OrElse IsDBNull(tbl.Rows(0)(0)) Then Return 0
        Return tbl.Rows(0)(0)
    End Function
End Class
