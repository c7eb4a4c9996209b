' Records stock transfers between two warehouses: the user picks a source and a destination
' warehouse, enters quantities per product in a grid, and saving writes a transfer header plus one
' detail row per non-zero quantity. The two warehouse combos set the shared flags _EntradaInterno
' and _salidaInterno, which decide whose stock fills the grid and whether the projected stock goes
' down or up. When the destination has a reachable database, saving can also write a mirror
' transfer there. Otherwise saving may export an XML file, which the XML import in the same form
' can read back. Callers are expected to set _meseroID and _TipoUsuarioID, then call CargarDatos
' before the form loads, because the grid only reacts to edits once the Load handler clears
' _loading.
Imports ControlConsumoLib

''' <summary>
''' Form for entering or viewing one transfer; the caption decides the mode, with captions starting
''' with "Insertar" editable and any other caption read-only.
''' </summary>
Public Class frmEntTraspasos
    Inherits FrmAHeredarEnt2

    Private ReadOnly ctlTras As New ctlTraspasos()
    Private ReadOnly ctlProd As New ctlProductos()
    Private ReadOnly ctlMes As New ctlMeseros()
    Private ReadOnly ctlDet As New ctlDetallesTraspasos()
    ''' <summary>
    ''' Id of the logged-in user; saving prepends that user's name to the observation, and the
    ''' report and remote-save calls pass it on.
    ''' </summary>
    Public _meseroID As Integer = 0
    ''' <summary>
    ''' User type; it decides which warehouses fill the combos in CargarDatos and whether cost and
    ''' stock columns are shown in cargarGrilla.
    ''' </summary>
    Public _TipoUsuarioID As Integer = 0
    Dim entrante As Boolean = False
    ''' <summary>
    ''' Label passed to the printed reports; only the delivery-note branch of Guardar replaces this
    ''' default before printing.
    ''' </summary>
    Dim Traspaso As String = "ENTRANTE"
    ''' <summary>
    ''' Set only for one configured style when the destination changes, and appended to the
    ''' destination name on that style's report.
    ''' </summary>
    Dim Placa As String = ""
    ''' <summary>
    ''' True when the source warehouse (cboAlmacen) is internal; it is set in
    ''' cboAlmacen_SelectedValueChanged.
    ''' </summary>
    Dim _EntradaInterno As Boolean = True
    ''' <summary>
    ''' True when the destination warehouse (cboAlmacen2) is internal; it is set in
    ''' cboAlmacen2_SelectedValueChanged.
    ''' </summary>
    Dim _salidaInterno As Boolean = True
    ''' <summary>
    ''' Table behind the grid, rebuilt by cargarGrilla; the search boxes filter its DefaultView,
    ''' which also limits which rows the grid exposes to the save loops.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Stays True until the end of the Load handler so that grid population before and during load
    ''' does not run the quantity recalculation in CellValueChanged.
    ''' </summary>
    Dim _loading As Boolean = True
#Region "Eventos Propios"
    'sobre escribo la funcion de guardar para evitar que accidentalmente borre estos datos. punteandolo
    Public Overrides Sub Guardar()
        ' Every validation below exits without saving; the same-warehouse and last-adjustment
        ' checks exit before the button is enabled again.
        Try
            butGuardar.Enabled = False
            ' Same check as the grid edit handlers, repeated here because the combos can still be
            ' changed before any cell is edited.
            If cboAlmacen.SelectedValue = cboAlmacen2.SelectedValue Then
                MsgBox("El almacen de entrada no puede ser el mismo que el de salida")
                Exit Sub
            End If
            Dim ctla As New ctlAjustes
            ' A transfer may not be dated before the latest inventory adjustment; when no
            ' adjustment exists the date check is skipped entirely.
            Dim lastDate As Date = ctla.getLastDate()
            If lastDate = Nothing Then
                ' no es seguro,le da lo mismo.
            Else
                If dtpFecha.Value < lastDate Then
                    MsgBox("No puede hacer un traspaso en una fecha anterior por que ya hay un ajuste de inventario despues de la fecha " & lastDate)
                    Exit Sub
                End If
            End If
            ' Checks every visible row before anything is written, so one bad quantity stops the
            ' whole save instead of leaving a partial transfer.
            Dim i = 0
            Do While i < DataGridView1.RowCount
                ' Moving the current cell through each row ends any edit still open, so the
                ' quantity read next is the committed cell value.
                Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(i).Cells(1)
                Dim cantidad As Double
                If Double.TryParse(NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), cantidad) Then
                    ' Quantities above 999999999 are refused; for example 999999999 passes and
                    ' 1000000000 stops the save naming the product.
                    If cantidad > 999999999 Then
                        MsgBox("Por favor, ingrese un número válido para la cantidad de " & DataGridView1.Rows(i).Cells("Nombre").Value)
                        Exit Sub
                    End If
                Else
                    MsgBox("Por favor, ingrese un número válido para la cantidad de " & DataGridView1.Rows(i).Cells("Nombre").Value)
                    Exit Sub
                End If
                i = i + 1
            Loop

            ' In automated mode the source has to be an internal warehouse and the destination
            ' database has to answer before anything is saved locally, so a mirror transfer is not
            ' left half done.
            If chbAutomatizar.Checked Then
                Dim api As New ctlAlmacenes()
                api.SetAlmacenID(cboAlmacen.SelectedValue)
                Dim ca As clsAlmacenes = api.LlenarClase1()
                'confirmamos q el origen es interno
                If ca._Interno = False Then
                    MsgBox("'DE Almacen' no puede ser externo")
                    butGuardar.Enabled = True
                    Exit Sub
                End If

                Dim sqlr As New BD_SQL()
                Dim api1 As New ctlAlmacenes()
                Dim asc As Boolean
                api1.SetAlmacenID(cboAlmacen2.SelectedValue)
                ' The destination warehouse supplies the connection settings; testConectar is used
                ' only as a reachability check here, and the connection is opened again after the
                ' local save.
                sqlr.setSQLs(api1.devolverSQLs())
                asc = sqlr.testConectar("")
                If asc = True Then
                    'ok
                Else
                    MsgBox("No se puede conectar a la sucursal, verifique q ambos equipos esten conectados y dele guardar de nuevo")
                    butGuardar.Enabled = True
                    Exit Sub
                End If
            End If

            ' The dirty flag is cleared before the insert checks, so it stays cleared even when
            ' one of the selection checks below exits.
            is_Dirty = False
            ' Only new transfers are saved; in view mode Guardar stops after the validations
            ' above.
            If Text.Substring(0, 8) = "Insertar" Then
                If cboAlmacen.SelectedValue = 0 Then
                    MsgBox("Por favor seleccione almacen inicial")
                    butGuardar.Enabled = True
                    Exit Sub
                End If
                If cboAlmacen2.SelectedValue = 0 Then
                    MsgBox("Por favor seleccione almacen final")
                    butGuardar.Enabled = True
                    Exit Sub
                End If
                If cboMeseroID.SelectedValue = 0 Then
                    MsgBox("Por favor seleccione personal de entrega")
                    butGuardar.Enabled = True
                    Exit Sub
                End If
                ' Resets any search filter to one matching every name, because the save loops walk
                ' grid rows and rows hidden by a filter would otherwise be left out of the
                ' transfer.
                dt.DefaultView.RowFilter = "Nombre like '%%'"
                ' The user's name is prefixed onto the observation before saving, so the stored
                ' comment shows who entered the transfer.
                If _meseroID <> 0 Then
                    Dim ct As New ctlMeseros()
                    ct.SetMeseroID(_meseroID)
                    txtObservacion.Text = ct.devolverNombre() & " - " & txtObservacion.Text
                End If
                Dim totalitems As Double = 0
                ' Saves the local header; the last argument is Nothing here, while the mirror save
                ' below passes the remote connection in that position.
                ctlTras.GuardarTraspaso(dtpFecha.Value, txtObservacion.Text, cboAlmacen.SelectedValue, cboAlmacen2.SelectedValue, cboMeseroID.SelectedValue, _meseroID, Nothing)
                ' A zero id after saving is treated as a failed insert; the user can retry because
                ' the button is enabled again.
                If ctlTras.GetTraspasoID = 0 Then
                    MsgBox("Algo guardo mal, revise el comentario e intente de nuevo")
                    butGuardar.Enabled = True
                    Exit Sub
                Else
                    butGuardar.Enabled = False

                    ' Plain-text summary used as the email body: a title line, a tab-separated
                    ' header, then one line per transferred product.
                    Dim mensajetraspaso As String = "      Traspaso del almacen " & cboAlmacen.Text & " hacia el almacen " & cboAlmacen2.Text & vbCrLf & vbCrLf & vbCrLf
                    mensajetraspaso = mensajetraspaso & vbCrLf & "Traspaso " & Chr(9) & " " & Chr(9) & "   Present." & Chr(9) & " " & Chr(9) & "          Costo " & Chr(9) & "   CostoTotal  " & Chr(9) & " " & Chr(9) & " Producto  " & Chr(9) & " " & Chr(9) & "                    Obs." & vbCrLf
                    Dim total As Double = 0
                    'guardamos la info localmente
                    i = 0
                    ' Second pass over the rows, now writing details; rows whose quantity is null
                    ' or zero are skipped and produce no detail line.
                    Do While i < DataGridView1.RowCount
                        If IsDBNull(DataGridView1.Rows(i).Cells("CantidadAjustada").Value) Then
                        Else

                            If NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0) = 0 Then
                                'nada q hacer, sigo
                            Else
                                ' The detail id is set to 0 before each row, so every row is saved
                                ' with a zeroed id and not the id of the row saved before it.
                                ctlDet.SetDetalleTraspasoID(0)
                                Dim comobia As Double = 0
                                ' CantidadFinal takes the projected stock from cantActual when the
                                ' user edited the row, otherwise the unchanged enStock value.
                                If IsDBNull(DataGridView1.Rows(i).Cells("cantActual").Value) = True Then
                                    'Todo queda igual
                                    DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("enStock").Value
                                Else
                                    'Modifico segun cant en stock actual
                                    DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("cantActual").Value
                                End If
                                ' Saves the detail against the header just created, passing
                                ' quantity, observation, product id, final and current stock, cost
                                ' and both warehouse ids.
                                ctlDet.GuardarDetalleTraspaso(NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, -999), NZ(DataGridView1.Rows(i).Cells("Observacion").Value, ""), ctlTras.GetTraspasoID, DataGridView1.Rows(i).Cells("ID").Value, NZ(DataGridView1.Rows(i).Cells("CantidadFinal").Value, 0), NZ(DataGridView1.Rows(i).Cells("enStock").Value, 0), True, NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), cboAlmacen.SelectedValue, cboAlmacen2.SelectedValue, 0, False, Nothing)
                                ' Item count read after each saved row; the value after the last
                                ' row is compared with the remote count at the end of the
                                ' automated path.
                                totalitems = ctlTras.verificarCantItems(Nothing)
                                ' When goods come from an external source into an internal
                                ' destination and the row has a positive cost, that cost is
                                ' written to the product.
                                If Not _EntradaInterno And _salidaInterno And (NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0) > 0) And (Not IsDBNull(DataGridView1.Rows(i).Cells("Costo").Value)) Then
                                    ctlProd.SetProductoID(DataGridView1.Rows(i).Cells("ID").Value)
                                    ctlProd.modificarCosto(NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0))
                                End If
                                mensajetraspaso = mensajetraspaso & Math.Round(NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, -999), 2) & Chr(9) & "|" & Chr(9) & NZ(DataGridView1.Rows(i).Cells("Presentacion").Value, "").PadRight(20, " "c) & Chr(9) & "|" & Chr(9) & Math.Round(NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), 2) & " Bs " & Chr(9) & "|" & Chr(9) & Math.Round((NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0) * NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0)), 2) & " Bs " & Chr(9) & "|" & Chr(9) & NZ(DataGridView1.Rows(i).Cells("Nombre").Value, "").PadRight(50, " "c) & Chr(9) & "|" & Chr(9) & NZ(DataGridView1.Rows(i).Cells("Observacion").Value, "") & vbCrLf
                                ' Each line total is rounded to a whole number before summing,
                                ' using Math.Round's default banker's rounding: cost 2.5 times
                                ' quantity 3 gives 7.5 which becomes 8, while 2.5 times 1 gives
                                ' 2.5 which becomes 2.
                                total = total + Math.Round(NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0) * NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0))
                            End If
                        End If
                        i = i + 1
                    Loop

                    ' Printing happens after the details exist, so the report sees the saved
                    ' transfer id and its rows.
                    If chbImprimir.Checked Then
                        ImprimirReporteTraspaso()
                    End If
                    Dim mailTo As String

                    ' Only one configured style gets the total line and the email, and the email
                    ' is sent only when at least one address is configured.
                    If (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Dalnenix_Hamburguesas) Then
                        mensajetraspaso = mensajetraspaso & vbCrLf
                        mensajetraspaso = mensajetraspaso & "MONTO TOTAL DEL TRASPASO  :              " & Math.Round(total, 1) & " Bs " & vbCrLf

                        Dim ctlc As New ctlConfiguraciones()
                        mailTo = ctlc.devolverEmails()
                        If mailTo.Length > 0 Then
                            'mandar el mail.
                            SendemailTraspaso(mensajetraspaso)
                        End If
                    End If

                    ' Mirror save on the destination database; the connection is tested again
                    ' because time has passed since the first check.
                    If chbAutomatizar.Checked Then
                        Dim sqlr As New BD_SQL()
                        Dim api1 As New ctlAlmacenes()
                        Dim asc As Boolean
                        api1.SetAlmacenID(cboAlmacen2.SelectedValue)
                        sqlr.setSQLs(api1.devolverSQLs())
                        asc = sqlr.testConectar("")
                        If asc = True Then
                            'dejo de usar el TraspasoID y el DetTraspasoID
                            Dim almacenEnDestino As Integer = api1.getIDporNombreAlmacen(cboAlmacen.Text, sqlr)
                            Dim almacen2EnDestino As Integer = api1.getIDporNombreAlmacen(cboAlmacen2.Text, sqlr)
                            If almacenEnDestino = 0 Then
                                MsgBox("No existe el almacen " & cboAlmacen.Text & " en el sistema de destino" & vbCr & "No se realizara el incremento automatico.")
                                Exit Sub
                            End If
                            If almacen2EnDestino = 0 Then
                                MsgBox("No existe el almacen " & cboAlmacen2.Text & " en el sistema de destino" & vbCr & "No se realizara el incremento automatico.")
                                Exit Sub
                            End If
                            ' The header id is reset so the remote save creates a new header
                            ' instead of reusing the local id.
                            ctlTras.SetTraspasoID(0)
                            ctlTras.GuardarTraspaso(dtpFecha.Value, "Trasp. Automatizado - " & txtObservacion.Text, almacenEnDestino, almacen2EnDestino, _meseroID, cboMeseroID.SelectedValue, sqlr)
                            i = 0
                            Do While i < DataGridView1.RowCount
                                If IsDBNull(DataGridView1.Rows(i).Cells("CantidadAjustada").Value) Then
                                Else
                                    If NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0) = 0 Then
                                        'nada q hacer, sigo
                                    Else
                                        ctlDet.SetDetalleTraspasoID(0)
                                        Dim comobia As Double = 0
                                        If IsDBNull(DataGridView1.Rows(i).Cells("cantActual").Value) = True Then
                                            'Todo queda igual
                                            DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("enStock").Value
                                        Else
                                            'Modifico segun cant en stock actual
                                            DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("cantActual").Value
                                        End If
                                        ' Passed as the last flag before the connection to the
                                        ' remote detail save; it is True only when the style
                                        ' setting equals 550.
                                        Dim modificar As Boolean = False
                                        If ConfigRennelor.configuration.gStyleBoliches1 = 550 Then
                                            modificar = True
                                        End If

                                        ' Unlike the local save, this call passes the product name
                                        ' where the observation went, plus the sale price and the
                                        ' flag computed above.
                                        ctlDet.GuardarDetalleTraspaso(NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, -999), NZ(DataGridView1.Rows(i).Cells("Nombre").Value, ""), ctlTras.GetTraspasoID, DataGridView1.Rows(i).Cells("ID").Value, NZ(DataGridView1.Rows(i).Cells("CantidadFinal").Value, 0), NZ(DataGridView1.Rows(i).Cells("enStock").Value, 0), True, NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), almacenEnDestino, almacen2EnDestino, NZ(DataGridView1.Rows(i).Cells("Precio").Value, 0), modificar, sqlr)

                                    End If
                                End If
                                i = i + 1
                            Loop
                            Dim itemstrasp As Double

                            itemstrasp = ctlTras.verificarCantItems(sqlr)
                            ' The item count of the local transfer is compared with the remote
                            ' one; any difference only warns, and nothing is rolled back.
                            If totalitems <> itemstrasp Then
                                MsgBox("No se traspasaron todos los items, debe revisar a mano en la sucursal")
                            End If
                        Else
                            MsgBox("No se pudo conectar al almacen, tienen que meter a mano en la otra sucursal. se creara el archivo de salida")
                            ' The XML file is written only when CheckBox1 is unchecked and the
                            ' destination is not internal, so another site can import the
                            ' quantities by hand.
                            If CheckBox1.Checked = False Then
                                If _salidaInterno = False Then
                                    'de ser un almacen no interno, crear un archivo xml.
                                    CrearXML()
                                End If
                            End If
                        End If
                    Else
                        If CheckBox1.Checked = False Then
                            If _salidaInterno = False Then
                                'de ser un almacen no interno, crear un archivo xml.
                                CrearXML()
                            End If
                        End If
                    End If
                End If

                'nota de entrega
                If (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.SolmeBex) Then
                    Dim flecha As Boolean = False
                    If _EntradaInterno And _salidaInterno Then
                        flecha = False
                        Traspaso = "SALIENTE"
                    ElseIf (Not _EntradaInterno) And _salidaInterno Then

                        flecha = True
                        Traspaso = "ENTRANDO"
                    ElseIf (_EntradaInterno) And (Not _salidaInterno) Then
                        flecha = False
                        Traspaso = "SALIENTE"
                    End If
                    Dim frmi As New FrmInforme()
                    ctlMes.SetMeseroID(_meseroID)
                    frmi.rptNotaSalidaTraspaso(ctlTras.GetTraspasoID(), ctlMes.devolverNombre(), txtObservacion.Text, dtpFecha.Value, Traspaso, cboMeseroID.Text, cboAlmacen.Text, flecha, cboAlmacen.SelectedValue, cboAlmacen2.Text)
                    frmi.ShowDialog()
                End If


                ' Returns OK to the caller only after a successful insert; every early exit leaves
                ' the form open.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The text passed in as ToEmail is the summary built in Guardar, and it is the first argument
    ''' to SendEmail. The subject uses the configured description, or the branch name when the
    ''' description is empty. Sending errors are shown rather than rethrown, so a failed email does
    ''' not undo the saved transfer.
    ''' </summary>
    Sub SendemailTraspaso(ByVal ToEmail As String)
        Try
            Dim ctlc As New ctlConfiguraciones()
            ImprimiendoComandas.SendEmail(ToEmail, "Welravio - Traspaso de Productos " & ArmarFecha(Now) & " - " & If(ctlc.devolverDescripcion.ToString.Length = 0, ctlc.devolverSucursal(), ctlc.devolverDescripcion()), False, True, True)
        Catch ex As Exception
            MsgBox("No mando el email. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the non-zero rows to an XML file whose layout matches what the XML import reads
    ''' back. The suggested name is the database file name without its .tt or .mdb extension,
    ''' followed by the current date.
    ''' </summary>
    Sub CrearXML()
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "XML Format|*.xml"
        dlg.Title = "Guardar el traspaso"
        dlg.FileName = ConfigRennelor.configuration.db_file.Replace(".tt", "").Replace(".mdb", "") & "_" & ControlConsumoLib.VariableGeneral.armarSoloLaFechaMDA(Now) & ".xml"

        dlg.ShowDialog()

        ' The writer uses the path from the dialog; one Table element wraps one Product element
        ' for each row exported.
        Dim writer As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(dlg.FileName, System.Text.Encoding.UTF8)
        writer.WriteStartDocument(True)
        writer.Formatting = System.Xml.Formatting.Indented
        writer.Indentation = 2

        writer.WriteStartElement("Table")

        Dim i = 0
        Do While i < DataGridView1.RowCount
            ' Same skip rule as the save loops: rows whose quantity is null or zero are not
            ' exported.
            If IsDBNull(DataGridView1.Rows(i).Cells("CantidadAjustada").Value) Then
            Else
                If NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0) = 0 Then
                    'nada q hacer, sigo
                Else
                    ctlDet.SetDetalleTraspasoID(0)
                    Dim comobia As Double = 0
                    If IsDBNull(DataGridView1.Rows(i).Cells("cantActual").Value) = True Then
                        'Todo queda igual
                        DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("enStock").Value
                    Else
                        'Modifico segun cant en stock actual
                        DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("cantActual").Value
                    End If
                    ' The value named produId is read from the Costo column and is written as the
                    ' product cost.
                    Dim produId As String = NZ(DataGridView1.Rows(i).Cells("Costo").Value, "")
                    createNode(NZ(DataGridView1.Rows(i).Cells("Nombre").Value, ""), NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, -999), produId.ToString(), writer)
                End If
            End If
            i = i + 1
        Loop


        writer.WriteEndElement()
        ' Write the XML to file and close the writer.
        writer.WriteEndDocument()
        writer.Close()


    End Sub

    ''' <summary>
    ''' Writes one Product element with name, quantity and cost children, in that order; the
    ''' importer applies a product when it reaches the cost element, so this order matters.
    ''' </summary>
    Private Sub createNode(ByVal pName1 As String, ByVal pCant As String, ByVal pCost As String, ByVal writer As System.Xml.XmlTextWriter)

        writer.WriteStartElement("Product")

        writer.WriteStartElement("Product_name")
        writer.WriteString(pName1)
        writer.WriteEndElement()
        writer.WriteStartElement("Product_cant")
        writer.WriteString(pCant)
        writer.WriteEndElement()
        writer.WriteStartElement("Product_cost")
        writer.WriteString(pCost)
        writer.WriteEndElement()


        writer.WriteEndElement()

    End Sub


#End Region

    ''' <summary>
    ''' Filters by the Habilitado column, only in insert mode; each choice replaces any name or type
    ''' filter, and "1 = 1" shows every row.
    ''' </summary>
    Public Sub Todos_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Todos.CheckedChanged, rbHab.CheckedChanged, rbDesh.CheckedChanged
        If Text.Substring(0, 8) = "Insertar" Then
            If rbHab.Checked = True Then
                dt.DefaultView.RowFilter = "Habilitado = true"
            ElseIf rbDesh.Checked = True Then
                dt.DefaultView.RowFilter = "Habilitado = false"
            Else
                dt.DefaultView.RowFilter = "1 = 1"
            End If
        End If

    End Sub


    ''' <summary>
    ''' Sets which grid columns are editable and how numbers are formatted, then arms the dirty
    ''' tracking and ends the loading phase.
    ''' </summary>
    Private Sub frmEntTraspasos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        Try

            DataGridView1.Columns("Nombre").ReadOnly = True
            DataGridView1.Columns("enStock").ReadOnly = True
            DataGridView1.Columns("CantidadML").ReadOnly = True
            ' CantidadAjustada is the only column left editable; the others are computed or come
            ' from the database.
            DataGridView1.Columns("CantidadAjustada").ReadOnly = False
            DataGridView1.Columns("cantActual").ReadOnly = True
            DataGridView1.Columns("Presentacion").ReadOnly = True
            DataGridView1.Columns("UnidadContenido").ReadOnly = True
            DataGridView1.Columns("Costo").ReadOnly = True
            DataGridView1.Columns("CostoTotal").ReadOnly = True
            DataGridView1.Columns("CantidadML").ReadOnly = True
            DataGridView1.Columns("unidadContenido").ReadOnly = True
            DataGridView1.Columns("Tipos").ReadOnly = True
            DataGridView1.Columns("Presentacion").ReadOnly = True
            DataGridView1.Columns("enStock").ReadOnly = True
            DataGridView1.Columns("Codigo").ReadOnly = True
            DataGridView1.Columns("Habilitado").ReadOnly = True
            With DataGridView1
                Dim i As Integer
                ' Integer columns get thousands separators without decimals, and Double or Decimal
                ' columns get up to two decimals, so 1234.5 shows as 1,234.5.
                For i = 0 To .ColumnCount - 1
                    If Not .Columns(i).ValueType Is Nothing Then
                        If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                        ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0.##"
                        End If

                    End If
                Next
            End With

            ' These two columns use only optional digits, so 0.5 shows as .5 and a zero quantity
            ' shows as an empty cell.
            DataGridView1.Columns("CantidadAjustada").DefaultCellStyle.Format = "###,###,###.##"
            DataGridView1.Columns("CantidadFinal").DefaultCellStyle.Format = "###,###,###.##"
        Catch ex As Exception
            'falla por q esta vacio.
        End Try


        butSaveasImage.Enabled = True
        butPrint.Enabled = True
        butCopyClipboard.Enabled = True
        ButPrint2.Enabled = True

        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText

        ' Style-specific defaults: one style starts with automation on, another always shows the
        ' second print button, and a third prints automatically on save and hides the grid print
        ' button.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.ObroLia Then
            chbAutomatizar.Checked = True
        End If

        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.SolmeBex Then
            ButPrint2.Visible = True
        End If
        ' In view mode the report button replaces the print-on-save checkbox, because there is no
        ' save that could trigger printing.
        If Text.Substring(0, 8) <> "Insertar" Then
            ButPrint2.Visible = True
            chbImprimir.Visible = False
        Else
            chbImprimir.Visible = True
        End If
        If (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Velsazo) Then
            chbImprimir.Checked = True
            butPrint.Visible = False
        End If

        ' The dirty handlers are attached only after the defaults above are set, and _loading is
        ' cleared last so that only user edits trigger recalculation.
        AddDirtyEvent(Me)
        _loading = False
    End Sub


    ''' <summary>
    ''' Loads a transfer header (0 for a new one), fills the warehouse and staff combos, selects the
    ''' stored values and loads the grid. Filling the combos also fires their change handlers, which
    ''' update the internal flags and may reload the grid before the explicit load at the end.
    ''' </summary>
    Public Sub CargarDatos(ByVal TraspasoID As Integer)
        ctlTras.SetTraspasoID(TraspasoID)
        Dim objTraspasos As clsTraspasos = ctlTras.LlenarClase()
        dtpFecha.Value = objTraspasos._Fecha
        txtObservacion.Text = objTraspasos._Observacion

        Dim api As New ctlAlmacenes()

        ' An existing transfer shows every warehouse so its stored values can be selected.
        If TraspasoID > 0 Then
            RellenarComboBox(Me.cboAlmacen, api.devolverTodosAlmacenes(-1), False, "")
            RellenarComboBox(Me.cboAlmacen2, api.devolverTodosAlmacenes(-1), False, "")
        Else
            ' And binds tighter than Or, so this reads as user type 1, or user type 13 under one
            ' configured style; for example type 13 under any other style goes to the Else branch.
            If _TipoUsuarioID = 1 Or (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.ZalleRio) And _TipoUsuarioID = 13 Then
                RellenarComboBox(Me.cboAlmacen, api.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
                RellenarComboBox(Me.cboAlmacen2, api.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
            Else
                ' For new transfers by restricted users the source list is narrowed to warehouses
                ' tied to that user, with a different lookup for user type 8 under one style; the
                ' destination always lists all internal warehouses.
                If (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.ZalleRio) And _TipoUsuarioID = 8 Then
                    RellenarComboBox(Me.cboAlmacen, api.DevolverSoloMisAlmacenesInternos(_meseroID), False, "")
                Else
                    RellenarComboBox(Me.cboAlmacen, api.DevolverTodosAlmacenesInternos(_meseroID, Nothing), False, "")
                End If
                RellenarComboBox(Me.cboAlmacen2, api.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
            End If

        End If
        RellenarComboBox(Me.cboMeseroID, ctlMes.devolverMeserosCombo(), False, "")
        ' Selecting a stored source can throw when it is not in the filtered list, which is
        ' reported as the responsible user having no assigned warehouse.
        Try
            If objTraspasos._almacenID = 0 Then
                cboAlmacen.SelectedIndex = 0
            Else
                cboAlmacen.SelectedValue = objTraspasos._almacenID
            End If
        Catch ex As Exception
            'este traspaso pertenece a un meses sin almacen asignado
            MsgBox("El respondable no tiene almacen asignado", MsgBoxStyle.Information, "Traspasos")
        End Try
        If objTraspasos._almacenID2 = 0 Then
            cboAlmacen2.SelectedIndex = 0
        Else
            cboAlmacen2.SelectedValue = objTraspasos._almacenID2
        End If

        cboMeseroID.SelectedValue = objTraspasos._MeseroID

        ' The grid shows the source warehouse's stock unless goods come from an external source
        ' into an internal destination, in which case the destination's stock is shown.
        If _EntradaInterno And _salidaInterno Then
            cargarGrilla(cboAlmacen.SelectedValue)
        ElseIf (Not _EntradaInterno) And _salidaInterno Then
            cargarGrilla(cboAlmacen2.SelectedValue)
        ElseIf (_EntradaInterno) And (Not _salidaInterno) Then
            cargarGrilla(cboAlmacen.SelectedValue)
        End If

        entrante = True
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for the current transfer id and the given warehouse, adds the computed
    ''' cantActual column, then sets visibility, headers and edit mode for the caption and user
    ''' type.
    ''' </summary>
    Public Sub cargarGrilla(ByVal AlmacenID As Integer)
        dt = Nothing
        dt = ctlDet.devolverDetallesTraspasosXTraspasoID(ctlTras.GetTraspasoID, AlmacenID)

        Dim dat As New DataColumn
        ' cantActual does not come from the database; the edit handlers and importers fill it in
        ' with the projected stock.
        dat.DataType = Type.GetType("System.Double")
        dat.ColumnName = "cantActual"
        dt.Columns.Add(dat)

        DataGridView1.DataSource = dt
        DataGridView1.Columns("cantActual").DisplayIndex = 7
        DataGridView1.Columns("Tipos").DisplayIndex = 1
        
        ' New transfers hide the final quantity and allow edits; saved transfers hide the stock
        ' columns and become read-only.
        If Text.Substring(0, 8) = "Insertar" Then
            DataGridView1.Columns("CantidadFinal").Visible = False
            DataGridView1.ReadOnly = False
        Else
            DataGridView1.Columns("enStock").Visible = False
            DataGridView1.Columns("cantActual").Visible = False
            DataGridView1.ReadOnly = True

        End If
        DataGridView1.Columns("cantActual").HeaderText = "Cantidad Final"
        DataGridView1.Columns("Nombre").HeaderText = "Producto"
        DataGridView1.Columns("enStock").HeaderText = "Deberia haber en Stock"
        DataGridView1.Columns("Observacion").HeaderText = "Observacion"
        DataGridView1.Columns("CantidadML").HeaderText = "Cantidad Contenido"
        DataGridView1.Columns("UnidadContenido").HeaderText = "Unidad Contenido"
        DataGridView1.Columns("CantidadAjustada").HeaderText = "Cantidad a Traspasar"
        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("Precio").Visible = False
        DataGridView1.Columns("Costo").Visible = True
        ' Only user types 1 and 7 see stock and cost; one style always shows cost whatever the
        ' user type.
        If _TipoUsuarioID = 1 Or _TipoUsuarioID = 7 Then
        Else
            DataGridView1.Columns("enStock").Visible = False
            DataGridView1.Columns("cantActual").Visible = False
            DataGridView1.Columns("Costo").Visible = False
        End If
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.RenlevikOilTools Then
            DataGridView1.Columns("Costo").Visible = True
        End If
        cargarGrillaPredefinida(Me.dgvGeneral, DataGridView1)
        If Text.Substring(0, 8) = "Insertar" Then

        End If
        ' Cost is locked again after the layout is applied, so the editable grid never allows cost
        ' edits.
        DataGridView1.Columns("Costo").ReadOnly = True
    End Sub

    ''' <summary>
    ''' Recalculates the projected stock and line cost of the current row when a quantity changes,
    ''' and locks both warehouse combos after the first user edit so the grid's stock stays tied to
    ''' the chosen warehouses.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        If _loading = False Then
            If cboAlmacen.SelectedValue = cboAlmacen2.SelectedValue Then
                MsgBox("El almacen de entrada no puede ser el mismo que el de salida")
                Exit Sub
            End If
            cboAlmacen.Enabled = False
            cboAlmacen2.Enabled = False

            If DataGridView1.Columns(e.ColumnIndex).Name = "CantidadAjustada" Then
                If IsNumeric(DataGridView1.CurrentRow.Cells(e.ColumnIndex).Value) Then
                    ' The sign follows whose stock is shown: stock 10 and quantity 3 gives 7 when
                    ' the source's stock is shown, and 13 when an external source feeds an
                    ' internal destination.
                    If _EntradaInterno And _salidaInterno Then
                        DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("enStock").Value - DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value
                    ElseIf (Not _EntradaInterno) And _salidaInterno Then
                        DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("enStock").Value + DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value
                    ElseIf (_EntradaInterno) And (Not _salidaInterno) Then
                        DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("enStock").Value - DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value
                    End If
                    ' Line cost is quantity times unit cost, for example 3 × 2.5 = 7.5.
                    DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CostoTotal").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value * DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("Costo").Value
                Else
                    ' A non-numeric quantity resets the projected stock to 0 instead of leaving a
                    ' stale value.
                    DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits the quantity cell on every change, so the projection updates while typing instead of
    ''' when the cell is left. Unlike CellValueChanged it does not check _loading.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If cboAlmacen.SelectedValue = cboAlmacen2.SelectedValue Then
            MsgBox("El almacen de entrada no puede ser el mismo que el de salida")
            Exit Sub
        End If
        cboAlmacen.Enabled = False
        cboAlmacen2.Enabled = False

        Try
            If DataGridView1.Columns(DataGridView1.CurrentCellAddress.X).Name = "CantidadAjustada" Then
                If DataGridView1.IsCurrentCellDirty Then
                    ' CommitEdit pushes the typed text into the cell value, which also raises
                    ' CellValueChanged; the recalculation below gives the same result again.
                    DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    If IsNumeric(DataGridView1.CurrentRow.Cells(DataGridView1.CurrentCellAddress.X).Value) Then
                        If _EntradaInterno And _salidaInterno Then
                            DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("enStock").Value - DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value
                        ElseIf (Not _EntradaInterno) And _salidaInterno Then
                            DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value + DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("enStock").Value
                        ElseIf (_EntradaInterno) And (Not _salidaInterno) Then
                            DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("enStock").Value - DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value
                        End If
                    Else
                        DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value = 0
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shows a message for each error context; constraint violations are also marked on the row and
    ''' cell, and the exception is not rethrown.
    ''' </summary>
    Private Sub dgvDetallesTraspasos_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        If e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("error, verifique que puso un numero!")
        End If
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
            MessageBox.Show("Cell Change1")
        End If
        If e.Context = DataGridViewDataErrorContexts.Parsing Then
            MessageBox.Show("parsing error")
        End If
        If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
            MessageBox.Show("leave control error")
        End If

        If (TypeOf (e.Exception) Is ConstraintException) Then
            Dim view As DataGridView = CType(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"

            e.ThrowException = False
        End If
    End Sub

    Private Sub butCopyClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCopyClipboard.Click
        ' Nothing is copied unless some cell is selected, but then the whole grid is copied with
        ' its headers, not only the selection.
        If Not (Me.DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0) Then
        Else
            Try
                ' Add the selection to the clipboard.
                Clipboard.Clear()
                Me.DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Me.DataGridView1.SelectAll()
                Clipboard.SetDataObject(Me.DataGridView1.GetClipboardContent())
                Me.DataGridView1.ClearSelection()
            Catch oExec As System.Runtime.InteropServices.ExternalException
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies every grid column, hidden ones included, into a new table keyed by header text,
    ''' writes it into a new Excel workbook through interop, saves it to a fixed path and opens it
    ''' in a visible Excel window.
    ''' </summary>
    Private Sub butSaveasImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveasImage.Click
        If (DataGridView1.Columns.Count = 0) Or (DataGridView1.Rows.Count = 0) Then
            Exit Sub
        End If
        Dim ds As New DataSet 'we use dataset instead of datatable to avoid unnecessary columns
        ds.Tables.Add()

        ' Add Columns
        Dim c As Integer
        For c = 0 To DataGridView1.ColumnCount - 1
            ds.Tables(0).Columns.Add(DataGridView1.Columns(c).HeaderText)
        Next

        ' Add Rows
        Dim r As Integer
        For r = 0 To DataGridView1.RowCount - 1

            ' Get the DataRow into which the DataGridView's row will be copied
            Dim row As DataRow = ds.Tables(0).NewRow

            ' Get the columns
            For col As Integer = 0 To DataGridView1.Columns.Count - 1
                row.Item(col) = DataGridView1.Rows(r).Cells(col).Value
            Next

            ' Add the row
            ds.Tables(0).Rows.Add(row)
        Next

        Dim oXL As Microsoft.Office.Interop.Excel.ApplicationClass
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet


        oXL = New Microsoft.Office.Interop.Excel.ApplicationClass
        oWB = oXL.Workbooks.Add
        oSheet = oWB.ActiveSheet


        Dim dt As DataTable = ds.Tables(0)
        Dim dc As DataColumn
        Dim dr As DataRow
        Dim colIndex As Integer = 0
        Dim rowIndex As Integer = 0
        Try

            ' Excel cells are 1-based: headers go in row 1 and the first data row (rowIndex 1)
            ' goes in row 2.
            For Each dc In dt.Columns
                colIndex = colIndex + 1
                oXL.Cells(1, colIndex) = dc.ColumnName
            Next

            For Each dr In dt.Rows
                rowIndex = rowIndex + 1
                colIndex = 0
                For Each dc In dt.Columns
                    colIndex = colIndex + 1
                    oXL.Cells(rowIndex + 1, colIndex) = dr(dc.ColumnName)
                Next
            Next

            oSheet.Columns.AutoFit()

            Dim myFilePath As String = "D:\ss.xls"

            Dim crtFile As Boolean = False
            Try
                Dim myFileStream As IO.FileStream = IO.File.OpenWrite(myFilePath)
                myFileStream.Close()
            Catch
                crtFile = False
            End Try

            ' Any existing file at the target path is deleted first, so SaveAs does not stop on an
            ' overwrite prompt.
            If IO.File.Exists(myFilePath) Then
                IO.File.Delete(myFilePath)
            End If

            oWB.SaveAs(myFilePath)

            oXL.Workbooks.Open(myFilePath)

            oXL.Visible = True

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Prints the grid with the header fields; the total passed sums the unit Costo of rows with a
    ''' positive quantity, so rows (qty 3, cost 2) and (qty 0, cost 5) give 2.
    ''' </summary>
    Private Sub butPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrint.Click
        Me.Cursor = Cursors.WaitCursor
        Dim total As Single = 0


        Dim i = 0
        Do While i < DataGridView1.RowCount
            If NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0) > 0 Then
                total += NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0)
            End If
            i = i + 1
        Loop
        PrintDGV.Print_DataGridViewTraspasos(Me.DataGridView1, "TRASPASO DE ALMACEN", dtpFecha.Value, cboAlmacen.Text, txtObservacion.Text, cboAlmacen2.Text, cboMeseroID.Text, total)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub rbEntrante_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Searches by name or code containing the typed text; single quotes are doubled so D'or
    ''' becomes D''or inside the filter expression.
    ''' </summary>
    Private Sub CuadroDeTexto1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuadroDeTexto1.TextChanged
        dt.DefaultView.RowFilter = "Nombre like '%" & CuadroDeTexto1.Text.Replace("'", "''") & "%' or Codigo like '%" & CuadroDeTexto1.Text.Replace("'", "''") & "%'"
    End Sub

    Private Sub chbAutomatizar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbAutomatizar.CheckedChanged
        butProbar.Visible = chbAutomatizar.Checked

    End Sub

    ''' <summary>
    ''' Checks that every product to transfer exists on the destination database, and offers to
    ''' create the missing ones there from the local product id.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butProbar.Click
        If cboAlmacen.SelectedValue Is Nothing Then
            MsgBox("Seleccionar el almacen")
            Exit Sub
        ElseIf cboAlmacen.SelectedValue = 0 Then
            MsgBox("Seleccione almacen Por Favor")
            Exit Sub
        End If
        If cboAlmacen2.SelectedValue Is Nothing Then
            MsgBox("Seleccionar el almacen")
            Exit Sub
        ElseIf cboAlmacen2.SelectedValue = 0 Then
            MsgBox("Seleccione almacen Por Favor")
            Exit Sub
        End If

        ' The name filter is reset first so that rows hidden by a search are checked too.
        dt.DefaultView.RowFilter = "Nombre like '%%'"

        Dim RemoveUnused As Boolean = True
        ' Answering Yes checks only rows with a quantity; any other answer checks every row in the
        ' grid, whatever its quantity.
        Select Case MsgBox("Verificar solo los items que estamos traspasando?", MsgBoxStyle.YesNo, "Probar Productos")
            Case MsgBoxResult.Yes
                RemoveUnused = False

        End Select


        Dim sqlr As New BD_SQL()
        Dim api1 As New ctlAlmacenes()
        api1.SetAlmacenID(cboAlmacen2.SelectedValue)
        sqlr.setSQLs(api1.devolverSQLs())

        Dim ctlp As New ctlProductos()
        ' The destination connection is tested twice; either failure shows the same message.
        If (sqlr.testConectar("")) Then
            Dim asd As Boolean
            asd = sqlr.testConectar("")
            If (asd) Then
                Dim i = 0
                Do While i < DataGridView1.RowCount
                    If IsDBNull(DataGridView1.Rows(i).Cells("CantidadAjustada").Value) And RemoveUnused = False Then

                    Else
                        'no pregunto si el producto esta deshabilitado, asi en el destino pueden habilitar los productos.
                        If NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0) = 0 And RemoveUnused = False Then
                            'nada q hacer, sigo
                        Else
                            ' Matching is by product name because ids differ between databases; a
                            ' result of 0 means the name is missing on the destination.
                            If ctlp.ToReturnIdbyName(NZ(DataGridView1.Rows(i).Cells("Nombre").Value, ""), sqlr) = 0 Then
                                Dim pregunta As MsgBoxResult = MsgBox("No Existe " & NZ(DataGridView1.Rows(i).Cells("Nombre").Value, "") & " en la base de datos de destino. desea agregarlo?", MsgBoxStyle.YesNo, " No existe ")
                                Select Case pregunta
                                    Case MsgBoxResult.Yes
                                        ctlp.SaveDesdeTraspaso(NZ(DataGridView1.Rows(i).Cells("ID").Value, 0), sqlr)
                                End Select
                            End If

                        End If
                    End If

                    i = i + 1
                Loop

                MsgBox("Termino!")
            Else
                MsgBox("No se pudo conectar")
            End If
        Else
            MsgBox("No se pudo conectar")
        End If


    End Sub

    ''' <summary>
    ''' Updates the source-is-internal flag and reloads the grid. While the combo is being bound
    ''' SelectedValue can be a DataRowView, which is skipped until real values arrive.
    ''' </summary>
    Private Sub cboAlmacen_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlmacen.SelectedValueChanged
        If TypeOf cboAlmacen.SelectedValue Is System.Data.DataRowView Then Exit Sub
        If cboAlmacen.SelectedValue Is Nothing Then Exit Sub
        Dim ca As New ctlAlmacenes()
        ca.SetAlmacenID(cboAlmacen.SelectedValue)
        ' This local dt hides the form's field; the field is changed only through cargarGrilla.
        Dim dt As DataTable = ca.DevolverMiData2()
        If dt.Rows(0)("Interno") Then
            _EntradaInterno = True
        Else
            _EntradaInterno = False
        End If
        ' Same choice as in CargarDatos: the grid shows the destination's stock only for an
        ' external source feeding an internal destination.
        If _EntradaInterno And _salidaInterno Then
            cargarGrilla(cboAlmacen.SelectedValue)
        ElseIf (Not _EntradaInterno) And _salidaInterno Then
            cargarGrilla(cboAlmacen2.SelectedValue)
        ElseIf (_EntradaInterno) And (Not _salidaInterno) Then
            cargarGrilla(cboAlmacen.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Updates the destination-is-internal flag and the automation controls. It does not reload the
    ''' grid; the new flag takes effect the next time cargarGrilla runs.
    ''' </summary>
    Private Sub cboAlmacen2_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlmacen2.SelectedValueChanged


        If TypeOf cboAlmacen2.SelectedValue Is System.Data.DataRowView Then Exit Sub
        If cboAlmacen2.SelectedValue Is Nothing Then Exit Sub
        Dim ca As New ctlAlmacenes()
        ca.SetAlmacenID(cboAlmacen2.SelectedValue)
        Dim dt As DataTable = ca.DevolverMiData2()
        If dt.Rows(0)("Interno") Then
            _salidaInterno = True
            ' An internal destination must have no IP and no instance; such a warehouse closes the
            ' form with a message.
            If dt.Rows(0)("IP").ToString.Trim.Length > 0 Or dt.Rows(0)("Instancia").ToString.Length > 0 Then
                MsgBox("Este almacen esta mal seteado, no puede ser interno y tener IP")
                Me.Close()

                'cuando hagamos traspasos desde fuera
                chbAutomatizar.Visible = True ' q siempre lo saque hacia fuera.
                chbAutomatizar.Checked = True
                chbAutomatizar.Enabled = True
                butProbar.Visible = True
            End If

        Else
            _salidaInterno = False
            ' An external destination with an IP or an instance can be reached, so automation is
            ' switched on and the test button shown.
            If dt.Rows(0)("IP").ToString.Length > 0 Or dt.Rows(0)("Instancia").ToString.Length > 0 Then
                chbAutomatizar.Visible = True
                chbAutomatizar.Checked = True
                chbAutomatizar.Enabled = True
                butProbar.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filters by product type; it replaces the name search filter rather than combining with it.
    ''' </summary>
    Private Sub CuadroDeTexto2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuadroDeTexto2.TextChanged
        dt.DefaultView.RowFilter = "Tipos like '%" & CuadroDeTexto2.Text.Replace("'", "''") & "%'"
    End Sub

    ''' <summary>
    ''' Attaches the key filter only while the quantity column is edited. The grid reuses editing
    ''' controls, so the handler is removed first to avoid double handling, and it is removed for
    ''' other columns.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        If (Me.DataGridView1.CurrentCell.OwningColumn.Name() = "CantidadAjustada") Then
            RemoveHandler e.Control.KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf CKP)
            AddHandler e.Control.KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf CKP)
        Else
            RemoveHandler e.Control.KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf CKP)
        End If
    End Sub
    ''' <summary>
    ''' Allows digits, comma and backspace in quantity cells. A dot becomes a comma unless one is
    ''' already present, so typing 2.5 enters 2,5, and any other key is replaced by a 0.
    ''' </summary>
    Private Sub CKP(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case e.KeyChar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
            Case "."
                e.Handled = True
                If (sender.Text.Contains(",")) Then
                Else
                    System.Windows.Forms.SendKeys.Send(",")
                End If
            Case ","
            Case Chr(Keys.Back)
            Case Else
                e.Handled = True
                System.Windows.Forms.SendKeys.Send("0")
        End Select
    End Sub

    ''' <summary>
    ''' Shows the transfer report for the current transfer id. One style uses its own report when
    ''' that report file exists in the working folder, adding the plate to the destination name when
    ''' set; otherwise the standard note is shown.
    ''' </summary>
    Public Sub ImprimirReporteTraspaso()
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Velsazo Then
            If System.IO.File.Exists("CryTraspasoVelsazo.rpt") Then
                Dim frmi As New FrmInforme()
                ctlMes.SetMeseroID(_meseroID)
                frmi.rptNotaSalidaTraspasoVelsazo(ctlTras.GetTraspasoID(), ctlMes.devolverNombre(), txtObservacion.Text, dtpFecha.Value, Traspaso, cboMeseroID.Text, cboAlmacen.Text, False, cboAlmacen.SelectedValue, If(Placa = "", cboAlmacen2.Text, cboAlmacen2.Text & "    Placa: " & Placa))
                frmi.ShowDialog()
                Exit Sub
            End If
        End If
        Dim frmi2 As New FrmInforme()
        ctlMes.SetMeseroID(_meseroID)
        frmi2.rptNotaSalidaTraspaso(ctlTras.GetTraspasoID(), ctlMes.devolverNombre(), txtObservacion.Text, dtpFecha.Value, Traspaso, cboMeseroID.Text, cboAlmacen.Text, False, cboAlmacen.SelectedValue, cboAlmacen2.Text)

        frmi2.ShowDialog()
    End Sub

    Private Sub ButPrint2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButPrint2.Click
        ImprimirReporteTraspaso()
    End Sub

    ''' <summary>
    ''' Unchecking lists every warehouse and allows automation; checking limits both combos to
    ''' internal warehouses and hides the automation controls.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        chbAutomatizar.Visible = Not CheckBox1.Checked
        butProbar.Visible = Not CheckBox1.Checked
        Dim api As New ctlAlmacenes()
        If CheckBox1.Checked Then
            RellenarComboBox(Me.cboAlmacen, api.DevolverTodosAlmacenesInternos(_meseroID, Nothing), False, "")
            RellenarComboBox(Me.cboAlmacen2, api.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
        Else
            RellenarComboBox(Me.cboAlmacen, api.devolverTodosAlmacenes(_meseroID), False, "")
            RellenarComboBox(Me.cboAlmacen2, api.devolverTodosAlmacenes(-1), False, "")
        End If
    End Sub

    ''' <summary>
    ''' Imports quantities and costs from an XML file written by CrearXML into the matching grid
    ''' rows.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butImportar.Click

        If cboAlmacen.SelectedValue = cboAlmacen2.SelectedValue Then
            MsgBox("El almacen de entrada no puede ser el mismo que el de salida")
            Exit Sub
        End If
        cboAlmacen.Enabled = False
        cboAlmacen2.Enabled = False

        Dim dlg As New OpenFileDialog()
        dlg.Filter = "XML Format|*.xml"
        dlg.Title = "Importar el traspaso"
        Dim result As DialogResult = dlg.ShowDialog()
        Dim prodName As String = ""
        Dim CantidadT As Single = 0
        Dim CostoU As Single = 0
        If result = DialogResult.OK Then

            Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(dlg.FileName)
                While reader.Read()
                    If reader.IsStartElement Then
                        ' Each Product element starts a new set of name, quantity and cost, so
                        ' values never carry over from the previous product.
                        If reader.Name = "Product" Then
                            prodName = ""
                            CantidadT = 0
                            CostoU = 0
                        ElseIf reader.Name = "Product_name" Then
                            ' Read moves from the start tag to its text node, whose Value holds
                            ' the element's content.
                            If reader.Read Then
                                prodName = reader.Value.Trim
                            End If
                        ElseIf reader.Name = "Product_cant" Then
                            If reader.Read Then
                                ' CSng parses with the current culture, so the decimal separator
                                ' in the file must match the machine's settings.
                                CantidadT = CSng(reader.Value.Trim)
                            End If
                        ElseIf reader.Name = "Product_cost" Then
                            If reader.Read Then
                                CostoU = CSng(reader.Value.Trim)
                            End If
                            ' The name is matched without wildcards, so only an exact name is
                            ' found; quotes are doubled for the filter expression.
                            Dim dr() As DataRow = dt.Select("Nombre like '" & prodName.Replace("'", "''") & "'")
                            If dr.Count = 1 Then
                                dr(0)("CantidadAjustada") = CantidadT
                                dr(0)("cantActual") = CantidadT + dr(0)("enStock")
                                'cambiamos el costo con el importado.
                                If NZ(dr(0)("Costo"), 0) = 0 Then
                                    dr(0)("Costo") = CostoU
                                Else
                                    Dim costoPonderado As Double = (dr(0)("enStock") * dr(0)("Costo") + (CantidadT * CostoU)) / (dr(0)("enStock") + CantidadT)
                                    dr(0)("Costo") = costoPonderado

                                End If

                            Else
                                ' An unknown product stops the import; rows updated before it keep
                                ' their new values.
                                MsgBox("No existe el producto " & prodName)
                                Exit Sub
                            End If
                        End If
                    End If
                End While
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Imports quantities from the first sheet of an Excel file through the ACE OLE DB provider.
    ''' The sheet needs NombreProducto and Cantidad columns, and an optional Codigo column widens
    ''' the match.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If cboAlmacen.SelectedValue = cboAlmacen2.SelectedValue Then
            MsgBox("El almacen de entrada no puede ser el mismo que el de salida")
            Exit Sub
        End If
        cboAlmacen.Enabled = False
        cboAlmacen2.Enabled = False
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.InitialDirectory = "My Documents:\"
        openFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True
        Dim archivo As String = ""
        ' If the dialog is cancelled the path stays empty, the connection fails inside the Try,
        ' and the error text is shown.
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            archivo = openFileDialog1.FileName
        End If

        Try
            Dim CS As String
            Dim DS As New DataSet
            CS = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                 "Data Source=" & archivo & ";" & _
                 "Extended Properties=Excel 12.0;"
            Dim MyConnection As New System.Data.OleDb.OleDbConnection(CS)
            Dim MyDataAdapter As New System.Data.OleDb.OleDbDataAdapter
            Dim MyCommand As New System.Data.OleDb.OleDbCommand
            MyCommand.Connection = MyConnection
            MyCommand.CommandText = "SELECT * FROM [Sheet1$A1:ZZ]"
            MyDataAdapter.SelectCommand = MyCommand
            MyDataAdapter.Fill(DS, "Importando")
            Dim dtExcel As DataTable = DS.Tables(0)
            Dim verificarCod As Boolean = dtExcel.Columns.Contains("Codigo")
            For i = 0 To dtExcel.Rows.Count - 1
                Dim nombre As String = dtExcel.Rows(i).Item("NombreProducto").ToString.Trim ' Column Product
                ' Rows without a quantity get -1 and are skipped by the check below; a quantity of
                ' 0 is still applied.
                Dim cant As Double = NZ(dtExcel.Rows(i).Item("Cantidad"), -1)   ' Column Quantity
                Dim codigo As String = ""
                If verificarCod Then
                    codigo = dtExcel.Rows(i).Item("Codigo").ToString.Trim
                End If

                If cant >= 0 Then
                    ' Matches the trimmed name, or the trimmed code when the sheet has one;
                    ' exactly one row must match.
                    Dim dr() As DataRow = dt.Select("TRIM(Nombre) like '" & nombre.Replace("'", "''") & "'" & If(codigo.Length > 0, " or TRIM(Codigo) like '" & codigo.Replace("'", "''") & "'", ""))

                    If dr.Count = 1 Then
                        dr(0)("CantidadAjustada") = cant
                        ' Projected stock is computed as stock plus quantity, the same as for an
                        ' external source feeding an internal destination.
                        dr(0)("cantActual") = cant + dr(0)("enStock")
                    Else
                        If dr.Count = 0 Then
                            MsgBox("No existe el producto " & nombre)
                        Else
                            MsgBox("Hay mas de un producto con ese mismo nombre " & nombre & " o codigo " & codigo)
                        End If
                        ' A missing or ambiguous product stops the import; rows applied before it
                        ' stay filled.
                        Exit Sub
                    End If

                End If


            Next
            dtExcel = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub chbImprimir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbImprimir.CheckedChanged

    End Sub

    ''' <summary>
    ''' Automation is switched on and enabled exactly when the destination has an IP or an instance,
    ''' and switched off otherwise; for one style the destination's description is also kept as the
    ''' plate shown on its report.
    ''' </summary>
    Private Sub cboAlmacen2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlmacen2.SelectedIndexChanged
        Dim ca As New ctlAlmacenes()
        If ca.TieneIP(cboAlmacen2.SelectedValue) Or ca.TieneInstancia(cboAlmacen2.SelectedValue) Then
            chbAutomatizar.Checked = True
            chbAutomatizar.Enabled = True
            butProbar.Visible = True
        Else
            chbAutomatizar.Checked = False
            chbAutomatizar.Enabled = False
            butProbar.Visible = False
        End If

        If (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Velsazo) Then
            Placa = ca.DevolverDescripcion(cboAlmacen2.SelectedValue)
        End If
    End Sub
End Class
