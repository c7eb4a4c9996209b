' Edits one client: CargarDatos copies the header fields from its arguments and binds three grids
' (periodic controls, purchased packages and payments) for the client ID it hands to both
' ctlClient and ctlcont. The caption prefix ("Ver", "Insertar", "Modificar") selects behaviour:
' Load turns off the editing buttons for "Ver", and Guardar picks the insert or modify path from
' it. Handlers open modal child forms for the client or the selected row and rebind the affected
' grid once the dialog closes. DevolverCantRestante then overwrites each package row's
' CantidadUsada cell with a computed count. ini_ must run before the form loads, because Load
' reads the stored user type.
Imports Syncfusion.XlsIO

Public Class frmEntClientes_NT
    Inherits FrmAHeredarEnt2

    ''' <summary>
    ''' ctlClient and ctlcont both receive the same client ID in CargarDatos, and later handlers
    ''' read it from either one, so they must stay in step.
    ''' </summary>
    Private ReadOnly ctlClient As New ctlClientes_NT
    Private ReadOnly ctlcont As New ctlControles_NT
    Private ReadOnly ctlDetal As New ctlDetalleCuentas_Paquetes
    Private ReadOnly ctlZon As New ctlZonas
    ''' <summary>
    ''' Holds the Producto of the first row from DevolverPaquetesVigentes and is passed on to
    ''' frmEntParaClientes_NT. It stays Nothing for client ID 0 or when no package is current.
    ''' </summary>
    Dim NombrePaquete As String
    ''' <summary>
    ''' Passed to DevolverInfoBasica in reini_, which then copies them back into the name, surname
    ''' and phone boxes.
    ''' </summary>
    Dim npersona, apersona, celpersona As String
    Dim talla As Double = 0
    ''' <summary>
    ''' Set by ini_ and passed on to every child form that takes them. _TipoUsuarioID also decides
    ''' in Load whether the package insert button is shown.
    ''' </summary>
    Private _MeseroID As Integer
    Private _TipoUsuarioID As Integer
    Dim ctlPagos As New ControlConsumoLib.clsPagos

    'Se usa en el menu principal 
    Public Sub ini_(ByVal MeseroID As Integer, ByVal TipoUsuarioID As Integer)
        _MeseroID = MeseroID
        _TipoUsuarioID = TipoUsuarioID
    End Sub

    Private Sub frmEntClientes_NT1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToScreen()
        ModificarBindingNavigator()
        AddDirtyEvent(Me)

        BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
        ' A caption beginning with "Ver" opens the form for viewing: the sub-form button stays
        ' usable while the detail insert, modify and delete buttons are turned off.
        If Me.Text.Substring(0, 3) = "Ver" Then
            btnSuperFormulario.Enabled = True
            tsEliminarDetalleControl.Enabled = False
            tsInsertarDetalleControl.Enabled = False
            tsInsertarDetallePaquetes.Enabled = False
            tsModificarDetallePaquetes.Enabled = False
        End If

        ' Only user type 1 sees the button that registers package usage.
        If _TipoUsuarioID <> 1 Then
            tsInsertarDetallePaquetes.Visible = False
        End If


        ' Recomputes the remaining count for any package rows that CargarDatos has already bound.
        DevolverCantRestante()

    End Sub

    Public Sub CargarDatos(ByVal ClienteID As Integer, ByVal FechaConsulta As Date, ByVal Nombre As String,
                           ByVal Apellidos As String, _
                   ByVal Cel As String, ByVal Habilitado As Boolean,
                   ByVal direccion As String, ByVal laty As Double, ByVal lonx As Double, ByVal zonaId As Integer,
                   ByVal Obs As String, ByVal nroEntrega As Double,
                    ByVal especificacion As String, ByVal paquete As String,
                    ByVal cambio As Boolean, ByVal frecordatorio As Date,
                    ByVal campoNombre As String)

        ' Both combos are filled before SelectedValue and Text are assigned below, so the stored
        ' zone and package can match an existing item.
        PropiedadesGenerales.RellenarComboBox(cboZonaID, ctlZon.devolverZonasActivasPorNombre, True, "")
        PropiedadesGenerales.RellenarComboBox(cboPaquete, ctlClient.ToReturnCodigos(), True, "")
        ctlClient.setClienteID(ClienteID)
        ConsultaDateTimePicker.Value = FechaConsulta
        NombreCuadroDeTexto.Text = Nombre
        ApellidosCuadroDeTexto.Text = Apellidos
        CelCuadroDeTexto.Text = Cel
        HabilitadoCheckbox.Checked = Habilitado

        DireccionCuadroDeTexto.Text = direccion
        ' The Double coordinates and delivery number reach the text boxes through VB's implicit
        ' conversion to String.
        LatyCuadroDeTexto.Text = laty
        LonxCuadroDeTexto.Text = lonx
        cboZonaID.SelectedValue = zonaId
        ObservacionCuadroDeTexto.Text = Obs
        NroOredenCuadroDeTexto.Text = nroEntrega
        EspecificacionCuadroDeTexto.Text = especificacion
        cboPaquete.Text = paquete
        'Campos Nuevos
        cambiochb.Checked = cambio
        RecordatorioDateTimePicker.Value = frecordatorio
        CampoNombreCuadroDeTexto.Text = campoNombre

        ' Client ID 0 means a client not yet saved, so the tabs holding controls, packages and
        ' payments are disabled until an ID exists.
        ctlcont.setClienteID(ClienteID)
        If ctlcont.getClienteID = 0 Then
            TabControl1.Enabled = False
        End If
        LoadGrid()
        ' The grid is made editable as a whole, but every bound column below is set ReadOnly one
        ' by one, so only the added button column reacts to the user.
        dgvDetallePaquetes.DataSource = ctlDetal.DevolverDetalleXCliente_NT(ClienteID)
        dgvDetallePaquetes.ReadOnly = False
        dgvDetallePaquetes.Columns("DetalleCuenta_PaqueteID").Visible = False
        dgvDetallePaquetes.Columns("DetalleCuenta_PaqueteID").ReadOnly = True

        dgvDetallePaquetes.Columns("Cantidad").ReadOnly = True
        dgvDetallePaquetes.Columns("Cantidad").Visible = True

        dgvDetallePaquetes.Columns("CantidadUsada").Visible = True
        ' The header reads "Cant. Restante" because DevolverCantRestante replaces this column's
        ' bound value with a computed count.
        dgvDetallePaquetes.Columns("CantidadUsada").HeaderText = "Cant. Restante"
        dgvDetallePaquetes.Columns("CantidadUsada").ReadOnly = True

        dgvDetallePaquetes.Columns("FechaExpiracion").Visible = False
        dgvDetallePaquetes.Columns("FechaExpiracion").ReadOnly = True

        dgvDetallePaquetes.Columns("Producto").HeaderText = "Codigo de Paquete"
        dgvDetallePaquetes.Columns("DetalleCuentaID").Visible = False

        dgvDetallePaquetes.Columns("ProductoNombre").Visible = True
        dgvDetallePaquetes.Columns("ProductoNombre").HeaderText = "Paquete"
        dgvDetallePaquetes.Columns("Producto").Visible = True
        dgvDetallePaquetes.Columns("ProductoNombre").ReadOnly = True
        dgvDetallePaquetes.Columns("Producto").ReadOnly = True
        dgvDetallePaquetes.Columns("Pago").Visible = True
        dgvDetallePaquetes.Columns("Debe").Visible = True
        dgvDetallePaquetes.Columns("Pago").ReadOnly = True
        dgvDetallePaquetes.Columns("Debe").ReadOnly = True

        dgvDetallePaquetes.Columns("Observacion").Visible = True
        dgvDetallePaquetes.Columns("ID").Visible = True

        ' Clicking this unbound button column is handled in dgvDetallePaquetes_CellClick, which
        ' edits the row's Observacion.
        Dim Observacioncolumn As New DataGridViewButtonColumn
        Observacioncolumn.Name = "ObservacionesButton"

        dgvDetallePaquetes.Columns.Add(Observacioncolumn)
        dgvDetallePaquetes.Columns("ObservacionesButton").HeaderText = "Obs."
        dgvDetallePaquetes.Columns("ObservacionesButton").Width = 35

        'PAGOS
        Dim ctl As New ControlConsumoLib.ctlDetalleCuenta
        ' Payments are looked up by the client ID already stored in ctlClient.
        dgvDetallePagos.DataSource = ctl.devolverPagosXClienteID(ctlClient.getClienteID)
        dgvDetallePagos.Columns("PagoID").Visible = False
        dgvDetallePagos.Columns("Cuentas").Visible = False


        dgvDetallePagos.Columns("Fecha").HeaderText = "Fecha Pago"
        dgvDetallePagos.Columns("DetalleCuentaID").Visible = False
        dgvDetallePagos.Columns("MontoBs").Visible = True
        dgvDetallePagos.Columns("MontoBs").HeaderText = "MontoPagado"

        ' The "no package" warning appears only for an existing client. NombrePaquete is taken
        ' only when at least one current package is returned.
        If ClienteID <> 0 Then
            If dgvDetallePaquetes.Rows.Count = 0 Then
                MsgBox("El cliente no tiene ningun paquete comprado")
            Else
                Dim DT As DataTable = ctlDetal.DevolverPaquetesVigentes(ClienteID)
                If DT.Rows.Count > 0 Then
                    NombrePaquete = DT.Rows(0)("Producto")
                End If
            End If

        End If
        ' A control can be added only when the client owns at least one package.
        If dgvDetallePaquetes.Rows.Count = 0 Then
            tsInsertarDetalleControl.Enabled = False
        Else
            tsInsertarDetalleControl.Enabled = True
        End If
        NombreCuadroDeTexto.Focus()
        DevolverCantRestante()

        ' Integer columns use "###,###,###", so 1234567 shows as "1,234,567". Double and Decimal
        ' columns use "###,###,###.##", so 1234.5 shows as "1,234.5". With only '#' placeholders,
        ' a value of 0 shows as an empty cell.
        With dgvDetallePaquetes
            For i = 0 To .ColumnCount - 1
                If .Columns(i).ValueType IsNot Nothing Then
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                    End If
                End If
            Next
            ' With no current cell, the package handlers find CurrentRow empty and ask the user to
            ' select a cell until a row is clicked.
            .ClearSelection() : .CurrentCell = Nothing
        End With

    End Sub

    ''' <summary>
    ''' For each package row, calls DevolverDiasFaltantes with the row's DetalleCuenta_PaqueteID and
    ''' writes the number of rows it returns into CantidadUsada. For example, 12 returned rows make
    ''' the cell show 12. The value is set in the grid only and is not saved.
    ''' </summary>
    Public Sub DevolverCantRestante()
        For i = 0 To dgvDetallePaquetes.Rows.Count - 1
            dgvDetallePaquetes.Rows(i).Cells("CantidadUsada").Value = ctlDetal.DevolverDiasFaltantes(Convert.ToInt32(dgvDetallePaquetes.Rows(i).Cells("DetalleCuenta_PaqueteID").Value)).Rows.Count
        Next

    End Sub

    Public Sub LoadGrid()
        ' Rebinds from ctlcont, which returns the controls for the client ID set in CargarDatos.
        dgvControl.DataSource = ctlcont.DevolverControlesDeCliente()
        dgvControl.ReadOnly = True
        dgvControl.Columns("ID").Visible = False
        dgvControl.Columns("FechaControl").Visible = True
        ' DisplayIndex puts the columns in the order FechaControl 0, Peso 1, PesoPerdido 2, IMC 3,
        ' VEN 4, PlanEntregado 5. Masa is moved to position 9.
        dgvControl.Columns("FechaControl").DisplayIndex = 0
        dgvControl.Columns("FechaControl").HeaderText = "Fecha de Control"
        dgvControl.Columns("ClienteID").Visible = False
        dgvControl.Columns("Peso").Visible = True
        dgvControl.Columns("Peso").DisplayIndex = 1
        dgvControl.Columns("IMC").Visible = True
        dgvControl.Columns("IMC").DisplayIndex = 3
        dgvControl.Columns("VEN").Visible = True
        dgvControl.Columns("VEN").DisplayIndex = 4

        dgvControl.Columns("PesoPerdido").Visible = True
        dgvControl.Columns("PesoPerdido").DisplayIndex = 2
        dgvControl.Columns("PesoPerdido").HeaderText = "Peso Perdido"
        dgvControl.Columns("PorcentajePerdido").Visible = True
        dgvControl.Columns("PorcentajePerdido").HeaderText = " % Perdida"
        dgvControl.Columns("PlanEntregado").Visible = True
        dgvControl.Columns("PlanEntregado").DisplayIndex = 5
        dgvControl.Columns("PlanEntregado").HeaderText = "Plan Entregado"
        dgvControl.Columns("PorcentajeTotalPerdido").Visible = True
        dgvControl.Columns("PorcentajeTotalPerdido").HeaderText = " % Total Perdida"

        dgvControl.Columns("Grasa").Visible = True
        dgvControl.Columns("Masa").Visible = True
        dgvControl.Columns("Masa").DisplayIndex = 9
        dgvControl.Columns("Hipoglucemia").Visible = True
        dgvControl.Columns("Hipoglucemia").HeaderText = "Sint. Hipoglucemia"
        dgvControl.Columns("Estreñimiento").Visible = True
        dgvControl.Columns("Estreñimiento").HeaderText = "Estreñimiento-Diarrea"
        dgvControl.Columns("Hidratacion").Visible = True
        dgvControl.Columns("Hidratacion").HeaderText = "Grado hidratacon"
        dgvControl.Columns("ActividadFisica").Visible = True
        dgvControl.Columns("ActividadFisica").HeaderText = "Actividad Fisica"
        dgvControl.Columns("Permitido").Visible = True
        dgvControl.Columns("Permitido").HeaderText = "Permitido"

        dgvControl.Columns("Observaciones").Visible = True
        ' Delete is offered only when the grid has rows. The delete handler repeats this check
        ' after each deletion.
        If dgvControl.Rows.Count = 0 Then
            tsEliminarDetalleControl.Enabled = False
        ElseIf dgvControl.Rows.Count > 0 Then
            tsEliminarDetalleControl.Enabled = True
        End If

    End Sub


    Public Overrides Sub Guardar()
        Try
            ' With And, a save is refused only when both name and surname are empty. One of them
            ' alone is enough.
            If NombreCuadroDeTexto.Text = "" And ApellidosCuadroDeTexto.Text = "" Then
                MsgBox("Debe Ingresar Nombre/Apellidos")
                Exit Sub
            End If
            is_Dirty = False

            If Me.Text.Substring(0, 9) = "Modificar" Then

                ' An empty phone is sent as 0. The coordinates and delivery number go through as
                ' text, as typed.
                ctlClient.GuardarLoBasico(ConsultaDateTimePicker.Value, NombreCuadroDeTexto.Text, _
                                     ApellidosCuadroDeTexto.Text,
                                        If(CelCuadroDeTexto.Text = "", 0, CelCuadroDeTexto.Text),
                                            HabilitadoCheckbox.Checked, _
                                            DireccionCuadroDeTexto.Text, LatyCuadroDeTexto.Text, LonxCuadroDeTexto.Text, cboZonaID.SelectedValue, _
                                               ObservacionCuadroDeTexto.Text, NroOredenCuadroDeTexto.Text, EspecificacionCuadroDeTexto.Text, cboPaquete.Text,
                                               cambiochb.Checked, RecordatorioDateTimePicker.Value, CampoNombreCuadroDeTexto.Text)
            End If
            'Aqui se inserta solo la información primaria del cliente, para que pueda visualizarle el codigo asignado

            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlClient.GuardarLoBasico(ConsultaDateTimePicker.Value, NombreCuadroDeTexto.Text, _
                                 ApellidosCuadroDeTexto.Text,
                                         If(CelCuadroDeTexto.Text = "", 0, CelCuadroDeTexto.Text),
                                            HabilitadoCheckbox.Checked, _
                                            DireccionCuadroDeTexto.Text, LatyCuadroDeTexto.Text, LonxCuadroDeTexto.Text, cboZonaID.SelectedValue, _
                                               ObservacionCuadroDeTexto.Text, NroOredenCuadroDeTexto.Text, EspecificacionCuadroDeTexto.Text, cboPaquete.Text,
                                               cambiochb.Checked, RecordatorioDateTimePicker.Value, CampoNombreCuadroDeTexto.Text)

                ' Renaming the caption sends the next Guardar down the "Modificar" branch, so the
                ' client is not inserted twice. Because the "Modificar" check runs before this
                ' branch, a single call never runs both saves.
                Me.Text = "Modificar Clientes"


            End If

        Catch ex As Exception
            ' A failed save is reported in a message box. The form stays open with its values, but
            ' is_Dirty has already been cleared.
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub btnSuperFormulario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuperFormulario.Click

        Try
            ' The client is saved before the sub-form opens, so a new client has an ID to pass to
            ' CargarDatos1. The child's caption copies this form's view or modify mode.
            Dim savepagar As New frmEntParaClientes_NT
            If NombreCuadroDeTexto.Text = "" And ApellidosCuadroDeTexto.Text = "" Then
                MsgBox("Debe Ingresar Nombre/Apellidos")
                Exit Sub
            End If
            Guardar()
            If Me.Text.Substring(0, 3) = "Ver" Then
                savepagar.Text = "Ver Clientes"
            Else
                savepagar.Text = "Modificar Clientes"
            End If
            savepagar.CargarDatos1(ctlClient.getClienteID, NombrePaquete)
            savepagar.ShowDialog()
            ' After the dialog closes, the name, surname and phone are read back, because the
            ' child form may have changed them.
            reini_()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub reini_()
        ctlClient.DevolverInfoBasica(npersona, apersona, celpersona)
        NombreCuadroDeTexto.Text = npersona
        ApellidosCuadroDeTexto.Text = apersona
        CelCuadroDeTexto.Text = celpersona
    End Sub

    Private Sub tsInsertarDetalleControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsInsertarDetalleControl.Click

        Try
            Dim savecontrol As New frmEntControles_NT
            savecontrol.Text = "Insertar Control Clientes"
            ' A control needs a stored Talla value. When DevolverDato returns DBNull, the user is
            ' told to enter the nutritional evaluation first.
            If Not IsDBNull(ctlClient.DevolverDato("Talla")) Then
                ' Opens an empty control with ID 0 and zero or empty values. The last argument
                ' carries the package code from cboPaquete. The control grid is reloaded after the
                ' dialog closes.
                savecontrol.CargarDatos(0, ctlcont.getClienteID, savecontrol.ControlDateTimePicker.Value, 0, 0, 0, 0,
                                      "", 0, 0, 0, "", "", "", "", "", "", cboPaquete.Text)


                savecontrol.ini_(_MeseroID, _TipoUsuarioID)
                savecontrol.ShowDialog()
                LoadGrid()



            Else
                MsgBox("Es necesario ingresar datos de Evaluacion Nutricional antes realizar controles periodicos")

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub tsEliminarDetalleControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsEliminarDetalleControl.Click
        Try
            Dim CurrentRow As Integer
            Dim cell As Integer

            CurrentRow = dgvControl.CurrentRow.Index
            cell = dgvControl.CurrentCell.ColumnIndex


            Dim ID As Integer
            If CurrentRow >= 0 Then
                Dim valorDialogo As MsgBoxResult
                ' The ID is read from the first cell, so this relies on ID being the first column
                ' of the data that DevolverControlesDeCliente returns.
                ID = dgvControl.Rows(CurrentRow).Cells(0).Value

                valorDialogo = MsgBox("Realmente desea eliminar este registro ?", MsgBoxStyle.YesNo, " Eliminar ")
                If valorDialogo = vbYes Then
                    ctlcont.setID(ID)
                    ctlcont.Eliminar()
                    LoadGrid()
                    ' After the reload, selection moves to the row above, keeping the same column.
                    ' When the first row was deleted, the grid keeps its default selection.
                    If CurrentRow > 0 Then

                        dgvControl.CurrentCell = dgvControl.Rows(CurrentRow - 1).Cells(cell)
                    End If
                    If dgvControl.Rows.Count = 0 Then
                        tsEliminarDetalleControl.Enabled = False
                    End If
                End If
            Else
                MsgBox("Seleccione alguna celda")
            End If
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub tsbProcedimientosModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsModificarDetallePaquetes.Click

        If dgvDetallePaquetes.Rows.Count = 0 Then
            MsgBox("El cliente no tiene ningun paquete comprado")
        Else
            Dim CurrentRow As Integer = -1
            If dgvDetallePaquetes.CurrentRow IsNot Nothing Then
                CurrentRow = dgvDetallePaquetes.CurrentRow.Index
            End If
            If CurrentRow >= 0 Then
                Dim frm As New frmModificarExpiracionPaquete
                ' Passes the package's Cantidad, its ID, its DetalleCuenta_PaqueteID and its
                ' current FechaExpiracion to the expiry editor. The grid is rebound from the store
                ' after the dialog closes.
                frm.DiasAnteriores = dgvDetallePaquetes.Rows(CurrentRow).Cells("Cantidad").Value
                frm.paqActual = dgvDetallePaquetes.Rows(CurrentRow).Cells("ID").Value
                frm.ini_(dgvDetallePaquetes.Rows(CurrentRow).Cells("DetalleCuenta_PaqueteID").Value, _
                         dgvDetallePaquetes.Rows(CurrentRow).Cells("FechaExpiracion").Value, _MeseroID)
                frm.ShowDialog()
                dgvDetallePaquetes.DataSource = ctlDetal.DevolverDetalleXCliente_NT(ctlClient.getClienteID)
            Else
                MsgBox("Seleccione alguna celda")
            End If
            ' Runs on both branches, because rebinding brings back the raw CantidadUsada values.
            DevolverCantRestante()
        End If
    End Sub

    Private Sub dgvDetallePaquetes_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvDetallePaquetes.MouseDoubleClick

    End Sub

    Private Sub tsbProcedimientosInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsInsertarDetallePaquetes.Click
        insertar()
        DevolverCantRestante()
    End Sub

    Public Sub insertar()
        If dgvDetallePaquetes.Rows.Count = 0 Then
            MsgBox("El cliente no tiene ningun paquete comprado")
        Else
            Dim CurrentRow As Integer = -1
            If dgvDetallePaquetes.CurrentRow IsNot Nothing Then
                CurrentRow = dgvDetallePaquetes.CurrentRow.Index
            End If
            Dim SavePedido As New frmUsoPaquetes
            SavePedido.Text = "Insertar Uso Paquetes"
            If CurrentRow >= 0 Then
                ' A DBNull package detail ID is passed as 0. The package grid is rebound after the
                ' usage dialog closes, and the click handler then recomputes the remaining counts.
                SavePedido.cargarDatos(If(IsDBNull(dgvDetallePaquetes.Rows(CurrentRow).Cells("DetalleCuenta_PaqueteID").Value), 0, dgvDetallePaquetes.Rows(CurrentRow).Cells("DetalleCuenta_PaqueteID").Value))

                SavePedido.ShowDialog()
                dgvDetallePaquetes.DataSource = ctlDetal.DevolverDetalleXCliente_NT(ctlClient.getClienteID)
            Else
                MsgBox("Seleccione alguna celda")
            End If
        End If
    End Sub



    Private Sub btnNutricion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNutricion.Click
        Dim savedatos As New frmEntInfoNutricional

        If NombreCuadroDeTexto.Text = "" And ApellidosCuadroDeTexto.Text = "" Then
            MsgBox("Debe Ingresar Nombre/Apellidos")
            Exit Sub
        End If

        ' Only a client being inserted is saved first, so the nutrition form gets a real client
        ' ID. Any other mode passes the ID as loaded.
        If Me.Text.Substring(0, 8) = "Insertar" Then
            Guardar()
        End If
        ' A "Ver" caption opens the nutrition form for viewing. Every other mode opens it for
        ' modifying.
        If Me.Text.Substring(0, 3) = "Ver" Then
            savedatos.Text = "Ver Informacion Nutricional"
        Else
            savedatos.Text = "Modificar Informacion Nutricional"

        End If
        savedatos.ini_(_MeseroID, _TipoUsuarioID)
        savedatos.CargarDatos(ctlClient.getClienteID, cboPaquete.Text)

        savedatos.ShowDialog()
    End Sub

    Private Sub tsInsertarDetallePagos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsInsertarDetallePagos.Click
        Dim frm As New frmPagoParcial
        ' Opens the partial-payment form for the client held by ctlcont, then rebinds the payment
        ' grid so new payments appear.
        frm.inicliente1_(ctlcont.getClienteID, True)
        frm.ShowDialog()
        Dim ctl As New ControlConsumoLib.ctlDetalleCuenta
        dgvDetallePagos.DataSource = ctl.devolverPagosXClienteID(ctlClient.getClienteID)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim i As Integer
        ' Uses the package row that is current when the button is clicked.
        i = dgvDetallePaquetes.CurrentRow.Index

        Dim frmAdjudPaquetesFecha As New frmCalendarioPaquetes
        ' Opens the package calendar for the client and the selected package. Afterwards it
        ' refreshes payments and the remaining counts, but does not rebind the package grid
        ' itself.
        frmAdjudPaquetesFecha.ini_(ctlcont.getClienteID, dgvDetallePaquetes.Rows(i).Cells("DetalleCuenta_PaqueteID").Value, 0)
        frmAdjudPaquetesFecha.ShowDialog()
        Dim ctl As New ControlConsumoLib.ctlDetalleCuenta
        dgvDetallePagos.DataSource = ctl.devolverPagosXClienteID(ctlClient.getClienteID)
        DevolverCantRestante()
    End Sub

    Private Sub tsEliminarDetallePagos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsEliminarDetallePagos.Click

    End Sub

    Private Sub dgvDetallePaquetes_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetallePaquetes.CellLeave

    End Sub

    Private Sub dgvDetallePaquetes_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetallePaquetes.CellClick
        Dim dgv As New DataGridView
        dgv = sender

        Dim RowIndex As Integer = e.RowIndex
        ' Header clicks give -1 for the row or the column and are ignored.
        If RowIndex > -1 And e.ColumnIndex > -1 Then
            Dim columnname As String = dgv.Columns(e.ColumnIndex).Name
            Select Case columnname
                Case "ObservacionesButton"

                    Dim frmObser As New frmObservacionesPedido
                    frmObser.ini_(True)
                    ' The editor opens with the row's current Observacion, and a null value
                    ' becomes an empty string through NZ.
                    frmObser.txtCodigo.Text = ControlConsumoLib.VariableGeneral.NZ(dgv.Rows(e.RowIndex).Cells("Observacion").Value, "")
                    frmObser.ShowDialog()
                    ' The edited text is written to the cell whatever the dialog result. The store
                    ' changes only on OK, and the rebind at the end reloads the package grid from
                    ' the store either way.
                    dgv.Rows(e.RowIndex).Cells("Observacion").Value = frmObser._Observaciones
                    Dim ObservacioccionTO As New ControlConsumoLib.clsObservaciones
                    ObservacioccionTO._DetalleCuentaID = dgv.Rows(e.RowIndex).Cells("DetalleCuentaID").Value
                    ObservacioccionTO._Observacion = frmObser._Observaciones
                    'Modificar y Insertar en una misma columna
                    If frmObser.DialogResult = Windows.Forms.DialogResult.OK Then

                        ' Existe returns the ID of an observation already stored for this
                        ' DetalleCuentaID. A positive value updates that record, otherwise a new
                        ' one is inserted, so each package line keeps a single observation.
                        If ObservacioccionTO.Existe > 0 Then
                            ObservacioccionTO._ObservacionID = ObservacioccionTO.Existe
                            ObservacioccionTO.Modificar()
                        Else
                            ObservacioccionTO.Insertar()
                        End If
                    End If
                    dgvDetallePaquetes.DataSource = ctlDetal.DevolverDetalleXCliente_NT(ctlClient.getClienteID)
            End Select

        End If

    End Sub

    Private Sub tsModificarDetalleControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsModificarDetalleControl.Click
        ModificarControl()

    End Sub

    Public Sub ModificarControl()
        Dim CurrentRow As Integer
        Dim cell As Integer

        ' Without a current row there is nothing to edit.
        If dgvControl.CurrentRow Is Nothing Then Exit Sub
        CurrentRow = dgvControl.CurrentRow.Index
        cell = dgvControl.CurrentCell.ColumnIndex

        If CurrentRow >= 0 Then
            Dim savecontrol As New frmEntControles_NT
            savecontrol.Text = "Modificar"
            ' The arguments follow the order of frmEntControles_NT.CargarDatos: ID, client, date,
            ' Peso, Grasa, Masa, IMC, VEN, the three loss values, the five symptom and activity
            ' texts, Observaciones and PlanEntregado. DBNull becomes 0 for numbers, "" for text
            ' and today's date for FechaControl. In the insert call the same last slot carries the
            ' package code.
            savecontrol.CargarDatos(If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("ID").Value), 0, dgvControl.Rows(CurrentRow).Cells("ID").Value), _
            If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("ClienteID").Value), 0, dgvControl.Rows(CurrentRow).Cells("ClienteID").Value), _
                              If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("FechaControl").Value), Date.Today, dgvControl.Rows(CurrentRow).Cells("FechaControl").Value), _
                             If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("Peso").Value), 0, dgvControl.Rows(CurrentRow).Cells("Peso").Value), _
                             If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("Grasa").Value), 0, dgvControl.Rows(CurrentRow).Cells("Grasa").Value), _
                             If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("Masa").Value), 0, dgvControl.Rows(CurrentRow).Cells("Masa").Value), _
                                If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("IMC").Value), 0, dgvControl.Rows(CurrentRow).Cells("IMC").Value), _
                               If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("VEN").Value), "", dgvControl.Rows(CurrentRow).Cells("VEN").Value), _
                             If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("PesoPerdido").Value), 0, dgvControl.Rows(CurrentRow).Cells("PesoPerdido").Value), _
                             If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("PorcentajePerdido").Value), 0, dgvControl.Rows(CurrentRow).Cells("PorcentajePerdido").Value), _
                              If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("PorcentajeTotalPerdido").Value), 0, dgvControl.Rows(CurrentRow).Cells("PorcentajeTotalPerdido").Value), _
                             If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("Hipoglucemia").Value), "", dgvControl.Rows(CurrentRow).Cells("Hipoglucemia").Value), _
                              If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("Estreñimiento").Value), "", dgvControl.Rows(CurrentRow).Cells("Estreñimiento").Value), _
                             If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("Hidratacion").Value), "", dgvControl.Rows(CurrentRow).Cells("Hidratacion").Value), _
                             If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("ActividadFisica").Value), "", dgvControl.Rows(CurrentRow).Cells("ActividadFisica").Value), _
                             If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("Permitido").Value), "", dgvControl.Rows(CurrentRow).Cells("Permitido").Value), _
                           If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("Observaciones").Value), "", dgvControl.Rows(CurrentRow).Cells("Observaciones").Value), _
                              If(IsDBNull(dgvControl.Rows(CurrentRow).Cells("PlanEntregado").Value), "", dgvControl.Rows(CurrentRow).Cells("PlanEntregado").Value))
            savecontrol.ShowDialog()
            ' Reloads the controls so the edits made in the dialog appear.
            LoadGrid()
        End If
    End Sub

    Private Sub cboZonaID_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboZonaID.SelectedValueChanged
        ' SelectedValue can be a DataRowView while the combo is being bound. The handler waits
        ' until it holds a real value.
        If TypeOf cboZonaID.SelectedValue Is DataRowView Then Exit Sub
        If cboZonaID.SelectedValue Is Nothing Then Exit Sub


        ' The zone named "EXTRA" (any letter case) disables the address box. Any other zone
        ' enables it.
        If cboZonaID.Text.ToUpper = "EXTRA" Then
            DireccionCuadroDeTexto.Enabled = False
        Else
            DireccionCuadroDeTexto.Enabled = True
        End If
    End Sub

    Private Sub BtnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscar.Click
        ' Refills the name box with the stored names that match the typed text, so an existing
        ' client can be picked.
        PropiedadesGenerales.RellenarComboBox(NombreCuadroDeTexto, ctlClient.ToReturnClienteNombre(NombreCuadroDeTexto.Text), True, "")
    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Does the same for surnames, using the typed surname text.
        PropiedadesGenerales.RellenarComboBox(ApellidosCuadroDeTexto, ctlClient.ToReturnClienteApellido(ApellidosCuadroDeTexto.Text), True, "")
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Shows the client report, then the controls report. The second opens only after the first
        ' is closed.
        Dim Frminforme As New FrmInforme
        Frminforme.ReporteClienteNorrovex(ctlClient.getClienteID)
        Frminforme.ShowDialog()

        Dim Frminforme2 As New FrmInforme
        Frminforme2.ReporteControlesNorrovex(ctlClient.getClienteID)
        Frminforme2.ShowDialog()


    End Sub
End Class
