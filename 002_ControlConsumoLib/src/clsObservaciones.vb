''' <summary>The note written on an order line (one per DetalleCuenta row).</summary>
Public Class clsObservaciones
    Public Property _ObservacionID As Integer
    Public Property _DetalleCuentaID As Integer
    Public Property _Observacion As String = ""

    ''' <summary>The id of the note of the line, 0 when it has none.</summary>
    Public Function Existe() As Integer
        Dim dt As DataTable = BD.ConsultaVer("SELECT ObservacionID FROM Observaciones WHERE DetalleCuentaID=@d", Parametros("@d", _DetalleCuentaID))
        Return If(dt.Rows.Count = 0, 0, CInt(dt.Rows(0)(0)))
    End Function
    Public Function Insertar() As Integer
        BD.ConsultaInsertar3("@d,@o", "Observaciones(DetalleCuentaID,Observacion)", _ObservacionID, "", Parametros("@d", _DetalleCuentaID, "@o", _Observacion))
        Return _ObservacionID
    End Function
    Public Function Modificar() As Integer
        Return BD.ConsultWithOutAlerts("UPDATE Observaciones SET Observacion=@o WHERE ObservacionID=@id", Parametros("@o", _Observacion, "@id", _ObservacionID))
    End Function
End Class
