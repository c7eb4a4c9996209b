' Loads a customer's outstanding charges into two grids and settles the whole bill.
' buscarDeudaVisita fills only dgvDetalle from a visit. buscarDeudaClienteID fills dgvDetalle and
' also a per-account grid, dgvCuenta, and chooses where the customer's name comes from by the
' configured style. Either search must run before the user edits the grids, and each call rebuilds
' the grid columns from scratch. butPagoTotal reads the form's ctlVis, clienteID, _meseroID1 and
' txtTotal, which none of these methods set, and closes the form only when the payment call
' returns True.
Imports System.ComponentModel
Imports ControlConsumoLib.BD
Partial Public Class frmPagoParcial
    Inherits System.Windows.Forms.Form

    Public Sub buscarDeudaVisita(ByVal visitaID As Integer)

        ' Clearing the columns first lets the grids regenerate them from the new DataSource, so
        ' columns from a previous search are not kept.
        dgvDetalle.Columns.Clear()
        dgvCuenta.Columns.Clear()

        dgvDetalle.DataSource = PonerdeUltimoelServicio(ctlDet.ToReturnDetalleCuentaFromVisitaID(visitaID))
        ' Each column named here must exist in the returned table, because indexing a missing name
        ' yields no column and setting Visible on it then fails.
        dgvDetalle.Columns("ID").Visible = False
        dgvDetalle.Columns("ProductoID").Visible = False

        dgvDetalle.Columns("VisitaID").Visible = False
        dgvDetalle.Columns("Change1").Visible = False

        dgvDetalle.Columns("Pago").HeaderText = "Pagando"
        dgvDetalle.Columns("Precio").Visible = False

        With dgvDetalle
            .AutoSize = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .ColumnHeadersHeight = 40
            .AllowUserToAddRows = False
            .RowHeadersVisible = False


            ' Every column is locked first, and the four editable columns are reopened after the
            ' loop. Reopening them earlier would be undone by this loop.
            For c As Integer = 0 To .ColumnCount - 1
                .Columns(c).ReadOnly = True
                If Not .Columns.Item(c).ValueType Is Nothing Then
                    ' The check matches any type name containing "Int" (Int16, Int32, Int64 and
                    ' the unsigned ones). The pattern groups thousands, so 1234567 shows as
                    ' 1,234,567 with the culture's separator.
                    If .Columns.Item(c).ValueType.Name.ToString.Contains("Int") Then
                        .Columns.Item(c).DefaultCellStyle.Format = "###,###,##0"
                        .Columns.Item(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns.Item(c).ValueType.Name = "Double" Or .Columns.Item(c).ValueType.Name = "Decimal" Then
                        ' Shows up to two decimals and drops trailing zeros: 1234.5 shows as
                        ' 1,234.5 and 0.25 as 0.25.
                        .Columns.Item(c).DefaultCellStyle.Format = "###,###,##0.##"
                        .Columns.Item(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next

            .Columns("Pago").ReadOnly = False
            .Columns("Debe").ReadOnly = False
            .Columns("Cerrada").ReadOnly = False
            .Columns("Comentarios").ReadOnly = False
            .Columns("Comentarios").HeaderText = "Obs"
        End With

    End Sub
    Public Sub buscarDeudaClienteID(ByVal ClienteID1 As Integer)

        'PARA EL PAGO DE API SALON
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.SalonVelnoVio Or ConfigToptech.configuration.gStyleBoliches1 = 198 Then
            ' The SalonVelnoVio style fills name and surname through ctlClientes_NT. Style 198
            ' reads them straight from Clientes.
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.SalonVelnoVio Then
                Dim Grupo As String
                Grupo = ""
                Dim ctlClientes_NT1 = New ctlClientes_NT
                ctlClientes_NT1.setClienteID(ClienteID1)
                ' In this style the name goes into txtMesa and the surname into txtDescripcion.
                ' The labels below are renamed to match.
                ctlClientes_NT1.DevolverInfoBasica(txtMesa.Text, txtDescripcion.Text, Grupo)
            Else
                Dim table As DataTable = ControlConsumoLib.BD.ConsultaVer("Select Nombre, Apellidos from Clientes where ID= " & ClienteID1)
                ' When no client row matches, both boxes are cleared so a previous customer's name
                ' does not remain.
                If table.Rows.Count > 0 Then
                    txtMesa.Text = table.Rows(0)("Nombre")
                    txtDescripcion.Text = table.Rows(0)("Apellidos")
                Else
                    txtMesa.Text = ""
                    txtDescripcion.Text = ""
                End If
            End If

            lblMesa.Text = "Nombre"
            lblApellido.Text = "Apellido"
            dgvDetalle.Columns.Clear()
            dgvCuenta.Columns.Clear()
            ' Unlike the visit search and the other branch, this branch does not hide ProductoID.
            dgvDetalle.DataSource = PonerdeUltimoelServicio(ctlDet.ToReturnDetalleCuentaFromClienteWithChangeDeuda(ClienteID1))
            dgvDetalle.Columns("ID").Visible = False
            dgvDetalle.Columns("Change1").Visible = False
            dgvDetalle.Columns("VisitaID").Visible = False

            dgvDetalle.Columns("Pago").HeaderText = "Pagando"
            dgvDetalle.Columns("Precio").Visible = False

            Dim table3 = ctlCuen.DevolverCuentaCliente(ClienteID1)
            Dim newColumn = New DataColumn
            ' Adding a Boolean column before binding makes the grid generate a checkbox column.
            ' New rows start with no value in it.
            newColumn.DataType = System.Type.GetType("System.Boolean")
            newColumn.ColumnName = "Pagar"
            table3.Columns.Add(newColumn)
            dgvCuenta.DataSource = table3



        Else

            Dim ctlCliente1 As New ControlConsumoLib.ctlClientes

            ctlCliente1.SetID(ClienteID1)
            ctlCliente1.getClientInfoByID(txtCliente.Text, txtDescripcion.Text)
            ' Only this branch uses and shows txtCliente for the name. The SalonVelnoVio and 198
            ' styles put the name in txtMesa instead.
            txtCliente.Visible = True
            lblMesa.Text = "Nombre"
            lblApellido.Text = "Apellido"
            dgvDetalle.Columns.Clear()
            dgvCuenta.Columns.Clear()

            dgvDetalle.DataSource = PonerdeUltimoelServicio(ctlDet.ToReturnDetalleCuentaFromClienteWithChangeDeuda(ClienteID1))
            dgvDetalle.Columns("ID").Visible = False
            dgvDetalle.Columns("ProductoID").Visible = False
            dgvDetalle.Columns("Change1").Visible = False

            dgvDetalle.Columns("Pago").HeaderText = "Pagando"

            dgvDetalle.Columns("VisitaID").Visible = False

            dgvDetalle.Columns("Precio").Visible = False

            Dim table3 = ctlCuen.DevolverCuentaCliente(ClienteID1)
            Dim newColumn = New DataColumn
            newColumn.DataType = System.Type.GetType("System.Boolean")
            newColumn.ColumnName = "Pagar"
            table3.Columns.Add(newColumn)
            dgvCuenta.DataSource = table3

        End If

        'FORMATEAR GRIDS
        With dgvDetalle
            .AutoSize = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .ColumnHeadersHeight = 40
            .AllowUserToAddRows = False
            .RowHeadersVisible = False


            ' Same locking and number formatting as the visit search. The four payment-related
            ' columns are again reopened after the loop.
            For c As Integer = 0 To .ColumnCount - 1
                .Columns(c).ReadOnly = True
                If Not .Columns.Item(c).ValueType Is Nothing Then
                    If .Columns.Item(c).ValueType.Name.ToString.Contains("Int") Then
                        .Columns.Item(c).DefaultCellStyle.Format = "###,###,##0"
                        .Columns.Item(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns.Item(c).ValueType.Name = "Double" Or .Columns.Item(c).ValueType.Name = "Decimal" Then
                        .Columns.Item(c).DefaultCellStyle.Format = "###,###,##0.##"
                        .Columns.Item(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next

            .Columns("Pago").ReadOnly = False
            .Columns("Debe").ReadOnly = False
            .Columns("Cerrada").ReadOnly = False
            .Columns("Comentarios").ReadOnly = False
        End With

        With dgvCuenta
            .AutoSize = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .ColumnHeadersHeight = 40
            .AllowUserToAddRows = False
            .RowHeadersVisible = False


            ' dgvCuenta gets the same formatting pass, so the added Pagar column is locked here
            ' too and has to be reopened below.
            For c As Integer = 0 To .ColumnCount - 1
                .Columns(c).ReadOnly = True
                If Not .Columns.Item(c).ValueType Is Nothing Then
                    If .Columns.Item(c).ValueType.Name.ToString.Contains("Int") Then
                        .Columns.Item(c).DefaultCellStyle.Format = "###,###,##0"
                        .Columns.Item(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns.Item(c).ValueType.Name = "Double" Or .Columns.Item(c).ValueType.Name = "Decimal" Then
                        .Columns.Item(c).DefaultCellStyle.Format = "###,###,##0.##"
                        .Columns.Item(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
            .Columns("Pagar").ReadOnly = False
            ' After the grid itself is made editable, Fecha, Cuenta and Deuda are explicitly
            ' locked again and Pagar is reopened. This leaves the checkbox as the only editable
            ' column among these four.
            .ReadOnly = False
            .Columns("Fecha").ReadOnly = True
            .Columns("Cuenta").ReadOnly = True
            .Columns("Deuda").ReadOnly = True
            .Columns("Pagar").ReadOnly = False

        End With

    End Sub

    ''' <summary>
    ''' Runs for every dgvDetalle cell as it is painted. When DetalleDeuda is set, no formatting is
    ''' applied.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvDetalle.CellFormatting

        If DetalleDeuda Then

        Else

            If dgvDetalle.Columns(e.ColumnIndex).Name = "HoraPago" Then
                ' The "t" pattern keeps only the short time, so a payment at 14:30 shows without
                ' its date, in the current culture's time format.
                e.Value = String.Format("{0:t}", e.Value)
            End If

        End If
    End Sub

    Private Sub butPagoTotal_Click(sender As Object, e As EventArgs) Handles butPagoTotal.Click
        Dim TipoCambioID As Integer = 1
        ' The default of 1 is always replaced by the combo's selected value.
        TipoCambioID = cboCuentas.SelectedValue
        'PEDIR UNA TARJETA PARA GUARDAR EN CASO DE PAGO----
        Dim primerosDigitos = ""
        Dim ultimosDigitos = ""
        Dim ctlcuentas = New ControlConsumoLib.ctlCuentas
        ' Card digits are requested only when the selected method is a card and electronic
        ' invoicing is configured. Otherwise both digit strings stay empty.
        If ctlcuentas.esTarjetaMetodoPagoSIN(CInt(cboCuentas.SelectedValue)) Then
            If ConfigToptech.configuration.gTipoFacturacion = ConfigToptech.configuration.gTipoFacturacionID.FACTURACION_ELECTRONICA Then
                primerosDigitos = InputBox("Primeros 4 numeros de tarjeta")
                ' Cancelling InputBox returns an empty string, whose length 0 fails this check and
                ' aborts the payment. The length is checked but not whether the input is digits.
                If primerosDigitos.Length <> 4 Then
                    MsgBox("Es obligatorio especificar el nro de la tarjeta")
                    Exit Sub
                End If
                ultimosDigitos = InputBox("Ultimos 4 numeros de tarjeta")
                If ultimosDigitos.Length <> 4 Then
                    MsgBox("Es obligatorio especificar el nro de la tarjeta")
                    Exit Sub
                End If
            End If
        End If

        If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID, Convert.ToDouble(txtTotal.Text), TipoCambioID, clienteID, 0, _meseroID1, False, My.Computer.Name, primerosDigitos + "00000000" + ultimosDigitos) Then
            Me.Close()
        End If

    End Sub

    Private Sub dgvDetalle_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvDetalle.CellBeginEdit
        ' Entering edit mode on any cell sets the row's hidden Change1 to "1". This happens even
        ' if the edit is then cancelled or leaves the value unchanged.
        dgvDetalle.Rows(e.RowIndex).Cells("Change1").Value = "1"

        If dgvDetalle.Columns(dgvDetalle.CurrentCell.ColumnIndex).Name = "Pago" Or dgvDetalle.Columns(dgvDetalle.CurrentCell.ColumnIndex).Name = "Debe" Then

        End If
    End Sub
End Class
