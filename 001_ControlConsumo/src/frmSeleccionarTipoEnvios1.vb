' Lets the user pick a shipping type for a visit and saves the choice through
' clsVis.ModificarTipoEnvio. On load, active types are fetched. With none, the dialog closes OK
' with ID 0 and nothing is saved. With exactly one, that type is saved and the dialog closes. With
' several, a grid is shown with a "CANCELAR" row on top. A button click, a double-click or Enter
' then saves the chosen ID for _VisitaID. The dialog closes Cancel for ID 0 and OK otherwise.
' Callers set _VisitaID, and optionally setResponsable, before the form loads, then read
' _TipoEnvioID and _TipoEnvioNombre.
Imports ControlConsumoLib

Public Class frmSeleccionarTipoEnvios1

    ''' <summary>
    ''' Shipping type ID to preselect in the grid; 0 means no preselection, so it must be set before
    ''' Load runs.
    ''' </summary>
    Private _resp As Integer = 0
    Sub setResponsable(respId As Integer)
        Me._resp = respId
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs one extra bit into the inherited class style so the base style bits are kept; it
            ' applies when the window handle is created.
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Visit whose shipping type is updated; every save path copies it into clsVis._ID just before
    ''' ModificarTipoEnvio.
    ''' </summary>
    Public _VisitaID As Integer = 0
    Public clsVis As New clsVisitas
    Public _TipoEnvioNombre As String = ""
    Public _TipoEnvioID As Integer
    Private LastSelectedRow As Integer = 0
    Private Sub frmSeleccionarTipoEnvio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Try

            Dim dt As DataTable
            Dim dpedido As New ctlTipoEnvios
            dt = dpedido.devolverTipoEnviosActivos
            If dt.Rows.Count = 0 Then
                _TipoEnvioID = 0
                _TipoEnvioNombre = ""
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            Else
                ' A single active type is saved and accepted without showing the grid.
                If dt.Rows.Count = 1 Then
                    _TipoEnvioID = dt.Rows(0).Item("TipoEnvioID")
                    _TipoEnvioNombre = dt.Rows(0).Item("TipoEnvio")
                    clsVis._TipoEnvioID = dt.Rows(0).Item("TipoEnvioID")
                    clsVis._ID = _VisitaID
                    clsVis.ModificarTipoEnvio()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                    Exit Sub
                Else
                    ' Writes by position, so the table's first two columns must be the ID and then
                    ' the name. Row 0 gets ID 0, which the selection handlers turn into a Cancel
                    ' result.
                    Dim dr As DataRow = dt.NewRow()
                    dr(0) = 0
                    dr(1) = "CANCELAR"
                    dt.Rows.InsertAt(dr, 0)
                    dgvGeneral.DataSource = dt
                    dgvGeneral.Visible = True
                    dgvGeneral.Columns("TipoEnvioID").Visible = False

                    Dim btnRespo As New DataGridViewButtonColumn
                    btnRespo.Name = "Responsabilizar"
                    dgvGeneral.Columns.Add(btnRespo)
                    dgvGeneral.Columns("Responsabilizar").HeaderText = "Selec."
                    dgvGeneral.Columns("Responsabilizar").Width = 80

                    ' Finds the row whose ID equals _resp. The CANCELAR row has ID 0, and this
                    ' block runs only when _resp is above 0, so that row is never preselected.
                    If _resp > 0 Then
                        For c = 0 To dgvGeneral.Rows.Count - 1
                            If dgvGeneral.Rows(c).Cells("TipoEnvioID").Value = _resp Then
                                dgvGeneral.Rows(c).Selected = True
                                dgvGeneral.CurrentCell = dgvGeneral.Rows(c).Cells("TipoEnvio")
                                Exit For
                            End If
                        Next
                    End If

                    ' Fits the form to its rows plus 70 pixels of chrome. For example, 22-pixel
                    ' rows and 4 types plus CANCELAR give 22*5+70 = 180. If that is taller than
                    ' the primary screen, the form is set 20 pixels shorter than the screen and
                    ' moved to the top.
                    Dim tamTotal As Integer = ((dgvGeneral.Rows(0).Height * dgvGeneral.Rows.Count) + 70)
                    Dim tamPantalla As Integer = Screen.PrimaryScreen.Bounds.Height
                    If tamTotal > tamPantalla Then
                        Me.Height = tamPantalla - 20
                        Me.Top = 0
                    Else
                        Me.Height = tamTotal
                    End If


                    dgvGeneral.Columns("TipoEnvio").SortMode = DataGridViewColumnSortMode.NotSortable
                End If
            End If
        Catch ex As Exception
            MsgBox("3. load select tipo pedido" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only clicks in the "Responsabilizar" button column act; header clicks (row -1) and other
    ''' columns are ignored.
    ''' </summary>
    Private Sub dgvClientes_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGeneral.CellClick
        Try
            Dim dgv As New DataGridView
            dgv = CType(sender, DataGridView)
            If e.RowIndex = -1 Then Exit Sub
            Dim nombreColumna As String
            Dim columnaIndice As Integer = e.ColumnIndex
            If columnaIndice > -1 Then
                nombreColumna = dgv.Columns(e.ColumnIndex).Name
                Select Case nombreColumna
                    Case "Responsabilizar"
                        _TipoEnvioID = dgv.Rows(e.RowIndex).Cells("TipoEnvioID").Value
                        _TipoEnvioNombre = dgv.Rows(e.RowIndex).Cells("TipoEnvio").Value

                        clsVis._TipoEnvioID = dgv.Rows(e.RowIndex).Cells("TipoEnvioID").Value
                        clsVis._ID = _VisitaID
                        ' ModificarTipoEnvio is also called when the CANCELAR row is chosen, so ID
                        ' 0 is written to the visit before the dialog returns Cancel.
                        clsVis.ModificarTipoEnvio()
                        If clsVis._TipoEnvioID = 0 Then
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                            Me.Close()
                        Else
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the grid's current row rather than the point clicked, so a double-click on a header
    ''' acts on whatever row is current. It saves and closes the same way as the button column.
    ''' </summary>
    Private Sub dgvGeneral_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGeneral.MouseDoubleClick
        Dim filaActual As Integer = dgvGeneral.CurrentRow.Index
        If filaActual >= 0 Then
            Dim ctlDc As New ControlConsumoLib.ctlDetalleCuenta
            _TipoEnvioID = dgvGeneral.Rows(filaActual).Cells("TipoEnvioID").Value
            _TipoEnvioNombre = dgvGeneral.Rows(filaActual).Cells("TipoEnvio").Value

            clsVis._TipoEnvioID = dgvGeneral.Rows(filaActual).Cells("TipoEnvioID").Value
            clsVis._ID = _VisitaID
            clsVis.ModificarTipoEnvio()
            If clsVis._TipoEnvioID = 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    Private Sub dgvGeneral_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvGeneral.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps the grid from moving to the next row before CurrentRow is
            ' read.
            e.SuppressKeyPress = True
            Dim filaActual As Integer = dgvGeneral.CurrentRow.Index
            If filaActual >= 0 Then

                Dim ctlDc As New ControlConsumoLib.ctlDetalleCuenta
                _TipoEnvioID = dgvGeneral.Rows(filaActual).Cells("TipoEnvioID").Value
                _TipoEnvioNombre = dgvGeneral.Rows(filaActual).Cells("TipoEnvio").Value

                clsVis._TipoEnvioID = dgvGeneral.Rows(filaActual).Cells("TipoEnvioID").Value
                clsVis._ID = _VisitaID
                clsVis.ModificarTipoEnvio()
                If clsVis._TipoEnvioID = 0 Then
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                MsgBox("Seleccione alguna celda")
            End If
        End If
    End Sub
End Class
