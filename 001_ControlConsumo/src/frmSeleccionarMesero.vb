' Shows a grid of waiters or delivery riders and returns the chosen person's ID, name and user
' type through public fields once the dialog closes with OK. The caller sets the two filter flags
' and may call setResponsable before showing the form, because Load reads them to choose the data
' source and the preselected row. Load may close the dialog at once when there is nothing to
' choose, or only one waiter. Otherwise the button column, a double click or Enter writes the same
' three fields and closes.
Imports System.Drawing.Printing

Public Class frmSeleccionarMesero
    ''' <summary>
    ''' Read only in Load, so setting these after the form is shown has no effect.
    ''' </summary>
    Public _soloRepartidores As Boolean = False
    Public _soloApp As Boolean = False
    ''' <summary>
    ''' Zero, the default, means no row is preselected.
    ''' </summary>
    Dim _resp As Integer = 0
    ''' <summary>
    ''' The caller reads these three fields after OK; they are 0 or empty when Load finds no rows.
    ''' </summary>
    Public _MeseroNombre As String = ""
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    Dim LastSelectedRow As Integer = 0
    Public Sub setResponsable(respId As Integer)
        _resp = respId
    End Sub
    ''' <summary>
    ''' With the close box disabled, the user leaves the dialog by picking a row, or Load closes it.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' CS_NOCLOSE = &H200
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property


    Private Sub frmSeleccionarMesero_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Try
            Dim datos As DataTable
            Dim ctl As New ControlConsumoLib.ctlMeseros

            If Me._soloRepartidores Then
                If Me._soloApp Then
                    datos = ctl.devolverMotociclistasParaApp
                    ' A blank first row with ID 0 lets the user pick nobody. It also means rider
                    ' lists never reach the empty or single-row shortcuts below, so the grid is
                    ' shown for them.
                    Dim dr As DataRow = datos.NewRow()

                    dr(0) = 0
                    dr(1) = ""
                    dr(2) = 0
                    datos.Rows.InsertAt(dr, 0)
                Else
                    datos = ctl.devolverMotociclistas
                    Dim dr As DataRow = datos.NewRow()

                    dr(0) = 0
                    dr(1) = ""
                    dr(2) = 0
                    datos.Rows.InsertAt(dr, 0)
                End If


            Else
                datos = ctl.devolverMeserosActivosPorNombre
            End If

            ' Only the waiter list can get here empty. It still returns OK, with zeroed fields.
            If datos.Rows.Count = 0 Then
                _MeseroID = 0

                _MeseroNombre = ""
                _TipoUsuarioID = 0

                Me.DialogResult = DialogResult.OK
                Me.Close()
                Exit Sub
            End If
            ' With one active waiter, that waiter is returned without showing the grid.
            If datos.Rows.Count = 1 And Not _soloRepartidores Then
                _MeseroID = datos.Rows(0)("MeseroID")
                _MeseroNombre = datos.Rows(0)("Nombre")
                _TipoUsuarioID = datos.Rows(0)("TipoUsuarioID")

                Me.DialogResult = DialogResult.OK
                Me.Close()
                Exit Sub
            End If
            dgvGeneral.DataSource = datos
            dgvGeneral.Visible = True
            ' The hidden columns stay in the grid, so the selection handlers can still read their
            ' values.
            dgvGeneral.Columns("MeseroID").Visible = False
            dgvGeneral.Columns("TipoUsuarioID").Visible = False
            ' The button is added after binding, so it sits after the data columns. CellClick
            ' finds it by this name.
            Dim btn As New DataGridViewButtonColumn
            btn.Name = "Responsabilizar"

            dgvGeneral.Columns.Add(btn)
            dgvGeneral.Columns("Responsabilizar").HeaderText = "Selec."
            dgvGeneral.Columns("Responsabilizar").Width = 80
            If _resp > 0 Then
                'Seleccionar al Responsable
                For index = 0 To dgvGeneral.Rows.Count - 1
                    ' Stops at the first row whose ID matches the responsible ID.
                    If dgvGeneral.Rows(index).Cells("MeseroID").Value = _resp Then
                        dgvGeneral.Rows(index).Selected = True
                        dgvGeneral.CurrentCell = dgvGeneral.Rows(index).Cells("Nombre")
                        Exit For
                    End If
                Next
            End If
            ' Each row adds its height plus 70 for the rest of the form. For example, 10 rows of
            ' 22 pixels give 290. Taller than the screen, the form is clamped to 20 pixels short
            ' of it and moved to the top.
            Dim altura As Integer = dgvGeneral.Rows(0).Height * dgvGeneral.Rows.Count + 70
            Dim alturapantalla As Integer = Screen.PrimaryScreen.Bounds.Height
            If altura > alturapantalla Then
                Me.Height = alturapantalla - 20
                Me.Top = 0
            Else
                Me.Height = altura
            End If

        Catch ex As Exception
            ' On an error the message is shown and the form stays open.
            MsgBox("3. load select mesero" & ex.Message)
        End Try

    End Sub

    Private Sub dgvClientes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGeneral.CellClick
        Try
            Dim tabla As New DataGridView
            tabla = CType(sender, DataGridView)

            ' A row index of -1 is a header click, which selects nothing.
            If e.RowIndex = -1 Then
                Exit Sub
            End If
            Dim indiceColumna As Integer
            indiceColumna = e.ColumnIndex
            If indiceColumna > -1 Then
                Dim nombreColumna = tabla.Columns(CInt(e.ColumnIndex)).Name
                Select Case nombreColumna
                    ' Only the button column selects. Clicks on other cells just move the current
                    ' row.
                    Case "Responsabilizar"
                        Dim objConsumo As New ControlConsumoLib.ctlDetalleCuenta
                        _MeseroID = tabla.Rows(e.RowIndex).Cells("MeseroID").Value
                        _MeseroNombre = tabla.Rows(e.RowIndex).Cells("Nombre").Value
                        _TipoUsuarioID = tabla.Rows(e.RowIndex).Cells("TipoUsuarioID").Value
                        Me.DialogResult = DialogResult.OK
                        Me.Close()
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvGeneral_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGeneral.MouseDoubleClick
        ' Uses the current row, not the clicked point, so a double click anywhere picks whichever
        ' row is current.
        Dim index As Integer = Me.dgvGeneral.CurrentRow.Index()
        If index >= 0 Then


            _MeseroID = dgvGeneral.Rows(index).Cells("MeseroID").Value
            _MeseroNombre = dgvGeneral.Rows(index).Cells("Nombre").Value
            _TipoUsuarioID = dgvGeneral.Rows(index).Cells("TipoUsuarioID").Value
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Private Sub dgvGeneral_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvGeneral.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid from also treating Enter as a move to the next row.
            e.SuppressKeyPress = True
            Dim index As Integer = Me.dgvGeneral.CurrentRow.Index()
            If index >= 0 Then
                _MeseroID = dgvGeneral.Rows(index).Cells("MeseroID").Value
                _MeseroNombre = dgvGeneral.Rows(index).Cells("Nombre").Value
                _TipoUsuarioID = dgvGeneral.Rows(index).Cells("TipoUsuarioID").Value
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                MsgBox("Seleccione alguna celda")
            End If

        End If
    End Sub


End Class
