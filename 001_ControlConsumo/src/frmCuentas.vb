''' <summary>
''' Lists accounts in a grid and opens an entry dialog to insert, modify, view or delete them,
''' reloading the grid after changes. The Load handler binds the grid through loadGrid, then hides
''' and retitles columns, applies a predefined layout and sets number formats by column type.
''' loadGrid also reads the tip-invoicing setting into a checkbox, and the _loading flag keeps that
''' first assignment from being saved, since the checkbox handler writes the setting only after Load
''' ends. Modificar and Ver copy the current row's cells into the dialog, turning DBNull into 0, an
''' empty string or False.
''' </summary>
Public Class frmCuentas
    Private ReadOnly ctlCue As New ControlConsumoLib.ctlCuentas
    Dim _MeseroID As Integer, _TipoUsuarioID As Integer
    Public Sub ini_(ByVal MeseroID As Integer, ByVal TipoUsuarioID As Integer)

        _MeseroID = MeseroID
        _TipoUsuarioID = TipoUsuarioID
    End Sub

    Private Sub frmCuentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackColor = ControlConsumo.PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = ControlConsumo.PropiedadesGenerales.ColorFondo
        Me.Text = "Cuentas"
        ' The grid must be bound before the column settings below, because the named columns only
        ' exist once the DataTable is the data source.
        loadGrid()
        Me.dgvGrilla.ReadOnly = True
        Me.dgvGrilla.Columns("CuentaID").Visible = False
        Me.dgvGrilla.Columns("CuentaID").HeaderText = "CuentaID"

        Me.dgvGrilla.Columns("Nombre").Visible = True
        Me.dgvGrilla.Columns("Nombre").HeaderText = "Nombre"

        Me.dgvGrilla.Columns("Banco").Visible = True
        Me.dgvGrilla.Columns("Banco").HeaderText = "Deposito"

        Me.dgvGrilla.Columns("TipoCuenta").Visible = True
        Me.dgvGrilla.Columns("TipoCuenta").HeaderText = "Tipos Cuentas"

        Me.dgvGrilla.Columns("Nro").Visible = True
        Me.dgvGrilla.Columns("Nro").HeaderText = "Nro Cuentas"

        Me.dgvGrilla.Columns("Observacion").Visible = False
        Me.dgvGrilla.Columns("Observacion").HeaderText = "Observacion"

        Me.dgvGrilla.Columns("Activa").Visible = False
        Me.dgvGrilla.Columns("Activa").HeaderText = "Activa"

        Me.dgvGrilla.Columns("Moneda").Visible = True
        Me.dgvGrilla.Columns("Moneda").HeaderText = "Monedas"

        Me.dgvGrilla.Columns("EsDeposito").Visible = False

        Me.dgvGrilla.Columns("MEtodoPagoSIn").Visible = False

        Me.dgvGrilla.Columns("MontoTotal").Visible = True
        Me.dgvGrilla.Columns("MontoTotal").HeaderText = "Montos Total"

        ' With only # placeholders, 1234567.5 shows as 1,234,567.5 under a comma-grouping culture,
        ' and a zero amount shows as an empty cell.
        Me.dgvGrilla.Columns("MontoTotal").DefaultCellStyle.Format = "###,###,###.##"

        cargarGrillaPredefinida(dgvGeneral, Me.dgvGrilla)
        ' This pass runs last, so its format and centering apply to every numeric column whatever
        ' was set above.
        With dgvGrilla
            Dim x As Integer
            For x = 0 To .ColumnCount - 1
                ' Columns with no value type are skipped, since their type name cannot be read.
                If .Columns(x).ValueType IsNot Nothing Then
                    ' The substring test matches every type name containing Int, such as Int16,
                    ' Int32, Int64 and UInt32, which get whole-number grouping.
                    If .Columns(x).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(x).DefaultCellStyle.Format = "###,###,###"
                        .Columns(x).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Else
                        If .Columns(x).ValueType.Name = "Double" Or .Columns(x).ValueType.Name = "Decimal" Then
                            .Columns(x).DefaultCellStyle.Format = "###,###,###.##"
                            .Columns(x).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If
                End If
            Next
        End With
        ' Cleared only at the end of Load, so the CheckedChanged raised when loadGrid sets the
        ' checkbox is not saved back.
        _loading = False
    End Sub
    Public Overrides Sub loadGrid()

        Dim dtCuentas As DataTable = ctlCue.devolverCuentas("", "")
        dgvGrilla.DataSource = dtCuentas

        ' Para la propina carga en cfg.configuracion
        ' si se factura en conjunto 1 else 0
        Dim ctlCfg = New ControlConsumoLib.ctlConfiguraciones
        chbFacturarPropina.Checked = ctlCfg.devolverFacturarPropina

        ' A missing table still shows a zero count instead of failing on Rows.
        If dtCuentas Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & CStr(dtCuentas.Rows.Count)
        End If
    End Sub
    ''' <summary>
    ''' Starts True and stays True until Load finishes.
    ''' </summary>
    Dim _loading As Boolean = True
    ''' <summary>
    ''' After loading, each user toggle saves the setting at once, with no confirm step.
    ''' </summary>
    Private Sub chbDobleCuenta_CheckedChanged(sender As Object, e As EventArgs) Handles chbFacturarPropina.CheckedChanged
        If _loading = False Then
            Dim ctlCfg = New ControlConsumoLib.ctlConfiguraciones
            ctlCfg.GuardarFacturarPropina(chbFacturarPropina.Checked)
        End If
    End Sub

    Public Overrides Sub Insertar()
        With New frmEntCuentas

            .Text = "Insertar Cuentas"
            ' Arguments follow the same order as in Modificar, so a new account starts with
            ' CuentaID 0 and Activa True, with every other field empty, zero or False.
            .CargarDatos(0, "", "", "", 0, "", True, False, False, False, 0, False, False)
            .ShowDialog()
            ' Reloads after the dialog closes, whether or not anything was saved.
            loadGrid()
        End With
    End Sub
    Public Overrides Sub Modificar()
        Dim row, col As Integer

        row = dgvGrilla.CurrentRow.Index 'recupero la posicion de la fila seleccionada en la grilla
        col = dgvGrilla.CurrentCell.ColumnIndex 'recupero la posiciion de la columna seleccionada

        If row >= 0 Then
            With New frmEntCuentas
                .Text = "Modificar Cuentas"
                ' Each cell falls back to a typed default when it holds DBNull; column name
                ' lookups ignore case, so the differently capitalized MetodoPagoSin names reach
                ' the same column.
                .CargarDatos(If(IsDBNull(dgvGrilla.Rows(row).Cells("CuentaID").Value), 0, dgvGrilla.Rows(row).Cells("CuentaID").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Nombre").Value), "", dgvGrilla.Rows(row).Cells("Nombre").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Banco").Value), "", dgvGrilla.Rows(row).Cells("Banco").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("TipoCuenta").Value), "", dgvGrilla.Rows(row).Cells("TipoCuenta").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Nro").Value), 0, dgvGrilla.Rows(row).Cells("Nro").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Observacion").Value), "", dgvGrilla.Rows(row).Cells("Observacion").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Activa").Value), False, dgvGrilla.Rows(row).Cells("Activa").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Moneda").Value), False, dgvGrilla.Rows(row).Cells("Moneda").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("EsDeposito").Value), False, dgvGrilla.Rows(row).Cells("EsDeposito").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("EsGiftCard").Value), False, dgvGrilla.Rows(row).Cells("EsGiftCard").Value),
                              If(IsDBNull(dgvGrilla.Rows(row).Cells("MetodoPAgoSin").Value), False, dgvGrilla.Rows(row).Cells("MetodoPAgoSin").Value),
                              If(IsDBNull(dgvGrilla.Rows(row).Cells("EsAdmin").Value), False, dgvGrilla.Rows(row).Cells("EsAdmin").Value),
                              If(IsDBNull(dgvGrilla.Rows(row).Cells("FacturaObligatoria").Value), False, dgvGrilla.Rows(row).Cells("FacturaObligatoria").Value))
                .ShowDialog()
                loadGrid()
                ' Restores the cursor to the same row and column index, which points at the same
                ' account only if the reload keeps the row order.
                dgvGrilla.CurrentCell = dgvGrilla.Rows(row).Cells(col)
            End With
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Public Overrides Sub Ver()
        Dim row As Integer

        row = dgvGrilla.CurrentRow.Index 'recupero la posicion de la fila seleccionada en la grilla


        If row >= 0 Then
            With New frmEntCuentas
                .Text = "Ver Cuentas"
                .CargarDatos(If(IsDBNull(dgvGrilla.Rows(row).Cells("CuentaID").Value), 0, dgvGrilla.Rows(row).Cells("CuentaID").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Nombre").Value), "", dgvGrilla.Rows(row).Cells("Nombre").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Banco").Value), "", dgvGrilla.Rows(row).Cells("Banco").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("TipoCuenta").Value), "", dgvGrilla.Rows(row).Cells("TipoCuenta").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Nro").Value), 0, dgvGrilla.Rows(row).Cells("Nro").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Observacion").Value), "", dgvGrilla.Rows(row).Cells("Observacion").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Activa").Value), False, dgvGrilla.Rows(row).Cells("Activa").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("Moneda").Value), False, dgvGrilla.Rows(row).Cells("Moneda").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("EsDeposito").Value), False, dgvGrilla.Rows(row).Cells("EsDeposito").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("EsGiftCard").Value), False, dgvGrilla.Rows(row).Cells("EsGiftCard").Value),
                             If(IsDBNull(dgvGrilla.Rows(row).Cells("MetodoPAgoSin").Value), False, dgvGrilla.Rows(row).Cells("MetodoPAgoSin").Value),
                              If(IsDBNull(dgvGrilla.Rows(row).Cells("EsAdmin").Value), False, dgvGrilla.Rows(row).Cells("EsAdmin").Value),
                              If(IsDBNull(dgvGrilla.Rows(row).Cells("FacturaObligatoria").Value), False, dgvGrilla.Rows(row).Cells("FacturaObligatoria").Value))
                ' The grid is not reloaded after viewing, unlike after Modificar.
                .ShowDialog()

            End With
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Public Overrides Sub Eliminar()
        Dim row, col As Integer

        row = dgvGrilla.CurrentRow.Index
        col = dgvGrilla.CurrentCell.ColumnIndex

        If row >= 0 Then
            ' The first cell is compared as a number, so accounts with an id of 3 or less are
            ' refused; id 2 shows the message and exits, id 4 goes on to the confirm prompt.
            If dgvGrilla.Rows(row).Cells(0).Value <= 3 Then
                MsgBox("No puede borrar estas cuentas")
                Exit Sub
            End If

            Dim dlgresp As MsgBoxResult
            dlgresp = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If dlgresp = MsgBoxResult.Yes Then
                ' The id must be set before EliminarCuenta, which takes no argument and deletes
                ' the account last set.
                ctlCue.SetCuentaID(CInt(dgvGrilla.Rows(row).Cells(0).Value))
                ctlCue.EliminarCuenta()
                loadGrid()
                ' After the reload the cursor moves to the row above the deleted one; when row 0
                ' was deleted, the grid keeps its own default selection.
                If row > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(row - 1).Cells(col)
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens Modificar if its button is visible, otherwise Ver if that button is
    ''' visible, and otherwise does nothing, so button visibility decides what a double-click may
    ''' do.
    ''' </summary>
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        If Me.butModificar.Visible = True Then
            Modificar()
        Else
            If Me.butVer.Visible = True Then
                Ver()
            End If
        End If
    End Sub
End Class
