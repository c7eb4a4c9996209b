' Prints a bill ticket for the current visit, hands the visit over to invoicing, resets the form
' for the next sale, and keeps to-go order details and the pick-up time in step with the screen.
' The grids dgvPedido, dgvDetalle and dgvTotal, the objects ctlVis, ctlDet and ctlMesa1, and the
' fields hr and min are the shared state. Pending order lines are first saved through ctlDet. The
' grids are then rebound from the database, and each rebind of dgvTotal recomputes txtTotal.
' Totals are read back only after those steps have run.
Imports System.ComponentModel
Imports ControlConsumoLib
Imports ConfigRennelor
Partial Public Class frmOrdenesPedidoIndependiente
    Inherits Form

    ''' <summary>
    ''' Builds the bill line by line on the physical bill printer: a header chosen by configured
    ''' style, the table or order name, one row per dgvTotal item, a total rounded to half units,
    ''' then customer or invoice-request lines and a footer before cutting.
    ''' </summary>
    Sub printCuenta1()
        Dim imp As New ctlImpresoras
        ' With no bill printer configured, the method returns without printing and shows no
        ' message.
        If imp.devolverImpresoraCuentaFisico.Length = 0 Then
            Exit Sub
        End If
        Dim disponible As Boolean = False
        ' disponible starts False, so the check below stops printing unless it comes back True
        ' from the constructor.
        Dim pd As New PrinterClass(Application.StartupPath, imp.devolverImpresoraCuentaFisico, disponible, "Welravio Cuenta", False)
        If disponible = False Then
            MsgBox("No puedo encontrar la impresora " + imp.devolverImpresoraCuentaFisico)
            Exit Sub
        End If
        With pd
            .BigFont()
            .Bold = True
            .AlignCenter()

            ' Each listed style prints its own title line. Any other style prints the logo, but
            ' only when fast-food mode is off. With fast-food mode on and no matching style, the
            ' ticket starts directly at "CUENTA".
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.Paradise Then
                .GotoSixth(2)
                .WriteLine("LUNA AZUL")
                .FeedPaper(1)
            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.ralmelia Then
                .WriteLine("COMIDA TIPICA RALMELIA")
                .FeedPaper(1)

            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.Pritetec Then
                .GotoSixth(2)
                .WriteLine("PRITETEC")
                .FeedPaper(1)

            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.PollosLormeren Then
                .GotoSixth(2)
                .WriteLine("POLLOS LORMEREN")
                .FeedPaper(1)
            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.SolreLor Then
                .GotoSixth(2)
                .WriteLine("IXLEZA")
                .FeedPaper(1)
            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.Ramen Then
                .GotoSixth(2)
                .WriteLine(" ")
                .FeedPaper(1)
            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.Tang Then
                .GotoSixth(2)
                .WriteLine("JADE ROJO")
                .FeedPaper(1)
            Else
                If configuration.gComidaRapida = False Then
                    .PrintLogo()
                End If
            End If

            .UnderlineOn()
            .WriteLine("CUENTA")
            .UnderlineOff()
            '-------------------------------------
            .GotoSixth(1)
            .AlignLeft()
            .NormalFont()
            .WriteChars("")
            .WriteLine("Fecha:" + Date.Now.ToString)
            .NormalBiggerFont()
            .WriteChars("")
            .WriteChars(lblMesa.Text + ":")
            .WriteLine(txtMesa.Text)
            .NormalFont()
            .Bold = True
            .DrawLine()
            ' The StationMelvadex style gets a compact bill. It skips this feed, the closing
            ' thanks line and the trailing feed, and it prints its own closing text instead of the
            ' system line.
            If configuration.gStyleBoliches1 <> configuration.styleBolichesId.StationMelvadex Then
                .FeedPaper(2)
            End If

            .GotoSixth(1)
            .WriteChars("Descripcion")
            .GotoSixth(4)
            .WriteChars("Cant.")
            .GotoSixth(5)
            .WriteChars("Total")
            .Bold = False
            .WriteLine("")
            .DrawLine()
            .NormalFont()

            ' Sorting descending by ProductoID puts the highest IDs first and any ProductoID 1 row
            ' near the bottom.
            dgvTotal.Sort(dgvTotal.Columns.Item("ProductoID"), ListSortDirection.Descending)
            Dim suma As Double = 0
            Dim total As Double
            For i As Integer = 0 To dgvTotal.Rows.Count - 1
                .GotoSixth(1)

                Dim text As String = ""
                ' The font is used only to measure text width. It is not sent to the printer.
                Dim f As New Font("FontA1x1", 9)
                Dim size As Size
                Dim len As Integer = 0
                ' Adds the product name one character at a time and measures it each time. As soon
                ' as the width passes 155 pixels, the last two characters are dropped. For
                ' example, if the 20th character pushes the width to 158, the first 18 characters
                ' are printed. A name that never passes 155 prints whole, and an empty name prints
                ' nothing.
                While (len < dgvTotal.Rows(i).Cells("Producto").Value.ToString.Length)
                    text = text + dgvTotal.Rows(i).Cells("Producto").Value.ToString.Substring(len, 1)
                    size = TextRenderer.MeasureText(text, f)
                    If size.Width > 155 Then
                        text = text.Substring(0, text.Length - 2)
                        Exit While
                    End If
                    len = len + 1
                End While
                .WriteChars(text)

                .GotoSixth(4)
                .WriteChars(dgvTotal.Rows(i).Cells("Cantidad").Value.ToString)
                .GotoSixth(5)
                ' The amount is rounded to one decimal for display only, so 12.34 prints as 12.3.
                ' suma still adds the unrounded value.
                .WriteChars(Math.Round(dgvTotal.Rows(i).Cells("Debe").Value, 1).ToString)
                ' Both branches add the row's Debe, so suma is the plain sum of every row's
                ' unrounded Debe, whatever its ProductoId.
                If dgvTotal.Rows(i).Cells("ProductoId").Value = 1 Then
                    suma = suma + dgvTotal.Rows(i).Cells("Debe").Value
                Else
                    suma = suma + dgvTotal.Rows(i).Cells("Debe").Value
                End If
                .WriteLine("")

            Next
            .NormalBiggerFont()
            .DrawLine()
            .GotoSixth(1)
            .WriteChars("Total: ")
            .GotoSixth(5)
            ' Doubling, rounding and halving gives the nearest half unit. For example, 47.3
            ' becomes 94.6, then 95, then 47.5, and 47.2 becomes 47. Because total is a Double,
            ' 47.0 prints as "47".
            total = FormatNumber(Math.Round(suma * 2) / 2, 1)
            .WriteChars(total.ToString + " Bs.")
            .WriteLine("")
            .WriteLine("")
            .NormalFont()
            If configuration.gStyleBoliches1 <> configuration.styleBolichesId.StationMelvadex Then
                .GotoSixth(1)
                .WriteChars("Gracias por su preferencia!")
                .WriteLine("")
                .WriteLine("")
            End If

            If configuration.gStyleBoliches1 <> configuration.styleBolichesId.StationMelvadex Then
                .FeedPaper(3)
            Else

            End If

            ' For a to-go visit, the stored order record supplies the customer data. Otherwise the
            ' code jumps to the blank invoice fields further down.
            If ctlVis.GetParaLlevarID > 0 Then
                Dim p As New ctlParaLLevar
                p.SetParaLlevarID(ctlVis.GetParaLlevarID)
                Dim d As clsParaLLevar = p.LlenarClase
                ' With a NIT on record, the name and NIT are printed as filled values. Without
                ' one, the blank fields are printed only when the invoice-data setting is on.
                If d._NIT.Length > 0 Then
                    .WriteChars("Nombre: " + d._NombreFactura)
                    .WriteLine("")
                    .WriteChars("NIT: " + d._NIT)
                    .WriteLine("")
                Else
                    Dim cfg As New ctlConfiguraciones
                    Dim imprimirDatos As Boolean = cfg.devolverImprimirdatosFactura
                    If imprimirDatos Then
                        ' Billing type 2 adds the document-type boxes and an email line to the
                        ' blank name and NIT fields.
                        If configuration.gTipoFacturacion = 2 Then
                            .WriteLine("")
                            .WriteChars("Nombre ...............................................")
                            .FeedPaper(2)
                            .WriteLine("")
                            .WriteChars("NIT .....................................................")
                            .WriteLine("")
                            .WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")
                            .WriteLine("")
                            .FeedPaper(1)
                            'Añadido 10/10/2020
                            .WriteLine("")
                            .WriteChars("Email .....................................................")
                            .WriteLine("")
                            'Añadido 10/10/2020
                        Else
                            .WriteLine("")
                            .WriteChars("Nombre ...............................................")
                            .FeedPaper(2)
                            .WriteLine("")
                            .WriteChars("NIT .....................................................")
                            .WriteLine("")
                        End If
                    End If
                End If
                ' Wraps the address into 40-character lines, and only the first line carries the
                ' "Dir.: " prefix. A 95-character address prints as 40, 40 and 15 characters. One
                ' of exactly 40 prints on a single line and ends the loop.
                If d._Direccion.Length > 0 Then
                    Dim titulo As String = "Dir.: "
                    Dim str As String = d._Direccion
                    While str.Length > 0
                        If str.Length < 40 Then
                            .WriteChars(titulo + str)
                            .WriteLine("")
                            str = str.Remove(0, str.Length)
                        Else
                            .WriteChars(titulo + str.Substring(0, 40))
                            .WriteLine("")
                            str = str.Remove(0, 40)
                        End If
                        titulo = ""
                    End While
                End If
                If d._Telefono.Length > 0 Then
                    .WriteChars("Telf.: " + d._Telefono)
                    .WriteLine("")
                End If
            Else
                ' When there is no to-go order, the same blank name and NIT fields are printed
                ' under the same setting and billing-type rules.
                Dim cfg As New ctlConfiguraciones
                Dim imprimirDatos As Boolean = cfg.devolverImprimirdatosFactura
                If imprimirDatos Then
                    If configuration.gTipoFacturacion = 2 Then
                        .WriteLine("")
                        .WriteChars("Nombre ...............................................")
                        .FeedPaper(2)
                        .WriteLine("")
                        .WriteChars("NIT .....................................................")
                        .WriteLine("")
                        .WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")
                        .WriteLine("")
                        .FeedPaper(1)
                        'Añadido 10/10/2020
                        .WriteLine("")
                        .WriteChars("Email .....................................................")
                        .WriteLine("")
                        'Añadido 10/10/2020
                    Else
                        .WriteLine("")
                        .WriteChars("Nombre ...............................................")
                        .FeedPaper(2)
                        .WriteLine("")
                        .WriteChars("NIT .....................................................")
                        .WriteLine("")
                    End If
                End If
            End If

            If configuration.gStyleBoliches1 = configuration.styleBolichesId.StationMelvadex Then

                .WriteChars("Gracias por tu preferencia!")
                .WriteLine("")
                .WriteLine("Déjanos tu comentario en www.tripadvisor.com")
                .WriteLine("")
            Else
                .FeedPaper(2)
                .smallFont()
                ' The hair-salon flag is tested before the gym flag, so it wins if both are set.
                If configuration.gPeluqueria Then
                    .WriteChars("Sistema Beautytech by Rennelor")
                ElseIf configuration.gGimnasio Then
                    .WriteChars("Sistema Gymtech by Rennelor")
                Else
                    .WriteChars("Sistema Welravio by Rennelor")
                End If

            End If
            ' Apart from the two excluded styles, a bill of 15 rows or fewer gets a five-line feed
            ' whatever its row count, and a longer one gets no feed. A single dot is printed in
            ' the tiny font before the cut.
            If configuration.gStyleBoliches1 <> configuration.styleBolichesId.ralmelia And configuration.gStyleBoliches1 <> configuration.styleBolichesId.StationMelvadex Then
                Dim c As Integer = 0
                If dgvTotal.Rows.Count > 15 Then

                Else
                    c = 25 - dgvTotal.Rows.Count

                    c = 5
                    .FeedPaper(c)
                End If
                .tinnyFont()
                .WriteChars(".")
            End If

            .CutPaper()
            .EndDoc()
        End With
    End Sub

    Private Sub butFactura_Click(sender As System.Object, e As System.EventArgs)

        funcImprimirFactura()

    End Sub

    ''' <summary>
    ''' Invoices the current visit. If an invoice already exists, the user must agree to void it
    ''' first. Pending order lines are then saved and the balance recomputed, and the invoicing
    ''' dialog opens with either the table balance or the to-go amount.
    ''' </summary>
    Sub funcImprimirFactura()



        Dim cf As New ctlFacturas
        Dim flgEstadoCinco As Boolean
        Dim nroReferencia As Integer
        ' A return value above zero is the number of an existing invoice. flgEstadoCinco and
        ' nroReferencia are handed on unchanged to the void call below.
        Dim hay As Integer = cf.visitatieneFactura(ctlVis.GetID, flgEstadoCinco, nroReferencia)
        If hay > 0 Then
            Dim decision As MsgBoxResult
            decision = MsgBox("Esta cuenta ya tiene una factura con el nro " & hay & ", desea anularla y crear una nueva?", MsgBoxStyle.YesNo, " con factura ")
            If decision = MsgBoxResult.Yes Then

                Dim cfaa As New clsAnularFacturas
                ' The invoice ID is read from the same ctlFacturas instance that just ran the
                ' lookup, so this call has to follow visitatieneFactura. Answering No leaves the
                ' old invoice alone and stops here.
                cfaa.AnularFactura1(cf.GetFacturaID, True, Now, True, ctlMesero1.GetMeseroID, "Esta cuenta tiene una nueva factura", flgEstadoCinco, 0, nroReferencia)
            Else
                Exit Sub
            End If
        End If


        Dim saldoMesa As Double = 0
        ' Uses And, so both conditions are always evaluated. Table ID 1 goes to the to-go branch
        ' below instead of this save-and-recompute step.
        If dgvDetalle.RowCount > 0 And ctlMesa1.GetID <> 1 Then

            Dim pagado As Boolean = False
            For i As Integer = 0 To dgvPedido.RowCount - 1

                'Si la cantidad es mayor a 0
                If dgvPedido.Rows(i).Cells("Cantidad").Value > 0 Then
                    ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
                    ctlDet.SetComentarios(NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""))
                    ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value, Now, ctlVis.GetID, dgvPedido.Rows(i).Cells("ProductoID").Value, dgvPedido.Rows(i).Cells("Precio").Value, 0, dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value, False, dgvPedido.Rows(i).Cells("MeseroID").Value, dgvPedido.Rows(i).Cells("ManejarStock").Value, dgvPedido.Rows(i).Cells("ProductosCombo").Value, False, _pagandoConCuenta, _meseroIDlogged, "", cboCliente.SelectedValue, pagado, 0, _nroOrden, 0, dgvPedido.Rows(i).Cells("AlmacenID").Value, False, 0, _NroTarjeta)
                End If
            Next

            ' Runs RowCount minus one times and removes the row at the current cell each time, so
            ' one row is left in dgvPedido.
            For i As Integer = dgvPedido.RowCount - 2 To 0 Step -1
                dgvPedido.Rows.RemoveAt(dgvPedido.CurrentCell.RowIndex) 'quita las filas del datagridview
            Next

            ' The service charge is recalculated before the grids are rebound, so the reloaded
            ' totals already include it.
            ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)
            dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
            dgvTotal.Columns.Item("ProductoID").Visible = False

            Dim total As Double = 0
            ' total sums only Debe, while saldoMesa sums Debe plus Pago for every detail row. For
            ' example, rows with Debe 50 and 30 and Pago 0 give 80 for both.
            For i As Integer = 0 To dgvDetalle.Rows.Count - 1
                saldoMesa = saldoMesa + dgvDetalle.Rows(i).Cells("Debe").Value
                total = total + dgvDetalle.Rows(i).Cells("Debe").Value
                saldoMesa = saldoMesa + dgvDetalle.Rows(i).Cells("Pago").Value
            Next
            txtTotal.Text = total

            TabControl1.SelectedTab = TabPage2
            TabPage2.Select()
        End If

        '//////////////////////////////////////////////////
        If ctlMesa1.GetID <> 1 Then
            ' saldoMesa keeps its starting 0 when the block above was skipped, for example with an
            ' empty detail grid. That case reports a zero-amount sale instead of opening
            ' invoicing.
            If saldoMesa > 0 Then
                'FACTURACION MESA
                Dim x As New frmFacturacion1
                x.ini_(ctlVis.GetID, 0, saldoMesa, 0, ctlVis.GetParaLlevarID, ctlMesero1.GetMeseroID, txtObs.Text, "", 0, _tipoUsuarioID, _pagandoConCuenta, ctlMesa1.GetID)
                x.ShowDialog()


            Else
                MsgBox("Venta con monto cero")
            End If
        Else
            'FACTURACION PARA LLEVAR
            If Convert.ToDouble(txtMontoPedido.Text) > 0 Then
                Dim fp As New frmFacturacion1
                fp.ini_(ctlVis.GetID, 0, CDbl(txtMontoPedido.Text), 0, ctlVis.GetParaLlevarID, ctlMesero1.GetMeseroID, txtObs.Text, "", 0, _tipoUsuarioID, _pagandoConCuenta, ctlMesa1.GetID)
                fp.ShowDialog()

            Else
                MsgBox("Venta con monto cero")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every rebind of dgvTotal recomputes txtTotal as the sum of its Debe column. An empty grid
    ''' shows 0.
    ''' </summary>
    Private Sub dgvTotal_DataSourceChanged(sender As Object, e As System.EventArgs) Handles dgvTotal.DataSourceChanged
        Dim suma As Double = 0
        For i As Integer = 0 To dgvTotal.Rows.Count - 1
            suma = suma + dgvTotal.Rows(i).Cells("Debe").Value
        Next
        txtTotal.Text = suma
    End Sub
    ''' <summary>
    ''' Clears the form for a new sale. The visit ID is set to 0 first, so the grids reload for
    ''' visit 0. In fast-food mode the grids are left as they are.
    ''' </summary>
    Sub reiniciarCuenta()
        ctlVis.SetID(0)
        _DescuentoEnFactura = 0 'necesita un descuento despues de una venta
        If configuration.gComidaRapida = False Then
            dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
        End If
        ' Always removes the top row, Rows.Count minus one times. With 4 rows it removes 3 and
        ' leaves the last row in place.
        For i As Integer = 0 To dgvPedido.Rows.Count - 2
            dgvPedido.Rows.RemoveAt(0) 'quita las filas del datagridview
        Next
        txtMontoPedido.Text = "0"
        cboCliente.SelectedValue = 0
        txtObs.Text = ""

        ' Resets the account mode to 1 together with the first entry of cboCuentas. The ZenbeVel
        ' style then overrides the displayed text.
        _pagandoConCuenta = 1
        cboCuentas.SelectedIndex = 0
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.ZenbeVel Then
            cboCuentas.Text = "Por Cobrar"
        End If
    End Sub
    ''' <summary>
    ''' Returns the ImprimiendoFacturahilos flag, which callers use to refuse a new sale while it is
    ''' set.
    ''' </summary>
    Function checkFacturacionHilosopen() As Boolean
        If ImprimiendoFacturahilos Then
            Return True
        End If
        Return False

    End Function
    Private Sub butAlCredito_Click_1(sender As System.Object, e As System.EventArgs)

        If checkFacturacionHilosopen() Then Exit Sub
        pagarAlCredito()


    End Sub

    ''' <summary>
    ''' Finds the first detail row with ProductoID 1. If that row already has a nonzero Pago, the
    ''' user is sent to partial payment and nothing is recalculated. Otherwise the service charge is
    ''' recalculated for the new checkbox state.
    ''' </summary>
    Private Sub chb10Porcent_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chb10Porcent.CheckedChanged

        For i As Integer = 0 To dgvDetalle.Rows.Count - 1
            If dgvDetalle.Rows(i).Cells("ProductoID").Value = 1 Then
                If dgvDetalle.Rows(i).Cells("Pago").Value <> 0 Then
                    MsgBox("Ya ha realizado un pago de servicio, este cambio lo debe hacer desde el pago parcial")
                    LlamarPagoparcial()
                    Exit Sub
                End If
                Exit For
            End If
        Next

        recalculaEl10()
    End Sub
    ''' <summary>
    ''' Does nothing unless service handling is enabled. Otherwise it recalculates the service for
    ''' the visit and rebinds both grids, which also refreshes txtTotal.
    ''' </summary>
    Sub recalculaEl10()


        Dim cfg As New ctlConfiguraciones
        If cfg.manejaServicio Then
            ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)
            dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)

        End If


    End Sub

    ''' <summary>
    ''' Opens the table-change dialog with the current visit, table and name. Only on OK does it
    ''' reload the table by its new ID and show the new name.
    ''' </summary>
    Private Sub butCambiarMesa_Click(sender As System.Object, e As System.EventArgs)
        Dim c As New frmCambiarMesa

        c.ini_(ctlVis.GetID, ctlMesa1.GetID, 0, 0, txtMesa.Text)
        c.ShowDialog()


        If c.DialogResult = Windows.Forms.DialogResult.OK Then
            ctlMesa1.SetID(c._mesaId)
            ctlMesa1.loadMesaPorID()
            txtMesa.Text = ctlMesa1.GetNombre()

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Saves only while flagLoading is True. The to-go record takes precedence over the
    ''' waiting-guest record, and each is saved only when its required fields are filled, otherwise
    ''' a message is shown.
    ''' </summary>
    Private Sub guardarDetalles()
        If flagLoading = False Then
            Exit Sub
        End If

        If ctlVis.GetParaLlevarID > 0 Then
            If txtPedidoNombre.Text.Length = 0 Then
                MsgBox("Por favor rellene el nombre de la persona que hizo el pedido")
            Else

                Dim cPara As New ctlParaLLevar
                cPara.SetParaLlevarID(ctlVis.GetParaLlevarID)
                cPara.GuardarParaLlevar(txtPedidoNombre.Text, txtPedidoNombreFactura.Text, txtPedidoNIT.Text, DateTimePicker1.Value, txtPedidoTelefono.Text, txtDireccion.Text, 0, txtNotas.Text, _laty_num, _lonx_num, "", "")

            End If

        ElseIf ctlVis.GetPersonaSinMesaID > 0 Then
            If txtEsperandoNombre.Text.Length = 0 Or txtEsperandoCantidad.Text.Length = 0 Then
                MsgBox("Por favor rellene todos los campos")
            Else

                Dim cPersonasSinMesa As New ctlPersonasSinMesa
                cPersonasSinMesa.SetPersonaSinMesaID(ctlVis.GetPersonaSinMesaID)
                cPersonasSinMesa.GuardarPersonaSinMesa(txtEsperandoNombre.Text, txtEsperandoCantidad.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same save as guardarDetalles, but without the required-field checks, so empty values are
    ''' stored as they are.
    ''' </summary>
    Private Sub guardarDetalles2()
        If flagLoading = False Then
            Exit Sub
        End If

        If ctlVis.GetParaLlevarID > 0 Then

            Dim cPara As New ctlParaLLevar
            cPara.SetParaLlevarID(ctlVis.GetParaLlevarID)
            cPara.GuardarParaLlevar(txtPedidoNombre.Text, txtPedidoNombreFactura.Text, txtPedidoNIT.Text, DateTimePicker1.Value, txtPedidoTelefono.Text, txtDireccion.Text, 0, txtNotas.Text, _laty_num, _lonx_num, "", "")
        ElseIf ctlVis.GetPersonaSinMesaID > 0 Then

            Dim cPersonasSinMesa As New ctlPersonasSinMesa
            cPersonasSinMesa.SetPersonaSinMesaID(ctlVis.GetPersonaSinMesaID)
            cPersonasSinMesa.GuardarPersonaSinMesa(txtEsperandoNombre.Text, txtEsperandoCantidad.Text)
        End If
    End Sub

    ''' <summary>
    ''' Every text change triggers a save, so each edit is written as it is made.
    ''' </summary>
    Private Sub txtEsperandoNombre_TextChanged(sender As System.Object, e As System.EventArgs)
        guardarDetalles()
    End Sub

    ''' <summary>
    ''' Each of these buttons opens an entry dialog preloaded with the field's text and copies
    ''' f._Observaciones back however the dialog was closed. Text fields use the text dialog, and
    ''' NIT, phone, hour and minute use the numeric keypad dialog.
    ''' </summary>
    Private Sub butEsperandoCantidad_Click(sender As System.Object, e As System.EventArgs) Handles butEsperandoCantidad.Click
        Dim f As New frmObservacionesPedido
        f.txtCodigo.Text = txtEsperandoCantidad.Text
        f.ShowDialog()
        txtEsperandoCantidad.Text = f._Observaciones
        txtEsperandoCantidad.Focus()
    End Sub

    Private Sub butEsperandoNombre_Click(sender As System.Object, e As System.EventArgs) Handles butEsperandoNombre.Click
        Dim f As New frmObservacionesPedido
        f.txtCodigo.Text = txtEsperandoNombre.Text
        f.ShowDialog()
        txtEsperandoNombre.Text = f._Observaciones
        txtEsperandoNombre.Focus()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnNombre.Click
        Dim f As New frmObservacionesPedido
        f.txtCodigo.Text = txtPedidoNombre.Text
        f.ShowDialog()
        txtPedidoNombre.Text = f._Observaciones
        txtPedidoNombre.Focus()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles btnNombreFac.Click
        Dim f As New frmObservacionesPedido
        f.txtCodigo.Text = txtPedidoNombreFactura.Text
        f.ShowDialog()
        txtPedidoNombreFactura.Text = f._Observaciones
        txtPedidoNombreFactura.Focus()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles btnNit.Click
        Dim f As New frmTecladoNumerico1
        f.txtCodigo.Text = txtPedidoNIT.Text
        f.ShowDialog()
        txtPedidoNIT.Text = f._Observaciones
        txtPedidoNIT.Focus()
    End Sub

    Private Sub Button4_Click_1(sender As System.Object, e As System.EventArgs) Handles btnTelefono.Click
        Dim f As New frmTecladoNumerico1
        f.txtCodigo.Text = txtPedidoTelefono.Text
        f.ShowDialog()
        txtPedidoTelefono.Text = f._Observaciones
        txtPedidoTelefono.Focus()
    End Sub


    ''' <summary>
    ''' The entered hour and the stored minute set the picker to today at that time, so 14 and 30
    ''' give 14:30 today. Hours of 24 or more roll into the next day, so 25 gives 01:00 tomorrow.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles btnHora.Click
        Dim f As New frmTecladoNumerico1
        f.txtCodigo.Text = txtHrs.Text
        f.ShowDialog()

        txtHrs.Text = f._Observaciones
        hr = txtHrs.Text
        ' Setting the picker fires ValueChanged, which rewrites txtHrs from the picker, turning
        ' "09" into "9".
        DateTimePicker1.Value = Date.Today.AddHours(hr).AddMinutes(min)
        FormatDateTime(DateTimePicker1.Value, DateFormat.ShortTime)
        ' Restores the text exactly as the user typed it, after ValueChanged has rewritten it.
        txtHrs.Text = f._Observaciones
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles btnMinuto.Click
        Dim f As New frmTecladoNumerico1
        f.txtCodigo.Text = txtMin.Text
        f.ShowDialog()
        txtMin.Text = f._Observaciones
        min = txtMin.Text
        ' As with the hour, this fires ValueChanged. The next line restores the typed minute text,
        ' such as "05" instead of "5".
        DateTimePicker1.Value = Date.Today.AddHours(hr).AddMinutes(min)
        FormatDateTime(DateTimePicker1.Value, DateFormat.ShortTime)
        txtMin.Text = f._Observaciones
    End Sub

    ''' <summary>
    ''' On leaving the picker, the text boxes and hr and min are resynced from its current value.
    ''' </summary>
    Private Sub DateTimePicker1_Leave(sender As System.Object, e As System.EventArgs) Handles DateTimePicker1.Leave
        FormatDateTime(DateTimePicker1.Value, DateFormat.ShortTime)
        txtMin.Text = DateTimePicker1.Value.Minute
        txtHrs.Text = DateTimePicker1.Value.Hour
        hr = txtHrs.Text
        min = txtMin.Text
    End Sub

    ''' <summary>
    ''' Mirrors every picker change into the text boxes and hr and min. Any exception is discarded,
    ''' so the picker change stands even if the sync stops partway.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Try
            txtMin.Text = DateTimePicker1.Value.Minute
            txtHrs.Text = DateTimePicker1.Value.Hour
            hr = txtHrs.Text
            min = txtMin.Text
        Catch ex As Exception

        End Try
    End Sub
End Class
