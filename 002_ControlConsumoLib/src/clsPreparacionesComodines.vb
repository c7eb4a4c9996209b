''' <summary>
''' Maps one PreparacionesComodines row, which links a product (DeProductoID) to a preparation with
''' a price, a flag for whether it modifies the price, and a ModificaProductoID. llenarclase reads
''' the row by _PreparacionComodinID. Insertar and Modificar both take their parameters from
''' Valores, so the two statements bind the same values.
''' </summary>
Public Class clsPreparacionesComodines
    Public Property _PreparacionComodinID As Integer
    Public Property _deProductoID As Integer
    Public Property _PreparacionID As Integer
    Public Property _Precio As Double
    Public Property _modificaPrecio As Boolean
    Public Property _ModificaProductoID As Integer

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("SELECT * FROM PreparacionesComodines WHERE PreparacionComodinID=@id", Parametros("@id", _PreparacionComodinID))
        If tbl.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = tbl.Rows(0)
        _deProductoID = VariableGeneral.NZ(r("DeProductoID"), 0)
        _PreparacionID = VariableGeneral.NZ(r("PreparacionID"), 0)
        _Precio = VariableGeneral.NZ(r("Precio"), 0)
        ' ModificaPrecio is stored as a number; nonzero reads as True and null as False.
        _modificaPrecio = VariableGeneral.NZ(r("ModificaPrecio"), 0) <> 0
        _ModificaProductoID = VariableGeneral.NZ(r("ModificaProductoID"), 0)
    End Sub

    Private Function Valores() As Dictionary(Of String, Object)
        ' The @id entry is used only by Modificar's WHERE clause; the insert's value list ignores
        ' it.
        Return Parametros("@d", _deProductoID, "@p", _PreparacionID, "@pr", _Precio, "@mp", If(_modificaPrecio, 1, 0), "@m", _ModificaProductoID, "@id", _PreparacionComodinID)
    End Function

    Public Function Insertar(db As BD_SQL) As Integer
        ' The new key comes back in _PreparacionComodinID through the by-reference argument and is
        ' then returned.
        BD.ConsultaInsertar3("@d,@p,@pr,@mp,@m", "PreparacionesComodines(DeProductoID,PreparacionID,Precio,ModificaPrecio,ModificaProductoID)", _PreparacionComodinID, "", Valores())
        Return _PreparacionComodinID
    End Function

    Public Function Modificar(db As BD_SQL) As Integer
        Return BD.ConsultWithOutAlerts("UPDATE PreparacionesComodines SET DeProductoID=@d,PreparacionID=@p,Precio=@pr,ModificaPrecio=@mp,ModificaProductoID=@m WHERE PreparacionComodinID=@id", Valores())
    End Function
End Class
