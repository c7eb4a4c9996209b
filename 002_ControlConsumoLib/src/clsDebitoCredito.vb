' A debit or credit note (DebitoCredito) on an invoice, with its state at the SIN.
Public Class clsDebitoCredito
    Public _DebitoCreditoID As Integer
    Public _FacturaID As Integer
    Public _NroNotaCreditoDebito As Integer?
    Public _FechaEmision As Date = Now
    Public _Codigo As String = ""
    Public _MontoDevuelto As Double
    Public _Anulada As Boolean
    Public _cufdID As Integer
    Public _EstadoSiat As Integer

    ''' <summary>
    ''' Sets the id to 0 before inserting. It then returns _DebitoCreditoID as it stands after the
    ''' insert call, which receives the field.
    ''' </summary>
    Public Function Insertar() As Integer
        _DebitoCreditoID = 0
        ' A note without a number is sent as an empty string, not null. A numbered note is sent as
        ' text.
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7", "DebitoCredito(FacturaID,NroNotaCreditoDebito,FechaEmision,Codigo,MontoDevuelto,Anulada,cufdID,EstadoSiat)", _DebitoCreditoID, "",
                             Prm(_FacturaID, If(_NroNotaCreditoDebito.HasValue, _NroNotaCreditoDebito.Value.ToString, ""), _FechaEmision, _Codigo, _MontoDevuelto, Bit(_Anulada), _cufdID, _EstadoSiat))
        Return _DebitoCreditoID
    End Function

    Private Sub Actualizar(campos As String, ParamArray valores() As Object)
        BD.ConsultWithOutAlerts("UPDATE DebitoCredito SET " & campos & " WHERE DebitoCreditoID=@p" & valores.Length, Prm(valores.Concat({CObj(_DebitoCreditoID)}).ToArray()))
    End Sub
    Public Sub setEstado()
        Actualizar("EstadoSiat=@p0", _EstadoSiat)
    End Sub
    Public Sub setCodigoRecepcion(codigo As Object)
        Actualizar("CodigoRecepcion=@p0", VariableGeneral.NZ(codigo, "").ToString)
    End Sub
    Public Sub anular()
        Actualizar("Anulada=1, FechaAnulacion=@p0", Now)
    End Sub
    Public Sub RevertirAnular()
        Actualizar("Anulada=0, FechaAnulacion=NULL")
    End Sub
End Class
