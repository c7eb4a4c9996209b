Imports ControlConsumoLib

''' <summary>
''' Money movements of the cash accounts between two dates: this PC's, or every PC's with Todo.
''' Nuevo and Modificar open frmEntMovimientos.
''' </summary>
Public Class frmMovimientos
    Inherits FrmAheredar2

    Private ReadOnly ctlMov As New ctlMovimientos

    Private Sub frmMovimientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpDesdeDate.Value = Today
        ' The end is today plus one day, 23 h and 59 min, that is the end of tomorrow, so today's
        ' movements fall inside the range.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59)
        Text = "Movimientos"
        loadGrid()
    End Sub

    Public Overrides Sub loadGrid()
        Dim dv As New DataView(ctlMov.devolverMovimientosXFechas(dtpDesdeDate.Value, dtpHastaDate.Value))
        ' The PC filter runs on the DataView, not in SQL; each ' in the computer name is doubled
        ' so the filter expression stays valid.
        If Not chbtodo.Checked Then dv.RowFilter = "PC = '" & My.Computer.Name.Replace("'", "''") & "'"
        dgvGrilla.DataSource = dv
        BindingNavigatorCountItem.Text = "# " & dv.Count
        dgvGrilla.Columns("MovimientoID").Visible = False
        dgvGrilla.Columns("Monto").DefaultCellStyle = ColumnaDecimal.DefaultCellStyle
    End Sub

    Public Overrides Sub Insertar()
        Dim frm As New frmEntMovimientos
        frm.Text = "Insertar Movimiento"
        Dim tc As New clsTipoCambio
        ' The arguments follow the order Abrir uses: ID 0, now, amount 0, empty texts, TurnoID 0,
        ' GastoID flag False, the current exchange rate and the Bolivianos account.
        frm.CargarDatos(0, Now, 0, "", "", 0, False, tc.returnTipoCambio, ctlCuentas.CuentaID.Bolivianos)
        frm.ShowDialog()
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        Abrir("Modificar Movimiento")
        ' Only Modificar reloads after the dialog; Ver leaves the grid as it was.
        loadGrid()
    End Sub

    Public Overrides Sub Ver()
        Abrir("Ver Movimiento")
    End Sub

    Private Sub Abrir(titulo As String)
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim fila As DataGridViewRow = dgvGrilla.CurrentRow
        ' Rows(0) needs a Movimientos row with the selected ID; an empty result throws here.
        Dim mov As DataRow = BD.ConsultaVer("SELECT CuentaID, GastoID, TurnoID FROM Movimientos WHERE MovimientoID=@id", New Dictionary(Of String, Object) From {{"@id", fila.Cells("MovimientoID").Value}}).Rows(0)
        Dim frm As New frmEntMovimientos
        frm.Text = titulo
        ' NZ puts defaults in place of nulls: empty texts, exchange rate 1, TurnoID and CuentaID
        ' 0. The GastoID flag is True only when GastoID > 0.
        frm.CargarDatos(fila.Cells("MovimientoID").Value, fila.Cells("Fecha").Value, fila.Cells("Monto").Value, VariableGeneral.NZ(fila.Cells("Descripcion").Value, ""), VariableGeneral.NZ(fila.Cells("Observacion").Value, ""),
                        VariableGeneral.NZ(mov("TurnoID"), 0), VariableGeneral.NZ(mov("GastoID"), 0) > 0, VariableGeneral.NZ(fila.Cells("TipoCambio").Value, 1), VariableGeneral.NZ(mov("CuentaID"), 0))
        frm.ShowDialog()
    End Sub

    Private Sub DgvGrillaMouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' Modificar takes precedence over Ver; with both buttons hidden, a double-click does
        ' nothing.
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If
    End Sub

    Private Sub chbtodo_CheckedChanged(sender As Object, e As EventArgs) Handles chbtodo.CheckedChanged
        loadGrid()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        loadGrid()
    End Sub

End Class
