' Handles the delivery orders form: a click on a grid row shows that order's item list, and a
' click on the "Cancelar" or "Repartidor" column either cancels a courier request or assigns
' someone to deliver the order. Assignment first offers the courier request form, which saves the
' returned trip number in QT_ID. If that is not used, a delivery person is chosen by hand and
' enviarWhatsappRepartidor receives the order fields. Changing the start date calls the four grid
' loaders, other handlers open admin, printer and courier forms, and SetErrorLabel sets the error
' label on the UI thread.
Imports ControlConsumoLib
Imports Newtonsoft.Json.Linq
Imports Syncfusion.GridHelperClasses.Windows
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports System.ServiceModel
Imports ControlConsumoLib.BD
Imports ControlConsumoLib.VariableGeneral
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports ConfigRennelor

Partial Public Class frmDeliveryRestomenu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The handler has two separate Try blocks. The first refreshes txtPedido from the current row
    ''' on any click and ignores its errors, so the column action can still run. The deliveryID it
    ''' reads is reused by every update in the second block, and it stays 0 if that first read
    ''' failed.
    ''' </summary>
    Private Sub dgvPedidos_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPedidos.CellClick
        Dim deliveryID = 0
        Dim txtdelivery = ""
        Try
            If dgvPedidos.CurrentRow Is Nothing Then Exit Sub
            Dim irow = dgvPedidos.CurrentRow.Index
            ' A missing deliveryID cell falls back to 0 through NZ, and textoPedidoInfo then finds
            ' no detail rows for it.
            deliveryID = NZ(Me.dgvPedidos.Rows(irow).Cells("deliveryID").Value, 0)
            txtdelivery = textoPedidoInfo(deliveryID)
            txtPedido.Text = txtdelivery
        Catch ex As Exception

        End Try
        Try
            ' RowIndex -1 is the header row, so header clicks only refresh the order text.
            If e.RowIndex = -1 Then Exit Sub
            '***Para llamar repartidor"
            Dim csender As DataGridView = New DataGridView
            csender = sender
            ' Only the "Cancelar" and "Repartidor" columns go further; a click on any other column
            ' ends the handler here.
            Select Case csender.Columns(e.ColumnIndex).Name
                Case "Cancelar"
                    '**Cancelar
                    If NZ(csender.Rows(e.RowIndex).Cells("QT_ID").Value, 0) > 0 Then
                        ' State 7 is the value this handler writes after a successful cancel, so
                        ' finding it means the order was already cancelled.
                        If NZ(csender.Rows(e.RowIndex).Cells("QT_STATE").Value, 0) = 7 Then
                            MsgBox("Ya se cancelo esta orden")
                            Exit Sub
                        End If
                        Dim res1 = MsgBox("Seguro que ya no desea que venga la moto?", vbYesNo, " Cancelar iVoy ")
                        If res1 = vbYes Then
                            Dim qt As New clsCredencialesAPI
                            Dim mensaje = ""
                            ' The DeliveryApp row and the PagandoCon and QT_STATE cells change
                            ' only when cancelarOrden returns True; otherwise the user sees
                            ' whatever text is in mensaje.
                            If qt.cancelarOrden(csender.Rows(e.RowIndex).Cells("QT_ID").Value, mensaje) Then
                                BD.ConsultaModificar("DeliveryApp", "CHECKOUT_METHOD='Cancelada', QT_STATE=7", "DeliveryID=" & deliveryID)
                                csender.Rows(e.RowIndex).Cells("PagandoCon").Value = "Moto Cancelada"
                                csender.Rows(e.RowIndex).Cells("QT_STATE").Value = 7
                                MsgBox("Orden Cancelada")
                            Else
                                MsgBox("No se cancelo; " & mensaje)
                            End If
                        End If
                    End If
                    Exit Sub
                Case "Repartidor"
                Case Else
                    Exit Sub
            End Select

            '****llamar a repartidor
            If csender.Rows(e.RowIndex).Cells("Direccion").Value.ToString = "Recogera en local" Then
                MsgBox("El cliente recogera en el local")
                Exit Sub
            End If
            ' haypreguntar starts True and decides whether the handler ends with the manual picker
            ' and the enviarWhatsappRepartidor call; the branches below can set it to False.
            Dim haypreguntar As Boolean = True
            If gQuestTag.Length = -111 Then
                If NZ(csender.Rows(e.RowIndex).Cells("QT_ID").Value, 0) > 0 Then


                    ' This picker lists only delivery people who use the app. Their qtID is sent
                    ' to the API together with the row's QT_ID, and REPARTIDOR_ID is saved for the
                    ' order.
                    Dim selrepartidor = New frmSeleccionarMesero
                    selrepartidor.Text = "Seleccionar Repartidor con App"
                    selrepartidor._soloRepartidores = True
                    selrepartidor._soloApp = True
                    selrepartidor.ShowDialog()
                    Dim rep1 = New ctlMeseros
                    rep1.SetMeseroID(selrepartidor._MeseroID)
                    Dim qtID = rep1.getqtID
                    If qtID > 0 Then


                        ' A Repartidor1 value longer than one character counts as already
                        ' assigned; NZ turns an empty cell into 0, whose text "0" has length 1, so
                        ' that row counts as free.
                        If NZ(csender.Rows(e.RowIndex).Cells("Repartidor1").Value, 0).ToString.Length > 1 Then
                            MsgBox("Ya fue asignado un repartidor")
                        Else

                            Dim clsApi = New clsCredencialesAPI
                            clsApi.asignarRepartidorAPedido(csender.Rows(e.RowIndex).Cells("QT_ID").Value, qtID)
                            csender.Rows(e.RowIndex).Cells("Repartidor").Value = selrepartidor._MeseroNombre
                            BD.ConsultaModificar("DeliveryApp", "REPARTIDOR_ID=" & selrepartidor._MeseroID, "DeliveryID=" & deliveryID)
                        End If
                        selrepartidor.Dispose()
                        selrepartidor = Nothing
                        haypreguntar = False

                    Else
                        haypreguntar = True
                    End If

                Else
                    haypreguntar = True
                End If


            End If

            ' A non-empty gQuestTag turns on the courier request path; otherwise haypreguntar is
            ' True and the manual picker runs.
            If gQuestTag.Length > 0 Then

                ' When _PuedeAsignarMotosPropias is False, haypreguntar keeps the value it had
                ' before this block.
                If _PuedeAsignarMotosPropias Then
                    If NZ(csender.Rows(e.RowIndex).Cells("Repartidor1").Value, 0).ToString.Length > 1 Then
                        MsgBox("Ya fue asignado un repartidor")
                    End If


                    If NZ(csender.Rows(e.RowIndex).Cells("QT_ID").Value, 0).ToString > 0 Then
                        MsgBox("Ya fue asignado un iVoy")
                        haypreguntar = True
                    Else
                        ' Yes opens the request form filled from the row and skips the manual
                        ' picker; No goes on to the manual picker.
                        Dim res1 = MsgBox("Desea asignar a un iVoy?", vbYesNo, " iVoy ")
                        If res1 = vbYes Then
                            haypreguntar = False

                            Dim frms = New frmSolicitarMoto
                            frms._ordenNro = NZ(csender.Rows(e.RowIndex).Cells("Nro").Value, 0)
                            frms.txtPedidoNombre.Text = csender.Rows(e.RowIndex).Cells("Cliente").Value
                            frms.txtPedidoTelefono.Text = csender.Rows(e.RowIndex).Cells("telefono").Value
                            frms.txtDireccion.Text = csender.Rows(e.RowIndex).Cells("Direccion").Value
                            frms.txtxMontoPEdido.Text = csender.Rows(e.RowIndex).Cells("Total").Value
                            frms.txtMontoDelivery.Text = NZ(csender.Rows(e.RowIndex).Cells("Delivery").Value, 0)

                            ' The coordinates are rewritten with a comma as the decimal separator
                            ' before being put into the text boxes, so -17.78 becomes "-17,78".
                            frms.txtLat.Text = NZ(csender.Rows(e.RowIndex).Cells("laty_num").Value, 0).ToString.Replace(".", ",")
                            frms.txtLon.Text = NZ(csender.Rows(e.RowIndex).Cells("lonx_num").Value, 0).ToString.Replace(".", ",")
                            frms.ShowDialog()
                            If frms.DialogResult = Windows.Forms.DialogResult.OK Then
                                ' Only an OK result saves the form's _carrera as QT_ID. A QT_ID
                                ' above 0 is what lets the "Cancelar" column act on this row
                                ' later.
                                BD.ConsultaModificar("DeliveryApp", "QT_ID=" & frms._carrera & "", "DeliveryID=" & deliveryID)

                            End If


                        Else
                            'Continuar normal
                            haypreguntar = True
                        End If
                    End If
                Else
                    'No puede asignar moto propias
                End If


            Else
                haypreguntar = True
            End If

            If haypreguntar Then
                ' In the manual path, the chosen name is written into the Repartidor cell and the
                ' order fields are read from the row to build the message.
                Dim selrepartidor = New frmSeleccionarMesero
                selrepartidor.Text = "Seleccionar Repartidor por whatsapp"
                selrepartidor._soloRepartidores = True
                selrepartidor.ShowDialog()

                csender.Rows(e.RowIndex).Cells("Repartidor").Value = selrepartidor._MeseroNombre
                Dim Total As Double = csender.Rows(e.RowIndex).Cells("Total").Value
                Dim telefono As String = csender.Rows(e.RowIndex).Cells("telefono").Value
                Dim Nombre As String = csender.Rows(e.RowIndex).Cells("Cliente").Value
                Dim direccion As String = csender.Rows(e.RowIndex).Cells("Direccion").Value
                Dim laty_num As String = csender.Rows(e.RowIndex).Cells("laty_num").Value
                Dim lonx_num As String = csender.Rows(e.RowIndex).Cells("lonx_num").Value

                Dim delivery As Double = NZ(csender.Rows(e.RowIndex).Cells("Delivery").Value, 0)
                Dim PagandoCon As String = csender.Rows(e.RowIndex).Cells("PagandoCon").Value
                Dim fechaEntrega As Date = csender.Rows(e.RowIndex).Cells("FechaEntrega").Value

                Dim RepartidorID = selrepartidor._MeseroID

                ' PIN_SKIPPED is read from DeliveryApp, with NZ giving False when the value is
                ' null. Rows(0) expects the order row to exist; if it is missing, the outer Catch
                ' shows the error.
                Dim PIN_SKIPPED As Boolean = NZ(BD.ConsultaVer("PIN_SKIPPED", "DeliveryApp", "DeliveryID=" & deliveryID).Rows(0)(0), False)
                ' REPARTIDOR_ID is saved before the message is sent, so the assignment is stored
                ' even if enviarWhatsappRepartidor fails.
                BD.ConsultaModificar("DeliveryApp", "REPARTIDOR_ID=" & selrepartidor._MeseroID, "DeliveryID=" & deliveryID)

                enviarWhatsappRepartidor(RepartidorID, Total, telefono, Nombre, direccion, laty_num, lonx_num, 0, delivery, PagandoCon, PIN_SKIPPED, fechaEntrega)
                selrepartidor.Dispose()
                selrepartidor = Nothing
            End If
        Catch ex As Exception
            MsgBox("1. CellClick- " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the order text from a LEFT JOIN of detail rows with their combo options, sorted by
    ''' DeliveryDetalleID, so an item with N options gives N rows in a row. For example, two rows
    ''' (10, Quantity 2, "Burger", option 1 "Fries") and (10, 2, "Burger", 1 "Soda") give " 2x
    ''' Burger", "    -  1  Fries", "    -  1  Soda" and then a dashed line. Str adds the leading
    ''' space before positive numbers.
    ''' </summary>
    Public Function textoPedidoInfo(deliveryID As Integer) As String
        Dim dtp = BD.ConsultaVer("DeliveryApp_detalle.DeliveryDetalleID, DeliveryApp_detalle.QUANTITY,ORDER_PRICE, DeliveryApp_detalle.ORDER_NAME, DeliveryApp_detalle.ORDER_NOTE, " _
            & " DeliveryApp_Detalle_Combo.QUANTITY AS CANT_OPCIONES, DeliveryApp_Detalle_Combo.ORDER_NAME AS Opciones, DeliveryApp_Detalle_Combo.Price ",
            " DeliveryApp_detalle LEFT JOIN DeliveryApp_Detalle_Combo ON DeliveryApp_detalle.DeliveryDetalleID = DeliveryApp_Detalle_Combo.DeliveryApp_DetalleID ",
            "DeliveryApp_detalle.DeliveryAppID = " & deliveryID, "DeliveryApp_detalle.DeliveryDetalleID")
        Dim productxProducto = False
        ' When gStyleBoliches1 equals 260, each item header also shows its ORDER_PRICE after the
        ' name.
        If CType(configuration.gStyleBoliches1, Integer) = 260 Then productxProducto = True
        Dim txt = ""
        Dim deliveryDetalleID As Integer = 0
        ' If there are no detail rows, the result is only the final dashed line.
        For rindex As Integer = 0 To dtp.Rows.Count - 1
            Dim r = dtp.Rows(rindex)
            If rindex = 0 Then
                txt = txt & Str(r.Item("Quantity")) & "x  " & r.Item("ORDER_NAME") & If(productxProducto, " - " & Str(r.Item("ORDER_PRICE")), "") & vbCrLf
                If r.Item("ORDER_NOTE").ToString.Length > 0 Then
                    txt = txt & "    * " & r.Item("ORDER_NOTE") & vbCrLf
                End If
                ' Items without combo rows get null CANT_OPCIONES from the LEFT JOIN; NZ turns
                ' that into -1, so no option line is written.
                If NZ(r.Item("CANT_OPCIONES"), -1) > 0 Then
                    txt = txt & "    - " & Str(r.Item("CANT_OPCIONES")) & "  " & r.Item("Opciones") & If(r.Item("price") > 0, " | Extra " & r.Item("price"), "") & vbCrLf
                End If

                deliveryDetalleID = r.Item("DeliveryDetalleID")
            Else
                ' A new DeliveryDetalleID starts a new item, so the dashed line goes between items
                ' and never before the first one.
                If deliveryDetalleID <> r.Item("DeliveryDetalleID") Then
                    txt = txt & "--------------------------------------" & vbCrLf
                    txt = txt & Str(r.Item("Quantity")) & "x  " & r.Item("ORDER_NAME") & If(productxProducto, " - " & Str(r.Item("ORDER_PRICE")), "") & vbCrLf
                    deliveryDetalleID = r.Item("DeliveryDetalleID")
                    If r.Item("ORDER_NOTE").ToString.Length > 0 Then
                        txt = txt & "    * " & r.Item("ORDER_NOTE") & vbCrLf
                    End If
                End If
                ' This check runs for every row, including repeated rows of the same item, so each
                ' option of an item gets its own line.
                If NZ(r.Item("CANT_OPCIONES"), -1) > 0 Then
                    txt = txt & "    - " & Str(r.Item("CANT_OPCIONES")) & "  " & r.Item("Opciones") & If(r.Item("price") > 0, " | Extra " & r.Item("price"), "") & vbCrLf
                End If
            End If
        Next
        txt = txt & "--------------------------------------" & vbCrLf
        Return txt
    End Function
    Private Sub dtpDesdeDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpDesdeDate.ValueChanged
        ' While loading1 is set, date changes do not reload the grids.
        If loading1 Then Exit Sub
        cargarGrilla()

        cargarGrillaPedidosYA()

        cargarGrillaTapeke()

        cargarGrillaPatio()

    End Sub
    Private Sub butRepartidores_Click(sender As System.Object, e As System.EventArgs) Handles butAdmin.Click

        Dim formA = New frmAdminRestomenu
        formA.Show()
    End Sub

    Private Sub lblImpresora_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lblImpresora.DoubleClick

        Dim e2 = New FrmEntImpresoras()
        e2.CargarDato(ctlImp.getImpresoraID)
        e2.ShowDialog()

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles butPedirMoto.Click

        Dim frms = New frmSolicitarMoto()
        frms.ShowDialog()
        If frms.DialogResult = Windows.Forms.DialogResult.OK Then
            ' After an OK result only cargarGrilla is reloaded; the other three grids keep their
            ' data.
            cargarGrilla()
        End If

    End Sub


    Private Delegate Sub LblActualizar()
    ''' <summary>
    ''' Me.Invoke runs the label change on the thread that owns the form, so callers on other
    ''' threads can report errors; the caller waits until the change is done.
    ''' </summary>
    Public Sub SetErrorLabel(ByVal error1 As String)
        Me.Invoke(New LblActualizar(Sub()
                                        lblErrors.Text = "Errores: " & error1
                                    End Sub))


    End Sub

End Class
