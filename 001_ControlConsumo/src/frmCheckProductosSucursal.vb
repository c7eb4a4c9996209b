' Compares the product list in a chosen branch's database with the local product list, and keeps
' the local list editable. InvokeService configures a BD_SQL connection from the ctlAlmacenes
' record for _almacenId and loads the branch products into dgvProdsSuc. It then calls
' LoadGridProds to fill dgvProductos from the global BD and marks each branch row as existing
' locally or not. The editing handlers reload the local grid using butProd as the enabled-only
' flag. Button2 re-saves every non-deleted local product after confirmation.
Imports ControlConsumoLib
Public Class frmCheckProductosSucursal

    ''' <summary>
    ''' Must be set by the caller before InvokeService runs; it selects which warehouse record
    ''' supplies the connection SQLs.
    ''' </summary>
    Public _almacenId As Integer = 0
    Dim filterManager As DgvFilterPopup.DgvFilterManager
    Dim filterManager2 As DgvFilterPopup.DgvFilterManager
    ''' <summary>
    ''' Passed as the Boolean SoloHabilitados on reloads, so 0 becomes False and 1 becomes True.
    ''' </summary>
    Dim butProd As Integer = 0
#Region "Al inicio"

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        butProd = 1
        InvokeService(False)
    End Sub

    Public Sub InvokeService(ByVal SoloHabilitados As Boolean)
        Try
            Dim _BD_SQL As New BD_SQL
            Dim cAlmacen As New ctlAlmacenes
            cAlmacen.SetAlmacenID(_almacenId)
            ' The branch grid reads through this connection, while LoadGridProds uses the global
            ' BD.
            _BD_SQL.setSQLs(cAlmacen.devolverSQLs)

            Dim cProductos As New ctlProductos
            Dim re As String = ""
            With _BD_SQL
                ' Nothing is queried unless the connection test succeeds; otherwise only a message
                ' box is shown.
                If .testConectar(re) Then
                    If SoloHabilitados Then
                        ' Habilitado is selected a second time as Existe so the grid has a Boolean
                        ' column that the comparison loop below can overwrite.
                        dgvProdsSuc.DataSource = _BD_SQL.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.Codigo, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado,Productos.Habilitado as Existe", "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "Habilitado=" & VariableGeneral.armarBolean(1) & " and borrado=" & VariableGeneral.armarBolean(0), "TiposProductos.Descripcion,Nombre")
                    Else
                        dgvProdsSuc.DataSource = _BD_SQL.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.Codigo, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado,Productos.Habilitado as Existe", "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "borrado=" & VariableGeneral.armarBolean(0), "TiposProductos.Descripcion,Nombre")
                    End If

                    dgvProdsSuc.Columns("ID").Visible = False
                    dgvProdsSuc.Columns("Producto").Width = 270
                    ' With this pattern, 1234.56 displays as "1,234.6".
                    dgvProdsSuc.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"
                    ' The local grid has to be loaded first, because the loop below reads the rows
                    ' of dgvProductos.
                    LoadGridProds(SoloHabilitados)
                    For i As Integer = 0 To dgvProdsSuc.RowCount - 1
                        Dim Exis As Boolean = False
                        For Each row In dgvProductos.Rows
                            ' The match is on upper-cased product name only, not on ID or Codigo,
                            ' so "Coca Cola" in the branch matches "COCA COLA" locally.
                            If dgvProdsSuc.Rows(i).Cells("Producto").Value.ToString.ToUpper = row.Cells("Producto").Value.ToString.ToUpper Then
                                Exis = True
                                Exit For
                            End If
                        Next
                        dgvProdsSuc.Rows(i).Cells("Existe").Value = Exis
                    Next
                Else
                    MsgBox("No pudo conectarse")
                End If
            End With
        Catch ex As Exception
            ' Failures from the connection, the queries or column access are shown in TextBox1,
            ' not in a dialog.
            TextBox1.Text = "Error: " & ex.Message
        End Try
    End Sub

    Private Sub frmCheckProductosRestoDelivery_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' ServicePointManager is process-wide, so this protocol setting applies to every later
            ' .NET network call in the application, not just this form.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.BackColor = PropiedadesGenerales.ColorFondo


        ' A filter manager is attached to each grid so both grids can be filtered independently.
        filterManager = New DgvFilterPopup.DgvFilterManager(dgvProdsSuc)
        filterManager.ActivateAllFilters(False)
        filterManager2 = New DgvFilterPopup.DgvFilterManager(dgvProductos)

        filterManager2.ActivateAllFilters(False)

        _loading = False
    End Sub
#End Region


    Private Sub DataGridView2_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvProductos.CellMouseDoubleClick
        Modificar()
    End Sub
    ''' <summary>
    ''' Starts as True and is cleared only at the end of the Load handler.
    ''' </summary>
    Dim _loading As Boolean = True

    ''' <summary>
    ''' Uses the same columns as the branch query, except Existe, so both grids share their column
    ''' names.
    ''' </summary>
    Sub LoadGridProds(ByVal SoloHabilitados As Boolean)
        If SoloHabilitados Then
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.Codigo, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado", "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "Habilitado=" & VariableGeneral.armarBolean(1) & " and borrado=" & VariableGeneral.armarBolean(0), "TiposProductos.Descripcion,Nombre")
        Else
            dgvProductos.DataSource = BD.ConsultaVer("Productos.ID,TiposProductos.Descripcion as Categoria,Productos.Codigo, Productos.Nombre as Producto, Productos.Precio, Productos.Habilitado", "Productos INNER JOIN TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID", "borrado=" & VariableGeneral.armarBolean(0), "TiposProductos.Descripcion,Nombre")
        End If

        dgvProductos.Columns("ID").Visible = False
        dgvProductos.Columns("Producto").Width = 270
        dgvProductos.Columns("Precio").DefaultCellStyle.Format = "###,###,###.#"
    End Sub
    Sub Modificar()
        Try
            If dgvProductos.CurrentRow Is Nothing Then Exit Sub
            Dim i As Integer = dgvProductos.CurrentRow.Index
            ' The column index is kept so the same cell can be reselected after the grid is
            ' reloaded.
            Dim j As Integer = dgvProductos.CurrentCell.ColumnIndex
            If i >= 0 Then
                Dim _frmEntProductos As New frmEntProductos
                _frmEntProductos.Text = "Modificar Productos"
                ' The editor gets the hidden ID column value, with user type and waiter IDs fixed
                ' at 1.
                _frmEntProductos.CargarDatos(dgvProductos.Rows(i).Cells("ID").Value, False)
                _frmEntProductos._tipoUsuarioId = 1
                _frmEntProductos._MeseroId = 1

                _frmEntProductos.ShowDialog()
                ' The grid is reloaded only when the editor closes with OK.
                If _frmEntProductos.DialogResult = Windows.Forms.DialogResult.OK Then
                    LoadGridProds(butProd)
                End If
                ' Reselects by row index, not by ID; if the reloaded grid has fewer rows, the
                ' exception goes to the empty Catch.
                dgvProductos.CurrentCell = dgvProductos.Rows(i).Cells(j)
            Else
                MsgBox("Seleccione alguna celda")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub butProductos_Click(sender As Object, e As EventArgs) Handles butProductos.Click
        Dim _frmEntProductos As New frmEntProductos
        ' CargarDatos gets 0 in place of an existing ID. The grid is reloaded after the dialog
        ' whatever its result.
        _frmEntProductos.CargarDatos(0, False)
        _frmEntProductos._tipoUsuarioId = 1
        _frmEntProductos._MeseroId = 1
        _frmEntProductos.Text = "Insertar Productos"
        _frmEntProductos.ShowDialog()
        Dim c As New ctlProductos
        LoadGridProds(butProd)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim msg As MsgBoxResult = MsgBox("Desea seguir?  Esto afectara a todas las sucursales externas que tenga Usuario definido.", MsgBoxStyle.YesNo, " Sync ")
        If msg = MsgBoxResult.Yes Then
            ' This overload takes a complete SELECT statement rather than separate column, table,
            ' filter and order parts.
            Dim dtProds As DataTable = BD.ConsultaVer("select Id from Productos where borrado=" & VariableGeneral.armarBolean(0))
            For i As Integer = 0 To dtProds.Rows.Count - 1
                Dim cProds As New ctlProductos
                cProds.SetProductoID(dtProds.Rows(i).Item(0))
                Dim clsProds As clsProductos = cProds.LlenarClase()
                ' Each product's loaded values are passed straight back. The exceptions are the
                ' sixth argument, fixed at 0, the argument after _ICE_Porcentual, passed as
                ' Nothing, and the literal True flags.
                cProds.Save(clsProds._Nombre, clsProds._Descripcion, clsProds._Precio, clsProds._FechaModificacionPrecio, clsProds._Costo, 0, clsProds._CantidadML, clsProds._tienePreparacion, clsProds._Habilitado, clsProds._TipoProductoID, clsProds._ConRecipienteLlevar, clsProds._esCombo, clsProds._esPorPeso, clsProds._CategoriaProduccionID, clsProds._codigo, clsProds._EscogePersonal, clsProds._CantidadPaquete, clsProds._DiasUtiles, clsProds._CantidadMinima, clsProds._Comision, clsProds._Presentacion, clsProds._UnidadContenido, clsProds._Grupo, clsProds._GrupoCantidad, clsProds._Borrado, clsProds._Orden, clsProds._CostoBruto, clsProds._CantidadMaxima, clsProds._codigoPY, clsProds._Tiempo, clsProds._ICE_Fijo, clsProds._ICE_Porcentual, Nothing, clsProds._LinkFoto, clsProds._HabilitadoPY, clsProds._ExtraEnMesaID, clsProds._ExtraParaLlevarID, clsProds._CodigoSIN1, clsProds._UnidadSIN, clsProds._ActividadSIN1, True, clsProds._Nombre, True, clsProds._manejaSerie, clsProds._manejaImei)
                ' Shows progress in the title bar, for example "3 de 120".
                Me.Text = i + 1 & " de " & dtProds.Rows.Count
            Next
            MsgBox("Termino")
        Else
            Exit Sub
        End If
    End Sub

End Class
