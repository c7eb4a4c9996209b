' Drives an express order screen built around one current visit in ctlVis, whose GetID selects the
' account that the discount, cancel-table, join-tables and delivery-amount actions work on. Each
' of these paths reads or changes the account and then refreshes grids or resets the screen, so
' ctlVis must already hold an active visit when they run. Several handlers act only when
' gStyleBoliches1 equals one particular style value and do nothing otherwise. Cancelled items can
' also be printed on a slip, sent to the printer of the product's type.
Imports System.Data
Imports System.Net.NetworkInformation
Imports System.Resources
Imports ControlConsumoLib
Imports ConfigRennelor.configuration

Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    Public _CodigoMesa As Integer = 0
    Private ReadOnly ctlPro As New ctlProductos
    Private ReadOnly ctlDet As New ctlDetalleCuenta
    Private ReadOnly ctlVis As New ctlVisitas
    Dim ctlMes As New ctlMesas
    Private ReadOnly ctlMese As New ctlMeseros
    Private ReadOnly tbPedido As New DataTable
    Private ReadOnly ctlMesA As New ctlMesaAdicionales
    Private ReadOnly ctlClie As New ctlClientes
    Private ReadOnly ctlBorr As New ctlBorrados
    Dim _laty_num As Double = 0
    Dim _lonx_num As Double = 0
    Dim _Desc1 As Double = 1
    Private ReadOnly _TipoEnvio As Integer = 0
    Dim _pagandoConCuenta As Integer = 1
    Dim _NroTarjeta As String = "0"
    Dim _PedidoComidaRapida As Boolean = False
    Dim _pedidoSecundario As Boolean = False
    Dim _pedidoEspera As Boolean = False
    Private ReadOnly clsTur As New clsTurnos
    Dim _tipoUsuarioID As Integer = 0
    Dim _desdeHistorico As Boolean = False
    Dim flagLoading As Boolean = False
    Dim _categoriaSeleccionada As String = ""
    Dim LastSelectedRow As Integer = 0
    ''' <summary>
    ''' While True, cboCliente_SelectedValueChanged returns at once, so reloading the client combo
    ''' does not reassign the visit or reapply a discount.
    ''' </summary>
    Dim recargandoComboCliente As Boolean = False
    Public gNormalFontName As String = "Courier New"
    Public gNormalFontSize As Integer = 10
    Public gSmallFontName As String = "Courier New"
    Public gSmallFontSize As Integer = 8
    Public gBigFontName As String = "Courier New"
    Public gBigFontSize As Integer = 14

    Dim DataIn As String = String.Empty


    Dim tbAutoComplete As New DataTable
    ''' <summary>
    ''' Starts True so that splitter moves made while the layout is still being built are not saved
    ''' as the user's setting.
    ''' </summary>
    Dim cargando As Boolean = True

    Public Delegate Sub SetTextCallback(text As String)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Needs ListBox1.SelectedItem to be set, because its text is the name looked up; a positive ID
    ''' selects the product and keeps the ID in txtProducto.Tag, while zero or less clears the
    ''' field.
    ''' </summary>
    Sub selectProducto()
        Dim rta As Integer = ctlPro.ToReturnIdbyName(ListBox1.SelectedItem.ToString)
        If rta > 0 Then
            ' mostrar datos
            txtProducto.Text = ListBox1.SelectedItem.ToString
            txtProducto.Tag = rta
            txtCantidad.Text = ""
            txtCantidad.Focus()
            ListBox1.Visible = False

        Else
            txtProducto.Text = ""
            txtProducto.Focus()

        End If
        ListBox1.Visible = False
    End Sub

    ''' <summary>
    ''' Works out the discount factor from the chosen client, applies it to the visit's stored
    ''' detail and to the prices in the order grid, then refreshes totals.
    ''' </summary>
    Sub AplicarDescuento()
        Dim ctlDet As New ctlDetalleCuenta
        ' While binding is still in progress, SelectedValue can be a whole DataRowView instead of
        ' a client ID, and there is no ID to use yet.
        If TypeOf cboCliente.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        If cboCliente.SelectedValue Is Nothing Then Exit Sub

        ' Converts a percentage to a multiplier: a 15% client discount gives 1 - 15/100 = 0.85,
        ' and 0% gives 1, which leaves prices unchanged.
        Dim Desc1 As Double = 1 - (ctlClie.DevolverDescuento(CInt(cboCliente.SelectedValue)) / 100)
        ctlDet.AplicarDescuento(ctlVis.GetID(), Desc1)
        Dim precio As Double
        ' Each row's price is rebuilt from the product's unit price and not from the current cell,
        ' so repeated calls do not stack discounts; a unit price of 200 at 0.85 becomes 170 every
        ' time.
        If dgvPedido.RowCount > 0 Then
            For i As Integer = 0 To dgvPedido.RowCount - 1

                ctlPro.DevolverPrecioUnit(CInt(dgvPedido.Rows(i).Cells("ProductoID").Value), precio)
                dgvPedido.Rows(i).Cells("Precio").Value = precio * Desc1


            Next
        End If

        ' The total and detail grids are reloaded after the stored discount changes, and only then
        ' is the order amount recalculated from them.
        dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID())
        dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
        CalcularMontoPedido()


    End Sub


    Private Sub cboCliente_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboCliente.SelectedValueChanged
        If recargandoComboCliente Then
            Exit Sub

        End If
        ' Only for style el21; a positive client ID makes that client responsible for the visit,
        ' and any other value calls responsabilizar(0). Both branches then reapply the discount.
        If gStyleBoliches1 = styleBolichesId.el21 Then
            If TypeOf cboCliente.SelectedValue Is DataRowView Then
                Exit Sub
            End If
            If cboCliente.SelectedValue Is Nothing Then Exit Sub

            If cboCliente.SelectedValue > 0 Then
                ctlVis.responsabilizar(CInt(cboCliente.SelectedValue))
                AplicarDescuento()
            Else
                ctlVis.responsabilizar(0)
                AplicarDescuento()

            End If
        End If

    End Sub

    Private Sub Button3_Click_1(sender As System.Object, e As System.EventArgs) Handles butAnularMesa.Click
        Dim Nota As String
        ' A Tag of 0 means no table is selected, so the account is reset rather than cancelled.
        If txtMesa.Tag = 0 Then
            MsgBox("Seleccione la mesa")
            reiniciarCuenta()
            txtMesa.Focus()

            Exit Sub
        End If
        Dim Rta As Microsoft.VisualBasic.MsgBoxResult
        Rta = MsgBox("Desea Anular esta Mesa", MsgBoxStyle.YesNo, " Anulacion ")
        If Rta = MsgBoxResult.Yes Then
            Nota = InputBox("Porque lo esta borrando?", "Borrando")

            ' Rows already marked Borrada are skipped, so running the cancel twice does not delete
            ' or record the same item again.
            For i = 0 To dgvDetalle.RowCount - 1
                If CBool(dgvDetalle.Rows(i).Cells("Borrada").Value) Then
                    Continue For
                End If
                ctlDet.SetID(CInt(dgvDetalle.Rows(i).Cells("ID").Value))
                ' The last argument tells Eliminar1 whether the visit has a ParaLlevarID greater
                ' than zero.
                ctlDet.Eliminar1(CDbl(dgvDetalle.Rows(i).Cells("Cantidad").Value), CInt(dgvDetalle.Rows(i).Cells("ProductoID").Value), "Anulado", ctlVis.GetParaLlevarID > 0)
                ctlBorr.SetBorradoID(0)
                ' The amount recorded is Debe plus Pago for the row, e.g. 30 owed and 70 paid
                ' records 100, stored with the reason typed in the input box.
                ctlBorr.GuardarBorrados(Now, CInt(dgvDetalle.Rows(i).Cells("ID").Value), dgvDetalle.Rows(i).Cells("Debe").Value + dgvDetalle.Rows(i).Cells("Pago").Value, CDbl(dgvDetalle.Rows(i).Cells("Cantidad").Value), Nota)
                Dim clog As New clsLogg
                clog.Insertar("Borrar Pagada", "De " & Me.txtMesa.Text & "/" & ctlVis.GetID & " " & dgvDetalle.Rows(i).Cells("Cantidad").Value & " " & dgvDetalle.Rows(i).Cells("Producto").Value & " Motivo: " & Nota & " - Borrar Todo", _meseroIDlogged)
                '*** hay que borrar el pago de tblPagos
                Dim clspp As New clsPagos
                ' ctlDet was pointed at this row's ID just above, so the payments removed belong
                ' to the row that was just deleted.
                clspp._DetalleCuentaID = ctlDet.GetID
                clspp.EliminarXDetalleCuentaID1("ordenes express anular mesa", _meseroIDlogged)

            Next
            ' The table is released and the screen reset only after every row has been processed.
            ctlVis.Ocupar1(False)
            reiniciarCuenta()
        End If
        txtMesa.Focus()




    End Sub

    ''' <summary>
    ''' Prints a cancellation slip for one product when chbImprimir is checked. The printer comes
    ''' from the chain product, product type, printer ID, physical name; an empty name skips
    ''' printing silently.
    ''' </summary>
    Sub Anular(ByVal Cant As Integer, ByVal ProductoID As Integer)
        If chbImprimir.Checked = False Then Exit Sub

        Dim ctlImp As New ctlImpresoras
        Dim ctlProd As New ctlProductos
        ctlProd.SetProductoID(ProductoID)
        Dim clsProd As clsProductos
        clsProd = ctlProd.LlenarClase
        ctlProd.setTipoProductos(CInt(ctlProd.getProductoTipoProductoID))
        Dim clsTProd As clsTiposProductos
        clsTProd = ctlProd.LlenarClaseTiposProductos()
        ctlImp.SetImpresora(clsTProd._ImpresoraID)
        Dim Nombre_Impresora_Estacion As String
        Nombre_Impresora_Estacion = ctlImp.devolverNombreFisicoPorID

        Dim foundPrinter As Boolean = False
        If Nombre_Impresora_Estacion.Length = 0 Then Exit Sub
        Dim myPrinter As New PrinterClass(System.Windows.Forms.Application.StartupPath, Nombre_Impresora_Estacion, foundPrinter, "Welravio Borrar")
        If Not foundPrinter Then
            MsgBox("No puedo encontrar la impresora " & Nombre_Impresora_Estacion)
            Exit Sub

        End If

        With myPrinter
            .AlignCenter()
            ' Style el18bar prints with smaller fonts and labels the date, while other styles use
            ' the largest title font.
            If gStyleBoliches1 = styleBolichesId.el18bar Then
                .BigFont()
            Else
                .MaxFont()
            End If
            .Bold = True
            .WriteLine("PEDIDO ANULADO")
            .GotoSixth(1)
            If gStyleBoliches1 = styleBolichesId.el18bar Then
                .NormalFont()
                .WriteLine("Fecha:" & Date.Now.ToString)

            Else
                .NormalBiggerFont()
                .WriteLine(Date.Now.ToString)
            End If
            .DrawLine()
            .BigFont()
            .GotoSixth(1)
            .WriteChars("")
            .GotoSixth(1)
            ' The quantity goes in column 1 and the product name in column 2 on both the header
            ' and the item line.
            .WriteChars("Cant.")
            .GotoSixth(2)
            .WriteChars("Descripcion")
            .WriteLine("")
            .DrawLine()
            .BigFont()
            .GotoSixth(1)
            .WriteChars(Cant)
            .GotoSixth(2)
            .WriteChars(clsProd._Nombre)
            .WriteLine("")
            .BigFont()
            .DrawLine()

            .GotoSixth(1)
            ' The table line is left off when gComidaRapida is True.
            If gComidaRapida = False Then
                .WriteChars("Mesa: " & txtMesa.Text)
                .WriteLine("")

            End If
            .CutPaper()
            .EndDoc()
        End With


    End Sub
    Private Sub cboCliente_Leave(sender As Object, e As System.EventArgs) Handles cboCliente.Leave
        txtProducto.Focus()

    End Sub
    Private Sub butUnir_Click(sender As System.Object, e As System.EventArgs) Handles butUnir.Click
        unirMesas()
    End Sub
    ''' <summary>
    ''' Public and checks butUnir.Visible itself, so callers other than the button cannot join
    ''' tables while the button is hidden.
    ''' </summary>
    Public Sub unirMesas()
        If butUnir.Visible = False Then
            Exit Sub
        End If
        If txtMesa.Tag = 0 Then
            MsgBox("Escoja la mesa inicial")
            Exit Sub
        End If
        Dim frmt As New frmTecladoNumerico1
        frmt.GroupBox1.Visible = False
        frmt.ShowDialog(Me)
        ' Any non-numeric entry, including an empty one from a cancelled keypad, ends the join
        ' without changes.
        If Not IsNumeric(frmt._Observaciones) Then
            Exit Sub
        End If

        Dim mesanro As Integer = CInt(frmt._Observaciones)
        Dim ctlm As New ctlMesas
        Dim codmm As Double = 0
        ctlm.DevolverCodigoMesa(CInt(txtMesa.Tag), codmm)

        ' Entering the current table's own code does nothing.
        If codmm = mesanro Then

            Exit Sub
        End If
        If mesanro > 0 Then

            Dim resp As Microsoft.VisualBasic.MsgBoxResult
            resp = MsgBox("Desea unir con la " & mesanro & "?", MsgBoxStyle.YesNo, " Unir ")
            If resp = MsgBoxResult.Yes Then


                Dim ctlV As New ctlVisitas
                ctlV.ToReturnLastVisitaActivaByMesaCodigo1(mesanro)
                ' Both tables already sharing one visit means they are joined, so nothing is
                ' merged again.
                If ctlVis.GetID = ctlV.GetID Then
                    Exit Sub
                End If
                ' The merge is called on the target table's visit and receives the current visit's
                ' ID; the current table is then reloaded and the table list refreshed.
                ctlV.juntarCuentas(ctlVis.GetID)
                buscar(txtMesa.Tag, ctlVis.GetID, False)
                recargarMesas()
                Dim as1 As New clsLogg
                as1.Insertar("Juntar Cuentas", "Mesa " & lblMesa.Text & "/" & ctlVis.GetID & " " & "se junto con  " & mesanro & "/" & ctlV.GetID, _meseroIDlogged)
                lblMesero.Text += "-" & mesanro

                ' The table Tag is saved before focusing txtMesa and written back after, so the
                ' selected table survives any handler run by the focus change.
                Dim tagmesa As Integer
                tagmesa = CInt(txtMesa.Tag)
                txtMesa.Focus()
                txtMesa.Tag = tagmesa
            End If


        End If

    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        recargarMesas()

    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        If cargando Then Exit Sub
        ' The splitter position is saved as soon as it moves, and not only when the form closes.
        My.Settings.SettingSplitterWidth = SplitContainer1.SplitterDistance
        My.Settings.Save()

    End Sub

#Region "Formularios"


#End Region


#Region "Funciones"

    Private Sub chbRecoge_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbRecoge.CheckedChanged

        ' Only for style bolicheMkt; rows for product 2 are removed before the takeaway mode is
        ' set and CalcularRecipienteLlevar runs.
        If gStyleBoliches1 = styleBolichesId.bolicheMkt Then
            Dim I As Integer = 0
            While I <= dgvPedido.RowCount - 1
                If dgvPedido.Rows.Item(I).Cells("ProductoID").Value = 2 Then
                    dgvPedido.Rows.RemoveAt(I)
                Else
                    I = I + 1
                End If
            End While
            ' Checked sets mode 2 and clears chbEnMesa; unchecked sets 1 when chbEnMesa is also
            ' clear, otherwise 0.
            If chbRecoge.Checked Then
                chbEnMesa.Checked = False

                ctlVis.setParaLlevarID(2)
            Else
                If Not chbEnMesa.Checked Then
                    ctlVis.setParaLlevarID(1)

                Else
                    ctlVis.setParaLlevarID(0)
                End If

            End If
            CalcularRecipienteLlevar()

        End If

    End Sub


    Private Sub dgvPedido_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPedido.CellDoubleClick
        If gStyleBoliches1 = styleBolichesId.bolicheMkt Then

            If e.RowIndex < 0 Then Exit Sub
            Try
                Dim grid As New DataGridView
                grid = sender
                Dim Productos As New ctlProductos
                Dim strproductos As String = ""
                Dim indivProd As String = ""

                Dim iconos As String = ""
                ' Reads ProductosCombo one character at a time, ignoring spaces. A '-' ends a
                ' product ID, whose name is appended; a ',' ends a number, which is appended with
                ' a line break. For "12-3," this shows product 12's name followed by " - 3".
                If (grid.Rows(e.RowIndex).Cells("ProductosCombo").Value.ToString.Length) > 0 Then
                    strproductos = grid.Rows(e.RowIndex).Cells("ProductosCombo").Value

                    For i = 0 To strproductos.Length - 1
                        If strproductos(i) = "-" Then
                            Productos.SetProductoID(CInt(indivProd))
                            Productos.cargarDatosSinStock(_TipoEnvio)

                            iconos += " " & Productos.getNombre
                            indivProd = ""
                        ElseIf strproductos(i) = "," Then
                            iconos += " - " & indivProd & vbCrLf
                            indivProd = ""
                        ElseIf strproductos(i) <> " " Then
                            indivProd += strproductos(i)
                        End If
                    Next
                    ' Whatever follows the last separator is appended at the end of the message.
                    MsgBox(iconos & " - " & indivProd)
                End If

            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub TxtObservacionMesa_Leave(sender As System.Object, e As System.EventArgs) Handles TxtObservacionMesa.Leave
        If gStyleBoliches1 = styleBolichesId.el21 Then
            ' Only for style el21, leaving the field saves the observation on the visit together
            ' with the current table and waiter.
            ctlVis.Save(Now, ctlMes.GetID, 0, 0, 0, TxtObservacionMesa.Text, ctlMese.GetMeseroID)

        End If

    End Sub

    Private Sub TxtObservacionMesa_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtObservacionMesa.KeyPress
        ' Mirrors the table observation into txtObs as keys are pressed.
        txtObs.Text = TxtObservacionMesa.Text

    End Sub

    Private Sub butCambiarMontoDelivery_Click(sender As System.Object, e As System.EventArgs) Handles butCambiarMontoDelivery.Click
        Dim ka As New frmTecladoNumerico1
        ka.txtCodigo.Text = ""
        ka.ShowDialog(Me)

        txtMontoDelivery.Text = ka._Observaciones
        Dim ctlp As New ctlParaLLevar
        ctlp.SetParaLlevarID(ctlVis.GetParaLlevarID)
        ' An empty keypad result stores a delivery amount of 0; otherwise the typed number is
        ' stored on the visit's ParaLlevar record.
        If txtMontoDelivery.Text.Length = 0 Then
            ctlp.UpdateMontoDelivery(0)
        Else
            ctlp.UpdateMontoDelivery(CDbl(txtMontoDelivery.Text))

        End If


    End Sub

    Private Sub txtMesa_Leave(sender As System.Object, e As System.EventArgs) Handles txtMesa.Leave

        ' On a cash station for Quabelia or bolicheMkt, clearing the table number keeps the
        ' current account. Elsewhere it resets the account.
        If (gStyleBoliches1 = styleBolichesId.Quabelia Or gStyleBoliches1 = styleBolichesId.bolicheMkt) And My.Settings.SettingEsCaja Then

        Else
            If txtMesa.Text = "" Then
                reiniciarCuenta()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Opens the notes editor filled with the current notes and writes its result back.
    ''' </summary>
    Private Sub ButtonAdv1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdv1.Click
        Dim frmt As New frmObservacionesPedido
        frmt.txtCodigo.Text = txtNotas.Text
        frmt.ShowDialog(Me)
        txtNotas.Text = frmt._Observaciones
        txtNotas.Focus()

    End Sub
#End Region

End Class
