' Keeps the order grid's lines and running totals in step with edits made on the form.
' CalcularRecipienteLlevar removes blank rows and keeps a take-away container line (product 2)
' whose quantity matches the summed quantity of rows flagged ConRecipienteLlevar, adding that line
' to tbPedido when it is missing. CalcularMontoPedido then adds the dgvPedido line totals to the
' amounts still owed in dgvDetalle and writes the result to txtMontoPedido. CalcularMontoFactura
' builds a separate invoice total. The remove button and the Mas/Menos cells change the rows and
' then call the container step before the total step, so the container line is current when
' amounts are summed.
Imports Google.Apis.Drive.v3.Data
Imports System.IO

Imports System.Threading.Thread
Imports System.ComponentModel
Imports Ionic.Zip
Imports OpenPop.Pop3
Imports Newtonsoft.Json
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Management
Imports System.Net.Mail
Imports System.Reflection
Imports ControlConsumoLib
Imports CrystalDecisions.Shared
Imports ConfigRennelor.configuration

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

#Region "Globales Controles"



#End Region

#Region "Datatables Globales"

#End Region


#Region "3 MontoPedido"

    ''' <summary>
    ''' Under LOCAL_COMIDAS, blank rows are removed first, even when no take-away id is set.
    ''' Everything after that runs only when ctlVis.getParaLlevarID is non-zero.
    ''' </summary>
    Public Sub CalcularRecipienteLlevar()
        If gStyleBoliches1 = styleBolichesId.LOCAL_COMIDAS Then
            ' The first sweep stops one row short of the end. With 5 rows it checks indexes 0 to
            ' 3.
            Dim iRow1 As Integer = Me.dgvPedido.RowCount - 2

            For f = 0 To iRow1
                ' A row counts as blank when both productoID and Cantidad come back as the -1
                ' fallback passed to NZ.
                If ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(f).Cells("productoID").Value, -1) = -1 And ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(f).Cells("Cantidad").Value, -1) = -1 Then
                    Me.dgvPedido.Rows.RemoveAt(f)
                End If
            Next
        End If

        ' Without a take-away id there is no container line to maintain.
        If ctlVis.getParaLlevarID = 0 Then Exit Sub

        If Me.dgvPedido.RowCount > 0 Then

            Dim tieneProductoPaLlevar As Boolean = False
            Dim f As Integer = 0
            Dim rowIndex As Integer = 0
            Dim tieneAlgunoMarcadoPaLlevar As Boolean = False

            ' The upper bound is the last row index. Under gVentaExpressTeclado one more trailing
            ' row is left out, so 6 rows give indexes 0 to 4.
            Dim iRows As Integer = Me.dgvPedido.RowCount - 1
            If gVentaExpressTeclado() Then iRows -= 1

            While f <= iRows

                If ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(f).Cells("productoID").Value, -1) = -1 And ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(f).Cells("Cantidad").Value, -1) = -1 Then
                    Me.dgvPedido.Rows.RemoveAt(f)
                Else
                    ' Product ID 2 is the container line. If several rows carry it, rowIndex keeps
                    ' the last one found.
                    If dgvPedido.Rows(f).Cells("ProductoID").Value = 2 Then
                        tieneProductoPaLlevar = True
                        rowIndex = f
                    End If
                    ' Any single flagged row is enough to require a container line.
                    If ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(f).Cells("ConRecipienteLlevar").Value, False) Then
                        tieneAlgunoMarcadoPaLlevar = True
                    End If
                End If

                f += 1
            End While

            ' The sums below use Compute on the bound DataTable, so they read table rows rather
            ' than grid cells.
            Dim dtAStack As DataTable = Me.dgvPedido.DataSource

            If tieneProductoPaLlevar = True Then
                ' Compute returns DBNull when no row matches the filter, and NZ turns that into 0.
                ' Example: flagged rows with quantities 2 and 3 give 5. If the container line
                ' shows 4, it becomes 5 and its Total becomes 5 × Precio.
                If Not dgvPedido.Rows(rowIndex).Cells("Cantidad").Value = Integer.Parse(ControlConsumoLib.VariableGeneral.NZ(dtAStack.Compute("SUM([Cantidad])", "ConRecipienteLlevar = TRUE"), 0)) Then
                    dgvPedido.Rows(rowIndex).Cells("Cantidad").Value = Integer.Parse(ControlConsumoLib.VariableGeneral.NZ(dtAStack.Compute("SUM([Cantidad])", "ConRecipienteLlevar = TRUE"), 0))
                    dgvPedido.Rows(rowIndex).Cells("Total").Value = dgvPedido.Rows(rowIndex).Cells("Cantidad").Value * dgvPedido.Rows(rowIndex).Cells("Precio").Value
                End If

            Else
                ' With no container line yet, one is added only when some row is flagged.
                ' Otherwise nothing is added.
                If tieneAlgunoMarcadoPaLlevar Then
                    Dim ctlP1 As New ControlConsumoLib.ctlProductos
                    ctlP1.setProductoID(2)

                    Dim dr As DataRow
                    ' The row is built only if product 2 loads through llenarByID.
                    If ctlP1.llenarByID = True Then
                        dr = tbPedido.NewRow

                        ' These defaults are set before the price lookup, which receives the row's
                        ' fields as arguments.
                        dr("Id") = 0
                        dr("Producto") = ctlP1.getNombre
                        dr("Cantidad") = Integer.Parse(ControlConsumoLib.VariableGeneral.NZ(dtAStack.Compute("SUM([Cantidad])", "ConRecipienteLlevar = TRUE"), 0))

                        dr("Impresora") = ""
                        dr("ManejarStock") = 0
                        dr("ConRecipienteLlevar") = False
                        dr("Precio") = 0
                        dr("MeseroID") = Me.ctlMesero1.GetMeseroID()

                        dr("ProductosCombo") = ""

                        dr("AlmacenID") = 0
                        dr("Sector") = 0

                        ' The lookup uses the current table id and _TipoEnvio. Its return value is
                        ' stored as codigo only under LOCAL_COMIDAS.
                        Dim tbTemp11 As String = ctlPro.ToReturnProductosPriceImpresoraByName1(ctlMesa1.GetID, dr("Producto"), dr("Precio"), dr("Impresora"), dr("ManejarStock"), dr("ConRecipienteLlevar"), Nothing, Nothing, Nothing, dr("AlmacenID"), dr("Sector"), Me._TipoEnvio)

                        ' SECTOR_4 rows are stored with 5 decimals and all other rows with 2, for
                        ' both PrecioOri and Total.
                        Dim iDecPrecision As Integer = 2
                        If dr("Sector") = clsFactElecConfig.FactSectores.SECTOR_4 Then iDecPrecision = 5

                        dr("PrecioOri") = VariableGeneral.toDecimalSIN(dr("Precio"), iDecPrecision)
                        dr("Total") = VariableGeneral.toDecimalSIN(dr("Precio") * dr("Cantidad"), iDecPrecision)
                        If gStyleBoliches1 = styleBolichesId.LOCAL_COMIDAS Then
                            dr("codigo") = tbTemp11
                        End If

                        ' ProductoID is taken from ctlPro, the product control used by the lookup,
                        ' not from ctlP1.
                        dr("ProductoID") = ctlPro.GetProductoID

                        tbPedido.Rows.Add(dr)
                    End If
                End If

            End If
        End If
    End Sub


    ''' <summary>
    ''' Summing goes ahead whenever gComidaRapida is on without _PedidoComidaRapida1. Otherwise it
    ''' goes ahead for table 1 opened outside history, or when a take-away id is set. In every other
    ''' case it goes ahead only for the INFINITO, NOMADE, FENIX, BORDIE and MAGNOLIA styles.
    ''' </summary>
    Public Sub CalcularMontoPedido()

        If gComidaRapida And Not Me._PedidoComidaRapida1 Then

        Else

            If (ctlMesa1.GetID() = 1 And Not _desdeHistorico) Or ctlVis.getParaLlevarID > 0 Then

            Else
                If Not gStyleBoliches1 = styleBolichesId.INFINITO And
                      Not gStyleBoliches1 = styleBolichesId.NOMADE And
                        Not gStyleBoliches1 = styleBolichesId.FENIX And
                        Not gStyleBoliches1 = styleBolichesId.BORDIE And
                        Not gStyleBoliches1 = styleBolichesId.MAGNOLIA Then
                    Exit Sub
                End If
            End If
        End If


        ' Called before any cell is read, on every pass that gets through the gating above.
        recalculaEl10()

        Dim Monto As Double = 0
        Dim Resto As Double = 0
        Dim precio As String = ""

        ' nFrac counts the total units of order lines and is shown only for TEMAKERIA.
        Dim nFrac As Single = 0

        If Me.dgvPedido.RowCount > 0 Then

            For f As Integer = 0 To Me.dgvPedido.RowCount - 1
                ' Rows with a DBNull or non-positive Cantidad add nothing. A missing total counts
                ' as 0.
                If Not IsDBNull(Me.dgvPedido.Rows(f).Cells("Cantidad").Value) Then
                    If Me.dgvPedido.Rows(f).Cells("Cantidad").Value > 0 Then
                        Monto = Monto + VariableGeneral.NZ(Me.dgvPedido.Rows(f).Cells("total").Value, 0)

                        nFrac = nFrac + Me.dgvPedido.Rows(f).Cells("Cantidad").Value

                        ' Under BORDIE, a product's Observaciones text is treated as an extra
                        ' per-unit amount when it is numeric. Example: "1.5" with quantity 4 adds
                        ' 6 to Resto.
                        If gStyleBoliches1 = styleBolichesId.BORDIE Then
                            ctlPro.SetProductoID(Me.dgvPedido.Rows(f).Cells("ProductoID").Value)
                            precio = ctlPro.ToReturnObservaciones

                            If IsNumeric(precio) Then
                                Resto = Resto + (Convert.ToDouble(precio) * VariableGeneral.NZ(Me.dgvPedido.Rows(f).Cells("Cantidad").Value, 0))
                            End If
                        End If
                    End If
                End If
            Next
        End If

        'Si es pedido en espera, entonces el consumo de la mesa es visualizar, el pedido en espera
        If Me._pedidoEspera Then

        Else
            ' Si no es pedido en espera entonces mira el dgvDetalle que es el consumo de la mesa
            For f As Integer = 0 To Me.dgvDetalle.RowCount - 1
                ' Table consumption counts only rows with a positive quantity and a positive Debe,
                ' so rows with Debe 0 add nothing.
                If Me.dgvDetalle.Rows(f).Cells("Cantidad").Value > 0 And Me.dgvDetalle.Rows(f).Cells("Debe").Value > 0 Then
                    Monto = Monto + VariableGeneral.NZ(Me.dgvDetalle.Rows(f).Cells("Debe").Value, 0)
                End If
            Next
        End If

        ' Rounding mode 2 passes 0 decimals to toDecimalSIN. Mode 1 and every other value pass 2.
        If VariableGeneral.gRedonderCentavosGlocal = 1 Then
            Me.txtMontoPedido.Text = ControlConsumoLib.VariableGeneral.toDecimalSIN(Monto, 2).ToString("#0.#0")
        ElseIf VariableGeneral.gRedonderCentavosGlocal = 2 Then
            Me.txtMontoPedido.Text = ControlConsumoLib.VariableGeneral.toDecimalSIN(Monto, 0).ToString("#0.#0")
        Else
            Me.txtMontoPedido.Text = ControlConsumoLib.VariableGeneral.toDecimalSIN(Monto, 2).ToString("#0.#0")
        End If

        If gStyleBoliches1 = styleBolichesId.BORDIE Then
            Me.txtObservaciones.Text = Resto
        End If

        ' TEMAKERIA shows the unit count in txtObservaciones, overwriting anything written there.
        If gStyleBoliches1 = styleBolichesId.TEMAKERIA Then
            Me.txtObservaciones.Text = nFrac.ToString("#0.#0")
        End If

    End Sub

    ''' <summary>
    ''' The invoice total differs from CalcularMontoPedido in three ways: it has no gating, it adds
    ''' Debe plus Pago for every detail row with a positive quantity, and it leaves out the express
    ''' keyboard row. Any exception yields 0 instead of propagating.
    ''' </summary>
    Public Function CalcularMontoFactura() As Double
        Try

            Dim Monto As Double = 0

            Dim iRows As Integer = Me.dgvPedido.RowCount - 1
            If gVentaExpressTeclado() Then iRows -= 1

            For f As Integer = 0 To iRows
                If Me.dgvPedido.Rows(f).Cells("Cantidad").Value > 0 Then
                    Monto += Convert.ToDouble(Me.dgvPedido.Rows(f).Cells("Total").Value)
                End If
            Next

            For f As Integer = 0 To Me.dgvDetalle.Rows.Count - 1
                If Me.dgvDetalle.Rows(f).Cells("Cantidad").Value > 0 Then
                    ' Example: a detail row with Debe 30 and Pago 20 adds 50, whereas
                    ' CalcularMontoPedido would add only 30.
                    Monto += Convert.ToDouble(Me.dgvDetalle.Rows(f).Cells("Debe").Value + Me.dgvDetalle.Rows(f).Cells("Pago").Value)
                End If
            Next

            CalcularMontoFactura = VariableGeneral.toDecimalSIN(Monto, 2)
        Catch ex As Exception
            CalcularMontoFactura = 0
        End Try

    End Function

    ''' <summary>
    ''' Removal is refused while checkFacturacionHilosopen reports invoicing work open. Failures are
    ''' appended to error.log in the working directory. Both recalculations still run afterwards,
    ''' even after an error.
    ''' </summary>
    Private Sub butRemoveOne_Click(sender As Object, e As EventArgs) Handles butRemoveOne.Click
        If checkFacturacionHilosopen() Then
            Exit Sub
        End If

        Try

            If Me.dgvPedido.Rows.Count > 0 Then
                If Me.dgvPedido.CurrentCell Is Nothing Then
                    Exit Sub
                End If

                ' Per-kilo and combo rows are removed without being listed. Other products have
                ' their base name added to lbProductos.
                If ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(Me.dgvPedido.CurrentCell.RowIndex).Cells("porKilo").Value, False) = True Or
               ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(Me.dgvPedido.CurrentCell.RowIndex).Cells("ProductosCombo").Value, "").ToString.Length > 0 Then
                Else
                    Dim NombreProducto As String = dgvPedido.Rows(dgvPedido.CurrentCell.RowIndex).Cells("Producto").Value
                    ' " |- " is the separator the Observaciones cell handler uses to append a
                    ' note. Cutting at it recovers the name, so "Pizza |- sin cebolla" becomes
                    ' "Pizza".
                    If NombreProducto.Contains(" |- ") Then
                        NombreProducto = NombreProducto.Substring(0, NombreProducto.IndexOf(" |- "))
                    End If

                    Me.lbProductos.Items.Add(NombreProducto)
                End If
                Me.dgvPedido.Rows.RemoveAt(Me.dgvPedido.CurrentCell.RowIndex)

                ' Passing an empty string makes the logged text start with " items".
                Call verificarSiQuitoTotaLaVenta("")
            End If
        Catch ex As Exception
            Dim registroLog As String = String.Format("{0:yyyy-MM-dd HH:mm:ss} - Error en {1}: {2} | StackTrace: {3}",
                                                      DateTime.Now,
                                                      MethodBase.GetCurrentMethod().Name, ex.Message, ex.StackTrace)
            System.IO.File.AppendAllText("error.log", registroLog & vbCrLf)
        End Try

        ' The container line must be corrected before the total is summed, or the total would
        ' include its old quantity.
        Call CalcularRecipienteLlevar()
        Call CalcularMontoPedido()
    End Sub

    ''' <summary>
    ''' Logs only for fast-food sales by user type 3, and only once the order grid is empty. Under
    ''' DONPEPE the user is asked for a reason, which is appended to the log text.
    ''' </summary>
    Public Sub verificarSiQuitoTotaLaVenta(ByVal itemsPrevios As String)
        If gComidaRapida And Me._tipoUsuarioID = 3 Then
            If Me.dgvPedido.Rows.Count = 0 Then
                Dim varP As String = ""
                If gStyleBoliches1 = styleBolichesId.DONPEPE Then
                    varP = ", Motivo: " & InputBox("Por que motivo esta removiendo los items?", "Welravio")
                End If

                Dim logg1 As New clsLogg
                logg1.Insertar("Remover Items", itemsPrevios & " items" & varP, Me._meseroIDlogged)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicks on the header row or on the row header column are ignored.
    ''' </summary>
    Private Sub dgvPedido1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedido.CellClick
        Try
            Dim objDGV As New DataGridView
            ' objDGV refers to the grid that raised the event.
            objDGV = sender

            If e.RowIndex = -1 Then
                Exit Sub
            End If

            Dim nCol As Integer = e.ColumnIndex

            If nCol > -1 Then
                Select Case objDGV.Columns(e.ColumnIndex).Name
                    Case "Mas"
                        ' A missing quantity counts as 0, so the first click gives 1.
                        objDGV.Rows(e.RowIndex).Cells("Cantidad").Value = VariableGeneral.NZ(objDGV.Rows(e.RowIndex).Cells("Cantidad").Value, 0) + 1
                        Call CalcularRecipienteLlevar()
                        Call CalcularMontoPedido()

                    Case "Menos"
                        ' Quantity never goes below 0. A fractional 0.5 drops to 0 rather than
                        ' -0.5.
                        If objDGV.Rows(e.RowIndex).Cells("Cantidad").Value > 0 Then
                            If ((objDGV.Rows(e.RowIndex).Cells("Cantidad").Value - 1) < 0) Then
                                objDGV.Rows(e.RowIndex).Cells("Cantidad").Value = 0
                            Else
                                objDGV.Rows(e.RowIndex).Cells("Cantidad").Value = objDGV.Rows(e.RowIndex).Cells("Cantidad").Value - 1
                            End If
                            Call CalcularRecipienteLlevar()
                            Call CalcularMontoPedido()
                        End If

                    ' Clicks on Total are deliberately ignored.
                    Case "Total"

                    Case "ObservacionesButton"

                        ' Combo rows (non-empty ProductosCombo) go through the combo dialog. Other
                        ' rows get the note appended to their product name.
                        If Not VariableGeneral.NZ(objDGV.Rows(e.RowIndex).Cells("ProductosCombo").Value, "") = "" Then

                            ' Combos with a quantity above 1 can only have their note edited. The
                            ' method then exits without repricing or recalculating.
                            If objDGV.Rows(e.RowIndex).Cells("Cantidad").Value > 1 Then
                                MsgBox("Solo puede modificar combos con cantidad 1")
                                Dim ctlObservacionesC1 As New ctlObservacionesCocina
                                ' When the kitchen observations catalogue has entries, the picker
                                ' dialog is shown. Otherwise a free-text dialog opens, prefilled
                                ' with the current note.
                                If ctlObservacionesC1.devolverObservaciones().Rows.Count > 0 Then
                                    Dim frm1 As New frmEntElegirObservaciones
                                    frm1.Owner = Me
                                    frm1.ShowDialog()
                                    Me.Focus()

                                    objDGV.Rows(e.RowIndex).Cells("Observaciones").Value = frm1._observaciones
                                Else
                                    Dim frm1 As New frmObservacionesPedido
                                    frm1.ini_(True)
                                    frm1.txtCodigo.Text = VariableGeneral.NZ(objDGV.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                                    frm1.Owner = Me
                                    frm1.ShowDialog()
                                    Me.Focus()

                                    objDGV.Rows(e.RowIndex).Cells("Observaciones").Value = frm1._Observaciones
                                End If
                                Exit Sub

                            End If

                            Dim ctlP As New ControlConsumoLib.ctlProductos
                            ctlP.setProductoID(objDGV.Rows(e.RowIndex).Cells("ProductoID").Value)
                            ctlP.cargarDatosSinStock(_TipoEnvio)

                            Dim f4 As New frmOpcionesCombo
                            ' The combo dialog receives the product, quantity, product type and
                            ' _TipoEnvio, so it can list the combo's options.
                            f4.ini_(objDGV.Rows(e.RowIndex).Cells("ProductoID").Value, objDGV.Rows(e.RowIndex).Cells("Cantidad").Value, ctlP.GetTipoProductoID(), _TipoEnvio)

                            f4.Owner = Me
                            f4.ShowDialog()
                            Me.Focus()

                            If (f4.DialogResult = Windows.Forms.DialogResult.OK And f4.Todo1a1 = False) Then
                                ' A dialog that reports a changed product makes the row be
                                ' removed, with a message asking for it to be added again.
                                If f4._modificaProductoID > 0 Then
                                    MsgBox("No puede editar por aca, metalo de nuevo")
                                    Me.dgvPedido.Rows.Remove(objDGV.Rows(e.RowIndex))
                                End If

                                ' The chosen list loses its final character before it is stored in
                                ' ProductosCombo.
                                If f4._listadoProductos.Length > 0 Then
                                    f4._listadoProductos = f4._listadoProductos.Substring(0, f4._listadoProductos.Length - 1)
                                End If

                                objDGV.Rows(e.RowIndex).Cells("ProductosCombo").Value = f4._listadoProductos

                                Dim ctlP1 As New ControlConsumoLib.ctlProductos
                                ctlP1.setProductoID(objDGV.Rows(e.RowIndex).Cells("ProductoID").Value)
                                ctlP1.cargarDatosSinStock(_TipoEnvio)

                                ' An override price replaces the base price. Example with quantity
                                ' 1: an override of 80 plus an extra of 10 gives 90, while a base
                                ' price of 50 plus an extra of 10 gives 60. Extras are spread over
                                ' the quantity.
                                If f4._modificaPrecioo > 0 Then
                                    objDGV.Rows(e.RowIndex).Cells("Precio").Value = (f4._modificaPrecioo + f4._precioExtra1) / objDGV.Rows(e.RowIndex).Cells("Cantidad").Value
                                Else
                                    objDGV.Rows(e.RowIndex).Cells("Precio").Value = ctlP1.getPrecio() + (f4._precioExtra1 / objDGV.Rows(e.RowIndex).Cells("Cantidad").Value)
                                End If

                                ' PrecioOri is reset to the new unit price so later edits start
                                ' from it.
                                objDGV.Rows(e.RowIndex).Cells("PrecioOri").Value = objDGV.Rows(e.RowIndex).Cells("Precio").Value

                                If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                                    ' Mode 1 rounds the total to the nearest 0.5 by doubling,
                                    ' rounding and halving. 12.3 becomes 24.6, then 25, then 12.5.
                                    ' Math.Round rounds halves to even, so 12.25 becomes 24.5,
                                    ' then 24, then 12.
                                    Dim variableDecim As Double = CDbl(FormatNumber(CDbl(Math.Round(objDGV.Rows(e.RowIndex).Cells("Cantidad").Value * objDGV.Rows(e.RowIndex).Cells("Precio").Value * 2).ToString) / 2, 1))
                                    objDGV.Rows(e.RowIndex).Cells("Total").Value = variableDecim

                                ElseIf VariableGeneral.gRedonderCentavosGlocal = 2 Then
                                    ' Mode 2 rounds to whole units. Any other mode keeps 2
                                    ' decimals.
                                    objDGV.Rows(e.RowIndex).Cells("Total").Value = VariableGeneral.toDecimalSIN(objDGV.Rows(e.RowIndex).Cells("Cantidad").Value * objDGV.Rows(e.RowIndex).Cells("Precio").Value, 0)
                                Else
                                    objDGV.Rows(e.RowIndex).Cells("Total").Value = VariableGeneral.toDecimalSIN(objDGV.Rows(e.RowIndex).Cells("Cantidad").Value * objDGV.Rows(e.RowIndex).Cells("Precio").Value, 2)
                                End If

                                objDGV.Rows(e.RowIndex).Cells("Producto").ToolTipText = ""

                                objDGV.Refresh()
                            Else
                                Dim ctlObservacionesC1 As New ctlObservacionesCocina
                                If ctlObservacionesC1.devolverObservaciones().Rows.Count > 0 Then
                                    Dim frm1 As New frmEntElegirObservaciones
                                    frm1.Owner = Me
                                    frm1.ShowDialog()
                                    Me.Focus()

                                    objDGV.Rows(e.RowIndex).Cells("Observaciones").Value = frm1._observaciones
                                Else
                                    Dim frm1 As New frmObservacionesPedido
                                    frm1.ini_(True)
                                    frm1.txtCodigo.Text = VariableGeneral.NZ(objDGV.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                                    frm1.Owner = Me
                                    frm1.ShowDialog()
                                    Me.Focus()

                                    objDGV.Rows(e.RowIndex).Cells("Observaciones").Value = frm1._Observaciones
                                End If
                            End If
                        Else

                            Dim ctlObservacionesC1 As New ctlObservacionesCocina
                            If ctlObservacionesC1.devolverObservaciones().Rows.Count > 0 Then
                                Dim frm1 As New frmEntElegirObservaciones
                                frm1.Owner = Me
                                frm1.ShowDialog()
                                Me.Focus()

                                objDGV.Rows(e.RowIndex).Cells("Observaciones").Value = frm1._observaciones

                                Dim NombreProducto As String = objDGV.Rows(e.RowIndex).Cells("Producto").Value
                                If NombreProducto.Contains(" |- ") Then
                                    NombreProducto = NombreProducto.Substring(0, NombreProducto.IndexOf(" |- "))
                                End If

                                ' Any earlier note is cut off before the new one is appended.
                                ' "Burger |- sin sal" followed by the note "extra queso" becomes
                                ' "Burger |- extra queso".
                                objDGV.Rows(e.RowIndex).Cells("Producto").Value = NombreProducto & " |- " & frm1._observaciones

                            Else
                                Dim frm1 As New frmObservacionesPedido
                                frm1.ini_(True)
                                frm1.txtCodigo.Text = VariableGeneral.NZ(objDGV.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                                frm1.Owner = Me
                                frm1.ShowDialog()
                                Me.Focus()

                                objDGV.Rows(e.RowIndex).Cells("Observaciones").Value = frm1._Observaciones

                                Dim NombreProducto As String = objDGV.Rows(e.RowIndex).Cells("Producto").Value
                                If NombreProducto.Contains(" |- ") Then
                                    NombreProducto = NombreProducto.Substring(0, NombreProducto.IndexOf(" |- "))
                                End If
                                objDGV.Rows(e.RowIndex).Cells("Producto").Value = NombreProducto & " |- " & frm1._Observaciones
                            End If
                        End If
                End Select

                ' In supermarket mode, focus goes back to product entry after any cell click.
                If gSupermercado Then
                    txtProducto.Focus()
                End If
            End If
        Catch ex As Exception
            ' Errors are shown to the user and not logged, unlike in the remove button.
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

End Class
