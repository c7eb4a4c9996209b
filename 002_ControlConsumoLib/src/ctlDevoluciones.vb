' Consignments: what a client gives back of what was sold to him.
Public Class ctlDevoluciones
    ' The client's sale lines of the last three months with what he has given back so far.
    Public Function DevolverUltimasCuentas(ByVal ClienteID As Integer) As DataTable
        Return BD.ConsultaVer("select DetalleCuenta.ID, DetalleCuenta.ProductoID, Productos.Nombre, DetalleCuenta.Hora, DetalleCuenta.Cantidad, DetalleCuenta.Pago, DetalleCuenta.Debe, cast(Devoluciones.Cantidad as float) as Devolucion, Devoluciones.Observacion " &
            "from ((DetalleCuenta inner join Visitas on Visitas.ID = DetalleCuenta.VisitaID) inner join Productos on Productos.ID = DetalleCuenta.ProductoID) left join Devoluciones on Devoluciones.DetalleCuentaID = DetalleCuenta.ID " &
            "where Visitas.ClienteID = @c and coalesce(DetalleCuenta.Borrada, 0) = 0 and DetalleCuenta.Hora >= @f order by DetalleCuenta.Hora desc", New Dictionary(Of String, Object) From {{"c", ClienteID}, {"f", Today.AddMonths(-3)}})
    End Function
    Public Function devolverCantidadAnterior(ByVal DetalleCuentaID As Integer) As Double
        Dim tbl As DataTable = BD.ConsultaVer("select Cantidad from Devoluciones where DetalleCuentaID = @d", New Dictionary(Of String, Object) From {{"d", DetalleCuentaID}})
        If tbl.Rows.Count = 0 OrElse IsDBNull(tbl.Rows(0)(0)) Then Return 0
        Return tbl.Rows(0)(0)
    End Function
    ' One return record per sale line, holding the total given back.
    Public Sub GuardarDevolucion(ByVal Fecha As Date, ByVal Cantidad As Double, ByVal Observacion As String, ByVal DetalleCuentaID As Integer)
        Dim p As New Dictionary(Of String, Object) From {{"f", Fecha}, {"c", Cantidad}, {"o", Observacion}, {"d", DetalleCuentaID}}
        If BD.ConsultaVer("select 1 from Devoluciones where DetalleCuentaID = @d", p).Rows.Count = 0 Then
            BD.ConsultaInsertar3("@f, @c, @o, @d", "Devoluciones(Fecha, Cantidad, Observacion, DetalleCuentaID)", 0, "", p)
        Else
            BD.ConsultWithOutAlerts("update Devoluciones set Fecha = @f, Cantidad = @c, Observacion = @o where DetalleCuentaID = @d", p)
        End If
    End Sub
End Class
