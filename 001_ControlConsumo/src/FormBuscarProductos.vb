' Lets the user search products by code and name, pick one from a results grid, and hand it back
' to the opener through public result fields and the dialog result. CargarDatos runs the query
' through ctlProductos using the two text boxes and the _desdeVentas, _SinPreparacion and
' _AlmacenId fields, then arranges the grid columns. Leaving a filled search box, pressing the
' search button, or returning from the insert form each rerun CargarDatos. A double-click or Enter
' on a row copies its cells through ObtenerProducto and closes with OK, while Salir clears the
' properties and closes with Cancel.
Imports ControlConsumoLib
Public Class FormBuscarProductos

#Region "Declaraciones"
    Private ProductoID As Integer
    Private Codigo As String
    Private Nombre As String

#End Region

#Region "Propiedades"
    Public Property _Codigo() As String
        Get
            Return Codigo
        End Get
        Set(ByVal value As String)
            Codigo = value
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

    Public Property _ProductoID() As Integer
        Get
            Return ProductoID
        End Get
        Set(ByVal value As Integer)
            ProductoID = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Cancel path: the three properties are zeroed or emptied before closing, so a caller that
    ''' reads them after a cancel sees 0 and "" rather than an earlier pick.
    ''' </summary>
    Public Overrides Sub Salir()
        _ProductoID = 0
        _Codigo = ""
        _Nombre = ""
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()

    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        CargarDatos()
    End Sub
    Private ReadOnly ctlProd As New ctlProductos
    Public resultadoCodigo As String
    Public resultadoNombre As String
    Public resultadoID As String
    Public resultadoPresentacion As String
    Public resultadoCosto As Double
    ''' <summary>
    ''' These three values go straight into BuscarProductos, so the caller must set them before the
    ''' search first runs.
    ''' </summary>
    Public _desdeVentas As Boolean = True
    Public _SinPreparacion As Boolean = False
    Public _AlmacenId As Integer = 0
    Public ID As Integer
    ''' <summary>
    ''' The grid is unbound first and then rebound to the new table. Each column is then set up by
    ''' name, so the returned table must contain ID, Codigo, Nombre, Tipo, Stock, Precio and Costo.
    ''' A missing column throws, and the catch only shows the message in a box.
    ''' </summary>
    Public Sub CargarDatos()
        Try
            Me.dgvResultado.DataSource = Nothing
            Dim dt As DataTable = ctlProd.BuscarProductos(CodigoCuadroDeTexto.Text, NombreCuadroDeTexto.Text, _desdeVentas, _SinPreparacion, _AlmacenId)
            Me.dgvResultado.DataSource = dt
            dgvResultado.Columns("ID").Visible = False
            dgvResultado.Columns("ID").HeaderText = "ID "
            dgvResultado.Columns("ID").ReadOnly = True

            dgvResultado.Columns("Codigo").Visible = True
            dgvResultado.Columns("Codigo").HeaderText = "Codigos "
            dgvResultado.Columns("Codigo").ReadOnly = True

            dgvResultado.Columns("Nombre").Visible = True
            dgvResultado.Columns("Nombre").HeaderText = "Nombres "
            dgvResultado.Columns("Nombre").ReadOnly = True

            dgvResultado.Columns("Tipo").Visible = False
            dgvResultado.Columns("Tipo").HeaderText = "Tipo Producto"
            dgvResultado.Columns("Tipo").ReadOnly = True

            dgvResultado.Columns("Stock").Visible = True
            dgvResultado.Columns("Stock").HeaderText = "Stock"
            dgvResultado.Columns("Stock").ReadOnly = True

            dgvResultado.Columns("Precio").Visible = True
            dgvResultado.Columns("Precio").HeaderText = "Precio"
            dgvResultado.Columns("Precio").ReadOnly = True

            dgvResultado.Columns("Costo").Visible = False

            ' Runs after the column setup, passing both the general grid and the results grid to
            ' the base routine.
            Me.cargarGrillaPredefinida(Me.dgvGeneral, Me.dgvResultado)

            ' With results, the first row's Nombre cell becomes current and the grid takes focus,
            ' so Enter picks it at once. With none, focus goes back to the name box for a new
            ' search.
            If dt.Rows.Count > 0 Then
                dgvResultado.CurrentCell = dgvResultado.Rows(0).Cells("Nombre")
                dgvResultado.Focus()
            Else
                NombreCuadroDeTexto.Focus()
            End If
            ' With comma grouping, 1234.5 shows as "1,234.5", 0 as "0" and 2.456 as "2.46",
            ' because the "##" after the point drops trailing zeros.
            dgvResultado.Columns("Precio").DefaultCellStyle.Format = "###,###,##0.##"
            dgvResultado.Columns("Stock").DefaultCellStyle.Format = "###,###,##0.##"
            dgvResultado.Columns("Costo").DefaultCellStyle.Format = "###,###,##0.##"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the chosen product in _ProductoID and the public resultado fields that the caller
    ''' reads after OK. resultadoID is a String, so an ID of 42 is stored as "42".
    ''' </summary>
    Public Sub ObtenerProducto(ByVal ProductoID As Integer, ByVal Tipo As String, ByRef Codigo As String, ByRef Nombre As String, ByVal stock As Double, ByRef Presentacion As String, ByVal precio As Double, ByVal costo As Double)
        _ProductoID = ProductoID
        resultadoCodigo = Codigo
        resultadoNombre = Nombre
        resultadoID = ProductoID
        resultadoPresentacion = Presentacion
        resultadoCosto = costo
    End Sub

    Private Sub CodigoClienteCuadroDeTexto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CodigoCuadroDeTexto.Text.Length > 0 Then CargarDatos()
    End Sub

    Private Sub NombrePacienteCuadroDeTexto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Runs the search when focus leaves the name box, but only if it holds text, so tabbing
    ''' through an empty box does not query.
    ''' </summary>
    Private Sub ApellidoCuadroDeTexto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NombreCuadroDeTexto.Leave
        If NombreCuadroDeTexto.Text.Length > 0 Then CargarDatos()
    End Sub

    Private Sub DireccionCuadroDeTexto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CICuadroDeTexto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodigoCuadroDeTexto.Leave
        If CodigoCuadroDeTexto.Text.Length > 0 Then CargarDatos()
    End Sub

    Private Sub TelefonoCuadroDeTexto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Every cell read here maps DBNull to 0 before being converted to the local's type, so an
    ''' empty Presentacion becomes "0". Besides the columns set up in CargarDatos, the row must also
    ''' have a Presentacion column.
    ''' </summary>
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvResultado.MouseDoubleClick

        If dgvResultado.CurrentRow Is Nothing Then Exit Sub
        Dim indice As Integer
        indice = dgvResultado.CurrentRow.Index

        resultadoCodigo = If(IsDBNull(dgvResultado.Rows(indice).Cells("ID").Value), 0, dgvResultado.Rows(indice).Cells("ID").Value)
        Dim resultadoID As Integer = If(IsDBNull(dgvResultado.Rows(indice).Cells("ID").Value), 0, dgvResultado.Rows(indice).Cells("ID").Value)
        Dim tipo As String = If(IsDBNull(dgvResultado.Rows(indice).Cells("Tipo").Value), 0, dgvResultado.Rows(indice).Cells("Tipo").Value)

        Dim codigoProducto As String = If(IsDBNull(dgvResultado.Rows(indice).Cells("Codigo").Value), 0, dgvResultado.Rows(indice).Cells("Codigo").Value)
        Dim resultadoNombre As String = If(IsDBNull(dgvResultado.Rows(indice).Cells("Nombre").Value), 0, dgvResultado.Rows(indice).Cells("Nombre").Value)
        Dim resultadostock As Double = If(IsDBNull(dgvResultado.Rows(indice).Cells("Stock").Value), 0, dgvResultado.Rows(indice).Cells("Stock").Value)
        Dim resultadoPresentacion As String = If(IsDBNull(dgvResultado.Rows(indice).Cells("Presentacion").Value), 0, dgvResultado.Rows(indice).Cells("Presentacion").Value)
        Dim resultadoPrecio = If(IsDBNull(dgvResultado.Rows(indice).Cells("Precio").Value), 0, dgvResultado.Rows(indice).Cells("Precio").Value)
        Dim resultadoCosto = If(IsDBNull(dgvResultado.Rows(indice).Cells("costo").Value), 0, dgvResultado.Rows(indice).Cells("costo").Value)
        ObtenerProducto(resultadoID, tipo, codigoProducto, resultadoNombre, resultadostock, resultadoPresentacion, resultadoPrecio, resultadoCosto)

        ' Setting DialogResult to OK before Close is how the caller tells a pick from a cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub FormBuscarProductos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        aux = 0
        Me.butGuardar.Visible = False
        ' The insert button shows only when the gFormatoFacturaGrande setting is True. The save
        ' button is always hidden.
        If ConfigToptech.configuration.gFormatoFacturaGrande = True Then
            Me.butInsertar.Visible = True
        Else
            Me.butInsertar.Visible = False
        End If
    End Sub
    Private aux As Integer
    ''' <summary>
    ''' Enter repeats the double-click selection on the current row: it reads the same cells, calls
    ''' ObtenerProducto and closes with OK. Other keys are ignored.
    ''' </summary>
    Private Sub dgvResultado_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvResultado.KeyDown
        If Keys.Enter = e.KeyCode Then
            If dgvResultado.CurrentRow Is Nothing Then Exit Sub

            Dim indice As Integer
            indice = dgvResultado.CurrentRow.Index

            resultadoCodigo = If(IsDBNull(dgvResultado.Rows(indice).Cells("ID").Value), 0, dgvResultado.Rows(indice).Cells("ID").Value)
            Dim resultadoID As Integer = If(IsDBNull(dgvResultado.Rows(indice).Cells("ID").Value), 0, dgvResultado.Rows(indice).Cells("ID").Value)
            Dim tipo As String = If(IsDBNull(dgvResultado.Rows(indice).Cells("Tipo").Value), 0, dgvResultado.Rows(indice).Cells("Tipo").Value)

            Dim codigoProducto As String = If(IsDBNull(dgvResultado.Rows(indice).Cells("Codigo").Value), 0, dgvResultado.Rows(indice).Cells("Codigo").Value)
            Dim resultadoNombre As String = If(IsDBNull(dgvResultado.Rows(indice).Cells("Nombre").Value), 0, dgvResultado.Rows(indice).Cells("Nombre").Value)
            Dim resultadostock As Double = If(IsDBNull(dgvResultado.Rows(indice).Cells("Stock").Value), 0, dgvResultado.Rows(indice).Cells("Stock").Value)
            Dim resultadoPresentacion As String = If(IsDBNull(dgvResultado.Rows(indice).Cells("Presentacion").Value), 0, dgvResultado.Rows(indice).Cells("Presentacion").Value)
            Dim resultadoPrecio = If(IsDBNull(dgvResultado.Rows(indice).Cells("Precio").Value), 0, dgvResultado.Rows(indice).Cells("Precio").Value)
            Dim resultadoCosto = If(IsDBNull(dgvResultado.Rows(indice).Cells("costo").Value), 0, dgvResultado.Rows(indice).Cells("costo").Value)
            ObtenerProducto(resultadoID, tipo, codigoProducto, resultadoNombre, resultadostock, resultadoPresentacion, resultadoPrecio, resultadoCosto)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the product entry form in insert mode, with Habilitado checked, the current user type
    ''' and a MeseroId of 1. ShowDialog blocks until that form closes, so the following CargarDatos
    ''' reruns the search and the new product can appear in the grid.
    ''' </summary>
    Private Sub butInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butInsertar.Click
        Dim frm As New frmEntProductos
        frm.Text = "Insertar Productos"
        frm.CargarDatos(0, False)
        frm.chbHabilitado.Checked = True
        frm._tipoUsuarioId = PropiedadesGenerales.gTipoUsuarioID
        frm._MeseroId = 1

        frm.ShowDialog()
        CargarDatos()
    End Sub
End Class
