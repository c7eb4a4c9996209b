' Holds helpers for the order form: reading the visit id, deciding whether orders can be held
' pending, owner-drawing the product list and building the family grid. cargarFamilias splits the
' family names into two balanced columns. It then restacks the product-type grid and the product
' list beneath the family grid, so their positions depend on the family grid's final height. How
' lbProductos is drawn and measured depends only on configuration and settings flags, not on the
' loaded data.
Imports System.IO
Imports System.Reflection
Imports ConfigRennelor
Imports ControlConsumoLib

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    Public Function getVisitaID() As Integer
        Return ctlVis.GetID
    End Function
    ''' <summary>
    ''' True when gManejaComidaKilo is set or the style is DISCO or DISCO2. Or evaluates all three
    ''' conditions.
    ''' </summary>
    Public Function manejaPedidoEnEspera() As Boolean
        If configuration.gManejaComidaKilo Or
            configuration.gStyleBoliches1 = configuration.styleBolichesId.DISCO Or
            configuration.gStyleBoliches1 = configuration.styleBolichesId.DISCO2 Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles lbProductos.DrawItem
        Try
            ' Draw the background of the ListBox control for each item.
            e.DrawBackground()
            ' Draw the focus rectangle if the mouse hovers over an item.
            e.DrawFocusRectangle()


            ' Draw the current item text 
            If e.Index > -1 Then
                ' Index is -1 when there is no item to draw, so text is drawn only for real items.
                ' Text is black unless the item is selected, then WhiteSmoke.
                Dim Brush As New SolidBrush(Color.Black)

                If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                    Brush = Brushes.WhiteSmoke
                    ' Draw the ListBox items using a SolidBrush.
                End If
                ' gFormatoFacturaGrande selects a 10-point font, otherwise 14.25 points. Row
                ' height is set separately in ListBox1_MeasureItem from the touch setting, not
                ' from this flag.
                If configuration.gFormatoFacturaGrande Then
                    e.Graphics.DrawString(lbProductos.GetItemText(lbProductos.Items(e.Index)), New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)), Brush, e.Bounds)
                Else
                    e.Graphics.DrawString(lbProductos.GetItemText(lbProductos.Items(e.Index)), New Font("Microsoft Sans Serif", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)), Brush, e.Bounds)
                End If
            End If
        Catch ex As Exception
            ' Manejo del error y registro.
            Dim logMessage As String = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} - Error en {MethodBase.GetCurrentMethod().Name}: {ex.Message} | StackTrace: {ex.StackTrace}"
            ' Errors are appended with a timestamp and stack trace to error.log in the working
            ' directory, then shown, instead of propagating out of the draw handler.
            File.AppendAllText("error.log", logMessage & vbCrLf)
            MsgBox("2. Draw item Prod - " & ex.Message)
        End Try

    End Sub

    Private Sub ListBox1_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles lbProductos.MeasureItem

        ' Row height depends only on the touch setting: 45 pixels for touch, 30 otherwise.
        If My.Settings.SettingEsTouch Then
            e.ItemHeight = 45
        Else
            e.ItemHeight = 30
        End If

    End Sub

    Public Sub cargarFamilias()

        ' For these styles the method returns without loading or laying out the family grid.
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.CINNAMON Or
               configuration.gStyleBoliches1 = configuration.styleBolichesId.SMALLSA Or
               configuration.gStyleBoliches1 = configuration.styleBolichesId.DISCO2 Then
            Exit Sub
        End If

        Try

            Dim dt As New DataTable
            Dim col As DataColumn
            Dim dr As DataRow

            Dim dtFam As DataTable = ctlPro.devolverFamiliasQtenganProductos(ctlMesa1.GetID)

            col = New DataColumn
            col.DataType = System.Type.GetType("System.String")
            col.ColumnName = "Col1"
            dt.Columns.Add(col)

            col = New DataColumn
            col.DataType = System.Type.GetType("System.String")
            col.ColumnName = "Col2"
            dt.Columns.Add(col)

            Dim contadorcolumnas As Integer = 0
            Dim Hmitad As Integer = dtFam.Rows.Count

            ' Assigning the Double to an Integer rounds it, and the added 0.3 keeps halves off the
            ' rounding tie, so Hmitad is the count halved and rounded up: 5 families gives 2.8, so
            ' 3; 4 gives 2.3, so 2.
            Hmitad = dtFam.Rows.Count / 2 + 0.3

            If dtFam.Rows.Count > 0 Then
                For i = 0 To dtFam.Rows.Count - 1

                    ' Items before Hmitad each open a new row in Col1. From Hmitad on, the row
                    ' counter restarts at 0 and later items fill Col2 of existing rows. With 5
                    ' families, rows 0 to 2 get items 0 to 2, and items 3 and 4 go beside rows 0
                    ' and 1.
                    If i = Hmitad Then
                        contadorcolumnas = 0
                    End If

                    If i < Hmitad Then
                        dr = dt.NewRow
                        dr(0) = dtFam.Rows(i).Item(1)
                        ' With more than five families, Col2 starts as an empty string instead of
                        ' a null, so an unpaired last row shows blank text.
                        If dtFam.Rows.Count > 5 Then
                            If dtFam.Rows.Count > Hmitad Then
                                dr(1) = ""
                            End If
                        End If
                        dt.Rows.Add(dr)
                        dr = Nothing
                    Else
                        dt.Rows(contadorcolumnas).Item(1) = dtFam.Rows(i).Item(1)
                    End If

                    contadorcolumnas += 1
                Next
            End If


            dgvFamilia.DataSource = dt
            dgvFamilia.ColumnHeadersVisible = False

            ' An empty result still binds the empty table but skips all layout below.
            If dtFam.Rows.Count = 0 Then
                MsgBox("No tiene familias?")
                Exit Sub
            End If
            ' A single family is selected automatically and its grid is hidden with zero height,
            ' so the controls below move up.
            If dtFam.Rows.Count <= 1 Then
                Familiaselected = dgvFamilia.Rows(0).Cells(0).Value
                dgvFamilia.Visible = False
                dgvFamilia.Height = 0
            Else
                If dgvFamilia.RowCount > 0 Then
                    ' The grid shows at most 10 rows plus a 5-pixel margin.
                    If Hmitad < 10 Then
                        dgvFamilia.Height = (dgvFamilia.Rows(0).Height) * (Hmitad) + 5
                    Else
                        dgvFamilia.Height = (dgvFamilia.Rows(0).Height) * (10) + 5
                    End If

                End If
            End If

            ' Stacks the product-type grid and product list below the family grid with 5-pixel
            ' gaps, leaving 70 pixels at the bottom of the form.
            dgvTiposProductos.Top = dgvFamilia.Top + dgvFamilia.Height + 5
            lbProductos.Top = dgvTiposProductos.Top + dgvTiposProductos.Height + 5
            lbProductos.Height = Me.Height - lbProductos.Top - 70
            dgvFamilia.SelectionMode = DataGridViewSelectionMode.CellSelect
            dgvFamilia.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            ' Defaults the selection to the first cell, using 0 if it is null.
            Familiaselected = VariableGeneral.NZ(dgvFamilia.Rows(0).Cells(0).Value, 0)
        Catch ex As Exception
            MsgBox("2. Cargar familias - " & ex.Message)
        End Try

    End Sub


End Class
