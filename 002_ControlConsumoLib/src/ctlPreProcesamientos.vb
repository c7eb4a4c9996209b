' Pre-processing: raw products (De) turned into portions (Para) in one warehouse.
Public Class ctlPreProcesamientos
    ''' <summary>
    ''' Header id: SetPreprocesamientoID sets it, EliminarPreprocesamiento deletes by it and the
    ''' header insert receives it.
    ''' </summary>
    Private PreprocesamientoID As Integer
    ''' <summary>
    ''' Only read here: it is handed to the De line insert and returned by GetPreprocesamientoDeID.
    ''' </summary>
    Private PreprocesamientoDeID As Integer

    Public Function GetPreprocesamientoID() As Integer
        Return PreprocesamientoID
    End Function
    Public Sub SetPreprocesamientoID(ByVal ID As Integer)
        PreprocesamientoID = ID
    End Sub
    Public Function GetPreprocesamientoDeID() As Integer
        Return PreprocesamientoDeID
    End Function

    Public Sub GuardarPreProcesamientos(ByVal Fecha As Date, ByVal Observacion As String, ByVal UsuarioID As Integer, ByVal AlmacenID As Integer)
        BD.ConsultaInsertar3("@f, @o, @u, @a", "Preprocesamientos(Fecha, Observacion, UsuarioID, AlmacenID)", PreprocesamientoID, "", New Dictionary(Of String, Object) From {{"f", Fecha}, {"o", Observacion}, {"u", UsuarioID}, {"a", AlmacenID}})
    End Sub
    Public Sub GuardarPreProcesamientosDe(ByVal Cantidad As Double, ByVal ProductoID As Integer, ByVal PreprocesamientoID As Integer, ByVal CantidadOriginal As Double)
        ' The line's parent comes from the PreprocesamientoID argument, which shadows the field of
        ' the same name; CantidadOriginal is stored next to Cantidad.
        BD.ConsultaInsertar3("@pp, @p, @c, @co", "PreprocesamientosDe(PreprocesamientoID, ProductoID, Cantidad, CantidadOriginal)", PreprocesamientoDeID, "", New Dictionary(Of String, Object) From {{"pp", PreprocesamientoID}, {"p", ProductoID}, {"c", Cantidad}, {"co", CantidadOriginal}})
    End Sub
    Public Sub GuardarPreProcesamientosPara(ByVal Cantidad As Double, ByVal ProductoID As Integer, ByVal PreprocesamientoID As Integer)
        ' A Para line stores only header, product and quantity, with no CantidadOriginal and no id
        ' field.
        BD.ConsultaInsertar3("@pp, @p, @c", "PreprocesamientosPara(PreprocesamientoID, ProductoID, Cantidad)", 0, "", New Dictionary(Of String, Object) From {{"pp", PreprocesamientoID}, {"p", ProductoID}, {"c", Cantidad}})
    End Sub
    Public Sub EliminarPreprocesamiento()
        ' One batch clears both line tables first and the header last, all for the same @id.
        BD.ConsultWithOutAlerts("delete from PreprocesamientosDe where PreprocesamientoID = @id; delete from PreprocesamientosPara where PreprocesamientoID = @id; delete from Preprocesamientos where PreprocesamientoID = @id", New Dictionary(Of String, Object) From {{"id", PreprocesamientoID}})
    End Sub

    Public Function devolverPreProcesamientos(ByVal search As String, ByVal field As String) As DataTable
        Const lista As String = "select PreprocesamientoID, Fecha, Observacion, UsuarioID, AlmacenID from Preprocesamientos"
        ' An empty search lists every header newest first; otherwise field and search are appended
        ' raw after WHERE, so search carries its own operator, such as "= 3".
        If search.Length = 0 Then Return BD.ConsultaVer(lista & " order by Fecha desc")
        Return BD.ConsultaVer("select * from (" & lista & ") as tab1 where " & field & " " & search & " order by Fecha desc")
    End Function
    Public Function devolverPreProcesamientosDe(ByVal PreprocesamientoID As Integer) As DataTable
        Return Lineas("PreprocesamientosDe", "PreProcesamientoDeID", PreprocesamientoID)
    End Function
    Public Function devolverPreProcesamientosPara(ByVal PreprocesamientoID As Integer) As DataTable
        Return Lineas("PreprocesamientosPara", "PreProcesamientoParaID", PreprocesamientoID)
    End Function
    Private Function Lineas(tabla As String, id As String, preprocesamientoID As Integer) As DataTable
        ' tabla and id become table and column names in the SQL, and both callers pass fixed
        ' names; Cantidad and Costo are cast to float so both come back as numbers.
        Return BD.ConsultaVer("select " & tabla & "." & id & ", " & tabla & ".PreProcesamientoID, " & tabla & ".ProductoID, Productos.Nombre, Productos.Presentacion, cast(" & tabla & ".Cantidad as float) as Cantidad, cast(Productos.Costo as float) as Costo from " & tabla & " inner join Productos on Productos.ID = " & tabla & ".ProductoID where " & tabla & ".PreprocesamientoID = @id", New Dictionary(Of String, Object) From {{"id", preprocesamientoID}})
    End Function

    ' What each pre-processing in the range took (De, negative) and gave (Para).
    Public Function DevolverReporte(ByVal desde As Date, ByVal hasta As Date) As DataTable
        ' De rows are listed as 'Sale' with a negated quantity and Para rows as 'Entra'; sorting
        ' by date, id and then Tipo descending puts 'Sale' before 'Entra', so 2 taken and 8 given
        ' show as -2 then 8. The left join keeps headers without a warehouse, and BETWEEN includes
        ' both ends.
        Return BD.ConsultaVer("select Preprocesamientos.PreprocesamientoID, Preprocesamientos.Fecha, Almacenes.Nombre as Almacen, 'Sale' as Tipo, Productos.Nombre as Producto, -PreprocesamientosDe.Cantidad as Cantidad, Preprocesamientos.Observacion from ((Preprocesamientos inner join PreprocesamientosDe on PreprocesamientosDe.PreprocesamientoID = Preprocesamientos.PreprocesamientoID) inner join Productos on Productos.ID = PreprocesamientosDe.ProductoID) left join Almacenes on Almacenes.AlmacenID = Preprocesamientos.AlmacenID where Preprocesamientos.Fecha between @d and @h " &
            "union all select Preprocesamientos.PreprocesamientoID, Preprocesamientos.Fecha, Almacenes.Nombre, 'Entra', Productos.Nombre, PreprocesamientosPara.Cantidad, Preprocesamientos.Observacion from ((Preprocesamientos inner join PreprocesamientosPara on PreprocesamientosPara.PreprocesamientoID = Preprocesamientos.PreprocesamientoID) inner join Productos on Productos.ID = PreprocesamientosPara.ProductoID) left join Almacenes on Almacenes.AlmacenID = Preprocesamientos.AlmacenID where Preprocesamientos.Fecha between @d and @h order by 2, 1, 4 desc", New Dictionary(Of String, Object) From {{"d", desde}, {"h", hasta}})
    End Function
End Class
