''' <summary>
''' Lists the discount records returned by ctlDesc in dgvGrilla and opens frmEntDescuentos modally
''' to insert, edit or view one. Each edit or view passes the selected row's values to CargarDatos,
''' with DBNull turned into Nothing, "" or True. Insert, edit and delete then call loadGrid again,
''' so the grid is rebuilt from a fresh DataTable. Edit and delete then reselect a cell by index.
''' </summary>
Public Class frmDescuentos
    Inherits FrmAheredar2
    ''' <summary>
    ''' Holds the state for a delete: SetDescuentoID must be called before EliminarDescuentos,
    ''' because the delete call takes no ID of its own.
    ''' </summary>
    Private ReadOnly ctlDesc As New ControlConsumoLib.ctlDescuentos

    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer


    Private Sub frmDescuentos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Colores
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        ' Binding has to come first, because the named columns below exist only once the DataTable
        ' is the grid's source.
        loadGrid()
        dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("DescuentoID").Visible = False
        dgvGrilla.Columns("DescuentoID").HeaderText = "DescuentoID"

        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"

        dgvGrilla.Columns("Porcentaje").Visible = True
        dgvGrilla.Columns("Porcentaje").HeaderText = "Porcentaje"

        dgvGrilla.Columns("MinimoMonto").Visible = True
        dgvGrilla.Columns("MinimoMonto").HeaderText = "MontoMinimo"

        dgvGrilla.Columns("MaximoMonto").Visible = True
        dgvGrilla.Columns("MaximoMonto").HeaderText = "MaximoMonto"

        dgvGrilla.Columns("Observacion").Visible = False
        dgvGrilla.Columns("Observacion").HeaderText = "Observacion"

        dgvGrilla.Columns("Activo").Visible = True
        dgvGrilla.Columns("Activo").HeaderText = "Activo"

        dgvGrilla.Columns("AvisoCajero").Visible = False
        dgvGrilla.Columns("AvisoCajero").HeaderText = "AvisoCajero"

        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)

        'Formatear Columnas
        With dgvGrilla
            For i As Integer = 0 To .ColumnCount - 1
                If .Columns(i).ValueType IsNot Nothing Then
                    ' Contains matches every integer type name, such as Int16, Int32 and Int64.
                    ' With this format 1234567 shows as 1,234,567, and 0 shows as an empty cell.
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        ' Shows at most two decimals, so 1234.5 appears as 1,234.5 and 2.345
                        ' appears as 2.35.
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        End With
    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' The visible toolbar button decides the action, and editing wins over viewing. If neither
        ' button is visible, a double-click does nothing.
        If Me.butModificar.Visible Then
            Modificar()
        ElseIf Me.butVer.Visible Then
            Ver()
        End If
    End Sub

    Public Overrides Sub loadGrid()
        Dim dt As DataTable = ctlDesc.DevolverDescuentos

        dgvGrilla.DataSource = dt
        ' A Nothing table leaves the grid empty and the counter reads " # 0", so the form still
        ' loads.
        If dt Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
        End If

    End Sub

    Public Overrides Sub Insertar()
        Dim frm As New frmEntDescuentos
        frm.Text = "Insertar"
        ' A new record starts with blank values and Activo set to True.
        frm.CargarDatos(Nothing, "", Nothing, Nothing, Nothing, "", True, "")
        frm.ShowDialog()
        ' ShowDialog blocks until the entry form closes, so the reload picks up whatever it saved.
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        Try
            ' If no row is selected, CurrentRow is Nothing and the exception falls into the empty
            ' Catch, so nothing happens and no message is shown.
            Dim fila As Integer = dgvGrilla.CurrentRow.Index
            Dim columna As Integer = dgvGrilla.CurrentCell.ColumnIndex

            If fila >= 0 Then
                Dim frm As New frmEntDescuentos
                frm.Text = "Modificar"
                ' Each DBNull cell is replaced before the call, so CargarDatos never receives
                ' DBNull. Activo defaults to True.
                frm.CargarDatos(If(IsDBNull(dgvGrilla.Rows(fila).Cells("DescuentoID").Value), Nothing, dgvGrilla.Rows(fila).Cells("DescuentoID").Value), _
                                If(IsDBNull(dgvGrilla.Rows(fila).Cells("Nombre").Value), "", dgvGrilla.Rows(fila).Cells("Nombre").Value), _
                                If(IsDBNull(dgvGrilla.Rows(fila).Cells("Porcentaje").Value), Nothing, dgvGrilla.Rows(fila).Cells("Porcentaje").Value), _
                                If(IsDBNull(dgvGrilla.Rows(fila).Cells("MinimoMonto").Value), Nothing, dgvGrilla.Rows(fila).Cells("MinimoMonto").Value), _
                                If(IsDBNull(dgvGrilla.Rows(fila).Cells("MaximoMonto").Value), Nothing, dgvGrilla.Rows(fila).Cells("MaximoMonto").Value), _
                                If(IsDBNull(dgvGrilla.Rows(fila).Cells("Observacion").Value), "", dgvGrilla.Rows(fila).Cells("Observacion").Value), _
                                If(IsDBNull((dgvGrilla.Rows(fila).Cells("Activo").Value)), True, dgvGrilla.Rows(fila).Cells("Activo").Value), _
                                If(IsDBNull(dgvGrilla.Rows(fila).Cells("AvisoCajero").Value), "", dgvGrilla.Rows(fila).Cells("AvisoCajero").Value))
                frm.ShowDialog()
                loadGrid()
                ' Reselects the same row and column index in the reloaded grid. If that row no
                ' longer exists, the exception is swallowed by the Catch.
                dgvGrilla.CurrentCell = dgvGrilla.Rows(fila).Cells(columna)
            Else


                MsgBox("Seleccione alguna celda")

            End If


        Catch ex As Exception

        End Try
    End Sub


    Public Overrides Sub Ver()
        ' Uses -1 when nothing is selected, so the message below is shown instead of an exception.
        Dim fila As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)

        If fila >= 0 Then
            Dim frm As New frmEntDescuentos
            frm.Text = "Ver"
            frm.CargarDatos(If(IsDBNull(dgvGrilla.Rows(fila).Cells("DescuentoID").Value), Nothing, dgvGrilla.Rows(fila).Cells("DescuentoID").Value), _
                            If(IsDBNull(dgvGrilla.Rows(fila).Cells("Nombre").Value), "", dgvGrilla.Rows(fila).Cells("Nombre").Value), _
                            If(IsDBNull(dgvGrilla.Rows(fila).Cells("Porcentaje").Value), Nothing, dgvGrilla.Rows(fila).Cells("Porcentaje").Value), _
                            If(IsDBNull(dgvGrilla.Rows(fila).Cells("MinimoMonto").Value), Nothing, dgvGrilla.Rows(fila).Cells("MinimoMonto").Value), _
                            If(IsDBNull(dgvGrilla.Rows(fila).Cells("MaximoMonto").Value), Nothing, dgvGrilla.Rows(fila).Cells("MaximoMonto").Value), _
                            If(IsDBNull(dgvGrilla.Rows(fila).Cells("Observacion").Value), "", dgvGrilla.Rows(fila).Cells("Observacion").Value), _
                            If(IsDBNull((dgvGrilla.Rows(fila).Cells("Activo").Value)), True, dgvGrilla.Rows(fila).Cells("Activo").Value), _
                            If(IsDBNull(dgvGrilla.Rows(fila).Cells("AvisoCajero").Value), "", dgvGrilla.Rows(fila).Cells("AvisoCajero").Value))
            ' No reload follows, because viewing changes nothing.
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        Dim fila As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim columna As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)
        If fila >= 0 Then
            Dim res As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If res = MsgBoxResult.Yes Then
                ' The ID is read from column 0, so DescuentoID has to stay the first column of the
                ' table, even though it is hidden.
                ctlDesc.SetDescuentoID(dgvGrilla.Rows(fila).Cells(0).Value)
                ctlDesc.EliminarDescuentos()
                loadGrid()
                ' Moves the selection to the row above the deleted one: deleting row 3 selects row
                ' 2. After deleting row 0 the grid keeps its default selection.
                If fila > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(fila - 1).Cells(columna)
                Else

                End If

            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
End Class
