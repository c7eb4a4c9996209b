' Lists clients in a grid and lets the user add, edit, view, delete, charge, or pick one as the
' responsible party. When gStyleBoliches1 is styleBoliches_NT, rows come from ctlClient and
' editing goes through frmEntClientes_NT. Otherwise, rows come from raw SQL through
' ControlConsumoLib.BD.ConsultaVer and editing goes through frmEntClientesTelmeTor. LoadGrid
' rebuilds the shared table tab, and the name and phone boxes narrow it through its DefaultView;
' each add or edit dialog is followed by LoadGrid. Callers set up the form with ini1_ before
' showing it, and a picked client comes back in _ResponsableID with DialogResult OK.
Imports ConfigRennelor.configuration

Public Class frmClientes_NT
    ''' <summary>
    ''' Controller for the NT-mode queries and for deletion in both modes; Eliminar relies on
    ''' setClienteID being called on it first.
    ''' </summary>
    Private ReadOnly ctlClient As New ctlClientes_NT
    ''' <summary>
    ''' Table bound to the grid. The text-box filters act on its DefaultView, so each LoadGrid that
    ''' replaces it starts unfiltered until a filter box changes again.
    ''' </summary>
    Private tab As DataTable
    ''' <summary>
    ''' Read only in the Load handler to decide whether the Responsabilizar button column exists, so
    ''' changing it after the form has loaded has no effect.
    ''' </summary>
    Dim Responsabilizar As Boolean = False
    ''' <summary>
    ''' Forwarded to frmEntClientes_NT.ini_ when editing and to frmPagoParcial._TipoUsuarioID1 when
    ''' charging.
    ''' </summary>
    Dim _tipoUsuarioID As Integer = 0
    ''' <summary>
    ''' Set by the caller; passed to the edit form's ini_ and to frmEntregas as _logeadoID.
    ''' </summary>
    Public _MeseroID As Integer = 0
    ''' <summary>
    ''' Stays 0 until a Responsabilizar button is clicked; the caller reads it once the dialog
    ''' returns OK.
    ''' </summary>
    Public _ResponsableID As Integer = 0

    ''' <summary>
    ''' Must run before the form is shown, because Load reads both values to build the columns.
    ''' </summary>
    Public Sub ini1_(ByVal tipoUsuario As Integer, Responsabilizar1 As Boolean)
        Responsabilizar = Responsabilizar1
        _tipoUsuarioID = tipoUsuario
    End Sub

    ''' <summary>
    ''' LoadGrid has to run before the column setup below, since the columns addressed by name are
    ''' generated from the bound table; a name the data source does not return raises an exception
    ''' here.
    ''' </summary>
    Private Sub frmClientes_NT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToScreen()
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Me.Text = "Clientes"
        LoadGrid()
        Me.dgvGrilla.ReadOnly = True
        '*******************************************************************
        If gStyleBoliches1 = styleBolichesId.styleBoliches_NT Then
            Me.dgvGrilla.Columns("ID").Visible = False
            Me.dgvGrilla.Columns("ID").HeaderText = "ID"
            Me.dgvGrilla.Columns("FechaConsulta").Visible = False
            Me.dgvGrilla.Columns("FechaConsulta").HeaderText = "Fecha de Consulta"
            Me.dgvGrilla.Columns("Nombre").Visible = True
            Me.dgvGrilla.Columns("Nombre").HeaderText = "Nombre"
            Me.dgvGrilla.Columns("Apellidos").Visible = True
            Me.dgvGrilla.Columns("Apellidos").HeaderText = "Apellidos"
            Me.dgvGrilla.Columns("FechaNacimiento").Visible = False
            Me.dgvGrilla.Columns("FechaNacimiento").HeaderText = "Fecha de Nacimiento"
            Me.dgvGrilla.Columns("Cel").Visible = True
            Me.dgvGrilla.Columns("Cel").HeaderText = "Cel."
            Me.dgvGrilla.Columns("Sexo").Visible = False
            Me.dgvGrilla.Columns("Sexo").HeaderText = "Sexo"
            Me.dgvGrilla.Columns("Correo").Visible = False
            Me.dgvGrilla.Columns("Correo").HeaderText = "Correo"
            Me.dgvGrilla.Columns("ReferidoPor").Visible = False
            Me.dgvGrilla.Columns("ReferidoPor").HeaderText = "Referido por"
            Me.dgvGrilla.Columns("Habilitado").Visible = True
            Me.dgvGrilla.Columns("Habilitado").HeaderText = "Habilitado"
            Me.dgvGrilla.Columns("DireccionEntrega").Visible = False
            Me.dgvGrilla.Columns("Laty_num").Visible = False
            Me.dgvGrilla.Columns("Lonx_num").Visible = False
            Me.dgvGrilla.Columns("ZonaID").Visible = False
            Me.dgvGrilla.Columns("Observacion").Visible = False
            Me.dgvGrilla.Columns("NroEntrega").Visible = False
            Me.dgvGrilla.Columns("Especificacion").Visible = False
            Me.dgvGrilla.Columns("Paquete").Visible = False
            Me.dgvGrilla.Columns("Cambio").Visible = False
            Me.dgvGrilla.Columns("FechaRecordatorio").Visible = False
            Me.dgvGrilla.Columns("CampoNombre").Visible = False

            ButDescuento.Visible = False
            ButImpresos.Visible = False

        Else
            ' Non-NT layout: the query returns only ID, Nombre, Apellidos, Celular, Fijo and
            ' TipoUbicacion, so only ID is hidden and the NT-only buttons are removed.
            Me.dgvGrilla.Columns("ID").Visible = False

            Me.Button6.Visible = False
            Me.Button1.Visible = False
            Me.butCatering.Visible = False
        End If
        '*****************************
        Dim Col2 As New DataGridViewButtonColumn()
        Col2.Name = "EDITAR"
        dgvGrilla.Columns.Add(Col2)
        Me.dgvGrilla.Columns("EDITAR").HeaderText = "Editar"
        Me.dgvGrilla.Columns("EDITAR").Width = 80
        '*****************************
        Dim Col3 As DataGridViewButtonColumn
        ' Added only when ini1_ was given True, which places it between the Editar and Cobrar
        ' buttons.
        If (Responsabilizar) Then
            Dim Col5 As New DataGridViewButtonColumn()
            Col5.Name = "Responsabilizar"
            dgvGrilla.Columns.Add(Col5)
            Me.dgvGrilla.Columns("Responsabilizar").HeaderText = "Responsabilizar"
            Me.dgvGrilla.Columns("Responsabilizar").Width = 80
        Else
        End If
        '*****************************
        Col3 = New DataGridViewButtonColumn()
        Col3.Name = "COBRAR"
        dgvGrilla.Columns.Add(Col3)
        Me.dgvGrilla.Columns("COBRAR").HeaderText = "Cobrar"
        Me.dgvGrilla.Columns("COBRAR").Width = 80
    End Sub

    ''' <summary>
    ''' Picks the row source from the layout and two checkboxes, and the debt checkbox wins. For
    ''' example, with cbhDeudas checked, debtors are listed whatever chbHabilitados says; with it
    ''' unchecked, chbHabilitados chooses between enabled and disabled clients.
    ''' </summary>
    Public Sub LoadGrid()
        If gStyleBoliches1 = styleBolichesId.styleBoliches_NT Then
            If cbhDeudas.Checked Then
                tab = ctlClient.DevolverClientesDeudores
                dgvGrilla.DataSource = tab
            Else
                If chbHabilitados.Checked = True Then
                    tab = ctlClient.DevolverClientesHebilitados
                    dgvGrilla.DataSource = tab

                Else
                    tab = ctlClient.DevolverClientesNoHabilitados
                    dgvGrilla.DataSource = tab

                End If
            End If

        Else
            If cbhDeudas.Checked Then
                ' Returns each client that has at least one visit with a DetalleCuenta line whose
                ' Debe is above zero; the GROUP BY lists each such client once, however many owing
                ' lines they have.
                tab = ControlConsumoLib.BD.ConsultaVer("Select ID,Nombre,Apellidos,Celular, Fijo, TipoUbicacion  from Clientes where ID in (select ClienteID from visitas left join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID where DetalleCuenta.Debe > 0 group by ClienteID)")
            Else
                If Me.chbHabilitados.Checked = True Then
                    ' armarBolean supplies the literal that Activo is compared with, concatenated
                    ' into the SQL text; 1 selects active clients and 0 (below) inactive ones.
                    tab = ControlConsumoLib.BD.ConsultaVer("Select ID,Nombre,Apellidos,Celular, Fijo,TipoUbicacion  from Clientes where Activo= " & ControlConsumoLib.VariableGeneral.armarBolean(1))
                Else
                    tab = ControlConsumoLib.BD.ConsultaVer("Select ID,Nombre,Apellidos,Celular, Fijo,TipoUbicacion  from Clientes where Activo= " & ControlConsumoLib.VariableGeneral.armarBolean(0))
                End If
            End If
            Me.dgvGrilla.DataSource = tab

        End If

        If tab Is Nothing Then
        Else
        End If


    End Sub

    ''' <summary>
    ''' Opens a blank entry form with ID 0 and default values, then reloads so a saved client
    ''' appears. butAdd_Click repeats the same steps.
    ''' </summary>
    Public Sub Insertar()
        If gStyleBoliches1 = styleBolichesId.styleBoliches_NT Then
            Dim frm As New frmEntClientes_NT
            frm.Text = "Insertar Clientes"
            frm.CargarDatos(0, frm.ConsultaDateTimePicker.Value, "", "", "", True, "", 0.0, 0.0,
                            0, "", 0.0, "", "", False, Now, "")
            frm.ShowDialog()
            LoadGrid()
        Else
            Dim frm As New frmEntClientesTelmeTor
            frm.Text = "Insertar Clientes"
            frm.LoadInformation(0)
            frm.ShowDialog()
            LoadGrid()
        End If

    End Sub

    ''' <summary>
    ''' Edits the current row. Each cell is replaced by a default when it is DBNull and passed to
    ''' CargarDatos by position, so the argument order must follow CargarDatos's parameters. Any
    ''' exception, such as no current row or a missing column, is shown in a message box.
    ''' </summary>
    Public Sub Modificar()
        Try

            Dim frm As frmEntClientes_NT
            Dim IndiceFila As Integer
            Dim IndiceColumna As Integer
            IndiceFila = Me.dgvGrilla.CurrentRow.Index
            IndiceColumna = Me.dgvGrilla.CurrentCell.ColumnIndex
            If IndiceFila >= 0 Then
                If gStyleBoliches1 = styleBolichesId.styleBoliches_NT Then
                    frm = New frmEntClientes_NT
                    frm.Text = "Modificar Clientes"
                    ' Defaults for null cells include ID 0, the picker's current date for
                    ' FechaConsulta, empty strings for text, 0.0 for coordinates, False for Cambio
                    ' and Now for fechaRecordatorio.
                    frm.CargarDatos(If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("ID").Value), 0, dgvGrilla.Rows(IndiceFila).Cells("ID").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("FechaConsulta").Value), frm.ConsultaDateTimePicker.Value, dgvGrilla.Rows(IndiceFila).Cells("FechaConsulta").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Nombre").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Nombre").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Apellidos").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Apellidos").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Cel").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Cel").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Habilitado").Value), True, dgvGrilla.Rows(IndiceFila).Cells("Habilitado").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("DireccionEntrega").Value), "", dgvGrilla.Rows(IndiceFila).Cells("DireccionEntrega").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Laty_num").Value), 0.0, dgvGrilla.Rows(IndiceFila).Cells("Laty_num").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Lonx_num").Value), 0.0, dgvGrilla.Rows(IndiceFila).Cells("Lonx_num").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("ZonaId").Value), True, dgvGrilla.Rows(IndiceFila).Cells("ZonaId").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Observacion").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Observacion").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("NroEntrega").Value), 0, dgvGrilla.Rows(IndiceFila).Cells("NroEntrega").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Especificacion").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Especificacion").Value),
                          If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Paquete").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Paquete").Value),
                          If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Cambio").Value), False, dgvGrilla.Rows(IndiceFila).Cells("Cambio").Value),
                            If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("fechaRecordatorio").Value), Now, dgvGrilla.Rows(IndiceFila).Cells("fechaRecordatorio").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("CampoNombre").Value), "", dgvGrilla.Rows(IndiceFila).Cells("CampoNombre").Value))

                    ' Hands over the waiter and user-type IDs before showing; the grid is reloaded
                    ' after the dialog closes to pick up changes.
                    frm.ini_(_MeseroID, _tipoUsuarioID)
                    frm.ShowDialog()
                    LoadGrid()
                Else
                    Dim frm1 As New frmEntClientesTelmeTor
                    frm1.Text = "Modificar Clientes"
                    ' Only the ID is passed here; a DBNull ID makes CInt throw, which lands in the
                    ' Catch below.
                    frm1.LoadInformation(CInt(dgvGrilla.Rows(IndiceFila).Cells("ID").Value))
                    frm1.ShowDialog()
                    LoadGrid()
                End If

            Else
                MsgBox("seleccione alguna celda")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens frmEntClientes_NT read from the current row in either layout, with the same DBNull
    ''' defaults as Modificar. The grid is not reloaded afterwards, and with no Try block, errors
    ''' propagate to the caller.
    ''' </summary>
    Public Sub Ver()
        Dim IndiceFila As Integer = Me.dgvGrilla.CurrentRow.Index
        If IndiceFila >= 0 Then
            Dim frm As New frmEntClientes_NT
            frm.Text = "Ver Clientes"
            frm.CargarDatos(If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("ID").Value), 0, dgvGrilla.Rows(IndiceFila).Cells("ID").Value),
                  If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("FechaConsulta").Value), frm.ConsultaDateTimePicker.Value, dgvGrilla.Rows(IndiceFila).Cells("FechaConsulta").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Nombre").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Nombre").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Apellidos").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Apellidos").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Cel").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Cel").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Habilitado").Value), True, dgvGrilla.Rows(IndiceFila).Cells("Habilitado").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("DireccionEntrega").Value), "", dgvGrilla.Rows(IndiceFila).Cells("DireccionEntrega").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Laty_num").Value), 0.0, dgvGrilla.Rows(IndiceFila).Cells("Laty_num").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Lonx_num").Value), 0.0, dgvGrilla.Rows(IndiceFila).Cells("Lonx_num").Value),
                                 If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("ZonaId").Value), True, dgvGrilla.Rows(IndiceFila).Cells("ZonaId").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Observacion").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Observacion").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("NroEntrega").Value), 0, dgvGrilla.Rows(IndiceFila).Cells("NroEntrega").Value),
                                If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Especificacion").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Especificacion").Value),
                          If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Paquete").Value), "", dgvGrilla.Rows(IndiceFila).Cells("Paquete").Value),
                          If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("Cambio").Value), False, dgvGrilla.Rows(IndiceFila).Cells("Cambio").Value),
                          If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("fechaRecordatorio").Value), Now, dgvGrilla.Rows(IndiceFila).Cells("fechaRecordatorio").Value),
                                    If(IsDBNull(dgvGrilla.Rows(IndiceFila).Cells("CampoNombre").Value), "", dgvGrilla.Rows(IndiceFila).Cells("CampoNombre").Value))
            frm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes through ctlClient in both layouts, reloads, and then tries to
    ''' keep the cursor near the deleted row. Exceptions are shown as messages.
    ''' </summary>
    Public Sub Eliminar()
        Dim IndiceFila As Integer
        Dim IndiceColumna As Integer
        Dim Rta As MsgBoxResult
        Try
            IndiceFila = Me.dgvGrilla.CurrentRow.Index
            IndiceColumna = Me.dgvGrilla.CurrentCell.ColumnIndex

            If IndiceFila >= 0 Then
                ' The first grid column is taken as the client ID, so column order matters here.
                Dim CodigoCliente As Integer = CInt(dgvGrilla.Rows(IndiceFila).Cells(0).Value)

                Rta = MsgBox("Realmente desea eliminar este registro ?", MsgBoxStyle.YesNo, " Eliminar ")

                If Rta = MsgBoxResult.Yes Then
                    ctlClient.setClienteID(CodigoCliente)
                    ctlClient.Eliminar()

                    LoadGrid()
                    ' Moves the selection to the row above the deleted one. For example, deleting
                    ' row 5 selects row 4 in column IndiceColumna; deleting row 0 leaves the
                    ' grid's own default selection.
                    If IndiceFila > 0 Then
                        dgvGrilla.CurrentCell = dgvGrilla.Rows(IndiceFila - 1).Cells(IndiceColumna)
                    End If
                End If
            Else
                MsgBox("Seleccione alguna celda")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#Region " Otros Eventos "
    Private Sub CuadroDeTexto1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub butBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtNombre.TextChanged
        ' Single quotes are doubled so that text such as O'Neil does not end the string literal
        ' early. The filter keeps rows where either Nombre or Apellidos contains the text.
        Dim filtro As String = txtNombre.Text.Replace("'", "''")
        tab.DefaultView.RowFilter = "Nombre like '%" & filtro & "%' or Apellidos like '%" & filtro & "%'"
    End Sub

    Private Sub txtApellido_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtApellido.TextChanged
        ' Numeric text filters by exact match on Celular or Fijo, and non-numeric text resets the
        ' filter to show all rows. Clearing the box leaves whatever filter was last applied.
        If txtApellido.Text.Length > 0 Then
            If IsNumeric(txtApellido.Text) Then
                tab.DefaultView.RowFilter = "Celular = " & txtApellido.Text & " or Fijo = " & txtApellido.Text & " "

            Else
                tab.DefaultView.RowFilter = "1=1"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Insertar: blank form for the active layout, then reload.
    ''' </summary>
    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles butAdd.Click

        If gStyleBoliches1 = styleBolichesId.styleBoliches_NT Then

            Dim frm As New frmEntClientes_NT
            frm.Text = "Insertar Clientes"
            frm.CargarDatos(0, frm.ConsultaDateTimePicker.Value, "", "", "", True, "", 0.0, 0.0,
                       0, "", 0.0, "", "", False, Now, "")
            frm.ShowDialog()

            LoadGrid()
        Else
            Dim frm As New frmEntClientesTelmeTor
            frm.Text = "Insertar Clientes"
            frm.LoadInformation(0)
            frm.ShowDialog()

            LoadGrid()
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the Name of the clicked column, so only the three button columns react. Clicks
    ''' on the row header (column -1) are ignored.
    ''' </summary>
    Private Sub dgvGrilla_CellClick(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGrilla.CellClick
        Try
            Dim grilla As New DataGridView
            grilla = sender
            Dim column = e.ColumnIndex()
            If column > -1 Then
                Dim nombre = grilla.Columns(e.ColumnIndex).Name
                Select Case nombre
                    Case "Responsabilizar"
                        ' In the NT layout, a client with debt first gets a warning and the
                        ' partial-payment form. The client is still chosen afterwards, whether or
                        ' not anything was paid.
                        If gStyleBoliches1 = styleBolichesId.styleBoliches_NT Then
                            'Busco si tiene deudas
                            Dim ctlDetalle = New ControlConsumoLib.ctlDetalleCuenta
                            Dim VerifDeuda = ctlDetalle.ClienteTieneDeuda(CInt(grilla.Rows(e.RowIndex).Cells("ID").Value))
                            If VerifDeuda Then
                                MsgBox("Este cliente tiene deuda!!!")
                                Dim pagoParcial = New frmPagoParcial
                                pagoParcial.inicliente1_(CInt(grilla.Rows(e.RowIndex).Cells("ID").Value), True)
                                pagoParcial.ShowDialog()
                            End If
                        End If

                        ' Stores the picked ID and closes with OK, which is how a calling form
                        ' learns who is responsible.
                        _ResponsableID = CInt(grilla.Rows(e.RowIndex).Cells("ID").Value.ToString())
                        DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()

                    Case "EDITAR"
                        Modificar()
                    Case "COBRAR"
                        ' The user type is set before inicliente1_ and ShowDialog, so the payment
                        ' form has it when it opens.
                        Dim mostrar As New frmPagoParcial()
                        mostrar._TipoUsuarioID1 = Me._tipoUsuarioID
                        mostrar.inicliente1_(CInt(grilla.Rows(e.RowIndex).Cells("ID").Value.ToString()), True)
                        mostrar.ShowDialog()

                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub butUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles butUp.Click
        ' Scrolls the view up one row, stopping at the first row.
        If dgvGrilla.FirstDisplayedScrollingRowIndex > 0 Then
            dgvGrilla.FirstDisplayedScrollingRowIndex -= 1
        End If
    End Sub

    Private Sub butDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles butDown.Click
        ' Scrolls down one row whenever the grid has more than one row.
        If dgvGrilla.RowCount > 1 Then
            dgvGrilla.FirstDisplayedScrollingRowIndex += 1

        End If
    End Sub

#End Region

    Private Sub butCatering_Click(sender As Object, e As EventArgs) Handles butCatering.Click
        Dim catering As New frmPreImpresos_NT
        catering.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim zona As New frmZonas
        zona.ShowDialog()
    End Sub

    ''' <summary>
    ''' Walks the open forms from last to first and focuses the first one whose Name equals frmName.
    ''' Returns False, and focuses nothing, when none match.
    ''' </summary>
    Public Function isOpenForm(ByVal frmName As String) As Boolean
        For x As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
            If My.Application.OpenForms.Item(x).Name = frmName Then
                My.Application.OpenForms.Item(x).Focus()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Toggling the enabled filter reloads from the data source, which also drops any text filter.
    ''' </summary>
    Private Sub chbHabilitados_CheckedChanged(sender As Object, e As EventArgs) Handles chbHabilitados.CheckedChanged
        LoadGrid()
    End Sub

    Private Sub txtNombre_MouseClick(sender As Object, e As MouseEventArgs) Handles txtNombre.MouseClick
        ' On touch setups, frmObservacionesPedido acts as on-screen text entry. Writing its result
        ' into the box fires TextChanged, so the name filter applies immediately.
        If My.Settings.SettingEsTouch Then
            Dim formObsC As New frmObservacionesPedido
            formObsC.txtCodigo.Text = ""
            formObsC.ShowDialog()
            txtNombre.Text = formObsC._Observaciones
            txtNombre.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same touch entry for the phone box; the value it returns drives the Celular/Fijo filter.
    ''' </summary>
    Private Sub txtApellido_MouseClick(sender As Object, e As MouseEventArgs) Handles txtApellido.MouseClick
        If My.Settings.SettingEsTouch Then
            Dim formObsC As New frmObservacionesPedido
            formObsC.txtCodigo.Text = ""
            formObsC.ShowDialog()
            txtApellido.Text = formObsC._Observaciones
            txtApellido.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid from its data source, discarding any active text filter.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        LoadGrid()
    End Sub

    ''' <summary>
    ''' Toggling the debt checkbox reloads, and while checked it overrides the enabled filter in
    ''' LoadGrid.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles cbhDeudas.CheckedChanged
        LoadGrid()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles ButDescuento.Click
        Dim catering As New frmDescuentos
        catering.ShowDialog()
    End Sub

    Private Sub ButImpresos_Click(sender As Object, e As EventArgs) Handles ButImpresos.Click
        ' The logged-in ID passed on is the _MeseroID that the caller set on this form.
        Dim obj As New frmEntregas
        obj._logeadoID = _MeseroID
        obj.ShowDialog()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim obj As New frmReporteProximasEntregas
        obj.ShowDialog()
    End Sub
End Class
