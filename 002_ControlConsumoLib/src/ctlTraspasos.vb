''' <summary>
''' Records stock transfers from one warehouse (AlmacenID, listed as De) to another (AlmacenID2,
''' listed as Hacia). Writes go through one clsTraspasos instance whose _TraspasoID ties
''' LlenarClase, ModificarObservacion, EliminarTraspaso and verificarCantItems to the same transfer.
''' GuardarTraspaso fills the header and inserts, on another database when one is given. The
''' listings and the report query BD directly, the listings sharing the Lista join.
''' </summary>
Public Class ctlTraspasos
    Private ReadOnly clsTra As New clsTraspasos

    Public Function GetTraspasoID() As Integer
        Return clsTra._TraspasoID
    End Function
    Public Sub SetTraspasoID(ByVal ID As Integer)
        clsTra._TraspasoID = ID
    End Sub
    Public Function LlenarClase() As clsTraspasos
        clsTra.llenarclase()
        Return clsTra
    End Function

    ' The header of a new transfer, here or on the branch database sqlr.
    Public Sub GuardarTraspaso(ByVal Fecha As Date, ByVal Observacion As String, ByVal AlmacenID As Integer, ByVal AlmacenID2 As Integer, ByVal MeseroID As Integer, ByVal UsuarioID As Integer, ByVal sqlr As BD_SQL)
        clsTra._Fecha = Fecha
        clsTra._Observacion = Observacion
        clsTra._almacenID = AlmacenID
        clsTra._almacenID2 = AlmacenID2
        clsTra._MeseroID = MeseroID
        clsTra._UsuarioID = UsuarioID
        clsTra.Insertar(sqlr)
    End Sub
    Public Sub ModificarObservacion(ByVal Observacion As String)
        clsTra._Observacion = Observacion
        clsTra.ModificarObservacion()
    End Sub
    Public Sub EliminarTraspaso()
        clsTra.Eliminar()
    End Sub

    ' Number of lines the current transfer has on that database.
    Public Function verificarCantItems(ByVal sqlr As BD_SQL) As Double
        ' If(sqlr, New BD_SQL) falls back to a new BD_SQL when sqlr is Nothing. count(*) always
        ' returns one row, so Rows(0)(0) is there even for a transfer with no lines, giving 0.
        Return If(sqlr, New BD_SQL).ConsultaVer("select count(*) from DetallesTraspasos where TraspasoID = @id", New Dictionary(Of String, Object) From {{"id", clsTra._TraspasoID}}).Rows(0)(0)
    End Function
    Public Function DevolverEncargadoID(ByVal TraspasoID As Integer) As Integer
        Dim tbl As DataTable = BD.ConsultaVer("select MeseroID from Traspasos where TraspasoID = @id", New Dictionary(Of String, Object) From {{"id", TraspasoID}})
        ' Works on the TraspasoID argument, not the held one; a missing transfer or a NULL
        ' MeseroID both give 0.
        If tbl.Rows.Count = 0 OrElse IsDBNull(tbl.Rows(0)(0)) Then Return 0
        Return tbl.Rows(0)(0)
    End Function

    ''' <summary>
    ''' Left joins keep transfers whose warehouses or person in charge are missing, with NULL names;
    ''' Almacenes appears twice, a1 for the source and a2 for the destination.
    ''' </summary>
    Private Const Lista As String = "select Traspasos.TraspasoID, Traspasos.Fecha, a1.Nombre as De, a2.Nombre as Hacia, Meseros.Nombre as Encargado, Traspasos.Observacion from ((Traspasos left join Almacenes a1 on a1.AlmacenID = Traspasos.AlmacenID) left join Almacenes a2 on a2.AlmacenID = Traspasos.AlmacenID2) left join Meseros on Meseros.MeseroID = Traspasos.MeseroID"
    Public Function devolverTraspasos1() As DataTable
        Return BD.ConsultaVer(Lista & " order by Traspasos.Fecha desc")
    End Function
    ' The last month's transfers.
    Public Function devolverTraspasoParcial() As DataTable
        ' AddMonths keeps the day when it can and otherwise moves to the last day of the earlier
        ' month, so on a 31st following a 30-day month the cutoff is the 30th.
        Return BD.ConsultaVer(Lista & " where Traspasos.Fecha >= @f order by Traspasos.Fecha desc", New Dictionary(Of String, Object) From {{"f", Today.AddMonths(-1)}})
    End Function

    ' Lines of the transfers in the range, of one person in charge (0: everyone).
    Public Function devolverReporteTraspasos(ByVal desde As Date, ByVal hasta As Date, ByVal MeseroID As Integer) As DataTable
        ' BETWEEN includes both ends, so if Fecha carries a time and hasta is at midnight,
        ' transfers later on the hasta day fall outside. The inner join on Productos drops lines
        ' whose product row is gone, while the category and name joins stay left joins.
        Return BD.ConsultaVer("select Traspasos.TraspasoID, Traspasos.Fecha, a1.Nombre as De, a2.Nombre as Hacia, Meseros.Nombre as Encargado, TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, DetallesTraspasos.Cantidad, DetallesTraspasos.Costo, DetallesTraspasos.Cantidad * DetallesTraspasos.Costo as CostoTotal, Traspasos.Observacion " &
            "from (((((DetallesTraspasos inner join Traspasos on Traspasos.TraspasoID = DetallesTraspasos.TraspasoID) inner join Productos on Productos.ID = DetallesTraspasos.ProductoID) left join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID) left join Almacenes a1 on a1.AlmacenID = Traspasos.AlmacenID) left join Almacenes a2 on a2.AlmacenID = Traspasos.AlmacenID2) left join Meseros on Meseros.MeseroID = Traspasos.MeseroID " &
            "where Traspasos.Fecha between @d and @h and (@m = 0 or Traspasos.MeseroID = @m) order by Traspasos.Fecha, Productos.Nombre",
            New Dictionary(Of String, Object) From {{"d", desde}, {"h", hasta}, {"m", MeseroID}})
    End Function
End Class
