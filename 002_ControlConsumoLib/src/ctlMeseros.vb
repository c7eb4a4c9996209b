' The staff (Meseros) and the kinds of user each business mode gives them.
Public Class ctlMeseros
    ''' <summary>
    ''' The role enums share numbers for the common roles, so one stored TipoUsuarioID reads by
    ''' mode. For example, 4 is Cocina here but Barbero in TipoUsuarioPeluqueriaID.
    ''' </summary>
    Public Enum TipoUsuarioID
        Administrador = 1
        Mesero = 2
        Cajero = 3
        Cocina = 4
        Repartidor = 5
        Supervisor = 6
        Encargado = 7
    End Enum
    Public Enum TipoUsuarioPeluqueriaID
        Administrador = 1
        peluquero = 2
        Cajero = 3
        Barbero = 4
        manicurista = 5
        masajista = 6
    End Enum
    ''' <summary>
    ''' Value 4 is skipped, so it has no name in this mode. Repartidor stays 5, as in the other
    ''' enums that have it.
    ''' </summary>
    Public Enum TipoUsuarioLlevarID
        Administrador = 1
        Mesero = 2
        Cajero = 3
        Repartidor = 5
    End Enum
    Public Enum TipoUsuarioOtrosID
        Administrador = 1
        Vendedor = 2
        Cajero = 3
    End Enum
    Public Enum TipoUsuarioCateringID
        Administrador = 1
        Mesero = 2
        Cajero = 3
        Cocina = 4
        Repartidor = 5
    End Enum

    ''' <summary>
    ''' One clsMeseros instance holds the current staff member.
    ''' </summary>
    Private ReadOnly clsMes As New clsMeseros

    Public Function GetMeseroID() As Integer
        Return clsMes._MeseroID
    End Function
    Public Sub SetMeseroID(id As Object)
        ' Setting the ID loads the row at once; a null ID becomes 0.
        clsMes._MeseroID = VariableGeneral.NZ(id, 0)
        clsMes.llenarclase()
    End Sub
    Public Function LlenarClase() As clsMeseros
        clsMes.llenarclase()
        Return clsMes
    End Function
    Public Function devolverNombre() As String
        Return clsMes._Nombre
    End Function
    Public Function devolverTelefono() As Integer
        Dim n As Integer
        ' TryParse leaves 0 for phones with other characters or above the Integer range. For
        ' example, "70712345" gives 70712345, while "7071-2345" or "59170712345" gives 0.
        Integer.TryParse(clsMes._Telefono, n)
        Return n
    End Function
    Public Function getqtID() As String
        Return clsMes._qtID
    End Function
    Public Function esAsistenteXid() As Boolean
        Return clsMes._EsAsistente
    End Function

    ' Finds the staff member whose code was typed (of that kind of user, when given).
    Public Function verificarCodigo(codigo As String, ByRef meseroID As Object, ByRef nombre As String, tipoUsuarioID As Integer) As Boolean
        ' A tipoUsuarioID of 0 accepts any kind of user. Only active staff match, and the first
        ' row wins if codes repeat.
        Dim dt As DataTable = BD.ConsultaVer("SELECT MeseroID, Nombre FROM Meseros WHERE Codigo=@p0 AND Activo=1 AND (@p1=0 OR TipoUsuarioID=@p1)", Prm(codigo, tipoUsuarioID))
        If dt.Rows.Count = 0 Then Return False
        ' The output values are read back from the loaded row.
        SetMeseroID(dt.Rows(0)("MeseroID"))
        meseroID = clsMes._MeseroID
        nombre = clsMes._Nombre
        Return True
    End Function

    Public Sub GuardarMesero(nombre As String, telefono As String, ci As String, activo As Boolean, codigo As String, contrasenha As String, tipoUsuarioID As Object,
                             esAsistente As Boolean, porcentaje As Object, fechaInicio As Date, email As String)
        clsMes._Nombre = nombre
        clsMes._Telefono = telefono
        clsMes._CI = ci
        clsMes._Activo = activo
        clsMes._Codigo = codigo
        clsMes._Contrasenha = contrasenha
        clsMes._TipoUsuarioID = VariableGeneral.NZ(tipoUsuarioID, 0)
        clsMes._EsAsistente = esAsistente
        ' Val reads the leading number: "12.5%" gives 12.5 and "abc" gives 0.
        clsMes._Porcentaje = Val(VariableGeneral.NZ(porcentaje, 0))
        clsMes._FechaInicio = fechaInicio
        clsMes._email = email
        clsMes.Guardar()
    End Sub
    Public Sub EliminarMesero()
        If BD.ConsultaEliminar("Meseros", "MeseroID = " & clsMes._MeseroID) = 0 Then MsgBox("no se puede eliminar el personal, se encuentra en uso")
    End Sub

    ''' <summary>
    ''' Lista ends in WHERE, so each query appends a condition; "1=1" means none.
    ''' </summary>
    Private Const Lista As String = "SELECT MeseroID, Nombre, TipoUsuarioID FROM Meseros WHERE "
    Public Function devolverMeseros() As DataTable
        Return BD.ConsultaVer(Lista & "1=1 ORDER BY Nombre")
    End Function
    Public Function devolverMeserosPorNombre() As DataTable
        Return devolverMeseros()
    End Function
    Public Function devolverMeserosCombo() As DataTable
        Return devolverMeserosActivosPorNombre()
    End Function
    Public Function devolverMeserosActivosPorNombre() As DataTable
        Return BD.ConsultaVer(Lista & "Activo=1 ORDER BY Nombre")
    End Function
    Public Function devolverMotociclistas() As DataTable
        Return BD.ConsultaVer(Lista & "Activo=1 AND TipoUsuarioID=@p0 ORDER BY Nombre", Prm(CInt(TipoUsuarioLlevarID.Repartidor)))
    End Function
    ' Drivers that take the delivery apps' orders (they have an app id).
    Public Function devolverMotociclistasParaApp() As DataTable
        ' Only drivers with a qtID value are returned.
        Return BD.ConsultaVer(Lista & "Activo=1 AND TipoUsuarioID=@p0 AND qtID IS NOT NULL ORDER BY Nombre", Prm(CInt(TipoUsuarioLlevarID.Repartidor)))
    End Function
    Private Const Grilla As String = "SELECT Meseros.MeseroID, Meseros.Nombre, Meseros.TipoUsuarioID, Meseros.Telefono, Meseros.CI, Meseros.Codigo, Meseros.Porcentaje, Meseros.email FROM Meseros WHERE "
    Public Function devolverMeserosActivos() As DataTable
        Return BD.ConsultaVer(Grilla & "Activo=1 ORDER BY Nombre")
    End Function
    Public Function devolverMeserosInactivos() As DataTable
        ' A null Activo lands in this list only; devolverMeserosActivos requires Activo = 1.
        Return BD.ConsultaVer(Grilla & "COALESCE(Activo,0)=0 ORDER BY Nombre")
    End Function
    Public Function devolver1erMesero() As Integer
        ' Returns 0 when no staff member is active.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT min(MeseroID) FROM Meseros WHERE Activo=1").Rows(0)(0), 0)
    End Function
    Public Function devolverCodigoxNombre(nombre As String) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT Codigo FROM Meseros WHERE Nombre=@p0", Prm(nombre))
        ' Takes the first match when names repeat, and "" when none matches.
        Return If(dt.Rows.Count > 0, VariableGeneral.NZ(dt.Rows(0)(0), "").ToString, "")
    End Function
    Public Function hayAsistentes() As Boolean
        Return BD.ConsultaVer("SELECT count(*) FROM Meseros WHERE EsAsistente=1 AND Activo=1").Rows(0)(0) > 0
    End Function

    Public Function devolverTiposUsuarios() As DataTable
        Return BD.ConsultaVer("SELECT TipoUsuarioID, Descripcion FROM TiposUsuarios ORDER BY TipoUsuarioID")
    End Function
    Public Function devolverTiposUsuariosPeluqueria() As DataTable
        ' These lists come from the enums, unlike devolverTiposUsuarios, which reads the
        ' TiposUsuarios table.
        Return TablaDe(GetType(TipoUsuarioPeluqueriaID))
    End Function
    Public Function devolverTiposUsuariosLLevar() As DataTable
        Return TablaDe(GetType(TipoUsuarioLlevarID))
    End Function
    Public Function devolverTiposUsuariosOtros() As DataTable
        Return TablaDe(GetType(TipoUsuarioOtrosID))
    End Function
    Public Function devolverTiposUsuariosCatering() As DataTable
        Return TablaDe(GetType(TipoUsuarioCateringID))
    End Function
    ' The kinds of a mode as (TipoUsuarioID, Descripcion) rows for a combo.
    Private Shared Function TablaDe(tipo As Type) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("TipoUsuarioID", GetType(Integer))
        dt.Columns.Add("Descripcion", GetType(String))
        For Each v In [Enum].GetValues(tipo)
            ' GetValues returns the values in numeric order, so rows come out by TipoUsuarioID.
            dt.Rows.Add(CInt(v), TipoUsuarioIDExtensions.Nombre(v))
        Next
        Return dt
    End Function
End Class
