' Edits one shipping type: its name, order, active flag, the two linked accounts and the
' external-delivery flag, alongside a grid of product base prices and this type's extra price per
' product. CargarDatos must run first: it fills the account combos, stores the ID on the shared
' ctlTipoEnvios controller and calls LoadGrid, whose DataTable dt feeds the grid, the radio-button
' filter and Guardar. Guardar saves the type, writes every grid row's Precio and the
' PrecioExtraTipoEnvio column for this ID back to Productos, and can push the same prices to each
' external warehouse database, creating the type or product there when missing. Load shows extra
' buttons depending on the type name. Other handlers export two semicolon CSV files, compare an
' options CSV against the database and empty the DeliveryApp tables.
Imports ControlConsumoLib
Imports System.Text
Imports System.IO
Imports System.Globalization
Imports System.Threading
Imports DgvFilterPopup

Public Class frmEntTipoEnvios

    ''' <summary>
    ''' Controller shared by the whole form: CargarDatos stores the type ID here, and Guardar reads
    ''' GetTipoEnvioID from it to build the price column name and saves the type through it.
    ''' </summary>
    Private ReadOnly ctlTipoEnvios As New ctlTipoEnvios

    ''' <summary>
    ''' Attached to dgvProds in Load with every column filter switched off.
    ''' </summary>
    Public filterManager As DgvFilterManager

    ''' <summary>
    ''' Runs the save in a fixed order: type record, local prices, then optional consolidation. Any
    ''' exception outside the per-warehouse Try shows its message and skips the remaining steps,
    ''' including the OK result.
    ''' </summary>
    Public Overrides Sub Guardar()
        Try
            ' Rows hidden by the DefaultView filter are not in dgvProds.Rows. Clearing the filter
            ' first lets the price loops below reach disabled products too.
            dt.DefaultView.RowFilter = "1 = 1"
            is_Dirty = False

            ' The combo is visible only when Load found the credentials. The "2=2" condition
            ' matches every row, so every row of CredencialesPedidosYa gets the typed Environment.
            If cboTipoPedidosYa.Visible Then
                BD.ConsultaModificar("CredencialesPedidosYa", "Environment='" & cboTipoPedidosYa.Text & "'", "2=2")
            End If

            ' The mode comes from the caption prefix, "Modificar" (9 characters) or "Insertar"
            ' (8). A caption shorter than nine characters makes Substring throw into the outer
            ' Catch. Close does not end this method, so the price saving below still runs after
            ' it.
            If (Me.Text.Substring(0, 9) = "Modificar") Then
                ctlTipoEnvios.Guardar(Me.txtNombre.Text, Me.OrdenCuadroDeTexto.Text, Me.chbActivo.Checked, Me.cboTarjetaCuenta.SelectedValue, Me.cboCuponesCuenta.SelectedValue, Me.chbDeliveryExterno.Checked, Nothing)
                Me.Close()
            Else
                If Text.Substring(0, 8) = "Insertar" Then
                    ctlTipoEnvios.Guardar(Me.txtNombre.Text, Me.OrdenCuadroDeTexto.Text, Me.chbActivo.Checked, Me.cboTarjetaCuenta.SelectedValue, Me.cboCuponesCuenta.SelectedValue, Me.chbDeliveryExterno.Checked, Nothing)
                    Me.Close()
                End If
            End If

            ' Collects per-warehouse problems during consolidation so they can be shown and copied
            ' to the clipboard together at the end.
            Dim MsgFinal As String = ""

            'Guardo el precio y el precioExtra Por Tipo 
            Dim i As Integer = 0

            'nefazto la hago wacha
            While i < dgvProds.RowCount
                ' Changing CurrentCell ends the edit in progress, so a price still being typed
                ' reaches the bound row before the values are read.
                dgvProds.CurrentCell = dgvProds.Rows(i).Cells("Producto")
                i += 1
            End While
            ' Guard for an empty grid, where Rows(0) would throw.
            If dgvProds.RowCount <> 0 Then dgvProds.CurrentCell = dgvProds.Rows(0).Cells("Producto")

            'guardo todo
            For i = 0 To dgvProds.Rows.Count - 1
                ' One update per row, matched by the hidden Id column. For type 3, a Precio of
                ' 12.5 and a PrecioExtra of 2, the set clause is "Precio= 12.5,
                ' PrecioExtraTipoEnvio3= 2". Str always writes a period as the decimal separator
                ' and a leading space, whatever the thread culture.
                BD.ConsultaModificar("Productos", "Precio= " & Str(VariableGeneral.NZ(dgvProds.Rows(i).Cells("Precio").Value, 0)) & ", PrecioExtraTipoEnvio" & ctlTipoEnvios.GetTipoEnvioID & "=" & Str(VariableGeneral.NZ(dgvProds.Rows(i).Cells("PrecioExtra").Value, 0)), "id=" & dgvProds.Rows(i).Cells("Id").Value)
            Next

            ' Captured before the warehouse loop and written back to the controller once it
            ' finishes.
            Dim TipoEnvioActual As Integer = ctlTipoEnvios.GetTipoEnvioID

            ' The checkbox is only visible when Load found at least one external warehouse with a
            ' connection.
            If Me.chbConsolidarSuc.Checked Then
                'Busco todos los producots de los envios y los uploadeo en cada sucursal
                Dim ctlAlm As New ctlAlmacenes

                ' Column 0 of each row is passed to SetAlmacenID as the warehouse key.
                Dim dtAlmacenes As DataTable = ctlAlm.DevolverTodosAlmacenesExternosConConexion

                ' Names of warehouses whose test connection failed. They are shown once after the
                ' loop, not per warehouse.
                Dim ErrorConexion As String = ""

                For A = 0 To dtAlmacenes.Rows.Count - 1
                    ' A fresh connection object per warehouse. SetAlmacenID must come before
                    ' devolverSQLs and getnombre, because both read the warehouse selected on
                    ' ctlAlm.
                    Dim db As New BD_SQL
                    ctlAlm.SetAlmacenID(dtAlmacenes.Rows(A).Item(0))
                    db.setSQLs(ctlAlm.devolverSQLs)

                    ' Only used when the user agrees to copy a missing product into the remote
                    ' database.
                    Dim dr As New ctlProductos

                    Dim ErrorTest As String = ""

                    'Me conecto con la BD de las otras sucursales
                    If db.testConectar(ErrorTest) Then
                        ' Errors inside one warehouse are shown and the loop moves on to the next
                        ' warehouse.
                        Try

                            'PARA CADA SUCURSAL Necesito traerte todos los productos y su TipoEnvio para crearlos si precisan
                            Dim dtTiposEnvioSuc As DataTable = db.ConsultaVer("TipoEnvioID,Nombre as TipoEnvio", "TipoEnvios", "Nombre like '" & txtNombre.Text.Replace("'", "''") & "'")
                            ' A Nothing result skips this warehouse silently, with no entry in
                            ' MsgFinal.
                            If dtTiposEnvioSuc Is Nothing Then

                            Else
                                Dim IDtipoEnvio As Integer = 0

                                ' The remote ID can differ from the local one, so it is looked up
                                ' by name. The first exact match wins.
                                For Each rowEnviosSuc In dtTiposEnvioSuc.Rows
                                    If rowEnviosSuc("TipoEnvio").ToString.ToUpper = txtNombre.Text.ToString.ToUpper Then
                                        IDtipoEnvio = rowEnviosSuc("tipoEnvioId")
                                        Exit For
                                    End If
                                Next

                                ' A type missing in the remote database is created there by
                                ' passing db as the last argument, then looked up again to obtain
                                ' its new ID.
                                If IDtipoEnvio = 0 Then
                                    Dim ctlTipoEnvios As New ctlTipoEnvios
                                    ctlTipoEnvios.Guardar(Me.txtNombre.Text, Me.OrdenCuadroDeTexto.Text, True, 0, Me.chbDeliveryExterno.Checked, True, db)

                                    ' Same name lookup as above, repeated after creation. If
                                    ' nothing matches, IDtipoEnvio stays 0 and the Else branch
                                    ' reports it.
                                    Dim dtTiposEnvioSucForced As DataTable = db.ConsultaVer("TipoEnvioID,Nombre as TipoEnvio", "TipoEnvios", "Nombre like '" & txtNombre.Text.Replace("'", "''") & "'")

                                    For Each rowEnviosSuc In dtTiposEnvioSucForced.Rows
                                        If rowEnviosSuc("TipoEnvio").ToString.ToUpper = txtNombre.Text.ToString.ToUpper Then
                                            IDtipoEnvio = rowEnviosSuc("tipoEnvioId")
                                            Exit For
                                        End If
                                    Next
                                End If

                                'Si existe corro la query de precio para los productos 
                                If IDtipoEnvio > 0 Then
                                    ' Reuses i from the local save; rows are sent in grid order.
                                    For i = 0 To dgvProds.Rows.Count - 1

                                        ' Remote products are matched by name, since local Ids do
                                        ' not carry over. The remote type ID picks the column.
                                        ' With chbConsolidarPrecioBase unchecked and remote ID 7,
                                        ' the set clause is only " PrecioExtraTipoEnvio7= 2". Cant
                                        ' is the returned count, and 0 means no product matched.
                                        Dim Cant As Integer = db.ConsultaModificar("Productos", If(Me.chbConsolidarPrecioBase.Checked, "Precio= " & Str(VariableGeneral.NZ(dgvProds.Rows(i).Cells("Precio").Value, 0)) & ",", "") & " PrecioExtraTipoEnvio" & IDtipoEnvio & "=" & Str(VariableGeneral.NZ(dgvProds.Rows(i).Cells("PrecioExtra").Value, 0)), "nombre like '" & Convert.ToString(dgvProds.Rows(i).Cells("Producto").Value).Replace("'", "''") & "'")
                                        If Cant = 0 Then
                                            ' Asked once per missing product per warehouse. Yes
                                            ' copies the product from the local Id into the remote
                                            ' database and retries the update. No records it in
                                            ' MsgFinal.
                                            Dim mm As MsgBoxResult = MsgBox("En la suc " & ctlAlm.getnombre & " no se encontro el producto " & dgvProds.Rows(i).Cells("Producto").Value & ", desea agregarlo?", MsgBoxStyle.YesNo, " No existe ")
                                            If mm = MsgBoxResult.Yes Then
                                                dr.SaveDesdeTraspaso(VariableGeneral.NZ(dgvProds.Rows(i).Cells("Id").Value, 0), db)
                                                'Me fijo para hacer el precio del tipoEnvio
                                                Dim cantPy As Integer = db.ConsultaModificar("Productos", If(Me.chbConsolidarPrecioBase.Checked, "Precio= " & Str(VariableGeneral.NZ(dgvProds.Rows(i).Cells("Precio").Value, 0)) & ",", "") & " PrecioExtraTipoEnvio" & IDtipoEnvio & "=" & Str(VariableGeneral.NZ(dgvProds.Rows(i).Cells("PrecioExtra").Value, 0)), "nombre like '" & Convert.ToString(dgvProds.Rows(i).Cells("Producto").Value).Replace("'", "''") & "'")
                                                ' Still no match after the copy: this is reported
                                                ' immediately and is not added to MsgFinal.
                                                If cantPy = 0 Then
                                                    MsgBox("No consiguio obtener ese item " & dgvProds.Rows(i).Cells("Producto").Value)
                                                End If
                                            Else
                                                MsgFinal &= "En la suc " & ctlAlm.getnombre & " no se encontro el producto " & dgvProds.Rows(i).Cells("Producto").Value & vbNewLine
                                            End If
                                        End If
                                    Next
                                Else
                                    ' Reached when the type could not be found even after the
                                    ' create attempt. It is shown now and also kept for the
                                    ' summary.
                                    MsgBox("En la suc " & ctlAlm.getnombre & " no se encontro el tipo de envio " & txtNombre.Text)
                                    MsgFinal &= "En la suc " & ctlAlm.getnombre & " no se encontro el tipo de envio " & txtNombre.Text & vbNewLine
                                End If

                            End If

                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try

                    Else
                        ' Warehouses that fail the connection test are skipped without touching
                        ' their data.
                        ErrorConexion &= ctlAlm.getnombre & vbNewLine
                    End If

                Next

                'Muestro errores si hubiera
                If ErrorConexion.Length > 0 Then
                    MsgBox("No se pudo conectar con " & ErrorConexion)
                End If

                ' The summary goes to the clipboard so the list of missing items can be pasted
                ' elsewhere. "Listo" appears only when nothing was recorded.
                If MsgFinal.Length > 0 Then
                    MsgBox(MsgFinal)
                    Clipboard.Clear()
                    Clipboard.SetText(MsgFinal)
                Else
                    MsgBox("Listo")
                End If

            End If
            ' Restores the ID captured before consolidation.
            ctlTipoEnvios.SetTipoEnvioID(TipoEnvioActual)

            ' Reached only when no exception escaped. After a failure the Catch leaves
            ' DialogResult unchanged.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Load reads txtNombre, so the name-dependent buttons match the type only if CargarDatos ran
    ''' before the form was shown.
    ''' </summary>
    Private Sub FrmEntTipoEnvios_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim ctlAlm As New ctlAlmacenes
        Dim dtAlmacenes As DataTable = ctlAlm.DevolverTodosAlmacenesExternosConConexion

        ' Consolidation is offered only when at least one external warehouse with a connection
        ' exists.
        If dtAlmacenes.Rows.Count > 0 Then
            chbConsolidarSuc.Visible = True
        Else
            chbConsolidarSuc.Visible = False
        End If

        ModificarBindingNavigator()
        AddDirtyEvent(Me)

        Me.BackColor = PropiedadesGenerales.ColorFondo
        Me.dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
        Me.dgvProds.BackgroundColor = PropiedadesGenerales.ColorFondo

        ' Names are compared in upper case. Four names enable butComparar, but only this one
        ' enables the CSV export and the environment combo.
        If txtNombre.Text.ToUpper = "PEDIDOS YA" Then
            butExportarCSV.Visible = True
            Me.butComparar.Visible = True
            Dim Param As String = ""
            Dim clsApi As New clsCredencialesAPI
            Dim Client As String = ""
            ' When the credentials call succeeds, it fills Client and Param through its ByRef
            ' arguments. The client goes into the caption and Param becomes the selected
            ' environment.
            If clsApi.DevolverDataPedidosYa1(Client, "", "", "", Param, "", 0) Then
                Me.Text = Me.Text & " - " & Client
                Me.cboTipoPedidosYa.Text = Param
                Me.cboTipoPedidosYa.Visible = True
                Me.lblTipoPedidosYa.Visible = True
            End If


        ElseIf txtNombre.Text.ToUpper = "RESTOMENU" Then
            Me.butComparar.Visible = True
            butExportarCSV.Visible = False
        ElseIf txtNombre.Text.ToUpper = "TAPEKE" Or txtNombre.Text.ToUpper = "PATIO" Then
            Me.butComparar.Visible = True
            butExportarCSV.Visible = False
        Else
            butExportarCSV.Visible = False
            Me.butComparar.Visible = False
        End If

        ' Filtering is available on the grid but starts inactive on every column.
        filterManager = New DgvFilterManager(dgvProds)
        filterManager.ActivateAllFilters(False)


        'Seteo el formato de las Columnas
        With dgvProds
            Dim i As Integer = 0
            ' Formats are chosen by the column's value type name. Names containing "Int" (Int16,
            ' Int32, Int64) get whole-number grouping, and Double or Decimal get up to two
            ' decimals. With the "#" placeholders, a zero shows as an empty cell.
            For i = 0 To .ColumnCount - 1
                If Not .Columns(i).ValueType Is Nothing Then
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                    End If
                End If
            Next
            ' Leaves no cell selected or current when the form opens.
            .ClearSelection()
            .CurrentCell = Nothing
        End With

        chbConsolidarSuc.BackColor = Color.LightGray

    End Sub

    ''' <summary>
    ''' Source of the account lists for both account combos.
    ''' </summary>
    Private ReadOnly ctlCuen As New ctlCuentas

    ''' <summary>
    ''' Must be called before showing the form. Filling the combos first matters, because
    ''' SelectedValue can only pick an item once the list is loaded.
    ''' </summary>
    Public Sub CargarDatos(TipoEnvioID As Integer, Nombre As String, Orden As Integer, activo As Boolean, TarjetaCuentaID As Integer, CuponesCuentaID As Integer, DeliveryExterno As Boolean)
        PropiedadesGenerales.RellenarComboBox(Me.cboCuponesCuenta, ctlCuen.DevolverTodasCtas, True, "")
        PropiedadesGenerales.RellenarComboBox(Me.cboTarjetaCuenta, ctlCuen.DevolverTodasCtas, True, "")

        Me.ctlTipoEnvios.SetTipoEnvioID(TipoEnvioID)
        Me.txtNombre.Text = Nombre
        ' Orden is an Integer and is converted to text on assignment.
        Me.OrdenCuadroDeTexto.Text = Orden
        Me.chbActivo.Checked = activo


        Me.cboCuponesCuenta.SelectedValue = CuponesCuentaID
        Me.cboTarjetaCuenta.SelectedValue = TarjetaCuentaID



        Me.chbDeliveryExterno.Checked = DeliveryExterno

        ' Uses the parameter rather than the controller, though both hold the same ID at this
        ' point.
        LoadGrid(TipoEnvioID)

    End Sub


    ''' <summary>
    ''' ID 0 has no extra-price column to read, so a constant 0 is selected as PrecioExtra. For ID 4
    ''' the column read is PrecioExtraTipoEnvio4, aliased as PrecioExtra. Only products with
    ''' Precio&gt;0 that are not deleted are loaded.
    ''' </summary>
    Public Sub LoadGrid(TipoEnvioID As Integer)
        If TipoEnvioID = 0 Then
            dt = BD.ConsultaVer("Productos.Id,TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto,Precio, 0 as PrecioExtra, Productos.Codigo, Productos.Habilitado", _
                                "Productos inner join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID ", _
                                "Precio>0   and Borrado = " & VariableGeneral.armarBolean(0) & "")
        Else
            dt = BD.ConsultaVer("Productos.Id,TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto,Precio, PrecioExtraTipoEnvio" & TipoEnvioID & " as PrecioExtra, Productos.Codigo, Productos.Habilitado", _
                                "Productos inner join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID", _
                                "Precio>0   and  Borrado = " & VariableGeneral.armarBolean(0) & "")
        End If

        dt.DefaultView.RowFilter = "Habilitado = true"
        dgvProds.DataSource = dt

        ' Id stays in the table although hidden, because Guardar reads it by name to match each
        ' row.
        dgvProds.Columns("Codigo").Visible = False
        dgvProds.Columns("id").Visible = False
        dgvProds.Columns("Habilitado").Visible = False

        ' Only Precio and PrecioExtra are meant to be edited. Producto is also read by name during
        ' consolidation.
        dgvProds.Columns("Categoria").ReadOnly = True
        dgvProds.Columns("Producto").ReadOnly = True
        dgvProds.Columns("Precio").HeaderText = "Precio Base"

    End Sub

    ''' <summary>
    ''' Writes two files, the product catalog and the combo options, each through its own save
    ''' dialog. The thread culture is switched to en-US with "." decimals and no grouping, so the
    ''' prices formatted in ExportToCSV use a period, then set back to es-BO at the end.
    ''' </summary>
    Private Sub ButExportarCSV_Click(sender As Object, e As EventArgs) Handles butExportarCSV.Click

        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ""
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ""

        Dim saveFile As New SaveFileDialog()

        saveFile.Filter = "csv|*.csv"
        saveFile.ShowDialog()

        ' An empty FileName means the dialog was cancelled, and the whole export stops.
        If saveFile.FileName.ToString.Length > 0 Then
            ' Only undeleted products with HabilitadoPY set and a CodigoPY other than empty or '0'
            ' are exported. Tab, line feed and carriage return are stripped from Descripcion so
            ' every product stays on one CSV line.
            Dim tbl As DataTable = BD.ConsultaVer("TiposProductos.Descripcion as Sección, Productos.CodigoPY as SKU, Productos.Nombre , Precio,LinkFoto as Imagen,REPLACE(REPLACE(REPLACE(Productos.Descripcion,CHAR(9),''),CHAR(10),''),CHAR(13),'') as Descripcion", _
                                                                "Productos inner join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID ", _
                                                                "borrado = " & VariableGeneral.armarBolean(0) & _
                                                                " and HabilitadoPY = " & VariableGeneral.armarBolean(1) & _
                                                                " and  (Productos.CodigoPY<>'' and Productos.CodigoPY<>'0') ",
                                                                "TiposProductos.Orden,TiposProductos.Descripcion, Productos.Nombre ")
            ExportToCSV(tbl, saveFile.FileName)
        Else : Return
        End If

        saveFile = New SaveFileDialog()

        saveFile.Filter = "csv|*.csv"
        saveFile.ShowDialog()

        Dim prods As String = ""
        If saveFile.FileName.ToString.Length > 0 Then
            ' Option rows come from combos whose preparation has more than one choice (comodín),
            ' ordered by parent code and then preparation.
            Dim tblOpcional As DataTable = BD.ConsultaVer("Productos.CodigoPY AS SKU, Preparaciones.Concepto, Productos_1.Nombre, PreparacionesComodines.Precio, Productos_1.CodigoPY, cast(PreparacionesComodines.ModificaPrecio as int) as ModificaPrecio", _
                                                                    "((Productos INNER JOIN Preparaciones ON Productos.ID = Preparaciones.ParaProductoID) INNER JOIN PreparacionesComodines ON Preparaciones.PreparacionID = PreparacionesComodines.PreparacionID) INNER JOIN Productos AS Productos_1 ON PreparacionesComodines.DeProductoID = Productos_1.ID", _
                                                                    "Productos.borrado = " & VariableGeneral.armarBolean(0) & _
                                                                    " and Productos.HabilitadoPY = " & VariableGeneral.armarBolean(1) & _
                                                                    "  and Productos.esCombo  = " & VariableGeneral.armarBolean(1) & _
                                                                    " and  (Productos.CodigoPY<>'' and Productos.CodigoPY<>'0')" & _
                                                                    " and (select count(*) from PreparacionesComodines as p1 where p1.PreparacionID= Preparaciones.PreparacionID ) >1",
                                                                    "Productos.CodigoPY, Preparaciones.PreparacionID, Productos_1.Nombre ")
            ' Every option must have its own code. If any lacks one, the list is shown and the
            ' second file is not written.
            For i As Integer = 0 To tblOpcional.Rows.Count - 1
                If tblOpcional.Rows(i).Item("CodigoPY").ToString.Length = 0 Or tblOpcional.Rows(i).Item("CodigoPY").ToString = "0" Then
                    prods &= "EL opcional " & tblOpcional.Rows(i).Item("Nombre") & " del prod " & tblOpcional.Rows(i).Item("SKU") & " - no tiene codigo PY SKU" & vbCr
                End If
            Next
            If prods.Length > 0 Then
                MsgBox(prods)
                Exit Sub
            End If
            ExportToCSV(tblOpcional, saveFile.FileName)
        Else : Return
        End If

        MsgBox("Listo")

        ' Restores es-BO with comma decimals and period grouping, the culture the rest of the form
        ' formats with.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")

        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."


    End Sub

    ''' <summary>
    ''' Quotes a value only when it contains the separator, doubling any quote inside it. "a;b"
    ''' becomes "\"a;b\"", while a value with a quote but no separator is returned unchanged.
    ''' </summary>
    Function wrapValue(value As String, group As String, separator As String) As String
        If value.Contains(separator) Then
            If value.Contains(group) Then value = value.Replace(group, group & group)
            value = group & value & group
        End If
        Return value
    End Function

    ''' <summary>
    ''' Builds the whole file in memory, then writes it as UTF-16 (Encoding.Unicode). Every field,
    ''' headers included, is followed by ";", so each line ends with a separator. Returns False
    ''' after showing the error if anything throws.
    ''' </summary>
    Function ExportToCSV(dtable As DataTable, fileName As String) As Boolean
        ' FileMode.OpenOrCreate does not truncate, so deleting first keeps leftover bytes of an
        ' older, longer file from surviving.
        If File.Exists(fileName) Then File.Delete(fileName)
        Dim res As Boolean = True
        Try
            Dim sw As StringBuilder = New StringBuilder()
            Dim separator = ";"
            Dim group = """"
            Dim row = Environment.NewLine

            For Each col As DataColumn In dtable.Columns
                sw.Append(wrapValue(col.ColumnName, group, separator))
                sw.Append(separator)
            Next
            sw.Append(row)

            For Each dr As DataRow In dtable.Rows
                For Each col As DataColumn In dtable.Columns
                    If col.ColumnName = "Fecha" Then
                        ' Fecha values are written as dd/MM/yyyy through late-bound day, month and
                        ' year members.
                        Dim fechaVal As String = System.Convert.ToInt32(dr(col).day).ToString("00") & "/" & System.Convert.ToInt32(dr(col).month).ToString("00") & "/"
                        fechaVal &= dr(col).year
                        sw.Append(wrapValue(fechaVal, group, separator))
                        sw.Append(separator)
                    ElseIf col.ColumnName = "Precio" Then
                        ' A DBNull price fails this conversion and ends in the Catch. The
                        ' "######0.#" format keeps at most one decimal and always shows the units
                        ' digit: 12 gives "12", 12.46 gives "12.5" and 0 gives "0".
                        Dim Precio As Double = dr(col)
                        Dim PrecioStr As String = Precio.ToString("######0.#")
                        sw.Append(wrapValue(PrecioStr, group, separator))
                        sw.Append(separator)
                    ElseIf col.ColumnName = "Codigo_Control" Then
                        ' Codigo_Control is written raw, without quoting and without a following
                        ' separator.
                        sw.Append(dr(col).ToString)
                    Else
                        sw.Append(wrapValue(dr(col).ToString, group, separator))
                        sw.Append(separator)
                    End If
                Next
                sw.Append(row)
            Next

            Using sr As StreamWriter = New StreamWriter(New FileStream(fileName, FileMode.OpenOrCreate, FileAccess.ReadWrite), System.Text.Encoding.Unicode)
                sr.Write(sw.ToString())
            End Using

        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            res = False
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Opens the comparison form that matches the type name. The first one is shown modeless, the
    ''' other three modally.
    ''' </summary>
    Private Sub butComparar_Click(sender As Object, e As EventArgs) Handles butComparar.Click
        If txtNombre.Text.ToUpper = "RESTOMENU" Then
            Dim frm As New frmCheckProductosRestomenu
            frm.Show()
        ElseIf txtNombre.Text.ToUpper = "TAPEKE" Then
            Dim frm As New frmCheckProductosTapeke
            frm.ShowDialog()
        ElseIf txtNombre.Text.ToUpper = "PATIO" Then
            Dim frm As New frmCheckProductosPatio
            frm.ShowDialog()
        ElseIf txtNombre.Text.ToUpper = "PEDIDOS YA" Then
            Dim frm As New frmCheckProductosPedidosYa1()
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Checks an options CSV row by row against the database and collects the differences into one
    ''' message. Two initial questions decide whether prices are compared and whether each option is
    ''' looked up under its own parent product.
    ''' </summary>
    Private Sub butOpcinales_Click(sender As Object, e As EventArgs)

        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ""
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ""

        Dim porPrecio As Boolean = True
        Dim porOpc As Boolean = True

        Dim Mensa As MsgBoxResult = MsgBox("Desea verificar precios?", vbYesNo, " Precios ")
        If Mensa = MsgBoxResult.Yes Then
            porPrecio = True
        Else
            porPrecio = False
        End If

        Mensa = MsgBox("Desea verificar que esten los opcionales en su propio producto?", vbYesNo, " Opcionales ")
        If Mensa = MsgBoxResult.Yes Then
            porOpc = True
        Else
            porOpc = False
        End If

        'Leer el archivo
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.InitialDirectory = "My Documents:\"
        openFileDialog1.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True

        Dim Msge As String = ""
        Dim pFileName As String = ""


        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            pFileName = openFileDialog1.FileName

            ' Read with the system default code page. The first line is the header and the rest
            ' are data.
            Dim Lineas As List(Of String) = File.ReadAllLines(pFileName, System.Text.Encoding.Default).ToList

            Dim L As Integer = 0
            Dim indiceSKUProd As Integer = 0
            Dim indiceGroup As Integer = 0
            Dim indiceNombre As Integer = 0
            Dim indiceSku As Integer = 0
            Dim ItemIndice As Integer = 0
            Dim itemIndicePrecio As Integer = 0
            Dim ItemIndiceNombreProd As Integer = 0
            Dim indiceModificaPrecio As Integer = 0
            For Each linea As String In Lineas
                ' Column positions are found by exact header text. Any header not found leaves its
                ' index at 0, so that field is read from the first column.
                If L = 0 Then
                    Dim I As Integer = 0 'recorro la cabecerra buscando los indices
                    For Each pat As String In linea.Split(";")
                        If pat = "SKU Producto" Then
                            indiceSKUProd = I
                        End If
                        If pat = "Grupo de opciones" Then
                            indiceGroup = I
                        End If
                        If pat = "Nombre Opción" Then
                            indiceNombre = I
                        End If
                        If pat = "SKU" Then
                            indiceSku = I
                        End If
                        If pat = "Modifica precio" Then
                            indiceModificaPrecio = I
                        End If
                        If pat = "Nombre Producto" Then
                            ItemIndiceNombreProd = I
                        End If
                        If pat = "Precio" Then
                            itemIndicePrecio = I
                        End If
                        I += 1
                    Next
                Else
                    Dim items() As String = linea.Split(";")
                    Dim SKUProd As String = items(indiceSKUProd)
                    Dim Grupo As String = items(indiceGroup)
                    Dim Nombre As String = items(indiceNombre)
                    ' Converted with the en-US culture set above, so "12.5" parses as twelve and a
                    ' half.
                    Dim Precio As Double = items(itemIndicePrecio) 'detOpciones
                    Dim sku As String = items(indiceSku)
                    Dim ModificaPrecio As String = items(indiceModificaPrecio)
                    ' An index of 0 is treated as having no product-name column, so a name placed
                    ' in the first column is ignored.
                    Dim nombre_producto As String = If(ItemIndiceNombreProd = 0, "", items(ItemIndiceNombreProd))

                    ' Both codes are needed to look the option up. Otherwise the missing code is
                    ' reported, with the option's own code checked first.
                    If sku.Length > 0 And SKUProd.Length > 0 Then
                        Dim dt As DataTable
                        If porOpc Then
                            ' With porOpc, the option must exist as a choice of the combo whose
                            ' code is SKUProd. Without it, only a product with the option's code
                            ' is needed and its price is the constant '0'.
                            dt = BD.ConsultaVer("Productos.CodigoPY AS SKU, Preparaciones.Cantidad, Preparaciones.Concepto, Productos_1.Nombre, PreparacionesComodines.Precio, Productos_1.CodigoPY, modificaPrecio as Modifica_precio", _
                                                                        "((Productos INNER JOIN Preparaciones ON Productos.ID = Preparaciones.ParaProductoID) INNER JOIN PreparacionesComodines ON Preparaciones.PreparacionID = PreparacionesComodines.PreparacionID) INNER JOIN Productos AS Productos_1 ON PreparacionesComodines.DeProductoID = Productos_1.ID", _
                                                                        "Productos.borrado = " & VariableGeneral.armarBolean(0) & _
                                                                        " and  Productos.esCombo  = " & VariableGeneral.armarBolean(1) & _
                                                                        " and  (Productos.CodigoPY<>'' or Productos.CodigoPY<>'0')" & _
                                                                        " and (select count(*) from PreparacionesComodines as p1 where p1.PreparacionID= Preparaciones.PreparacionID ) >1" & _
                                                                        " and Productos.CodigoPY='" & SKUProd.Replace("'", "''") & "' and Productos_1.CodigoPY='" & sku.Replace("'", "''") & "'", _
                                                                        "Productos.CodigoPY, Preparaciones.Concepto, Productos_1.Nombre ")
                        Else
                            dt = BD.ConsultaVer("Productos.CodigoPY  ,  Productos.Nombre, '0' as Precio,  0 as   Modifica_precio", _
                                                                        "Productos ", _
                                                                        "Productos.borrado = " & VariableGeneral.armarBolean(0) & _
                                                                        "  and Productos.CodigoPY='" & sku.Replace("'", "''") & "' ",
                                                                        "Productos.CodigoPY,  Nombre ")
                        End If

                        ' No match reports the option as missing. When the file has no
                        ' product-name column, the parent name is looked up by its code. Several
                        ' matches are skipped as ambiguous. Exactly one match is price-checked
                        ' when requested.
                        If dt.Rows.Count = 0 Then
                            If porOpc Then
                                Msge &= "No existe el opcional: " & sku & " - " & Nombre & " para el producto " & SKUProd & " " & If(nombre_producto = "", BD.ConsultaVer("nombre", "productos", "codigoPY='" & SKUProd.Replace("'", "''") & "'").Rows(0).Item(0), nombre_producto) & vbCr
                            Else
                                Msge &= "No existe el opcional: " & sku & " - " & Nombre & vbCr
                            End If
                        ElseIf dt.Rows.Count > 1 Then
                            Continue For
                        Else
                            If porPrecio Then
                                Dim pr As Double = dt.Rows(0).Item("Precio")
                                If Precio <> pr Then
                                    Msge &= "Precios diferentes: " & sku & " " & Nombre & " - precio:" & Precio & " vs " & pr & " para el producto " & SKUProd & " " & nombre_producto & vbCr
                                End If
                            End If
                        End If
                    Else
                        If sku.Length = 0 Then
                            Msge &= "Este opcional no tiene SKU: " & Nombre & " para el prod " & If(SKUProd = "", "(PROD SIN SKU)", SKUProd) & " " & nombre_producto & vbCr
                        ElseIf SKUProd.Length = 0 Then
                            Msge &= "Este producto no tiene SKU: " & nombre_producto & vbCr
                        End If
                    End If
                End If
                L += 1
            Next
            ' The report is also copied to the clipboard, which is what the closing message refers
            ' to.
            If Msge.Length > 0 Then
                MsgBox(Msge)
                Clipboard.Clear()
                Clipboard.SetText(Msge)
                MsgBox("Termino, con errores, resultado en Ctl + V")
            Else
                MsgBox("Productos okay")
            End If

        End If

        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")

        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
    End Sub

    ''' <summary>
    ''' After confirmation, empties the three DeliveryApp tables. "1=1" matches every row, and the
    ''' detail tables are cleared before DeliveryApp.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim mensaje As MsgBoxResult = MsgBox("Desea eliminar todos los pedidos de las tablas intermedias?", vbYesNo, " Eliminar ")
        If mensaje = MsgBoxResult.Yes Then
            BD.ConsultaEliminar("DeliveryApp_Detalle_Combo", "1=1")
            BD.ConsultaEliminar("DeliveryApp_detalle", "1=1")
            BD.ConsultaEliminar("DeliveryApp", "1=1")
            MsgBox("Listo")
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on CheckedChanged. The base-price option only makes sense while
    ''' consolidating, so it is shown only then.
    ''' </summary>
    Private Sub chbConsolidarSuc_VisibleChanged(sender As Object, e As EventArgs) Handles chbConsolidarSuc.CheckedChanged
        If chbConsolidarSuc.Checked Then
            chbConsolidarPrecioBase.Visible = True
        Else
            chbConsolidarPrecioBase.Visible = False
        End If
    End Sub

    Private _inicioInterno As Boolean

    ''' <summary>
    ''' Grid source set by LoadGrid. Guardar and the radio buttons change its DefaultView filter.
    ''' </summary>
    Private dt As DataTable

    ''' <summary>
    ''' Shared by the three radio buttons. Before LoadGrid, dt is Nothing and nothing happens. The
    ''' neither-checked case shows every row through "1 = 1".
    ''' </summary>
    Private Sub Todos_CheckedChanged(sender As Object, e As EventArgs) Handles Todos.CheckedChanged, rbDesh.CheckedChanged, rbHab.CheckedChanged
        If dt Is Nothing Then
            Exit Sub
        Else
            If rbHab.Checked = True Then
                dt.DefaultView.RowFilter = "Habilitado = true"
            ElseIf rbDesh.Checked = True Then
                dt.DefaultView.RowFilter = "Habilitado = false"
            Else
                dt.DefaultView.RowFilter = "1 = 1"
            End If
        End If
    End Sub

    Private Sub lblTipoPedidosYa_DoubleClick(sender As Object, e As EventArgs) Handles lblTipoPedidosYa.DoubleClick
        ' An empty answer, including a cancelled box, leaves the table untouched. Otherwise the
        ' "2=2" condition writes the ClientID to every row.
        Dim cli As String = InputBox("ClienteID de Pedidos Ya?", , "")
        If cli.Length > 0 Then
            BD.ConsultaModificar("CredencialesPedidosYa", "ClientID='" & cli.Replace("'", "''") & "'", "2=2")
            MsgBox("Actualizado!")
        End If
    End Sub
End Class
