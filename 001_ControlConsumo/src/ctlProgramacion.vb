' Gives forms one entry point over a clsProgramacion and a clsProgramacionServicio that live as
' long as this object. Callers set the current key with SetProgramacionID or
' SetProgramacionServicioID, then save, delete or load; each save inserts when the key is 0 and
' updates otherwise. It also supplies the state list for binding and the total service time of a
' schedule.
Imports ControlConsumoLib

Public Class ctlProgramacion
    ''' <summary>
    ''' ReadOnly fixes only the references; the objects keep their key and values between calls,
    ''' which is how a Set call and a later save or delete share state.
    ''' </summary>
    ReadOnly clsProg As New clsProgramacion
    ReadOnly clsProgServ As New clsProgramacionServicio

    Public Function GetProgramacionID() As Integer
        Return clsProg._ProgramacionID
    End Function
    Public Sub SetProgramacionID(ByVal ID As Integer)
        clsProg._ProgramacionID = ID
    End Sub
    Public Sub GuardarProgramacion(ByVal FechaDesde As DateTime, ByVal FechaHasta As DateTime, ByVal Estado As Integer, ByVal PersonalProgramoID As Integer, ByVal MeserosID As Integer, ByVal MesasID As Integer, ByVal ClienteID As Integer, ByVal Observaciones As String)

        clsProg._Estado = Estado
        clsProg._FechaIni = FechaDesde
        clsProg._FechaFin = FechaHasta
        clsProg._PersonalProgramoID = PersonalProgramoID
        clsProg._MeserosID = MeserosID
        clsProg._MesasID = MesasID
        clsProg._ClienteID = ClienteID
        clsProg._Observaciones = Observaciones

        ' A key of 0 means a new row; any other value updates that row. The results of Insertar
        ' and Modificar are not passed back.
        If clsProg._ProgramacionID = 0 Then
            clsProg.Insertar()
        Else
            clsProg.Modificar()
        End If

    End Sub
    Public Sub EliminarProgrmacion()
        clsProg.Eliminar()

    End Sub

    ''' <summary>
    ''' Habilitada's value 1 is the Estado that DevolverProgramacionPersonal filters on; no member
    ''' has the value 2.
    ''' </summary>
    Public Enum Estado
        Cancelada = 0
        Habilitada = 1
        Concluida = 3
    End Enum

    ''' <summary>
    ''' Builds a Value/Key table for binding, giving rows (0, Cancelada), (1, Habilitada), (3,
    ''' Concluida); GetNames and GetValues both return members in value order, so index i pairs each
    ''' name with its own value.
    ''' </summary>
    Function devolverEstados() As DataTable

        Dim estados() As String = System.Enum.GetNames(GetType(Estado))

        Dim valores As Array = System.Enum.GetValues(GetType(Estado))

        Dim dt As DataTable = New DataTable()

        dt.Columns.Add("Value", GetType(Integer))
        dt.Columns.Add("Key", GetType(String))

        For i As Integer = 0 To estados.Length - 1
            Dim newRow As DataRow = dt.NewRow()
            newRow("Value") = CInt(valores.GetValue(i))
            newRow("Key") = estados(i)
            dt.Rows.Add(newRow)
        Next
        Return dt
    End Function

    Public Function LlenarClase() As clsProgramacion
        clsProg.llenarclase()
        Return clsProg
    End Function
    Public Function DevolverProgramacion(ByVal id As Integer) As DataTable
        Return clsProg.DevolverProgramacion(id)

    End Function
    Public Function DevolverProgramacionPersonal(ByVal idMesero As Integer, fechaI As Date, fechaF As Date, ByVal programacionID As Integer) As DataTable
        Return clsProg.DevolverProgramacionPersonal(idMesero, fechaI, fechaF, programacionID)
    End Function
    Public Function GetProgramacionServicioID() As Integer
        Return clsProgServ._ProgramacionServicioID
    End Function
    Public Sub SetProgramacionServicioID(ByVal ID As Integer)
        clsProgServ._ProgramacionServicioID = ID
    End Sub
    ''' <summary>
    ''' Sets the schedule key on the shared service object, so later calls see it, then sums Tiempo
    ''' times Cantidad over the lines, counting a null Tiempo as 0: lines of Tiempo 10 × 2 and null
    ''' × 1 give 20. A total of 0, including no lines at all, is returned as 15.
    ''' </summary>
    Public Function devolverProgramacionServicio(ByVal id As Integer, ByRef time As Integer) As DataTable

        clsProgServ._ProgramacionID = id
        Dim programacionServicios As DataTable = clsProgServ.Devolver
        time = 0
        For i = 0 To programacionServicios.Rows.Count - 1
            time = time + If(IsDBNull(programacionServicios.Rows(i).Item("Tiempo")), 0, programacionServicios.Rows(i).Item("Tiempo")) * programacionServicios.Rows(i).Item("Cantidad")
        Next
        If time = 0 Then
            time = 15
        End If
        Return programacionServicios
    End Function
    ''' <summary>
    ''' The ProgramacionServicioID set earlier decides between insert (0) and update.
    ''' </summary>
    Public Sub GuardarProgramacionServicio(ByVal Producto As Integer, ByVal Cantidad As Integer, ByVal ProgramacionId As Integer)
        clsProgServ._ProductoID = Producto
        clsProgServ._Cantidad = Cantidad
        clsProgServ._ProgramacionID = ProgramacionId

        If clsProgServ._ProgramacionServicioID = 0 Then
            clsProgServ.Insertar()
        Else
            clsProgServ.Modificar()
        End If

    End Sub
    Public Sub EliminarProgrmacionServicio()
        clsProgServ.Eliminar()

    End Sub


End Class
