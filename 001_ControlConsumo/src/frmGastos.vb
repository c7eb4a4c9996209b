' Lists expense records for a date range in a read-only grid and provides insert, modify, view and
' delete by overriding the base form's action hooks. loadGrid asks the ctlGastos controller for
' the range, binds the returned DataTable, updates the row counter and then sets column
' visibility, headers and number formats. Insert, modify and view open a modal frmEntGastos filled
' through CargarDatos, and insert and modify reload the grid once the dialog closes. Delete
' confirms, hands the selected ID to the controller and reloads. _MeseroID travels into every
' dialog and into the expense-types form.
Imports ControlConsumoLib

Public Class frmGastos
    Inherits FrmAheredar2

    ''' <summary>
    ''' One controller instance serves both queries and deletes; deleting is two calls on it,
    ''' SetGastoID then EliminarGasto, so the ID must be set first.
    ''' </summary>
    Private ReadOnly ctlGas As New ctlGastos()
    Private flagCreoColumna As Boolean = False

    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer

    Private Sub frmGastos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpDesdeDate.Value = Today
        ' The upper bound is not the end of today: starting at 00:00 today it becomes tomorrow
        ' 23:59:00.059, so the default range covers today and tomorrow.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddMilliseconds(59)
        Text = "Gastos"
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
        loadGrid()
    End Sub

    Private Sub dgvGrilla_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvGrilla.DataSourceChanged
    End Sub

    Public Overrides Sub loadGrid()
        Dim dt As DataTable = ctlGas.DevolverGastosFecha(dtpDesdeDate.Value, dtpHastaDate.Value)
        filterManager.ActivateAllFilters(False)
        dgvGrilla.DataSource = dt
        If dt Is Nothing Then
            BindingNavigatorCountItem.Text = "# " & "0"
        Else
            BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
        End If
        dgvGrilla.ReadOnly = True
        ' Columns are looked up by name, so the DataTable must contain every column named below.
        ' GastoID is hidden but still read by Modificar and Ver.
        dgvGrilla.Columns("GastoID").Visible = False
        dgvGrilla.Columns("GastoID").DefaultCellStyle = ColumnaMiles.DefaultCellStyle
        dgvGrilla.Columns("FechaSalida").Visible = True
        dgvGrilla.Columns("FechaSalida").DefaultCellStyle = ColumnaDerecha.DefaultCellStyle
        dgvGrilla.Columns("FechaProgramada").Visible = True
        dgvGrilla.Columns("FechaProgramada").DefaultCellStyle = ColumnaDerecha.DefaultCellStyle
        dgvGrilla.Columns("TipoCambio").Visible = True
        ' These lines come after the Visible = True settings above, so for the two configured
        ' style values they override them and hide five columns.
        If ConfigToptech.configuration.gStyleBoliches1 = 268 Or ConfigToptech.configuration.gStyleBoliches1 = 389 Then
            dgvGrilla.Columns("FechaProgramada").Visible = False
            dgvGrilla.Columns("Maquina").Visible = False
            dgvGrilla.Columns("TipoCambio").Visible = False
            dgvGrilla.Columns("Familia").Visible = False
            dgvGrilla.Columns("Tipo_Gasto").Visible = False
        End If
        dgvGrilla.Columns("ProveedorId").Visible = False
        dgvGrilla.Columns("Monto").Visible = True
        dgvGrilla.Columns("Monto").HeaderText = "Monto (Bs)"
        dgvGrilla.Columns("Monto").DefaultCellStyle = ColumnaDecimal.DefaultCellStyle
        dgvGrilla.Columns("RecibiFactura").Visible = True
        dgvGrilla.Columns("RecibiFactura").HeaderText = "Recibi Factura"
        dgvGrilla.Columns("FechaSalida").HeaderText = "Fecha Pagada"
        dgvGrilla.Columns("FechaProgramada").HeaderText = "Fecha Programada"
        dgvGrilla.Columns("Gasto").HeaderText = "Gastos"
        dgvGrilla.Columns("Observacion").Visible = True
        dgvGrilla.Columns("Gasto").Visible = True
        dgvGrilla.Columns("Gasto").DefaultCellStyle = ColumnaMiles.DefaultCellStyle
        dgvGrilla.Columns("CuentaID").Visible = False
        dgvGrilla.Columns("Compra1").Visible = True
        dgvGrilla.Columns("Compra1").HeaderText = "Compras"

        dgvGrilla.Columns("CompraID").Visible = False

        ' This pass runs last, so its Format and Alignment win for numeric columns. Any type name
        ' containing "Int" gets a thousands mask, so 1234567 shows as 1,234,567, and a value of 0
        ' shows blank because the mask has only # digits. Double and Decimal keep up to two
        ' decimals.
        With dgvGrilla
            For col As Integer = 0 To .ColumnCount - 1
                If Not .Columns(col).ValueType Is Nothing Then
                    If .Columns(col).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(col).DefaultCellStyle.Format = "###,###,###" : .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns(col).ValueType.Name = "Double" Or .Columns(col).ValueType.Name = "Decimal" Then
                        .Columns(col).DefaultCellStyle.Format = "###,###,###.##" : .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        End With

    End Sub

    Public Overrides Sub Insertar()
        Dim frmG As frmEntGastos = New frmEntGastos

        frmG.Text = "Insertar Gastos"
        ' Arguments follow the same order as in Modificar: no row, GastoID 0, both dates Now with
        ' only the paid date flagged as set, amount 0, the current user, and exchange rate 1.
        frmG.CargarDatos(0, 0, Now, Now, True, False, 0, False, "", 0, 0, _MeseroID, 0, False, 1, 0)

        frmG.ShowDialog()
        ' ShowDialog blocks until the entry form closes, so this reload picks up whatever it
        ' saved.
        loadGrid()

    End Sub

    Public Overrides Sub Modificar()
        If dgvGrilla.Rows.Count > 0 Then
            ' Row and column are captured before the reload so the same cell can be reselected
            ' afterwards. This assumes the row keeps its position in the refreshed data.
            Dim Fi As Integer = dgvGrilla.CurrentRow.Index
            Dim Ci As Integer = dgvGrilla.CurrentCell.ColumnIndex
            If Fi >= 0 Then
                Dim frmG As frmEntGastos = New frmEntGastos
                frmG.Text = "Modificar Gastos"
                ' A DBNull cell falls back to a default. Dates fall back to Today, and the two
                ' following flags tell the dialog whether each date really existed.
                frmG.CargarDatos(Fi, If(IsDBNull(dgvGrilla.Rows(Fi).Cells("GastoID").Value), 0, dgvGrilla.Rows(Fi).Cells("GastoID").Value), If(IsDBNull(dgvGrilla.Rows(Fi).Cells("FechaSalida").Value), Today, dgvGrilla.Rows(Fi).Cells("FechaSalida").Value), If(IsDBNull(dgvGrilla.Rows(Fi).Cells("FechaProgramada").Value), Today, dgvGrilla.Rows(Fi).Cells("FechaProgramada").Value),
                    Not (IsDBNull(dgvGrilla.Rows(Fi).Cells("FechaSalida").Value)), Not (IsDBNull(dgvGrilla.Rows(Fi).Cells("FechaProgramada").Value)),
                    If(IsDBNull(dgvGrilla.Rows(Fi).Cells("Monto").Value), 0, dgvGrilla.Rows(Fi).Cells("Monto").Value),
                    If(IsDBNull(dgvGrilla.Rows(Fi).Cells("recibifactura").Value), 0, dgvGrilla.Rows(Fi).Cells("recibifactura").Value),
                    If(IsDBNull(dgvGrilla.Rows(Fi).Cells("Observacion").Value), 0, dgvGrilla.Rows(Fi).Cells("Observacion").Value),
                    If(IsDBNull(dgvGrilla.Rows(Fi).Cells("Gasto").Value), 0, dgvGrilla.Rows(Fi).Cells("Gasto").Value),
                    If(IsDBNull(dgvGrilla.Rows(Fi).Cells("CompraID").Value), 0, dgvGrilla.Rows(Fi).Cells("CompraID").Value), _MeseroID, If(IsDBNull(dgvGrilla.Rows(Fi).Cells("CuentaID").Value), 0, dgvGrilla.Rows(Fi).Cells("CuentaID").Value), False, If(IsDBNull(dgvGrilla.Rows(Fi).Cells("TipoCambio").Value), 0, dgvGrilla.Rows(Fi).Cells("TipoCambio").Value), If(IsDBNull(dgvGrilla.Rows(Fi).Cells("ProveedorID").Value), 0, dgvGrilla.Rows(Fi).Cells("ProveedorID").Value))

                frmG.ShowDialog()
                loadGrid()

                ' The cell is restored by index into the freshly bound rows, not by GastoID.
                dgvGrilla.CurrentCell = dgvGrilla.Rows(Fi).Cells(Ci)
            Else
                MsgBox("Seleccione alguna celda")
            End If
        End If
    End Sub

    Public Overrides Sub Ver()
        If dgvGrilla.CurrentRow Is Nothing Then Return
        Dim Fi As Integer = dgvGrilla.CurrentRow.Index

        If Fi >= 0 Then
            Dim frmG As frmEntGastos = New frmEntGastos
            frmG.Text = "Ver Gastos"
            ' This takes the same argument list as Modificar, but the grid is not reloaded
            ' afterwards, so view-only use leaves the data untouched.
            frmG.CargarDatos(Fi, If(IsDBNull(dgvGrilla.Rows(Fi).Cells("GastoID").Value), 0, dgvGrilla.Rows(Fi).Cells("GastoID").Value), If(IsDBNull(dgvGrilla.Rows(Fi).Cells("FechaSalida").Value), Today, dgvGrilla.Rows(Fi).Cells("FechaSalida").Value), If(IsDBNull(dgvGrilla.Rows(Fi).Cells("FechaProgramada").Value), Today, dgvGrilla.Rows(Fi).Cells("FechaProgramada").Value),
                   Not (IsDBNull(dgvGrilla.Rows(Fi).Cells("FechaSalida").Value)), Not (IsDBNull(dgvGrilla.Rows(Fi).Cells("FechaProgramada").Value)),
                   If(IsDBNull(dgvGrilla.Rows(Fi).Cells("Monto").Value), 0, dgvGrilla.Rows(Fi).Cells("Monto").Value),
                   If(IsDBNull(dgvGrilla.Rows(Fi).Cells("recibifactura").Value), 0, dgvGrilla.Rows(Fi).Cells("recibifactura").Value),
                   If(IsDBNull(dgvGrilla.Rows(Fi).Cells("Observacion").Value), 0, dgvGrilla.Rows(Fi).Cells("Observacion").Value),
                   If(IsDBNull(dgvGrilla.Rows(Fi).Cells("Gasto").Value), 0, dgvGrilla.Rows(Fi).Cells("Gasto").Value),
                   If(IsDBNull(dgvGrilla.Rows(Fi).Cells("CompraID").Value), 0, dgvGrilla.Rows(Fi).Cells("CompraID").Value), _MeseroID, If(IsDBNull(dgvGrilla.Rows(Fi).Cells("CuentaID").Value), 0, dgvGrilla.Rows(Fi).Cells("CuentaID").Value), False, If(IsDBNull(dgvGrilla.Rows(Fi).Cells("TipoCambio").Value), 0, dgvGrilla.Rows(Fi).Cells("TipoCambio").Value), If(IsDBNull(dgvGrilla.Rows(Fi).Cells("ProveedorID").Value), 0, dgvGrilla.Rows(Fi).Cells("ProveedorID").Value))
            frmG.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Public Overrides Sub Eliminar()
        If dgvGrilla.CurrentRow Is Nothing Then Return
        Dim Fi As Integer = dgvGrilla.CurrentRow.Index
        Dim Ci As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If Fi >= 0 Then

            Dim Answer As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If Answer = MsgBoxResult.Yes Then
                ' The ID is read by position, from the first cell, rather than by name, so it
                ' depends on GastoID being the first column of the query result.
                ctlGas.SetGastoID(dgvGrilla.Rows(Fi).Cells(0).Value)
                ctlGas.EliminarGasto()

                loadGrid()

                ' After the reload the row above the deleted one is selected. For example,
                ' deleting row 3 selects row 2. Deleting row 0 leaves the default selection.
                If Fi > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(Fi - 1).Cells(Ci)
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Private Sub DgvGrillaMouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' A double-click opens the editor only when the modify button is shown and otherwise falls
        ' back to read-only view, so it never offers more than the toolbar does.
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim formulario As New frmTiposGastos
        formulario._MeseroID = _MeseroID
        formulario._TipoUsuarioID = _TipoUsuarioID
        ' The types form is opened without ShowDialog, so this grid is not refreshed when it
        ' closes.
        formulario.Show()
    End Sub

    Private Sub chbtodo_CheckedChanged(sender As Object, e As EventArgs) Handles chbtodo.CheckedChanged
        ' loadGrid does not read the checkbox, so any change simply reruns the same date query
        ' with full column setup.
        loadGrid()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Binding directly skips loadGrid's counter and column setup. Unchecking triggers
        ' CheckedChanged, and with it a full loadGrid, only when the box was checked. Otherwise
        ' the grid keeps the unformatted columns.
        dgvGrilla.DataSource = ctlGas.DevolverGastosFecha(dtpDesdeDate.Value, dtpHastaDate.Value)
        chbtodo.Checked = False
    End Sub
End Class
