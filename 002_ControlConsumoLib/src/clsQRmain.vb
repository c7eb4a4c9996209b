''' <summary>
''' Sends QR generation and status queries to one of three provider classes chosen by the proveedor
''' number. Providers 1 and 2 create their class and call it without a token, while 3 uses
''' clsQReconomico and forwards the caller's bearer token. Before dispatching, both methods set the
''' process-wide ServicePointManager.SecurityProtocol, which affects every later connection in the
''' application; if that fails the message is shown in a box and dispatch continues. Any other
''' proveedor value returns False and leaves every ByRef argument, including error1, unchanged.
''' </summary>
Public Class clsQRmain

    Public Function getQR(monto As Double, visitaID As Integer, DeliveryID As Integer, ByRef imageQR As Image, ByRef qrID As String, ByRef NombreArchivo As String, ByRef error1 As String, esManual As Boolean, proveedor As Int32, token As String) As Boolean
        Try

            System.Net.ServicePointManager.SecurityProtocol = DirectCast(3072, System.Net.SecurityProtocolType)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If proveedor = 1 Then

            Dim obj As New clsQRbnb
            Return obj.getQR(monto, visitaID, DeliveryID, imageQR, qrID, NombreArchivo, error1, esManual)
        ElseIf proveedor = 2 Then

            Dim obj As New clsQRmsc
            Return obj.getQR(monto, visitaID, DeliveryID, imageQR, qrID, NombreArchivo, error1, esManual)
        ElseIf proveedor = 3 Then

            Dim obj As New clsQReconomico
            Return obj.getQR(monto, visitaID, DeliveryID, imageQR, qrID, NombreArchivo, error1, esManual, token)
        End If
        Return False

    End Function

    Public Function geStatus(qrID As String, ByRef nombreArchivo As String, ByRef estado As Int32, ByRef error1 As String, monto As Double, proveedor As Int32, token As String) As Boolean
        Try

            System.Net.ServicePointManager.SecurityProtocol = DirectCast(3072, System.Net.SecurityProtocolType)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If proveedor = 1 Then
            Dim obj As New clsQRbnb
            Return obj.geStatus(qrID, nombreArchivo, estado, error1, monto)
        ElseIf proveedor = 2 Then
            Dim obj As New clsQRmsc
            Return obj.geStatus(qrID, nombreArchivo, estado, error1, monto)
        ElseIf proveedor = 3 Then
            Dim obj As New clsQReconomico
            Return obj.geStatus(qrID, nombreArchivo, estado, error1, monto, token)
        End If
        Return False
    End Function

End Class
