' Compares an external menu, fetched through ReceptionSdk or read from exported CSV files, against
' the local Productos table so both can be reviewed side by side. The products and options buttons
' record the mode in butProd and call InvokeService. InvokeService loads the credentials for the
' account chosen in ComboBox1, then either authenticates an ApiClient or, in the "API" environment
' mode, hands off to the CSV loaders. Every path fills a DataTable for DataGridView1, sets each
' row's Existe flag by looking its SKU up locally, and then fills dgvProductos with local products
' through LoadGridProds. Editing or inserting a local product reloads that grid in the same mode,
' and closing the form runs a duplicate-name check.
Imports ControlConsumoLib
Imports ConfigRennelor
Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.IO
Imports System.Net

Imports ReceptionSdk.Clients
Imports ReceptionSdk.Models
Imports ReceptionSdk
Imports ReceptionSdk.Http
Imports System.Globalization
Public Class frmCheckProductosPedidosYa1
    ''' <summary>
    ''' Holds the client created by the most recent InvokeService call and keeps it across button
    ''' clicks; the section, product, option-group and option queries all go through it.
    ''' </summary>
    Dim ApiClientePedidosYaMenu As ApiClient
    Dim _DatosBancarios As String
    ''' <summary>
    ''' Popup column filters for the two grids, attached once in the Load handler.
    ''' </summary>
    Private filterManager As DgvFilterPopup.DgvFilterManager
    Private filterManager2 As DgvFilterPopup.DgvFilterManager
    ''' <summary>
    ''' Remembers which button was pressed last (1 products, 2 options) so that LoadGridProds can be
    ''' rerun in the same mode after a product is edited or inserted.
    ''' </summary>
    Dim butProd As Integer = 0
    Dim _loading As Boolean = True
    ''' <summary>
    ''' Products mode: TipoInfo 1 builds one row per product and no option rows.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butProds.Click
        Me.butProd = 1
        InvokeService(1)
    End Sub
    ''' <summary>
    ''' TipoInfo selects the listing: 1 gives only products, and any other value adds each product's
    ''' option groups and options beneath it. The credential block runs first and returns early for
    ''' the CSV mode or a failed authentication. Otherwise control reaches the table-building code
    ''' and uses whatever client the field holds.
    ''' </summary>
    Public Sub InvokeService(TipoInfo As Integer)
        Try

            Dim ClientId As String = ""
            Dim ClienteSecret As String = ""
            Dim Usuario As String = ""
            Dim Password As String = ""
            Dim Enviroment As String = ""

            Dim Credenciales As New clsCredencialesAPI
            Dim response As String
            Dim Token_Authenticacion_Actual As Long  'Para validar que no estemos logeandonos contimuamente al servidor

            ' The account comes from the combo's selected value, and the values used afterwards
            ' are read back from the locals passed into this lookup. When the lookup returns
            ' False, nothing is created and execution falls through to the table code below.
            If Credenciales.DevolverDataPedidosYa1(ClientId, ClienteSecret, Usuario, Password, Enviroment, Token_Authenticacion_Actual, ComboBox1.SelectedValue) = True Then
                Dim _ClientId As String = ClientId
                Dim _ClientSecret As String = ClienteSecret
                Dim _Username As String = Usuario
                Dim _Password As String = Password
                Dim _Enviroment As String = Enviroment


                Dim Creds = New ReceptionSdk.Http.Credentials()
                Creds.ClientId = _ClientId
                Creds.ClientSecret = _ClientSecret
                Creds.Username = _Username
                Creds.Password = _Password
                ' The stored environment string must match one of these upper-case literals
                ' exactly; a different value only shows a message, and the client is still built
                ' with Creds as set.
                If _Enviroment = "DEVELOPMENT" Then
                    Creds.Environment = ReceptionSdk.Http.Environments.Development
                ElseIf _Enviroment = "PRODUCTION" Then
                    Creds.Environment = ReceptionSdk.Http.Environments.Production
                ElseIf _Enviroment = "STAGING" Then
                    Creds.Environment = ReceptionSdk.Http.Environments.Staging
                ElseIf _Enviroment = "API" Then
                    butProds.Text = "CSV Productos"
                    butOpcionales.Text = "CSV Opcionales"
                    If TipoInfo = 1 Then
                        loadCSVproductos()
                    Else
                        loadCSVopcionales()
                    End If
                    Return
                Else
                    MsgBox("Error en el set de Environment Pedidos Ya")
                End If

                ' Each stage has its own handler, so a failure to build the client is reported
                ' separately from a failure to authenticate.
                Try
                    ApiClientePedidosYaMenu = New ApiClient(Creds)
                Catch ex As Exception
                    MsgBox("1. No inicializo clave de pedidos Ya " & ex.Message.ToString & " " & ex.InnerException.InnerException.ToString)
                End Try
                Try

                    ' Authentication is checked before any menu query; a False result returns
                    ' without touching the grids.
                    Dim Authenticado = ApiClientePedidosYaMenu.Connection.Authenticate()
                    If Not Authenticado Then
                        MsgBox("No se pudo autentificar clave de pedidos Ya")
                        Return
                    End If
                Catch ex As Exception
                    MsgBox("No se pudo autentificar clave de pedidos Ya" & ex.Message)
                End Try
            Else
            End If
        Catch ex As Exception
            MsgBox("No se pudo autentificar clave de pedidos Ya" & ex.Message)
        End Try
        Dim line As Integer = 0

        TextBox1.Text = ""

        DataGridView1.DataSource = Nothing
        dgvProductos.DataSource = Nothing

        ' The column layout (Categoria, SKU, Producto, Precio, Habilitado, Existe, Welravio) is
        ' the same one loadCSVproductos builds. The later dr("sku") writes resolve to the SKU
        ' column because DataRow column lookup falls back to a case-insensitive match.
        Dim dt As New DataTable
        Dim dc As DataColumn

        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Categoria"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "SKU"

        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Producto"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Double")
        dc.ColumnName = "Precio"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Boolean")
        dc.ColumnName = "Habilitado"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Boolean")
        dc.ColumnName = "Existe"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Welravio"
        dt.Columns.Add(dc)
        ' The inner handler writes any query error into TextBox1 and then lets LoadGridProds still
        ' run. The outer handler catches errors raised by LoadGridProds itself.
        Try
            Try
                Dim objProductos As New ControlConsumoLib.ctlProductos

                If TipoInfo = 1 Then
                    ' Sections come back as dynamic objects and are read by key ("name",
                    ' "integrationCode", ...). The enabled and index values are read but not used
                    ' for filtering or ordering.
                    Dim Sections As List(Of Object) = ApiClientePedidosYaMenu.Section.GetAll(Nothing)

                    For Each Sec As Object In Sections
                        Dim enabledSec As Boolean = Sec("enabled")
                        Dim nameSed As String = Sec("name")
                        Dim integrationCodeSec As String = Sec("integrationCode")
                        Dim indexSec As Integer = Sec("index") ' visualization order in menu

                        ' Getting Products

                        ' be aware of Restaurant, Product and AvailabilitySchedule
                        Dim product As New Product()
                        product.Section = New Section()
                        product.Section.IntegrationCode = integrationCodeSec

                        ' Products are requested by section integration code, so a section without
                        ' one cannot be queried. It is logged in TextBox1 and skipped through the
                        ' SigSec label.
                        If integrationCodeSec = "" Then
                            TextBox1.Text += "SIN SKU para Cat " & nameSed & vbCrLf
                            GoTo SigSec
                        End If
                        Dim Products As List(Of Object) = ApiClientePedidosYaMenu.Product.GetAll(product)

                        For Each Prod As Object In Products
                            Dim dr As DataRow = dt.NewRow()
                            ' When CheckBox1 is ticked, names are upper-cased for display, e.g.
                            ' "Pizza Napo" becomes "PIZZA NAPO".
                            dr("Categoria") = If(CheckBox1.Checked = True, NZ(Sec("name"), "").ToString.ToUpper, NZ(Sec("name"), ""))
                            dr("Producto") = If(CheckBox1.Checked = True, NZ(Prod("name"), "").ToString.ToUpper, NZ(Prod("name"), ""))
                            dr("Precio") = NZ(Prod("price"), 0)
                            dr("Habilitado") = NZ(Prod("enabled"), False)
                            dr("sku") = Prod("integrationCode")
                            ' In products mode, a product with no SKU is never added to the grid;
                            ' instead a message box appears once for each such product.
                            If NZ(dr("sku"), "") <> "" Then
                                dr("Welravio") = ""
                                ' Existe is True only when the local lookup returns an id greater
                                ' than zero for this SKU; Welravio is set to an empty string
                                ' before the lookup receives it.
                                dr("Existe") = (objProductos.ToReturnIdbySKUpedidosYa(dr("sku"), dr("Welravio")) > 0)
                                dt.Rows.Add(dr)
                            Else
                                MsgBox("No se encontro SKU : " & dr("Producto"))
                            End If

                        Next

SigSec:
                    Next

                    ' The table is bound only after every section has been processed, so the grid
                    ' stays empty while the queries run.
                    DataGridView1.DataSource = dt
                    DataGridView1.Columns.Item("Producto").Width = 270
                    ' With "#" placeholders, a price keeps at most one decimal and zero renders as
                    ' an empty cell, e.g. 1234.56 shows as 1234.6 with the culture's group
                    ' separator, and 0 shows as blank.
                    DataGridView1.Columns.Item("Precio").DefaultCellStyle.Format = "###,###,###.#"

                Else
                    ' Options mode follows the same section and product walk as above. Each
                    ' product row, including one without a SKU, is followed by its option rows.
                    Dim Sections As List(Of Object) = ApiClientePedidosYaMenu.Section.GetAll(Nothing)


                    For Each Sec As Object In Sections
                        Dim enabledSec As Boolean = Sec("enabled")
                        Dim nameSed As String = Sec("name")
                        Dim integrationCodeSec As String = Sec("integrationCode")
                        Dim indexSec As Integer = Sec("index") ' visualization order in menu

                        ' Getting Products

                        ' be aware of Restaurant, Product and AvailabilitySchedule
                        Dim product As New Product()
                        product.Section = New Section()
                        product.Section.IntegrationCode = integrationCodeSec

                        If integrationCodeSec = "" Then
                            TextBox1.Text += "SIN SKU para Cat " & nameSed & vbCrLf
                            GoTo SigSec2
                        End If
                        Dim Products As List(Of Object) = ApiClientePedidosYaMenu.Product.GetAll(product)

                        For Each Prod As Object In Products
                            Dim dr As DataRow = dt.NewRow()
                            dr("Categoria") = If(CheckBox1.Checked = True, NZ(Sec("name"), "").ToString.ToUpper, NZ(Sec("name"), ""))
                            dr("Producto") = If(CheckBox1.Checked = True, NZ(Prod("name"), "").ToString.ToUpper, NZ(Prod("name"), ""))
                            dr("Precio") = NZ(Prod("price"), 0)
                            dr("Habilitado") = NZ(Prod("enabled"), False)
                            dr("sku") = Prod("integrationCode")
                            dr("Welravio") = ""
                            ' Unlike products mode, the row is added even when the SKU is empty;
                            ' the lookup then receives an empty string.
                            dr("Existe") = (objProductos.ToReturnIdbySKUpedidosYa(NZ(dr("sku"), ""), dr("Welravio")) > 0)

                            dt.Rows.Add(dr)
                            Dim optionGroup As New OptionGroup()

                            'be aware of Restaurant, Product and AvailabilitySchedule
                            optionGroup.Product = New Product()
                            ' Option groups are requested by the parent product's integration
                            ' code. Products without one are only logged at the next check.
                            optionGroup.Product.IntegrationCode = Prod("integrationCode")


                            If Prod("integrationCode") = "" Then
                                TextBox1.Text += "Prod no tiene SKU " & NZ(Prod("name"), "") & vbCrLf
                            Else
                                Try
                                    ' Each product's option-group query has its own handler, so a
                                    ' failure for one product is logged and the walk moves on to
                                    ' the next product.
                                    Dim OptionsGroups As List(Of Object) = ApiClientePedidosYaMenu.OptionGroup.GetAll(optionGroup)

                                    For Each grupo As Object In OptionsGroups
                                        Dim opcional As New [Option]()
                                        'be aware of Restaurant, Product and AvailabilitySchedule
                                        opcional.OptionGroup = New OptionGroup()
                                        ' Options are requested through a template that carries
                                        ' both the group code and the owning product's code. The
                                        ' check below skips any group that is missing either code.
                                        opcional.OptionGroup.IntegrationCode = grupo("integrationCode")
                                        'be aware of Restaurant, Product and AvailabilitySchedule
                                        opcional.OptionGroup.Product = New Product()
                                        opcional.OptionGroup.Product.IntegrationCode = Prod("integrationCode")

                                        If grupo("integrationCode") = "" Or Prod("integrationCode") = "" Then
                                            TextBox1.Text += "Grupo de opcional no tiene SKU: " & opcional.OptionGroup.Product.Name & " pertenece al prod " & NZ(Prod("name"), "") & vbCrLf
                                            GoTo SigSec3

                                        End If
                                        Try
                                            ' Each group's option query has its own handler, so a
                                            ' connection error logs the product name and moves on
                                            ' to the next group.
                                            Dim Option1s As List(Of Object) = ApiClientePedidosYaMenu.Option.GetAll(opcional)


                                            For Each option2 In Option1s
                                                dr = dt.NewRow()

                                                ' Option rows carry the category as "section/group"
                                                ' and the name prefixed with " - Opt: ". For
                                                ' example, section "Pizzas" and group "Extras" give
                                                ' "Pizzas/Extras" and " - Opt: Queso".
                                                dr("Categoria") = If(CheckBox1.Checked = True, NZ(Sec("name"), "").ToString.ToUpper, NZ(Sec("name"), "")) & "/" & grupo("name")
                                                dr("Producto") = " - Opt: " & If(CheckBox1.Checked = True, NZ(option2("name"), "").ToString.ToUpper, NZ(option2("name"), ""))

                                                dr("Precio") = NZ(option2("price"), 0)
                                                dr("Habilitado") = NZ(option2("enabled"), False)
                                                dr("sku") = option2("integrationCode")
                                                dr("Welravio") = ""
                                                ' Options without a SKU are kept in the grid with
                                                ' Existe False and are not looked up locally.
                                                If NZ(dr("sku"), "") = "" Then
                                                    dr("Existe") = False
                                                Else
                                                    dr("Existe") = (objProductos.ToReturnIdbySKUpedidosYa(dr("sku"), dr("Welravio")) > 0)
                                                End If

                                                dt.Rows.Add(dr)
                                            Next

                                        Catch ex As Exception
                                            TextBox1.Text += "Problema de conexion del prod " & NZ(Prod("name"), "") & vbCrLf

                                        End Try
SigSec3:

                                    Next

                                Catch ex As Exception
                                    TextBox1.Text += "Prod no tiene SKU option group " & NZ(Prod("name"), "") & vbCrLf
                                End Try
                            End If
                        Next
SigSec2:
                    Next

                    DataGridView1.DataSource = dt
                    DataGridView1.Columns.Item("Producto").Width = 270
                    DataGridView1.Columns.Item("Precio").DefaultCellStyle.Format = "###,###,###.#"

                End If
            Catch ex As Exception
                TextBox1.Text += ex.Message
            End Try
            ' Runs even when the menu queries failed, so the local list is still shown; the
            ' Integer TipoInfo is converted to the Boolean parameter.
            LoadGridProds(TipoInfo)
        Catch ex As Exception
            TextBox1.Text += "Error: " & ex.Message & vbCrLf
        End Try
    End Sub


    Private Sub frmCheckProductosRestoDelivery_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' TLS 1.2 is forced for the whole process before any HTTPS call the SDK makes from
            ' this form.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Dim Credenciales As New clsCredencialesAPI

        ' Fills the account selector that InvokeService reads through ComboBox1.SelectedValue.
        RellenarComboBox(ComboBox1, Credenciales.DevolverPedidosYa(), False, "")
        BackColor = ColorFondo
        ' Filters start out inactive on both grids and are attached once, so rebinding DataSource
        ' later keeps the same managers.
        filterManager = New DgvFilterPopup.DgvFilterManager(DataGridView1)
        filterManager.ActivateAllFilters(False)
        filterManager2 = New DgvFilterPopup.DgvFilterManager(Me.dgvProductos)
        filterManager2.ActivateAllFilters(False)
        _loading = False
    End Sub
    ''' <summary>
    ''' Groups the products that are not deleted by their name cut at the first "(" and lists the
    ''' groups that have more than one member. The check only reports: it fills dgvProductos and
    ''' shows a message, without changing data or cancelling anything.
    ''' </summary>
    Public Sub CheckDuplicados()
        Dim TDuplicados As DataTable
        If configuration.gMODO_ACCESS = eTipoServer.Access Then

            TDuplicados = BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, " _
                                         & "iif(InStr('(',Productos.NOMBRE) > 0, TRIM(LEFT(Productos.NOMBRE,InStr('(',Productos.NOMBRE))), Productos.NOMBRE) as ProdAux " _
                                         & "   from Productos   where Borrado = 0   " _
                                         & " group by  iif(InStr('(',Productos.NOMBRE) > 0, TRIM(left(Productos.NOMBRE,InStr('(',Productos.NOMBRE))), Productos.NOMBRE)) as tab1 " _
                                         & "  where tab1.cant>1")
        Else
            ' On the server branch, SUBSTRING from position 0 drops the "(" itself. For example,
            ' "Pizza (grande)" has CHARINDEX 7, so the first 6 characters are "Pizza " and RTRIM
            ' gives "Pizza". "Pizza (chica)" lands in the same group, so cant is 2.
            TDuplicados = BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, " _
                                         & "iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE) as ProdAux " _
                                         & "   from Productos   where Borrado = 0   " _
                                         & " group by  iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE)) as tab1 " _
                                         & "  where tab1.cant>1")
        End If

        ' Only when duplicates exist does the local grid get replaced by the duplicate groups,
        ' with the ID column hidden.
        If TDuplicados.Rows.Count > 0 Then
            MsgBox("Descartando los parentesis (  ) , hay productos duplicados, por favor corrijalos")
            dgvProductos.DataSource = TDuplicados
            dgvProductos.Columns.Item("Id").Visible = False
        End If


    End Sub

    Private Sub DataGridView2_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvProductos.CellMouseDoubleClick
        Modificar()
    End Sub
    ''' <summary>
    ''' Shows local products joined to their category type, sorted by category and name, with the ID
    ''' column hidden but kept for Modificar. The first branch lists only enabled, not-deleted
    ''' products; the other lists every product that is not deleted.
    ''' </summary>
    Public Sub LoadGridProds(producto As Boolean)
        If producto = 1 Then
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.CodigoPY as SKU, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado" _
                                                     , "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "Habilitado=" & armarBolean(1) & " and borrado=" & armarBolean(0), "TiposProductos.Descripcion,Nombre")
        Else
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.CodigoPY as SKU, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado" _
                                                     , "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "borrado=" & armarBolean(0), "TiposProductos.Descripcion,Nombre")
        End If

        dgvProductos.Columns.Item("ID").Visible = False
        dgvProductos.Columns.Item("Producto").Width = 270
        dgvProductos.Columns.Item("Precio").DefaultCellStyle.Format = "###,###,###.#"

    End Sub
    ''' <summary>
    ''' Opens the product editor for the selected local row. The grid is reloaded only when the
    ''' editor returns OK. The current cell is then restored by row and column index, so after a
    ''' reload it lands on whichever product now sorts into that row.
    ''' </summary>
    Public Sub Modificar()
        Try
            If dgvProductos.CurrentRow Is Nothing Then
                Exit Sub
            End If
            Dim Filaactual As Integer = dgvProductos.CurrentRow.Index
            Dim Columnaactual As Integer = dgvProductos.CurrentCell.ColumnIndex

            If Filaactual >= 0 Then
                ' The hidden ID column from LoadGridProds supplies the key that is handed to the
                ' editor.
                Dim idsele As Integer = dgvProductos.Rows(Filaactual).Cells("ID").Value
                Dim frm As New frmEntProductos
                frm.Text = "Modificar Productos"
                frm.CargarDatos(idsele, False)
                frm._tipoUsuarioId = 1
                frm._MeseroId = 1
                frm.ShowDialog()
                If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    LoadGridProds(butProd)
                End If
                dgvProductos.CurrentCell = dgvProductos.Rows(Filaactual).Cells(Columnaactual)
            Else
                MsgBox("Seleccione alguna celda")
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Passing id 0 opens the editor for a new product. The grid is reloaded whatever the dialog
    ''' result, using the mode stored in butProd.
    ''' </summary>
    Private Sub butProductos_Click(sender As Object, e As EventArgs) Handles butProductos.Click
        Dim frm As New frmEntProductos
        frm.CargarDatos(0, False)
        frm._tipoUsuarioId = 1
        frm._MeseroId = 1
        frm.Text = "Insertar Productos"
        frm.ShowDialog()
        Dim CtlPro As New ctlProductos()
        LoadGridProds(butProd)
    End Sub

    ''' <summary>
    ''' Options mode: any TipoInfo other than 1 makes InvokeService list option groups and options.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles butOpcionales.Click
        Me.butProd = 2
        InvokeService(2)
    End Sub

    ''' <summary>
    ''' The duplicate check runs on every close and does not stop the form from closing.
    ''' </summary>
    Private Sub frmCheckProductosRestomenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        CheckDuplicados()
    End Sub
    ''' <summary>
    ''' Imports a products CSV instead of calling the API. The header row is matched by exact column
    ''' names, and each data row is split on ";" and mapped through those positions. The result goes
    ''' into the same table layout as products mode, with Habilitado always False because the file
    ''' carries no enabled flag.
    ''' </summary>
    Sub loadCSVproductos()
        ' Switches the thread to en-US with "." decimals and no group separator before the table
        ' is created, so a price string such as "12.50" converts to 12.5 when stored in the Double
        ' Precio column. The change stays on the thread after this method returns.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ""
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ""
        Dim line As Integer = 0

        TextBox1.Text = ""

        DataGridView1.DataSource = Nothing
        dgvProductos.DataSource = Nothing

        Dim dt As New DataTable
        Dim dc As DataColumn

        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Categoria"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "SKU"

        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Producto"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Double")
        dc.ColumnName = "Precio"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Boolean")
        dc.ColumnName = "Habilitado"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Boolean")
        dc.ColumnName = "Existe"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Welravio"
        dt.Columns.Add(dc)

        Dim dialog As New OpenFileDialog
        dialog.InitialDirectory = "My Documents:\"
        dialog.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        ' FilterIndex 2 preselects "All files" rather than the CSV filter.
        dialog.FilterIndex = 2
        dialog.RestoreDirectory = True
        Dim objProductos As New ctlProductos

        Dim NombreCSV As String = ""
        Dim Rutacompleta As String = ""
        If dialog.ShowDialog() = DialogResult.OK Then
            Rutacompleta = dialog.FileName

            ' Lines are decoded with the system default encoding, so accented header names such as
            ' "Sección" match only if the file was saved in that encoding.
            Dim lines As List(Of String) = System.IO.File.ReadAllLines(Rutacompleta, System.Text.Encoding.Default).ToList
            Dim Row As Integer = 0

            Dim SkuPos As Integer
            Dim NombrePos As Integer
            Dim PrecioPos As Integer
            Dim SeccionPos As Integer

            ' Row 0 is treated as the header and mapped to positions; every later line is data. An
            ' unmatched header name leaves its position at 0, the first column.
            For Each Linea As String In lines
                If Row = 0 Then
                    Dim column = 0
                    Dim result As String = Linea


                    ' Example: the header "Sección;SKU;Nombre;Precio" gives SeccionPos 0, SkuPos
                    ' 1, NombrePos 2 and PrecioPos 3.
                    Dim cell As String() = result.Split(";")
                    For Each cell1 In cell
                        If cell1 = "SKU" Then
                            SkuPos = column
                        End If
                        If cell1 = "Nombre" Then
                            NombrePos = column
                        End If
                        If cell1 = "Precio" Then
                            PrecioPos = column
                        End If
                        If cell1 = "Sección" Then
                            SeccionPos = column
                        End If
                        column = column + 1
                    Next

                Else
                    ' The header is judged missing only when all four positions are still 0. The
                    ' check is repeated on every data row and ends the import before anything is
                    ' bound.
                    If SeccionPos = 0 And (SkuPos = 0 And NombrePos = 0 And PrecioPos = 0) Then
                        MsgBox("no tiene header del CSV")
                        Exit Sub
                    End If
                    Dim Sku As String = ""
                    Dim Seccion As String = ""
                    Dim Producto As String = ""
                    Dim Precio As String = ""

                    ' A line with fewer fields than the highest mapped position makes ElementAt
                    ' throw. When the import was started from InvokeService, the outer handler
                    ' there reports that in a message box.
                    Dim columnsplit As String() = Linea.Split(";")
                    Seccion = columnsplit.ElementAt(SeccionPos)


                    Sku = columnsplit.ElementAt(SkuPos)


                    Producto = columnsplit.ElementAt(NombrePos)
                    Precio = columnsplit.ElementAt(PrecioPos)

                    Dim dr As DataRow = dt.NewRow()
                    dr("Categoria") = Seccion
                    dr("Producto") = Producto
                    dr("Precio") = Precio
                    dr("Habilitado") = False
                    dr("sku") = Sku

                    ' Only rows with a SKU are looked up locally; rows without one stay in the
                    ' grid with Existe False.
                    If NZ(dr("sku"), "") <> "" Then
                        dr("Welravio") = ""
                        dr("Existe") = (objProductos.ToReturnIdbySKUpedidosYa(dr("sku"), dr("Welravio")) > 0)
                    Else
                        dr("Welravio") = ""
                        dr("Existe") = False
                    End If
                    dt.Rows.Add(dr)

                End If
                Row = Row + 1

            Next

            DataGridView1.DataSource = dt
            DataGridView1.Columns.Item("Producto").Width = 270
            DataGridView1.Columns.Item("Precio").DefaultCellStyle.Format = "###,###,###.#"
            ' After the file is imported, the local grid is reloaded so both lists can be
            ' compared.
            LoadGridProds(True)
        End If

    End Sub

    ''' <summary>
    ''' Imports an options CSV into the same kind of grid. The first column, deProducto, holds
    ''' "product/group", and Producto holds the option name. The header is matched by exact names in
    ''' the same way, with the same culture and encoding rules as loadCSVproductos.
    ''' </summary>
    Sub loadCSVopcionales()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ""
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ""
        Dim line As Integer = 0

        TextBox1.Text = ""
        DataGridView1.DataSource = Nothing
        dgvProductos.DataSource = Nothing

        Dim dt As New DataTable
        Dim dc As DataColumn

        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "deProducto"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "SKU"

        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Producto"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Double")
        dc.ColumnName = "Precio"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Boolean")
        dc.ColumnName = "Habilitado"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Boolean")
        dc.ColumnName = "Existe"
        dt.Columns.Add(dc)
        dc = New DataColumn
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Welravio"
        dt.Columns.Add(dc)


        Dim SkuProductoPos As Integer
        Dim PrecioPos As Integer
        Dim SeccionPos As Integer
        Dim grupoOpcionPos As Integer
        Dim NombreOpcionPos As Integer
        Dim SkuOpcionPos As Integer
        Dim PrecioPos2 As Integer
        Dim NombreProductoPos As Integer

        Dim dialog As New OpenFileDialog
        dialog.InitialDirectory = "My Documents:\"
        dialog.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        dialog.FilterIndex = 2
        dialog.RestoreDirectory = True

        Dim objProductos As New ctlProductos

        Dim NombreCSV As String = ""
        Dim Rutacompleta As String = ""
        If dialog.ShowDialog() = DialogResult.OK Then
            Rutacompleta = dialog.FileName

            Dim lines As List(Of String) = System.IO.File.ReadAllLines(Rutacompleta, System.Text.Encoding.Default).ToList

            Dim Row As Integer = 0
            ' As in the products import, row 0 maps the header names to positions and every later
            ' line is data. Columns whose header is not found read from position 0.
            For Each Linea As String In lines
                If Row = 0 Then

                    Dim column = 0
                    Dim result As String = Linea

                    Dim cell As String() = result.Split(";")
                    For Each cell1 In cell
                        ' "SKU Producto" and "SKU" are matched separately: the option's own SKU
                        ' comes from the "SKU" column and is the one looked up locally.
                        If cell1 = "SKU Producto" Then
                            SkuProductoPos = column
                        End If
                        If cell1 = "Grupo de opciones" Then
                            grupoOpcionPos = column
                        End If
                        If cell1 = "Nombre Opción" Then
                            NombreOpcionPos = column
                        End If
                        If cell1 = "SKU" Then
                            SkuOpcionPos = column
                        End If
                        If cell1 = "Modifica precio" Then
                            PrecioPos2 = column
                        End If
                        If cell1 = "Nombre Producto" Then
                            NombreProductoPos = column
                        End If
                        If cell1 = "Precio" Then
                            PrecioPos = column
                        End If
                        column = column + 1
                    Next


                Else
                    ' SeccionPos is never assigned in this method, so it stays 0 and the header
                    ' counts as missing only when the option SKU, product SKU and "Precio"
                    ' positions are all 0.
                    If SeccionPos = 0 And (SkuOpcionPos = 0 And SkuProductoPos = 0 And PrecioPos = 0) Then
                        MsgBox("no tiene header del CSV")
                        Exit Sub
                    End If

                    Dim Precio As String = ""
                    Dim Sku As String = ""
                    Dim Producto As String = ""
                    Dim Producto2 As String = ""
                    Dim Grupo As String = ""

                    Dim columnsplit As String() = Linea.Split(";")
                    Producto2 = columnsplit.ElementAt(NombreProductoPos)
                    Grupo = columnsplit.ElementAt(grupoOpcionPos)
                    Sku = columnsplit.ElementAt(SkuOpcionPos)
                    Producto = columnsplit.ElementAt(NombreOpcionPos)
                    Precio = columnsplit.ElementAt(PrecioPos)

                    Dim dr As DataRow = dt.NewRow()
                    ' Example: product "Hamburguesa" with group "Extras" gives
                    ' "Hamburguesa/Extras".
                    dr("deProducto") = Producto2 & "/" & Grupo
                    dr("Producto") = Producto
                    ' The price comes from the "Precio" column; the text converts to Double under
                    ' the en-US settings applied at the top.
                    dr("Precio") = Precio
                    dr("Habilitado") = False
                    dr("sku") = Sku

                    If NZ(dr("sku"), "") <> "" Then
                        dr("Welravio") = ""
                        dr("Existe") = (objProductos.ToReturnIdbySKUpedidosYa(dr("sku"), dr("Welravio")) > 0)
                    Else
                        dr("Welravio") = ""
                        dr("Existe") = False
                    End If
                    dt.Rows.Add(dr)

                End If
                Row = Row + 1

            Next

            DataGridView1.DataSource = dt
            DataGridView1.Columns.Item("Producto").Width = 270
            DataGridView1.Columns.Item("Precio").DefaultCellStyle.Format = "###,###,###.#"

            ' Reloads the local product grid after the options import, in the same way as the
            ' products import.
            LoadGridProds(True)

        End If

    End Sub
End Class
