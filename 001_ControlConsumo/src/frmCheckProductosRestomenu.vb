' Compares the menu read from a remote POS menu endpoint with the local Productos table, so an
' operator can see which online entries have a matching local product. Each of three buttons
' stores a mode in butProd and calls InvokeService. Mode 1 lists category items and their sizes,
' mode 0 lists option groups, and mode 2 lists items, sizes and options. Every row gets an Existe
' flag by looking up its name, cut at the first "(", through ctlProductos. LoadGridProds then
' fills dgvProductos, where a double-click opens frmEntProductos for editing. CheckDuplicados runs
' on load and on closing to warn about local names that collide once the parenthesised part is
' dropped.
Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data
Imports System.Web.Mail
Imports ControlConsumoLib.comprobante
Imports System.Xml.Serialization
Imports System.Globalization
Imports ControlConsumoLib
Imports Newtonsoft.Json
Imports System.Net.Http
Imports DgvFilterPopup

Public Class frmCheckProductosRestomenu
    Private _DatosBancarios As String

    ''' <summary>
    ''' Mode 1 shows category items with their sizes, and the local grid is limited to enabled
    ''' products.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        butProd = 1
        InvokeService(1)
    End Sub
    ''' <summary>
    ''' Mode 0 shows option groups, and the local grid shows every product that is not deleted,
    ''' enabled or not.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        butProd = 0
        InvokeService(0)
    End Sub
    ''' <summary>
    ''' Builds a plain GET with an empty body. The credentials string handed to
    ''' DevolverDataRestomenu goes into the Authorization header unchanged. The response is
    ''' requested as XML under API version 2.
    ''' </summary>
    Public Function CreateSOAPWebRequest() As HttpWebRequest

        Dim credenciales As String = ""

        Dim credencialesapi As New ControlConsumoLib.clsCredencialesAPI

        Dim restoKey As String = ""
        Dim restoLocal As String = ""
        ' The checkbox state and VariableGeneral.gQuestTag are passed along with _DatosBancarios.
        ' Whatever credenciales holds after this call is what authenticates the request.
        credencialesapi.DevolverDataRestomenu(restoKey, restoLocal, credenciales, chbTamanoEsElProd.Checked, _DatosBancarios, VariableGeneral.gQuestTag)
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create("https://pos.globalfoodsoft.com/pos/menu"), HttpWebRequest)
        request.Headers.Add("Authorization: " & credenciales)
        request.Headers.Add("Glf-Api-Version: 2")
        request.ContentType = "text/xml;charset=""utf-8"""
        request.ContentLength = 0
        request.Accept = "application/xml"
        request.Method = "GET"
        Return request
    End Function
    Dim filterManager As DgvFilterManager
    Dim filterManager2 As DgvFilterManager
    ''' <summary>
    ''' Remembers the last mode chosen. After an edit or insert, LoadGridProds reuses it so the
    ''' local grid keeps the same filter. As a Boolean argument, 0 becomes False and 1 or 2 become
    ''' True.
    ''' </summary>
    Dim butProd As Integer = 0
    ''' <summary>
    ''' Downloads the menu, flattens it into dtAux for DataGridView1 according to TipoInfo, then
    ''' reloads dgvProductos. Any other TipoInfo than 0 or 1 takes the full mode 2 branch. Both
    ''' grids are cleared first, so a failed call leaves them empty with the error in TextBox1.
    ''' </summary>
    Public Sub InvokeService(ByVal TipoInfo As Integer)
        TextBox1.Text = ""
        DataGridView1.DataSource = Nothing
        dgvProductos.DataSource = Nothing
        Dim request As HttpWebRequest = CreateSOAPWebRequest()
        Dim soapEnvelopeXml As XmlDocument = New XmlDocument
        ' Shared row shape for every mode. Habilitado stays null on size rows when the checkbox is
        ' off, on option rows, and on every row in mode 0.
        Dim dtAux As New DataTable
        Dim dcAux As New DataColumn

        dcAux.DataType = Type.GetType("System.String")
        dcAux.ColumnName = "Categoria"
        dtAux.Columns.Add(dcAux)
        dcAux = New DataColumn
        dcAux.DataType = Type.GetType("System.String")
        dcAux.ColumnName = "Producto"
        dtAux.Columns.Add(dcAux)
        dcAux = New DataColumn
        dcAux.DataType = Type.GetType("System.Double")
        dcAux.ColumnName = "Precio"
        dtAux.Columns.Add(dcAux)
        dcAux = New DataColumn
        dcAux.DataType = Type.GetType("System.Boolean")
        dcAux.ColumnName = "Habilitado"
        dtAux.Columns.Add(dcAux)
        dcAux = New DataColumn
        dcAux.DataType = Type.GetType("System.Boolean")
        dcAux.ColumnName = "Existe"
        dtAux.Columns.Add(dcAux)

        Try
            ' Dot-decimal en-US is in force while the response is parsed and prices are converted
            ' and added. Afterwards the es-BO settings are put back, whether or not an error was
            ' caught.
            Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
            Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

            ' A network, HTTP or XML failure here ends up in the outer Catch. Failures on a single
            ' item or option are swallowed by the inner Try blocks.
            Using response As WebResponse = request.GetResponse
                Using rd As StreamReader = New StreamReader(response.GetResponseStream)

                    Dim result As String = rd.ReadToEnd()
                    Dim doc As New XmlDocument
                    doc.LoadXml(result)

                    Dim prod As New ControlConsumoLib.ctlProductos

                    If TipoInfo = 1 Then


                        ' GetElementsByTagName returns category elements at any depth. Only their
                        ' direct "item" children become rows.
                        Dim categorias As XmlNodeList = doc.GetElementsByTagName("category")


                        For Each tag As Object In categorias
                            For Each tag2 As Object In tag
                                If tag2.Name = "item" Then
                                    ' Failures are handled per item. For example, an item with no
                                    ' name element throws on InnerText, and only that item is
                                    ' skipped.
                                    Try
                                        Dim dr As DataRow = dtAux.NewRow

                                        ' When CheckBox1 is checked, category and product names
                                        ' are upper-cased. The same rule is applied to every name
                                        ' below, so lookups and display stay consistent.
                                        dr("Categoria") = If(CheckBox1.Checked, NZ(tag("name").InnerText, "").ToString.ToUpper, NZ(tag("name").InnerText, ""))
                                        dr("Producto") = If(CheckBox1.Checked, NZ(tag2("name").InnerText, "").ToString.ToUpper, NZ(tag2("name").InnerText, ""))
                                        dr("Precio") = NZ(tag2("price").InnerText, 0)
                                        dr("Habilitado") = NZ(tag2("active").InnerText, False)
                                        Dim Producto As String = dr("Producto")
                                        ' Text from the first "(" on is dropped before lookup. For
                                        ' example, "Pizza Grande (8 porciones)" is matched as
                                        ' "Pizza Grande", the same trimming CheckDuplicados
                                        ' applies to local names.
                                        Producto = Producto.Split("(")(0).Trim()
                                        Dim tamano As XmlNodeList = tag2.GetElementsByTagName("sizes")
                                        ' With the size-is-product option on, an item that has
                                        ' sizes gets no row of its own; only its size rows appear.
                                        ' With the option off, the base item row is always added.
                                        If chbTamanoEsElProd.Checked = True Then
                                            If tamano.Count = 0 Then
                                                dr("Existe") = (prod.ToReturnIdbyNameDelivery(Producto) > 0)
                                                dtAux.Rows.Add(dr)
                                            End If
                                        Else
                                            dr("Existe") = (prod.ToReturnIdbyNameDelivery(Producto) > 0)
                                            dtAux.Rows.Add(dr)
                                        End If

                                        ' An error in one size stops the remaining sizes of that
                                        ' item. The base row has already been added by then.
                                        Try
                                            For Each tamanos As Object In tamano
                                                Dim cont As Integer = 0
                                                Dim prodMasTamano As String = NZ(tamanos("name").InnerText, "")
                                                prodMasTamano = prodMasTamano.Split("(")(0).Trim()


                                                ' The size name is appended to the trimmed item
                                                ' name. For example, item "Pizza" with size "Grande"
                                                ' gives "Pizza Grande", or "PIZZA GRANDE" when
                                                ' upper-casing is on.
                                                prodMasTamano = If(CheckBox1.Checked, (Producto & " " & prodMasTamano).ToUpper, Producto & " " & prodMasTamano)

                                                Dim dtAux1 As DataRow = dtAux.NewRow
                                                dtAux1("Categoria") = If(CheckBox1.Checked, NZ(tag("name").InnerText, "").ToString.ToUpper, NZ(tag("name").InnerText, ""))
                                                If chbTamanoEsElProd.Checked Then
                                                    dtAux1("Habilitado") = NZ(dr("Habilitado"), False)
                                                    dtAux1("Producto") = prodMasTamano
                                                    ' As its own product, a size costs the item price
                                                    ' plus the size price. For example, 50 + 10 = 60,
                                                    ' and it inherits the item's Habilitado value.
                                                    dtAux1("Precio") = NZ(tamanos("price").InnerText, 0) + dr("Precio")
                                                Else
                                                    ' As a sub-row, the size shows only its own price
                                                    ' (10 in the example) under an indented " - Tamaño:
                                                    ' " label. Existe still looks up the name without
                                                    ' the label.
                                                    dtAux1("Producto") = " - Tamaño: " & prodMasTamano
                                                    dtAux1("Precio") = NZ(tamanos("price").InnerText, 0)
                                                End If
                                                dtAux1("Existe") = (prod.ToReturnIdbyNameDelivery(prodMasTamano) > 0)
                                                dtAux.Rows.Add(dtAux1)
                                            Next
                                        Catch ex As Exception

                                        End Try

                                    Catch ex As Exception

                                    End Try
                                End If
                            Next

                        Next


                        ' Column names come from dtAux, so the binding has to happen before widths
                        ' and formats are set.
                        Me.DataGridView1.DataSource = dtAux
                        Me.DataGridView1.Columns("Producto").Width = 270
                        ' Every digit placeholder is optional, so prices are rounded to one
                        ' decimal and a price of 0 shows as an empty cell.
                        Me.DataGridView1.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"

                    ElseIf TipoInfo = 0 Then
                        ' In mode 0 each direct "option" child of a group becomes a row. The group
                        ' name fills Categoria, which is relabelled "Grupo" below.
                        Dim group As XmlNodeList = doc.GetElementsByTagName("group")
                        For Each tag As Object In group
                            For Each tag2 In tag
                                If tag2.Name = "option" Then
                                    Try


                                        Dim dr As DataRow = dtAux.NewRow
                                        Dim tagName As String = NZ(tag2("name").InnerText, "")
                                        tagName = tagName.Split("(")(0).Trim()
                                        tagName = If(CheckBox1.Checked, tagName.ToUpper, tagName)
                                        dr("Categoria") = If(CheckBox1.Checked, NZ(tag("name").InnerText, "").ToString.ToUpper, NZ(tag("name").InnerText, ""))
                                        dr("Producto") = tagName
                                        dr("Precio") = NZ(tag2("price").InnerText, 0)
                                        dr("Existe") = (prod.ToReturnIdbyNameDelivery(tagName) > 0)
                                        dtAux.Rows.Add(dr)

                                    Catch ex As Exception

                                    End Try
                                End If

                            Next
                        Next


                        ' Habilitado is hidden because option rows never set it.
                        Me.DataGridView1.DataSource = dtAux
                        Me.DataGridView1.Columns("Categoria").HeaderText = "Grupo"
                        Me.DataGridView1.Columns("Habilitado").Visible = False
                        Me.DataGridView1.Columns("Producto").Width = 270
                        Me.DataGridView1.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"
                    Else


                        ' Mode 2 repeats the mode 1 item and size handling and adds option rows,
                        ' both under each size and under the item.
                        Dim categorias As XmlNodeList = doc.GetElementsByTagName("category")


                        For Each tag As Object In categorias
                            For Each tag2 As Object In tag
                                If tag2.Name = "item" Then
                                    Try
                                        Dim dr As DataRow = dtAux.NewRow
                                        dr("Categoria") = If(CheckBox1.Checked, NZ(tag("name").InnerText, "").ToString.ToUpper, NZ(tag("name").InnerText, ""))
                                        dr("Producto") = If(CheckBox1.Checked, NZ(tag2("name").InnerText, "").ToString.ToUpper, NZ(tag2("name").InnerText, ""))
                                        dr("Precio") = NZ(tag2("price").InnerText, 0)
                                        dr("Habilitado") = NZ(tag2("active").InnerText, False)
                                        Dim Producto As String = dr("Producto")
                                        Producto = Producto.Split("(")(0).Trim()
                                        Dim tamano As XmlNodeList = tag2.GetElementsByTagName("sizes")
                                        If chbTamanoEsElProd.Checked = True Then
                                            If tamano.Count = 0 Then
                                                dr("Existe") = (prod.ToReturnIdbyNameDelivery(Producto) > 0)
                                                dtAux.Rows.Add(dr)
                                            End If
                                        Else
                                            dr("Existe") = (prod.ToReturnIdbyNameDelivery(Producto) > 0)
                                            dtAux.Rows.Add(dr)
                                        End If

                                        Try
                                            For Each tamanos As Object In tamano

                                                Dim prodMasTamano As String = NZ(tamanos("name").InnerText, "")
                                                prodMasTamano = prodMasTamano.Split("(")(0).Trim()


                                                prodMasTamano = If(CheckBox1.Checked, (Producto & " " & prodMasTamano).ToUpper, Producto & " " & prodMasTamano)

                                                Dim dtAux1 As DataRow = dtAux.NewRow
                                                dtAux1("Categoria") = If(CheckBox1.Checked, NZ(tag("name").InnerText, "").ToString.ToUpper, NZ(tag("name").InnerText, ""))
                                                If chbTamanoEsElProd.Checked Then
                                                    dtAux1("Habilitado") = NZ(dr("Habilitado"), False)
                                                    dtAux1("Producto") = prodMasTamano
                                                    dtAux1("Precio") = NZ(tamanos("price").InnerText, 0) + dr("Precio")
                                                Else
                                                    dtAux1("Producto") = " - Tamaño: " & prodMasTamano
                                                    dtAux1("Precio") = NZ(tamanos("price").InnerText, 0)
                                                End If
                                                dtAux1("Existe") = (prod.ToReturnIdbyNameDelivery(prodMasTamano) > 0)
                                                dtAux.Rows.Add(dtAux1)
                                                ' Options under a size are added right after that
                                                ' size's row, so they read as its children in the
                                                ' grid.
                                                Dim opciones As XmlNodeList = tamanos.GetElementsByTagName("option")

                                                For Each opcion As Object In opciones
                                                    Dim opt As String = NZ(opcion("name").InnerText, "")
                                                    opt = opt.Split("(")(0).Trim()
                                                    opt = If(CheckBox1.Checked, opt.ToUpper, opt)

                                                    Dim dtAux3 As DataRow = dtAux.NewRow
                                                    dtAux3("Categoria") = If(CheckBox1.Checked, NZ(tag("name").InnerText, "").ToString.ToUpper, NZ(tag("name").InnerText, ""))
                                                    dtAux3("Producto") = " - Opt: " & opt
                                                    dtAux3("Precio") = NZ(opcion("price").InnerText, 0)
                                                    dtAux3("Existe") = (prod.ToReturnIdbyNameDelivery(opt) > 0)
                                                    dtAux.Rows.Add(dtAux3)
                                                Next

                                            Next
                                        Catch ex As Exception

                                        End Try


                                        ' GetElementsByTagName searches all descendants of the
                                        ' item, not only its direct children.
                                        Dim opcion1 As XmlNodeList = tag2.GetElementsByTagName("option")

                                        For Each opcion As Object In opcion1

                                            ' Option names are cut at "(" and upper-cased the same
                                            ' way, and the " - Opt: " prefix is left out of the
                                            ' lookup.
                                            Dim opt As String = NZ(opcion("name").InnerText, "")
                                            opt = opt.Split("(")(0).Trim()
                                            opt = If(CheckBox1.Checked, opt.ToUpper, opt)

                                            Dim dtAux2 As DataRow = dtAux.NewRow
                                            dtAux2("Categoria") = If(CheckBox1.Checked, NZ(tag("name").InnerText, "").ToString.ToUpper, NZ(tag("name").InnerText, ""))
                                            dtAux2("Producto") = " - Opt: " & opt
                                            dtAux2("Precio") = NZ(opcion("price").InnerText, 0)
                                            dtAux2("Existe") = (prod.ToReturnIdbyNameDelivery(opt) > 0)
                                            dtAux.Rows.Add(dtAux2)
                                        Next

                                    Catch ex As Exception

                                    End Try
                                End If
                            Next

                        Next


                        Me.DataGridView1.DataSource = dtAux
                        Me.DataGridView1.Columns("Producto").Width = 270
                        Me.DataGridView1.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"

                    End If


                    ' Mode 0 compares against every non-deleted product, while the other modes
                    ' compare against enabled ones only.
                    LoadGridProds(If(TipoInfo = 0, False, True))

                End Using
            End Using
        Catch ex As Exception
            ' Only the message is shown. Any rows added before the failure stay unbound, because
            ' the grids are bound at the end of each branch.
            TextBox1.Text = "Error: " & ex.Message
        End Try

        ' Runs after the Try, so the es-BO separators (comma decimal, dot group) are restored on
        ' both success and error.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."


    End Sub
    ''' <summary>
    ''' Adds filter popups to both grids but leaves them inactive until the user turns them on. The
    ''' duplicate check then runs before the checkbox starts reacting to changes.
    ''' </summary>
    Private Sub frmCheckProductosRestoDelivery_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo


        filterManager = New DgvFilterManager(DataGridView1)
        filterManager.ActivateAllFilters(False)

        filterManager2 = New DgvFilterManager(dgvProductos)
        filterManager2.ActivateAllFilters(False)

        Dim credenciales As String = ""

        Dim credencialesapi As New ControlConsumoLib.clsCredencialesAPI

        Dim restoKey As String = ""
        Dim restoLocal As String = ""

        ' The request builder makes the same call. Here it runs while _loading is still True, so
        ' any checkbox change it causes does not prompt or write to the database.
        credencialesapi.DevolverDataRestomenu(restoKey, restoLocal, credenciales, chbTamanoEsElProd.Checked, "", VariableGeneral.gQuestTag)

        CheckDuplicados()
        ' From this point, toggling chbTamanoEsElProd asks for confirmation and saves the value.
        _loading = False
    End Sub
    ''' <summary>
    ''' Groups non-deleted local products by their name up to the first "(" and keeps groups with
    ''' more than one member. For example, "Coca (500ml)" and "Coca" both become "Coca", giving cant
    ''' 2. Such names would make the Existe lookups in InvokeService ambiguous.
    ''' </summary>
    Public Sub CheckDuplicados()
        Dim dt As DataTable
        ' The two query texts express the same grouping in two SQL dialects: InStr/LEFT/TRIM when
        ' gMODO_ACCESS is 1, and CHARINDEX/SUBSTRING/RTRIM otherwise.
        If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
            dt = BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, " &
                      "iif(InStr(Productos.NOMBRE,'(') > 0, TRIM(LEFT(Productos.NOMBRE,InStr(Productos.NOMBRE,'(')-1)), Productos.NOMBRE) as ProdAux " &
                      "   from Productos  " &
                      " where Borrado = 0  " &
                      " group by  iif(InStr(Productos.NOMBRE,'(') > 0, TRIM(left(Productos.NOMBRE,InStr(Productos.NOMBRE,'(')-1)), Productos.NOMBRE)) as tab1 " &
                    "  where tab1.cant>1")
        Else
            dt = BD.ConsultaVer(" select *  from (select count(*)as cant,min(ID) as ID,max(Productos.NOMBRE) as Prod1,min(Productos.NOMBRE) as Prod2, " &
                      "iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE) as ProdAux " &
                      "   from Productos  " &
                      " where Borrado = 0  " &
                      " group by  iif(CHARINDEX('(',Productos.NOMBRE) > 0, RTRIM(SUBSTRING(Productos.NOMBRE,0,CHARINDEX('(',Productos.NOMBRE))), Productos.NOMBRE)) as tab1 " &
                    "  where tab1.cant>1")
        End If

        ' Nothing changes when there are no duplicates. Otherwise dgvProductos shows the
        ' collisions, with Prod1 and Prod2 holding the largest and smallest names in each group.
        If dt.Rows.Count > 0 Then
            MsgBox("Descartando los parentesis (  ) , hay productos duplicados, por favor corrijalos")
            dgvProductos.DataSource = dt
            dgvProductos.Columns("Id").Visible = False
        End If
    End Sub
    Private Sub DataGridView2_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvProductos.CellMouseDoubleClick
        Modificar()
    End Sub
    ''' <summary>
    ''' When producto is True, only enabled, non-deleted products are shown; otherwise every
    ''' non-deleted product is shown, ordered by category description and then name. armarBolean
    ''' builds the Boolean literals in the where clause.
    ''' </summary>
    Public Sub LoadGridProds(producto As Boolean)
        If producto Then
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado", "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "Habilitado=" & VariableGeneral.armarBolean(1) & " and borrado=" & VariableGeneral.armarBolean(0), "TiposProductos.Descripcion,Nombre")
        Else
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado", "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "borrado=" & VariableGeneral.armarBolean(0), "TiposProductos.Descripcion,Nombre")
        End If
        ' ID is kept in the data but hidden, because Modificar reads it from the selected row.
        dgvProductos.Columns("ID").Visible = False
        dgvProductos.Columns("Producto").Width = 270
        dgvProductos.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"
    End Sub
    ''' <summary>
    ''' Opens the editor for the selected local product and refreshes the grid only when the editor
    ''' returns OK. Any error is ignored.
    ''' </summary>
    Public Sub Modificar()

        Try
            If dgvProductos.CurrentRow Is Nothing Then
                Exit Sub
            End If
            Dim fila As Integer = Me.dgvProductos.CurrentRow.Index
            Dim columna As Integer = Me.dgvProductos.CurrentCell.ColumnIndex

            If fila >= 0 Then
                Dim frm As New frmEntProductos
                frm.Text = "Modificar Productos"
                ' The hidden ID cell of the current row identifies which product to load.
                frm.CargarDatos(Me.dgvProductos.Rows(fila).Cells("ID").Value, 0)
                frm._tipoUsuarioId = 1
                frm._MeseroId = 1
                frm.ShowDialog()
                If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' butProd * 1 turns into a Boolean, so the reload uses the same filter as the
                    ' last menu mode.
                    LoadGridProds(butProd * 1)

                End If
                ' The cursor goes back to the same row and column positions after the reload.
                Me.dgvProductos.CurrentCell = Me.dgvProductos.Rows(fila).Cells(columna)
            Else
                MsgBox("Seleccione alguna celda")

            End If
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor with ID 0 for a new product. The grid is reloaded however the dialog
    ''' closes.
    ''' </summary>
    Private Sub butProductos_Click(sender As Object, e As EventArgs) Handles butProductos.Click


        Dim frm As New frmEntProductos
        frm.CargarDatos(0, False)
        frm._tipoUsuarioId = 1
        frm._MeseroId = 1
        frm.Text = "Insertar Productos"
        frm.ShowDialog()
        Dim prod As New ControlConsumoLib.ctlProductos
        LoadGridProds(butProd * 1)

    End Sub

    ''' <summary>
    ''' Mode 2 adds the options under sizes and items to the mode 1 listing.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        butProd = 2
        InvokeService(2)
    End Sub
    ''' <summary>
    ''' Stays True until the Load handler finishes, so CheckedChanged events raised during setup are
    ''' ignored.
    ''' </summary>
    Dim _loading As Boolean = True
    ''' <summary>
    ''' After confirmation, saves the checkbox state. It also affects request credentials and how
    ''' sizes are listed on the next menu load. Answering No leaves the database unchanged.
    ''' </summary>
    Private Sub chbTamanoEsElProd_CheckedChanged(sender As Object, e As EventArgs) Handles chbTamanoEsElProd.CheckedChanged
        If _loading Then
            Exit Sub
        End If

        Dim result = MsgBox("Seguro que desea cambiar esta propiedad?  ", vbYesNo, " Cambio ")
        If result = vbYes Then
            ' The condition "1=1" matches every row of CredencialesRestomenu, so all of them
            ' receive the new TamanoEsProd value.
            BD.ConsultaModificar("CredencialesRestomenu", "TamanoEsProd=" & VariableGeneral.armarBolean(chbTamanoEsElProd.Checked), "1=1")

        End If

    End Sub

    ''' <summary>
    ''' Repeats the duplicate check so that collisions created by edits in this form are reported
    ''' before it closes.
    ''' </summary>
    Private Sub frmCheckProductosRestomenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CheckDuplicados()

    End Sub
End Class
