' Compares the menu that an online ordering service publishes for one restaurant with the local
' Productos table. Button1 fetches the menu as JSON over HttpClient and deserializes it into
' PatioCatalogo. It flattens categories, items and topping options into a DataTable shown in
' DataGridView1, flagging each row by whether its SKU exists locally, then lists local products in
' dgvProductos for side-by-side checking. Double-clicking dgvProductos or pressing butProductos
' opens frmEntProductos to edit or insert a product, after which the local grid is reloaded using
' the butProd flag. When the form closes, non-deleted product names are checked for duplicates.
Imports System.Net.Http
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor
Imports Newtonsoft.Json

Public Class frmCheckProductosPatio
    Private _DatosBancarios As String
    ''' <summary>
    ''' filterManager is bound to DataGridView1, which holds the remote menu, and filterManager2 to
    ''' dgvProductos, which holds local products; both are created in the Load handler.
    ''' </summary>
    Private filterManager As DgvFilterPopup.DgvFilterManager
    Private filterManager2 As DgvFilterPopup.DgvFilterManager

    ''' <summary>
    ''' Passed to LoadGridProds, whose parameter is Boolean, so 0 loads every non-deleted product
    ''' and 1 loads only enabled ones; it stays 0 until Button1 is clicked.
    ''' </summary>
    Dim butProd As Integer = 0
    Private _loading As Boolean = True
    ''' <summary>
    ''' Shape of the menu JSON: data holds categories, each category holds items, each item holds
    ''' toppings, and each topping holds sub_toppings that become option rows in the grid.
    ''' </summary>
    Public Class PatioCatalogo
        Public Property status As Integer
        Public Property message As String
        Public Property data As Data1

        Public Class Data1
            Public Property id As Integer
            Public Property restaurant_id As Integer
            Public Property active As Boolean
            Public Property currency As String
            Public Property categories As Category()
        End Class

        Public Class Category
            Public Property sub_category_id As Integer
            Public Property category_name As String
            Public Property items As Item()
        End Class

        Public Class Item
            Public Property id As Integer
            Public Property name As String
            Public Property description As String
            Public Property price As Integer
            Public Property status As String
            Public Property restaurant_id As Integer
            Public Property sku As String
            Public Property toppings As Topping()
        End Class

        Public Class Topping
            Public Property id As Integer
            Public Property name As String
            Public Property product_id As Integer
            Public Property sub_toppings As Sub_Toppings()
        End Class

        Public Class Sub_Toppings
            Public Property id As Integer
            Public Property name As String
            Public Property price As Integer
            Public Property topping_id As Integer
            Public Property sku As String
        End Class
    End Class

    ''' <summary>
    ''' Sets the flag before the call, so later reloads from Modificar and butProductos also show
    ''' only enabled products.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        butProd = 1
        InvokeService(1)


    End Sub

    Private Sub frmCheckProductosRestoDelivery_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Check Productos Patio"

        Try
            ' Sets the process-wide protocol before any request is made, so the later HTTPS call
            ' to the menu service negotiates TLS 1.2.
            System.Net.ServicePointManager.SecurityProtocol =
                    System.Net.SecurityProtocolType.Tls12
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Me.BackColor = PropiedadesGenerales.ColorFondo

        filterManager = New DgvFilterPopup.DgvFilterManager(Me.DataGridView1)
        filterManager.ActivateAllFilters(False)
        filterManager2 = New DgvFilterPopup.DgvFilterManager(Me.dgvProductos)
        filterManager2.ActivateAllFilters(False)

        _loading = False

    End Sub

    ''' <summary>
    ''' Groups non-deleted products by their name up to the first '(' and keeps groups with more
    ''' than one member; Prod1 and Prod2 are the largest and smallest full names in each group.
    ''' </summary>
    Sub CheckDuplicados()
        Dim dt As DataTable
        If (configuration.gMODO_ACCESS = 1) Then
            dt = BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, iif(InStr('(',Productos.NOMBRE) > 0, TRIM(LEFT(Productos.NOMBRE,InStr('(',Productos.NOMBRE))), Productos.NOMBRE) as ProdAux    from Productos   where Borrado = 0    group by  iif(InStr('(',Productos.NOMBRE) > 0, TRIM(left(Productos.NOMBRE,InStr('(',Productos.NOMBRE))), Productos.NOMBRE)) as tab1   where tab1.cant>1")
        Else
            ' Example: for "Pizza (grande)", CHARINDEX returns 7, SUBSTRING(...,0,7) yields the
            ' first six characters "Pizza ", and RTRIM leaves "Pizza", so "Pizza (chica)" lands in
            ' the same group and cant becomes 2.
            dt = BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE) as ProdAux    from Productos   where Borrado = 0    group by  iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE)) as tab1   where tab1.cant>1")
        End If
        ' With duplicates, the result replaces the product list in dgvProductos; with none, the
        ' grid is left as it was.
        If (dt.Rows.Count > 0) Then
            MsgBox("Descartando los parentesis (  ) , hay productos duplicados, por favor corrijalos")
            dgvProductos.DataSource = dt
            dgvProductos.Columns("Id").Visible = False
            Return
        End If

    End Sub


    Private Sub DataGridView2_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvProductos.CellMouseDoubleClick
        Modificar()
    End Sub

    ''' <summary>
    ''' Lists local products joined to their category, ordered by category and then name; True
    ''' restricts the list to enabled products, and both modes exclude deleted ones.
    ''' </summary>
    Sub LoadGridProds(producto As Boolean)
        If (producto = True) Then
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.CodigoPY as SKU, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado",
                                                     "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID",
                                                     "Habilitado=" & VariableGeneral.armarBolean(1) & " and borrado=" & VariableGeneral.armarBolean(0),
                                                     "TiposProductos.Descripcion,Nombre")
        Else
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.CodigoPY as SKU, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado",
                                                     "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID",
                                                     "borrado=" & VariableGeneral.armarBolean(0),
                                                     "TiposProductos.Descripcion,Nombre")
        End If

        dgvProductos.Columns("ID").Visible = False
        dgvProductos.Columns("Producto").Width = 270
        dgvProductos.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"

    End Sub

    ''' <summary>
    ''' Opens the current row's product for editing and reloads the grid only if the dialog returns
    ''' OK.
    ''' </summary>
    Sub Modificar()
        Try
            If (dgvProductos.CurrentRow Is Nothing) Then
                Return
            End If
            Dim Rindex As Integer
            Dim cIndex As Integer

            Rindex = dgvProductos.CurrentRow.Index
            cIndex = dgvProductos.CurrentCell.ColumnIndex

            If Rindex >= 0 Then
                Dim f As New frmEntProductos
                f.Text = "Modificar Productos"
                ' The hidden ID column carries the key of the product to load; False is also
                ' passed to CargarDatos when inserting.
                f.CargarDatos(dgvProductos.Rows(Rindex).Cells("ID").Value, False)
                f._tipoUsuarioId = 1
                f._MeseroId = 1

                f.ShowDialog()

                If f.DialogResult = Windows.Forms.DialogResult.OK Then
                    LoadGridProds(butProd)
                End If
                ' Selection is restored by position, not by product ID, so if the reload reorders
                ' or drops rows, a different product can end up selected.
                dgvProductos.CurrentCell = dgvProductos.Rows(Rindex).Cells(cIndex)
            Else
                MsgBox("Seleccione alguna celda")
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the entry form with ID 0 to insert a new product.
    ''' </summary>
    Private Sub butProductos_Click(sender As Object, e As EventArgs) Handles butProductos.Click
        Dim f As New frmEntProductos
        f.CargarDatos(0, False)
        f._tipoUsuarioId = 1
        f._MeseroId = 1
        f.Text = "Insertar Productos"
        f.ShowDialog()
        Dim ctlProductos As New ctlProductos
        ' Reloads whatever the dialog result was, using the same enabled-only or all filter as the
        ' current list.
        LoadGridProds(butProd)

    End Sub

    ''' <summary>
    ''' Does not set e.Cancel, so finding duplicates only warns and fills dgvProductos; the form
    ''' still closes.
    ''' </summary>
    Private Sub frmCheckProductosRestomenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        CheckDuplicados()

    End Sub
    ''' <summary>
    ''' Async Sub: Button1_Click returns at the first Await, and the grids are filled once the
    ''' response arrives.
    ''' </summary>
    Async Sub InvokeService(TipoInfo As Integer)
        ' Both grids are cleared first; if the request fails they stay empty, and the problem is
        ' written only to the console.
        TextBox1.Text = ""
        DataGridView1.DataSource = Nothing
        dgvProductos.DataSource = Nothing

        'Llamamos el servicio page - cats and subcats
        Dim Secretkey As String = "Your_API_Key_Here"
        Dim restaurantKey As String = "Your_Restaurant_Key_Here"
        Dim CredAPI As New clsCredencialesAPI
        ' Both keys are handed to clsCredencialesAPI.DevolverDataPatio before they are used to
        ' build the URL and the bearer header.
        CredAPI.DevolverDataPatio(restaurantKey, Secretkey)

        ' Define la URL a la que quieres hacer la petición GET
        Dim urlMenu As String = $"https://www.patio-driver.patiodelivery2.com/api/welravio/menu/{restaurantKey}"
        Dim catalog As PatioCatalogo

        ' Crea un objeto HttpClient
        Using cliente As New HttpClient()

            ' Agrega el token de autorización y el Content-Type al encabezado de la petición
            cliente.DefaultRequestHeaders.Authorization = New Headers.AuthenticationHeaderValue("Bearer", Secretkey)
            ' The secret key is sent as a bearer token, and the request asks for a JSON reply.
            cliente.DefaultRequestHeaders.Accept.Add(New Headers.MediaTypeWithQualityHeaderValue("application/json"))

            Try
                ' Hace la petición GET y espera la respuesta
                Dim respuesta As HttpResponseMessage = Await cliente.GetAsync(urlMenu)

                ' Verifica si la respuesta fue exitosa
                If respuesta.IsSuccessStatusCode Then
                    ' Lee el contenido de la respuesta como una cadena
                    Dim contenidoRespuesta As String = Await respuesta.Content.ReadAsStringAsync()
                    catalog = JsonConvert.DeserializeObject(Of PatioCatalogo)(contenidoRespuesta)
                Else
                    ' Lanza una excepción si la respuesta no fue exitosa
                    Throw New Exception("Network response was not ok")
                End If
            Catch ex As Exception
                ' Any failure, including a non-success status converted into an exception above,
                ' ends the method before the table is built.
                Console.WriteLine("Hubo un problema con la petición fetch: " & ex.Message)
                Exit Sub
            End Try
        End Using

        ' One row per menu item plus one row per topping option, with a column layout close to the
        ' local grid's: Categoria, SKU, Producto, Precio and Habilitado, plus Existe and Welravio.
        Dim dtMenu As New DataTable()
        Dim dc As New System.Data.DataColumn()

        dc.DataType = System.Type.GetType("System.String")
        dc.ColumnName = "Categoria"

        ' agrego la columna a la tabla
        dtMenu.Columns.Add(dc)

        'SKU
        dc = New System.Data.DataColumn()
        dc.DataType = System.Type.GetType("System.String")
        dc.ColumnName = "SKU"
        dtMenu.Columns.Add(dc)


        dc = New System.Data.DataColumn()
        dc.DataType = System.Type.GetType("System.String")
        dc.ColumnName = "Producto"
        dtMenu.Columns.Add(dc)

        dc = New System.Data.DataColumn()
        dc.DataType = System.Type.GetType("System.Double")
        dc.ColumnName = "Precio"
        dtMenu.Columns.Add(dc)


        dc = New System.Data.DataColumn()
        dc.DataType = System.Type.GetType("System.Boolean")
        dc.ColumnName = "Habilitado"
        dtMenu.Columns.Add(dc)


        dc = New System.Data.DataColumn()
        dc.DataType = System.Type.GetType("System.Boolean")
        dc.ColumnName = "Existe"
        dtMenu.Columns.Add(dc)

        ' Welravio starts blank for every row and is passed to the SKU lookup together with the
        ' SKU.
        dc = New System.Data.DataColumn()
        dc.DataType = System.Type.GetType("System.String")
        dc.ColumnName = "Welravio"

        dtMenu.Columns.Add(dc)


        Try
            Dim producto As New ctlProductos
            ' Categories with no items array are skipped; a product row is added before its
            ' toppings are processed.
            For Each cat In catalog.data.categories

                Dim dataRow1 As DataRow

                Dim addedFirstTime = True
                Dim catName = cat.category_name
                If cat.items Is Nothing Then
                    Continue For
                End If

                For Each prod In cat.items
                    ' creo un nuevo dataRow a partir de mi table
                    dataRow1 = dtMenu.NewRow()

                    ' Asigno nombre  (columna) a un valor en mi origen
                    dataRow1("Categoria") = catName
                    ' CheckBox1 upper-cases names so they can be compared with local names stored
                    ' in capitals; the category on product rows is never upper-cased.
                    dataRow1("Producto") = If(CheckBox1.Checked, NZ(prod.name, "").ToString.ToUpper, NZ(prod.name, ""))
                    dataRow1("Precio") = NZ(prod.price, 0)
                    ' DataRow lookup by name is case-insensitive, so "sku" writes to the SKU
                    ' column.
                    dataRow1("sku") = NZ(prod.sku, "")
                    ' The comparison is exact and case-sensitive, so any status other than
                    ' "online", for example "Online", marks the item as disabled.
                    If prod.status = "online" Then
                        dataRow1("Habilitado") = True
                    Else
                        dataRow1("Habilitado") = False
                    End If


                    ' Existe is true when the SKU lookup returns a local ID greater than zero;
                    ' rows without a SKU are marked False without a lookup.
                    If NZ(dataRow1("sku"), "") <> "" Then
                        dataRow1("Welravio") = ""
                        dataRow1("Existe") = producto.ToReturnIdbySKUpedidosYa(dataRow1("sku"), dataRow1("Welravio")) > 0
                    Else
                        dataRow1("Welravio") = ""
                        dataRow1("Existe") = False
                    End If

                    ' Añado este nuevo dataRow a mi Datatable
                    dtMenu.Rows.Add(dataRow1)
                    ' Continue For moves on to the next item, so items without toppings get only
                    ' their own row.
                    If prod.toppings Is Nothing Then
                        Continue For


                    End If

                    For Each topping In prod.toppings
                        For Each sub_topping In topping.sub_toppings
                            dataRow1 = dtMenu.NewRow()

                            ' Example: with CheckBox1 checked, category "Bebidas", product "Cola"
                            ' and option "Grande" give Categoria "BEBIDAS/Cola" and Producto " -
                            ' Opt: GRANDE"; the product name is appended unchanged.
                            dataRow1("Categoria") = If(CheckBox1.Checked, NZ(cat.category_name, "").ToString.ToUpper, NZ(cat.category_name, "")) & "/" & prod.name
                            dataRow1("Producto") = " - Opt: " & If(CheckBox1.Checked, NZ(sub_topping.name, "").ToString.ToUpper, NZ(sub_topping.name, ""))
                            dataRow1("Precio") = NZ(sub_topping.price, 0)

                            ' Option rows are always shown as enabled, because the option data
                            ' carries no status.
                            dataRow1("Habilitado") = True

                            dataRow1("sku") = NZ(sub_topping.sku, "")
                            dataRow1("Welravio") = ""

                            If NZ(dataRow1("sku"), "") = "" Then


                                dataRow1("Existe") = False
                            Else

                                dataRow1("Existe") = producto.ToReturnIdbySKUpedidosYa(dataRow1("sku"), dataRow1("Welravio")) > 0

                            End If

                            ' Añado este nuevo dataRow a mi Datatable
                            dtMenu.Rows.Add(dataRow1)

                        Next
                    Next


                Next
            Next
            ' The table is bound only after it is complete, so an error while it is being built
            ' leaves DataGridView1 empty.
            Me.DataGridView1.DataSource = dtMenu
            Me.DataGridView1.Columns("Producto").Width = 270
            Me.DataGridView1.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"


            ' The Integer converts to Boolean: the value 1 from Button1 becomes True, listing only
            ' enabled local products.
            LoadGridProds(TipoInfo)
        Catch ex As Exception
            ' Errors raised while building the table are shown in TextBox1, unlike request errors,
            ' which go to the console.
            TextBox1.Text = "Error: " & ex.Message
        End Try

    End Sub

End Class
