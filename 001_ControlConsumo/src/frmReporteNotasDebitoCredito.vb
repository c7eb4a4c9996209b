' Lists the debit and credit notes issued in a date range, joined to their source invoices, in a
' read-only grouping grid with filters and a total of returned amounts, and lets the user act on
' the selected row. reload runs the query and rebinds the grid, and every action that changes data
' calls it again so the grid shows the new state. Row handlers find the selected record the same
' way and read its columns by name. Those actions open the note's public tax-service query page,
' check the status of the listed notes, and annul the selected note or undo its annulment. Each
' result is saved through clsDebitoCredito, and the customer is emailed when the record has an
' address.
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports System.Threading
Imports Syncfusion.Windows.Forms.Grid
Imports ControlConsumoLib
Imports ConfigRennelor

Public Class frmReporteNotasDebitoCredito

    Inherits frmAHeredarReporte
    ''' <summary>
    ''' Person identifier handed on to the child forms and calls opened from this report; it is set
    ''' by whoever opens the form.
    ''' </summary>
    Public _PersonalID As Integer

    Public _soloFactura2 As Boolean = False

    Private dtFac As DataTable
    ''' <summary>
    ''' Invoice number of the last record clicked, or 0 when the last click did not land on a
    ''' record.
    ''' </summary>
    Private NroFactura As Integer = 0
    ''' <summary>
    ''' Last record chosen through a click or a context-menu action, kept between handlers.
    ''' </summary>
    Private rec1 As GridRecord

    Private Sub frmReporteCompraN_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        PropiedadesGenerales.setIcon(Me.Icon)
        ' Forces the Bolivian Spanish culture with comma decimals and dot grouping, so 1234.5
        ' formats as 1.234,5 and dates as day/month/year in every grid format below.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        ' Called with the Facturas table, the assignment montoGiftCard=0 and the condition
        ' montoGiftCard is null, once per load before the first report query.
        BD.ConsultaModificar("Facturas", "montoGiftCard=0", "montoGiftCard is null")
        dtpDesdeDate.Value = Today
        ' The range starts at midnight today and ends at the close of the day after today: today +
        ' 1 day + 23:59:59 plus 59 ms.
        dtpHastaDate.Value = Today.AddDays(1).AddHours(23).AddMinutes(59).AddSeconds(59).AddMilliseconds(59)

        ' Must run before the summary setup below, because GetTableDescriptor(Me.Text) only finds
        ' the table that reload has bound under the window title.
        reload()


        ' Turns on filtering for each column the grid's descriptor currently holds.
        Dim e2 As System.Collections.IEnumerator
        e2 = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator()
        While (e2.MoveNext())
            Dim col As GridColumnDescriptor = e2.Current
            col.AllowFilter = True
        End While
        Dim summary As GridSummaryColumnDescriptor
        '-------------Creando resumen de columnas------------
        summary = New GridSummaryColumnDescriptor("Monto", SummaryType.DoubleAggregate, "Monto", "{Sum:c1}")
        '-------------Creando resumen de lineas-------------
        Dim rowsummary As GridSummaryRowDescriptor
        ' Adds a caption summary row named Monto that sums the invoice amount; {Sum:c1} shows it
        ' as currency with one decimal, e.g. 1234.56 shows as 1.234,6 after the culture's currency
        ' symbol.
        rowsummary = New GridSummaryRowDescriptor("Monto", "Monto", summary)
        rowsummary.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        rowsummary.Appearance.AnyCell.BackColor = Color.Cornsilk
        '----------Adding Summaries to SummaryRows collections--------------------
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(rowsummary)

        ' Groups show a caption row with the item count and the Sum summary, while the per-group
        ' summary rows stay hidden.
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
        ' Leaves 120 pixels below the grid for the form's other controls, measured at load time
        ' only.
        GridGroupingControl2.Height = Me.Height - 120
        Me.Menu = mainMenu1
        miFiltro.Checked = True
        ' Hooks the form's filter helper to the grid, matching the checked Filter menu item.
        _filter.WireGrid(GridGroupingControl2)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butGenerar.Click
        reload()
    End Sub
    ''' <summary>
    ''' Requeries the notes in the chosen date range and rebinds the grid; it is called on load,
    ''' from the Generate button and after each status change.
    ''' </summary>
    Public Sub reload()
        ' Unbinds first so the grid drops the old table before the new one is bound.
        GridGroupingControl2.DataSource = Nothing
        Dim _dt As DataTable

        ' Inner join, so only notes whose FacturaID matches an invoice are listed. Both picker
        ' values go through ArmarFecha and are compared to FechaEmision with BETWEEN, which
        ' includes both ends.
        _dt = BD.ConsultaVer("DebitoCredito.DebitoCreditoID, DebitoCredito.FechaEmision, DebitoCredito.NroNotaCreditoDebito, DebitoCredito.Codigo, DebitoCredito.MontoDevuelto, DebitoCredito.Anulada, DebitoCredito.FechaAnulacion,
                         DebitoCredito.EstadoSiat, Facturas.NroFactura, Facturas.NIT, Facturas.Nombre, Facturas.Monto,Facturas.DocumentoSector, Facturas.Correo", "DebitoCredito INNER JOIN  Facturas ON DebitoCredito.FacturaID = Facturas.FacturaID", "DebitoCredito.FechaEmision between " & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(dtpHastaDate.Value))
        Dim e2 As System.Collections.IEnumerator
        e2 = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator()
        While (e2.MoveNext())
            Dim col As GridColumnDescriptor = e2.Current
            col.AllowFilter = True
        End While
        ' The table name follows the current window title, which the cell-click handler rewrites,
        ' and GetTableDescriptor(Me.Text) below relies on the two names matching.
        _dt.TableName = Text
        GridGroupingControl2.DataSource = _dt

        ' Sums MontoDevuelto with the same currency format as the Monto summary, so the caption
        ' shows the total returned for the listed notes.
        Dim summary As GridSummaryColumnDescriptor
        '-------------Creando resumen de columnas------------
        summary = New GridSummaryColumnDescriptor("MontoDevuelto", SummaryType.DoubleAggregate, "MontoDevuelto", "{Sum:c1}")
        '-------------Creando resumen de lineas-------------
        Dim rowsummary As GridSummaryRowDescriptor
        rowsummary = New GridSummaryRowDescriptor("MontoDevuelto", "MontoDevuelto", summary)
        rowsummary.Appearance.AnyCell.HorizontalAlignment = GridHorizontalAlignment.Right
        rowsummary.Appearance.AnyCell.BackColor = Color.Cornsilk
        '----------Adding Summaries to SummaryRows collections--------------------
        GridGroupingControl2.GetTableDescriptor(Me.Text).SummaryRows.Add(rowsummary)

        ' Enables filtering again after binding, since the column set now comes from the new
        ' table.
        Dim e3 As System.Collections.IEnumerator
        e3 = GridGroupingControl2.TableDescriptor.Columns.GetEnumerator()
        While (e3.MoveNext())
            Dim col As GridColumnDescriptor = e3.Current
            col.AllowFilter = True
        End While
        miFiltro.Checked = True
    End Sub

    ''' <summary>
    ''' Opens the tax service's public query page for the double-clicked note in the default
    ''' browser.
    ''' </summary>
    Private Sub GridGroupingControl2_TableControlCellDoubleClick(sender As Object, e As GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick
        Try
            Dim element As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            If Not element Is Nothing Then
                ' IIf evaluates both branches, and the TypeOf test picks the parent table or
                ' Nothing; when it is Nothing the next line throws and the outer Catch shows the
                ' message.
                Dim table As GridTable = IIf(TypeOf element.ParentTable Is GridTable, element.ParentTable, Nothing)
                'muestra los valores de la fila y celda
                Dim tableControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                Dim curcell As GridCurrentCell = tableControl.CurrentCell
                Dim style As GridTableCellStyleInfo = table.GetTableCellStyle(curcell.RowIndex, curcell.ColIndex)
                Dim record As GridRecord = IIf(TypeOf element Is GridRecord, element, Nothing)
                ' A click on a row inside a record yields a GridRecordRow, so its parent record is
                ' used instead.
                If record Is Nothing AndAlso (TypeOf element Is GridRecordRow) Then
                    record = IIf(TypeOf element.ParentRecord Is GridRecord, element.ParentRecord, Nothing)
                End If
                If Not record Is Nothing Then

                    ' With both of these global settings at those values the handler stops here
                    ' and opens nothing.
                    If gStyleBoliches1 = 172 Then
                        If gTipoFacturacion = 1 Then Return
                    End If
                    Dim NotaNC As Integer
                    Try
                        NotaNC = record.GetValue("DebitoCreditoID")
                    Catch ex As Exception

                    End Try
                    Dim _codAmb As Integer = 0
                    ' Reads the environment code and NIT from the configuration row of the active
                    ' ConfigurationID; if that row is missing, Rows(0) throws and the message box
                    ' shows the error.
                    Dim _dtdt As DataTable = BD.ConsultaVer("CodigoAmbiente,Nit", "FactElectConfiguracion", "ConfiguracionID=" & VariableGeneral.gConfiguracionID)
                    _codAmb = _dtdt.Rows(0).Item(0)
                    Dim _codNit As String = _dtdt.Rows(0).Item(1)

                    Dim link As String = ""
                    Dim _tipoFact As String = "1"
                    If gFormatoFacturaGrande = True Then
                        _tipoFact = "2"
                    End If
                    Dim _cuf As String = record.GetValue("Codigo")
                    ' Environment code 1 selects the production query host and any other value
                    ' selects the pilot host; both URLs carry the NIT, the CUF, the note number
                    ' and a format flag of 1, or 2 for the large invoice format.
                    If _codAmb = 1 Then
                        link = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & _codNit & "&cuf=" & _cuf & "&numero=" & record.GetValue("NroNotaCreditoDebito") & "&t=" & _tipoFact
                    Else
                        link = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & _codNit & "&cuf=" & _cuf & "&numero=" & record.GetValue("NroNotaCreditoDebito") & "&t=" & _tipoFact
                    End If

                    Process.Start(link)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Remembers the clicked record and its invoice number and shows that number in the window
    ''' title.
    ''' </summary>
    Private Sub GridGroupingControl2_TableControlCellClick(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellClick
        Try
            ' Reset first, so a click outside any record leaves 0.
            NroFactura = 0
            Dim element As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            If Not element Is Nothing Then
                Dim table As GridTable = IIf(TypeOf element.ParentTable Is GridTable, element.ParentTable, Nothing)
                'muestra los valores de la fila y celda
                Dim tableControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                Dim curcell As GridCurrentCell = tableControl.CurrentCell
                Dim style As GridTableCellStyleInfo = table.GetTableCellStyle(curcell.RowIndex, curcell.ColIndex)
                Dim record As GridRecord = IIf(TypeOf element Is GridRecord, element, Nothing)
                If record Is Nothing AndAlso (TypeOf element Is GridRecordRow) Then
                    record = IIf(TypeOf element.ParentRecord Is GridRecord, element.ParentRecord, Nothing)
                End If
                If Not record Is Nothing Then
                    rec1 = record
                    NroFactura = record.GetValue("NroFactura")
                    ' Changing the title also renames the table on the next reload, because reload
                    ' names the table after Text.
                    Me.Text = "Reportes Facturas " & NroFactura
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Yes checks each note left visible by the grid filters against the tax service, one by one;
    ''' No hands the whole date range to the contingency checker instead. Both paths end by
    ''' reloading the grid.
    ''' </summary>
    Private Sub butCheck_Click(sender As Object, e As EventArgs) Handles butCheck.Click
        Dim mat1 As MsgBoxResult = MsgBox("YES. Solo las visualizadas en este informe" & vbCrLf & "NO. Desea revisar el rango de fecha", MsgBoxStyle.YesNo, " Check ")
        If mat1 = MsgBoxResult.Yes Then
            Dim _objSettings As New clsFactElecConfig
            Call _objSettings.devolverDatosSiTokenActivo1()

            'Creación de Objeto
            Dim _objObtCod As New clsFactElecObtencionCodigos(_objSettings.CodigoAmbiente)
            Dim _Cuis As String = ""
            Dim Cufd As String = ""
            Dim CodigoControl As String = ""
            ' Both codes start empty, so the CUIS and CUFD requests always run here; they fill the
            ' strings through their by-reference arguments.
            If _Cuis.Length = 0 Then
                Call _objObtCod.ObtenerCUIS(_Cuis, _objSettings.CodigoPuntoVenta)
            End If
            ' Without a current CUFD no validation call can be made, so the whole check stops
            ' before touching any record.
            If Cufd.Length = 0 Then Call _objObtCod.ObtenerCUFD(Cufd, CodigoControl, Now, 0, False, False)

            'Si no existe CUFD
            If Cufd.Length = 0 Then
                MsgBox("No se pudo obtener CUFD vigente")
                Exit Sub
            End If
            '----------------------------------------
            Dim _faceCred As New clsDebitoCredito
            ' FilteredRecords holds only the records that pass the active filters, so rows hidden
            ' by a filter are not checked.
            Dim element As FilteredRecordsInTableCollection = GridGroupingControl2.Table.FilteredRecords
            If element.Count > 0 Then
                Dim ienum As RecordsInTableCollectionEnumerator = GridGroupingControl2.Table.FilteredRecords.GetEnumerator()

                While ienum.MoveNext
                    Dim _record As Record = ienum.Current
                    Dim _cuf As String = _record.GetValue("Codigo").ToString
                    ' The document id is fixed at 24, so the branch below always sets the document
                    ' state to 3; ids 8 and 1 would give 2 and 1.
                    Dim _idDocumento As Integer = 24 'aca la factura debe ser 1

                    Dim _objSectorDoctoAjuste As New clsFactElecSectorDoctoAjuste(_objSettings.CodigoAmbiente)
                    Dim _TipoEntrada As Integer = 1 'Registro desde el Sistema
                    Dim _mensaje As String = ""
                    Dim _estado As Integer = 0

                    Dim _estadoDoc As Integer = 1
                    If _idDocumento = 8 Then
                        _estadoDoc = 2
                    ElseIf _idDocumento = 24 Then
                        _estadoDoc = 3
                    End If


                    ' The validation fills _estado and _mensaje by reference; the status is saved
                    ' only when the call returns True, and rows that fail keep their stored
                    ' status.
                    If _objSectorDoctoAjuste.ValidacionDocumentoAjuste(_TipoEntrada, Cufd, _Cuis, _estadoDoc, _idDocumento, _cuf, _estado, _mensaje) Then
                        Dim _DebCre As String = _record.GetValue("DebitoCreditoID").ToString
                        ' One clsDebitoCredito instance is reused, and its id and status are
                        ' overwritten for each record before setEstado saves them.
                        _faceCred._DebitoCreditoID = _DebCre
                        _faceCred._EstadoSiat = _estado
                        _faceCred.setEstado()
                    End If
                End While
            End If
            '-------------------------
        Else
            ' Passes the date-picker range, whatever the grid filter shows.
            Dim _dato As New clsFactElecContingencias
            _dato.VerificarFacturas(dtpDesdeDate.Value, dtpHastaDate.Value)

        End If
        reload()
        MsgBox("Done")
    End Sub
    ''' <summary>
    ''' Closes the contingency of the selected record through the configuration form's
    ''' EventoFueraLinea and reports the state text it returns.
    ''' </summary>
    Private Sub butTerminar_Click(sender As Object, e As EventArgs)
        Try
            Dim element As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            If Not element Is Nothing Then
                Dim table As GridTable = IIf(TypeOf element.ParentTable Is GridTable, element.ParentTable, Nothing)
                'muestra los valores de la fila y celda
                Dim tableControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                Dim curcell As GridCurrentCell = tableControl.CurrentCell
                Dim style As GridTableCellStyleInfo = table.GetTableCellStyle(curcell.RowIndex, curcell.ColIndex)
                Dim record As GridRecord = IIf(TypeOf element Is GridRecord, element, Nothing)
                If record Is Nothing AndAlso (TypeOf element Is GridRecordRow) Then
                    record = IIf(TypeOf element.ParentRecord Is GridRecord, element.ParentRecord, Nothing)
                End If
                If Not record Is Nothing Then
                    rec1 = record
                    ' A null ContingenciaID counts as 0, which means the record has no
                    ' contingency.
                    Dim _contin As Integer = NZ(record.GetValue("ContingenciaID"), 0)
                    If _contin > 0 Then
                        Dim _Estado As String = ""
                        Dim _ok As Boolean = True
                        Dim allReady As New frmEntFactElectConfiguracion
                        allReady._PersonalID = _PersonalID
                        ' A True result with an empty state means success, and a non-empty state
                        ' means it failed with that reason. A False result shows the state text,
                        ' and shows nothing when the state is empty.
                        If allReady.EventoFueraLinea(_Estado, _PersonalID, _contin) = True Then
                        Else
                            _ok = False
                        End If
                        'Resultado return
                        If _ok = True Then
                            If _Estado.Length > 0 Then

                                MsgBox("No se pudo terminar la Contingencias. " & vbCrLf & vbCrLf & _Estado)
                            Else
                                MsgBox("Contingencia Concluida")
                            End If
                        Else
                            If _Estado.Length > 0 Then
                                If _Estado = "Validacion Pendiente" Then
                                    MsgBox(_Estado)
                                Else
                                    MsgBox("No se pudo terminar la Contingencias. " & vbCrLf & vbCrLf & _Estado)
                                End If

                            End If
                        End If
                    Else
                        MsgBox("No tiene Contingencia")
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub GridGroupingControl2_TableControlCurrentCellStartEditing(sender As Object, e As GridTableControlCancelEventArgs) Handles GridGroupingControl2.TableControlCurrentCellStartEditing
        ' Cancels every edit attempt so the grid stays read-only even though its cells can take
        ' focus.
        e.Inner.Cancel = True
    End Sub

    Private Sub gridGroupingControl2_QueryCellStyleInfo(ByVal sender As Object, ByVal e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' do not modify recordrows
        If e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell Then
            ' Static cells display values without an editor, for both plain and alternate data
            ' rows.
            e.Style.CellType = "Static"


            If e.TableCellIdentity.Column.MappingName = "Monto" Or
               e.TableCellIdentity.Column.MappingName = "MontoDevuelto" Then
                ' Shows the two amount columns with two decimals; under the forced culture 1234.5
                ' appears as 1234,50 with no group separator.
                e.Style.Format = "#0.00"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Toggles the annulment of the selected note at the tax service: an annulled note has its
    ''' annulment reverted, and any other note is annulled. Each success is saved locally and
    ''' emailed, and the grid is reloaded.
    ''' </summary>
    Private Sub VerCuentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerCuentaToolStripMenuItem.Click
        Try
            Dim element As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            If Not element Is Nothing Then
                Dim table As GridTable = IIf(TypeOf element.ParentTable Is GridTable, element.ParentTable, Nothing)
                'muestra los valores de la fila y celda
                Dim tableControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                Dim curcell As GridCurrentCell = tableControl.CurrentCell
                Dim style As GridTableCellStyleInfo = table.GetTableCellStyle(curcell.RowIndex, curcell.ColIndex)
                Dim record As GridRecord = IIf(TypeOf element Is GridRecord, element, Nothing)
                If record Is Nothing AndAlso (TypeOf element Is GridRecordRow) Then
                    record = IIf(TypeOf element.ParentRecord Is GridRecord, element.ParentRecord, Nothing)
                End If
                If Not record Is Nothing Then
                    rec1 = record
                    Dim _fac As Integer = NZ(record.GetValue("DebitoCreditoID"), 0)
                    Dim _Correo As String = NZ(record.GetValue("Correo"), "")
                    Dim _idDocumento As Integer = 24 'aca la factura debe ser 1
                    ' The fields used in the email and the tax-service call fall back through NZ
                    ' when the column is null, e.g. the emission date falls back to today.
                    Dim _cuf As String = NZ(record.GetValue("Codigo"), 0)
                    Dim _NroNotaDebitoCredito As Integer = NZ(record.GetValue("NroNotaCreditoDebito"), 0)
                    Dim _FechaEmision As Date = NZ(record.GetValue("FechaEmision"), Date.Today)
                    Dim _MontoDevuelto As Double = NZ(record.GetValue("MontoDevuelto"), 0)
                    Dim _Anulada As Boolean = NZ(record.GetValue("Anulada"), False)
                    If _fac > 0 Then
                        Dim _objSettings As New clsFactElecConfig
                        ' Continues only when the configuration reports an active token and has
                        ' filled CodigoAmbiente and CodigoPuntoVenta.
                        If _objSettings.devolverDatosSiTokenActivo1 Then
                            'Obteniendo CUIS - CUFD - CodigoControl
                            '----------------------------------------------------------------------------------------
                            Dim _objObtCod As New clsFactElecObtencionCodigos(_objSettings.CodigoAmbiente)
                            Dim _Cuis As String = ""
                            Dim Cufd As String = ""
                            Dim CodigoControl As String = ""
                            ' Both codes start empty, so a fresh CUIS and CUFD are always
                            ' requested before either service call.
                            If _Cuis.Length = 0 Then
                                Call _objObtCod.ObtenerCUIS(_Cuis, _objSettings.CodigoPuntoVenta)
                            End If
                            If Cufd.Length = 0 Then Call _objObtCod.ObtenerCUFD(Cufd, CodigoControl, Now, 0, False, False)
                            '-----------------------------------------------------------------------------------------
                            Dim _objSectorDoctoAjuste As New clsFactElecSectorDoctoAjuste(_objSettings.CodigoAmbiente)
                            Dim _Ok As Boolean = False
                            Dim _estadoDoc As Integer = 1
                            If _idDocumento = 8 Then
                                _estadoDoc = 2
                            ElseIf _idDocumento = 24 Then
                                _estadoDoc = 3
                            End If

                            ' Fixed codes passed to the tax service, with motive 2 used only for
                            ' annulment; as above, document id 24 gives document state 3.
                            Dim _codReto As Integer = 1
                            Dim _motivo As Integer = 2
                            ' The stored Anulada flag chooses the operation: True reverts the
                            ' annulment, and False or null (NZ gives False) annuls.
                            If _Anulada = True Then
                                If _objSectorDoctoAjuste.revertirAnulacionDocumentoAjuste(_codReto, Cufd, _Cuis, _estadoDoc, _idDocumento, _cuf, _Ok) = True Then
                                    Dim _objFE As New clsDebitoCredito
                                    _objFE._DebitoCreditoID = _fac
                                    _objFE._EstadoSiat = 1
                                    ' The local record is changed only after the service call
                                    ' returns True, first the annulment flag and then SIAT status
                                    ' 1.
                                    _objFE.RevertirAnular()
                                    _objFE.setEstado()

                                    'envio email
                                    If _Correo.Length > 0 Then
                                        ' The email goes out only when the invoice has an address;
                                        ' the issuer NIT and company name are read from
                                        ' configuration through by-reference calls.
                                        Dim _IntNIT As Long = 0
                                        Dim _srtRazonSocial As String = ""

                                        Dim _dtConfiguracion As New ctlFactElectConfiguracion
                                        Call _dtConfiguracion.DevolverNIT(_IntNIT)

                                        Dim _dtConfig As New ctlConfiguraciones
                                        Call _dtConfig.DevolverRazonSocial(_srtRazonSocial)
                                        Dim _ConfigSucursal As New ctlConfiguraciones
                                        ' The subject ends with the branch description, or the
                                        ' branch name when the description is empty.
                                        ImprimiendoComandas.sendEmailAnularFactura(_Correo, "Welravio - Nota Debito Credito Anulacion Revertida  - " & If(_ConfigSucursal.devolverDescripcion.ToString.Length = 0, _ConfigSucursal.devolverSucursal, _ConfigSucursal.devolverDescripcion), "Esta es una notificación automátizada para avisarle que a sido revertida la anulación de la Nota Credito Debito Nro " & _NroNotaDebitoCredito & vbCrLf & " Monto Devuelto " & _MontoDevuelto & vbCrLf & " Emitida el " & VariableGeneral.ArmarFechaSTR(_FechaEmision) & vbCrLf & " Codigo de Autorización " & _cuf & vbCrLf & " Emitada por " & _IntNIT & " / " & _srtRazonSocial)

                                    End If
                                    MsgBox("Anulación revertida")
                                    ' Reload so the grid shows the new Anulada flag, because the
                                    ' next menu action decides its branch from it.
                                    reload()
                                Else
                                    ' When the call fails, _Ok as set by the service call decides
                                    ' the message: True means the note exists but could not be
                                    ' changed, and False reports that it does not exist in SIAT.
                                    If _Ok = True Then
                                        MsgBox("No se pudo desanular")
                                    Else
                                        MsgBox("No se pudo desanular, no existe en el siat")
                                    End If
                                End If
                            Else
                                ' Annuls with the fixed motive, and on success marks the local
                                ' record annulled with SIAT status 2 in the same order as the
                                ' revert path.
                                If _objSectorDoctoAjuste.AnularDocumentoAjuste(_motivo, _codReto, Cufd, _Cuis, _estadoDoc, _idDocumento, _cuf, _Ok) = True Then
                                    Dim _objFE As New clsDebitoCredito
                                    _objFE._DebitoCreditoID = _fac
                                    _objFE._EstadoSiat = 2
                                    _objFE.anular()
                                    _objFE.setEstado()
                                    'envio email
                                    If _Correo.Length > 0 Then
                                        Dim _IntNIT As Long = 0
                                        Dim _srtRazonSocial As String = ""

                                        Dim _dtConfiguracion As New ctlFactElectConfiguracion
                                        Call _dtConfiguracion.DevolverNIT(_IntNIT)

                                        Dim _dtConfig As New ctlConfiguraciones
                                        Call _dtConfig.DevolverRazonSocial(_srtRazonSocial)
                                        Dim _ConfigSucursal As New ctlConfiguraciones
                                        ImprimiendoComandas.sendEmailAnularFactura(_Correo, "Welravio - Nota Debito Credito Anulada - " & If(_ConfigSucursal.devolverDescripcion.ToString.Length = 0, _ConfigSucursal.devolverSucursal, _ConfigSucursal.devolverDescripcion), "Esta es una notificación automátizada para avisarle que a sido anulada la Nota Credito Debito Nro " & _NroNotaDebitoCredito & vbCrLf & " Monto Devuelto " & _MontoDevuelto & vbCrLf & " Emitida el " & VariableGeneral.ArmarFechaSTR(_FechaEmision) & vbCrLf & " Codigo de Autorización " & _cuf & vbCrLf & " Emitada por " & _IntNIT & " / " & _srtRazonSocial)
                                    End If

                                    MsgBox("Anulada")
                                    reload()
                                Else
                                    ' Same use of _Ok as in the revert branch to tell a refusal
                                    ' apart from a note unknown to SIAT.
                                    If _Ok = True Then
                                        MsgBox("No se pudo anular")
                                    Else
                                        MsgBox("No se pudo anular, no existe en el siat")
                                    End If
                                End If

                            End If
                        Else
                            MsgBox("No tiene token activo")
                        End If
                    Else
                        MsgBox("No tiene DebitoCreditoID")
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the debit/credit note form for the selected record's invoice as a modal dialog,
    ''' passing the visit, payment group and person ids.
    ''' </summary>
    Private Sub HacerNotaDebitoCreditoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            Dim element As Element = GridGroupingControl2.Table.GetInnerMostCurrentElement()
            If Not element Is Nothing Then
                Dim table As GridTable = IIf(TypeOf element.ParentTable Is GridTable, element.ParentTable, Nothing)
                'muestra los valores de la fila y celda
                Dim tableControl As GridTableControl = GridGroupingControl2.GetTableControl(table.TableDescriptor.Name)
                Dim curcell As GridCurrentCell = tableControl.CurrentCell
                Dim style As GridTableCellStyleInfo = table.GetTableCellStyle(curcell.RowIndex, curcell.ColIndex)
                Dim record As GridRecord = IIf(TypeOf element Is GridRecord, element, Nothing)
                If record Is Nothing AndAlso (TypeOf element Is GridRecordRow) Then
                    record = IIf(TypeOf element.ParentRecord Is GridRecord, element.ParentRecord, Nothing)
                End If
                If Not record Is Nothing Then
                    rec1 = record
                    Dim _fac As Integer = NZ(record.GetValue("FacturaID"), 0)
                    If _fac > 0 Then
                        Dim NotaNC = New frmNotaDebitoCredito
                        ' Null visit and payment-group ids are passed as 0.
                        NotaNC.ini(_fac, NZ(record.GetValue("VisitaID"), 0), NZ(record.GetValue("AgruparPagoID"), 0), _PersonalID)
                        NotaNC.ShowDialog()
                    Else
                        MsgBox("No tiene FacturaID")
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
