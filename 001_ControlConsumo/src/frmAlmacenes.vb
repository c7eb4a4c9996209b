''' <summary>
''' Shows warehouses in a read-only grid and lets the user insert, modify, view or delete them
''' through the modal entry form frmEntAlmacenes. loadGrid pulls a DataTable from the shared
''' ctlAlmacenes object, binds it and updates the row-count label, and every action that can change
''' data calls it again afterwards. Modify and view copy the current row's cells into the entry form
''' with CargarDatos, mapping DBNull to defaults. Deletion needs a confirmation and the controller's
''' in-use check before it removes the row.
''' </summary>
Public Class frmAlmacenes
    ''' <summary>
    ''' Serves both loading and deleting; deletion depends on SetAlmacenID being called before
    ''' AlmacenEnUso and EliminarAlmacen.
    ''' </summary>
    Private ReadOnly ctlAlmacenes As New ControlConsumoLib.ctlAlmacenes
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    Private Sub frmAlmacenes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
        Me.Text = "Almacenes"
        ' The grid must be bound before the column setup below, because the columns addressed by
        ' name come from the bound table.
        loadGrid()

        ' Only Nombre, Descripcion and Interno stay visible; the id, the connection fields (IP,
        ' Instancia, Usuario, Pass) and ResponsableID are hidden.
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("AlmacenID").Visible = False
        dgvGrilla.Columns("AlmacenID").HeaderText = "AlmacenID"
        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"
        dgvGrilla.Columns("Descripcion").Visible = True
        dgvGrilla.Columns("Descripcion").HeaderText = "Descripcion"
        dgvGrilla.Columns("IP").Visible = False
        dgvGrilla.Columns("IP").HeaderText = "IP"
        dgvGrilla.Columns("Instancia").Visible = False
        dgvGrilla.Columns("Instancia").HeaderText = "Instancia"
        dgvGrilla.Columns("Usuario").Visible = False
        dgvGrilla.Columns("Usuario").HeaderText = "Usuario"
        dgvGrilla.Columns("Pass").Visible = False
        dgvGrilla.Columns("Pass").HeaderText = "Password"
        dgvGrilla.Columns("Interno").Visible = True
        dgvGrilla.Columns("ResponsableID").Visible = False
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)

        ' Any column whose type name contains "Int" (Int32, Int64, UInt16 and so on) gets group
        ' separators and no decimals; Double and Decimal get up to two decimals. For example,
        ' 1234567 shows as 1,234,567 and 1234.5 as 1,234.5. With these all-"#" formats a value of
        ' 0 renders as an empty cell.
        With dgvGrilla
            For a = 0 To .ColumnCount - 1
                If Not .Columns(a).ValueType Is Nothing Then
                    If .Columns(a).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(a).DefaultCellStyle.Format = "###,###,###"
                        .Columns(a).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns(a).ValueType.Name = "Double" Or .Columns(a).ValueType.Name = "Decimal" Then
                        .Columns(a).DefaultCellStyle.Format = "###,###,###.##"
                        .Columns(a).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        End With
    End Sub
    Public Overrides Sub loadGrid()
        Dim dt As DataTable = ctlAlmacenes.devolverAlmacenes("", "")
        dgvGrilla.DataSource = dt
        ' When the controller returns Nothing the grid is unbound and the label shows zero rather
        ' than failing on dt.Rows.
        If dt Is Nothing Then
            Me.BindingNavigatorCountItem.Text = " # 0"
        Else
            Me.BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
        End If
    End Sub

    Public Overrides Sub Insertar()
        Dim frm As New frmEntAlmacenes
        frm.Text = "Insertar Almacenes"
        ' A new record starts with id 0, empty text fields, both flags False and ResponsableID 0,
        ' in the same argument order used by Modificar and Ver.
        frm.CargarDatos(0, "", "", "", "", "", "", False, False, 0)
        frm.ShowDialog()
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        If Me.dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        ' Row and column are saved so the same cell can be selected again after the grid is
        ' reloaded.
        Dim f As Integer = Me.dgvGrilla.CurrentRow.Index
        Dim c As Integer = Me.dgvGrilla.CurrentCell.ColumnIndex
        If f >= 0 Then

            Dim frm As New frmEntAlmacenes
            frm.Text = "Modificar"
            frm.NombreCuadroDeTexto.EsUnicoCampoID = ""
            ' Each cell falls back to a default when it holds DBNull: 0 for the two ids, an empty
            ' string for text and False for the Interno and UnificaPrecio flags.
            frm.CargarDatos(If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("AlmacenID").Value), 0, Me.dgvGrilla.Rows(f).Cells("AlmacenID").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Nombre").Value), "", Me.dgvGrilla.Rows(f).Cells("Nombre").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Descripcion").Value), "", Me.dgvGrilla.Rows(f).Cells("Descripcion").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("IP").Value), "", Me.dgvGrilla.Rows(f).Cells("IP").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Instancia").Value), "", Me.dgvGrilla.Rows(f).Cells("Instancia").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Usuario").Value), "", Me.dgvGrilla.Rows(f).Cells("Usuario").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Pass").Value), "", Me.dgvGrilla.Rows(f).Cells("Pass").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Interno").Value), False, Me.dgvGrilla.Rows(f).Cells("Interno").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("UnificaPrecio").Value), False, Me.dgvGrilla.Rows(f).Cells("UnificaPrecio").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("ResponsableID").Value), 0, Me.dgvGrilla.Rows(f).Cells("ResponsableID").Value))
            frm.ShowDialog()
            loadGrid()
            ' This relies on row index f still existing in the reloaded table.
            dgvGrilla.CurrentCell = dgvGrilla.Rows(f).Cells(c)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Ver()
        If Me.dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim f As Integer = Me.dgvGrilla.CurrentRow.Index
        If f >= 0 Then

            Dim frm As New frmEntAlmacenes
            frm.Text = "Ver"
            ' Viewing passes the same values as Modificar but does not reload the grid afterwards.
            frm.CargarDatos(If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("AlmacenID").Value), 0, Me.dgvGrilla.Rows(f).Cells("AlmacenID").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Nombre").Value), "", Me.dgvGrilla.Rows(f).Cells("Nombre").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Descripcion").Value), "", Me.dgvGrilla.Rows(f).Cells("Descripcion").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("IP").Value), "", Me.dgvGrilla.Rows(f).Cells("IP").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Instancia").Value), "", Me.dgvGrilla.Rows(f).Cells("Instancia").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Usuario").Value), "", Me.dgvGrilla.Rows(f).Cells("Usuario").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Pass").Value), "", Me.dgvGrilla.Rows(f).Cells("Pass").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("Interno").Value), False, Me.dgvGrilla.Rows(f).Cells("Interno").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("UnificaPrecio").Value), False, Me.dgvGrilla.Rows(f).Cells("UnificaPrecio").Value), If(IsDBNull(Me.dgvGrilla.Rows(f).Cells("ResponsableID").Value), 0, Me.dgvGrilla.Rows(f).Cells("ResponsableID").Value))
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        If Me.dgvGrilla.CurrentRow Is Nothing Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim f As Integer = Me.dgvGrilla.CurrentRow.Index
        Dim c As Integer = Me.dgvGrilla.CurrentCell.ColumnIndex

        If f >= 0 Then
            Dim x As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If x = MsgBoxResult.Yes Then
                ' The id is read from column index 0 rather than by the name AlmacenID.
                ctlAlmacenes.SetAlmacenID(dgvGrilla.Rows(f).Cells(0).Value)
                ' A warehouse reported as in use is left in place and this method returns without
                ' reloading the grid.
                If ctlAlmacenes.AlmacenEnUso = True Then
                    Exit Sub
                End If
                ctlAlmacenes.EliminarAlmacen()
                loadGrid()
                ' After a deletion the selection moves to the row above. For example, deleting row
                ' 3 selects row 2 in the saved column. Deleting row 0 leaves the grid's default
                ' selection.
                If f > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(f - 1).Cells(c)
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' A double-click modifies the row when the Modificar button is visible, otherwise views it
        ' if Ver is visible, and does nothing when neither is visible.
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If
    End Sub
End Class
