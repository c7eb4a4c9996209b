''' <summary>
''' Lists products not marked as deleted, with their type and tax-classification fields, so the user
''' can assign a unit, activity and code to them. Loading fills the grid and the unit and activity
''' combo boxes. Choosing an activity refills the code combo with the codes for that activity.
''' Double-clicking a row opens an edit dialog for that product, and the button copies the three
''' combo values to every product of the selected row's type. Both paths reload the grid afterwards.
''' </summary>
Public Class frmHomologacionProductos

    Private Sub frmHomologacionProductos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadGridProds()
        Catch ex As Exception

        End Try

        Try
            Dim clssin As New ControlConsumoLib.ctlFactElectUnidadesMedidas
            Dim clssin1 As New ControlConsumoLib.ctlFactElectSyncActividades

            RellenarComboBox(cboUnidadSIN, clssin.DevolverConCodigo, True, "")
            RellenarComboBox(cboActividad, clssin1.DevolverConCodigo, True, "")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cboActividad_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActividad.SelectedValueChanged
        Try

            ' Skips the refill when no activity is selected, as can happen while the combo is
            ' being bound or is empty.
            If cboActividad.SelectedValue Is Nothing Then Exit Sub
            Dim cls As New ControlConsumoLib.ctlFactElectProductosServicios
            RellenarComboBox(CboCodigoSIN, cls.DevolverXActividadConCodigo(CStr(cboActividad.SelectedValue)), True, "")
        Catch ex As Exception

        End Try
    End Sub


    Private Sub DataGridView2_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvProductos.CellMouseDoubleClick
        Modificar()
    End Sub
    Public Sub LoadGridProds()
        Try
            ' The left join keeps products without a matching type, leaving their type description
            ' empty. Only rows whose Borrado equals the value built from 0 are listed. Ordering by
            ' code first groups products that share a code.
            Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("select id,Productos.TipoProductoID,TiposProductos.Descripcion As TiposProductos, Productos.Codigo, ActividadSIN, CodigoSIN, Nombre, UnidadSIN from Productos LEFT JOIN TiposProductos On Productos.TipoProductoID = TiposProductos.TipoProductoID where Borrado=" & ControlConsumoLib.VariableGeneral.armarBolean(0) & " order by CodigoSIN,TiposProductos.Descripcion, Nombre")
            dgvProductos.DataSource = dt
            ' ID and type ID stay in the table, though hidden, because Modificar and the assign
            ' button read them from the row.
            dgvProductos.Columns("ID").Visible = False
            dgvProductos.Columns("TipoProductoID").Visible = False

        Catch ex As Exception
        End Try
    End Sub
    Public Sub Modificar()
        Try
            If dgvProductos.CurrentRow Is Nothing Then
                Exit Sub
            End If
            ' Row and column positions are kept so the same cell can be selected again after the
            ' dialog closes.
            Dim fila As Integer = dgvProductos.CurrentRow.Index
            Dim columna As Integer = dgvProductos.CurrentCell.ColumnIndex
            If fila >= 0 Then
                Dim frmCon As New frmEntProductos
                frmCon.Text = "Modificar Productos"
                frmCon.CargarDatos(CInt(dgvProductos.Rows(fila).Cells("ID").Value), False)
                frmCon._tipoUsuarioId = 1
                frmCon._MeseroId = 1
                frmCon.ShowDialog()
                If frmCon.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    LoadGridProds()
                End If
                ' Restores the selection by its former position, since reloading rebinds the grid.
                dgvProductos.CurrentCell = dgvProductos.Rows(fila).Cells(columna)
            Else
                MsgBox("Seleccione alguna celda")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If dgvProductos.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim fila As Integer = dgvProductos.CurrentRow.Index
        Dim columna As Integer = dgvProductos.CurrentCell.ColumnIndex
        ' The prompt names the type because the update applies to all products of that type, not
        ' only the selected row.
        Dim resp As MsgBoxResult = MsgBox("Desea asignar esos parametros a la categoria " & dgvProductos.Rows(fila).Cells("TiposProductos").Value, MsgBoxStyle.YesNo, " Preparacion ")
        If resp = MsgBoxResult.Yes Then
            ' Single quotes in the code and activity are doubled before being placed in the SQL
            ' text. The unit is inserted as a bare value. The filter on the row's TipoProductoID
            ' applies the change to every product of that type.
            ControlConsumoLib.BD.ConsultaModificar("Productos", "CodigoSIN='" & Replace(CStr(CboCodigoSIN.SelectedValue), "'", "''") & "',ActividadSIN='" & Replace(CStr(cboActividad.SelectedValue), "'", "''") & "',unidadSIN=" & cboUnidadSIN.SelectedValue, "TipoProductoID=" & dgvProductos.Rows(fila).Cells("TipoProductoID").Value)
            LoadGridProds()
        End If
    End Sub
End Class
