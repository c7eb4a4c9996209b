' The part of a client's advance (Anticipos) that paid an account item.
Public Class clsAnticiposCuentas
    Public _AnticipoID As Integer
    Public _DetalleCuentaID As Integer
    Public _Monto As Double

    Public Sub Insertar()
        BD.ConsultWithOutAlerts("INSERT INTO AnticiposCuentas(AnticipoID,DetalleCuentaID,Monto) VALUES (@p0,@p1,@p2)", Prm(_AnticipoID, _DetalleCuentaID, _Monto))
    End Sub
End Class
