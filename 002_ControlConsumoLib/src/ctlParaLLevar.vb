' Take-away and delivery orders (ParaLlevar) and the earlier orders of the same customer.
Public Class ctlParaLLevar
    ''' <summary>
    ''' Holds the current order; the updates, the delete and LlenarClase all use its _ParaLlevarID,
    ''' so SetParaLlevarID must come first.
    ''' </summary>
    Private ReadOnly clsPara As New clsParaLLevar

    Public Function GetParaLlevarID() As Integer
        Return clsPara._ParaLlevarID
    End Function
    Public Sub SetParaLlevarID(id As Integer)
        clsPara._ParaLlevarID = id
    End Sub
    Public Function LlenarClase() As clsParaLLevar
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM ParaLlevar WHERE ParaLlevarID=@p0", Prm(clsPara._ParaLlevarID))
        ' With no row for the id, Cargar is skipped and the object is returned with whatever it
        ' held before.
        If dt.Rows.Count > 0 Then clsPara.Cargar(dt.Rows(0))
        Return clsPara
    End Function
    Public Function getMontoDelivery() As Double
        ' Queries the row again on every call before reading MontoDelivery.
        Return LlenarClase().MontoDelivery
    End Function

    Public Sub GuardarParaLlevar(nombre As String, nombreFactura As String, nit As String, horaRecoger As Date, telefono As String, direccion As String, motociclista As Object,
                                 notas As String, laty As Object, lonx As Object, metodoPago As String, email As String)
        ' The id is cleared before Insertar, so the id of an order loaded earlier is not carried
        ' into the new one.
        clsPara._ParaLlevarID = 0
        clsPara._Nombre = nombre
        clsPara._NombreFactura = nombreFactura
        clsPara._NIT = nit
        clsPara._HoraRecoger = horaRecoger
        clsPara._Telefono = telefono
        clsPara._Direccion = direccion
        clsPara._Motociclista = VariableGeneral.NZ(motociclista, 0)
        clsPara._notas = notas
        ' Val reads the leading number of the text, so "-16.5" gives -16.5 and text that does not
        ' start with a number gives 0.
        clsPara._laty_num = Val(VariableGeneral.NZ(laty, 0))
        clsPara._lonx_num = Val(VariableGeneral.NZ(lonx, 0))
        clsPara._MetodoPago = metodoPago
        clsPara._email = email
        clsPara.Insertar()
    End Sub

    Private Sub Actualizar(campo As String, valor As Object)
        ' campo becomes a column name in the SQL and comes only from the three Update methods
        ' below; the value and the id go as @p0 and @p1.
        BD.ConsultWithOutAlerts("UPDATE ParaLlevar SET " & campo & "=@p0 WHERE ParaLlevarID=@p1", Prm(valor, clsPara._ParaLlevarID))
    End Sub
    Public Sub UpdateMontoDelivery(monto As Object)
        Actualizar("MontoDelivery", Val(VariableGeneral.NZ(monto, 0)))
    End Sub
    Public Sub UpdateMetodoPago(metodo As String)
        Actualizar("MetodoPago", metodo)
    End Sub
    Public Sub UpdateRepartidor(meseroID As Integer)
        Actualizar("Motociclista", meseroID)
    End Sub
    Public Sub EliminarParaLlevar()
        ' The row is deleted only while no Visitas row points at it, so an order that already has
        ' a visit stays.
        BD.ConsultaEliminar("ParaLlevar", "ParaLlevarID = " & clsPara._ParaLlevarID & " AND NOT EXISTS (SELECT 1 FROM Visitas WHERE Visitas.ParaLlevarID = ParaLlevar.ParaLlevarID)")
    End Sub

    ' The last order of a customer found by name, phone or NIT.
    Private Function CargarPor(campo As String, valor As String) As clsParaLLevar
        ' A new object is returned on each lookup, so the order held in clsPara is left untouched.
        Dim c As New clsParaLLevar
        ' Descending ParaLlevarID with the first row taken picks the newest order: ids 12 and 40
        ' for one phone give 40.
        Dim dt As DataTable = BD.ConsultaVer("SELECT * FROM ParaLlevar WHERE " & campo & "=@p0 ORDER BY ParaLlevarID DESC", Prm(valor))
        If dt.Rows.Count > 0 Then c.Cargar(dt.Rows(0))
        Return c
    End Function
    Public Function cargarPorNombre(nombre As String) As clsParaLLevar
        Return CargarPor("Nombre", nombre)
    End Function
    Public Function cargarPorTelefono(telefono As String) As clsParaLLevar
        Return CargarPor("Telefono", telefono)
    End Function
    Public Function cargarPorNit(nit As String) As clsParaLLevar
        Return CargarPor("NIT", nit)
    End Function

    ' What the customer ordered before.
    Private Function DetallePor(campo As String, valor As String) As DataTable
        ' Only lines with Borrada=0 count; an order without a visit or detail lines drops out
        ' through the inner joins.
        Return BD.ConsultaVer("SELECT ParaLlevar.HoraRecoger AS Fecha, Productos.Nombre AS Producto, DetalleCuenta.Cantidad, DetalleCuenta.PrecioUnit AS Precio, ParaLlevar.Direccion FROM ((ParaLlevar INNER JOIN Visitas ON Visitas.ParaLlevarID = ParaLlevar.ParaLlevarID) INNER JOIN DetalleCuenta ON DetalleCuenta.VisitaID = Visitas.ID) INNER JOIN Productos ON Productos.ID = DetalleCuenta.ProductoID WHERE DetalleCuenta.Borrada=0 AND ParaLlevar." & campo & "=@p0 ORDER BY ParaLlevar.HoraRecoger DESC",
                              Prm(valor))
    End Function
    Public Function cargarDetallePorTelefono(telefono As String) As DataTable
        Return DetallePor("Telefono", telefono)
    End Function
    Public Function cargarDetallePorNit(nit As String) As DataTable
        Return DetallePor("NIT", nit)
    End Function
    Public Function cargarDetallePorNombre(nombre As String) As DataTable
        Return DetallePor("Nombre", nombre)
    End Function
    Public Function devolverDireccionesPorNombre(nombre As String) As DataTable
        ' COALESCE leaves out both null and empty addresses; DISTINCT gives each address once.
        Return BD.ConsultaVer("SELECT DISTINCT Direccion FROM ParaLlevar WHERE Nombre=@p0 AND COALESCE(Direccion,'') <> ''", Prm(nombre))
    End Function
    Public Function devolverNombresParaLLevar() As DataTable
        ' Each name appears once with the highest ParaLlevarID it has as ID: orders 5 and 9 under
        ' one name give 9.
        Return BD.ConsultaVer("SELECT max(ParaLlevarID) AS ID, Nombre FROM ParaLlevar WHERE COALESCE(Nombre,'') <> '' GROUP BY Nombre ORDER BY Nombre")
    End Function
End Class
