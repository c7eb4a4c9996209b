' Compares the catalog published by a remote web API with the local Productos table. Each fetch
' method reads one endpoint (meals, extras or plans) and wraps the JSON array so it can be
' deserialized. It then flattens the records into a DataTable for DataGridView1, flagging in
' Existe whether each code is already known locally, and reloads the local product list into
' dgvProductos. The user can open local products for editing, create a local product prefilled
' from an API row, or copy API codes onto local products whose names match. A duplicate-name check
' runs when the form opens and again when it closes.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Management
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.RegularExpressions
Imports ControlConsumoLib
Imports DgvFilterPopup
Imports Google.Apis.Util
Imports Newtonsoft.Json

Public Class frmCheckProductosTelbeTec

    Private _DatosBancarios As String
    ''' <summary>
    ''' Attaches popup column filters to the API grid, created in the Load handler with all filters
    ''' initially inactive.
    ''' </summary>
    Private filterManager As DgvFilterManager
    ''' <summary>
    ''' Same popup filtering, but for the local product grid dgvProductos.
    ''' </summary>
    Private filterManager2 As DgvFilterManager


    ''' <summary>
    ''' Remembers which fetch ran last, so later reloads of dgvProductos keep the same filter: 1
    ''' after meals (enabled products only), 0 after extras or plans (all non-deleted products).
    ''' </summary>
    Private butProd As Integer = 0
    Private _loading As Boolean = True


    ''' <summary>
    ''' Meals fetch; butProd is set before the call so that edits made afterwards reload the
    ''' enabled-only local list.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        butProd = 1
        InvokeServiceProductos(1)
    End Sub

    ''' <summary>
    ''' Extras fetch; 0 makes the local list show every non-deleted product, enabled or not.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        butProd = 0
        InvokeServiceExtras(0)

    End Sub
    ''' <summary>
    ''' Only builds a GET request for the meals endpoint; nothing is sent until the caller invokes
    ''' GetResponse.
    ''' </summary>
    Public Function CreateSOAPWebRequest() As System.Net.HttpWebRequest
        Dim documento As String = ""
        Dim credenciales As New ControlConsumoLib.clsCredencialesAPI
        credenciales.DevolverDataTelbeTec()


        Dim Req As HttpWebRequest = CType(WebRequest.Create("https://www.tienda-comidas.example/api/meals"), HttpWebRequest)
        Req.Method = "GET"
        Return Req
    End Function
    Public Function CreateSOAPWebRequestExtras() As System.Net.HttpWebRequest
        Dim documento As String = ""
        Dim credenciales As New ControlConsumoLib.clsCredencialesAPI
        credenciales.DevolverDataTelbeTec()

        Dim Req As HttpWebRequest = CType(WebRequest.Create("https://www.tienda-comidas.example/api/extras"), HttpWebRequest)
        Req.Method = "GET"
        Return Req
    End Function
    Public Function CreateSOAPWebRequestPlanes() As System.Net.HttpWebRequest
        Dim documento As String = ""
        Dim credenciales As New ControlConsumoLib.clsCredencialesAPI
        credenciales.DevolverDataTelbeTec()

        Dim Req As HttpWebRequest = CType(WebRequest.Create("https://www.tienda-comidas.example/api/plans"), HttpWebRequest)
        Req.Method = "GET"
        Return Req
    End Function


    ''' <summary>
    ''' Fetches meals and fills DataGridView1 with one row per meal, followed by one row per side
    ''' option of that meal. TipoInfo is forwarded to LoadGridProds, where 1 converts to True
    ''' (enabled only) and 0 converts to False.
    ''' </summary>
    Public Sub InvokeServiceProductos(TipoInfo As Integer)

        ' The grids and error text are cleared first, so a failed request leaves them empty rather
        ' than showing stale data.
        TextBox1.Text = ""
        DataGridView1.DataSource = Nothing
        dgvProductos.DataSource = Nothing

        Dim Req As HttpWebRequest

        Req = CreateSOAPWebRequest()

        Dim Dtb As New DataTable

        Dim Dcl As New DataColumn

        Dcl.DataType = System.Type.GetType("System.String")
        Dcl.ColumnName = "Categoria"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.String")
        Dcl.ColumnName = "Codigo"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.String")
        Dcl.ColumnName = "Producto"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.Double")
        Dcl.ColumnName = "Precio"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.Boolean")
        Dcl.ColumnName = "Habilitado"
        Dtb.Columns.Add(Dcl)


        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.Boolean")
        Dcl.ColumnName = "Existe"
        Dtb.Columns.Add(Dcl)

        ' Any network, deserialization or grid error ends up in the catch below and is shown in
        ' TextBox1 instead of being raised.
        Try

            Using Rsp As WebResponse = Req.GetResponse()

                ' Let's read the response  
                Using sr As New StreamReader(Rsp.GetResponseStream())
                    Dim documento As String = sr.ReadToEnd()

                    ' The endpoint returns a bare JSON array, and the wrapper gives it the
                    ' "registros" key that Response(Of T) maps. For example, [{"_id":"a1"}]
                    ' becomes {"registros":[{"_id":"a1"}]}.
                    documento = String.Concat("{", Chr(34), "registros", Chr(34), ":", documento, "}")
                    'respuesta
                    Dim Resp As Response(Of registros) = JsonHelper.ToClass(Of Response(Of registros))(documento, Nothing)

                    Dim ctlprod As New ControlConsumoLib.ctlProductos
                    Dim IdExiste As Integer

                    ' Each meal row is added before its sides, so options appear directly beneath
                    ' their parent meal in the grid.
                    For Each Reg As registros In Resp.registros

                        Dim DRow As DataRow = Dtb.NewRow
                        IdExiste = 0
                        DRow("Categoria") = Reg.category
                        DRow("Codigo") = Reg._id
                        DRow("Producto") = Reg.name
                        ' Meal rows always carry price 0; only side rows get a price from the API.
                        ' With the grid's all-# format, a zero shows as an empty cell.
                        DRow("Precio") = 0
                        DRow("Habilitado") = Reg.active
                        ' Existe is True only when cargarIdDesdeCodigo returns more than zero for
                        ' this code. IdExiste is reset to 0 before each lookup.
                        DRow("Existe") = ctlprod.cargarIdDesdeCodigo(Reg._id, IdExiste) > 0
                        Dtb.Rows.Add(DRow)

                        ' Newtonsoft leaves sides as Nothing when the JSON omits it, so meals
                        ' without options add no extra rows.
                        If Reg.sides Is Nothing Then
                        Else
                            For Each Side As sides In Reg.sides
                                Dim DRow1 As DataRow = Dtb.NewRow
                                Dim Opcion As String = Side.name
                                DRow1("Codigo") = Side._id
                                DRow1("Categoria") = ""
                                ' The " - Opt: " prefix marks option rows. The code-assignment
                                ' button strips this prefix again before matching names, so
                                ' changing it here requires changing it there.
                                DRow1("Producto") = " - Opt: " & Opcion
                                DRow1("Precio") = Side.price
                                DRow1("Habilitado") = Side.active
                                DRow1("Existe") = ctlprod.cargarIdDesdeCodigo(Side._id, IdExiste) > 0
                                Dtb.Rows.Add(DRow1)
                            Next
                        End If

                    Next
                    DataGridView1.DataSource = Dtb
                    DataGridView1.Columns("Producto").Width = 270
                    ' Thousands separators and at most one decimal are shown, so 1234.56 displays
                    ' as 1,234.6.
                    DataGridView1.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"

                    ' The local list is loaded only after a successful fetch, because this call
                    ' sits inside the response block.
                    LoadGridProds(TipoInfo)

                End Using

            End Using

        Catch ex As Exception
            TextBox1.Text = "Error: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Fetches extras as flat rows with no nesting; the API type field fills the Categoria column.
    ''' </summary>
    Public Sub InvokeServiceExtras(TipoInfo As Integer)

        TextBox1.Text = ""
        DataGridView1.DataSource = Nothing
        dgvProductos.DataSource = Nothing
        Dim Req As HttpWebRequest

        Req = CreateSOAPWebRequestExtras()

        Dim Dtb As New DataTable

        Dim Dcl As New DataColumn

        Dcl.DataType = System.Type.GetType("System.String")
        Dcl.ColumnName = "Categoria"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.String")
        Dcl.ColumnName = "Codigo"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.String")
        Dcl.ColumnName = "Producto"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.Double")
        Dcl.ColumnName = "Precio"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.Boolean")
        Dcl.ColumnName = "Habilitado"
        Dtb.Columns.Add(Dcl)


        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.Boolean")
        Dcl.ColumnName = "Existe"
        Dtb.Columns.Add(Dcl)

        Try

            Using Rsp As WebResponse = Req.GetResponse()

                ' Let's read the response  
                Using sr As New StreamReader(Rsp.GetResponseStream())

                    Dim documento As String = sr.ReadToEnd()

                    documento = String.Concat("{", Chr(34), "registros", Chr(34), ":", documento, "}")
                    'respuesta
                    Dim Resp As Response(Of extras) = JsonHelper.ToClass(Of Response(Of extras))(documento, Nothing)

                    Dim ctlprod As New ControlConsumoLib.ctlProductos
                    Dim IdExiste As Integer

                    ' Each extra produces exactly one row, with its own price and active flag.
                    For Each Reg As extras In Resp.registros

                        Dim DRow As DataRow = Dtb.NewRow
                        IdExiste = 0
                        DRow("Codigo") = Reg._id
                        DRow("Categoria") = Reg.type

                        DRow("Producto") = Reg.name
                        DRow("Precio") = Reg.price
                        DRow("Habilitado") = Reg.active

                        DRow("Existe") = ctlprod.cargarIdDesdeCodigo(Reg._id, IdExiste) > 0
                        Dtb.Rows.Add(DRow)

                    Next

                    DataGridView1.DataSource = Dtb
                    DataGridView1.Columns("Producto").Width = 270
                    DataGridView1.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"

                    LoadGridProds(TipoInfo)
                End Using

            End Using

        Catch ex As Exception
            TextBox1.Text = "Error: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Fetches plans into a narrower table with no Categoria or Habilitado columns, naming each row
    ''' from its meal quantity.
    ''' </summary>
    Public Sub InvokeServicePlanes(TipoInfo As Integer)

        TextBox1.Text = ""
        DataGridView1.DataSource = Nothing
        dgvProductos.DataSource = Nothing

        Dim Req As HttpWebRequest

        Req = CreateSOAPWebRequestPlanes()

        Dim Dtb As New DataTable

        Dim Dcl As New DataColumn

        Dcl.DataType = System.Type.GetType("System.String")
        Dcl.ColumnName = "Codigo"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.String")
        Dcl.ColumnName = "Producto"
        Dtb.Columns.Add(Dcl)

        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.Double")
        Dcl.ColumnName = "Precio"
        Dtb.Columns.Add(Dcl)


        Dcl = New DataColumn
        Dcl.DataType = System.Type.GetType("System.Boolean")
        Dcl.ColumnName = "Existe"
        Dtb.Columns.Add(Dcl)

        Try

            Using Rsp As WebResponse = Req.GetResponse()

                ' Let's read the response  
                Using sr As New StreamReader(Rsp.GetResponseStream())

                    Dim documento As String = sr.ReadToEnd()

                    documento = String.Concat("{", Chr(34), "registros", Chr(34), ":", documento, "}")
                    'respuesta
                    Dim Resp As Response(Of planes) = JsonHelper.ToClass(Of Response(Of planes))(documento, Nothing)

                    Dim ctlprod As New ControlConsumoLib.ctlProductos
                    Dim IdExiste As Integer
                    For Each Reg As planes In Resp.registros
                        Dim DRow As DataRow = Dtb.NewRow
                        DRow("Codigo") = Reg._id

                        ' A plan with quantity 10 becomes "Plan 10 comidas".
                        DRow("Producto") = "Plan " & Reg.quantity & " comidas"
                        DRow("Precio") = Reg.price
                        IdExiste = 0
                        DRow("Existe") = ctlprod.cargarIdDesdeCodigo(Reg._id, IdExiste) > 0
                        Dtb.Rows.Add(DRow)

                    Next

                    DataGridView1.DataSource = Dtb
                    DataGridView1.Columns("Producto").Width = 270
                    DataGridView1.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"

                    LoadGridProds(TipoInfo)

                End Using

            End Using

        Catch ex As Exception
            TextBox1.Text = "Error: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Sets the background colour and the grid filters, then runs the duplicate check, which may
    ''' already fill dgvProductos before any fetch is made.
    ''' </summary>
    Private Sub frmCheckProductosRestoDelivery_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        BackColor = PropiedadesGenerales.ColorFondo

        filterManager = New DgvFilterPopup.DgvFilterManager(DataGridView1)
        filterManager.ActivateAllFilters(False)
        filterManager2 = New DgvFilterPopup.DgvFilterManager(dgvProductos)
        filterManager2.ActivateAllFilters(False)

        Dim documento As String = ""
        Dim credenciales As New ControlConsumoLib.clsCredencialesAPI
        credenciales.DevolverDataTelbeTec()

        CheckDuplicados()


        _loading = False
    End Sub
    ''' <summary>
    ''' Groups non-deleted products by their name up to the first '(' and lists every group with
    ''' more than one member. "Milanesa (grande)" and "Milanesa (chica)" fall into one group with
    ''' cant 2. Prod1 and Prod2 hold the largest and smallest full names in each group.
    ''' </summary>
    Public Sub CheckDuplicados()
        Dim dtbCheck As DataTable
        ' gMODO_ACCESS = 1 selects Access-style functions (InStr, LEFT, TRIM); the other branch
        ' uses SQL Server-style CHARINDEX and SUBSTRING. In the Access form the grouping key keeps
        ' the '(' character ("Milanesa ("), while the other form drops it ("Milanesa"). Either
        ' way, names that share the same prefix still group together.
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
            dtbCheck = BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, iif(InStr(Productos.NOMBRE,'(') > 0, TRIM(LEFT(Productos.NOMBRE,InStr(Productos.NOMBRE,'('))), Productos.NOMBRE) as ProdAux    from Productos   where Borrado = 0    group by  iif(InStr(Productos.NOMBRE,'(') > 0, TRIM(left(Productos.NOMBRE,InStr(Productos.NOMBRE,'('))), Productos.NOMBRE)) as tab1   where tab1.cant>1")
        Else

            dtbCheck = BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE) as ProdAux    from Productos   where Borrado = 0    group by  iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE)) as tab1   where tab1.cant>1")

        End If
        ' The grid is replaced only when duplicates exist; otherwise dgvProductos keeps whatever
        ' it already showed.
        If dtbCheck.Rows.Count > 0 Then
            MsgBox("Descartando los parentesis (  ) , hay productos duplicados, por favor corrijalos")
            dgvProductos.DataSource = dtbCheck
            dgvProductos.Columns("Id").Visible = False
        End If
    End Sub

    Private Sub DataGridView2_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvProductos.CellMouseDoubleClick
        Modificar()
    End Sub
    ''' <summary>
    ''' Declared Boolean, yet callers pass Integer values: 1 converts to True, so only enabled,
    ''' non-deleted products are listed, and 0 lists all non-deleted products. Both lists are
    ''' ordered by category description and then by name.
    ''' </summary>
    Public Sub LoadGridProds(producto As Boolean)
        If producto Then
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado", "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "Habilitado=" & armarBolean(1) & " and borrado=" & armarBolean(0), "TiposProductos.Descripcion,Nombre")

        Else
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado", "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "borrado=" & armarBolean(0), "TiposProductos.Descripcion,Nombre")
        End If

        ' This expects an ID column, which both queries here provide.
        dgvProductos.Columns("ID").Visible = False
        dgvProductos.Columns("Producto").Width = 270
        dgvProductos.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"
    End Sub
    ''' <summary>
    ''' Opens the selected local product in the product form for editing, then restores the same
    ''' cell so the user keeps their place. Any exception is caught and nothing is shown.
    ''' </summary>
    Public Sub Modificar()
        Try
            If dgvProductos.CurrentRow Is Nothing Then
                Exit Sub
            End If
            Dim codi As Integer = dgvProductos.CurrentRow.Index
            Dim col As Integer = dgvProductos.CurrentCell.ColumnIndex
            If codi >= 0 Then


                Dim frmProd As New frmEntProductos
                frmProd.Text = "Modificar Productos"
                ' The product is loaded by the hidden ID column of the selected row.
                frmProd.CargarDatos(dgvProductos.Rows(codi).Cells("ID").Value, False)
                frmProd._tipoUsuarioId = 1
                frmProd._MeseroId = 1
                frmProd.ShowDialog()
                ' The list is reloaded only when the dialog reports OK, using the filter chosen by
                ' the last fetch button.
                If frmProd.DialogResult = DialogResult.OK Then
                    LoadGridProds(butProd)
                End If
                dgvProductos.CurrentCell = dgvProductos.Rows(codi).Cells(col)

            Else
                MsgBox("Seleccione alguna celda")

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens an empty product form prefilled with the code, name and price of the selected API row.
    ''' A side row passes its name with the " - Opt: " prefix still attached.
    ''' </summary>
    Private Sub butProductos_Click(sender As Object, e As EventArgs) Handles butProductos.Click

        Dim codi As Integer = DataGridView1.CurrentRow.Index
        Dim col As Integer = DataGridView1.CurrentCell.ColumnIndex

        Dim frmProd As New frmEntProductos
        frmProd.CargarDatos(0, False)
        frmProd._tipoUsuarioId = 1
        frmProd._MeseroId = 1
        frmProd.Text = "Insertar Productos"

        frmProd.txtCodigo.Text = DataGridView1.Rows(codi).Cells("Codigo").Value
        frmProd.txtNombre.Text = DataGridView1.Rows(codi).Cells("Producto").Value
        ' A null price (rows without one) is passed through NZ with 0 as the fallback, so the
        ' price box gets a value.
        frmProd.PrecioCuadroDeTexto.Text = NZ(DataGridView1.Rows(codi).Cells("Precio").Value, 0)

        frmProd.ShowDialog()

        Dim ctlprod As New ctlProductos

        ' Reloads regardless of how the dialog closed, so any newly inserted product appears in
        ' the local list.
        LoadGridProds(butProd)


    End Sub

    ''' <summary>
    ''' Repeats the duplicate check on close, so duplicates created during this session are reported
    ''' before the form goes away.
    ''' </summary>
    Private Sub frmCheckProductosRestomenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        CheckDuplicados()

    End Sub

    ''' <summary>
    ''' Plans fetch; like extras, later reloads list all non-deleted local products.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        butProd = 0
        InvokeServicePlanes(0)
    End Sub

    ''' <summary>
    ''' For every row currently in DataGridView1, sets the local product code to the API code
    ''' wherever the local name equals the API name. Rows whose name matches no local product change
    ''' nothing.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles butAsignarCodigosPorNombre.Click
        For i = 0 To DataGridView1.Rows.Count - 1

            ' The option prefix is removed, leading space included, so " - Opt: Papas" matches a
            ' local product named "Papas". Single quotes are doubled in both values so names such
            ' as O'Brien stay inside the SQL literals.
            BD.ConsultaModificar("Productos", "codigo='" & Convert.ToString(DataGridView1.Rows(i).Cells("codigo").Value).Replace("'", "''") & "'", "nombre='" & DataGridView1.Rows(i).Cells("Producto").Value.ToString.Replace(" - Opt: ", "").Replace("'", "''") & "'")

        Next
        MsgBox("Listo")

    End Sub

    ''' <summary>
    ''' Generic holder for the wrapped document: the list under "registros" is what each fetch
    ''' iterates.
    ''' </summary>
    Public Class Response(Of TModel As Class)
        <JsonProperty("registros")>
        Public Property registros As IList(Of TModel)
    End Class

    ''' <summary>
    ''' One meal record; active is read as text and written into the Boolean Habilitado column.
    ''' </summary>
    Public Class registros
        <JsonProperty("_id")>
        Public Property _id As String
        <JsonProperty("active")>
        Public Property active As String
        <JsonProperty("name")>
        Public Property name As String
        <JsonProperty("category")>
        Public Property category As String
        ''' <summary>
        ''' Option list nested inside a meal; each entry becomes its own grid row.
        ''' </summary>
        <JsonProperty("sides")>
        Public Property sides As frmCheckProductosTelbeTec.sides()
    End Class

    ''' <summary>
    ''' Side option nested in a meal record, carrying its own code, name, price and active flag.
    ''' </summary>
    Public Class sides
        <JsonProperty("active")>
        Public Property active As Boolean
        <JsonProperty("name")>
        Public Property name As String
        <JsonProperty("_id")>
        Public Property _id As String
        <JsonProperty("price")>
        Public Property price As Boolean
    End Class

    ''' <summary>
    ''' Extra record from the extras endpoint; type is bracketed because Type is a Visual Basic
    ''' keyword.
    ''' </summary>
    Public Class extras
        <JsonProperty("_id")>
        Public Property _id As String
        <JsonProperty("type")>
        Public Property [type] As String
        <JsonProperty("active")>
        Public Property active As Boolean
        <JsonProperty("name")>
        Public Property name As String
        <JsonProperty("price")>
        Public Property price As Boolean
    End Class

    ''' <summary>
    ''' Plan record: only code, meal quantity and price are read.
    ''' </summary>
    Public Class planes
        <JsonProperty("_id")>
        Public Property _id As String
        <JsonProperty("quantity")>
        Public Property quantity As Integer
        <JsonProperty("price")>
        Public Property price As Double
    End Class
End Class
