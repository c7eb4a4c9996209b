' Client search dialog that lets the user pick one client and hands that client back to the
' caller. Every search goes through CargarDatos, which chooses between two search controllers by
' the configured style, binds the rows to dgvResultado and formats its columns. A client is picked
' in one of three ways: double-clicking a row, ticking its "Seleccionar" checkbox, or running a
' code search that returns exactly one row. Each way sets resultadoID, returns DialogResult OK and
' closes the form. Salir returns Cancel instead, so after ShowDialog the caller checks
' DialogResult before reading the result fields.
Option Strict Off
Imports ControlConsumoLib
Public Class FormBuscarClientes
    Inherits FrmAHeredarEnt2
    Dim dtsCli As New dtsClientes.ClientesDataTable
    Private ReadOnly ctlclient As New ctlClientes
    Private ClienteID As Integer
    Private Nombre As String
    Private Apellido As String
    ''' <summary>
    ''' Set by all three selection paths. Only the double-click and checkbox paths also fill
    ''' _ClienteID, resultadoNombre and resultadoApellido.
    ''' </summary>
    Public resultadoID As Integer
    Public resultadoNombre As String
    Public resultadoApellido As String
    Public CI As Integer
    ''' <summary>
    ''' Holds 0 until CargarDatos adds the checkbox column, then 1. Repeated searches therefore do
    ''' not add a second "Seleccionar" column. Load resets it to 0.
    ''' </summary>
    Private aux As Integer

    Public Property _ClienteID() As Integer
        Get
            Return ClienteID
        End Get
        Set(ByVal value As Integer)
            ClienteID = value
        End Set
    End Property
    Public Property _Nombre() As String
        Get
            Return Nombre
        End Get
        Set(ByVal value As String)
            Nombre = value
        End Set
    End Property
    Public Property _Apellido() As String
        Get
            Return Apellido
        End Get
        Set(ByVal value As String)
            Apellido = value
        End Set
    End Property
    ''' <summary>
    ''' Clears the client held in the property fields and reports Cancel, so the caller can tell the
    ''' dialog ended without a choice.
    ''' </summary>
    Public Overrides Sub Salir()
        _ClienteID = 0
        _Nombre = ""
        _Apellido = ""
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscar.Click
        ' A code search goes through DoSomething, which can close the dialog on a single hit.
        ' Without a code, this runs a plain search that leaves the dialog open.
        If txtCodigo.Text.Length > 0 Then
            Call DoSomething()
        Else
            Call CargarDatos()
        End If

    End Sub
    Sub CargarDatos()

        ' A new column object is built on every call, but the aux check below adds only the first
        ' one to the grid.
        Dim chk As New DataGridViewCheckBoxColumn()
        chk.DataPropertyName = "Seleccionar"
        chk.HeaderText = "Seleccionar"

        If aux = 0 Then
            Me.dgvResultado.Columns.Add(chk)
            aux = 1
        End If

        ' The BravaniaNT search takes no identity card text. That is why the CI column is only set
        ' up in the other branch.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BravaniaNT Then
            Dim ClientesNT = New ctlClientes_NT
            Me.dgvResultado.DataSource = ClientesNT.BuscarClientes(Me.txtCodigo.Text, Me.txtNombreCliente.Text, Me.ApellidoCuadroDeTexto.Text)
        Else
            Me.dgvResultado.DataSource = ctlclient.BuscarClientes(Me.txtCodigo.Text, Me.txtNombreCliente.Text, Me.ApellidoCuadroDeTexto.Text, CICuadroDeTexto.Text)
        End If

        ' The bound result must expose columns named Nombre, Apellidos and ID, because each is
        ' looked up by name. These columns are shown read-only, so only the checkbox stays
        ' editable.
        Me.dgvResultado.Columns("Nombre").Visible = True
        Me.dgvResultado.Columns("Nombre").HeaderText = "Nombres "
        Me.dgvResultado.Columns("Nombre").ReadOnly = True

        Me.dgvResultado.Columns("Apellidos").Visible = True
        Me.dgvResultado.Columns("Apellidos").HeaderText = "Apellido"
        Me.dgvResultado.Columns("Apellidos").ReadOnly = True

        ' The CI column is only formatted outside BravaniaNT, matching the branch above that
        ' searches by identity card.
        If ConfigToptech.configuration.gStyleBoliches1 <> ConfigToptech.configuration.styleBolichesId.BravaniaNT Then
            Me.dgvResultado.Columns("CI").Visible = True
            Me.dgvResultado.Columns("CI").HeaderText = "CI"
            Me.dgvResultado.Columns("CI").ReadOnly = True
        End If

        ' ID is hidden from the user, but the selection handlers still read it from each row.
        Me.dgvResultado.Columns("ID").Visible = False

        cargarGrillaPredefinida(dgvGeneral, dgvResultado)


    End Sub
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, _
                                        ByVal e As System.EventArgs)
        Try


            ' This has the same logic as dgvResultado_CurrentCellDirtyStateChanged below. It
            ' reacts only when the dirty cell is in the "Seleccionar" column.
            If Me.dgvResultado.Columns(Me.dgvResultado.CurrentCellAddress.X).Name = "Seleccionar" Then
                Dim elemsel As DataGridViewCheckBoxCell
                elemsel = Me.dgvResultado.CurrentRow.Cells(Me.dgvResultado.CurrentCellAddress.X)

                If Me.dgvResultado.IsCurrentCellDirty Then
                    Me.dgvResultado.CommitEdit(DataGridViewDataErrorContexts.Commit)

                    If CBool(elemsel.Value) Then
                        Dim fila As Integer = Me.dgvResultado.CurrentRow.Index
                        If fila >= 0 Then

                            resultadoID = If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("ID").Value), 0, Me.dgvResultado.Rows(fila).Cells("ID").Value)
                            Dim ClienteID As Integer = If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("ID").Value), 0, Me.dgvResultado.Rows(fila).Cells("ID").Value)
                            Dim Nombre As String = If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("Nombre").Value), 0, Me.dgvResultado.Rows(fila).Cells("Nombre").Value)
                            ObtenerCliente(ClienteID, Nombre, If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("Apellidos").Value), 0, Me.dgvResultado.Rows(fila).Cells("Apellidos").Value))
                            DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            MsgBox("Seleccione alguna celda")
                        End If
                    Else
                        MsgBox("Seleccione alguna celda")
                    End If

                End If
            End If


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Copies the picked row into the fields the caller reads. The ID goes through the _ClienteID
    ''' property and the names go into the result fields. The ByRef arguments are never changed.
    ''' </summary>
    Sub ObtenerCliente(ByRef ClienteID As Integer, ByRef Nombre As String, apellido As String)
        _ClienteID = ClienteID
        resultadoNombre = Nombre
        resultadoApellido = apellido
    End Sub


    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter in the code box runs the same code search as the button. Marking the key handled
        ' keeps the keystroke from being processed further.
        If e.KeyCode = Keys.Enter Then
            Call DoSomething()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Searches, then auto-accepts when the grid holds exactly one row. For example, a code that
    ''' matches a single client gives RowCount 1, so that row's ID is returned after the Delay(2)
    ''' call. Only resultadoID is set on this path.
    ''' </summary>
    Sub DoSomething()
        Call CargarDatos()

        ' With zero or several rows, the dialog stays open so the user can choose.
        If Me.dgvResultado.RowCount = 1 Then
            Me.resultadoID = Me.dgvResultado.Rows(0).Cells("Id").Value
            DialogResult = Windows.Forms.DialogResult.OK
            PropiedadesGenerales.Delay(2)
            Me.Close()
        End If

    End Sub

    Private Sub NombrePacienteCuadroDeTexto_Leave(sender As Object, e As System.EventArgs) Handles txtNombreCliente.Leave
        ' Leaving a filter box with text in it re-runs the search. Leaving it empty keeps the
        ' current grid.
        If (txtNombreCliente.Text.Length > 0) Then
            Call CargarDatos()
        End If
    End Sub
    Private Sub ApellidoCuadroDeTexto_Leave(sender As Object, e As System.EventArgs) Handles ApellidoCuadroDeTexto.Leave
        If (ApellidoCuadroDeTexto.Text.Length > 0) Then
            Call CargarDatos()
        End If
    End Sub

    Private Sub CICuadroDeTexto_Leave(sender As Object, e As System.EventArgs) Handles CICuadroDeTexto.Leave
        If (CICuadroDeTexto.Text.Length > 0) Then
            Call CargarDatos()
        End If
    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvResultado.MouseDoubleClick
        ' CurrentRow is Nothing when the grid has no rows, so a double-click on an empty grid does
        ' nothing.
        If Me.dgvResultado.CurrentRow Is Nothing Then Exit Sub
        Dim fila As Integer = Me.dgvResultado.CurrentRow.Index
        resultadoID = If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("ID").Value), 0, Me.dgvResultado.Rows(fila).Cells("ID").Value)
        Dim ClienteID As Integer = If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("ID").Value), 0, Me.dgvResultado.Rows(fila).Cells("ID").Value)
        Dim Nombre As String = If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("nombre").Value), 0, Me.dgvResultado.Rows(fila).Cells("nombre").Value)
        ObtenerCliente(ClienteID, Nombre, If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("Apellidos").Value), 0, Me.dgvResultado.Rows(fila).Cells("Apellidos").Value))
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Opens the new-client entry form that matches the configured style.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.BravaniaNT Then
            Dim frmEnt As New frmEntClientes_NT
            frmEnt.Text = "Insertar Clientes"
            frmEnt.CargarDatos(0, frmEnt.ConsultaDateTimePicker.Value, "", "", "", True, "", 0, 0, 0, "", 0, "", "", False, Now(), "")
            frmEnt.ShowDialog()
            ' In BravaniaNT, the names are copied back whatever the entry form returned, and no
            ' new search is run.
            txtNombreCliente.Text = frmEnt.NombreCuadroDeTexto.Text
            ApellidoCuadroDeTexto.Text = frmEnt.ApellidosCuadroDeTexto.Text
        Else
            Dim frm As New ControlConsumo.frmEntClientes

            frm.Text = "Insertar Clientes"
            frm.ShowDialog()
            ' In the other style, fields are copied only when the entry form returns OK. The
            ' surname box is then cleared and CargarDatos runs so the new client appears in the
            ' grid.
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                txtNombreCliente.Text = frm.NombreCuadroDeTexto.Text
                ApellidoCuadroDeTexto.Text = ""
                Call CargarDatos()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires as soon as the checkbox cell is edited.
    ''' </summary>
    Private Sub dgvResultado_CurrentCellDirtyStateChanged(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles dgvResultado.CurrentCellDirtyStateChanged
        Try


            If Me.dgvResultado.Columns(Me.dgvResultado.CurrentCellAddress.X).Name = "Seleccionar" Then
                Dim elemsel As DataGridViewCheckBoxCell
                elemsel = Me.dgvResultado.CurrentRow.Cells(Me.dgvResultado.CurrentCellAddress.X)

                If Me.dgvResultado.IsCurrentCellDirty Then
                    ' CommitEdit pushes the tick into the cell, so elemsel.Value shows the new
                    ' state now instead of after the cell loses focus.
                    Me.dgvResultado.CommitEdit(DataGridViewDataErrorContexts.Commit)

                    ' Ticking a row accepts that client. Unticking shows the message and the
                    ' dialog stays open.
                    If CBool(elemsel.Value) Then
                        Dim fila As Integer = Me.dgvResultado.CurrentRow.Index
                        If fila >= 0 Then

                            resultadoID = If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("ID").Value), 0, Me.dgvResultado.Rows(fila).Cells("ID").Value)
                            Dim ClienteID As Integer = If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("ID").Value), 0, Me.dgvResultado.Rows(fila).Cells("ID").Value)
                            Dim Nombre As String = If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("nombre").Value), 0, Me.dgvResultado.Rows(fila).Cells("nombre").Value)
                            ObtenerCliente(ClienteID, Nombre, If(IsDBNull(Me.dgvResultado.Rows(fila).Cells("Apellidos").Value), 0, Me.dgvResultado.Rows(fila).Cells("Apellidos").Value))
                            DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            MsgBox("Seleccione alguna celda")
                        End If
                    Else
                        MsgBox("Seleccione alguna celda")
                    End If

                End If
            End If


        Catch ex As Exception

        End Try


    End Sub

    Private Sub ApellidoCuadroDeTexto_TextChanged(sender As Object, e As EventArgs) Handles ApellidoCuadroDeTexto.TextChanged

    End Sub

    Private Sub FormBuscarClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts each load with no checkbox column recorded, so the first search adds one.
        aux = 0
        Dim msgIcono As System.Drawing.Icon = (Me.Icon)
        ' The current icon is passed to setIcon and then assigned back to the form.
        setIcon(msgIcono)
        Me.Icon = msgIcono
        Me.BackColor = ColorFondo
        Me.dgvResultado.BackgroundColor = ColorFondo
    End Sub
End Class
