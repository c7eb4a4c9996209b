' Lists shipping types in a read-only grid filled from ctlTipoEnvios, and opens a frmEntTipoEnvios
' dialog to insert, modify or view a row, reloading the grid afterward. The same form also edits
' three settings through ctlConfiguraciones. They are read once at load and saved again each time
' their control changes. The _loading flag separates these two phases, so filling the controls at
' startup writes nothing back. Double-clicking the grid goes to Modificar or Ver, depending on
' which toolbar button is visible.
Imports ControlConsumoLib
Public Class frmTipoEnvios
    Inherits ControlConsumo.FrmAheredar2

    Private ReadOnly ctlTipoEnvios As New ControlConsumoLib.ctlTipoEnvios
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    ''' <summary>
    ''' Stays True until the end of Load. The settings handlers check it so that assigning the
    ''' stored values to the checkboxes and text box does not immediately save them again.
    ''' </summary>
    Dim _loading As Boolean = True
    Private Sub frmTipoEnvios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        Me.Text = "Tipos de Envios"
        ' The grid must be bound before the columns are configured, because the columns come from
        ' the returned table. Each column named below must exist in that table, or the by-name
        ' lookup returns Nothing.
        loadGrid()
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("TipoEnvioID").Visible = False 
        dgvGrilla.Columns("TipoEnvioID").HeaderText = "TipoEnvioID"
        dgvGrilla.Columns("Nombre").Visible = True 
        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"
        dgvGrilla.Columns("Orden").Visible = True 
        dgvGrilla.Columns("Orden").HeaderText = "Orden"
        dgvGrilla.Columns("Activo").Visible = True 

        dgvGrilla.Columns("TarjetaCuentaID").Visible = False
        dgvGrilla.Columns("CuponesCuentaID").Visible = False

        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)


        With dgvGrilla
            Dim i As Integer
            ' Picks a display format from the name of each column's value type. Any name
            ' containing "Int" gets digit grouping with no decimals, so 1234567 shows as
            ' "1,234,567". Double or Decimal allow up to two decimals, so 1234.5 shows as
            ' "1,234.5". With these all-# patterns a zero value renders as an empty cell.
            For i = 0 To .ColumnCount - 1

                ' Columns with no ValueType are left unformatted.
                If Not .Columns(i).ValueType Is Nothing Then
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        End With


        Dim ctl As New ControlConsumoLib.ctlConfiguraciones
        chbDobleCuenta.Checked = ctl.devolverDobleCuenta
        chbGardarloCliente.Checked = ctl.devolverGuardarCliente()
        txtPcPEdidos.Text = ctl.devolverPCPedidos

        ' Cleared last, so every settings change after this point is saved.
        _loading = False

    End Sub

    Public Overrides Sub loadGrid()
        Dim dt As DataTable = ctlTipoEnvios.devolverTipoEnvios("", "")
        dgvGrilla.DataSource = dt
        ' When the controller returns Nothing, the grid is still bound to it, so it shows no rows,
        ' and the counter shows zero.
        If dt Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
        End If

    End Sub

    Public Overrides Sub Insertar()
        Dim f As New frmEntTipoEnvios
        f.Text = "Insertar TipoEnvios"
        ' Argument order is id, name, order, active, card account, coupon account, external
        ' delivery. A new record starts with id 0, active True, and the last flag False.
        f.CargarDatos(0, "", 0, True, 0, 0, False)
        f.ShowDialog()
        ' Reads the dialog's name box after it closes, whether or not anything was saved. ToUpper
        ' makes the match case-insensitive.
        If f.txtNombre.Text.ToString.ToUpper.Contains("PEDIDOS YA") Then
            MsgBox("Si quiere automatizar el cobro del envio, cree el producto: Delivery")
        End If


        loadGrid()

    End Sub

    Public Overrides Sub Modificar()

        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        ' Row and column are remembered so the same cell can be selected again after the reload.
        Dim iRowIndex As Integer = dgvGrilla.CurrentRow.Index
        Dim iColumnIndex As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If iRowIndex >= 0 Then

            Dim f As New frmEntTipoEnvios
            f.Text = "Modificar"
            f.txtNombre.EsUnicoCampoID = ""
            ' Any DBNull cell is replaced by that argument's default (0, "" or False) before being
            ' passed to CargarDatos.
            f.CargarDatos(If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("TipoEnvioID").Value), 0, dgvGrilla.Rows(iRowIndex).Cells("TipoEnvioID").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("Nombre").Value), "", dgvGrilla.Rows(iRowIndex).Cells("Nombre").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("Orden").Value), 0, dgvGrilla.Rows(iRowIndex).Cells("Orden").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("Activo").Value), False, dgvGrilla.Rows(iRowIndex).Cells("Activo").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("TarjetaCuentaID").Value), 0, dgvGrilla.Rows(iRowIndex).Cells("TarjetaCuentaID").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("CuponesCuentaID").Value), 0, dgvGrilla.Rows(iRowIndex).Cells("CuponesCuentaID").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("DeliveryExterno").Value), False, dgvGrilla.Rows(iRowIndex).Cells("DeliveryExterno").Value))
            f.ShowDialog()
            loadGrid()
            ' Reselects by position, so this relies on the reloaded grid still having a row at
            ' that index.
            dgvGrilla.CurrentCell = dgvGrilla.Rows(iRowIndex).Cells(iColumnIndex)
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Public Overrides Sub Ver()

        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim iRowIndex As Integer = dgvGrilla.CurrentRow.Index
        If iRowIndex >= 0 Then

            Dim f As New frmEntTipoEnvios
            f.Text = "Ver"
            ' Same argument mapping as Modificar, but the grid is not reloaded afterward because
            ' viewing changes nothing.
            f.CargarDatos(If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("TipoEnvioID").Value), 0, dgvGrilla.Rows(iRowIndex).Cells("TipoEnvioID").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("Nombre").Value), "", dgvGrilla.Rows(iRowIndex).Cells("Nombre").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("Orden").Value), 0, dgvGrilla.Rows(iRowIndex).Cells("Orden").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("Activo").Value), False, dgvGrilla.Rows(iRowIndex).Cells("Activo").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("TarjetaCuentaID").Value), 0, dgvGrilla.Rows(iRowIndex).Cells("TarjetaCuentaID").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("CuponesCuentaID").Value), 0, dgvGrilla.Rows(iRowIndex).Cells("CuponesCuentaID").Value), If(IsDBNull(dgvGrilla.Rows(iRowIndex).Cells("DeliveryExterno").Value), False, dgvGrilla.Rows(iRowIndex).Cells("DeliveryExterno").Value))
            f.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Public Overrides Sub Eliminar()
        If dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim iRowIndex As Integer = dgvGrilla.CurrentRow.Index
        Dim iColumnIndex As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If iRowIndex >= 0 Then

            Dim respuesta As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If respuesta = MsgBoxResult.Yes Then
                ' The ID is taken from column index 0 rather than by name, so this depends on
                ' TipoEnvioID being the table's first column.
                ctlTipoEnvios.SetTipoEnvioID(dgvGrilla.Rows(iRowIndex).Cells(0).Value)
                ctlTipoEnvios.Eliminar()

                loadGrid()
                ' After the reload, selection moves to the row above the deleted one (deleting row
                ' 3 selects row 2). When the first row is deleted, no cell is selected explicitly.
                If iRowIndex > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(iRowIndex - 1).Cells(iColumnIndex)
                Else
                End If

            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If




    End Sub

    Private Sub chbDobleCuenta_CheckedChanged(sender As Object, e As EventArgs) Handles chbDobleCuenta.CheckedChanged
        If Not _loading Then
            Dim ctl As New ControlConsumoLib.ctlConfiguraciones
            ctl.GuardarDobleCuenta(chbDobleCuenta.Checked)
        End If

    End Sub

    Private Sub chbGardarloCliente_CheckedChanged(sender As Object, e As EventArgs) Handles chbGardarloCliente.CheckedChanged
        If Not _loading Then
            Dim ctl As New ControlConsumoLib.ctlConfiguraciones
            ctl.GuardarClienteParaLlevar(chbGardarloCliente.Checked)
        End If

    End Sub

    ''' <summary>
    ''' Saves on every text change, so typing a name stores each partial value in turn.
    ''' </summary>
    Private Sub txtPcPEdidos_TextChanged(sender As Object, e As EventArgs) Handles txtPcPEdidos.TextChanged
        If Not _loading Then
            Dim ctl As New ControlConsumoLib.ctlConfiguraciones
            ctl.GuardarPCpedidos(txtPcPEdidos.Text)
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Assigning the text fires TextChanged, which saves the machine name once loading has
        ' finished.
        txtPcPEdidos.Text = My.Computer.Name
    End Sub

    Private Sub txtPcPEdidos_DoubleClick(sender As Object, e As EventArgs) Handles txtPcPEdidos.DoubleClick
        txtPcPEdidos.ReadOnly = False
    End Sub


    ''' <summary>
    ''' If both buttons are visible, Modificar wins. If neither is visible, the double-click does
    ''' nothing.
    ''' </summary>
    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If
    End Sub

End Class
