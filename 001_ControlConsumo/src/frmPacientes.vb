' A patient list window that loads patient records from ctlPacientes into dgvGrilla and opens
' frmEntPacientes dialogs to insert, edit or view one record. Load fills the grid through
' loadGrid, sets which columns show and their headers, calls cargarGrillaPredefinida, then formats
' numeric columns by their value type. Insertar, Modificar, Ver and Eliminar override FrmAheredar2
' members. Modificar, Ver and Eliminar work on dgvGrilla.CurrentRow and show a message when there
' is none. Each path that can change data reloads the grid afterwards.
Imports ControlConsumoLib
Imports Linker
Public Class frmPacientes
    Inherits ControlConsumo.FrmAheredar2

    ''' <summary>
    ''' loadGrid and Eliminar share this one instance for the form's lifetime, so the patient ID set
    ''' in Eliminar stays on it after the delete.
    ''' </summary>
    Private ReadOnly ctlCli As New ctlPacientes
    ''' <summary>
    ''' Receives the visit ID in ini_; no other member of this form reads it.
    ''' </summary>
    Private ReadOnly ctlVis As New ctlVisitas
    ''' <summary>
    ''' Holds the user type passed to ini_, and stays 0 if ini_ is never called.
    ''' </summary>
    Private _tipoUsuarioID As Integer = 0

    ''' <summary>
    ''' Only stores the two values; it neither loads nor refreshes anything.
    ''' </summary>
    Public Sub ini_(ByVal visitaID As Integer, ByVal tipoUsuario As Integer)
        ctlVis.SetID(visitaID)
        _tipoUsuarioID = tipoUsuario
    End Sub

    Private Sub frmPacientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        Text = "Clientes "
        ' Must run before the column setup below, because the named columns exist only once the
        ' DataTable is bound. If the query returns Nothing, the Columns("...") lookups return
        ' Nothing and setting Visible throws.
        loadGrid()

        ' Cells are not edited in place; every change goes through the frmEntPacientes dialog.
        dgvGrilla.ReadOnly = True

        ''''visibilidad
        dgvGrilla.Columns("PacienteID").Visible = False
        dgvGrilla.Columns("PacienteID").HeaderText = "PacienteID"

        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"

        dgvGrilla.Columns("Edad").Visible = False
        dgvGrilla.Columns("Edad").HeaderText = "Edad"

        dgvGrilla.Columns("Sexo").Visible = False
        dgvGrilla.Columns("Sexo").HeaderText = "Sexo"

        dgvGrilla.Columns("Direccion").Visible = False
        dgvGrilla.Columns("Direccion").HeaderText = "Direccion"

        dgvGrilla.Columns("FechaNacimiento").Visible = False
        dgvGrilla.Columns("FechaNacimiento").HeaderText = "FechaNacimiento"

        dgvGrilla.Columns("Telefono").Visible = False
        dgvGrilla.Columns("Telefono").HeaderText = "Telefono"

        dgvGrilla.Columns("APP").Visible = False
        dgvGrilla.Columns("APP").HeaderText = "APP"

        dgvGrilla.Columns("ActividadLaboral").Visible = True
        dgvGrilla.Columns("ActividadLaboral").HeaderText = "ActividadLaboral"

        dgvGrilla.Columns("EstadoCivil").Visible = True
        dgvGrilla.Columns("EstadoCivil").HeaderText = "EstadoCivil"

        dgvGrilla.Columns("Cant_Hijos").Visible = False
        dgvGrilla.Columns("Cant_Hijos").HeaderText = "Cant_Hijos"

        dgvGrilla.Columns("AlergiaMedicamentos").Visible = False
        ' This is the only column whose header differs from its field name.
        dgvGrilla.Columns("AlergiaMedicamentos").HeaderText = "Alergias"

        dgvGrilla.Columns("Cirugias").Visible = False
        dgvGrilla.Columns("Cirugias").HeaderText = "Cirugias"

        dgvGrilla.Columns("ActividadFisica").Visible = False
        dgvGrilla.Columns("ActividadFisica").HeaderText = "ActividadFisica"

        dgvGrilla.Columns("Observaciones").Visible = False
        dgvGrilla.Columns("Observaciones").HeaderText = "Observaciones"

        dgvGrilla.Columns("HEA").Visible = False
        dgvGrilla.Columns("HEA").HeaderText = "HEA"

        dgvGrilla.Columns("MC").Visible = False
        dgvGrilla.Columns("MC").HeaderText = "MC"

        dgvGrilla.Columns("Tratamientos").Visible = False
        dgvGrilla.Columns("Tratamientos").HeaderText = "Tratamientos"

        dgvGrilla.Columns("Precio").Visible = False
        dgvGrilla.Columns("Precio").HeaderText = "Precio"

        ' Called after visibility and headers are set, with both grids passed in.
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)

        ''''Ancho
        With dgvGrilla
            ' Chooses a display format for each column from the name of its value type.
            For i As Integer = 0 To .ColumnCount - 1
                ' Columns without a declared value type keep their default style.
                If .Columns(i).ValueType IsNot Nothing Then
                    ' Matches Int16, Int32 and Int64 by substring. With "###,###,###", 1234567
                    ' shows as 1,234,567 (the separator follows the current culture), and a value
                    ' of 0 shows as an empty cell.
                    If .Columns(i).ValueType.Name.ToString().Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    ' Only Double and Decimal match here, so Single columns are left unformatted.
                    ' For example, 1234.5 shows as 1,234.5, with at most two decimals.
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        End With
        ''''''''''''''''''''''''

    End Sub

    Public Overrides Sub loadGrid()
        Dim Dt As DataTable = ctlCli.devolverPacientes("", "")

        dgvGrilla.DataSource = Dt
        ' A Nothing result leaves the grid unbound and shows the count as " # 0".
        If Dt Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & Dt.Rows.Count
        End If
    End Sub

    Public Overrides Sub Insertar()
        Dim ent As New frmEntPacientes
        ent.Text = "Insertar Clientes"
        ' Passes 19 blank defaults in the same parameter order as Modificar: ID 0, True for Sexo
        ' and Now for the birth date.
        ent.CargarDatos(0, "", 0, True, "", Now, 0, "", "", "", 0, "", "", "", "", "", "", "", 0)

        ' ShowDialog blocks until the dialog closes. The grid is then reloaded whether or not
        ' anything was saved.
        ent.ShowDialog()
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()

        ' -1 means no row is selected. The column index falls back to 0 so the selection can still
        ' be restored afterwards.
        Dim i As Integer = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim c As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)

        If i >= 0 Then
            Dim ent As New frmEntPacientes
            ent.Text = "Modificar"

            ' Each DBNull cell is replaced by a default for its kind: 0, "", False for Sexo, and
            ' Today for the birth date. The argument order must match the parameters of
            ' CargarDatos. Ver repeats this exact list, so a change to the columns or parameters
            ' has to be made in both places.
            ent.CargarDatos(If(IsDBNull(dgvGrilla.Rows(i).Cells("PacienteID").Value), 0, dgvGrilla.Rows(i).Cells("PacienteID").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Nombre").Value), "", dgvGrilla.Rows(i).Cells("Nombre").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Edad").Value), 0, dgvGrilla.Rows(i).Cells("Edad").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Sexo").Value), False, dgvGrilla.Rows(i).Cells("Sexo").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Direccion").Value), "", dgvGrilla.Rows(i).Cells("Direccion").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("FechaNacimiento").Value), Today, dgvGrilla.Rows(i).Cells("FechaNacimiento").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Telefono").Value), 0, dgvGrilla.Rows(i).Cells("Telefono").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("APP").Value), "", dgvGrilla.Rows(i).Cells("APP").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("ActividadLaboral").Value), "", dgvGrilla.Rows(i).Cells("ActividadLaboral").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("EstadoCivil").Value), "", dgvGrilla.Rows(i).Cells("EstadoCivil").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Cant_Hijos").Value), 0, dgvGrilla.Rows(i).Cells("Cant_Hijos").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("AlergiaMedicamentos").Value), "", dgvGrilla.Rows(i).Cells("AlergiaMedicamentos").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Cirugias").Value), "", dgvGrilla.Rows(i).Cells("Cirugias").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("ActividadFisica").Value), "", dgvGrilla.Rows(i).Cells("ActividadFisica").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Observaciones").Value), "", dgvGrilla.Rows(i).Cells("Observaciones").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("HEA").Value), "", dgvGrilla.Rows(i).Cells("HEA").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("MC").Value), "", dgvGrilla.Rows(i).Cells("MC").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Tratamientos").Value), "", dgvGrilla.Rows(i).Cells("Tratamientos").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Precio").Value), 0, dgvGrilla.Rows(i).Cells("Precio").Value))
            ent.ShowDialog()
            ' The reload rebuilds the grid from the data source, which loses the selection.
            loadGrid()

            ' Reselects the same row index and column. This needs the reloaded grid to still have
            ' a row at index i, otherwise Rows(i) throws.
            dgvGrilla.CurrentCell = dgvGrilla.Rows(i).Cells(c)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Ver()
        ' i is -1 when no row is selected.
        Dim i = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)

        If i >= 0 Then
            Dim ent As New frmEntPacientes
            ent.Text = "Ver Clientes"

            ' Builds the same argument list as Modificar. No reload follows this dialog.
            ent.CargarDatos(If(IsDBNull(dgvGrilla.Rows(i).Cells("PacienteID").Value), 0, dgvGrilla.Rows(i).Cells("PacienteID").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Nombre").Value), "", dgvGrilla.Rows(i).Cells("Nombre").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Edad").Value), 0, dgvGrilla.Rows(i).Cells("Edad").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Sexo").Value), False, dgvGrilla.Rows(i).Cells("Sexo").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Direccion").Value), "", dgvGrilla.Rows(i).Cells("Direccion").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("FechaNacimiento").Value), Today, dgvGrilla.Rows(i).Cells("FechaNacimiento").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Telefono").Value), 0, dgvGrilla.Rows(i).Cells("Telefono").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("APP").Value), "", dgvGrilla.Rows(i).Cells("APP").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("ActividadLaboral").Value), "", dgvGrilla.Rows(i).Cells("ActividadLaboral").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("EstadoCivil").Value), "", dgvGrilla.Rows(i).Cells("EstadoCivil").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Cant_Hijos").Value), 0, dgvGrilla.Rows(i).Cells("Cant_Hijos").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("AlergiaMedicamentos").Value), "", dgvGrilla.Rows(i).Cells("AlergiaMedicamentos").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Cirugias").Value), "", dgvGrilla.Rows(i).Cells("Cirugias").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("ActividadFisica").Value), "", dgvGrilla.Rows(i).Cells("ActividadFisica").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Observaciones").Value), "", dgvGrilla.Rows(i).Cells("Observaciones").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("HEA").Value), "", dgvGrilla.Rows(i).Cells("HEA").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("MC").Value), "", dgvGrilla.Rows(i).Cells("MC").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Tratamientos").Value), "", dgvGrilla.Rows(i).Cells("Tratamientos").Value),
                            If(IsDBNull(dgvGrilla.Rows(i).Cells("Precio").Value), 0, dgvGrilla.Rows(i).Cells("Precio").Value))
            ent.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub

    Public Overrides Sub Eliminar()

        Dim i = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        Dim c As Integer = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)

        If i >= 0 Then


            Dim adv As MsgBoxResult
            ' Nothing is deleted unless the user answers Yes.
            adv = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")

            If adv = MsgBoxResult.Yes Then
                ' Takes the ID from the first grid column by position, not from the named
                ' PacienteID cell that Modificar and Ver read.
                ctlCli.SetPacienteID(dgvGrilla.Rows(i).Cells(0).Value)
                ctlCli.EliminarPaciente()

                ' Reloads so the deleted row disappears from the grid and the count updates.
                loadGrid()

                ' Moves the selection to the row above the deleted one. For example, deleting row
                ' 3 selects row 2 in column c. Deleting row 0 leaves whatever selection the reload
                ' produces.
                If i > 0 Then
                    dgvGrilla.CurrentCell = dgvGrilla.Rows(i - 1).Cells(c)
                Else
                End If

            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' Editing takes priority over viewing when both buttons are visible. If neither button is
        ' visible, a double-click does nothing.
        If butModificar.Visible Then
            Modificar()
        ElseIf butVer.Visible Then
            Ver()
        End If
    End Sub
End Class
