' Reads and writes rows of DetalleCuentas_Paquetes, each tied to a DetalleCuenta row and, through
' Visitas, to a client in Clientes or Clientes_NT. The ClienteTienePaqueteVigente lookups return a
' flag and also load the chosen row into the instance fields, so callers read
' _DetalleCuenta_PaqueteID, _FechaExpiracion and the other properties after the call. Modificar,
' ModificarFechaExpiracion and Insertar write those same fields back, so an instance must be
' filled by a lookup or through the properties before saving. Every query goes through BD, with
' select, from, where and order clauses passed as separate strings, and several switch SQL syntax
' on gMODO_ACCESS.
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration

Public Class clsDetalleCuentas_Paquetes
    ''' <summary>
    ''' Key of the package row; Modificar and ModificarFechaExpiracion use it in their where clause,
    ''' and the lookups set it to 0 when the client has no package at all.
    ''' </summary>
    Private DetalleCuenta_PaqueteID As Integer
    Private Cantidad As Integer
    Private CantidadUsada As Integer
    Private FechaExpiracion As Date
    ''' <summary>
    ''' Nullable so that an unset link can be stored as Nothing; the _DetalleCuentaID property
    ''' converts between that and 0.
    ''' </summary>
    Private DetalleCuentaID As Integer?
    Private Producto As String
    Public Property _DetalleCuenta_PaqueteID As Integer
        Get
            Return DetalleCuenta_PaqueteID
        End Get
        Set(ByVal value As Integer)
            DetalleCuenta_PaqueteID = value
        End Set
    End Property

    Public Property _FechaExpiracion As Date
        Get
            Return FechaExpiracion
        End Get
        Set(ByVal value As Date)
            FechaExpiracion = value
        End Set
    End Property
    Public Property _Producto As String
        Get
            Return Producto
        End Get
        Set(ByVal value As String)
            Producto = value
        End Set
    End Property


    Public Property _Cantidad As Integer
        Get
            Return Cantidad
        End Get
        Set(ByVal value As Integer)
            Cantidad = value
        End Set
    End Property

    Public Property _CantidadUsada As Integer
        Get
            Return CantidadUsada
        End Get
        Set(ByVal value As Integer)
            CantidadUsada = value
        End Set
    End Property


    ''' <summary>
    ''' Exposes the nullable field as a plain Integer: reading gives 0 when no value is held, and
    ''' writing 0 clears it, so 0 and "no link" are the same value to callers.
    ''' </summary>
    Public Property _DetalleCuentaID As Integer
        Get
            If DetalleCuentaID.HasValue Then
                Return DetalleCuentaID.Value
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            If value = 0 Then
                DetalleCuentaID = Nothing
            Else
                DetalleCuentaID = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Picks the client's package that expires soonest among those still valid, where valid means
    ''' FechaExpiracion is today or later and, when Cantidad is above 0, CantidadUsada is still
    ''' below Cantidad. Example: Cantidad 10 with CantidadUsada 10 is excluded, Cantidad 10 with 4
    ''' used passes, and Cantidad 0 passes whatever has been used. Returns True and fills the fields
    ''' on a match; otherwise it loads the latest-expiring package of any state and returns False.
    ''' </summary>
    Public Function ClienteTienePaqueteVigente(ClienteId As Integer) As Boolean
        Dim res_table As New DataTable
        ' The three branches express the same filter in different SQL syntax: iif with top 1,
        ' nested CASE WHEN built from armarBolean with top 1, and if() with limit 1 appended to
        ' the order clause.
        If gMODO_ACCESS = 1 Then
            res_table = BD.ConsultaVer("top 1 Clientes.ID as clienteID, Clientes.Nombre, Clientes.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.cantidadUsada, Productos.Nombre as Prod", "((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) inner join Productos on Productos.ID=DetalleCuenta.ProductoID", "Clientes.ID = " & ClienteId & " and DetalleCuentas_Paquetes.FechaExpiracion >= " & ArmarFecha(Today) & " and " & " iif(DetalleCuentas_Paquetes.cantidad>0,DetalleCuentas_Paquetes.Cantidad>DetalleCuentas_Paquetes.CantidadUsada,true)=true ", " DetalleCuentas_Paquetes.FechaExpiracion asc")
        ElseIf gMODO_ACCESS = 0 Then
            res_table = BD.ConsultaVer("top 1 Clientes.ID as clienteID, Clientes.Nombre, Clientes.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.cantidadUsada, Productos.Nombre as Prod", "((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) inner join Productos on Productos.ID=DetalleCuenta.ProductoID", "Clientes.ID = " & ClienteId & " and DetalleCuentas_Paquetes.FechaExpiracion >= " & ArmarFecha(Today) & " and " & " case when DetalleCuentas_Paquetes.cantidad>0 then (case when DetalleCuentas_Paquetes.Cantidad>DetalleCuentas_Paquetes.CantidadUsada then " & armarBolean(1) & " else " & armarBolean(0) & " end )    else" & armarBolean(1) & " end = " & armarBolean(1), "  DetalleCuentas_Paquetes.FechaExpiracion asc")
        ElseIf gMODO_ACCESS = 2 Then
            ' This branch does not join Productos and selects an empty string as Prod, so Producto
            ' is left empty when a match is found here.
            res_table = BD.ConsultaVer("Clientes.ID as clienteID, Clientes.Nombre, Clientes.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.cantidadUsada,'' as Prod", "(Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID", "Clientes.ID = " & ClienteId & " and DetalleCuentas_Paquetes.FechaExpiracion >= " & ArmarFecha(Today) & " and " & " if(DetalleCuentas_Paquetes.cantidad>0,DetalleCuentas_Paquetes.Cantidad>DetalleCuentas_Paquetes.CantidadUsada,true)=true", " DetalleCuentas_Paquetes.FechaExpiracion asc limit 1")

        End If


        If res_table.Rows.Count > 0 Then
            DetalleCuenta_PaqueteID = res_table.Rows(0)("DetalleCuenta_PaqueteID")
            ' FechaExpiracion, Cantidad, CantidadUsada and Prod are passed to NZ with fallbacks
            ' Now, 0, 0 and an empty string.
            FechaExpiracion = NZ(res_table.Rows(0)("FechaExpiracion"), Now)
            Cantidad = NZ(res_table.Rows(0)("Cantidad"), 0)
            CantidadUsada = NZ(res_table.Rows(0)("CantidadUsada"), 0)
            Producto = NZ(res_table.Rows(0)("Prod"), "")
            Return True

        Else

            ' Fallback with no expiry or usage filter, ordered by expiration descending, so it
            ' returns the most recently expiring package, typically the one that lapsed last. Only
            ' ID, FechaExpiracion and Producto are set here; Cantidad and CantidadUsada keep
            ' whatever values the instance already had.
            Dim aux_table As DataTable = BD.ConsultaVer("top 1 Clientes.ID as clienteID, Clientes.Nombre, Clientes.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion, Productos.Nombre as Prod", "((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID)  inner join Productos on Productos.ID=DetalleCuenta.ProductoID", "Clientes.ID = " & ClienteId, " DetalleCuentas_Paquetes.FechaExpiracion desc")
            If aux_table.Rows.Count > 0 Then
                DetalleCuenta_PaqueteID = aux_table.Rows(0)("DetalleCuenta_PaqueteID")
                FechaExpiracion = aux_table.Rows(0)("FechaExpiracion")
                Producto = NZ(aux_table.Rows(0)("Prod"), "")
            Else
                ' A 0 ID tells the caller that the client has no package rows at all, as opposed
                ' to only expired or used-up ones.
                DetalleCuenta_PaqueteID = 0
            End If
            Return False
        End If


    End Function
    ''' <summary>
    ''' Same check as the single-argument overload, limited to packages whose product has
    ''' TipoProductoID equal to Categoria, and with the same fallback and field loading.
    ''' </summary>
    Public Function ClienteTienePaqueteVigente(ClienteId As Integer, Categoria As Integer) As Boolean
        Dim res_table As New DataTable
        If gMODO_ACCESS = 1 Then
            ' In this overload the first two branches order by expiration descending, so among
            ' valid packages they return the one expiring last, while the limit 1 branch orders
            ' ascending and returns the one expiring first.
            res_table = BD.ConsultaVer("top 1 Clientes.ID as clienteID, Clientes.Nombre, Clientes.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.cantidadUsada, Productos.Nombre as Prod", "((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) inner join Productos on Productos.ID=DetalleCuenta.ProductoID", "Clientes.ID = " & ClienteId & " and DetalleCuentas_Paquetes.FechaExpiracion >= " & ArmarFecha(Today) & " and " & " iif(DetalleCuentas_Paquetes.cantidad>0,DetalleCuentas_Paquetes.Cantidad>DetalleCuentas_Paquetes.CantidadUsada,true)=true  and Productos.TipoProductoID = " & Categoria.ToString(), " DetalleCuentas_Paquetes.FechaExpiracion desc")
        ElseIf gMODO_ACCESS = 0 Then
            res_table = BD.ConsultaVer("top 1 Clientes.ID as clienteID, Clientes.Nombre, Clientes.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.cantidadUsada, Productos.Nombre as Prod", "((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) inner join Productos on Productos.ID=DetalleCuenta.ProductoID", "Clientes.ID = " & ClienteId & " and DetalleCuentas_Paquetes.FechaExpiracion >= " & ArmarFecha(Today) & " and " & " case when DetalleCuentas_Paquetes.cantidad>0 then (case when DetalleCuentas_Paquetes.Cantidad>DetalleCuentas_Paquetes.CantidadUsada then " & armarBolean(1) & " else " & armarBolean(0) & " end )    else" & armarBolean(1) & " end = " & armarBolean(1) & " and Productos.TipoProductoID = " & Categoria.ToString(), "  DetalleCuentas_Paquetes.FechaExpiracion desc")
        ElseIf gMODO_ACCESS = 2 Then
            res_table = BD.ConsultaVer("Clientes.ID as clienteID, Clientes.Nombre, Clientes.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.cantidadUsada,'' as Prod", "(Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID", "Clientes.ID = " & ClienteId & " and DetalleCuentas_Paquetes.FechaExpiracion >= " & ArmarFecha(Today) & " and " & " if(DetalleCuentas_Paquetes.cantidad>0,DetalleCuentas_Paquetes.Cantidad>DetalleCuentas_Paquetes.CantidadUsada,true)=true and Productos.TipoProductoID = " & Categoria.ToString(), " DetalleCuentas_Paquetes.FechaExpiracion asc limit 1")

        End If
        If res_table.Rows.Count > 0 Then
            DetalleCuenta_PaqueteID = res_table.Rows(0)("DetalleCuenta_PaqueteID")
            FechaExpiracion = NZ(res_table.Rows(0)("FechaExpiracion"), Now)
            Cantidad = NZ(res_table.Rows(0)("Cantidad"), 0)
            CantidadUsada = NZ(res_table.Rows(0)("CantidadUsada"), 0)
            Producto = NZ(res_table.Rows(0)("Prod"), "")
            Return True

        Else

            ' The fallback keeps the category filter, so a client with packages only in other
            ' categories gets DetalleCuenta_PaqueteID 0 here.
            Dim aux_table As DataTable = BD.ConsultaVer("top 1 Clientes.ID as clienteID, Clientes.Nombre, Clientes.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion, Productos.Nombre as Prod", "((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID)  inner join Productos on Productos.ID=DetalleCuenta.ProductoID", "Clientes.ID = " & ClienteId & " and Productos.TipoProductoID = " & Categoria.ToString(), " DetalleCuentas_Paquetes.FechaExpiracion desc")
            If aux_table.Rows.Count > 0 Then
                DetalleCuenta_PaqueteID = aux_table.Rows(0)("DetalleCuenta_PaqueteID")
                FechaExpiracion = aux_table.Rows(0)("FechaExpiracion")
                Producto = NZ(aux_table.Rows(0)("Prod"), "")
            Else
                DetalleCuenta_PaqueteID = 0
            End If
            Return False
        End If


    End Function
    ''' <summary>
    ''' Adds up Cantidad minus CantidadUsada over every package row of the client, with no filter on
    ''' expiration date. Example: packages with 10/4 and 5/5 give 6 + 0 = 6. A package with Cantidad
    ''' 0 and some use adds a negative amount.
    ''' </summary>
    Public Function returnCantPensionesVigentes(ClienteId As Integer) As Integer
        Dim res_table As DataTable = BD.ConsultaVer("sum(DetalleCuentas_Paquetes.Cantidad-CantidadUsada)", " (Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID", "Clientes.ID = " & ClienteId)
        If res_table.Rows.Count > 0 Then
            ' When the client has no packages the sum comes back as a null in the single row, and
            ' NZ is given 0 as the fallback for it.
            Return NZ(res_table.Rows(0)(0), 0)
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Writes only the current FechaExpiracion for the row keyed by DetalleCuenta_PaqueteID;
    ''' returns 1 when no exception is raised and 0 when one is caught.
    ''' </summary>
    Public Function ModificarFechaExpiracion() As Integer
        Try
            BD.ConsultaModificar("DetalleCuentas_Paquetes", "FechaExpiracion=" & ArmarFecha(FechaExpiracion), "DetalleCuenta_PaqueteID=" & DetalleCuenta_PaqueteID.ToString)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Overwrites Cantidad, CantidadUsada, FechaExpiracion and DetalleCuentaID from the instance
    ''' fields and resets flagSync to NULL. Returns 1 or 0 in the same way as
    ''' ModificarFechaExpiracion.
    ''' </summary>
    Public Function Modificar() As Integer
        Try
            BD.ConsultaModificar("DetalleCuentas_Paquetes", "Cantidad=" & Cantidad & ",CantidadUsada=" & CantidadUsada & ",FechaExpiracion=" & ArmarFecha(FechaExpiracion) & ",DetalleCuentaID=" & DetalleCuentaID & ",flagSync=NULL", "DetalleCuenta_PaqueteID=" & DetalleCuenta_PaqueteID.ToString)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Inserts the instance fields as a new package row and returns its ID, or 0 when an exception
    ''' is caught. The key-generation strategy depends on whether gStyleBoliches1 is at most 42.
    ''' </summary>
    Public Function Insertar() As Integer
        Try
            If gStyleBoliches1 <= 42 Then
                ' This branch generates the key itself as the table's current maximum plus one,
                ' with NZ given 0 so that an empty table starts at 1.
                DetalleCuenta_PaqueteID = NZ(BD.ConsultaVer("max(DetalleCuenta_PaqueteID)", "DetalleCuentas_Paquetes").Rows(0)(0), 0) + 1
                BD.ConsultaInsertar(DetalleCuenta_PaqueteID & "," & Cantidad & "," & CantidadUsada & "," & ArmarFecha(FechaExpiracion) & "," & DetalleCuentaID, "DetalleCuentas_Paquetes(DetalleCuenta_PaqueteID,Cantidad,CantidadUsada,FechaExpiracion,DetalleCuentaID)")
                ' Re-reads the maximum after inserting and stores it in the field, so the returned
                ' value is the table's highest ID at that moment.
                DetalleCuenta_PaqueteID = BD.ConsultaVer("max(DetalleCuenta_PaqueteID)", "DetalleCuentas_Paquetes").Rows(0)(0)

                Return DetalleCuenta_PaqueteID
            Else


                ' Here the key column is left out of the column list, and DetalleCuenta_PaqueteID
                ' is passed to ConsultaInsertar3; the method returns the field as it stands after
                ' that call.
                BD.ConsultaInsertar3(Cantidad & "," & CantidadUsada & "," & ArmarFecha(FechaExpiracion) & "," & DetalleCuentaID & "", "DetalleCuentas_Paquetes(Cantidad,CantidadUsada,FechaExpiracion,DetalleCuentaID)", DetalleCuenta_PaqueteID, "")
                Return DetalleCuenta_PaqueteID
            End If

        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Deletes every package row linked to the given DetalleCuenta ID. A 0 from ConsultaEliminar
    ''' shows a message saying the row is in use and returns 0; otherwise it returns 1.
    ''' </summary>
    Public Function EliminarXDetalleCuenta(idDetalleCuenta As Integer) As Integer
        Try
            If BD.ConsultaEliminar("DetalleCuentas_Paquetes", "DetalleCuentaID = " & idDetalleCuenta.ToString) = 0 Then
                MsgBox("no se puede eliminar DetalleCuentas_Paquetes, se encuentra en uso")
                Return 0
            End If
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Lists all packages of a Clientes client, oldest expiration first, with the product name and
    ''' the DetalleCuenta Hora as the purchase date. The joins are left joins, but the where clause
    ''' on Clientes.ID drops any package that does not reach a client.
    ''' </summary>
    Public Function DevolverDetalleXCliente(idCliente As Integer) As DataTable

        Return BD.ConsultaVer("DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.CantidadUsada,DetalleCuentas_Paquetes.FechaExpiracion,DetalleCuentas_Paquetes.DetalleCuentaID, Productos.Nombre as Producto, DetalleCuenta.Hora as FechaCompra", "(((DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID) left join Visitas on DetalleCuenta.VisitaID=Visitas.ID) left join Clientes on Visitas.ClienteID = Clientes.ID) left join Productos on Productos.Id=DetalleCuenta.ProductoID", "Clientes.ID=" & idCliente, "DetalleCuentas_Paquetes.FechaExpiracion")
    End Function


    ''' <summary>
    ''' Adds num to CantidadUsada inside the UPDATE rather than writing a value computed in memory,
    ''' so it applies on top of whatever the row holds. Example: CantidadUsada 3 and num 1 give 4,
    ''' and a negative num lowers it. The instance fields are not changed.
    ''' </summary>
    Public Sub ActualizarCantidadUsada(id As Integer, num As Double)
        BD.ConsultaModificar("DetalleCuentas_Paquetes", "CantidadUsada=CantidadUsada + " & num & "", "DetalleCuenta_PaqueteID=" & id)
    End Sub
    ''' <summary>
    ''' Returns only the package's own columns for one ID, without joins, so rows with no
    ''' DetalleCuenta link are still found.
    ''' </summary>
    Public Function DevolverDetalleXID(idDet As Integer) As DataTable

        Return BD.ConsultaVer("DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.CantidadUsada,DetalleCuentas_Paquetes.FechaExpiracion,DetalleCuentas_Paquetes.DetalleCuentaID", "DetalleCuentas_Paquetes", "DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID=" & idDet)
    End Function
    ''' <summary>
    ''' Like DevolverDetalleXCliente, but for Clientes_NT. It also returns the product code and ID,
    ''' payment columns and observations, newest purchase first. The left join on Observaciones can
    ''' produce one row per observation, so a package may appear more than once.
    ''' </summary>
    Public Function DevolverDetalleXCliente_NT(idCliente As Integer) As DataTable

        Return BD.ConsultaVer("DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.CantidadUsada,DetalleCuentas_Paquetes.FechaExpiracion,DetalleCuentas_Paquetes.DetalleCuentaID, Productos.Codigo as Producto, DetalleCuenta.Hora as FechaCompra,Productos.Nombre as ProductoNombre, DetalleCuenta.Pago,DetalleCuenta.Debe, Observaciones.Observacion, Productos.ID ", "(((DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID) left join Visitas on DetalleCuenta.VisitaID=Visitas.ID) left join Clientes_NT on Visitas.ClienteID = Clientes_NT.ID) left join Productos on Productos.Id=DetalleCuenta.ProductoID left join Observaciones on Observaciones.DetalleCuentaID=DetalleCuentas_Paquetes.DetalleCuentaID ", "Clientes_NT.ID=" & idCliente, "DetalleCuenta.Hora  desc")

    End Function
    ''' <summary>
    ''' Returns the Clientes_NT client's packages whose ID appears in UsoPaquetes with a FechaUso
    ''' after today, ordered by purchase time, including the product price and name.
    ''' </summary>
    Public Function DevolverPaqueteVigente(idCliente As Integer) As DataTable

        Return BD.ConsultaVer("DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.CantidadUsada,DetalleCuentas_Paquetes.FechaExpiracion,DetalleCuentas_Paquetes.DetalleCuentaID, Productos.Codigo as Producto, DetalleCuenta.Hora as FechaCompra , Productos.Precio,Productos.Nombre as ProductoNombre", "(((DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID) left join Visitas on DetalleCuenta.VisitaID=Visitas.ID) left join Clientes_NT on Visitas.ClienteID = Clientes_NT.ID) left join Productos on Productos.Id=DetalleCuenta.ProductoID", "Clientes_NT.ID=" & idCliente & " and DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID in (select DetalleCuenta_PaqueteID  from UsoPaquetes where FechaUso> " & ArmarFecha(Today) & ")", "DetalleCuenta.Hora ")

    End Function
    ''' <summary>
    ''' Clientes_NT version of the validity check. It filters only on FechaExpiracion being today or
    ''' later, without the Cantidad/CantidadUsada test, and fills only the ID and expiration fields.
    ''' </summary>
    Public Function ClienteTienePaqueteVigente_NT(ClienteId As Integer) As Boolean
        Dim res_table As DataTable = BD.ConsultaVer("top 1 Clientes_NT.ID as clienteID, Clientes_NT.Nombre, Clientes_NT.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion", "(Clientes_NT INNER JOIN Visitas ON Clientes_NT.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID", "Clientes_NT.ID = " & ClienteId & " and DetalleCuentas_Paquetes.FechaExpiracion >= " & ArmarFecha(Today), " DetalleCuentas_Paquetes.FechaExpiracion asc")
        If res_table.Rows.Count > 0 Then
            DetalleCuenta_PaqueteID = res_table.Rows(0)("DetalleCuenta_PaqueteID")
            FechaExpiracion = res_table.Rows(0)("FechaExpiracion")
            Return True

        Else

            ' Fallback with the same meaning as in the Clientes lookup: the latest-expiring
            ' package of any state, or ID 0 when the client has none.
            Dim aux_table As DataTable = BD.ConsultaVer("top 1 Clientes_NT.ID as clienteID, Clientes_NT.Nombre, Clientes_NT.Apellidos, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.FechaExpiracion", "(Clientes_NT INNER JOIN Visitas ON Clientes_NT.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID", "Clientes_NT.ID = " & ClienteId, " DetalleCuentas_Paquetes.FechaExpiracion desc")
            If aux_table.Rows.Count > 0 Then
                DetalleCuenta_PaqueteID = aux_table.Rows(0)("DetalleCuenta_PaqueteID")
                FechaExpiracion = aux_table.Rows(0)("FechaExpiracion")
            Else
                DetalleCuenta_PaqueteID = 0
            End If
            Return False
        End If


    End Function

    ''' <summary>
    ''' Returns the single package with ID paquete, provided it belongs to the given Clientes_NT
    ''' client, with product and purchase-time columns. It returns an empty table when the package
    ''' belongs to another client.
    ''' </summary>
    Public Function DevolverDetalleCalendario(idCliente As Integer, paquete As Integer) As DataTable


        Return BD.ConsultaVer("DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID, DetalleCuentas_Paquetes.Cantidad,DetalleCuentas_Paquetes.CantidadUsada,DetalleCuentas_Paquetes.FechaExpiracion,DetalleCuentas_Paquetes.DetalleCuentaID, Productos.Codigo as Producto, DetalleCuenta.Hora as FechaCompra,Productos.Nombre as ProductoNombre", "(((DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID) left join Visitas on DetalleCuenta.VisitaID=Visitas.ID) left join Clientes_NT on Visitas.ClienteID = Clientes_NT.ID) left join Productos on Productos.Id=DetalleCuenta.ProductoID", "Clientes_NT.ID=" & idCliente & " and DetalleCuenta_PaqueteID =" & paquete, "DetalleCuenta.Hora ")


    End Function

End Class
