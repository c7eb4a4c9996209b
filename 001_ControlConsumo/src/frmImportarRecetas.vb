' Imports a recipe workbook from Excel into the Recetas_Migracion staging table. It then uses that
' table to create missing ingredient products and finished products in Productos, and to rebuild
' their Preparaciones and PreparacionesComodines rows. The handlers depend on each other's results
' in this order: Button2 picks the workbook, Button1 loads a sheet into staging, Button3 creates
' ingredient products, Button6 or butProductos create finished products, and Button4 builds the
' recipes. Button4 refuses to run while any staged recipe name is still missing from Productos.
' The form Load records the highest product ID and makes sure the staging table exists, and
' Button5 uses that recorded ID to remove products created since then. Other handlers import a
' Productos sheet straight into Productos and copy product lists to the clipboard as tab-separated
' text.
Imports ControlConsumoLib
Imports ControlConsumo.PropiedadesGenerales
Imports ConfigRennelor
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class frmImportarRecetas


    ''' <summary>
    ''' Lets the user choose the workbook. The path goes into TextBox1, which Button1_Click and
    ''' Button9_Click both use as the OLE DB Data Source, and the directory goes into folder.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        OpenFileDialog1.InitialDirectory = "My Documents:\\"
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 2 preselects the All files entry rather than the .xls filter.
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True


        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
            folder = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Reads the sheet named in TextBox2, replaces the staged rows with the sheet's usable rows,
    ''' then shows the distinct ingredients in DataGridView1 and, in DataGridView2, the recipe names
    ''' that have no matching non-deleted product.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cad As String = Me.TextBox1.Text
        Dim strProvider As String
        Dim dsSheets As New DataSet 'creo objeto data set
        ' No HDR setting is given, so the provider's default treats the first sheet row as column
        ' headers, and data row index 0 is sheet row 2.
        strProvider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & cad & ";Extended Properties=Excel 12.0;"
        Dim conn As New OleDb.OleDbConnection(strProvider)
        'llamo al procedimiento oledb
        Dim cmd As New OleDb.OleDbDataAdapter
        Dim nomcmd As New OleDb.OleDbCommand
        'el data adapter me traera los datos de la hoja selccionada
        nomcmd.Connection = conn

        'obtengo el nombre de la hoja en la posicion seleccionad
        nomcmd.CommandText = "SELECT * FROM [" & Me.TextBox2.Text & "$A1:ZZ]"

        'finalmente lleno el data adapter
        cmd.SelectCommand = nomcmd


        Try
            'lleno el dataset con los datos de la hoja selecionada
            cmd.Fill(dsSheets, "Recetas_Migracion")
            ' Staging is cleared only after Fill has succeeded, so a bad path or sheet name raises
            ' in Fill and leaves the previous staged rows in place.
            BD.ConsultaEliminar("Recetas_Migracion", "1=1")


            Dim dtsExcel As DataTable
            dtsExcel = dsSheets.Tables(0)


            Dim i, j As Integer
            Dim valor As String
            For i = 0 To dtsExcel.Rows.Count - 1
                ' Rows whose second column is empty or shows the Excel error text #N/A are skipped
                ' entirely. Both operands of And are evaluated, and each only reads the cell.
                If dtsExcel.Rows(i).Item(1).ToString().Trim().ToString().Length > 0 And dtsExcel.Rows(i).Item(1).ToString().Trim().ToString() <> "#N/A" Then

                    valor = dtsExcel.Rows(i).Item(8).ToString().Trim().ToString()
                    Dim entere As Boolean = True

                    ' Column 8 is the recipe quantity (Composicion), and a non-numeric value drops
                    ' the row. The message reports the sheet row as i + 2 to account for the
                    ' header row, so i = 3 is Fila 5. No message is shown for i = 0.
                    If Not IsNumeric(dtsExcel.Rows(i).Item(8)) Then
                        If i > 0 Then MsgBox(dtsExcel.Rows(i).Item(3).ToString.Trim & " No tiene bien seteada la composicion. Fila " & i + 2)
                        entere = False
                    End If
                    ' A non-numeric cost (column 5) or content quantity (column 6) is replaced by
                    ' 0 in the in-memory table instead of rejecting the row, so Str below receives
                    ' a number for both.
                    If Not IsNumeric(dtsExcel.Rows(i).Item(5)) Then dtsExcel.Rows(i).Item(5) = 0
                    If Not IsNumeric(dtsExcel.Rows(i).Item(6)) Then dtsExcel.Rows(i).Item(6) = 0

                    If entere Then
                        Dim a As String
                        ' Builds the VALUES list in the order of the column list below: 0
                        ' CodigoID, 1 Nombre, 3 MateriaPrimaNombre, 4 Presentacion, 5 Costo, 6
                        ' CantCont, 7 UnidadMedida, 8 Composicion, 2 CodigoMP. Text has single
                        ' quotes doubled and is wrapped in quotes. Numbers go through Str, which
                        ' writes a period as decimal separator and a leading space for
                        ' non-negative values, so 12.5 becomes ' 12.5'.
                        a = "'" & dtsExcel.Rows(i).Item(0).ToString().Trim().Replace("'", "''") & "','" & dtsExcel.Rows(i).Item(1).ToString().Trim().Replace("'", "''") & "','" & dtsExcel.Rows(i).Item(3).ToString().Trim().Replace("'", "''") & "','" & dtsExcel.Rows(i).Item(4).ToString().Trim().Replace("'", "''") & "'," & Str(dtsExcel.Rows(i).Item(5)) & "," & Str(dtsExcel.Rows(i).Item(6)) & ",'" & dtsExcel.Rows(i).Item(7).ToString().Trim.Replace("'", "''") & "'," & Str(dtsExcel.Rows(i).Item(8)) & ",'" & dtsExcel.Rows(i).Item(2).ToString().Replace("'", "''") & "'"
                        Dim err As Integer = 0
                        Dim errmsg As String = ""
                        BD.ConsultaInsertar3(a, "Recetas_Migracion(CodigoID, Nombre, MateriaPrimaNombre, Presentacion, Costo, CantCont, UnidadMedida, Composicion,CodigoMP)", err, errmsg)
                    End If
                End If
            Next

            dtsExcel = Nothing

            ' Distinct ingredient rows are sorted by name, so a name staged with differing code,
            ' cost or presentation ends up on adjacent rows for the check below.
            Me.DataGridView1.DataSource = BD.ConsultaVer("select distinct  CodigoMP,MateriaPrimaNombre,Presentacion,Costo,CantCont,UnidadMedida from Recetas_Migracion order by MateriaPrimaNombre")
            ' Lists recipe names with no product whose Nombre matches and whose borrado equals
            ' armarBolean(0). Button4_Click requires this list to be empty.
            Me.DataGridView2.DataSource = BD.ConsultaVer("select distinct CodigoID,Nombre from Recetas_Migracion where Nombre not in (select Nombre from Productos where borrado=" & VariableGeneral.armarBolean(0) & ") order by Nombre")

            ' Each row is compared with the next, so j stops at RowCount - 2. Because rows are
            ' sorted by MateriaPrimaNombre, an ingredient staged with two different codes, costs
            ' or presentations shows as adjacent rows with the same name, and both turn red.
            ' CodigoMP is compared the same way, so equal codes are marked only when they sit on
            ' neighbouring rows.
            For j = 0 To DataGridView1.RowCount - 2
                If DataGridView1.Rows(j).Cells("MateriaPrimaNombre").Value = DataGridView1.Rows(j + 1).Cells("MateriaPrimaNombre").Value Then
                    DataGridView1.Rows(j).Cells("MateriaPrimaNombre").Style.ForeColor = Color.Red
                    DataGridView1.Rows(j + 1).Cells("MateriaPrimaNombre").Style.ForeColor = Color.Red
                End If
                If DataGridView1.Rows(j).Cells("CodigoMP").Value = DataGridView1.Rows(j + 1).Cells("CodigoMP").Value Then
                    DataGridView1.Rows(j).Cells("CodigoMP").Style.ForeColor = Color.Red
                    DataGridView1.Rows(j + 1).Cells("CodigoMP").Style.ForeColor = Color.Red
                End If
            Next

            MsgBox("Listo")
        Catch ex As Exception
            ' Any exception inside the Try, including one from Fill, ends the import at that point
            ' and only its message is shown.
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Creates a Productos row for each staged ingredient whose name is not already a non-deleted
    ''' product, using the type chosen in cbotipoProducto. It then copies cost, presentation and
    ''' content data from staging onto each product whose name matches an ingredient, ignoring case.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A SelectedValue of 0 means no type was picked, and the handler stops before anything is
        ' written.
        If cbotipoProducto.SelectedValue = 0 Then
            MsgBox("Escoja el tipo de producto")
            Exit Sub
        End If
        ' maxProd is the highest product id before the insert. It offsets new ids in the first
        ' branch and limits the final Codigo update to rows created in this run.
        Dim maxProd As Integer = BD.ConsultaVer("max(id)", "Productos", "1=1").Rows(0)(0)

        ' Below 42 the statement supplies id itself; otherwise id is left out of the column list.
        ' In the first form max(id) is the staging table's ID, taken per group, so each group gets
        ' a distinct id above maxProd. For example, maxProd 500 and a group whose highest staging
        ' ID is 7 gives product id 507.
        If CInt(configuration.gStyleBoliches1) < 42 Then
            BD.ConsultWithOutAlerts("insert into Productos(id,Codigo, Nombre,Presentacion,Costo,CostoBruto,CantidadML,UnidadContenido,TienePreparacion, Habilitado,TipoProductoID, Descripcion, Precio, FechaModificacionPrecio, ConRecipienteLlevar, esCombo, esPorPeso, CategoriaProduccionID, EscogePersonal, CantidadPaquete, DiasUtiles, CantidadMinima,Comision, borrado) " &
                        "select distinct max(id)+" & maxProd & ",  CodigoMP, MateriaPrimaNombre,Presentacion,Costo,Costo,CantCont,UnidadMedida, 0,0," & cbotipoProducto.SelectedValue & ",'',0," & VariableGeneral.ArmarFecha(Now) & "," & VariableGeneral.armarBolean(0) & "," & VariableGeneral.armarBolean(0) & "," & VariableGeneral.armarBolean(0) & ",0," & VariableGeneral.armarBolean(0) & ",0,0,0,0,0" &
                        " from Recetas_Migracion where MateriaPrimaNombre not in (select Nombre from Productos where borrado=" & VariableGeneral.armarBolean(0) & ")
         group by CodigoMP, MateriaPrimaNombre,Presentacion,Costo,Costo,CantCont,UnidadMedida
         order by MateriaPrimaNombre")
        Else
            BD.ConsultWithOutAlerts("insert into Productos(Codigo, Nombre,Presentacion,Costo,CostoBruto,CantidadML,UnidadContenido,TienePreparacion, Habilitado,TipoProductoID, Descripcion, Precio, FechaModificacionPrecio, ConRecipienteLlevar, esCombo, esPorPeso, CategoriaProduccionID, EscogePersonal, CantidadPaquete, DiasUtiles, CantidadMinima,Comision, borrado) " &
                    "select distinct  CodigoMP, MateriaPrimaNombre,Presentacion,Costo,Costo,CantCont,UnidadMedida, 0,0," & cbotipoProducto.SelectedValue & ",'',0," & VariableGeneral.ArmarFecha(Now) & "," & VariableGeneral.armarBolean(0) & "," & VariableGeneral.armarBolean(0) & "," & VariableGeneral.armarBolean(0) & ",0," & VariableGeneral.armarBolean(0) & ",0,0,0,0,0" &
                    " from Recetas_Migracion where MateriaPrimaNombre not in (select Nombre from Productos where borrado=" & VariableGeneral.armarBolean(0) & ") order by MateriaPrimaNombre")
        End If

        ' Runs after the insert, so new and already existing products alike take the staged cost
        ' (also written to CostoBruto), presentation, content quantity and unit. Names are matched
        ' upper-cased, and rows with a negative staged cost are left out.
        BD.ConsultWithOutAlerts("update Productos set Productos.Costo = Recetas_Migracion.Costo,Productos.CostoBruto = Recetas_Migracion.Costo,Productos.Presentacion= Recetas_Migracion.Presentacion, cantidadML= Recetas_Migracion.CantCont, UnidadContenido= Recetas_Migracion.UnidadMedida  from  Recetas_Migracion inner join Productos on UPPER(Productos.Nombre)=UPPER(Recetas_Migracion.MateriaPrimaNombre) WHERE Recetas_Migracion.Costo>=0")

        Dim cProd As New clsProductos
        cProd.LimpiarStocksXXXNulos(Nothing)
        cProd.LimpiarCostosNulos(Nothing)
        ' The arguments are a set clause Codigo=id and a filter that reaches only ids above
        ' maxProd with an empty Codigo, that is, products created in this run without a code.
        BD.ConsultaModificar("Productos", "Codigo=id", "id>" & maxProd & " and Codigo like ''")
        MsgBox("Listo")

    End Sub
    ''' <summary>
    ''' Rebuilds the recipe of every staged product. For each finished product it deletes the old
    ''' preparation and comodín rows once and sets its production or preparation flags. It then
    ''' saves one preparation and one comodín for each staged ingredient row.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' In production mode a production category must be chosen, and 0 means none.
        If chbEsProduccion.Checked Then
            If cboCatProd.SelectedValue = 0 Then
                MsgBox("Escoja la categoria de producción")
                Exit Sub
            End If
        End If
        Me.DataGridView2.DataSource = BD.ConsultaVer("select distinct CodigoID,Nombre from Recetas_Migracion where Nombre not in (select Nombre from Productos where borrado=" & VariableGeneral.armarBolean(0) & ") order by Nombre")
        Dim codProd As Integer
        Dim prods As DataTable


        ' Only recipe names are checked here. A staged row whose ingredient name has no product is
        ' still dropped by the inner join below.
        If DataGridView2.RowCount > 0 Then
            MsgBox("Debe crear los productos inexistentes")
            Exit Sub
        End If
        ' Joins staging to Productos twice: on Nombre for the finished product (ID) and on
        ' MateriaPrimaNombre for the ingredient (materiaPrimaId). Ordering by Productos.ID keeps
        ' each product's rows together, which the reset logic in the loop relies on.
        prods = BD.ConsultaVer("Productos.ID, Recetas_Migracion.Nombre, Productos_1.ID AS materiaPrimaId, Recetas_Migracion.MateriaPrimaNombre, Recetas_Migracion.Presentacion, Recetas_Migracion.Costo, Recetas_Migracion.CantCont, Recetas_Migracion.UnidadMedida, Recetas_Migracion.Composicion", "(Productos INNER JOIN Recetas_Migracion ON Productos.Nombre = Recetas_Migracion.Nombre) INNER JOIN Productos AS Productos_1 ON Recetas_Migracion.MateriaPrimaNombre = Productos_1.Nombre", "", "Productos.ID, Recetas_Migracion.Nombre, Productos_1.ID")
        ' codProd holds the product whose rows are being written, and the reset runs on the first
        ' row and whenever ID changes. For example, IDs 10, 10, 12 reset product 10 at row 0 and
        ' product 12 at row 2. Each product's old recipe is therefore cleared once, before its new
        ' lines are saved.
        For i = 0 To prods.Rows.Count - 1
            If i = 0 Then
                codProd = prods.Rows(i).Item("ID")
                ' Comodín rows are selected through the product's PreparacionID values, so they
                ' are deleted while those Preparaciones rows still exist for the subquery to
                ' match.
                BD.ConsultaEliminar("PreparacionesComodines", "PreparacionID in (select PreparacionID from Preparaciones where ParaProductoID =" & prods.Rows(i).Item("ID") & ")")
                BD.ConsultaEliminar("Preparaciones", "ParaProductoID =" & prods.Rows(i).Item("ID"))
                ' Production items get the chosen category and TienePreparacion false; all others
                ' get TienePreparacion true. esCombo is cleared in both cases.
                If chbEsProduccion.Checked Then
                    BD.ConsultaModificar("Productos", "CategoriaProduccionID=" & cboCatProd.SelectedValue & ",TienePreparacion=" & VariableGeneral.armarBolean(0) & ", esCombo=" & VariableGeneral.armarBolean(0), "id=" & prods.Rows(i).Item("ID"))
                Else
                    BD.ConsultaModificar("Productos", "TienePreparacion=" & VariableGeneral.armarBolean(1) & ", esCombo=" & VariableGeneral.armarBolean(0), "id=" & prods.Rows(i).Item("ID"))
                End If

            Else
                If codProd <> prods.Rows(i).Item("ID") Then
                    codProd = prods.Rows(i).Item("ID")
                    BD.ConsultaEliminar("PreparacionesComodines", "PreparacionID in (select PreparacionID from Preparaciones where ParaProductoID =" & prods.Rows(i).Item("ID") & ")")
                    BD.ConsultaEliminar("Preparaciones", "ParaProductoID =" & prods.Rows(i).Item("ID"))
                    If chbEsProduccion.Checked Then
                        BD.ConsultaModificar("Productos", "CategoriaProduccionID=" & cboCatProd.SelectedValue & ",TienePreparacion=" & VariableGeneral.armarBolean(0) & ", esCombo=" & VariableGeneral.armarBolean(0), "id=" & prods.Rows(i).Item("ID"))
                    Else
                        BD.ConsultaModificar("Productos", "TienePreparacion=" & VariableGeneral.armarBolean(1) & ", esCombo=" & VariableGeneral.armarBolean(0), "id=" & prods.Rows(i).Item("ID"))
                    End If
                End If
            End If
            ' A new ctlPreparaciones saves each ingredient line from its quantity, ingredient name
            ' and product ID. GetPreparacionID is then read from that same instance to link the
            ' comodín row, which takes the ingredient's materiaPrimaId. The lookup name
            ' MateriaPrimaID resolves to that alias because DataTable column names are matched
            ' case-insensitively.
            Dim cPre As New ctlPreparaciones
            cPre.GuardarPreparacion(prods.Rows(i).Item("Composicion"), prods.Rows(i).Item("MateriaPrimaNombre"), prods.Rows(i).Item("ID"), 0, False, Nothing)
            Dim cPreCom As New ctlPreparacionesComodines
            Dim preparacionID As Integer = 0
            cPreCom.GuardarPreparacionComodin(prods.Rows(i).Item("MateriaPrimaID"), cPre.GetPreparacionID(), 0, False, 0, Nothing)
        Next
        Dim cuanProds As New ControlConsumoLib.ctlProductos
        cuanProds.limpiarStockProductosConPreparacion(0)
        MsgBox("Listo")

    End Sub

    ''' <summary>
    ''' The max product ID recorded here is the boundary Button5_Click uses to remove products
    ''' created afterwards.
    ''' </summary>
    Private Sub frmImportarRecetas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lastPropuctoId = VariableGeneral.NZ(BD.ConsultaVer("select max(ID) from Productos").Rows(0)(0), 0)
        ' A probe query against Recetas_Migracion: when it returns 0, the table is created and
        ' probed again, and a second 0 is reported. gMODO_ACCESS = 1 selects AUTOINCREMENT,
        ' otherwise IDENTITY(1,1) is used. The ID values are what Button3_Click and Button6_Click
        ' add to maxProd.
        If BD.ConsultWithOutAlerts("select top 1 CodigoID from Recetas_Migracion") = 0 Then
            BD.ConsultWithOutAlerts("CREATE TABLE Recetas_Migracion(ID " & If(configuration.gMODO_ACCESS = 1, " AUTOINCREMENT,", " int IDENTITY(1,1) Not NULL,") & " 	CodigoID varchar(50) NOT NULL, 	Nombre varchar(255) NULL, 	CodigoMP varchar(50) NOT NULL, 	MateriaPrimaNombre varchar(255) NULL, 	Presentacion varchar(50) NULL, 	Costo float NULL,	CantCont float NULL,   UnidadMedida varchar(50) NULL, 	Composicion float NULL)")
            If BD.ConsultWithOutAlerts("select top 1 CodigoID from Recetas_Migracion") = 0 Then
                MsgBox("No pudo crear la tabla Recetas_Migracion")
            End If
        End If

        Dim cProd As New ctlProductos
        ' Handlers treat a SelectedValue of 0 in either combo as no selection.
        PropiedadesGenerales.RellenarComboBox(cbotipoProducto, cProd.devolverTiposProductosPorDescripcion1(), False, "")
        PropiedadesGenerales.RellenarComboBox(cboCatProd, cProd.devolverCategoriaProduccionPorDescripcion1, True, "")

    End Sub
    ''' <summary>
    ''' Highest product ID when the form loaded. Button5_Click deletes every product above it.
    ''' </summary>
    Dim lastPropuctoId As Integer = 0

    ''' <summary>
    ''' Opens the product entry form for the first name in DataGridView2, then re-queries that list,
    ''' so after each product is saved the next missing name moves to the top. Rows(0) requires at
    ''' least one missing name.
    ''' </summary>
    Private Sub butProductos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butProductos.Click
        Dim dlg As frmEntProductos
        dlg = New frmEntProductos
        dlg.CargarDatos(0, False)
        dlg.txtNombre.Text = DataGridView2.Rows(0).Cells("Nombre").Value
        dlg.Text = "Insertar Productos"
        dlg.ShowDialog()
        Me.DataGridView2.DataSource = BD.ConsultaVer("select distinct CodigoID,Nombre from Recetas_Migracion where Nombre not in (select Nombre from Productos where borrado=" & VariableGeneral.armarBolean(0) & ") order by Nombre")

    End Sub

    ''' <summary>
    ''' After confirmation, deletes every preparation and comodín row, sets tienePreparacion to 0 on
    ''' every product, and removes products with id &gt;= lastPropuctoId + 1, for example 501 upward
    ''' when the form loaded with 500. The 1=1 filters reach the whole database, not only rows from
    ''' this import.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim respuesta As MsgBoxResult
        respuesta = MsgBox("seguro? se borraran TODAS las recetas, ademas los ultimos insumos que creo desde que abrio esta venta", MsgBoxStyle.YesNo, " Productos ")
        If respuesta <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        BD.ConsultaEliminar("PreparacionesComodines", "1=1")
        BD.ConsultaEliminar("Preparaciones", "1=1")
        BD.ConsultaModificar("Productos", "tienePreparacion=0", "1=1")
        BD.ConsultaEliminar("Productos", "id>=" & lastPropuctoId + 1)


    End Sub

    ''' <summary>
    ''' Bulk counterpart of butProductos: creates one finished product for each staged
    ''' CodigoID/Nombre pair missing from Productos, with empty presentation and unit and zero cost
    ''' and quantity. It then refreshes ingredient data and the missing list.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim respuesta As MsgBoxResult
        respuesta = MsgBox("Seguro? es mejor uno a uno, revisando que no este duplicados ", MsgBoxStyle.YesNo, " Productos ")
        If respuesta <> MsgBoxResult.Yes Then Exit Sub

        If cbotipoProducto.SelectedValue = 0 Then
            MsgBox("Escoja el tipo de producto")
            Exit Sub
        End If
        Dim maxProd As Integer = BD.ConsultaVer("max(id)", "Productos", "1=1").Rows(0)(0)

        ' Uses the same id scheme as Button3_Click, grouped by codigoID and Nombre, so a name
        ' staged under two CodigoID values gives two groups and two products. The staged CodigoID
        ' becomes the product codigo.
        If CInt(configuration.gStyleBoliches1) < 42 Then
            BD.ConsultWithOutAlerts("insert into Productos(id, codigo,Nombre,Presentacion,Costo,CantidadML,UnidadContenido,TienePreparacion, Habilitado,TipoProductoID, Descripcion, Precio, FechaModificacionPrecio, ConRecipienteLlevar, esCombo, esPorPeso, CategoriaProduccionID, EscogePersonal, CantidadPaquete, DiasUtiles, CantidadMinima,Comision, borrado) " &
                        "select distinct max(id)+" & maxProd & ", codigoID, Nombre,'',0,0,'', 0,0," & cbotipoProducto.SelectedValue & ",'',0," & VariableGeneral.ArmarFecha(Now) & "," & VariableGeneral.armarBolean(0) & "," & VariableGeneral.armarBolean(0) & "," & VariableGeneral.armarBolean(0) & ",0," & VariableGeneral.armarBolean(0) & ",0,0,0,0,0" &
                        " from Recetas_Migracion where Nombre not in (select Nombre from Productos where borrado=" & VariableGeneral.armarBolean(0) & ") group by codigoID, Nombre order by Nombre")
        Else
            BD.ConsultWithOutAlerts("insert into Productos( codigo,Nombre,Presentacion,Costo,CantidadML,UnidadContenido,TienePreparacion, Habilitado,TipoProductoID, Descripcion, Precio, FechaModificacionPrecio, ConRecipienteLlevar, esCombo, esPorPeso, CategoriaProduccionID, EscogePersonal, CantidadPaquete, DiasUtiles, CantidadMinima,Comision, borrado) " &
                                    "select distinct codigoID, Nombre,'',0,0,'', 0,0," & cbotipoProducto.SelectedValue & ",'',0," & VariableGeneral.ArmarFecha(Now) & "," & VariableGeneral.armarBolean(0) & "," & VariableGeneral.armarBolean(0) & "," & VariableGeneral.armarBolean(0) & ",0," & VariableGeneral.armarBolean(0) & ",0,0,0,0,0" &
                                    " from Recetas_Migracion where Nombre not in (select Nombre from Productos where borrado=" & VariableGeneral.armarBolean(0) & ") order by Nombre")

        End If
        ' Same staging-to-product copy as in Button3_Click, but only for positive cost and without
        ' CostoBruto. The Access form uses UPDATE ... INNER JOIN ... SET; the other uses UPDATE
        ' ... FROM with upper-cased names.
        If configuration.gMODO_ACCESS = 1 Then
            BD.ConsultWithOutAlerts("update Recetas_Migracion inner join Productos on (Productos.Nombre)=(Recetas_Migracion.MateriaPrimaNombre)  set Productos.Costo = Recetas_Migracion.Costo,Productos.Presentacion= Recetas_Migracion.Presentacion, cantidadML= Recetas_Migracion.CantCont, UnidadContenido= Recetas_Migracion.UnidadMedida   WHERE Recetas_Migracion.Costo>0")
        Else
            BD.ConsultWithOutAlerts("update Productos set Productos.Costo = Recetas_Migracion.Costo,Productos.Presentacion= Recetas_Migracion.Presentacion, cantidadML= Recetas_Migracion.CantCont, UnidadContenido= Recetas_Migracion.UnidadMedida  from  Recetas_Migracion inner join Productos on UPPER(Productos.Nombre)=UPPER(Recetas_Migracion.MateriaPrimaNombre) WHERE Recetas_Migracion.Costo>0")
        End If

        Dim cProd As New clsProductos
        cProd.LimpiarStocksXXXNulos(Nothing)
        cProd.LimpiarCostosNulos(Nothing)

        ' Same Codigo=id call as in Button3_Click, limited to ids above maxProd with an empty
        ' Codigo.
        BD.ConsultaModificar("Productos", "Codigo=id", "id>" & maxProd & " and Codigo like ''")
        ' The refreshed list has to be empty before Button4_Click will build recipes.
        Me.DataGridView2.DataSource = BD.ConsultaVer("select distinct CodigoID,Nombre from Recetas_Migracion where Nombre not in (select Nombre from Productos where borrado=" & VariableGeneral.armarBolean(0) & ") order by Nombre")

        MsgBox("Listo")
    End Sub

    ''' <summary>
    ''' Copies the code and name of products with id above 3 whose borrado, esCombo and habilitado
    ''' match armarBolean(0), (0) and (1). The grid only carries the data: it is bound, copied
    ''' without headers, and then its columns are cleared.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim dtProductos As DataTable = BD.ConsultaVer("codigo, nombre", "Productos", "id>3 and borrado=" & VariableGeneral.armarBolean(0) & " and esCombo=" & VariableGeneral.armarBolean(0) & " and habilitado=" & VariableGeneral.armarBolean(1), "nombre")
        Me.DataGridView1.DataSource = dtProductos
        Me.DataGridView1.SelectAll()
        CopyDataGridViewToClipboard(False, DataGridView1)
        DataGridView1.Columns.Clear()

        MsgBox("Todos lo sproductos fueron exportados a la memoria, peguelo en un excel")
    End Sub

    ''' <summary>
    ''' Same export with presentation, cost, quantity and unit, for non-combo products with no
    ''' preparation, not deleted, and whose habilitado matches armarBolean(0). Button3_Click and
    ''' Button6_Click insert 0 into Habilitado.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim dtProductos As DataTable = BD.ConsultaVer("codigo, nombre, Presentacion,costo,CantidadML as Cantidad,UnidadContenido", "Productos", "id>3  and esCombo=" & VariableGeneral.armarBolean(0) & " and TienePreparacion=" & VariableGeneral.armarBolean(0) & " and borrado=" & VariableGeneral.armarBolean(0) & " and habilitado=" & VariableGeneral.armarBolean(0), "nombre")
        Me.DataGridView1.DataSource = dtProductos
        Me.DataGridView1.SelectAll()
        CopyDataGridViewToClipboard(False, DataGridView1)
        DataGridView1.Columns.Clear()

        MsgBox("Todos lo sproductos fueron exportados a la memoria, peguelo en un excel")
    End Sub

    ''' <summary>
    ''' Directory of the last chosen workbook, set in Button2_Click.
    ''' </summary>
    Dim folder As String = ""

    ''' <summary>
    ''' Builds tab-separated text with one line per grid row, walking only visible columns in
    ''' display order, and puts it on the clipboard. A row with codigo A01 and nombre Harina becomes
    ''' A01, a tab, Harina, then a newline. The tab added after the last cell is removed by
    ''' Substring.
    ''' </summary>
    Private Sub CopyDataGridViewToClipboard(ByVal withheader As Boolean, ByRef dgv As System.Windows.Forms.DataGridView)
        Dim cb As String = ""
        Dim dr As DataGridViewColumn

        If withheader Then
            dr = dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)

            Do
                cb = cb & dr.HeaderText & ControlChars.Tab
                dr = dgv.Columns.GetNextColumn(dr, DataGridViewElementStates.Visible, DataGridViewElementStates.None)
            Loop While dr IsNot Nothing
            cb = cb.Substring(0, cb.Length - 1)
            cb = cb & Environment.NewLine
        End If

        For Each item As DataGridViewRow In dgv.Rows
            dr = dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            Do
                ' A Nothing cell still adds its tab, so later columns stay aligned.
                If item.Cells(dr.Index).Value IsNot Nothing Then
                    cb = cb & item.Cells(dr.Index).Value.ToString()
                End If
                cb = cb & ControlChars.Tab
                dr = dgv.Columns.GetNextColumn(dr, DataGridViewElementStates.Visible, DataGridViewElementStates.None)
            Loop While dr IsNot Nothing
            cb = cb.Substring(0, cb.Length - 1)
            cb = cb & Environment.NewLine
        Next

        Dim object1 As New DataObject()
        object1.SetText(cb)
        ' The True argument keeps the text on the clipboard after the application exits.
        Clipboard.SetDataObject(object1, True)
    End Sub

    ''' <summary>
    ''' Imports products straight from a sheet named Productos, reading the columns Producto,
    ''' PrecioVenta, Categoria and Codigo by header name, and saves each new product through
    ''' ctlProductos. Rows whose name or code already exists are skipped and reported together in
    ''' one message at the end.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butImportarProductosExcel.Click
        Dim cad As String = Me.TextBox1.Text
        Dim strProvider As String
        Dim dsSheets As New DataSet 'creo objeto data set
        strProvider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & cad & ";Extended Properties=Excel 12.0;"
        Dim conn As New OleDb.OleDbConnection(strProvider)
        'llamo al procedimiento oledb
        Dim cmd As New OleDb.OleDbDataAdapter
        Dim nomcmd As New OleDb.OleDbCommand
        'el data adapter me traera los datos de la hoja selccionada
        nomcmd.Connection = conn

        'obtengo el nombre de la hoja en la posicion seleccionad
        nomcmd.CommandText = "SELECT * FROM [Productos$A1:ZZ]"

        'finalmente lleno el data adapter
        cmd.SelectCommand = nomcmd

        Try
            'lleno el dataset con los datos de la hoja selecionada
            cmd.Fill(dsSheets, "Recetas_Migracion")
            ' Staging is emptied as in Button1_Click, while the rows here are saved through
            ' ctlProductos.
            BD.ConsultaEliminar("Recetas_Migracion", "1=1")

            Dim dvTiposProd As DataTable
            ' Product types are loaded once, so each row's Categoria text is matched in memory.
            dvTiposProd = BD.ConsultaVer("TipoProductoID, Descripcion", "TiposProductos", "1=1")


            Dim errorProducto As String = ""
            Dim dtsExcel As DataTable
            dtsExcel = dsSheets.Tables(0)

            Dim i As Integer
            Dim valor As String
            For i = 0 To dtsExcel.Rows.Count - 1
                If dtsExcel.Rows(i).Item(1).ToString().Trim().ToString().Length > 0 And dtsExcel.Rows(i).Item(1).ToString().Trim().ToString() <> "#N/A" Then
                    valor = dtsExcel.Rows(i).Item("Producto").ToString().Trim().ToString()
                    ' PrecioVenta goes through NZ first and becomes 0 if it is still not numeric.
                    dtsExcel.Rows(i).Item("PrecioVenta") = (VariableGeneral.NZ(dtsExcel.Rows(i).Item("PrecioVenta"), 0))
                    If Not IsNumeric(dtsExcel.Rows(i).Item("PrecioVenta")) Then
                        dtsExcel.Rows(i).Item("PrecioVenta") = 0
                    End If

                    Dim categoriaId As Integer = 0
                    ' Single quotes are doubled so a category containing an apostrophe stays a
                    ' valid Select expression, and the match is on the whole Descripcion. If
                    ' several types match, the last one wins; if none does, the type selected in
                    ' cbotipoProducto is used.
                    Dim strFiltro As String = "Descripcion = '" & dtsExcel.Rows(i).Item("Categoria").ToString().Replace("'", "''") & "'"
                    Dim dvResultados As DataRow() = dvTiposProd.Select(strFiltro)
                    For Each dr As DataRow In dvResultados
                        categoriaId = dr("TipoProductoID")
                    Next
                    If categoriaId = 0 Then
                        categoriaId = cbotipoProducto.SelectedValue
                    End If
                    Dim cProd As New ctlProductos

                    ' An empty or "0" code is replaced by proximoCodigo before the existence
                    ' checks, so the generated code is checked too.
                    If (VariableGeneral.NZ(dtsExcel.Rows(i).Item("Codigo"), "")).ToString.Length = 0 Or (VariableGeneral.NZ(dtsExcel.Rows(i).Item("Codigo"), "")).ToString = "0" Then
                        dtsExcel.Rows(i).Item("Codigo") = cProd.proximoCodigo
                    End If
                    ' The name is checked before the code. A row that fails either check appends
                    ' text such as "Existe el producto X, " to errorProducto and is not saved.
                    If cProd.ExisteProductoNombre(valor) Then
                        errorProducto = errorProducto & "Existe el producto " & valor & ", "
                    Else


                        If cProd.ExisteCodigo(dtsExcel.Rows(i).Item("Codigo")) Then
                            errorProducto = errorProducto & "Existe el codigo " & dtsExcel.Rows(i).Item("Codigo") & ", "
                        Else
                            cProd.SetProductoID(0)

                            cProd.Save(valor, "", dtsExcel.Rows(i).Item("PrecioVenta"), Today, 0, 0, 0, False, True, categoriaId, False, False, False, 0, dtsExcel.Rows(i).Item("Codigo"), False, 0, 0, 0, 0, "", "", "", 0, False, 0, 0, 0, "", 0, 0, 0, Nothing, "", False, 0, 0, "", 0, "", False, valor, False, False, False)
                        End If
                    End If

                End If
            Next
            If errorProducto.Length > 0 Then
                MsgBox(errorProducto)
            Else
                MsgBox("Listo")
            End If
            ' When gTipoFacturacion is 2, the homologation form opens after the import, whether or
            ' not rows were skipped.
            If configuration.gTipoFacturacion = 2 Then
                Dim pd As New frmHomologacionProductos
                pd.ShowDialog()
            End If
            dtsExcel = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub chbEsProduccion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbEsProduccion.CheckedChanged
        ' The category combo is shown only while production mode is checked, which is when
        ' Button4_Click requires a category.
        cboCatProd.Visible = chbEsProduccion.Checked
    End Sub
End Class
