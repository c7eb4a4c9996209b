' Loads a restaurant menu from a remote REST service, flattens it into a grid and shows a grid of
' local products beside it so the two catalogs can be compared by SKU. A button click calls
' InvokeService, which fetches and deserializes the JSON into the nested TapekeCatalogo classes.
' It then builds one row per item and per item option, marks whether each SKU matches a local
' product, and finally calls LoadGridProds to refill the local grid. Double-clicking a local
' product opens the edit form and reloads the grid. Closing the form runs a duplicate-name check.
Imports Newtonsoft.Json
Imports System.Net.Http

Public Class frmCheckProductosTapeke

    Private _DatosBancarios As String
    ''' <summary>
    ''' Each filter manager adds popup filtering to one grid (DataGridView1 for the remote menu,
    ''' dgvProductos for local products); both are created in Load.
    ''' </summary>
    Dim filterManager As DgvFilterPopup.DgvFilterManager
    Dim filterManager2 As DgvFilterPopup.DgvFilterManager
    ''' <summary>
    ''' Passed to LoadGridProds, whose parameter is Boolean, so 0 lists all non-deleted products and
    ''' 1 lists only enabled ones; it stays 0 until Button1 is clicked.
    ''' </summary>
    Dim butProd As Integer = 0
    ''' <summary>
    ''' Mirrors the JSON menu shape for JsonConvert: categories hold items, items hold option
    ''' groups, and groups hold options.
    ''' </summary>
    Public Class TapekeCatalogo
        Public Property restaurant_id As String
        Public Property currency As String
        Public Property id As String

        Public Property categories() As Category()
        Public Class Category
            Public Property name As String
            Public Property id As String
            Public Property items() As Item()
        End Class
        Public Class Item
            ''' <summary>
            ''' Nullable so a missing or null price deserializes without error; the grid code turns
            ''' Nothing into 0 through NZ.
            ''' </summary>
            Public Property price As System.Nullable(Of Single) ' Single = float en C#
            Public Property name As String
            Public Property description As String
            Public Property groups() As Group()
            Public Property id As String
            Public Property sku As String
        End Class
        Public Class Group
            Public Property force_min As Integer
            Public Property name As String
            Public Property force_max As Integer
            Public Property options() As _Option()
            Public Property id As String
            Public Property allow_quantity As Boolean
            Public Property required As Boolean
        End Class
        Public Class _Option
            Public Property _default As Boolean
            Public Property price As System.Nullable(Of Single)
            Public Property name As String
            Public Property id As String
            Public Property sku As String
        End Class
    End Class


#Disable Warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código
#Disable Warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código
    ''' <summary>
    ''' Records that the enabled-only local list is wanted for later reloads, then starts the fetch
    ''' with the same flag.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        butProd = 1
        InvokeService(1)
    End Sub

    Private _loading As Boolean = True

    Private Sub frmCheckProductosRestoDelivery_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Check Productos Tapeke"


        Try
            ' Set process-wide before any HttpClient request, so the later HTTPS call negotiates
            ' TLS 1.2.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.BackColor = PropiedadesGenerales.ColorFondo
        filterManager = New DgvFilterPopup.DgvFilterManager(Me.DataGridView1)
        ' Filters start inactive, and the manager is attached before any data is bound.
        filterManager.ActivateAllFilters(False)
        filterManager2 = New DgvFilterPopup.DgvFilterManager(Me.dgvProductos)
        filterManager2.ActivateAllFilters(False)
        _loading = False

    End Sub

    ''' <summary>
    ''' Lists non-deleted products whose names collide once everything from the first "(" onward is
    ''' ignored, and shows them in dgvProductos with a message.
    ''' </summary>
    Public Sub CheckDuplicados()
        Dim dt2 As DataTable

        ' The mode flag picks the SQL dialect: InStr/iif for Access, otherwise CHARINDEX/SUBSTRING
        ' for SQL Server.
        If (ConfigRennelor.configuration.gMODO_ACCESS = 1) Then
            dt2 = ControlConsumoLib.BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, iif(InStr('(',Productos.NOMBRE) > 0, TRIM(LEFT(Productos.NOMBRE,InStr('(',Productos.NOMBRE))), Productos.NOMBRE) as ProdAux    from Productos   where Borrado = 0    group by  iif(InStr('(',Productos.NOMBRE) > 0, TRIM(left(Productos.NOMBRE,InStr('(',Productos.NOMBRE))), Productos.NOMBRE)) as tab1   where tab1.cant>1")
        Else
            ' Example: "Pizza (grande)" has CHARINDEX 7, and SUBSTRING from position 0 with length
            ' 7 yields the first 6 characters, "Pizza ", which RTRIM turns into "Pizza". It
            ' therefore groups with a plain "Pizza" row, giving cant 2.
            dt2 = ControlConsumoLib.BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE) as ProdAux    from Productos   where Borrado = 0    group by  iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE)) as tab1   where tab1.cant>1")
        End If

        ' With no duplicates the grid is left untouched and no message appears.
        If dt2.Rows.Count > 0 Then
            MsgBox("Descartando los parentesis (  ) , hay productos duplicados, por favor corrijalos")
            dgvProductos.DataSource = dt2
            dgvProductos.Columns("Id").Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Runs on every close, after InvokeService may have filled dgvProductos, so duplicates replace
    ''' that grid's contents before the form closes.
    ''' </summary>
    Private Sub frmCheckProductosRestomenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CheckDuplicados()
    End Sub


    ''' <summary>
    ''' Async Sub: the caller gets control back at the first Await, and the table building below
    ''' resumes on the UI thread afterwards. TipoInfo reaches LoadGridProds as a Boolean (nonzero
    ''' means True).
    ''' </summary>
    Public Async Sub InvokeService(TipoInfo As Integer)
        ' Clears earlier results first, so a failed run does not leave stale rows on screen.
        TextBox1.Text = ""
        DataGridView1.DataSource = Nothing
        dgvProductos.DataSource = Nothing

        Dim apiClave As String = "Your_API_Key_Here"
        Dim apiRestaurant As String = "Your_Restaurant_Key_Here"

        Dim apikey As New ControlConsumoLib.clsCredencialesAPI
        ' Both strings go to DevolverDataTapeke before use, so the URL and the Authorization
        ' header get whatever values the variables hold after this call.
        apikey.DevolverDataTapeke(apiRestaurant, apiClave)

        Dim url As String = $"https://tapeke.servisofts.com/http/rest/pos/menu?key={apiRestaurant}"
        Dim ej1 As TapekeCatalogo = Nothing

        ' The key is sent as the raw Authorization header value with no scheme prefix, and JSON is
        ' requested through Accept.
        Using client As New HttpClient()
            client.DefaultRequestHeaders.Add("Authorization", apiClave)
            client.DefaultRequestHeaders.Accept.Add(New System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"))

            Try
                Dim response As HttpResponseMessage = Await client.GetAsync(url)

                ' A non-success status is turned into an exception so it takes the same logging
                ' path as network errors.
                If response.IsSuccessStatusCode Then
                    Dim data As String = Await response.Content.ReadAsStringAsync()
                    ej1 = JsonConvert.DeserializeObject(Of TapekeCatalogo)(data)
                Else
                    Throw New Exception("Network response was not ok")
                End If
            Catch ex As Exception
                ' Failures are only written to the console, and ej1 stays Nothing. The loop below
                ' then throws, and the outer Catch shows the message in TextBox1.
                Console.WriteLine("Hubo un problema con la petición fetch: " & ex.Message)
            End Try
        End Using


        ' Seven columns; Existe and Welravio are filled from the local SKU lookup for each row.
        Dim Table1 As New DataTable


        Dim column As DataColumn


        'Agregando columnas

        column = New DataColumn()
        column.DataType = Type.GetType("System.String")
        column.ColumnName = "Categoria"
        Table1.Columns.Add(column)

        column = New DataColumn()
        column.DataType = Type.GetType("System.String")
        column.ColumnName = "SKU"
        Table1.Columns.Add(column)
        column = New DataColumn()
        column.DataType = Type.GetType("System.String")
        column.ColumnName = "Producto"
        Table1.Columns.Add(column)
        column = New DataColumn()
        column.DataType = Type.GetType("System.Double")
        column.ColumnName = "Precio"
        Table1.Columns.Add(column)
        column = New DataColumn()
        column.DataType = Type.GetType("System.Boolean")
        column.ColumnName = "Habilitado"
        Table1.Columns.Add(column)

        column = New DataColumn()
        column.DataType = Type.GetType("System.Boolean")
        column.ColumnName = "Existe"
        Table1.Columns.Add(column)

        column = New DataColumn()
        column.DataType = Type.GetType("System.String")
        column.ColumnName = "Welravio"
        Table1.Columns.Add(column)

        Dim row As DataRow
        Try
            ' One ctlProductos instance serves every SKU lookup in the loops below.
            Dim ctl As New ControlConsumoLib.ctlProductos
            ' Iterar sobre las categorías
            For Each categoria As TapekeCatalogo.Category In ej1.categories

                Dim cate As Boolean = True
                Dim nombrecate As String = categoria.name

                '// Revisa si la categoría tiene subcategorías
                If categoria.items Is Nothing Then
                Else
                    ' Iterar sobre las subcategorías
                    For Each subcategoria As TapekeCatalogo.Item In categoria.items

                        ' Each menu item becomes one row, and its options follow it as separate
                        ' rows.
                        row = Table1.NewRow()


                        row("Categoria") = nombrecate


                        ' CheckBox1 uppercases names so they line up with local names stored in
                        ' capitals.
                        If CheckBox1.Checked Then
                            row("Producto") = ControlConsumoLib.VariableGeneral.NZ(subcategoria.name, "").ToString().ToUpper()
                        Else
                            row("Producto") = ControlConsumoLib.VariableGeneral.NZ(subcategoria.name, "")
                        End If


                        row("Precio") = ControlConsumoLib.VariableGeneral.NZ(subcategoria.price, 0)


                        ' Column lookup in a DataTable ignores case, so "sku" addresses the "SKU"
                        ' column.
                        row("sku") = ControlConsumoLib.VariableGeneral.NZ(subcategoria.sku, "")

                        ' Only a non-empty SKU is looked up; Existe is True when the lookup
                        ' returns an ID greater than 0.
                        If ControlConsumoLib.VariableGeneral.NZ(row("sku"), "") <> "" Then
                            row("Welravio") = ""
                            ' row("Welravio") is passed as the second argument. If that parameter
                            ' is ByRef, Visual Basic writes the returned value back into the cell.
                            row("Existe") = ctl.ToReturnIdbySKUpedidosYa(row("sku"), row("Welravio")) > 0
                            Table1.Rows.Add(row)
                        Else
                            ' Rows without a SKU are still added, with Existe False, so they
                            ' appear as unmatched.
                            row("Welravio") = ""
                            row("Existe") = False

                            Table1.Rows.Add(row)

                        End If

                        ' Verifica si la subcategoría tiene más subcategorías
                        If subcategoria.groups Is Nothing Then
                        Else
                            ' Each option in each group becomes its own row, tagged with its
                            ' category and item so it can be traced back.
                            For Each opcgrupo As TapekeCatalogo.Group In subcategoria.groups

                                For Each opcion As TapekeCatalogo._Option In opcgrupo.options

                                    row = Table1.NewRow()

                                    If CheckBox1.Checked Then
                                        ' Only the category part is uppercased, so "Bebidas" with
                                        ' item "Cola" becomes "BEBIDAS/Cola".
                                        row("Categoria") = ControlConsumoLib.VariableGeneral.NZ(categoria.name, "").ToString().ToUpper() & "/" & subcategoria.name
                                    Else
                                        row("Categoria") = ControlConsumoLib.VariableGeneral.NZ(categoria.name, "") & "/" & subcategoria.name
                                    End If
                                    If CheckBox1.Checked Then
                                        row("Producto") = " - Opt: " & ControlConsumoLib.VariableGeneral.NZ(opcion.name, "").ToString().ToUpper()
                                    Else
                                        row("Producto") = " - Opt: " & ControlConsumoLib.VariableGeneral.NZ(opcion.name, "")
                                    End If

                                    row("Precio") = ControlConsumoLib.VariableGeneral.NZ(opcion.price, 0)

                                    ' Options are always marked enabled.
                                    row("Habilitado") = True

                                    row("sku") = ControlConsumoLib.VariableGeneral.NZ(opcion.sku, "")
                                    row("Welravio") = ""

                                    ' Same SKU rule as for items: empty means not found, otherwise
                                    ' Existe depends on the looked-up ID being above 0.
                                    If ControlConsumoLib.VariableGeneral.NZ(row("sku"), "") = "" Then
                                        row("Existe") = False
                                    Else
                                        row("Existe") = ctl.ToReturnIdbySKUpedidosYa(row("sku"), row("Welravio")) > 0
                                    End If
                                    Table1.Rows.Add(row)

                                Next
                            Next
                        End If

                    Next
                End If
            Next

            DataGridView1.DataSource = Table1
            DataGridView1.Columns("Producto").Width = 270
            ' Thousands separators and at most one decimal: 1234.56 displays as "1,234.6".
            DataGridView1.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"


            ' The local list is refreshed only after the remote table binds without error.
            LoadGridProds(TipoInfo)

        Catch ex As Exception
            TextBox1.Text = "Error: " & ex.Message

        End Try
    End Sub

    Private Sub DataGridView2_CellMouseDoubleClick(sender As Object, e As Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvProductos.CellMouseDoubleClick
        Modificar()
    End Sub

    ''' <summary>
    ''' Binds dgvProductos to non-deleted local products joined to their type description, ordered
    ''' by type then name, with CodigoPY shown as SKU. When producto is True, only enabled products
    ''' are included.
    ''' </summary>
    Public Sub LoadGridProds(ByVal producto As Boolean)
        If producto Then
            ' armarBolean builds the boolean literal for the active database, so the same filter
            ' text works in both SQL modes.
            dgvProductos.DataSource = ControlConsumoLib.BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.CodigoPY as SKU, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado", _
                                                                "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "Habilitado=" & ControlConsumoLib.VariableGeneral.armarBolean(1) & " and borrado=" & ControlConsumoLib.VariableGeneral.armarBolean(0), "TiposProductos.Descripcion,Nombre")

        Else
            dgvProductos.DataSource = ControlConsumoLib.BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.CodigoPY as SKU, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado",
                                                                "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "borrado=" & ControlConsumoLib.VariableGeneral.armarBolean(0), "TiposProductos.Descripcion,Nombre")
        End If

        ' ID stays in the grid but hidden, because Modificar reads it to open the edit form.
        dgvProductos.Columns("ID").Visible = False
        dgvProductos.Columns("Producto").Width = 270
        dgvProductos.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"

    End Sub

    ''' <summary>
    ''' Opens the current dgvProductos row in frmEntProductos for editing, then reloads the list and
    ''' returns focus to the same cell.
    ''' </summary>
    Public Sub Modificar()

        Try

            If dgvProductos.CurrentRow Is Nothing Then
                ' No hay fila seleccionada
                Return
            End If

            Dim fil = dgvProductos.CurrentRow.Index
            Dim col = dgvProductos.CurrentCell.ColumnIndex

            If fil >= 0 Then

                Dim fProductos As New frmEntProductos
                fProductos.Text = "Modificar Productos"
                ' The hidden ID column picks the record, and False is passed as the second
                ' argument of CargarDatos.
                fProductos.CargarDatos(dgvProductos.Rows(fil).Cells("ID").Value, False)
                fProductos._tipoUsuarioId = 1
                fProductos._MeseroId = 1
                fProductos.ShowDialog()

                ' Reloads only when the dialog returns OK, using the same enabled-only choice as
                ' the last fetch.
                If fProductos.DialogResult = Windows.Forms.DialogResult.OK Then
                    LoadGridProds(butProd)
                End If
                ' Restores the selection by index, so after a reload it lands on whatever row now
                ' sits at that position.
                dgvProductos.CurrentCell = dgvProductos.Rows(fil).Cells(col)
            Else
                MsgBox("Seleccione alguna celda")

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub butProductos_Click(sender As Object, e As EventArgs) Handles butProductos.Click
        Dim fProductos As New frmEntProductos
        ' ID 0 opens the form empty, for inserting a new product.
        fProductos.CargarDatos(0, False)
        fProductos._tipoUsuarioId = 1
        fProductos._MeseroId = 1
        fProductos.Text = "Insertar Productos"
        fProductos.ShowDialog()
        Dim ctl As New ControlConsumoLib.ctlProductos
        ' Reloads whatever the dialog result was, so a newly inserted product shows up right away.
        LoadGridProds(butProd)
    End Sub

End Class
