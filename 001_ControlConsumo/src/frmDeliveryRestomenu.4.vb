' Fills the delivery order grid and reacts to double-clicks on it. cargarGrilla binds the grid to
' getDatatable, adds the driver and cancel button columns and hides internal columns the first
' time, then colours each row by delivery and payment state. The double-click handler first shows
' the order text in txtPedido, then acts on the clicked column: it opens WhatsApp to the customer,
' messages the assigned driver in quest mode, or sends a transfer QR, a PagaTodo link or bank
' details. The loading1 flag ties the two passes of cargarGrilla together, and gQuestTag switches
' both methods between normal and quest behaviour.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports OpenPop
Imports ControlConsumoLib
Partial Public Class frmDeliveryRestomenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called on each refresh: the data is rebound every time, while column setup runs only once
    ''' and the colour pass runs on every call.
    ''' </summary>
    Sub cargarGrilla()
        ' With no client ID the method leaves before binding, so the grid keeps whatever data it
        ' had before.
        If ClientIDrestomenu = "" Then
            Exit Sub
        End If
        Dim oAPI As New clsCredencialesAPI
        dgvPedidos.DataSource = getDatatable()
        ' loading1 is cleared at the end of this block, so the button columns are added once and
        ' later refreshes only rebind data and recolour.
        If loading1 = True Then
            ' Without a quest tag the Repartidor button column is always added. In quest mode it
            ' is added only when _PuedeAsignarMotosPropias is True, so in that mode the column can
            ' be missing.
            If VariableGeneral.gQuestTag.Length = 0 Then
                Dim coldata = New System.Windows.Forms.DataGridViewButtonColumn()
                coldata.Name = "Repartidor"
                dgvPedidos.Columns.Add(coldata)
                dgvPedidos.Columns("Repartidor").HeaderText = "Repart."
                dgvPedidos.Columns("Repartidor").DisplayIndex = 0
                If ConfigRennelor.configuration.gStyleBoliches1 = 260 Then
                    dgvPedidos.Columns("Repartidor").Width = 80
                Else
                    dgvPedidos.Columns("Repartidor").Width = 50
                End If
            Else
                'QUEST cargo repartidor automaticamente (solo sis sos capitan o admin)
                If _PuedeAsignarMotosPropias = True Then
                    Dim coldata = New System.Windows.Forms.DataGridViewButtonColumn()
                    coldata.Name = "Repartidor"
                    dgvPedidos.Columns.Add(coldata)
                    dgvPedidos.Columns("Repartidor").HeaderText = "Repart."
                    dgvPedidos.Columns("Repartidor").DisplayIndex = 0
                    If ConfigRennelor.configuration.gStyleBoliches1 = 260 Then
                        dgvPedidos.Columns("Repartidor").Width = 80
                    Else
                        dgvPedidos.Columns("Repartidor").Width = 50
                    End If
                End If
            End If

            ' The Cancelar button column exists only in quest mode. Its display index of 1 places
            ' it right after Repartidor.
            If VariableGeneral.gQuestTag.Length > 0 Then ''quest
                Dim coldata1 = New System.Windows.Forms.DataGridViewButtonColumn()
                coldata1.Name = "Cancelar"
                dgvPedidos.Columns.Add(coldata1)
                dgvPedidos.Columns("Cancelar").HeaderText = "    X"
                dgvPedidos.Columns("Cancelar").DisplayIndex = 1
                dgvPedidos.Columns("Cancelar").Width = 50
            End If
            ' These names must match columns that getDatatable returns. A missing name makes the
            ' lookup yield Nothing, and the Visible assignment then throws.
            dgvPedidos.Columns("QT_DRIVER_ID").Visible = False
            dgvPedidos.Columns("visita_Id").Visible = False
            dgvPedidos.Columns("Nro").Visible = False
            dgvPedidos.Columns("QR_STATE").Visible = False
            dgvPedidos.Columns("QT_STATE").Visible = False
            dgvPedidos.Columns("QT_ID").Visible = False
            dgvPedidos.Columns("Repartidor1").Visible = False
            dgvPedidos.Columns("DELIVERYID").Visible = False
            dgvPedidos.Columns("laty_num").Visible = False
            dgvPedidos.Columns("lonx_num").Visible = False
            ' Sorting is turned off on every column, including the added buttons, so rows stay in
            ' the order the query returns them.
            For i = 0 To dgvPedidos.Columns.Count - 1
                dgvPedidos.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            loading1 = False
        End If

        ' The colour pass runs on every refresh because rebinding resets the rows. Later checks in
        ' the loop override earlier ones on the same cell.
        For act = 0 To dgvPedidos.Rows.Count - 1
            ' Pickup orders get a pink Cliente cell first. A QT_STATE from 1 to 6 below repaints
            ' it, so a pickup order in state 2 ends up yellow.
            If dgvPedidos.Rows(act).Cells("Direccion").Value.ToString = "Recogera en local" Then
                dgvPedidos.Rows(act).Cells("Cliente").Style.BackColor = Color.LightPink
                dgvPedidos.Rows(act).Cells("Cliente").Style.SelectionBackColor = Color.LightPink
            End If
            ' The hidden Repartidor1 value becomes the button text, so an assigned driver shows on
            ' the button. An empty value leaves the button blank.
            If dgvPedidos.Rows(act).Cells("Repartidor1").Value.ToString.Length > 0 Then
                dgvPedidos.Rows(act).Cells("Repartidor").Value = dgvPedidos.Rows(act).Cells("Repartidor1").Value
            End If
            'pongo colores para estado QT_STATES: 1=Creado,2=Aceptado,3=Llegó,4=Capturar firma,5=Entregado,6=Cancelado
            If NZ(dgvPedidos.Rows(act).Cells("QT_STATE").Value, 0) = 1 Then
                dgvPedidos.Rows(act).Cells("Cliente").Style.BackColor = Color.LightBlue
                dgvPedidos.Rows(act).Cells("Cliente").Style.SelectionBackColor = Color.LightBlue
            ElseIf NZ(dgvPedidos.Rows(act).Cells("QT_STATE").Value, 0) = 2 Then
                dgvPedidos.Rows(act).Cells("Cliente").Style.BackColor = Color.Yellow
                dgvPedidos.Rows(act).Cells("Cliente").Style.SelectionBackColor = Color.Yellow
            ElseIf NZ(dgvPedidos.Rows(act).Cells("QT_STATE").Value, 0) = 3 Then
                dgvPedidos.Rows(act).Cells("Cliente").Style.BackColor = Color.Orange
                dgvPedidos.Rows(act).Cells("Cliente").Style.SelectionBackColor = Color.Orange
            ElseIf NZ(dgvPedidos.Rows(act).Cells("QT_STATE").Value, 0) = 4 Then
                dgvPedidos.Rows(act).Cells("Cliente").Style.BackColor = Color.LightGreen
                dgvPedidos.Rows(act).Cells("Cliente").Style.SelectionBackColor = Color.LightGreen
            ElseIf NZ(dgvPedidos.Rows(act).Cells("QT_STATE").Value, 0) = 5 Then 'Entregado
                dgvPedidos.Rows(act).Cells("Cliente").Style.BackColor = Color.Green
                dgvPedidos.Rows(act).Cells("Cliente").Style.SelectionBackColor = Color.Green
            ElseIf NZ(dgvPedidos.Rows(act).Cells("QT_STATE").Value, 0) = 6 Then 'Cancelado
                dgvPedidos.Rows(act).Cells("Cliente").Style.BackColor = Color.Gray
                dgvPedidos.Rows(act).Cells("Cliente").Style.SelectionBackColor = Color.Gray
            End If
            'foto de pago
            If NZ(dgvPedidos.Rows(act).Cells("QR_STATE").Value, 0) = 1 Then  'enviada
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.BackColor = Color.LightBlue
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.SelectionBackColor = Color.LightBlue
            ElseIf NZ(dgvPedidos.Rows(act).Cells("QR_STATE").Value, 0) = 2 Then  'Aprobado
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.BackColor = Color.LightGreen
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.SelectionBackColor = Color.LightGreen
            ElseIf NZ(dgvPedidos.Rows(act).Cells("QR_STATE").Value, 0) = 3 Then  'en revision
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.BackColor = Color.LightGray
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.SelectionBackColor = Color.LightGray
            End If

            If NZ(dgvPedidos.Rows(act).Cells("PagandoCon").Value, "") = "Rechazado" Then
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.BackColor = Color.Red
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.SelectionBackColor = Color.Red
            ElseIf NZ(dgvPedidos.Rows(act).Cells("PagandoCon").Value, "") = "Perdido" Then
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.BackColor = Color.Tomato
                dgvPedidos.Rows(act).Cells("PagandoCon").Style.SelectionBackColor = Color.Tomato
            End If

        Next

    End Sub

    ''' <summary>
    ''' Works in two independent Try blocks: the first fills the order text and swallows any error,
    ''' the second handles the clicked column and reports errors.
    ''' </summary>
    Private Sub dgvPedidos_double_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidos.CellDoubleClick
        'Por el momento para enviar el relevamiento sin que se haga entrega

        Dim deliveryID As Integer = 0
        ' pedidoTxt stays empty if building the text fails. It is still passed on to the QR
        ' WhatsApp message below.
        Dim pedidoTxt As String = ""
        Try
            If dgvPedidos.CurrentRow Is Nothing Then Exit Sub
            Dim RowId As Integer = dgvPedidos.CurrentRow.Index
            ' The delivery ID comes from CurrentRow, not from e.RowIndex, and is reused later in
            ' the QR and PagaTodo calls.
            deliveryID = NZ(dgvPedidos.Rows(RowId).Cells("deliveryID").Value, 0)

            'mensaje con los datos del pedido
            pedidoTxt = textoPedidoInfo(deliveryID)
            txtPedido.Text = pedidoTxt
        Catch ex As Exception

        End Try
        'Fin mensaje interno
        Try
            ' A double-click on a header has RowIndex -1. By this point the order text has already
            ' been refreshed for the current row.
            If e.RowIndex = -1 Then Exit Sub
            Dim DGV As New DataGridView
            DGV = CType(sender, DataGridView)
            Dim colName As String = DGV.Columns(e.ColumnIndex).Name

            Select Case colName
                ' The phone is read from the clicked row and WhatsApp is opened with an empty
                ' message.
                Case "Telefono"
                    'enviar whatsapp con mensaje automatico para que le aviso que estamos en camino y se fije su puerta
                    Dim telefono As String = DGV.Rows(e.RowIndex).Cells("telefono").Value
                    enviarWhatsapp(telefono, "", False)
                ' Only quest mode does anything here. When QT_DRIVER_ID is greater than 0, the
                ' driver's name and phone are looked up and a greeting is sent. Outside quest mode
                ' the case ends without any action.
                Case "Cliente"
                    Dim incluirDelivery As Boolean = False
                    If VariableGeneral.gQuestTag.Length > 0 Then
                        If NZ(DGV.Rows(e.RowIndex).Cells("QT_DRIVER_ID").Value, 0) > 0 Then
                            Dim ocreden As New clsCredencialesAPI
                            Dim repartidorId As Integer
                            Dim repartidorTel As String = "0"
                            Dim repartidorNombre As String = ""
                            repartidorId = DGV.Rows(e.RowIndex).Cells("QT_DRIVER_ID").Value

                            If ocreden.getRepartidorInfo(repartidorId, repartidorNombre, repartidorTel) = True Then
                                enviarWhatsapp(repartidorTel, "Hola " & repartidorNombre, False)
                            End If
                        End If
                        Exit Sub
                    End If
                ' Only rows whose payment text is exactly "Transferencia" are handled. The QR
                ' provider is tried first when gCobrosQR1 > 0, then PagaTodo when gCobrosPagaTodo
                ' > 0, and plain bank details otherwise.
                Case "PagandoCon"
                    'enviar whatsapp con el QR o los datos de cobro
                    If DGV.Rows(e.RowIndex).Cells("PagandoCon").Value.ToString = "Transferencia" Then
                        Dim visita_id As Integer = NZ(DGV.Rows(e.RowIndex).Cells("visita_Id").Value, 0)
                        Dim totalEfectivo As Double = DGV.Rows(e.RowIndex).Cells("Total").Value
                        Dim telefono As String = DGV.Rows(e.RowIndex).Cells("telefono").Value
                        Dim clienteNombre As String = DGV.Rows(e.RowIndex).Cells("Cliente").Value
                        ' A null delivery cost counts as 0, so it adds nothing to the amount.
                        Dim deliveryCost As Double = NZ(DGV.Rows(e.RowIndex).Cells("Delivery").Value, 0)
                        If VariableGeneral.gCobrosQR1 > 0 Then
                            Dim oQR As New clsQRmain
                            Dim _file As String = ""
                            Dim _fileID As String = ""
                            Dim _error As String = ""
                            Dim impQR As Double = 0
                            ' The form-level _incluirDelivery decides the amount. For example,
                            ' Total 1500 and Delivery 200 give 1700 when it is True and 1500 when
                            ' it is False.
                            If _incluirDelivery = True Then
                                impQR = totalEfectivo + deliveryCost 'debo pasarle el monto
                            Else
                                impQR = totalEfectivo 'debo pasarle el monto
                            End If

                            Dim accessToken As String = ""
                            ' When gProveedorQR is 3, a token from clsQReconomico is fetched
                            ' first. If that fails, the error is shown but getQR still runs with
                            ' an empty accessToken.
                            If VariableGeneral.gProveedorQR = 3 Then
                                Dim errorToken As String = ""
                                Dim clsQRe As New clsQReconomico
                                If clsQRe.getToken(errorToken, accessToken) = False Then
                                    MsgBox(errorToken)
                                End If
                            End If

                            ' On True, any text in _error is only shown as a message and the
                            ' WhatsApp is still sent. On False, the exact text "ya tiene un QR
                            ' generado" means a QR already exists, so it is sent again with
                            ' _fileID. Any other error is only shown and nothing is sent.
                            If oQR.getQR(impQR, visita_id, deliveryID, Nothing, _file, _fileID, _error, False, VariableGeneral.gProveedorQR, accessToken) = True Then
                                If _error.Length > 0 Then
                                    'se genero correctamente
                                    MsgBox(_error)
                                Else
                                    'ya estuvo
                                End If
                                'envio el telefono y el string de la factura para que se envia desde el dispositivos escaneado
                                enviarWhatsappCobroQR(clienteNombre, telefono, _fileID, _incluirDelivery, pedidoTxt)
                            Else
                                If _error = "ya tiene un QR generado" Then
                                    enviarWhatsappCobroQR(clienteNombre, telefono, _fileID, _incluirDelivery, pedidoTxt)
                                Else
                                    MsgBox(_error)
                                End If
                            End If
                        ElseIf VariableGeneral.gCobrosPagaTodo > 0 Then
                            'aquipaga todo linkbis 1
                            Dim ohandlerPT As New clsPagaTodo
                            Dim ocreden As New clsCredencialesAPI
                            Dim cobroID As Integer
                            Dim cobroGeneradoID As Integer
                            Dim clienteID As String = ""
                            Dim clientesecret As String = ""
                            Dim _incluirDeliveryPT As Boolean
                            ' The credentials and the PagaTodo include-delivery flag are filled by
                            ' this call. That flag, not _incluirDelivery, decides whether the
                            ' delivery cost is added below.
                            ocreden.DevolverDataPagotodo(cobroID, clienteID, clientesecret, _incluirDeliveryPT)
                            Dim totalPAgoTodo As Double = 0
                            If _incluirDeliveryPT = True Then
                                totalPAgoTodo = totalEfectivo + deliveryCost 'debo pasarle el monto
                            Else
                                totalPAgoTodo = totalEfectivo 'debo pasarle el monto
                            End If
                            Dim url64 As String = ""
                            Dim mensajeError As String = ""
                            ' On True the payment link in url64 is sent even when mensajeError
                            ' holds text. On False only the error is shown.
                            If ohandlerPT.getCobro(totalPAgoTodo, visita_id, deliveryID, cobroGeneradoID, mensajeError, False, url64) = True Then
                                If mensajeError.Length > 0 Then
                                    'se genero correctamente
                                    MsgBox(mensajeError)
                                Else
                                    'ya estuvo
                                End If
                                'enviar el link
                                enviarWhatsappPagaTodo(clienteNombre, telefono, _incluirDeliveryPT, "", url64)
                            Else
                                MsgBox(mensajeError)
                            End If
                        Else
                            ' The fallback when neither QR nor PagaTodo charging is enabled: the
                            ' full total, the delivery cost and _DatosBancarios are passed to the
                            ' transfer message.
                            enviarWhatsappCobroTransferencia(clienteNombre, telefono, totalEfectivo, deliveryCost, _DatosBancarios)
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' Any exception in the column handling ends up here with a prefix that identifies this
            ' handler.
            MsgBox("1.CelldoubleClick - " & ex.Message)
        End Try

    End Sub

End Class
