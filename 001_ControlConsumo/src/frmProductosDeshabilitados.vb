' Shows the products that are currently disabled in a grid, and each row has a "Habilitar" button
' that re-enables that product through ctlProductos. After each re-enable the list is fetched
' again and rebound. When the list is empty, either at load or after the last product is
' re-enabled, the form closes itself with DialogResult OK. The window height is fitted to the
' number of rows. The title-bar close button is disabled, so the form closes only from code.
Imports ControlConsumoLib
Public Class frmProductosDeshabilitados

    Private _resp As Integer = 0

    Private LastSelectedRow As Integer = 0

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Public Sub setResponsable(respId As Integer)

        _resp = respId

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' CS_NOCLOSE is the Win32 class style that disables the title-bar close button and the
            ' Close item of the system menu.
            Const CS_NOCLOSE As Int32 = &H200
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property

    Private Sub frmproductosDeshabilitados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Try
            Dim dt As DataTable
            With New ctlProductos
                dt = .devolverPRoductosDeshabilitados()
            End With

            ' Closing inside Load with OK means a caller using ShowDialog gets OK back without the
            ' form ever being shown. This check also ensures that Rows(0) exists for the height
            ' calculation below.
            If dt.Rows.Count = 0 Then

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub

            End If

            dgvGeneral.DataSource = dt
            dgvGeneral.Visible = True

            ' The ID column stays in the grid, hidden, because the click handler reads the product
            ' ID from it.
            dgvGeneral.Columns("ProductoID").Visible = False
            dgvGeneral.Columns("CodigoPY").Visible = False

            Dim dgvBotonEditar1 As New DataGridViewButtonColumn
            dgvBotonEditar1.Name = "Habilitar"
            dgvGeneral.Columns.Add(dgvBotonEditar1)
            dgvGeneral.Columns("Habilitar").HeaderText = "Habilitar"
            dgvGeneral.Columns("Habilitar").Width = 80

            ' Rows times row height, plus 70 for the header and borders. For example, 10 rows of
            ' 22 px give 220 + 70 = 290, so the form is 315 px tall.
            Dim rowHeight As Integer = dgvGeneral.Rows(0).Height * dgvGeneral.Rows.Count + 70
            Dim screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height

            If rowHeight > screenHeight Then
                ' If the rows are taller than the screen, the form is pinned to the top edge. On a
                ' 1080 px screen this gives 1080 - 20 + 25 = 1085.
                Me.Height = screenHeight - 20 + 25
                Me.Top = 0
            Else
                Me.Height = rowHeight + 25
            End If
        Catch ex As Exception
            MsgBox("3. load Habilitar" & ex.Message)

        End Try

    End Sub
    Private Sub dgvClientes_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGeneral.CellClick
        Try
            Dim dgv As New DataGridView
            dgv = sender
            ' Clicks on the column header row arrive with RowIndex -1 and are ignored.
            If e.RowIndex = -1 Then Exit Sub
            Dim inticolumn As Integer = e.ColumnIndex
            If inticolumn > -1 Then
                Select Case dgv.Columns(e.ColumnIndex).Name
                    Case "Habilitar"
                        With New ctlProductos
                            ' The product ID comes from the hidden ProductoID cell of the clicked
                            ' row, and 0 is passed as the first argument.
                            .reHabilitar(0, dgv.Rows(e.RowIndex).Cells("ProductoID").Value)

                        End With
                        Dim dt As DataTable
                        ' The list is fetched again after the change, so the grid shows only
                        ' products that are still disabled.
                        With New ctlProductos
                            dt = .devolverPRoductosDeshabilitados()
                        End With

                        If dt.Rows.Count = 0 Then

                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                            Exit Sub

                        End If
                        dgvGeneral.DataSource = dt

                    Case Else

                End Select

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub butEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEnviar.Click
        Me.Close()
    End Sub
End Class
