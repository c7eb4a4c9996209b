' Stand-in for the "Sac" sales web service client (a customer's back-office SOAP service that the
' program uploads sales to). That server can't be reached from here: every call fails as an
' unreachable endpoint does, and the caller's error path records the sale as not uploaded.
Imports System.ServiceModel

Namespace Sac

    Public Class WebServiceVentasSoapClient

        Public Class Punto
            Public Property Address As EndpointAddress
        End Class

        Public ReadOnly Property Endpoint As New Punto

        Private Function SinServicio() As EndpointNotFoundException
            Return New EndpointNotFoundException("No hay conexion con el servicio de ventas" & If(Endpoint.Address Is Nothing, "", " " & Endpoint.Address.Uri.ToString))
        End Function

        Public Function VentaCabecera(fecha As String, visitaID As Integer, idVendedor As Integer, vistoBueno As String, fideligold As String,
                                      establecimiento As Integer, comvalor As Object, total As Double, idAreaUnidadNegocio As Integer) As String
            Throw SinServicio()
        End Function

        Public Sub VentaDetalle(venta As String, codigo As String, cantidad As Double, descuento As Double)
            Throw SinServicio()
        End Sub
    End Class
End Namespace
