' Form for creating, editing or viewing one schedule entry: a client, an assigned staff member, a
' table, start and end times, a state, and a grid of services attached to it. The mode comes from
' the prefix of the form's Text ("Insertar", "Modificar" or "Ver"), and most methods branch on it.
' The caller sets the form up with ini_ and CargarDatos, and Load then runs the client search in
' insert mode. The shared ctlProg instance holds the current schedule ID. Service inserts go
' through guardarAntes, so the header is saved before services are attached. Every service-grid
' change reloads the grid and resets the end time to the start plus tiempo minutes.
Imports ControlConsumoLib
Public Class frmEntProgramacion
    Private _MeseroID As Integer
    Private _TipoUsuarioID As Integer
    Private meseroProgramacion As Integer
    ''' <summary>
    ''' Stores the staff ID, the scheduler ID and the user type. It must run before CargarDatos,
    ''' which selects meseroProgramacion in the scheduler combo, and before Button1, which passes it
    ''' to the order form.
    ''' </summary>
    Sub ini_(ByVal MeseroID As Integer, ByVal meseroProg As Integer, ByVal TipoUsuarioID As Integer)
        _MeseroID = MeseroID
        _TipoUsuarioID = TipoUsuarioID
        meseroProgramacion = meseroProg
    End Sub
    ''' <summary>
    ''' Minutes added to the start time to get the end time. It is passed to
    ''' devolverProgramacionServicio on each grid reload, and the end date is recomputed from it
    ''' right after.
    ''' </summary>
    Dim tiempo As Integer = 0
    ''' <summary>
    ''' Stays True until the end of Load, so the dates set by CargarDatos and Load do not fire the
    ''' start-date handler that would overwrite the end time.
    ''' </summary>
    Private loading_ As Boolean = True
    ''' <summary>
    ''' Holds the current schedule ID and service ID between calls, so saving, service editing and
    ''' grid reloads all act on the same record.
    ''' </summary>
    ReadOnly ctlProg As New ctlProgramacion
    ReadOnly ctlCli As New ControlConsumoLib.ctlClientes
    ReadOnly ctlMesa As New ControlConsumoLib.ctlMesas
    Private tabPageMeseros As TabPage
    ''' <summary>
    ''' Makes sure a header record exists before services are added. If ctlProg already has an ID,
    ''' it returns True without saving, so header edits made since then are stored only by Guardar.
    ''' The date check still runs first, so bad dates block adding services even on a saved record.
    ''' </summary>
    Public Function guardarAntes() As Boolean
        If VerificarFechas() = False Then
            MsgBox("VerificarFechas las Fechas Por Favor")
            Return False
        End If
        If ctlProg.GetProgramacionID() > 0 Then
            Return True
        End If
        If cboCliente.SelectedValue <= 0 Then
            MsgBox("Escoger al Cliente")
            Return False
        End If
        Dim progID As Integer = 0
        ' In edit mode the record's own ID is passed to the overlap check, so the entry does not
        ' clash with itself.
        If Me.Text.Substring(0, 9) = "Modificar" Then
            progID = ctlProg.GetProgramacionID()
        End If
        ' The overlap check runs only when a staff member is chosen. An empty selection (value 0
        ' or below) skips it.
        If MeseroIDComboBox.SelectedValue > 0 Then
            If VerificarTurnoPersonal(MeseroIDComboBox.SelectedValue, dtpFechaIni.Value, dtpFechaFin.Value, progID) = True Then
                MsgBox("El personal esta ocupado")
                Return False
            End If
        End If
        ctlProg.GuardarProgramacion(dtpFechaIni.Value, dtpFechaFin.Value, cboEstado.SelectedValue, PersonalProgramoIDComboSYBEMEX.SelectedValue, MeseroIDComboBox.SelectedValue, MesaIDComboBox.SelectedValue, cboCliente.SelectedValue, ObservacionesCuadroDeTexto.Text)
        ' The new Text starts with "Modificar", so later prefix tests treat the form as edit mode.
        Me.Text = "Modificar"
        Return True
    End Function
    ''' <summary>
    ''' Returns True when the range overlaps any row returned for this staff member, with Item(1)
    ''' and Item(2) read as that row's start and end. It checks three cases: the new start falls
    ''' strictly inside a row, the new end falls strictly inside, or the new range strictly encloses
    ''' the row.
    ''' </summary>
    Function VerificarTurnoPersonal(ByVal mesero As Short, ByVal FechaIni As DateTime, ByVal fechaFin As DateTime, ByVal ProgramacionId As Integer) As Boolean
        Dim dts As DataTable
        Dim i As Integer
        dts = ctlProg.DevolverProgramacionPersonal(mesero, FechaIni, fechaFin, ProgramacionId)
        For i = 0 To dts.Rows.Count - 1
            ' In VB, And binds tighter than Or, so each pair of comparisons forms one case.
            ' Because all comparisons are strict, ranges that only touch do not clash. For
            ' example, an existing 10:00–10:15 and a new 10:15–10:30 match none of the three
            ' tests.
            If (FechaIni > dts.Rows(i).Item(1)) And (FechaIni < dts.Rows(i).Item(2)) Or (fechaFin > dts.Rows(i).Item(1) And fechaFin < dts.Rows(i).Item(2)) Or (FechaIni < dts.Rows(i).Item(1) And fechaFin > dts.Rows(i).Item(2)) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Runs the same checks as guardarAntes, then acts by mode. In edit mode it saves and closes
    ''' the dialog with OK. In insert mode it saves and keeps the form open, now in edit mode, with
    ''' the service grid enabled. Any exception is shown in a message box instead of being raised.
    ''' </summary>
    Public Overrides Sub Guardar()
        Try
            If VerificarFechas() = False Then
                MsgBox("Verificar las fechas Por Favor")
                Exit Sub
            End If

            If cboCliente.SelectedValue <= 0 Then
                MsgBox("Escoger al Cliente")
                Exit Sub
            End If
            Dim progID As Integer = 0
            If Me.Text.Substring(0, 9) = "Modificar" Then
                progID = ctlProg.GetProgramacionID()
            End If
            If MeseroIDComboBox.SelectedValue > 0 Then
                If VerificarTurnoPersonal(MeseroIDComboBox.SelectedValue, dtpFechaIni.Value, dtpFechaFin.Value, progID) = True Then
                    MsgBox("El personal esta ocupado")
                    Exit Sub
                End If
            End If

            ' Both save branches call the same GuardarProgramacion; only what happens after the
            ' save differs by mode.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlProg.GuardarProgramacion(dtpFechaIni.Value, dtpFechaFin.Value, cboEstado.SelectedValue, PersonalProgramoIDComboSYBEMEX.SelectedValue, MeseroIDComboBox.SelectedValue, MesaIDComboBox.SelectedValue, cboCliente.SelectedValue, ObservacionesCuadroDeTexto.Text)
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If

            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlProg.GuardarProgramacion(dtpFechaIni.Value, dtpFechaFin.Value, cboEstado.SelectedValue, PersonalProgramoIDComboSYBEMEX.SelectedValue, MeseroIDComboBox.SelectedValue, MesaIDComboBox.SelectedValue, cboCliente.SelectedValue, ObservacionesCuadroDeTexto.Text)
                ' After this rename, a second Guardar takes the edit branch above and closes the
                ' form.
                Me.Text = "Modificar Programacion"
                HabilitarNiveles(True)
                HabilitarBotonesNivel1()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The start must be strictly before the end. Equal times fail: with 10:00 and 10:00, Compare
    ''' returns 0, so the method returns False.
    ''' </summary>
    Function VerificarFechas() As Boolean
        If DateTime.Compare(dtpFechaIni.Value, dtpFechaFin.Value) >= 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' In insert mode a client must be chosen first; cancelling the search closes the form. In view
    ''' mode the grid is enabled but read-only. The gPeluqueria setting shows the service tab and
    ''' hides table selection. The Peru style check comes after it, so it hides the tab even when
    ''' gPeluqueria shows it.
    ''' </summary>
    Private Sub frmEntVisitas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()

        If Me.Text.Substring(0, 8) = "Insertar" Then
            HabilitarNiveles(True)

            Dim frm As New FormBuscarClientes
            Dim cli As New ctlClientes_NT
            frm.ShowDialog()
            If frm.DialogResult = DialogResult.OK Then
                RellenarComboBox(cboCliente, ctlCli.DevolverCliente, True, "")
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Peru Then
                    ' For the Peru style, the client combo is filled again from the ctlClientes_NT
                    ' source, replacing the list loaded just above, before the chosen ID is
                    ' selected.
                    RellenarComboBox(cboCliente, cli.DevolverCliente, True, "")
                End If
                cboCliente.SelectedValue = frm._ClienteID
                cboCliente.Text = frm.resultadoNombre
            Else
                Me.Close()
            End If
        ElseIf Me.Text.Substring(0, 3) = "Ver" Then
            HabilitarNiveles(True)
            dgvProgramacion.Enabled = True
            dgvProgramacion.ReadOnly = True
        Else
            HabilitarNiveles(True)
        End If
        HabilitarBotonesNivel1()
        If ConfigToptech.configuration.gPeluqueria = True Then
            TabControl1.Visible = True
            dgvProgramacion.Visible = True
            MesaIDComboBox.Visible = False
            MesaReservaLabel.Visible = False

        End If
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Peru Then
            Me.TabControl1.Visible = False
        End If
        loading_ = False
    End Sub

    ''' <summary>
    ''' Sets the schedule ID first, so LlenarClase and the service grid load work on this record. A
    ''' positive ID loads the saved state, notes, staff member and dates. Zero starts a new entry
    ''' for the given staff member, with state 1 and a 15-minute slot: a fecha of 09:30 gives
    ''' 09:30–09:45.
    ''' </summary>
    Sub CargarDatos(ByVal ProgramacionId As Integer, ByVal dgvGeneral1 As DataGridView, ByVal meseroID As Integer, ByVal fecha As DateTime)
        ctlProg.SetProgramacionID(ProgramacionId)
        Dim clspro As clsProgramacion
        RellenarComboBox(cboEstado, ctlProg.devolverEstados, False, "")
        RellenarComboBox(MesaIDComboBox, ctlMesa.ToReturnTodasMesas, False, "")
        clspro = ctlProg.LlenarClase

        If ProgramacionId > 0 Then
            cboEstado.SelectedValue = clspro._Estado
            ObservacionesCuadroDeTexto.Text = clspro._Observaciones
        End If

        Dim ctlmeser As New ControlConsumoLib.ctlMeseros
        Dim ctlcliNT As New ctlClientes_NT
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Peru Then
            RellenarComboBox(cboCliente, ctlcliNT.DevolverCliente, False, "")
            cboCliente.SelectedValue = clspro._ClienteID
            ctlCli.SetID(clspro._ClienteID)
        Else
            RellenarComboBox(cboCliente, ctlCli.DevolverClienteActivos, False, "")
            cboCliente.SelectedValue = clspro._ClienteID
        End If

        If ProgramacionId > 0 Then
            RellenarComboBox(MeseroIDComboBox, ctlmeser.devolverMeserosActivosPorNombre, True, " ")
            MeseroIDComboBox.SelectedValue = clspro._MeserosID
            dtpFechaIni.Value = clspro._FechaIni
            dtpFechaFin.Value = clspro._FechaFin

        Else
            RellenarComboBox(MeseroIDComboBox, ctlmeser.devolverMeserosActivosPorNombre, True, " ")
            Me.PersonalProgramoIDComboSYBEMEX.SelectedValue = 1
            MeseroIDComboBox.SelectedValue = meseroID
            dtpFechaIni.Value = fecha
            dtpFechaFin.Value = fecha.AddMinutes(15)
            cboEstado.SelectedValue = 1
        End If
        ' The scheduler combo is filled only here, and its selection is then set to the ID stored
        ' by ini_.
        RellenarComboBox(PersonalProgramoIDComboSYBEMEX, ctlmeser.devolverMeserosPorNombre, False, "")
        Me.PersonalProgramoIDComboSYBEMEX.SelectedValue = meseroProgramacion
        ' The grid columns are set up by name, so the returned table must contain ProductoID,
        ' Cantidad, Nombre, ProgramacionServicioID and Tiempo, or the column lookups fail.
        dgvProgramacion.DataSource = ctlProg.devolverProgramacionServicio(ProgramacionId, 0)
        dgvProgramacion.ReadOnly = True
        dgvProgramacion.Columns("ProductoID").Visible = False
        dgvProgramacion.Columns("ProductoID").HeaderText = "ProductoID"
        dgvProgramacion.Columns("Cantidad").Visible = True
        dgvProgramacion.Columns("Cantidad").HeaderText = "Cantidad"
        dgvProgramacion.Columns("Nombre").Visible = True
        dgvProgramacion.Columns("Nombre").HeaderText = "Nombre"
        dgvProgramacion.Columns("ProgramacionServicioID").Visible = False
        dgvProgramacion.Columns("ProgramacionServicioID").HeaderText = "ProgramacionServicioID"
        dgvProgramacion.Columns("Tiempo").Visible = False
    End Sub
    ''' <summary>
    ''' After the client form closes, the list is reloaded and its last item selected, on the basis
    ''' that the newly added client comes last.
    ''' </summary>
    Private Sub butPacientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPacientes.Click
        Dim frm As New frmEntClientes
        frm.Text = "Insertar Clientes"
        frm.ShowDialog()
        RellenarComboBox(cboCliente, ctlCli.DevolverCliente, True, "")
        cboCliente.SelectedIndex = cboCliente.Items.Count - 1
    End Sub
    Sub HabilitarNiveles(ByVal habilitar As Boolean)
        dgvProgramacion.Enabled = habilitar
        tsProcedimientos.Enabled = habilitar
    End Sub
    ''' <summary>
    ''' Outside view mode, delete, edit and view are enabled only when the grid has rows. In view
    ''' mode only view is enabled, and only when rows exist. An empty grid in view mode leaves the
    ''' buttons as they were.
    ''' </summary>
    Sub HabilitarBotonesNivel1()
        If Me.Text.Substring(0, 3) <> "Ver" Then
            If Me.dgvProgramacion.RowCount > 0 Then
                tsbProcedimientosEliminar.Enabled = True
                tsbProcedimientosModificar.Enabled = True
                tsbProcedimientosVer.Enabled = True
            Else
                tsbProcedimientosEliminar.Enabled = False
                tsbProcedimientosModificar.Enabled = False
                tsbProcedimientosVer.Enabled = False
            End If
        Else
            If Me.dgvProgramacion.RowCount > 0 Then
                tsProcedimientos.Enabled = True
                tsbProcedimientosEliminar.Enabled = False
                tsbProcedimientosModificar.Enabled = False
                tsbProcedimientosVer.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The header is saved first so the new service has a schedule ID. After the dialog closes, the
    ''' grid is reloaded and the end time is reset from the start time.
    ''' </summary>
    Private Sub tsbProcedimientosInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProcedimientosInsertar.Click
        If guardarAntes() = False Then Exit Sub
        Dim frmprog As New frmProgramacionServicio
        frmprog.Text = "Insertar Programacion Servicio"
        frmprog.setProgramacionId(ctlProg.GetProgramacionID)
        frmprog.CargarDatos(0, 0, 1)
        frmprog.ShowDialog()
        dgvProgramacion.DataSource = ctlProg.devolverProgramacionServicio(ctlProg.GetProgramacionID, tiempo)
        dtpFechaFin.Value = dtpFechaIni.Value.AddMinutes(tiempo)
    End Sub
    Private Sub tsbProcedimientosModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProcedimientosModificar.Click
        ModificarProcedimientos()
    End Sub
    Sub ModificarProcedimientos()
        ' The edit button is enabled only when the grid has rows, so a current row normally exists
        ' here.
        Dim nRow As Integer = Me.dgvProgramacion.CurrentRow.Index
        Dim nCol As Integer = Me.dgvProgramacion.CurrentCell.ColumnIndex
        Dim frmprog As New frmProgramacionServicio
        frmprog.Text = "Modificar Programacion Servicio"
        frmprog.setProgramacionId(ctlProg.GetProgramacionID)
        If nRow >= 0 Then
            ' DBNull cells become 0, or an empty string for Cantidad, before they are passed to
            ' the service form.
            frmprog.CargarDatos(If(IsDBNull(Me.dgvProgramacion.Rows(nRow).Cells("ProgramacionServicioID").Value), 0, Me.dgvProgramacion.Rows(nRow).Cells("ProgramacionServicioID").Value), If(IsDBNull(Me.dgvProgramacion.Rows(nRow).Cells("ProductoID").Value), 0, Me.dgvProgramacion.Rows(nRow).Cells("ProductoID").Value), If(IsDBNull(Me.dgvProgramacion.Rows(nRow).Cells("Cantidad").Value), "", Me.dgvProgramacion.Rows(nRow).Cells("Cantidad").Value))
            frmprog.ShowDialog()
            dgvProgramacion.DataSource = ctlProg.devolverProgramacionServicio(ctlProg.GetProgramacionID, tiempo)
            dtpFechaFin.Value = dtpFechaIni.Value.AddMinutes(tiempo)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Private Sub tsbProcedimientosVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProcedimientosVer.Click
        VerProcedimientos()
    End Sub
    ''' <summary>
    ''' Same row reading as ModificarProcedimientos, but it opens the service form in view mode and
    ''' does not reload the grid afterwards.
    ''' </summary>
    Sub VerProcedimientos()
        Dim nRow As Integer = Me.dgvProgramacion.CurrentRow.Index
        Dim frmprog As New frmProgramacionServicio
        frmprog.Text = "Ver Programacion Servicio"
        If nRow >= 0 Then
            frmprog.CargarDatos(If(IsDBNull(Me.dgvProgramacion.Rows(nRow).Cells("ProgramacionServicioID").Value), 0, Me.dgvProgramacion.Rows(nRow).Cells("ProgramacionServicioID").Value), If(IsDBNull(Me.dgvProgramacion.Rows(nRow).Cells("ProductoID").Value), 0, Me.dgvProgramacion.Rows(nRow).Cells("ProductoID").Value), If(IsDBNull(Me.dgvProgramacion.Rows(nRow).Cells("Cantidad").Value), "", Me.dgvProgramacion.Rows(nRow).Cells("Cantidad").Value))
            frmprog.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Private Sub tsbProcedimientosEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProcedimientosEliminar.Click
        Dim nRow As Integer = Me.dgvProgramacion.CurrentRow.Index
        Dim nCol As Integer = Me.dgvProgramacion.CurrentCell.ColumnIndex
        If nRow >= 0 Then
            Dim Resp As MsgBoxResult = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If Resp = MsgBoxResult.Yes Then
                ' The service ID is read from the first column by position, not by name, so the
                ' column order of the returned table matters here.
                ctlProg.SetProgramacionServicioID(Me.dgvProgramacion.Rows(nRow).Cells(0).Value)
                ctlProg.EliminarProgrmacionServicio()
                dgvProgramacion.DataSource = ctlProg.devolverProgramacionServicio(ctlProg.GetProgramacionID, tiempo)
                dtpFechaFin.Value = dtpFechaIni.Value.AddMinutes(tiempo)
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    ''' <summary>
    ''' In view mode a double-click opens the read-only service view; otherwise it opens the editor.
    ''' </summary>
    Private Sub dgvProcedimientos_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvProgramacion.MouseDoubleClick
        If Me.Text.Substring(0, 3) = "Ver" Then
            VerProcedimientos()
            Exit Sub
        End If
        ModificarProcedimientos()
    End Sub
    ''' <summary>
    ''' Rebinding the DataSource adds and removes rows, so these handlers keep the button states
    ''' matched to the row count after every reload.
    ''' </summary>
    Private Sub dgvProcedimientos_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvProgramacion.RowsAdded
        HabilitarBotonesNivel1()

    End Sub
    Private Sub dgvProcedimientos_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvProgramacion.RowsRemoved
        HabilitarBotonesNivel1()
    End Sub
    Private Sub tsbCirugias_DoctoresInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If guardarAntes() = False Then Exit Sub
    End Sub
    Private Sub dgvCirugias_Doctores_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub dgvCirugias_Doctores_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
        HabilitarBotonesNivel1()
    End Sub
    Private Sub dgvCirugias_Doctores_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)
        HabilitarBotonesNivel1()
    End Sub
    Private Sub PacienteIDComboSYBEMEX_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf cboCliente.SelectedValue Is DataRowView Then Exit Sub
        If cboCliente.SelectedValue Is Nothing Then Exit Sub
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frm As New FormBuscarClientes
        frm.Text = "Insertar Clientes"
        frm.CargarDatos()
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Cancelling the search sets the client to 0, which makes both Guardar and guardarAntes refuse
    ''' to save until a client is chosen.
    ''' </summary>
    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        Dim FormBuscar As New FormBuscarClientes
        FormBuscar.ShowDialog()
        If FormBuscar.DialogResult = DialogResult.OK Then
            RellenarComboBox(cboCliente, ctlCli.DevolverCliente, True, "")
            cboCliente.SelectedValue = FormBuscar._ClienteID
            cboCliente.Text = FormBuscar.resultadoNombre
        Else
            cboCliente.SelectedValue = 0
        End If

    End Sub

    ''' <summary>
    ''' Enter (key code 13) saves the header if needed, then moves the current cell to the second
    ''' column of the last grid row.
    ''' </summary>
    Private Sub TBLogin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim codTecla As Short = Asc(e.KeyChar)
        If codTecla = 13 Then
            If guardarAntes() = False Then Exit Sub
            If dgvProgramacion.RowCount > 0 Then
                Me.dgvProgramacion.CurrentCell = Me.dgvProgramacion.Rows(Me.dgvProgramacion.RowCount - 1).Cells(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the order form with this entry's client and the service table. When it closes,
    ''' whatever its result, the entry is marked Concluida and saved. Close is called here because
    ''' Guardar closes the form only in edit mode.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim ped As New frmOrdenesPedido
        ped.ini_(False, 0, meseroProgramacion, meseroProgramacion, _TipoUsuarioID, False, True, False)
        ped.IniCalendario(CType(dgvProgramacion.DataSource, DataTable))
        ped.cboCliente.SelectedValue = cboCliente.SelectedValue
        ped.ShowDialog()

        cboEstado.SelectedValue = ctlProgramacion.Estado.Concluida
        Guardar()
        Me.Close()

    End Sub
    Private Sub txtCodigoProc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If e.KeyChar = Chr(13) Then
                If guardarAntes() = False Then Exit Sub
                If dgvProgramacion.RowCount > 0 Then
                    Me.dgvProgramacion.CurrentCell = Me.dgvProgramacion.Rows(Me.dgvProgramacion.RowCount - 1).Cells(1)

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the end time at start plus tiempo minutes when the user changes the start. It is
    ''' skipped while loading_ is set.
    ''' </summary>
    Private Sub DtpFechaIni_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaIni.ValueChanged
        If loading_ Then Exit Sub
        dtpFechaFin.Value = dtpFechaIni.Value.AddMinutes(tiempo)
    End Sub
End Class
