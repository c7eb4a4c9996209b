''' <summary>Orders that came in through a delivery platform (table DeliveryApp).</summary>
Public Class clsDeliveryApp
    ''' <summary>The platform's order number of the visit ("" when it has none); oficinaID gets the platform's office of the order.</summary>
    Public Function getOrderNroByVisitaId(visitaID As Integer, plataforma As Integer, Optional ByRef oficinaID As Integer = 0) As String
        Dim dt As DataTable = BD.ConsultaVer("SELECT ORDER_NO, PeYaId FROM DeliveryApp WHERE VISITA_ID=@v AND PLATAFORMA=@p ORDER BY DeliveryID DESC", Parametros("@v", visitaID, "@p", plataforma))
        If dt.Rows.Count = 0 Then Return ""
        oficinaID = VariableGeneral.NZ(dt.Rows(0)("PeYaId"), 0)
        Return VariableGeneral.NZ(dt.Rows(0)("ORDER_NO"), "").ToString
    End Function
End Class
