Public Class clsProductos
    Public Property _ID As Integer
    Public Property _Nombre As String = ""
    Public Property _Descripcion As String = ""
    Public Property _Precio As Double
    Public Property _FechaModificacionPrecio As Date = Now
    Public Property _Costo As Double
    Public Property _Stock As Double
    Public Property _CantidadML As Double
    Public Property _tienePreparacion As Boolean
    ''' <summary>
    ''' A new product object starts enabled. llenarclase overwrites this flag, and a null column
    ''' reads as False.
    ''' </summary>
    Public Property _Habilitado As Boolean = True
    Public Property _TipoProductoID As Integer
    Public Property _ConRecipienteLlevar As Boolean
    Public Property _esCombo As Boolean
    Public Property _esPorPeso As Boolean
    Public Property _CategoriaProduccionID As Integer
    Public Property _codigo As String = ""
    Public Property _EscogePersonal As Boolean
    Public Property _CantidadPaquete As Double
    Public Property _DiasUtiles As Integer
    Public Property _CantidadMinima As Double
    Public Property _Comision As Double
    Public Property _Presentacion As String = ""
    Public Property _UnidadContenido As String = ""
    Public Property _Grupo As String = ""
    Public Property _GrupoCantidad As Double
    Public Property _Borrado As Boolean
    Public Property _Orden As Integer
    Public Property _CostoBruto As Double
    Public Property _CantidadMaxima As Double
    Public Property _codigoPY As String = ""
    Public Property _Tiempo As Integer
    Public Property _ICE_Fijo As Double
    Public Property _ICE_Porcentual As Double
    ''' <summary>
    ''' Holds the raw photo bytes. The field stays Nothing when the column is null, and Guardar
    ''' passes it on as it is.
    ''' </summary>
    Public Property _Foto As Byte()
    Public Property _LinkFoto As String = ""
    Public Property _HabilitadoPY As Boolean
    Public Property _ExtraEnMesaID As Integer
    Public Property _ExtraParaLlevarID As Integer
    Public Property _CodigoSIN1 As String = ""
    Public Property _UnidadSIN As Integer
    Public Property _ActividadSIN1 As String = ""
    Public Property _manejaSerie As Boolean
    Public Property _manejaImei As Boolean

    Private Shared ReadOnly Columnas As String() = {"Nombre", "Descripcion", "Precio", "FechaModificacionPrecio", "Costo", "stock", "CantidadML", "TienePreparacion", "Habilitado", "TipoProductoID", "ConRecipienteLlevar", "esCombo", "esPorPeso", "CategoriaProduccionID", "Codigo", "EscogePersonal", "CantidadPaquete", "DiasUtiles", "CantidadMinima", "Comision", "Presentacion", "UnidadContenido", "Grupo", "GrupoCantidad", "borrado", "Orden", "CostoBruto", "CantidadMaxima", "CodigoPY", "Tiempo", "ICE_Fijo", "ICE_Porcentual", "Foto", "LinkFoto", "HabilitadoPY", "ExtraEnMesaID", "ExtraParaLlevarID", "CodigoSIN", "unidadSIN", "ActividadSIN", "manejaSerie", "manejaImei"}

    Private Function Valores() As Object()
        ' Values must appear in Columnas order. Flags pass through B so they are stored as 1 or 0.
        Return {_Nombre, _Descripcion, _Precio, _FechaModificacionPrecio, _Costo, _Stock, _CantidadML, B(_tienePreparacion), B(_Habilitado), _TipoProductoID, B(_ConRecipienteLlevar), B(_esCombo), B(_esPorPeso), _CategoriaProduccionID, _codigo, B(_EscogePersonal), _CantidadPaquete, _DiasUtiles, _CantidadMinima, _Comision, _Presentacion, _UnidadContenido, _Grupo, _GrupoCantidad, B(_Borrado), _Orden, _CostoBruto, _CantidadMaxima, _codigoPY, _Tiempo, _ICE_Fijo, _ICE_Porcentual, _Foto, _LinkFoto, B(_HabilitadoPY), _ExtraEnMesaID, _ExtraParaLlevarID, _CodigoSIN1, _UnidadSIN, _ActividadSIN1, B(_manejaSerie), B(_manejaImei)}
    End Function

    Private Shared Function B(v As Boolean) As Integer
        Return If(v, 1, 0)
    End Function

    ''' <summary>
    ''' Returns False and leaves every field untouched when no row has this _ID. Otherwise it fills
    ''' all 42 fields and returns True.
    ''' </summary>
    Public Function llenarclase() As Boolean
        Dim tbl As DataTable = BD.ConsultaVer("SELECT * FROM Productos WHERE ID=@id", Parametros("@id", _ID))
        If tbl.Rows.Count = 0 Then Return False
        Dim r As DataRow = tbl.Rows(0)
        ' The local NZ reads column c of the row and gives d when it is null, which keeps each
        ' assignment below short.
        Dim NZ = Function(c As String, d As Object) VariableGeneral.NZ(r(c), d)
        _Nombre = NZ("Nombre", "") : _Descripcion = NZ("Descripcion", "") : _Precio = NZ("Precio", 0)
        _FechaModificacionPrecio = NZ("FechaModificacionPrecio", Now) : _Costo = NZ("Costo", 0) : _Stock = NZ("stock", 0)
        _CantidadML = NZ("CantidadML", 0) : _tienePreparacion = NZ("TienePreparacion", 0) <> 0 : _Habilitado = NZ("Habilitado", 0) <> 0
        _TipoProductoID = NZ("TipoProductoID", 0) : _ConRecipienteLlevar = NZ("ConRecipienteLlevar", 0) <> 0 : _esCombo = NZ("esCombo", 0) <> 0
        _esPorPeso = NZ("esPorPeso", 0) <> 0 : _CategoriaProduccionID = NZ("CategoriaProduccionID", 0) : _codigo = NZ("Codigo", "")
        _EscogePersonal = NZ("EscogePersonal", 0) <> 0 : _CantidadPaquete = NZ("CantidadPaquete", 0) : _DiasUtiles = NZ("DiasUtiles", 0)
        _CantidadMinima = NZ("CantidadMinima", 0) : _Comision = NZ("Comision", 0) : _Presentacion = NZ("Presentacion", "")
        _UnidadContenido = NZ("UnidadContenido", "") : _Grupo = NZ("Grupo", "") : _GrupoCantidad = NZ("GrupoCantidad", 0)
        _Borrado = NZ("borrado", 0) <> 0 : _Orden = NZ("Orden", 0) : _CostoBruto = NZ("CostoBruto", 0)
        _CantidadMaxima = NZ("CantidadMaxima", 0) : _codigoPY = NZ("CodigoPY", "") : _Tiempo = NZ("Tiempo", 0)
        _ICE_Fijo = NZ("ICE_Fijo", 0) : _ICE_Porcentual = NZ("ICE_Porcentual", 0) : _Foto = NZ("Foto", Nothing)
        _LinkFoto = NZ("LinkFoto", "") : _HabilitadoPY = NZ("HabilitadoPY", 0) <> 0 : _ExtraEnMesaID = NZ("ExtraEnMesaID", 0)
        _ExtraParaLlevarID = NZ("ExtraParaLlevarID", 0) : _CodigoSIN1 = NZ("CodigoSIN", "") : _UnidadSIN = NZ("unidadSIN", 0)
        _ActividadSIN1 = NZ("ActividadSIN", "") : _manejaSerie = NZ("manejaSerie", 0) <> 0 : _manejaImei = NZ("manejaImei", 0) <> 0
        Return True
    End Function

    ''' <summary>Inserts the product when _ID is 0, else updates it; returns the id, 0 on failure.</summary>
    Public Function Guardar(Optional db As BD_SQL = Nothing) As Integer
        Dim p As New Dictionary(Of String, Object)
        Dim v As Object() = Valores()
        ' Builds @p0..@p41 from Valores by index. @id is added after the loop for the update's
        ' WHERE clause.
        For i As Integer = 0 To Columnas.Length - 1
            p("@p" & i) = v(i)
        Next
        p("@id") = _ID
        If _ID = 0 Then
            Dim err As String = ""
            ' For the insert, the value list becomes "@p0,@p1,...,@p41", taken from the positions
            ' of Columnas.
            Dim valores As String = String.Join(",", Columnas.Select(Function(c, i) "@p" & i))
            Dim tabla As String = "Productos(" & String.Join(",", Columnas) & ")"
            ' A caller-supplied db sends the insert to that connection; otherwise BD is used. In
            ' both cases the new key comes back in _ID.
            If db Is Nothing Then BD.ConsultaInsertar3(valores, tabla, _ID, err, p) Else db.ConsultaInsertar3(valores, tabla, _ID, err, p)
        Else
            ' The update always goes through BD and builds "Nombre=@p0,...,manejaImei=@p41".
            BD.ConsultWithOutAlerts("UPDATE Productos SET " & String.Join(",", Columnas.Select(Function(c, i) c & "=@p" & i)) & " WHERE ID=@id", p)
        End If
        Return _ID
    End Function

    Public Function proximoCodigo() As Integer
        ' Only codes made entirely of 1 to 9 digits count, checked with the regex operator ~, and
        ' nine digits keeps the cast within integer range. Example: codes "12", "A7" and "0099"
        ' give a maximum of 99, so the result is 100. With no numeric codes the result is 1.
        Return CInt(VariableGeneral.NZ(BD.ConsultaVer("SELECT MAX(CAST(CAST(Codigo AS TEXT) AS INTEGER)) FROM Productos WHERE CAST(Codigo AS TEXT) ~ '^[0-9]{1,9}$'").Rows(0)(0), 0)) + 1
    End Function

    Public Function ExisteProductoNombre(nombre As String) As Boolean
        ' The name match ignores case. Rows with a null borrado count as not deleted.
        Return BD.ConsultaVer("SELECT ID FROM Productos WHERE UPPER(Nombre)=UPPER(@n) AND COALESCE(borrado,0)=0", Parametros("@n", nombre)).Rows.Count > 0
    End Function

    Public Function ExisteCodigo(codigo As String) As Boolean
        ' Requires an exact code match, with the same not-deleted filter as the name check.
        Return BD.ConsultaVer("SELECT ID FROM Productos WHERE Codigo=@c AND COALESCE(borrado,0)=0", Parametros("@c", codigo.ToString)).Rows.Count > 0
    End Function

    Public Function ToReturnCodigos() As DataTable
        ' Gets ID, Codigo and Nombre of the products that are not deleted, ordered by Codigo.
        Return BD.ConsultaVer("ID, Codigo, Nombre", "Productos", "COALESCE(borrado,0)=0", "Codigo")
    End Function

    Public Function devolverTiposProductosPorDescripcion1() As DataTable
        Return BD.ConsultaVer("TipoProductoID,Descripcion", "TiposProductos", "", "Descripcion")
    End Function

    Public Function devolverCategoriaProduccionPorDescripcion1() As DataTable
        Return BD.ConsultaVer("CategoriaProduccionID,Nombre", "CategoriasProduccion", "", "Nombre")
    End Function

    ''' <summary>Sets to 0 the NULL stock of every warehouse column (a cell or all when almacenID is Nothing).</summary>
    Public Sub LimpiarStocksXXXNulos(almacenID As Object)
        ' Runs one UPDATE per column. For example, almacenID 3 touches only Stock3, while Nothing
        ' touches every warehouse column.
        For Each columna As String In ColumnasStock(almacenID)
            BD.ConsultWithOutAlerts("UPDATE Productos SET " & columna & "=0 WHERE " & columna & " IS NULL")
        Next
    End Sub

    Public Sub LimpiarCostosNulos(productoID As Object)
        ' With productoID Nothing every product is affected; otherwise only that ID is. CInt turns
        ' the appended filter into a plain number.
        BD.ConsultWithOutAlerts("UPDATE Productos SET Costo=0 WHERE Costo IS NULL" & If(productoID Is Nothing, "", " AND ID=" & CInt(productoID)))
        BD.ConsultWithOutAlerts("UPDATE Productos SET CostoBruto=0 WHERE CostoBruto IS NULL" & If(productoID Is Nothing, "", " AND ID=" & CInt(productoID)))
    End Sub

    ''' <summary>The Stock{AlmacenID} columns: one warehouse or all of them.</summary>
    Public Function ColumnasStock(Optional almacenID As Object = Nothing) As List(Of String)
        Dim lista As New List(Of String)
        ' Nothing, 0 or a negative value selects all warehouses. Example: Almacenes rows 1 and 2
        ' give "Stock1" and "Stock2", ordered by AlmacenID.
        If almacenID IsNot Nothing AndAlso CInt(almacenID) > 0 Then
            lista.Add("Stock" & CInt(almacenID))
        Else
            For Each r As DataRow In BD.ConsultaVer("AlmacenID", "Almacenes", "", "AlmacenID").Rows
                lista.Add("Stock" & r(0))
            Next
        End If
        Return lista
    End Function
End Class
