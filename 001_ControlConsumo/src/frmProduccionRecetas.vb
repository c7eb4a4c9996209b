' Lists the ingredients and costs needed to produce an order, and lets the user copy that list.
' The form receives a table of ordered products through _ini, which must be called before it
' loads. On load, each product with a positive quantity is expanded into its preparations, and
' those are merged by product into one table shown in the grid. The copy button places the whole
' grid, with headers, on the clipboard.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports ControlConsumoLib

Public Class frmProduccionRecetas

    ''' <summary>
    ''' Set only by _ini and read by the Load handler. Rows must have Cantidad and ProductoID
    ''' columns.
    ''' </summary>
    Private dtProductos As DataTable
    Public Sub _ini(ByVal dgvPedido As DataTable)
        dtProductos = dgvPedido
    End Sub
    Private Sub frmProduccionRecetas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PropiedadesGenerales.setIcon(Icon)
        Dim dtPrincipal As DataTable

        dtPrincipal = New DataTable()

        ' Crear las columnas
        dtPrincipal.Columns.Add("ProductoID", GetType(Integer))
        dtPrincipal.Columns.Add("Producto", GetType(String))
        dtPrincipal.Columns.Add("Cantidad", GetType(Double))
        dtPrincipal.Columns.Add("Presentacion", GetType(String))
        dtPrincipal.Columns.Add("Costo", GetType(Double))
        dtPrincipal.Columns.Add("CostoTotal", GetType(Double))

        Dim oProduc As New ControlConsumoLib.ctlProductos
        ' Rows whose Cantidad, passed through NZ with a default of 0, is not above zero are
        ' skipped.
        For i = 0 To dtProductos.Rows.Count - 1
            If VariableGeneral.NZ(dtProductos.Rows(i).Item("Cantidad"), 0) > 0 Then

                Dim cantidad As Double = dtProductos.Rows(i).Item("Cantidad")
                Dim pedidoID As Integer = dtProductos.Rows(i).Item("ProductoID")

                ' These calls run in this order to set up oProduc before its
                ' GetTipoProductoAlmacenID value is passed to every preparation lookup below.
                oProduc.SetProductoID(pedidoID)
                oProduc.cargarDatosSinStock(0)
                oProduc.setTipoProductos(oProduc.getProductoTipoProductoID)
                oProduc.LlenarClaseTiposProductos()
                oProduc.cargarDatos(oProduc.GetTipoProductoAlmacenID)

                Dim oPrep As New ctlPreparacionesComodines
                Dim m_dt As DataTable = oPrep.DevolverPreparacionesParaProducto(pedidoID, oProduc.GetTipoProductoAlmacenID)

                ' The table returned here is cleared, so the loop reads only the rows that
                ' getProductsRecursive leaves in m_dt for this product and quantity.
                m_dt.Rows.Clear()
                oPrep.getProductsRecursive(pedidoID, m_dt, cantidad, False, oProduc.GetTipoProductoAlmacenID, 0)

                For ij2 = 0 To m_dt.Rows.Count - 1 ' iterando preparaciones necesarias para hacer 1 producto
                    Dim t_preparacion = oPrep.DevolverPreparacionesComodinesParaOrdenPedido(CInt(m_dt.Rows(ij2).Item("PreparacionID")), oProduc.GetTipoProductoAlmacenID)

                    ' Only the first row of each preparation lookup is used. The quantity is
                    ' divided by CantidadML, which defaults to 1 through NZ. For example, a
                    ' Cantidad of 750 with a CantidadML of 250 adds 3 units.
                    ActualizarTablaPrincipal(dtPrincipal, t_preparacion.Rows(0).Item("ProductoID"), t_preparacion.Rows(0).Item("Nombre"), VariableGeneral.NZ(t_preparacion.Rows(0).Item("Presentacion"), ""), m_dt.Rows(ij2).Item("Cantidad") / VariableGeneral.NZ(t_preparacion.Rows(0).Item("CantidadML"), 1), VariableGeneral.NZ(t_preparacion.Rows(0).Item("Costo"), 0))
                Next
            End If
        Next
        DataGridView1.DataSource = dtPrincipal
        DataGridView1.Columns("ProductoId").Visible = False
        DataGridView1.Columns("Costo").HeaderText = "Costo Unit."
        DataGridView1.Columns("CostoTotal").HeaderText = "Costo Total"
    End Sub

    ''' <summary>
    ''' Merges one line into the summary. A repeated product ID adds to the existing Cantidad and
    ''' keeps the Costo of the first row. For example, if a row holds Cantidad 2 and Costo 1.5,
    ''' adding 3 gives Cantidad 5 and CostoTotal 7.5. Invalid IDs or quantities throw, are caught
    ''' below and only written to the console, so the line is dropped.
    ''' </summary>
    Sub ActualizarTablaPrincipal(ByRef dtPrincipal As DataTable, ByVal productoId As Integer, ByVal nombre As String, ByVal Presentacion As String, ByVal cantidad As Double, ByVal costo As Double)
        Try
            If productoId <= 0 Then
                Throw New ArgumentException("ProductoId debe ser un valor positivo.")
            End If

            If cantidad < 0 Then
                Throw New ArgumentException("Cantidad no puede ser negativa.")
            End If

            ' Buscar si el productoId ya existe en la tabla
            Dim dataRow() As DataRow = dtPrincipal.Select($"ProductoId = {productoId}")

            If dataRow.Length > 0 Then
                ' Si el productoId ya existe, actualizar la cantidad
                dataRow(0)("Cantidad") = Convert.ToDouble(dataRow(0)("Cantidad")) + cantidad
                ' The total is recomputed from the new cumulative quantity and rounded to two
                ' decimals.
                dataRow(0)("CostoTotal") = Math.Round(Convert.ToDouble(dataRow(0)("Cantidad")) * Convert.ToDouble(dataRow(0)("Costo")), 2)

            Else
                ' Si el productoId no existe, agregar una nueva fila a la tabla
                Dim newRow As DataRow = dtPrincipal.NewRow()
                newRow("ProductoId") = productoId
                newRow("Producto") = nombre
                newRow("Cantidad") = cantidad
                newRow("Presentacion") = Presentacion
                newRow("Costo") = costo
                newRow("CostoTotal") = Math.Round(costo * cantidad, 2)
                dtPrincipal.Rows.Add(newRow)
            End If
        Catch ex As Exception
            ' Manejar la excepción aquí
            Console.WriteLine($"Error al actualizar la tabla principal: {ex.Message}")
        End Try

    End Sub

    Private Sub butCopyClipboard_Click(sender As Object, e As EventArgs) Handles butCopyClipboard.Click
        ' At least one cell must be selected to proceed, but every cell is then copied.
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                'Add the selection to the clipboard
                Clipboard.Clear()
                ' Selecting all cells makes GetClipboardContent return the whole grid with
                ' headers. The selection is cleared afterwards.
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                DataGridView1.SelectAll()
                Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
                DataGridView1.ClearSelection()

            Catch ex As ExternalException
                ' The Clipboard could not be accessed.
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try

        End If
    End Sub
End Class
