' Lets the user pick one active product from the category set by setCategoria, and hands the
' choice back through the public fields _ID and _ItemNombre. The caller must call setCategoria
' before the form loads, because Load queries with _Cate. If the query returns no rows, the form
' closes at once with _ID 0 and an empty name. If it returns exactly one row, that row is chosen
' automatically without showing the grid. Otherwise the user picks a row with the Seleccionar
' button, a double-click or the Enter key. Every path closes with DialogResult OK, so the caller
' tells "nothing found" apart from a real choice by _ID being 0.
Imports ControlConsumoLib
Public Class frmSeleccionarProducto

    Private _Cate As String = ""
    Public _VisitaID As Integer = 0
    Public clsVis As New clsVisitas
    Public _ItemNombre As String = ""
    Public _ID As Integer

    Private LastSelectedRow As Integer = 0

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Public Sub setCategoria(respId As String)

        _Cate = respId

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' CS_NOCLOSE disables the window's close button, so the form ends only through one of
            ' the selection paths below.
            Const CS_NOCLOSE As Int32 = &H200
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property

    Private Sub frmSeleccionarItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Try
            Dim dt As DataTable
            With New ctlProductos
                dt = .ToReturnProductosActivosByTipo1(_Cate)
            End With

            ' Zero or one matching product needs no user input. Closing in Load returns OK from
            ' ShowDialog before the form is displayed.
            If dt.Rows.Count = 0 Then
                _ID = 0
                _ItemNombre = ""
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            ElseIf dt.Rows.Count = 1 Then
                ' The single row's ID and Nombre become the result directly. For example, a
                ' category with only one active product returns that product without prompting the
                ' user.
                _ID = dt.Rows(0)("ID")
                _ItemNombre = dt.Rows(0)("Nombre")
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub

            End If

            dgvGeneral.DataSource = dt
            dgvGeneral.Visible = True
            ' The ID column is hidden but kept in the grid, because every selection path reads _ID
            ' from it.
            dgvGeneral.Columns("ID").Visible = False

            Dim dgvBotonEditar1 As New DataGridViewButtonColumn
            dgvBotonEditar1.Name = "Seleccionar"
            dgvGeneral.Columns.Add(dgvBotonEditar1)
            dgvGeneral.Columns("Seleccionar").HeaderText = "Selec."
            dgvGeneral.Columns("Seleccionar").Width = 80

            ' The form height follows the row count. For example, 5 rows of 25 px give 125 + 70 =
            ' 195 px. Unlike the disabled-products form, no extra 25 px is added here.
            Dim rowHeight As Integer = dgvGeneral.Rows(0).Height * dgvGeneral.Rows.Count + 70
            Dim screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height

            If rowHeight > screenHeight Then
                ' If the rows don't fit, the height is the screen height minus 20 and the form
                ' moves to the top of the screen.
                Me.Height = screenHeight - 20
                Me.Top = 0
            Else
                Me.Height = rowHeight
            End If
        Catch ex As Exception
            MsgBox("3. load select item" & ex.Message)

        End Try

    End Sub
    Private Sub dgvClientes_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGeneral.CellClick
        Try
            Dim dgv As New DataGridView
            dgv = sender
            ' Header clicks report RowIndex -1 and would fail on Rows(), so they return early.
            If e.RowIndex = -1 Then Exit Sub
            Dim inticolumn As Integer = e.ColumnIndex
            If inticolumn > -1 Then
                Select Case dgv.Columns(e.ColumnIndex).Name
                    Case "Seleccionar"
                        ' Only the button column selects. Clicks on other cells just move the
                        ' current row.
                        _ID = dgv.Rows(e.RowIndex).Cells("ID").Value
                        _ItemNombre = dgv.Rows(e.RowIndex).Cells("Nombre").Value
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Case Else

                End Select

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvGeneral_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGeneral.MouseDoubleClick

        ' The row is taken from CurrentRow, which the first click of the double-click has already
        ' moved to the row under the mouse, not from the mouse position itself.
        Dim rowIndex As Integer = dgvGeneral.CurrentRow.Index
        If rowIndex >= 0 Then
            Dim panelClientes As New ctlDetalleCuenta
            _ID = dgvGeneral.Rows(rowIndex).Cells("ID").Value
            _ItemNombre = dgvGeneral.Rows(rowIndex).Cells("Nombre").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub
    Private Sub dgvGeneral_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvGeneral.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's default Enter behaviour of moving down one row.
            ' Without it, CurrentRow would point to the next row before being read.
            e.SuppressKeyPress = True
            Dim rowIndex As Integer = dgvGeneral.CurrentRow.Index
            If rowIndex >= 0 Then
                Dim panelClientes As New ctlDetalleCuenta
                ' Same result as the button and double-click paths: the current row's ID and
                ' Nombre, then close with OK.
                _ID = dgvGeneral.Rows(rowIndex).Cells("ID").Value
                _ItemNombre = dgvGeneral.Rows(rowIndex).Cells("Nombre").Value
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                MsgBox("Seleccione alguna celda")
            End If
        End If
    End Sub
End Class
