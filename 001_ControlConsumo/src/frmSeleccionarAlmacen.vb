' Lets the user choose one of their internal warehouses, and asks only when there is a real choice
' to make. On load it fetches the warehouses from ctlAlmacenes. With none it closes at once with
' ID 0 and an empty name. With one it picks that warehouse itself. With several it lists them in a
' grid that has an extra button column. Picking a warehouse fills the public _AlmacenID and
' _NombreAlmacen fields, registers it through SetAlmacenUso and closes with DialogResult OK.
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel
Public Class frmSeleccionarAlmacen
    Public _NombreAlmacen As String = ""
    Public _AlmacenID As Integer
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds the Win32 CS_NOCLOSE class style, which disables the window's close box, so the
            ' form is normally left through a selection.
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property
    Private Sub frmSeleccionarAlmacen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Dim dt As DataTable
        Try
            Dim ctl As New ControlConsumoLib.ctlAlmacenes
            dt = ctl.DevolverSoloMisAlmacenesInternos(0)

            ' With no warehouses the form still reports OK, but the ID stays 0 and SetAlmacenUso
            ' is not called.
            If dt.Rows.Count = 0 Then
                _AlmacenID = 0
                _NombreAlmacen = ""
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            ElseIf dt.Rows.Count = 1 Then
                _AlmacenID = dt.Rows(0)("AlmacenID")
                _NombreAlmacen = dt.Rows(0)("Nombre")
                
                ControlConsumoLib.VariableGeneral.SetAlmacenUso(_AlmacenID)
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            Else
                dgvGeneral.DataSource = dt
                dgvGeneral.Visible = True

                ' AlmacenID stays in the grid hidden, because the click handler reads the chosen
                ' ID from it.
                dgvGeneral.Columns("AlmacenID").Visible = False
                Dim btn As New DataGridViewButtonColumn
                btn.Name = "Responsabilizar"
                dgvGeneral.Columns.Add(btn)
                dgvGeneral.Columns("Responsabilizar").HeaderText = "Selec."
                dgvGeneral.Columns("Responsabilizar").Width = 80
                ' Sizes the form to the grid's rows plus 70 pixels of margin; for example, 5 rows
                ' of 22 pixels give 180.
                Dim intTotalHeight As Integer = dgvGeneral.Rows(0).Height * dgvGeneral.Rows.Count + 70
                Dim scrHeight As Integer = Screen.PrimaryScreen.Bounds.Height
                ' When the list is taller than the primary screen, the form is clamped to the
                ' screen height minus 20 and moved to the top.
                If intTotalHeight > scrHeight Then
                    Me.Height = scrHeight - 20
                    Me.Top = 0
                Else
                    Me.Height = intTotalHeight
                End If
                dgvGeneral.Columns("Nombre").SortMode = DataGridViewColumnSortMode.NotSortable
            End If
        Catch ex As Exception
            MsgBox("3. load select tipo pedido" + ex.Message)
        End Try
    End Sub

    Private Sub dgvGeneral_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGeneral.CellClick
        Try
            Dim dgv = New DataGridView
            dgv = CType(sender, DataGridView)
            ' Clicks on the header row have no data row to read, so they are ignored.
            If e.RowIndex = -1 Then ' header
                Exit Sub
            End If
            Dim intColIndex As Integer = e.ColumnIndex
            If intColIndex > -1 Then
                Dim headerText As String = dgv.Columns(e.ColumnIndex).Name

                Select Case headerText
                    Case "Responsabilizar"
                        ' The cell values are converted implicitly, so a value that doesn't
                        ' convert lands in the Catch and its message is shown.
                        _AlmacenID = dgv.Rows(e.RowIndex).Cells("AlmacenID").Value
                        _NombreAlmacen = dgv.Rows(e.RowIndex).Cells("Nombre").Value
                        
                        ControlConsumoLib.VariableGeneral.SetAlmacenUso(_AlmacenID)
                        DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvGeneral_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvGeneral.CellPainting
        ' Runs for every cell, but only cells in the selection column are custom-drawn.
        If Not e.ColumnIndex = dgvGeneral.Columns("Responsabilizar").Index Then Exit Sub

        If e.RowIndex >= 0 Then
            ' Setting Handled stops the default button from being drawn over the image.
            e.Handled = True
            e.Graphics.FillRectangle(New SolidBrush(e.CellStyle.BackColor), e.CellBounds)
            Dim resizeImg As Image = My.Resources.Resources.next2
            ' Scales the icon to 20 percent; a 100×50 image becomes 20×10.
            Dim LoadImg As Integer = resizeImg.Width * 0.2
            Dim HeightImg As Integer = resizeImg.Height * 0.2
            Dim bmp As New Bitmap(LoadImg, HeightImg)

            Using g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(resizeImg, 0, 0, LoadImg, HeightImg)
            End Using
            ' Centres the icon with integer division; in a cell 80 wide, a 20-wide icon starts 30
            ' pixels in.
            Dim left As Integer = e.CellBounds.X + (e.CellBounds.Width - LoadImg) \ 2
            Dim top As Integer = e.CellBounds.Y + (e.CellBounds.Height - HeightImg) \ 2

            'pintamos el borde
            e.Graphics.DrawImage(bmp, left, top)
            e.Graphics.DrawRectangle(Pens.Black, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height - 1)
            bmp.Dispose()
        End If
    End Sub
End Class
