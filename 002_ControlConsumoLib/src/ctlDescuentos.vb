' Discounts (Descuentos) a client can have: a percentage between a minimum and a maximum amount.
Public Class ctlDescuentos
    ''' <summary>
    ''' This is the discount that GuardarDescuentos and EliminarDescuentos act on. A value of 0
    ''' makes GuardarDescuentos insert a new row.
    ''' </summary>
    Private DescuentoID As Integer

    Public Function GetDescuentoID() As Integer
        Return DescuentoID
    End Function
    Public Sub SetDescuentoID(id As Integer)
        DescuentoID = id
    End Sub

    Public Function DevolverDescuentos() As DataTable
        Return BD.ConsultaVer("SELECT DescuentoID, Nombre, Porcentaje, MontoMinimo, MontoMaximo, Observacion, Activo, Aviso FROM Descuentos ORDER BY Nombre")
    End Function
    Public Function DevolverDescuentosCombo() As DataTable
        ' Only active discounts are returned, for choosing one; DevolverDescuentos lists all of
        ' them, inactive included.
        Return BD.ConsultaVer("SELECT DescuentoID, Nombre FROM Descuentos WHERE Activo=1 ORDER BY Nombre")
    End Function

    Public Sub GuardarDescuentos(nombre As String, porcentaje As Double, montoMinimo As Double, montoMaximo As Double, observacion As String, activo As Boolean, aviso As String)
        ' DescuentoID comes last as @p7 and only the UPDATE's WHERE uses it; the insert uses @p0
        ' to @p6.
        Dim valores = Prm(nombre, porcentaje, montoMinimo, montoMaximo, observacion, Bit(activo), aviso, DescuentoID)
        If DescuentoID = 0 Then
            BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6", "Descuentos(Nombre,Porcentaje,MontoMinimo,MontoMaximo,Observacion,Activo,Aviso)", DescuentoID, "", valores)
        Else
            BD.ConsultWithOutAlerts("UPDATE Descuentos SET Nombre=@p0, Porcentaje=@p1, MontoMinimo=@p2, MontoMaximo=@p3, Observacion=@p4, Activo=@p5, Aviso=@p6 WHERE DescuentoID=@p7", valores)
        End If
    End Sub
    Public Sub EliminarDescuentos()
        ' A result of 0 from ConsultaEliminar is reported as the discount being in use by other
        ' records.
        If BD.ConsultaEliminar("Descuentos", "DescuentoID = " & DescuentoID) = 0 Then MsgBox("no se puede eliminar el descuento, se encuentra en uso")
    End Sub
End Class
