' Stores and queries rows of the UsoPaquetes table, one per date a package line
' (DetalleCuenta_PaqueteID) was used. The private fields hold the current record. Modificar,
' Insertar, Eliminar, ultimoUso, VerificarPaqueteXuso and DevolverDiasFaltantes read those fields,
' so callers set the matching properties first. Devolver, DevolverDiasCliente, VerificarFecha and
' EliminarXDetalleCuenta take their key as an argument instead. Each write method catches every
' exception and reports it as 0.
Imports ConfigRennelor
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral

Public Class clsUsoPaquetes
    Private UsoPaqueteID As Integer
    Private FechaUso As DateTime
    ''' <summary>
    ''' Nullable, so the getter below raises InvalidOperationException if it is read before any
    ''' value is assigned.
    ''' </summary>
    Private DetalleCuenta_PaqueteID As Integer?

    Public Property _UsoPaqueteID() As Integer
        Get
            Return UsoPaqueteID
        End Get
        Set(ByVal Valor As Integer)
            UsoPaqueteID = Valor
        End Set
    End Property

    Public Property _FechaUso() As DateTime
        Get
            Return FechaUso
        End Get
        Set(ByVal Valor As DateTime)
            FechaUso = Valor
        End Set
    End Property

    Public Property _DetalleCuenta_PaqueteID() As Integer
        Get
            Return DetalleCuenta_PaqueteID.Value
        End Get
        Set(ByVal Valor As Integer)
            DetalleCuenta_PaqueteID = Valor
        End Set
    End Property

    ''' <summary>
    ''' Latest FechaUso among the uses of the current DetalleCuenta_PaqueteID field. The first cell
    ''' of the max query is passed to NZ together with the date one year before today, and the
    ''' outcome goes through CDate.
    ''' </summary>
    Public Function ultimoUso() As Date
        Return CDate(NZ(BD.ConsultaVer("max(UsoPaquetes.FechaUso)", "UsoPaquetes", "DetalleCuenta_PaqueteID = " & DetalleCuenta_PaqueteID).Rows(0)(0), Today.AddYears(-1)))
    End Function

    ''' <summary>
    ''' Filters by the id argument, not by the DetalleCuenta_PaqueteID field.
    ''' </summary>
    Public Function Devolver(ByVal id As Integer) As DataTable
        Return BD.ConsultaVer("UsoPaquetes.UsoPaqueteID, UsoPaquetes.DetalleCuenta_PaqueteID, UsoPaquetes.FechaUso", "UsoPaquetes", "DetalleCuenta_PaqueteID = " & id)
    End Function
    ''' <summary>
    ''' Rewrites the row keyed by UsoPaqueteID and sets flagSync to NULL. Returns 1 when the call
    ''' completes and 0 if it throws.
    ''' </summary>
    Public Function Modificar() As Integer
        Try
            BD.ConsultaModificar("UsoPaquetes", "FechaUso=" & ArmarFecha(FechaUso) & ",DetalleCuenta_PaqueteID=" & DetalleCuenta_PaqueteID & ",flagSync=NULL", "UsoPaqueteID=" & UsoPaqueteID.ToString)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function Insertar() As Integer
        Try
            ' At or below the Gimnasio style, the key is computed here: if the current maximum is
            ' 41, the new row gets 42, and the maximum is then read back as the returned ID. Other
            ' styles insert without a key and pass UsoPaqueteID to ConsultaInsertar3.
            If configuration.gStyleBoliches1 <= configuration.styleBolichesId.Gimnasio Then
                UsoPaqueteID = NZ(BD.ConsultaVer("max(UsoPaqueteID)", "UsoPaquetes").Rows(0)(0), 0) + 1
                BD.ConsultaInsertar(CStr(UsoPaqueteID) & "," & ArmarFecha(FechaUso) & "," & DetalleCuenta_PaqueteID, "UsoPaquetes(UsoPaqueteID,FechaUso,DetalleCuenta_PaqueteID)")
                UsoPaqueteID = BD.ConsultaVer("max(UsoPaqueteID)", "UsoPaquetes").Rows(0)(0)
                Return UsoPaqueteID
            Else
                BD.ConsultaInsertar3(ArmarFecha(FechaUso) & "," & DetalleCuenta_PaqueteID, "UsoPaquetes(FechaUso,DetalleCuenta_PaqueteID)", UsoPaqueteID, "")
                Return UsoPaqueteID

            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function Eliminar() As Integer
        Try
            ' A result of 0 from ConsultaEliminar is treated as a refused delete and is shown to
            ' the user. An exception returns 0 with no message.
            If BD.ConsultaEliminar("UsoPaquetes", "UsoPaqueteID = " & UsoPaqueteID.ToString) = 0 Then
                MsgBox("no se puede eliminar UsoPaquetes, se encuentra en uso")
                Return 0
            Else
                Return 1
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function EliminarXDetalleCuenta(idDetalleCuenta As Integer) As Integer
        Try
            ' Matches uses through a subquery on DetalleCuentas_Paquetes. Because it compares with
            ' =, the subquery is expected to yield at most one package row for the
            ' DetalleCuentaID.
            If BD.ConsultaEliminar("UsoPaquetes", "UsoPaquetes.DetalleCuenta_PaqueteID  = (select DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID from  DetalleCuentas_Paquetes where DetalleCuentas_Paquetes.DetalleCuentaID=" & idDetalleCuenta & ")") = 0 Then
                MsgBox("no se puede eliminar UsoPaquetes, se encuentra en uso")
                Return 0
            Else
                Return 1
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function DevolverDiasCliente(idCliente As Integer) As DataTable
        ' The joins are left joins, but the filter on Visitas.ClienteID keeps only the uses
        ' reached through a visit of that client.
        Return BD.ConsultaVer("UsoPaquetes.UsoPaqueteID, fechaUso, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, Productos.Codigo", "UsoPaquetes left join DetalleCuentas_Paquetes on UsoPaquetes.DetalleCuenta_PaqueteID= DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID left join DetalleCuenta on DetalleCuenta.ID =DetalleCuentas_Paquetes.DetalleCuentaID left join visitas on DetalleCuenta .VisitaID =Visitas.ID left join Productos on DetalleCuenta.ProductoID=Productos.ID", "Visitas.ClienteID= " & idCliente)
    End Function

    ''' <summary>
    ''' id is a client ID. Returns True when that client already has a use on exactly the given
    ''' date.
    ''' </summary>
    Function VerificarFecha(id As Integer, fecha As Date) As Boolean
        Dim dt As DataTable = BD.ConsultaVer("UsoPaquetes.UsoPaqueteID, fechaUso", " UsoPaquetes left join DetalleCuentas_Paquetes on UsoPaquetes.DetalleCuenta_PaqueteID= DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID left join DetalleCuenta on DetalleCuenta.ID =DetalleCuentas_Paquetes.DetalleCuentaID left join visitas on DetalleCuenta .VisitaID =Visitas.ID", "Visitas.ClienteID= " & id & " and fechaUso=" & ArmarFecha(fecha))
        If dt.Rows.Count > 0 Then Return True
        Return False

    End Function
    ''' <summary>
    ''' Looks up the package of the current UsoPaqueteID, or returns 0 when no row has that ID.
    ''' </summary>
    Function VerificarPaqueteXuso() As Integer
        Dim dt As DataTable = BD.ConsultaVer("DetalleCuenta_PaqueteID", " UsoPaquetes", "UsoPaqueteID= " & UsoPaqueteID)
        If dt.Rows.Count > 0 Then Return dt.Rows(0)("DetalleCuenta_PaqueteID")
        Return 0
    End Function
    ''' <summary>
    ''' Uses of the current package dated strictly after today.
    ''' </summary>
    Public Function DevolverDiasFaltantes() As DataTable
        Return BD.ConsultaVer("UsoPaquetes.UsoPaqueteID, fechaUso", "UsoPaquetes", "FechaUso>" & ArmarFecha(Today) & "and  DetalleCuenta_PaqueteID= " & DetalleCuenta_PaqueteID)
    End Function
End Class
