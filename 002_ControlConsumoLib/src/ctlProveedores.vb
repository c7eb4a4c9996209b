''' <summary>
''' Keeps supplier records in the Proveedores table through the BD helper: saving, deleting,
''' listing, searching and reading single rows. The ProveedorID field, filled by SetProveedorID,
''' makes GuardarProveedor insert when it is 0 and update otherwise. It also names the row that
''' EliminarProveedor and DevolverDiasCredito act on, so it must be set before those calls. Lookups
''' by ID go through Fila, which reuses the Campos column list and yields Nothing for an unknown ID.
''' </summary>
Public Class ctlProveedores
    Private ProveedorID As Integer

    Public Sub SetProveedorID(ByVal ID As Integer)
        ProveedorID = ID
    End Sub

    Public Sub GuardarProveedor(ByVal NombreEmpresa As String, ByVal NombreContacto As String, ByVal Nit As String, ByVal TelefonoDomicilio As String, ByVal TelefonoOficina As String, ByVal Celular As String, ByVal Email As String, ByVal Direccion As String, ByVal Observaciones As String, ByVal DiasCredito As Integer, ByVal Banco As String, ByVal TitularCuenta As String, ByVal NroCuenta As String)
        ' The three phone fields are stored as integers through Val, which skips spaces and stops
        ' at the first non-numeric character: "70 123 456" becomes 70123456, "70-123" becomes 70
        ' and "" becomes 0; a number above Integer.MaxValue makes CInt throw.
        Dim p As New Dictionary(Of String, Object) From {{"ne", NombreEmpresa}, {"nc", NombreContacto}, {"nit", Nit}, {"td", CInt(Val(TelefonoDomicilio))}, {"tof", CInt(Val(TelefonoOficina))}, {"cel", CInt(Val(Celular))}, {"em", Email}, {"dir", Direccion}, {"obs", Observaciones}, {"dc", DiasCredito}, {"ban", Banco}, {"tit", TitularCuenta}, {"nro", NroCuenta}}
        If ProveedorID = 0 Then
            BD.ConsultaInsertar3("@ne, @nc, @nit, @td, @tof, @cel, @em, @dir, @obs, @dc, @ban, @tit, @nro", "Proveedores(NombreEmpresa, NombreContacto, Nit, TelefonoDomicilio, TelefonoOficina, Celular, Email, Direccion, Observaciones, DiasCredito, Banco, TitularCuenta, NroCuenta)", ProveedorID, "", p)
        Else
            ' The id parameter is added only here, since the insert's value list has no @id.
            p.Add("id", ProveedorID)
            BD.ConsultWithOutAlerts("update Proveedores set NombreEmpresa = @ne, NombreContacto = @nc, Nit = @nit, TelefonoDomicilio = @td, TelefonoOficina = @tof, Celular = @cel, Email = @em, Direccion = @dir, Observaciones = @obs, DiasCredito = @dc, Banco = @ban, TitularCuenta = @tit, NroCuenta = @nro where ProveedorID = @id", p)
        End If
    End Sub
    Public Sub EliminarProveedor()
        ' A zero result from the delete is taken to mean the supplier is still referenced, and the
        ' user gets a Spanish message instead of an error.
        If BD.ConsultWithOutAlerts("delete from Proveedores where ProveedorID = @id", New Dictionary(Of String, Object) From {{"id", ProveedorID}}) = 0 Then
            MsgBox("no se puede eliminar el proveedor, se encuentra en uso")
        End If
    End Sub

    Private Const Campos As String = "select ProveedorID, NombreEmpresa, NombreContacto, Nit, TelefonoDomicilio, TelefonoOficina, Celular, Email, Direccion, Observaciones, DiasCredito, Banco, TitularCuenta, NroCuenta from Proveedores"
    Public Function devolverProveedores() As DataTable
        Return BD.ConsultaVer(Campos & " order by NombreEmpresa")
    End Function
    Public Function devolverProveedoresPorNombreEmpresa() As DataTable
        Return BD.ConsultaVer("select ProveedorID, NombreEmpresa from Proveedores order by NombreEmpresa")
    End Function
    Public Function BuscarProveedores(ByVal Nit As String, ByVal Nombre As String) As DataTable
        ' Both terms are wrapped in %, so an empty term matches any value and Nit "123" finds
        ' "45123678"; rows whose Nit or NombreEmpresa is NULL never match, because LIKE on NULL is
        ' not true.
        Return BD.ConsultaVer("select ProveedorID, Nit, NombreEmpresa, NombreContacto, Celular from Proveedores where Nit like @nit and NombreEmpresa like @n order by NombreEmpresa", New Dictionary(Of String, Object) From {{"nit", "%" & Nit & "%"}, {"n", "%" & Nombre & "%"}})
    End Function
    Public Function DevolverBancos() As DataTable
        ' Each distinct bank name comes back twice, as ID and as text, with NULL and empty names
        ' left out.
        Return BD.ConsultaVer("select distinct Banco as ID, Banco from Proveedores where coalesce(Banco, '') <> '' order by Banco")
    End Function

    Private Function Fila(id As Integer) As DataRow
        Dim tbl As DataTable = BD.ConsultaVer(Campos & " where ProveedorID = @id", New Dictionary(Of String, Object) From {{"id", id}})
        If tbl.Rows.Count = 0 Then Return Nothing
        Return tbl.Rows(0)
    End Function
    Public Sub devolverProveedoresPorID(ByVal ID As Integer, ByRef Nit As String, ByRef Nombre As String)
        Dim r As DataRow = Fila(ID)
        ' An unknown ID returns without touching Nit and Nombre, so the caller keeps whatever it
        ' passed in.
        If r Is Nothing Then Exit Sub
        Nit = If(IsDBNull(r("Nit")), "", r("Nit"))
        Nombre = If(IsDBNull(r("NombreEmpresa")), "", r("NombreEmpresa"))
    End Sub
    Public Sub devolverProveedoresReporte(ByVal ID As Integer, ByRef Direccion As String, ByRef Telefono As String)
        Dim r As DataRow = Fila(ID)
        If r Is Nothing Then Exit Sub
        Direccion = If(IsDBNull(r("Direccion")), "", r("Direccion"))
        Telefono = If(IsDBNull(r("Celular")), "", r("Celular").ToString)
    End Sub
    Public Function DevolverDiasCredito() As Integer
        Dim r As DataRow = Fila(ProveedorID)
        ' Reads the row of the held ProveedorID, not an argument; a missing row or a NULL
        ' DiasCredito both give 0.
        If r Is Nothing OrElse IsDBNull(r("DiasCredito")) Then Return 0
        Return r("DiasCredito")
    End Function
End Class
