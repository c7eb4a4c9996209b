''' <summary>
''' Manages the venue's rooms and the printers each room uses. Saving, deleting and loading go
''' through one clsSalones instance kept for the object's life, so the ID given to SetSalonId is the
''' one those calls act on. The override functions walk from a table, a visit or a visit's lines to
''' the room and return its printer name through Primero, which gives "" when the join finds no row.
''' </summary>
Public Class ctlSalones
    Private ReadOnly clsSal As New clsSalones

    Public Sub SetSalonId(id As Integer)
        clsSal._SalonId = id
    End Sub
    Public Function GetSalonId() As Integer
        Return clsSal._SalonId
    End Function
    Public Function LlenarClase() As clsSalones
        clsSal.llenarclase()
        Return clsSal
    End Function
    Public Sub GuardarSalon(nombre As String, impresoraCuenta As String, impresoraFactura As String)
        clsSal._Nombre = nombre
        clsSal._ImpresoraCuenta = impresoraCuenta
        clsSal._ImpresoraFactura = impresoraFactura
        clsSal.Guardar()
    End Sub
    Public Sub EliminarSalon()
        clsSal.Eliminar()
    End Sub
    Public Function devolverSalones() As DataTable
        Return BD.ConsultaVer("SalonID,Nombre,ImpresoraCuenta,ImpresoraFactura", "Salones", "", "SalonID")
    End Function
    Public Function devolverSalonesPorNombre() As DataTable
        Return BD.ConsultaVer("SalonID,Nombre", "Salones", "", "Nombre")
    End Function
    ''' <summary>The bill printer set for the room of the table, or "".</summary>
    Public Function devolverImpresoraCuentaOverride(mesaID As Integer) As String
        Return Primero("SELECT Salones.ImpresoraCuenta FROM Salones INNER JOIN Mesas ON Mesas.SalonID=Salones.SalonID WHERE Mesas.ID=@id", mesaID)
    End Function
    ''' <summary>The invoice printer set for the room of the visit's table, or "".</summary>
    Public Function devolverImpresoraFacturaOverrideXvisitaID(visitaID As Integer) As String
        Return Primero("SELECT Salones.ImpresoraFactura FROM (Salones INNER JOIN Mesas ON Mesas.SalonID=Salones.SalonID) INNER JOIN Visitas ON Visitas.MesaID=Mesas.ID WHERE Visitas.ID=@id", visitaID)
    End Function
    ''' <summary>The printer the room of the visit's table sets for the category of the visit's first line, or "".</summary>
    Public Function devolverImpresoraFacturaOverrideXCategoria(visitaID As Integer) As String
        ' Lines whose product category has no printer mapped in that room drop out of the inner
        ' joins, so ordering by DetalleCuenta.ID and taking the first row picks the earliest line
        ' that does have a mapping, not necessarily the visit's first line.
        Return Primero("SELECT Impresoras.NombreFisico FROM ((((DetalleCuenta INNER JOIN Visitas ON Visitas.ID=DetalleCuenta.VisitaID) INNER JOIN Mesas ON Mesas.ID=Visitas.MesaID)" &
            " INNER JOIN Productos ON Productos.ID=DetalleCuenta.ProductoID) INNER JOIN Categorias_Impresoras ON Categorias_Impresoras.SalonID=Mesas.SalonID AND Categorias_Impresoras.TipoProductoID=Productos.TipoProductoID)" &
            " INNER JOIN Impresoras ON Impresoras.ImpresoraID=Categorias_Impresoras.ImpresoraID WHERE Visitas.ID=@id ORDER BY DetalleCuenta.ID", visitaID)
    End Function
    Private Function Primero(sql As String, id As Integer) As String
        Dim dt As DataTable = BD.ConsultaVer(sql, Parametros("@id", id))
        ' No row, such as an unknown ID or a table not linked to a room, gives "" rather than an
        ' error.
        If dt.Rows.Count = 0 Then Return ""
        Return VariableGeneral.NZ(dt.Rows(0)(0), "").ToString
    End Function
End Class
