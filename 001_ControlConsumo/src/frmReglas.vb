' A Windows Forms list screen for rules, each with a product, a day, a start and end hour and an
' enabled flag, which lets the user add, edit, view or delete them. loadGrid fills the grid from
' ctlReglas.DevolverReglas and updates the count label. Insertar, Modificar and Ver open
' frmEntReglas as a modal dialog, after filling it through CargarDatos. Insertar and Modificar
' reload the grid after the dialog closes. Eliminar sets the rule ID on the shared ctlDesc before
' it calls EliminarReglas, so those two calls must stay in that order.
Imports System.Data.SqlClient
Imports System.ComponentModel


Public Class frmReglas

    ''' <summary>
    ''' Both loading and deleting use this one instance, and SetReglaID leaves state on it that
    ''' EliminarReglas then uses.
    ''' </summary>
    Private ReadOnly ctlDesc As New ControlConsumoLib.ctlReglas
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer

    Private Sub frmReglas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        ' The grid must be bound first: the columns configured below come from the returned
        ' DataTable, so their names must match the ones used here.
        loadGrid()
        dgvGrilla.ReadOnly = True

        dgvGrilla.Columns("ReglaID").Visible = False
        dgvGrilla.Columns("ReglaID").HeaderText = "ReglaID"

        dgvGrilla.Columns("Dia").Visible = False


        dgvGrilla.Columns("ProductoID").Visible = False

        dgvGrilla.Columns("HoraIni").Visible = True
        dgvGrilla.Columns("HoraIni").HeaderText = "Hora Inicio"

        dgvGrilla.Columns("HoraFin").Visible = True
        dgvGrilla.Columns("HoraFin").HeaderText = "Hora Fin"

        dgvGrilla.Columns("habilitado").Visible = True
        dgvGrilla.Columns("habilitado").HeaderText = "habilitado"

        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Producto"

        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)


        ' Sets display formats by value type. Integer types, whose names contain "Int", show digit
        ' grouping, so 1234567 shows as "1,234,567"; with only # placeholders, a zero shows as an
        ' empty cell. Double and Decimal show up to two decimals, and DateTime shows only hour and
        ' minutes.
        With dgvGrilla
            For i As Integer = 0 To .ColumnCount - 1
                If Not .Columns(i).ValueType Is Nothing Then
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns(i).ValueType.Name.ToString.Contains("DateTime") Or .Columns(i).ValueType.Name = "DateTime" Then


                        .Columns(i).DefaultCellStyle.Format = "HH:mm"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        End With


    End Sub

    ''' <summary>
    ''' Double-click edits when the Modificar button is visible, and otherwise opens the read-only
    ''' view if Ver is visible; with neither visible it does nothing.
    ''' </summary>
    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        If butModificar.Visible = True Then
            Modificar()
        ElseIf butVer.Visible = True Then
            Ver()
        End If
    End Sub

    Public Overrides Sub loadGrid()

        Dim dts As DataTable = ctlDesc.DevolverReglas()
        dgvGrilla.DataSource = dts

        ' A Nothing table still updates the label, showing a count of zero.
        If dts Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & dts.Rows.Count
        End If


    End Sub

    Public Overrides Sub Insertar()
        Dim f2 As New frmEntReglas
        f2.Text = "Insertar"
        ' Defaults for a new rule: ID 0, day 0, the current time for both hours, product 0, and
        ' enabled.
        f2.CargarDatos(0, 0, Now, Now, 0, True)
        f2.ShowDialog()
        loadGrid()
    End Sub
    Public Overrides Sub Modificar()
        Dim i As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        ' Despite its name, this holds the current column index, used to restore the selected cell
        ' after the reload.
        Dim fila As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)

        If i >= 0 Then
            Dim f2 As New frmEntReglas
            f2.Text = "Modificar"
            ' Any DBNull cell is replaced by the same defaults that Insertar uses, so the dialog
            ' gets a value for every field.
            f2.CargarDatos(IIf(IsDBNull(dgvGrilla.Rows(i).Cells("ReglaID").Value), 0, dgvGrilla.Rows(i).Cells("ReglaID").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("Dia").Value), 0, dgvGrilla.Rows(i).Cells("Dia").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("HoraIni").Value), Now, dgvGrilla.Rows(i).Cells("HoraIni").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("HoraFin").Value), Now, dgvGrilla.Rows(i).Cells("HoraFin").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("ProductoId").Value), 0, dgvGrilla.Rows(i).Cells("ProductoId").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("habilitado").Value), True, dgvGrilla.Rows(i).Cells("habilitado").Value))
            f2.ShowDialog()
            loadGrid()
            ' The selection is put back on the same row index after reloading, which expects the
            ' row to still exist there.
            dgvGrilla.CurrentCell = dgvGrilla.Rows(i).Cells(fila)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Public Overrides Sub Ver()
        Dim i As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        If i >= 0 Then
            Dim f2 As New frmEntReglas
            f2.Text = "Ver"
            f2.CargarDatos(IIf(IsDBNull(dgvGrilla.Rows(i).Cells("ReglaID").Value), 0, dgvGrilla.Rows(i).Cells("ReglaID").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("Dia").Value), 0, dgvGrilla.Rows(i).Cells("Dia").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("HoraIni").Value), Now, dgvGrilla.Rows(i).Cells("HoraIni").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("HoraFin").Value), Now, dgvGrilla.Rows(i).Cells("HoraFin").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("ProductoId").Value), 0, dgvGrilla.Rows(i).Cells("ProductoId").Value), IIf(IsDBNull(dgvGrilla.Rows(i).Cells("habilitado").Value), True, dgvGrilla.Rows(i).Cells("habilitado").Value))
            f2.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Public Overrides Sub Eliminar()

        Dim i As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim fila As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)

        If i >= 0 Then
            Dim resp As MsgBoxResult
            resp = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If resp = MsgBoxResult.Yes Then
                ' The ID is read from the first cell by position rather than by name, which relies
                ' on ReglaID being the first column.
                ctlDesc.SetReglaID(dgvGrilla.Rows(i).Cells(0).Value)
                ctlDesc.EliminarReglas()
                loadGrid()
                ' After a delete, the row above becomes current. Deleting the top row leaves
                ' whatever selection the reload produced.
                If i > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(i - 1).Cells(fila)
                Else
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub
End Class
