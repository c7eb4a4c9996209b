' Lists the clients returned by ctlClientes_NT.DevolverPreImpresos for a chosen date, optionally
' narrowed to one repartidor, and prints reports for them. On load the grid is filled for all
' repartidores, its columns are shaped and numeric formats are set. Changing the combo or the date
' refills the grid. The text box filters the dt table's default view by name. Printing builds OR
' conditions from every listed row and opens four report dialogs in turn. It then calls
' ActualizarCambio with False for each client ID.
Imports ControlConsumoLib
Imports ConfigRennelor.configuration
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmPreImpresos_NT
    ReadOnly ctlClien As New ctlClientes_NT
    Dim ctlDet As New ctlDetalleCuentas_Paquetes
    ReadOnly ctlRepart As New ctlRepartidores
    Public filterManager As DgvFilterPopup.DgvFilterManager 'filtros de grilla
    Dim dt As DataTable

    Private Sub frmAlumnos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()

        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvClientes.BackgroundColor = PropiedadesGenerales.ColorFondo
        Me.Text = "Clientes"
        ' The date starts two days ahead. The first load passes 0 as the repartidor, the same
        ' value the handlers send for any selection not above 0.
        DateTimePicker1.Value = Today.AddDays(2)
        PropiedadesGenerales.RellenarComboBox(cboRepartidores, ctlRepart.devolverRepartidoresActivosPorNombre, True, "Todos")
        dt = ctlClien.DevolverPreImpresos(0, DateTimePicker1.Value)
        dgvClientes.DataSource = dt
        dgvClientes.Columns("ID").Visible = False
        dgvClientes.Columns("ID").HeaderText = "ID"
        dgvClientes.Columns("ID").ReadOnly = True
        dgvClientes.Columns("Nombre").Visible = True
        dgvClientes.Columns("ZonaID").Visible = False
        dgvClientes.Columns("DireccionEntrega").Visible = True
        dgvClientes.Columns("DireccionEntrega").HeaderText = "Direccion"
        dgvClientes.Columns("Cel").ReadOnly = True
        dgvClientes.Columns("Cel").HeaderText = "Telefono"
        dgvClientes.Columns("Habilitado").Visible = False
        dgvClientes.Columns("Habilitado").HeaderText = "Activo"
        dgvClientes.Columns("Habilitado").ReadOnly = False
        dgvClientes.Columns("NombreZona").Visible = True
        dgvClientes.Columns("NombreZona").HeaderText = "Zona"
        dgvClientes.Columns("ProductoNombre").Visible = False
        dgvClientes.Columns("DetalleCuenta_PaqueteID").Visible = False
        dgvClientes.Columns("Repartidor").Visible = True

        cargarGrillaPredefinida(Me.dgvGeneral, Me.dgvClientes)

        Me.filterManager = New DgvFilterPopup.DgvFilterManager(dgvClientes) 'se inicia la clase de filtros para la grilla

        ' Integer columns get thousands separators and no decimals, while Double and Decimal
        ' columns get up to two decimals. For example, 1234567 shows as 1,234,567 and 1234.5 as
        ' 1,234.5, with separators taken from the current culture.
        With dgvClientes
            For i = 0 To .ColumnCount - 1
                If .Columns(i).ValueType IsNot Nothing Then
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

    End Sub

    Public Overrides Sub Guardar()
        Try
            If dgvClientes.Rows.Count > 0 Then
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CuadroDeTexto1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CuadroDeTexto1.TextChanged
        ' Single quotes are doubled so a name containing one stays inside the LIKE literal, and
        ' the % on both ends matches the text anywhere in Nombre.
        dt.DefaultView.RowFilter = "Nombre like '%" & Replace(CuadroDeTexto1.Text, "'", "''") & "%'"
    End Sub

    ''' <summary>
    ''' Sets the Habilitado cell of every grid row; no BD or controller call happens here.
    ''' </summary>
    Private Sub butNada_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butNada.Click
        For i = 0 To Me.dgvClientes.Rows.Count - 1
            Me.dgvClientes.Rows(i).Cells("Habilitado").Value = False
        Next
    End Sub

    Private Sub butTodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butTodo.Click
        For i = 0 To Me.dgvClientes.Rows.Count - 1 Step 1
            Me.dgvClientes.Rows(i).Cells("Habilitado").Value = True
        Next
    End Sub

    Private Sub cboRepartidores_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRepartidores.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can still be a DataRowView or Nothing.
        ' Both cases are skipped so only a key value reaches the comparison.
        If TypeOf cboRepartidores.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        If cboRepartidores.SelectedValue Is Nothing Then
            Exit Sub
        End If
        If cboRepartidores.SelectedValue > 0 Then
            dgvClientes.DataSource = ctlClien.DevolverPreImpresos(cboRepartidores.SelectedValue, DateTimePicker1.Value)
        Else
            dgvClientes.DataSource = ctlClien.DevolverPreImpresos(0, DateTimePicker1.Value)
        End If
    End Sub

    Private Sub butImprimirCuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butImprimirCuenta.Click
        ImprimirReporte()
    End Sub


    Sub ImprimirReporte()
        Dim Detalle As String = ""
        Dim DetalleCocina As String = ""
        For i = 0 To Me.dgvClientes.Rows.Count - 1
            ' Each row appends a condition followed by ' or ', so rows 7 and 9 give '... = 7 or
            ' ... = 9 or '. Cutting the last three characters removes 'or ' and leaves a trailing
            ' space.
            Detalle &= "tab.DetalleCuenta_PaqueteID = " & Me.dgvClientes.Rows(i).Cells("DetalleCuenta_PaqueteID").Value & " or "
            DetalleCocina &= "DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID = " & Me.dgvClientes.Rows(i).Cells("DetalleCuenta_PaqueteID").Value & " or "
        Next

        ' With no rows both strings stay empty, so no report opens and the update loop below has
        ' nothing to do.
        If Detalle.Length > 0 Then

            ' Each ShowDialog blocks until its window closes, so the reports appear one after
            ' another. The third and fourth filter only on CampoNombre values and the date, not on
            ' the listed rows.
            Dim frm As New FrmInforme
            frm.ReportePreImpresosNorrovex(Detalle.Substring(0, Detalle.Length - 3), DateTimePicker1.Value)
            frm.ShowDialog()

            Dim frm1 As New FrmInforme
            frm1.ReporteCocinaConNombreNorrovex(DetalleCocina.Substring(0, DetalleCocina.Length - 3), DateTimePicker1.Value)
            frm1.ShowDialog()


            Dim frm4 As New FrmInforme
            frm4.ReporteNorrovexConNombre("CampoNombre ='Especial'", DateTimePicker1.Value)
            frm4.ShowDialog()


            Dim frm5 As New FrmInforme
            frm5.ReporteNorrovexPonerNombre("CampoNombre ='Poner Nombre' or CampoNombre ='Niño' or CampoNombre ='Niña' ", DateTimePicker1.Value)
            frm5.ShowDialog()


        End If

        ' Runs only after every report window has closed.
        For i = 0 To Me.dgvClientes.Rows.Count - 1
            ctlClien.ActualizarCambio(Me.dgvClientes.Rows(i).Cells("ID").Value, False)
        Next

    End Sub


    ''' <summary>
    ''' Same refill as the combo handler, so a new date reloads the grid for the current selection.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If TypeOf cboRepartidores.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        If cboRepartidores.SelectedValue Is Nothing Then
            Exit Sub
        End If
        If cboRepartidores.SelectedValue > 0 Then
            dgvClientes.DataSource = ctlClien.DevolverPreImpresos(cboRepartidores.SelectedValue, DateTimePicker1.Value)
        Else
            dgvClientes.DataSource = ctlClien.DevolverPreImpresos(0, DateTimePicker1.Value)
        End If
    End Sub

End Class
