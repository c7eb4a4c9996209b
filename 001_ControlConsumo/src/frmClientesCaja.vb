' Shows a customer list in a grid and lets the user search, add, edit, charge, or assign a
' customer to a visit. The caller first sets context through ini_ and the public flags. The Load
' handler then binds data from ctlClientes and calls LoadGrid, which hides, relabels and adds
' button columns according to the style setting, the user type and those flags. Button cells open
' dialogs and then reload the grid, and Letter and menu1 decide whether a reload repeats the
' letter search or the text search. When the style setting is 557, the grid is rebound to a fresh
' result and its columns are rebuilt each time; otherwise dtsCli is refilled in place.
Imports ControlConsumo.PropiedadesGenerales
Imports System.Data.OleDb
Imports ControlConsumoLib
Imports ConfigRennelor
Imports Syncfusion.Grid.Windows

Public Class frmClientesCaja
    ''' <summary>
    ''' Customer data access; every load, search and count in this form goes through it.
    ''' </summary>
    Dim ctlCli As New ctlClientes
    ''' <summary>
    ''' Typed table bound to the grid outside style 557; ctlCli methods refill it in place, so the
    ''' grid updates without being rebound.
    ''' </summary>
    Dim dtsCli As New dtsClientes.ClientesDataTable
    ''' <summary>
    ''' Holds the visit id passed to ini_; a positive id makes LoadGrid add the Responsabilizar
    ''' column, and that column's click calls responsabilizar on this object.
    ''' </summary>
    Dim ctlVis As New ctlVisitas

    Dim _tipoUsuarioID As Integer = 0
    Dim _MeseroID As Integer = 0
    ''' <summary>
    ''' When True, LoadGrid adds Responsabilizar and hides editing, charging and filter controls,
    ''' and a Responsabilizar click skips the debt check; set it before the form loads, because
    ''' LoadGrid runs from Load.
    ''' </summary>
    Public _Devoluciones As Boolean = False
    ''' <summary>
    ''' When True, LoadGrid adds the Responsabilizar column even when no visit id is set.
    ''' </summary>
    Public _desdeVentas As Boolean = False
    ''' <summary>
    ''' Call before showing the form: Load and LoadGrid read the user type and visit id stored here,
    ''' and the edit, charge and discount dialogs receive the user type and waiter id.
    ''' </summary>
    Public Sub ini_(visitaID As Integer, tipoUsuario As Integer, meseroID As Integer)
        ctlVis.SetID(visitaID)
        _tipoUsuarioID = tipoUsuario
        _MeseroID = meseroID
    End Sub
    ''' <summary>
    ''' Expects the data source to be bound already, because every column is looked up by name;
    ''' button columns are appended, so the style 557 path clears the columns before each call.
    ''' </summary>
    Public Sub LoadGrid()
        dgvClientes.Columns("ID").Visible = False
        dgvClientes.Columns("Nombre").Visible = False
        dgvClientes.Columns("Apellidos").Visible = False
        dgvClientes.Columns("NombreApellido").DisplayIndex = 1

        dgvClientes.Columns("NombreApellido").HeaderText = "Cliente"

        ' Style 557 binds a different result set, which has a Direccion column and a Nacionalidad
        ' column that is shown under the Repartidor header; search by CI and the scroll buttons
        ' are hidden, and Buscar moves into the CI box's place.
        If configuration.gStyleBoliches1 = 557 Then
            dgvClientes.Columns("NombreApellido").MinimumWidth = 50
            Me.dgvClientes.Columns("Celular").Visible = False
            dgvClientes.Columns("CI").Visible = False
            Me.dgvClientes.Columns("Activo").Visible = False
            dgvClientes.Columns("Nacionalidad").Visible = True
            dgvClientes.Columns("Nacionalidad").HeaderText = "Repartidor"
            Me.dgvClientes.Columns("flagSync").Visible = False
            Me.dgvClientes.Columns("ClienteID").Visible = False
            Me.chbDeudores.Visible = False
            butDescuento.Visible = False
            butUp.Visible = False
            butDown.Visible = False
            txtCI.Visible = False
            butBuscar.Left = txtCI.Left
        Else
            dgvClientes.Columns("NombreApellido").MinimumWidth = 150
            dgvClientes.Columns("Direccion").Visible = False
            dgvClientes.Columns("Nacionalidad").Visible = False
        End If
        dgvClientes.Columns("Activo").Width = 20
        dgvClientes.Columns("Sexo").Visible = False
        dgvClientes.Columns("correo").Visible = False
        dgvClientes.Columns("cumpleanos").Visible = False
        dgvClientes.Columns("Saldo").Visible = False
        dgvClientes.Columns("Descuento").Visible = False
        dgvClientes.Columns("ReferidoPor").Visible = False
        dgvClientes.Columns("FacturaCredito").Visible = False
        If configuration.gGimnasio Then
            dgvClientes.Columns("Codigo").Visible = True
        Else
            dgvClientes.Columns("Codigo").Visible = False
        End If

        dgvClientes.Columns("MaxDeuda").Visible = False

        dgvClientes.Columns("NombreFactura").Visible = False
        dgvClientes.Columns("TipoDocumentoID").Visible = False
        ' The CI column keeps its data name but is headed NIT on every style.
        dgvClientes.Columns("CI").HeaderText = "NIT"
        dgvClientes.Columns("Comentarios").Visible = False
        If configuration.gStyleBoliches1 = 480 Or configuration.gStyleBoliches1 = 543 Or configuration.gStyleBoliches1 = 561 Then
            dgvClientes.Columns("Comentarios").Visible = True
            dgvClientes.Columns("Comentarios").HeaderText = "Curso"
        End If

        If configuration.gStyleBoliches1 = 481 Then
            dgvClientes.Columns("Nacionalidad").Visible = True
            dgvClientes.Columns("Nacionalidad").HeaderText = "Curso"
        End If
        If configuration.gStyleBoliches1 = 561 Then
            dgvClientes.Columns("Codigo").Visible = True
            dgvClientes.Columns("CI").Visible = False
        End If
        ' Button columns go after all data columns; CellClick dispatches on these Name values, so
        ' renaming one here means changing its Case label too.
        Dim btm As New DataGridViewButtonColumn()
        btm.Name = "EDITAR"
        dgvClientes.Columns.Add(btm)
        dgvClientes.Columns("EDITAR").HeaderText = "Editar"
        dgvClientes.Columns("EDITAR").Width = 80
        ' Assigning a customer only makes sense with a visit or a sale waiting for it, so the
        ' column is added only then.
        If ctlVis.GetID > 0 Or _desdeVentas Then
            Dim btr As New DataGridViewButtonColumn()
            btr.Name = "Responsabilizar"
            dgvClientes.Columns.Add(btr)
            dgvClientes.Columns("Responsabilizar").HeaderText = "Responsabilizar"
            dgvClientes.Columns("Responsabilizar").Width = 80

        End If
        ' With gSoloFacturacionGrande set, no Cobrar column is added.
        If configuration.gSoloFacturacionGrande Then

        Else
            Dim button As New DataGridViewButtonColumn()
            button.Name = "COBRAR"
            dgvClientes.Columns.Add(button)
            dgvClientes.Columns("COBRAR").HeaderText = "Cobrar"
            dgvClientes.Columns("COBRAR").Width = 80

            ' The Pagar column is added only when the machine name equals this literal.
            If My.Computer.Name = "EQUIPO-PRUEBA" Then
                Dim textogral As New DataGridViewButtonColumn()
                textogral.Name = "Pagar"
                dgvClientes.Columns.Add(textogral)
                dgvClientes.Columns("Pagar").HeaderText = "Pagar"
                dgvClientes.Columns("Pagar").Width = 60

            End If

        End If
        ' Permission rules follow: each check hides controls for particular user types, some only
        ' under particular style values, and later checks only hide more.
        If _tipoUsuarioID = 3 And (configuration.gStyleBoliches1 = 45 Or configuration.gStyleBoliches1 = 107) Then
            butAdd.Visible = False
        End If

        If _tipoUsuarioID <> 1 And configuration.gStyleBoliches1 = 63 Then
            dgvClientes.Columns("COBRAR").Visible = False
        End If
        If _tipoUsuarioID = 3 And (configuration.gStyleBoliches1 = 166 Or configuration.gStyleBoliches1 = 121) Then
            butAdd.Visible = False
            dgvClientes.Columns("EDITAR").Visible = False
        End If
        If _tipoUsuarioID = 2 Or (configuration.gStyleBoliches1 = 137 And _tipoUsuarioID = 3) Then
            butAdd.Visible = False
            dgvClientes.Columns("EDITAR").Visible = False
            dgvClientes.Columns("COBRAR").Visible = False

        End If
        ' User type 1 is the only type that keeps the discount button.
        If _tipoUsuarioID <> 1 Then
            butDescuento.Visible = False
        End If
        If (_tipoUsuarioID = 2 Or _tipoUsuarioID = 3) And (configuration.gStyleBoliches1 = 86 Or configuration.gStyleBoliches1 = 554) Then
            dgvClientes.Columns("EDITAR").Visible = False
        End If
        ' User types 2 and 3 see the active filter but cannot change it.
        If _tipoUsuarioID = 2 Or _tipoUsuarioID = 3 Then
            chbActivos.Enabled = False
        End If
        dgvClientes.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText


        Me.dgvClientes.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSteelBlue

        ' Return mode adds the assign column and hides every other action, whatever the earlier
        ' rules decided.
        If _Devoluciones Then
            Dim btr As New DataGridViewButtonColumn()
            btr.Name = "Responsabilizar"
            dgvClientes.Columns.Add(btr)
            dgvClientes.Columns("Responsabilizar").HeaderText = "Responsabilizar"
            dgvClientes.Columns("Responsabilizar").Width = 80

            dgvClientes.Columns("EDITAR").Visible = False
            dgvClientes.Columns("COBRAR").Visible = False
            butAdd.Visible = False
            butDescuento.Visible = False
            chbDeudores.Visible = False
            chbActivos.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Order matters: the data source must be bound before LoadGrid runs, since LoadGrid indexes
    ''' columns by name from the bound table.
    ''' </summary>
    Private Sub frmCaja_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        setIcon(Me.Icon)
        ' User type 3 under style 389 or 268 gets the form closed as it loads.
        If _tipoUsuarioID = 3 And (configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 268) Then
            Me.Close()
        End If
        Me.BackColor = ColorFondo
        dgvClientes.BackgroundColor = ColorFondo
        ' Style 557 binds the grid directly to the returned result; other styles fill dtsCli and
        ' bind that table.
        If configuration.gStyleBoliches1 = 557 Then
            dgvClientes.DataSource = ctlCli.ReturnAllClientesActivosMasDeuda(chbActivos.Checked, "")
        Else
            ctlCli.ReturnAllClientesActivos(dtsCli, chbActivos.Checked)
            dgvClientes.DataSource = dtsCli
        End If

        ' The catering button is shown only for the listed style values, including -1.
        If configuration.gStyleBoliches1 = 323 Or
        configuration.gStyleBoliches1 = -1 Or
        configuration.gStyleBoliches1 = 85 Or
        configuration.gStyleBoliches1 = 480 Or configuration.gStyleBoliches1 = 561 Then
            butCatering.Visible = True
        Else
            butCatering.Visible = False
        End If
        If configuration.gStyleBoliches1 = 79 Then
            butCheckHuella.Visible = True
        Else
            butCheckHuella.Visible = False
        End If
        ' Style -1 hides the add button.
        If configuration.gStyleBoliches1 = -1 Then
            butAdd.Visible = False
        End If
        LoadGrid()
    End Sub


    ''' <summary>
    ''' Clears the letter-search state so look filters by the text boxes, and later refreshes after
    ''' an edit also use look.
    ''' </summary>
    Private Sub butBuscar_Click(sender As System.Object, e As System.EventArgs) Handles butBuscar.Click
        Letter = ""
        menu1 = False
        look()
    End Sub

    ''' <summary>
    ''' Letter and menu1 record whether the last search came from the letter menu and with which
    ''' letter; the edit handler reads them to repeat that search.
    ''' </summary>
    Dim Letter As String
    Dim search2 As String
    Dim menu1 As Boolean
    ''' <summary>
    ''' Style 557 rebuilds the grid from a name-filtered query; other styles refill dtsCli, filtered
    ''' by name and CI only when one of them has text after trimming, e.g. a name of only spaces
    ''' gives the unfiltered query.
    ''' </summary>
    Public Sub look()
        Try
            If configuration.gStyleBoliches1 = 557 Then
                dgvClientes.Columns.Clear()
                dgvClientes.DataSource = ctlCli.ReturnAllClientesActivosMasDeuda(chbActivos.Checked, txtNombre.Text)
                LoadGrid()
            Else
                If txtNombre.Text.Trim.Length <> 0 Or txtCI.Text.Trim.Length <> 0 Then
                    ctlCli.ReturnAllClientsParaCajaActivos(dtsCli, txtNombre.Text, txtCI.Text, Letter, menu1, chbActivos.Checked)
                Else
                    ctlCli.ReturnAllClientsActivos(dtsCli, "", "", "", menu1, chbActivos.Checked)
                End If
            End If
        Catch ex As Exception
            ' Any load error is shown to the user instead of being raised.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the letter and sets menu1 before querying, so the refresh after an edit repeats this
    ''' same letter filter; the current name text is sent too.
    ''' </summary>
    Public Sub menuSearch(lett As String)
        Try
            Letter = lett
            menu1 = True
            ctlCli.ReturnAllClients(dtsCli, txtNombre.Text, search2, Letter, menu1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Each letter item passes its own letter to menuSearch; the handlers for B through Z follow
    ''' the same pattern.
    ''' </summary>
    Private Sub AToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AToolStripMenuItem.Click
        menuSearch("A")
    End Sub


    Private Sub BToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BToolStripMenuItem.Click
        menuSearch("B")
    End Sub

    Private Sub CToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CToolStripMenuItem.Click
        menuSearch("C")

    End Sub

    Private Sub DToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DToolStripMenuItem.Click
        menuSearch("D")
    End Sub

    Private Sub EToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EToolStripMenuItem.Click
        menuSearch("E")

    End Sub

    Private Sub FToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FToolStripMenuItem.Click
        menuSearch("F")
    End Sub

    Private Sub GToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GToolStripMenuItem.Click
        menuSearch("G")
    End Sub

    Private Sub HToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HToolStripMenuItem.Click
        menuSearch("H")

    End Sub

    Private Sub IToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles IToolStripMenuItem.Click
        menuSearch("I")
    End Sub

    Private Sub JToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles JToolStripMenuItem.Click
        menuSearch("J")
    End Sub

    Private Sub KToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles KToolStripMenuItem.Click
        menuSearch("K")
    End Sub

    Private Sub LToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LToolStripMenuItem.Click
        menuSearch("L")
    End Sub

    Private Sub MToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MToolStripMenuItem.Click
        menuSearch("M")
    End Sub

    Private Sub NToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NToolStripMenuItem.Click
        menuSearch("N")
    End Sub

    Private Sub OToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OToolStripMenuItem.Click
        menuSearch("O")
    End Sub

    Private Sub PToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PToolStripMenuItem.Click
        menuSearch("P")
    End Sub

    Private Sub QToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles QToolStripMenuItem.Click
        menuSearch("Q")
    End Sub

    Private Sub RToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RToolStripMenuItem.Click
        menuSearch("R")
    End Sub

    Private Sub SToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SToolStripMenuItem.Click
        menuSearch("S")
    End Sub

    Private Sub TToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TToolStripMenuItem.Click
        menuSearch("T")
    End Sub

    Private Sub UToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UToolStripMenuItem.Click
        menuSearch("U")
    End Sub

    Private Sub VToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VToolStripMenuItem.Click
        menuSearch("V")
    End Sub

    Private Sub WToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WToolStripMenuItem.Click
        menuSearch("W")
    End Sub

    Private Sub XToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles XToolStripMenuItem.Click
        menuSearch("X")
    End Sub

    Private Sub YToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles YToolStripMenuItem.Click
        menuSearch("Y")
    End Sub

    Private Sub ZToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZToolStripMenuItem.Click
        menuSearch("Z")
    End Sub

    ''' <summary>
    ''' Clears the letter state and reloads with empty filters; the text boxes only choose which of
    ''' the two load methods is called.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Letter = ""
        menu1 = False
        Try
            If txtNombre.Text.Trim.Length <> 0 Or txtCI.Text.Trim.Length <> 0 Then
                ctlCli.ReturnAllClientsParaCaja(dtsCli, "", "", Letter, menu1)
            Else
                ctlCli.ReturnAllClients(dtsCli, "", "", "", menu1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Set when a customer is assigned; the caller can read it once the dialog returns OK.
    ''' </summary>
    Public ClienteEscogidoID As Integer = 0
    ''' <summary>
    ''' Clicks on the header row (RowIndex -1) are ignored; other clicks are dispatched by the name
    ''' of the clicked column, so clicks on data cells do nothing.
    ''' </summary>
    Private Sub dgvClientes_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvClientes.CellClick
        Try
            Dim DataGridView1 As New DataGridView
            DataGridView1 = sender
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            Dim iColumn As Integer = e.ColumnIndex
            If iColumn > -1 Then
                Dim colnom As String = DataGridView1.Columns(e.ColumnIndex).Name
                Select Case colnom
                    Case "Responsabilizar"
                        If Not _Devoluciones Then

                            ' Outside return mode and style 107, a customer with debt triggers a
                            ' prompt, and a Yes opens the payment dialog modally before the
                            ' assignment continues.
                            If Not configuration.gStyleBoliches1 = 107 Then
                                '---------------------DEUDAS
                                Dim control As New ctlDetalleCuenta
                                If control.ClienteTieneDeuda(DataGridView1.Rows(e.RowIndex).Cells("ID").Value) Then
                                    Dim result As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Este Cliente tiene Deuda, Desea verla?", MsgBoxStyle.YesNo, " Deuda ")

                                    If result = MsgBoxResult.Yes Then
                                        Dim F As New frmPagoParcial
                                        F.inicliente1_(DataGridView1.Rows(e.RowIndex).Cells("ID").Value, True)
                                        F.ShowDialog()
                                    End If
                                End If
                            End If

                        End If

                        ' The assignment happens whatever the debt answer was; DialogResult OK
                        ' plus ClienteEscogidoID tells the caller which customer was chosen.
                        ClienteEscogidoID = DataGridView1.Rows(e.RowIndex).Cells("ID").Value.ToString
                        ctlVis.responsabilizar(DataGridView1.Rows(e.RowIndex).Cells("ID").Value.ToString)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()

                    Case "EDITAR"
                        Dim f As New frmEntClientes
                        f.Text = "Modificar Clientes"
                        ' Cells 0 to 11 are passed by position, so this call depends on the bound
                        ' table's column order; the button columns are appended after them and do
                        ' not shift those positions.
                        f.LoadInformation(0, DataGridView1.Rows(e.RowIndex).Cells(0).Value, DataGridView1.Rows(e.RowIndex).Cells(1).Value, DataGridView1.Rows(e.RowIndex).Cells(2).Value, DataGridView1.Rows(e.RowIndex).Cells(3).Value, DataGridView1.Rows(e.RowIndex).Cells(4).Value, DataGridView1.Rows(e.RowIndex).Cells(5).Value, DataGridView1.Rows(e.RowIndex).Cells(6).Value, DataGridView1.Rows(e.RowIndex).Cells(7).Value, DataGridView1.Rows(e.RowIndex).Cells(8).Value, DataGridView1.Rows(e.RowIndex).Cells(9).Value, DataGridView1.Rows(e.RowIndex).Cells(10).Value, DataGridView1.Rows(e.RowIndex).Cells(11).Value, DataGridView1.Rows(e.RowIndex).Cells("ReferidoPor").Value, DataGridView1.Rows(e.RowIndex).Cells("FacturaCredito").Value, DataGridView1.Rows(e.RowIndex).Cells("Activo").Value, DataGridView1.Rows(e.RowIndex).Cells("Direccion").Value, DataGridView1.Rows(e.RowIndex).Cells("Codigo").Value, DataGridView1.Rows(e.RowIndex).Cells("MaxDeuda").Value, DataGridView1.Rows(e.RowIndex).Cells("NombreFactura").Value, DataGridView1.Rows(e.RowIndex).Cells("TipoDocumentoID").Value)
                        f.ini_(_tipoUsuarioID, _MeseroID)
                        f.ShowDialog()

                        ' After editing, the data is reloaded: style 557 rebuilds the grid, other
                        ' styles refill dtsCli in place.
                        If configuration.gStyleBoliches1 = 557 Then
                            dgvClientes.Columns.Clear()
                            dgvClientes.DataSource = ctlCli.ReturnAllClientesActivosMasDeuda(chbActivos.Checked, "")
                            LoadGrid()
                        Else
                            ctlCli.ReturnAllClientesActivos(dtsCli, chbActivos.Checked)

                        End If
                        ' Repeats the last search so the user stays on the filtered list they had
                        ' before editing.
                        If menu1 Then
                            menuSearch(Letter)
                        Else
                            look()
                        End If
                    ' The user type and waiter id are set on the payment dialog before
                    ' inicliente1_ loads the customer; only style 557 reloads the grid after it
                    ' closes.
                    Case "COBRAR"
                        Dim f As New frmPagoParcial
                        f._TipoUsuarioID1 = _tipoUsuarioID
                        f._meseroID1 = _MeseroID

                        f.inicliente1_(DataGridView1.Rows(e.RowIndex).Cells("ID").Value.ToString, True)
                        f.ShowDialog()
                        If configuration.gStyleBoliches1 = 557 Then


                            dgvClientes.Columns.Clear()
                            dgvClientes.DataSource = ctlCli.ReturnAllClientesActivosMasDeuda(chbActivos.Checked, "")
                            LoadGrid()
                        End If

                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Counts customers before and after the entry dialog to detect an insert: e.g. 120 before and
    ''' 121 after loads the newest customer into dtsCli, while a cancel leaves 120 and nothing is
    ''' reloaded.
    ''' </summary>
    Private Sub butAdd_Click(sender As System.Object, e As System.EventArgs) Handles butAdd.Click
        Dim cant As Integer = ctlCli.countClientes
        Dim F As New frmEntClientes
        F.Text = "Insertar Clientes"
        ' Zero ids, empty texts and default flags describe a new customer for the entry dialog.
        F.LoadInformation(0, 0, "", "", 0, True, "", "", "", "", Nothing, 0, 0, 0, False, True, "", "", 0, "", 0)
        F.ini_(_tipoUsuarioID, _MeseroID)
        F.ShowDialog()
        ' Style 557 instead rebuilds the grid filtered by the name typed in the dialog.
        If configuration.gStyleBoliches1 = 557 Then
            dgvClientes.Columns.Clear()
            dgvClientes.DataSource = ctlCli.ReturnAllClientesActivosMasDeuda(chbActivos.Checked, F.NombreCuadroDeTexto.Text)
            LoadGrid()
        Else
            Dim cant2 As Integer = ctlCli.countClientes
            If cant2 > cant Then
                ctlCli.returnUltimoClienteActivos(dtsCli, chbActivos.Checked)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Enter in either the name box or the CI box runs the text search and clears the letter state.
    ''' </summary>
    Private Sub txtNombre_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress, txtCI.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            Letter = ""
            menu1 = False
            look()
        End If
    End Sub

    ''' <summary>
    ''' Scrolls up one row, stopping at the first row.
    ''' </summary>
    Private Sub butUp_Click(sender As System.Object, e As System.EventArgs) Handles butUp.Click
        If dgvClientes.FirstDisplayedScrollingRowIndex > 0 Then
            dgvClientes.FirstDisplayedScrollingRowIndex = dgvClientes.FirstDisplayedScrollingRowIndex - 1
        End If
    End Sub

    ''' <summary>
    ''' Scrolls down one row only while the first visible row is before the last row index; with 0
    ''' or 1 rows nothing moves.
    ''' </summary>
    Private Sub butDown_Click(sender As System.Object, e As System.EventArgs) Handles butDown.Click
        If dgvClientes.RowCount > 1 AndAlso dgvClientes.FirstDisplayedScrollingRowIndex < dgvClientes.RowCount - 1 Then
            dgvClientes.FirstDisplayedScrollingRowIndex = dgvClientes.FirstDisplayedScrollingRowIndex + 1
        End If

    End Sub


    Private Sub butCatering_Click(sender As System.Object, e As System.EventArgs) Handles butCatering.Click
        Dim F As New frmPreImpresos
        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the fingerprint input form without blocking this one.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles butCheckHuella.Click
        Dim F As New frmInputHuella
        F.Show()
    End Sub

    ''' <summary>
    ''' Checked shows only debtors; unchecked reloads all customers for user type 1 and the
    ''' active-filtered list for every other type.
    ''' </summary>
    Private Sub chbDeudores_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbDeudores.CheckedChanged
        If chbDeudores.Checked Then
            ctlCli.ReturnClientesDeudores(dtsCli)
        Else
            If _tipoUsuarioID = 1 Then
                ctlCli.ReturnAllClientes(dtsCli)
            Else
                ctlCli.ReturnAllClientesActivos(dtsCli, chbActivos.Checked)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The discount dialog receives the waiter id and user type.
    ''' </summary>
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles butDescuento.Click
        Dim F As New frmDescuentos
        F._MeseroID = _MeseroID
        F._TipoUsuarioID = _tipoUsuarioID

        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' The first change event only clears Firts and reloads nothing; each later toggle reloads with
    ''' the new active filter, rebuilding the grid in style 557.
    ''' </summary>
    Private Sub chbActivos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbActivos.CheckedChanged
        If Not Firts Then


            If configuration.gStyleBoliches1 = 557 Then
                dgvClientes.Columns.Clear()
                dgvClientes.DataSource = ctlCli.ReturnAllClientesActivosMasDeuda(chbActivos.Checked, txtNombre.Text)
                LoadGrid()
            Else
                ctlCli.ReturnAllClientesActivos(dtsCli, chbActivos.Checked)

            End If
        Else
            Firts = False
        End If

    End Sub

    ''' <summary>
    ''' Starts True so the first active-filter change event is consumed without a reload.
    ''' </summary>
    Dim Firts As Boolean = True
    Dim LastSelectedRow As Integer = 0
    Private Sub frmClientesCaja_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub


End Class
