''' <summary>
''' Shows delivery-app SKUs from orders delivered on or after _fecha that match no non-deleted
''' product's codigoPy. Main items are tagged Producto and combo options Opcional, each with the
''' store name from the credentials table. UNION removes duplicate rows across both parts. _fecha
''' must be assigned before the form loads, because both the title and the query read it.
''' </summary>
Public Class frmProdsNoExisten
    Public _fecha As Date
    Private Sub frmProdsNoExisten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = Me.Text + " desde " + ControlConsumoLib.VariableGeneral.ArmarFechaSTR(_fecha)
            Dim tabla As DataTable
            PropiedadesGenerales.setIcon(Me.Icon)
            ' Date and boolean literals come from library helpers and are concatenated into the
            ' SQL text. The result columns take their names from the first SELECT (Delivery, Tipo,
            ' SKU, Nombre). The "CodigoPY is not null" filter matters: a single NULL in a NOT IN
            ' list would make every comparison unknown and return no rows.
            tabla = ControlConsumoLib.BD.ConsultaVer("select distinct CredencialesPedidosYa.NombreLocal as Delivery, 'Producto' as Tipo, ORDER_SKU as SKU, ORDER_NAME as Nombre
                    from DeliveryApp_detalle inner join DeliveryApp on DeliveryApp.DeliveryID =DeliveryApp_detalle.DeliveryAppID inner join CredencialesPedidosYa on CredencialesPedidosYa.PedidosYaID=DeliveryApp.PeYaId
                    where ORDER_SKU not in (select codigoPy from Productos where CodigoPY is not null and Borrado=" & ControlConsumoLib.VariableGeneral.armarBolean(0) & ")  and DeliveryApp.DELIVERY_TIME>=" & ControlConsumoLib.VariableGeneral.ArmarFecha(_fecha) & "
                    UNION
                    select  distinct CredencialesPedidosYa.NombreLocal as Local, 'Opcional', DeliveryApp_Detalle_Combo.ORDER_SKU, DeliveryApp_Detalle_Combo.ORDER_NAME
                    from DeliveryApp_Detalle_Combo inner join DeliveryApp_detalle on DeliveryApp_detalle.DeliveryDetalleID=DeliveryApp_Detalle_Combo.DeliveryApp_DetalleID
                    inner join DeliveryApp on DeliveryApp.DeliveryID =DeliveryApp_detalle.DeliveryAppID inner join CredencialesPedidosYa on CredencialesPedidosYa.PedidosYaID=DeliveryApp.PeYaId
                    where DeliveryApp_Detalle_Combo.ORDER_SKU not in (select codigoPy from Productos where CodigoPY is not null and Borrado=" & ControlConsumoLib.VariableGeneral.armarBolean(0) & ") and DeliveryApp.DELIVERY_TIME>=" & ControlConsumoLib.VariableGeneral.ArmarFecha(_fecha))
            Me.DataGridView1.DataSource = tabla

        Catch ex As Exception
            ' On any failure only the message is shown, and the grid stays unbound.
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
