' Dispatches a visit's delivery order through the reception SDK, using the order number stored for
' that visit.
Imports ControlConsumoLib

Public Class clsDespacharPedidosYa
    Public Sub New()

    End Sub
    Public Function DespacharDeliveryPedidosYa(visitaID As Integer, ApiClientapi As ReceptionSdk.ApiClient) As Boolean

        Try

            Dim ordeno As Long
            Dim olddt As DataTable = BD.ConsultaVer("select ORDER_NO from DeliveryApp where VISITA_ID=" & visitaID)
            ' Only exactly one matching row proceeds; none or several return False.
            If olddt.Rows.Count = 1 Then
                ordeno = CLng(olddt.Rows(0)(0))
            Else
                Return False
            End If

            Dim myOrder As ReceptionSdk.Models.Order = ApiClientapi.Order.Get(ordeno)

            ' Dispatch runs only if the order lookup returns an order.
            If myOrder IsNot Nothing Then
                ApiClientapi.Order.Dispatch(ordeno)
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' Query, conversion or API failures all yield False.
            Return False

        End Try

    End Function
End Class
