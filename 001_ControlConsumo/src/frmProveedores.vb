' Shows suppliers from ctlPro in a read-only grid and drives the CRUD toolbar. Insert, modify and
' view open frmEntProveedores as a modal dialog filled through CargarDatos, while delete asks for
' confirmation and calls ctlPro directly. Insert, modify and delete then reload the grid through
' loadGrid, and modify and delete restore a nearby selection. Rows reach the dialog by cell
' position 0 to 13, so the supplier table's column order must stay aligned with CargarDatos. A
' double-click routes to modify or view depending on which toolbar button is visible.
Imports ControlConsumoLib
Public Class frmProveedores
    Inherits ControlConsumo.FrmAheredar2

    Private ReadOnly ctlPro As ControlConsumoLib.ctlProveedores = New ControlConsumoLib.ctlProveedores
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    Private Sub frmProveedores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Proveedores"
        cargarGrillaPredefinida(Me.dgvGeneral, Me.dgvGrilla)
        loadGrid()

        ' Columns are looked up by name, so these lines need loadGrid to have bound the supplier
        ' table first, and a name missing from that table throws.
        Me.dgvGrilla.ReadOnly = True
        Me.dgvGrilla.Columns("ProveedorID").Visible = False
        Me.dgvGrilla.Columns("NombreEmpresa").Visible = True
        Me.dgvGrilla.Columns("NombreContacto").Visible = True
        Me.dgvGrilla.Columns("Nit").Visible = True
        Me.dgvGrilla.Columns("TelefonoDomicilio").Visible = True
        Me.dgvGrilla.Columns("TelefonoOficina").Visible = True
        Me.dgvGrilla.Columns("Celular").Visible = True

        Me.dgvGrilla.Columns("Email").Visible = False
        Me.dgvGrilla.Columns("Direccion").Visible = False
        Me.dgvGrilla.Columns("Observaciones").Visible = False
        Me.dgvGrilla.Columns("Banco").Visible = False
        Me.dgvGrilla.Columns("TitularCuenta").Visible = False
        Me.dgvGrilla.Columns("NroCuenta").Visible = False

        Me.dgvGrilla.Columns("NombreEmpresa").HeaderText = "Nombre Empresa"
        Me.dgvGrilla.Columns("NombreContacto").HeaderText = "Nombre Contacto"
        Me.dgvGrilla.Columns("TelefonoDomicilio").HeaderText = "Telefono Domicilio"
        Me.dgvGrilla.Columns("TelefonoOficina").HeaderText = "Telefono Oficina"
        cargarGrillaPredefinida(Me.dgvGeneral, Me.dgvGrilla)


    End Sub

#Region "CRUD"

    ''' <summary>
    ''' Rebinds the grid to a fresh table from ctlPro and updates the counter, e.g. 12 rows show "#
    ''' 12" and a null table shows "# 0". Load, Insertar, Modificar and Eliminar all call this to
    ''' refresh the grid.
    ''' </summary>
    Public Overrides Sub loadGrid()

        Dim dtDatos As DataTable = ctlPro.devolverProveedores

        Me.filterManager.ActivateAllFilters(False)

        Me.dgvGrilla.DataSource = dtDatos

        If dtDatos Is Nothing Then
            Me.BindingNavigatorCountItem.Text = "# " & 0
        Else
            Me.BindingNavigatorCountItem.Text = "# " & dtDatos.Rows.Count

        End If

    End Sub

    Public Overrides Sub Insertar()
        Dim frmEntInsertar As New frmEntProveedores
        frmEntInsertar.Text = "Insertar Proveedores"
        ' A new record starts with ID 0 and blank or zero fields, and the grid position is passed
        ' as 0 because no row is involved.
        frmEntInsertar.CargarDatos(0, 0, "", "", "", 0, 0, 0, "", "", "", 0, "", "", "")

        ' ShowDialog blocks until the dialog closes, so the reload below always runs after the
        ' user finishes, whether the record was saved or cancelled.
        frmEntInsertar.ShowDialog()

        Me.loadGrid()
    End Sub
    Public Overrides Sub Modificar()
        ' The current column is kept so the selection can be restored after the reload.
        Dim filaActual As Integer = Me.dgvGrilla.CurrentRow.Index
        Dim ColumnaActual As Integer = Me.dgvGrilla.CurrentCell.ColumnIndex
        If filaActual >= 0 Then

            Dim frmEntModificar As New frmEntProveedores
            frmEntModificar.Text = "Modificar Proveedores"

            ' Passes the row index and cells 0 to 13 in column order, so the grid's column order
            ' must match CargarDatos's parameters. DBNull becomes 0 for cells 0, 4, 5, 6 and 10
            ' and an empty string for the rest.
            frmEntModificar.CargarDatos(filaActual, If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(0).Value), 0, Me.dgvGrilla.Rows(filaActual).Cells(0).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(1).Value), "", Me.dgvGrilla.Rows(filaActual).Cells(1).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(2).Value), "", Me.dgvGrilla.Rows(filaActual).Cells(2).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(3).Value), "", Me.dgvGrilla.Rows(filaActual).Cells(3).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(4).Value), 0, Me.dgvGrilla.Rows(filaActual).Cells(4).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(5).Value), 0, Me.dgvGrilla.Rows(filaActual).Cells(5).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(6).Value), 0, Me.dgvGrilla.Rows(filaActual).Cells(6).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(7).Value), "", Me.dgvGrilla.Rows(filaActual).Cells(7).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(8).Value), "", Me.dgvGrilla.Rows(filaActual).Cells(8).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(9).Value), "", Me.dgvGrilla.Rows(filaActual).Cells(9).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(10).Value), 0, Me.dgvGrilla.Rows(filaActual).Cells(10).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(11).Value), "", Me.dgvGrilla.Rows(filaActual).Cells(11).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(12).Value), "", Me.dgvGrilla.Rows(filaActual).Cells(12).Value), _
                                                    If(IsDBNull(Me.dgvGrilla.Rows(filaActual).Cells(13).Value), "", Me.dgvGrilla.Rows(filaActual).Cells(13).Value))

            frmEntModificar.ShowDialog()



            Me.loadGrid()
            ' After the reload the same row and column are reselected, e.g. row 3, column 2, so
            ' the user stays on the edited record if its position has not changed.
            Me.dgvGrilla.CurrentCell = Me.dgvGrilla.Rows(filaActual).Cells(ColumnaActual)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Ver()
        Dim filaActual As Integer = Me.dgvGrilla.CurrentRow.Index
        If filaActual >= 0 Then
            Dim frmEntModificar As New frmEntProveedores
            frmEntModificar.Text = "Ver Proveedores"
            ' Same column mapping as Modificar, but cell values are passed as stored without
            ' DBNull substitution, and the grid is not reloaded afterwards.
            frmEntModificar.CargarDatos(filaActual, Me.dgvGrilla.Rows(filaActual).Cells(0).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(1).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(2).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(3).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(4).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(5).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(6).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(7).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(8).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(9).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(10).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(11).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(12).Value, _
                                                    Me.dgvGrilla.Rows(filaActual).Cells(13).Value)
            frmEntModificar.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        Dim filaActual As Integer = Me.dgvGrilla.CurrentRow.Index
        Dim ColumnaActual As Integer = Me.dgvGrilla.CurrentCell.ColumnIndex
        If filaActual >= 0 Then
            Dim resp As Microsoft.VisualBasic.MsgBoxResult


            resp = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If resp = MsgBoxResult.Yes Then
                ' EliminarProveedor takes no argument, so the ID from cell 0 has to be set on
                ' ctlPro first.
                ctlPro.SetProveedorID(Me.dgvGrilla.Rows(filaActual).Cells(0).Value)
                ctlPro.EliminarProveedor()

                loadGrid()
                ' Selects the row above the deleted one, e.g. deleting row 5 selects row 4 in the
                ' same column. Deleting row 0 leaves the grid's default selection.
                If filaActual > 0 Then
                    Me.dgvGrilla.CurrentCell = Me.dgvGrilla.Rows(filaActual - 1).Cells(ColumnaActual)
                End If

            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If


    End Sub

#End Region

    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick

        ' Double-click opens Modificar when its button is visible and falls back to Ver otherwise.
        ' If neither button is visible, it does nothing.
        If Me.butModificar.Visible() Then
            Me.Modificar()
        ElseIf Me.butVer.Visible() Then
            Me.Ver()
        End If
    End Sub
End Class
