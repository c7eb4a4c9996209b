' Handles the order and account screen for a single visit: it deletes detail lines, stores newly
' ordered lines, prints kitchen tickets, takes full or partial payment and attaches a client. Most
' actions share the form-level controller objects (ctlVis for the visit, ctlDet for detail lines,
' ctlPro and ctlDetPaq for packages). They also read the dgvPedido and dgvDetalle grids and the
' configuration flags for hair salon, gym and fast-food modes. After any change to the account,
' dgvTotal is reloaded from the database and its Debe column is summed into txtTotal. The payment
' calls then use the amount in txtTotal, so that refresh has to happen before them.
Imports System.ComponentModel
Imports ControlConsumoLib
Imports ConfigRennelor
Imports System.Data.SqlClient

Partial Public Class frmOrdenesPedidoIndependiente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the "Borrar" column does anything. A line already marked Borrada is skipped. Otherwise
    ''' the user confirms and gives a reason, and the line is deleted, recorded as erased and
    ''' returned through Borrando. Package records are removed in salon or gym mode, and payments
    ''' are removed if the line was paid. After the Select block, the 10 percent charge and the owed
    ''' total are recalculated even when the user answers No.
    ''' </summary>
    Private Sub dgvDetalle_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDetalle.CellClick
        Try
            Dim dgvAdapt As New Windows.Forms.DataGridView
            Dim totasCantidades As Double
            dgvAdapt = sender
            Dim indiceColumna As Integer
            indiceColumna = e.ColumnIndex
            ' Header clicks and row-header clicks give a negative column index; they are ignored
            ' so that Columns(-1) is never read.
            If indiceColumna > -1 Then
                Dim columnaSelect As String = dgvAdapt.Columns(e.ColumnIndex).Name
                Select Case columnaSelect
                    Case "Borrar"
                        If CBool(dgvAdapt.Rows(e.RowIndex).Cells("Borrada").Value) Then
                            Exit Sub
                        End If

                        ' A line with Pago above zero takes the paid branch, which also deletes
                        ' the payments stored for it. A line with Pago of zero or less only has
                        ' its Debe cleared.
                        If dgvAdapt.Rows(e.RowIndex).Cells("Pago").Value > 0 Then
                            Dim dbRta2 As Int16 = MsgBox("ya pago... Seguro que quiere borrar?", vbYesNo + vbDefaultButton1, " Borrar ")
                            If dbRta2 = DialogResult.Yes Then
                                Dim _cause As String = InputBox("Porque lo esta borrando?", "Borrando", "")

                                ' SetID must come before Eliminar1 and the later GetID calls.
                                ' Every delete step below refers to the detail line chosen here.
                                ctlDet.SetID(dgvAdapt.Rows(e.RowIndex).Cells("ID").Value)
                                ctlDet.Eliminar1(dgvAdapt.Rows(e.RowIndex).Cells("Cantidad").Value, dgvAdapt.Rows(e.RowIndex).Cells("ProductoID").Value, _cause, False)


                                ctlBorr.SetBorradoID(0)
                                ' The erased amount is Pago plus Debe, read before both cells are
                                ' zeroed further down. For example, Pago 50 and Debe 30 store 80.
                                ' If the cells were cleared first, 0 would be stored.
                                ctlBorr.GuardarBorrados(Now, dgvAdapt.Rows(e.RowIndex).Cells("ID").Value, dgvAdapt.Rows(e.RowIndex).Cells("Pago").Value + dgvAdapt.Rows(e.RowIndex).Cells("Debe").Value, dgvAdapt.Rows(e.RowIndex).Cells("Cantidad").Value, _cause)
                                Borrando(dgvAdapt.Rows(e.RowIndex).Cells("Cantidad").Value, dgvAdapt.Rows(e.RowIndex).Cells("ProductoID").Value)

                                If configuration.gPeluqueria Or configuration.gGimnasio Then
                                    ' Every grid row with a positive quantity is checked. Whenever
                                    ' that row's product is a package, the package records are
                                    ' deleted for ctlDet.GetID, which is the erased line and not
                                    ' row j.
                                    For j As Integer = 0 To dgvAdapt.RowCount - 1
                                        If dgvAdapt.Rows(j).Cells("Cantidad").Value > 0 Then
                                            ctlPro.SetProductoID(dgvAdapt.Rows(j).Cells("ProductoID").Value)
                                            Dim esPaquete As Integer
                                            Dim diaspaqueteDeAntes As Integer
                                            ctlPro.EsPaquete(diaspaqueteDeAntes, esPaquete)
                                            If esPaquete > 0 Or diaspaqueteDeAntes > 0 Then
                                                ctlDetPaq.EliminarDetalleCuentasPaquetesXDetalleCuenta(ctlDet.GetID)
                                            End If
                                        End If
                                    Next
                                End If

                                ' Payments are removed by the erased line's detail ID and tagged
                                ' with the logged-in user.
                                Dim cpag As New ControlConsumoLib.clsPagos
                                cpag._DetalleCuentaID = ctlDet.GetID
                                cpag.EliminarXDetalleCuentaID1("borrar ordenes pendiente", _meseroIDlogged)

                                ' Only the grid cells are updated here. The Borrada flag set to 1
                                ' is what stops a second click from deleting the same line again.
                                dgvAdapt.Rows(e.RowIndex).Cells("Pago").Value = 0
                                dgvAdapt.Rows(e.RowIndex).Cells("Debe").Value = 0
                                dgvAdapt.Rows(e.RowIndex).Cells("Borrada").Value = 1
                            End If
                        Else

                            ' Unpaid branch: it follows the same delete and record steps, but
                            ' leaves payments and the Pago cell untouched.
                            Dim dbRta2 As Int16 = MsgBox("Seguro que quiere borrar?", vbYesNo + vbDefaultButton1, " Borrar ")
                            If dbRta2 = DialogResult.Yes Then
                                Dim _cause As String = InputBox("Porque lo esta borrando?", "Borrando", "")
                                ctlDet.SetID(dgvAdapt.Rows(e.RowIndex).Cells("ID").Value)
                                ctlDet.Eliminar1(dgvAdapt.Rows(e.RowIndex).Cells("Cantidad").Value, dgvAdapt.Rows(e.RowIndex).Cells("ProductoID").Value, _cause, False)
                                ctlBorr.SetBorradoID(0)
                                ctlBorr.GuardarBorrados(Now, dgvAdapt.Rows(e.RowIndex).Cells("ID").Value, dgvAdapt.Rows(e.RowIndex).Cells("Pago").Value + dgvAdapt.Rows(e.RowIndex).Cells("Debe").Value, dgvAdapt.Rows(e.RowIndex).Cells("Cantidad").Value, _cause)
                                Borrando(dgvAdapt.Rows(e.RowIndex).Cells("Cantidad").Value, dgvAdapt.Rows(e.RowIndex).Cells("ProductoID").Value)
                                dgvAdapt.Rows(e.RowIndex).Cells("Debe").Value = 0
                                dgvAdapt.Rows(e.RowIndex).Cells("Borrada").Value = 1

                                If configuration.gPeluqueria Or configuration.gGimnasio Then
                                    For j As Integer = 0 To dgvAdapt.RowCount - 1
                                        If dgvAdapt.Rows(j).Cells("Cantidad").Value > 0 Then
                                            ctlPro.SetProductoID(dgvAdapt.Rows(j).Cells("ProductoID").Value)
                                            Dim esPaquete As Integer
                                            Dim diaspaqueteDeAntes As Integer
                                            ctlPro.EsPaquete(diaspaqueteDeAntes, esPaquete)
                                            If esPaquete > 0 Or diaspaqueteDeAntes > 0 Then
                                                ctlDetPaq.EliminarDetalleCuentasPaquetesXDetalleCuenta(ctlDet.GetID)
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        ' Runs after either branch, or after a No answer, so the service charge
                        ' and the total shown always match the stored lines.
                        recalculaEl10()

                        dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                        dgvTotal.Columns("ProductoID").Visible = False
                        totasCantidades = 0
                        ' The sum of Debe over the rows that dgvTotal returns becomes the new
                        ' amount that the payment methods use.
                        For i As Integer = 0 To dgvTotal.Rows.Count - 1
                            totasCantidades += dgvTotal.Rows(i).Cells("Debe").Value
                        Next
                        txtTotal.Text = totasCantidades
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the displayed text changes; the cell's stored DateTime value is left as it is.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvDetalle.CellFormatting
        'ACOMODA EL FORMATO DE LA HORA SIN SEGUNDOS
        If Me.dgvDetalle.Columns(e.ColumnIndex).Name = "Hora" Then
            e.Value = String.Format("{0:t}", e.Value) '"t" sin segundos
        End If
    End Sub

    ''' <summary>
    ''' Sends the new order. It checks that the visit is still open and that every new row has a
    ''' product ID, then reserves an order number and stores the rows through MeterAcuenta. Finally
    ''' it prints the kitchen ticket (and the bill for take-away) and closes the form.
    ''' </summary>
    Sub enviar()
        Me.Hide()
        ' If the visit has been closed elsewhere while this screen was open, nothing is stored,
        ' unless the form was opened from history.
        If _desdeHistorico = False And ctlVis.estaenMesa = False Then
            MsgBox("esta cuenta ya no esta vigente, intente de nuevo")
            Close()
            Exit Sub
        End If

        Dim hayListosParallevar As Boolean = False
        ' Any line already on the account sets this flag, which is passed to printComandas.
        If dgvDetalle.Rows.Count > 0 Then
            hayListosParallevar = True
        End If

        ' Stops one row short of the end, so the grid's last row is not validated. A row whose ID
        ' is Nothing or null maps to -1 through NZ and stops the send.
        For i As Integer = 0 To dgvPedido.RowCount - 2
            If VariableGeneral.NZ(dgvPedido.Rows(i).Cells("ID").Value, -1) = -1 Then
                MsgBox("seleccione correctamente el producto")
                Exit Sub
            End If
        Next

        Dim ctlnroOrden As New ControlConsumoLib.ctlConfiguraciones
        ' The counter is read and then saved as the next value before the lines are stored. For
        ' example, a stored 41 is used for this order and 42 is saved. Each detail line saved in
        ' MeterAcuenta carries _nroOrden.
        _nroOrden = ctlnroOrden.devolverNroOrden
        ctlnroOrden.GuardarNroOrden(_nroOrden + 1)

        MeterAcuenta(False)
        Try

            Dim Impcomanda As Boolean = False
            ' A visit with a take-away ID gets a ticket that includes the order name and a flag of
            ' 1. Otherwise the ticket has an empty name and a 0 flag, and no bill is printed.
            If ctlVis.GetParaLlevarID > 0 Then
                Dim ImprimiendoPrueba As String = ""
                Dim resul As Boolean = ImprimiendoComandas.printComandas(dgvPedido.DataSource, hayListosParallevar, _nroOrden, txtPedidoNombre.Text, 1, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, 1, ctlVis.GetID, "", ImprimiendoPrueba)
                If resul = True Then
                    Impcomanda = True
                End If
                Me.dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                ' In fast-food mode printCuenta1 is called here and again after the If block. In
                ' other modes the ticket is printed a second time and the bill is printed once.
                If configuration.gComidaRapida Then
                    printCuenta1() 'imprime comanda y factura
                Else
                    Dim ImprimiendoPrueba1 As String = ""
                    Dim resul1 As Boolean = ImprimiendoComandas.printComandas(dgvPedido.DataSource, hayListosParallevar, _nroOrden, txtPedidoNombre.Text, 1, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, 1, ctlVis.GetID, "", ImprimiendoPrueba1)
                    If resul1 = True Then
                        Impcomanda = True
                    End If
                End If
                printCuenta1()
            Else
                Dim ImprimiendoPrueba1 As String = ""
                Dim resul1 As Boolean = ImprimiendoComandas.printComandas(dgvPedido.DataSource, hayListosParallevar, _nroOrden, "", 0, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, 1, ctlVis.GetID, "", ImprimiendoPrueba1)
                If resul1 = True Then
                    Impcomanda = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Close()
    End Sub
    ''' <summary>
    ''' Stores every new row of dgvPedido with a positive quantity as a detail line of the visit. In
    ''' gym or salon mode it adds a package record with an expiry date. It then recalculates the
    ''' service charge. For table 1, when not on credit, it also pays the whole account and frees
    ''' the visit.
    ''' </summary>
    Public Sub MeterAcuenta(aCredito As Boolean)
        Try
            Dim pruebalen As Integer


            ' This check runs before anything is saved: a package product needs a selected client
            ' and a quantity of at most 1. Either failure leaves the method with nothing stored.
            If configuration.gPeluqueria Or configuration.gGimnasio Then
                For j As Integer = 0 To dgvPedido.RowCount - 1
                    If dgvPedido.Rows(j).Cells("Cantidad").Value > 0 Then

                        ctlPro.SetProductoID(dgvPedido.Rows(j).Cells("ProductoID").Value)
                        Dim esPaquete As Integer
                        Dim diaspaqueteDeAntes As Integer
                        ctlPro.EsPaquete(diaspaqueteDeAntes, esPaquete)
                        If esPaquete > 0 Or diaspaqueteDeAntes > 0 Then
                            If cboCliente.SelectedValue = 0 Then
                                MsgBox("Seleccione un cliente por favor")
                                Exit Sub
                            End If
                            If dgvPedido.Rows(j).Cells("Cantidad").Value > 1 Then
                                MsgBox("No puede vender mas de un paquete " & dgvPedido.Rows(j).Cells("Producto").Value & " a la vez")
                                Exit Sub
                            End If
                        End If
                    End If

                Next
            End If

            ' RowCount minus 2 is the last index of the save loop, so the grid's final row is left
            ' out of it.
            pruebalen = dgvPedido.RowCount - 1
            pruebalen -= 1

            For i As Integer = 0 To pruebalen
                If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                    Dim _paraLlevar As Boolean = False
                    ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
                    ctlDet.SetComentarios(VariableGeneral.NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""))
                    ' The line total is quantity times price; for example, 3 at 25 gives 75.
                    ' Observations and combo products that are null become empty strings through
                    ' NZ.
                    ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value, Now, ctlVis.GetID, dgvPedido.Rows(i).Cells("ProductoID").Value, dgvPedido.Rows(i).Cells("Precio").Value, 0, dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value, False,
                                  dgvPedido.Rows(i).Cells("MeseroID").Value, dgvPedido.Rows(i).Cells("ManejarStock").Value, VariableGeneral.NZ(dgvPedido.Rows(i).Cells("ProductosCombo").Value, ""), _pedidoEspera, _pagandoConCuenta, _meseroIDlogged, "", cboCliente.SelectedValue, _paraLlevar, 0, _nroOrden, 0, dgvPedido.Rows(i).Cells("AlmacenID").Value, False, 0, _NroTarjeta)

                    If configuration.gGimnasio Then
                        ctlPro.SetProductoID(dgvPedido.Rows(i).Cells("ProductoID").Value)
                        Dim diaspaqueteDeAntes As Integer
                        Dim esPaquete As Integer
                        ' In gym mode a package is recognised by diaspaqueteDeAntes being greater
                        ' than 0. A new package starts either today or at the client's current
                        ' expiry.
                        ctlPro.EsPaquete(diaspaqueteDeAntes, esPaquete)

                        Dim ctlDetPaquete As New ctlDetalleCuentas_Paquetes

                        ctlDetPaquete.ClienteTienePaqueteVigente(cboCliente.SelectedValue)
                        Dim fechaQueEmpieza As Date
                        ' If the client's current package expired more than 14 days ago, the new
                        ' one starts today. Otherwise it starts at that expiry, extending it. For
                        ' example, an expiry 10 days ago starts the new package on that date, and
                        ' one 20 days ago starts it today.
                        If ctlDetPaquete.GetFechaxpiracion < Today.AddDays(-14) Then 'si hace mas de 15 dias (caculo siempre avisa pocos dias antes de las fechas de vencimiento para termianar el paquete, lo sumo una semana) ya la hoy
                            fechaQueEmpieza = Today
                            'si no hay nada que tenga la misma fecha de vencimiento o mas que lo que va a comprar
                        Else
                            fechaQueEmpieza = ctlDetPaquete.GetFechaxpiracion
                        End If

                        If diaspaqueteDeAntes > 0 Then
                            ctlDetPaq.SetDetalleCuenta_PaqueteID(0)

                            ' Day counts that divide by 30 are added as calendar months. For
                            ' example, 90 days becomes AddMonths(3) and 45 days becomes
                            ' AddDays(45). ctlDet.GetID is read after Save1 and ties the package
                            ' to the line just stored.
                            If diaspaqueteDeAntes Mod 30 = 0 Then
                                ctlDetPaq.GuardarDetalleCuentas_Paquete(esPaquete, 0, fechaQueEmpieza.AddMonths(diaspaqueteDeAntes / 30), ctlDet.GetID)
                            Else
                                ctlDetPaq.GuardarDetalleCuentas_Paquete(esPaquete, 0, fechaQueEmpieza.AddDays(diaspaqueteDeAntes), ctlDet.GetID)
                            End If
                        End If
                    ElseIf configuration.gPeluqueria Then
                        ctlPro.SetProductoID(dgvPedido.Rows(i).Cells("ProductoID").Value)
                        Dim diaspaqueteDeAntes As Integer
                        Dim esPaquete As Integer
                        ctlPro.EsPaquete(diaspaqueteDeAntes, esPaquete)

                        ' In salon mode esPaquete decides whether a package is saved, and the
                        ' period always starts today.
                        If esPaquete > 0 Then
                            ctlDetPaq.SetDetalleCuenta_PaqueteID(0)

                            If diaspaqueteDeAntes Mod 30 = 0 Then
                                ctlDetPaq.GuardarDetalleCuentas_Paquete(esPaquete, 0, Today.AddMonths(diaspaqueteDeAntes / 30), ctlDet.GetID)
                            Else
                                ctlDetPaq.GuardarDetalleCuentas_Paquete(esPaquete, 0, Today.AddDays(diaspaqueteDeAntes), ctlDet.GetID)
                            End If
                        End If
                    End If

                End If

            Next
            ' Recomputes the service charge for the whole visit, using the 10 percent checkbox,
            ' after all lines are stored.
            ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)


            If configuration.gComidaRapida = False Then
                If ctlMesa1.GetID = 1 And aCredito = False Then 'si es mesa platea
                    If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID, Convert.ToDouble(txtTotal.Text), _pagandoConCuenta, cboCliente.SelectedValue, 0, _meseroIDlogged, False, My.Computer.Name, _NroTarjeta) Then
                        ctlVis.Ocupar1(False)
                    End If
                End If
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub butPagoTotal_Click(sender As Object, e As EventArgs) Handles butPagoTotal.Click
        PagoTotal()

    End Sub
    ''' <summary>
    ''' Pays the whole account. Any pending rows in dgvPedido can first be added to the account if
    ''' the user agrees. After a successful payment the screen is reset in fast-food mode; otherwise
    ''' the cash drawer opens and the form closes.
    ''' </summary>
    Sub PagoTotal()
        ' RowCount minus 1 counts the rows before the grid's last row, so a grid with only that
        ' row asks nothing.
        Dim cant As Integer = dgvPedido.RowCount
        cant -= 1
        If cant > 0 Then
            Dim dbRta1 As Integer = MsgBox("Hay productos seleccionados, desea agregarlos a la cuenta?", vbYesNo + vbDefaultButton1, " Nuevo items ")
            If dbRta1 = DialogResult.Yes Then
                For i As Integer = 0 To dgvPedido.RowCount - 2
                    ' A null quantity becomes -1 through NZ and stops the whole payment before
                    ' anything is saved.
                    If VariableGeneral.NZ(dgvPedido.Rows(i).Cells("Cantidad").Value, -1) = -1 Then
                        MsgBox("El Producto " & dgvPedido.Rows(i).Cells("Producto").Value & " no tiene cantidad")
                        Exit Sub
                    End If
                Next

                Dim paraLlevar As Boolean = False
                For i As Integer = 0 To cant - 1
                    If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                        ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
                        ctlDet.SetComentarios(VariableGeneral.NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""))
                        ' Saves the rows the same way MeterAcuenta does, but with the waiting flag
                        ' set to False and ProductosCombo passed without NZ. No package records
                        ' are created here.
                        ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value, Now, ctlVis.GetID, dgvPedido.Rows(i).Cells("ProductoID").Value, dgvPedido.Rows(i).Cells("Precio").Value, 0, dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value, False,
                                      dgvPedido.Rows(i).Cells("MeseroID").Value, dgvPedido.Rows(i).Cells("ManejarStock").Value, dgvPedido.Rows(i).Cells("ProductosCombo").Value, False, _pagandoConCuenta, _meseroIDlogged, "", cboCliente.SelectedValue, paraLlevar, 0, _nroOrden, 0, dgvPedido.Rows(i).Cells("AlmacenID").Value, False, 0, _NroTarjeta)
                    End If
                Next
                ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)
                ' Reloading dgvTotal and summing Debe updates txtTotal, which
                ' PagoTotalCuentaVisita2 pays just below.
                Me.dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                dgvTotal.Columns("ProductoID").Visible = False
                Dim totasCantidades As Double = 0
                For i As Integer = 0 To dgvTotal.Rows.Count - 1
                    totasCantidades += dgvTotal.Rows(i).Cells("Debe").Value
                Next
                txtTotal.Text = totasCantidades
            End If
        End If

        ' In fast-food mode without a pending order the form stays open and is reset for the next
        ' sale. Every other case opens the cash drawer and closes the form on success.
        If configuration.gComidaRapida And Not _PedidoComidaRapida Then
            If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID, Convert.ToDouble(txtTotal.Text), _pagandoConCuenta, cboCliente.SelectedValue, 0, _meseroIDlogged, False, My.Computer.Name, _NroTarjeta) Then
                ctlVis.Ocupar1(False)
                reiniciarCuenta()
            End If
        Else
            If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID, Convert.ToDouble(txtTotal.Text), _pagandoConCuenta, cboCliente.SelectedValue, 0, _meseroIDlogged, False, My.Computer.Name, _NroTarjeta) Then
                ctlVis.Ocupar1(False)
                abrirCajaDinero()

                Me.Close()
            End If
            ' This check runs whether or not the payment call above returned True.
            If configuration.gStyleBoliches1 = 45 Then
                funcImprimirFactura()
            End If
        End If
    End Sub
    Private Sub butPagoParcial_Click(sender As Object, e As EventArgs)
        LlamarPagoparcial()
    End Sub

    ''' <summary>
    ''' Shows the partial-payment dialog modally, then reloads what is still owed. When nothing
    ''' remains, the visit is freed and the form closes; otherwise the detail grid is reloaded.
    ''' </summary>
    Sub LlamarPagoparcial()

        Dim frmpago As New frmPagoParcial
        frmpago.ini_(ctlMesa1.GetID, ctlMesA.GetMesaAdicionalID, 1, ctlVis.GetID, _tipoUsuarioID, chb10Porcent.Checked, _meseroIDlogged)
        frmpago.ShowDialog()

        dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
        dgvTotal.Columns("ProductoID").Visible = False
        Dim totasCantidades As Double = 0
        For i As Integer = 0 To dgvTotal.Rows.Count - 1
            totasCantidades += dgvTotal.Rows(i).Cells("Debe").Value
        Next
        txtTotal.Text = totasCantidades
        ' Zero rows of outstanding debt means the partial payments covered the whole account.
        If dgvTotal.RowCount = 0 Then
            ctlVis.Ocupar1(False)
            Me.Close()
        Else
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
        End If
    End Sub


    Private Sub butCliente_Click(sender As Object, e As EventArgs) Handles butCliente.Click
        ' The click is ignored while checkFacturacionHilosopen returns True.
        If checkFacturacionHilosopen() = True Then
            Exit Sub
        End If
        Dim cos1 As String = ""
        If configuration.gComidaRapida Then
            ' In fast-food mode a visit may not exist yet (ID 0). It is created now with the
            ' table, observations and waiter, so the client dialog has a visit ID to attach to. A
            ' pending invoice discount is applied at the same time.
            If ctlVis.GetID = 0 Then
                ctlVis.SetID(0)
                ctlVis.Save(Now, ctlMesa1.GetID, 0, 0, 0, txtObs.Text, ctlMesero1.GetMeseroID)
                If _DescuentoEnFactura > 0 Then
                    ctlVis.DescuentoEnFactura(_DescuentoEnFactura)
                End If
            End If
        End If

        Dim fcl As New frmClientesCaja
        fcl.ini_(ctlVis.GetID, _tipoUsuarioID, _meseroIDlogged)
        fcl.ShowDialog()

        Dim c As New ControlConsumoLib.ctlClientes()
        Dim mw As Integer
        ' The client list is reloaded in both cases so that a client added in the dialog appears.
        ' Only on OK are mw and cos1 passed to ctlVis.llenarclase and then used as the selected
        ' client and the observations.
        If fcl.DialogResult = DialogResult.OK Then
            RellenarComboBox(cboCliente, c.DevolverCliente(), True, "")
            mw = 0
            ctlVis.llenarclase(0, mw, cos1)
            cboCliente.SelectedValue = mw
        Else
            RellenarComboBox(cboCliente, c.DevolverCliente(), True, "")
        End If
        ' On cancel cos1 is still the empty string, so the observations box is cleared.
        Me.txtObs.Text = cos1
    End Sub

End Class
