' Shows a report of expenses and purchases in a Syncfusion grouping grid for a date range that
' defaults to the current business day, which runs from one shift-closing hour to the next. Load
' and reload both fetch a DataTable from ctlGastos using the date pickers and filter controls,
' then bind it and add two custom summary rows over the Pagado column. QueryCustomSummary supplies
' the calculation for those rows by name. Each visible date picker copies its value into a paired
' hidden picker, and both sets of values go into the query. Double-clicking a record opens it for
' editing and re-runs the query when the edit is accepted. Imprimir prints the grid with a drawn
' title header.
Imports ControlConsumoLib
Imports Syncfusion.GridHelperClasses

Imports Syncfusion.Windows.Forms.Grid

Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Grouping


''' <summary>
''' Report form built on frmAHeredarReporte, whose Imprimir it overrides. All data and filtering
''' flow through GridGroupingControl2.
''' </summary>
Public Class frmReporteGastos

    Inherits frmAHeredarReporte
    Dim last_obs, mesero2 As String
    ''' <summary>
    ''' Passed as the second argument to frmEntGastos.CargarDatosID when a row is opened for
    ''' editing. Callers set it before the user double-clicks a record.
    ''' </summary>
    Public _MeseroID As Integer
    Private quantityFieldDescriptor As FieldDescriptor

#Region "Propiedades"



#End Region


    ''' <summary>
    ''' Reacts to a shift choice by setting the date range either to that shift's dates or to the
    ''' current business day.
    ''' </summary>
    Private Sub cboTurnos_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTurnos.SelectedValueChanged
        ' Ignores values that are not yet a plain ID, such as a DataRowView, and ignores an empty
        ' selection, so the comparison below only sees a real key.
        If TypeOf (cboTurnos.SelectedValue) Is DataRowView Then Exit Sub
        If cboTurnos.SelectedValue Is Nothing Then Exit Sub

        ' A positive ID hands the four picker values to clsTurnos for the chosen shift. Zero or
        ' lower falls back to the same business-day default that Load uses.
        If cboTurnos.SelectedValue > 0 Then
            Dim turnos As New clsTurnos
            turnos.TurnoID = cboTurnos.SelectedValue
            turnos.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeDateP.Value, dtpHastaDate.Value, dtpHastaDateP.Value)


        Else
            ' Before the closing hour, the day still belongs to yesterday. With a closing hour of
            ' 6, at 03:00 on the 10th the range is the 9th 06:00 to the 10th 06:00, and at 14:00
            ' it is the 10th 06:00 to the 11th 06:00.
            If Now.Hour < _horaCierreTurno Then

                dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
                dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)

            Else
                dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
            End If


        End If
    End Sub

    Private Sub frmReporteGastos2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting these pickers fires their ValueChanged handlers, which keep the hidden P pickers
        ' equal to them before the first query.
        If Now.Hour < _horaCierreTurno Then

            dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
            dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)

        Else
            dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
            dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
        End If

        ' Fills the shift and expense-type combos before querying, because cboGastos.SelectedValue
        ' is one of the query arguments.
        Dim objTurnos As New clsTurnos
        RellenarComboBox(cboTurnos, objTurnos.DevolverTurnos, True, "")


        Dim tiposgastos As New ctlTiposGastos
        RellenarComboBox(Me.cboGastos, tiposgastos.devolverTiposGastosPorDescripcion, True, "Todos")

        Dim gastos As New ctlGastos
        ' Arguments are both date ranges, the CheckBox1 flag, the selected expense type, and
        ' whether expenses and purchases are included.
        Dim dt As DataTable = gastos.devolverGastosSalidaProgramada(dtpDesdeDate.Value, dtpHastaDate.Value, dtpDesdeDateP.Value, dtpHastaDateP.Value, _
                                CheckBox1.Checked, cboGastos.SelectedValue, ChbGastos.Checked, ChbCompras.Checked)
        ' Clearing the source first makes the grid drop the old schema before the new table is
        ' bound. The table is named after the form caption.
        Me.GridGroupingControl2.DataSource = Nothing
        dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dt

        ' This runs after the first query, so it only affects later reloads. For the configuration
        ' value 347, only expenses start checked; for any other value, both types do.
        If ConfigRennelor.configuration.gStyleBoliches1 = 347 Then
            ChbGastos.Checked = True
            ChbCompras.Checked = False
        Else
            ChbGastos.Checked = True
            ChbCompras.Checked = True
        End If

        ' Enables the filter dropdown on every column of the newly bound table.
        For Each item As GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            item.AllowFilter = True
        Next

        ' Without this handler, the Custom summary columns below would have no calculation to run.
        AddHandler Me.GridGroupingControl2.QueryCustomSummary, AddressOf gridGroupingControl1_QueryCustomSummary

        ' Both summary columns read Pagado with SummaryType.Custom. Only their Name differs, and
        ' that Name picks PagadoBs or PagadoDolares in QueryCustomSummary.
        Dim Descripcion As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor

        Descripcion.Name = "PagadoBs"
        Descripcion.DataMember = "Pagado"
        Descripcion.DisplayColumn = "Pagado"
        Descripcion.Format = "{Total}"
        Descripcion.SummaryType = SummaryType.Custom
        Me.GridGroupingControl2.TableDescriptor.SummaryRows.Add(New GridSummaryRowDescriptor("Row 1", "Pagado Bs.", Descripcion))

        Dim Descripcion2 As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor

        Descripcion2.Name = "PagadoDolares"
        Descripcion2.DataMember = "Pagado"
        Descripcion2.DisplayColumn = "Pagado"
        Descripcion2.Format = "{Total}"
        Descripcion2.SummaryType = SummaryType.Custom
        Me.GridGroupingControl2.TableDescriptor.SummaryRows.Add(New GridSummaryRowDescriptor("Row 2", "Pagado $Us.", Descripcion2))


        Descripcion.Appearance.AnySummaryCell.HorizontalAlignment = GridHorizontalAlignment.Right
        Descripcion2.Appearance.AnySummaryCell.HorizontalAlignment = GridHorizontalAlignment.Right


        ' Groups show their record count and a caption summary instead of full summary rows.
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"


    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        reload()

    End Sub

    ''' <summary>
    ''' Re-queries with the current filters and rebuilds the grid's filters and summary rows, as
    ''' Load does.
    ''' </summary>
    Sub reload()

        Try
            ' At least one of expense or purchase must be checked. Otherwise the user is told, and
            ' the sub returns without querying.
            If ChbCompras.Checked = False And ChbGastos.Checked = False Then
                MsgBox("Seleccione el tipo  por favor - Gasto - Compra -")
                Exit Sub
            End If
            ' Ranges longer than two days widen the second column from 50 to 130, in step with
            ' QueryCellStyleInfo adding the time to Fecha. Any error here, for example a missing
            ' column, is swallowed, and the query still runs.
            Dim cont As Integer = DateDiff(DateInterval.Day, dtpDesdeDate.Value, Me.dtpHastaDate.Value)
            If cont > 2 Then
                Me.GridGroupingControl2.Table.TableDescriptor.Columns.Item(1).Width = 130
            Else : Me.GridGroupingControl2.Table.TableDescriptor.Columns.Item(1).Width = 50
            End If
        Catch ex As Exception

        End Try


        Dim gastos As New ctlGastos
        Dim dt As DataTable = gastos.devolverGastosSalidaProgramada(dtpDesdeDate.Value, dtpHastaDate.Value, dtpDesdeDateP.Value, dtpHastaDateP.Value, _
                                 CheckBox1.Checked, cboGastos.SelectedValue, ChbGastos.Checked, ChbCompras.Checked)
        Me.GridGroupingControl2.DataSource = Nothing
        dt.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dt

        For Each item As GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            item.AllowFilter = True
        Next
        AddHandler Me.GridGroupingControl2.QueryCustomSummary, AddressOf gridGroupingControl1_QueryCustomSummary

        Dim Descripcion As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor

        Descripcion.Name = "PagadoBs"
        Descripcion.DataMember = "Pagado"
        Descripcion.DisplayColumn = "Pagado"
        Descripcion.Format = "{Total}"
        Descripcion.SummaryType = SummaryType.Custom
        Me.GridGroupingControl2.TableDescriptor.SummaryRows.Add(New GridSummaryRowDescriptor("Row 1", "Pagado Bs.", Descripcion))

        Dim Descripcion2 As GridSummaryColumnDescriptor = New GridSummaryColumnDescriptor
        Descripcion2.Name = "PagadoDolares"
        Descripcion2.DataMember = "Pagado"
        Descripcion2.DisplayColumn = "Pagado"
        Descripcion2.Format = "{Total}"
        Descripcion2.SummaryType = SummaryType.Custom
        Me.GridGroupingControl2.TableDescriptor.SummaryRows.Add(New GridSummaryRowDescriptor("Row 2", "Pagado $Us.", Descripcion2))


        Descripcion.Appearance.AnySummaryCell.HorizontalAlignment = GridHorizontalAlignment.Right
        Descripcion2.Appearance.AnySummaryCell.HorizontalAlignment = GridHorizontalAlignment.Right


        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub

    ''' <summary>
    ''' Formats each data cell as it is painted, so the rules follow the current pickers without
    ''' needing a rebind.
    ''' </summary>
    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell Then
            ' Static cells display values without opening an editor. Edits are made through the
            ' double-click dialog instead.
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Pagado" Or _
                e.TableCellIdentity.Column.MappingName = "Por Pagar" Or _
                e.TableCellIdentity.Column.MappingName = "Tipo Cambio" Then
                ' The custom format drops padding zeros: 12.5 shows as 12.5, 0.456 as .46, and
                ' 1234.5 as 1234.5.
                e.Style.Format = "##.##"
            End If
            ' For example, the 9th 06:00 to the 12th 06:00 gives 3 days, so Fecha shows the time
            ' as well. One day keeps the column's default format.
            Dim cont As Integer = DateDiff(DateInterval.Day, dtpDesdeDate.Value, Me.dtpHastaDate.Value)

            If cont > 2 Then
                If e.TableCellIdentity.Column.MappingName = "Fecha" Then e.Style.Format = "dd/MM/yyyy HH:mm"
            End If


        End If


    End Sub
    ''' <summary>
    ''' Matches summary columns by Name and gives each the factory that creates its summary object.
    ''' Names not listed keep the grid's default behaviour.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCustomSummary(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridQueryCustomSummaryEventArgs)
        Select Case e.SummaryColumn.Name
            Case "PagadoBs"
                e.SummaryDescriptor.CreateSummaryMethod = AddressOf PagadoBs.CreateSummaryMethod
            Case "PagadoDolares"
                e.SummaryDescriptor.CreateSummaryMethod = AddressOf PagadoDolares.CreateSummaryMethod
            Case "QuantityMedian"
                e.SummaryDescriptor.CreateSummaryMethod = AddressOf StatisticsSummary.CreateSummaryMethod
        End Select

    End Sub

    ''' <summary>
    ''' Builds a print document from the grid's table control, lets the user pick a printer, and
    ''' prints only when the dialog returns OK.
    ''' </summary>
    Public Overrides Sub Imprimir()
        Dim pd As GridPrintDocumentAdv = New GridPrintDocumentAdv(Me.GridGroupingControl2.TableControl)
        Me.GridGroupingControl2.DataSource = Me.GridGroupingControl2.DataSource

        ' Margins are left, right, top and bottom in hundredths of an inch. HeaderHeight reserves
        ' the band that pd_DrawGridPrintHeader1 draws into.
        pd.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(5, 55, 5, 5)
        pd.HeaderHeight = 70


        pd.DefaultPageSettings.Landscape = False

        ' Columns are always scaled to the page width. CheckBox1 only switches the orientation to
        ' landscape.
        If CheckBox1.Checked = True Then
            pd.ScaleColumnsToFitPage = True
            pd.DefaultPageSettings.Landscape = True

        Else
            pd.ScaleColumnsToFitPage = True
            pd.DefaultPageSettings.Landscape = False
        End If


        ' The handler is attached to this new document each time, so each printout gets the title
        ' header.
        AddHandler pd.DrawGridPrintHeader, AddressOf pd_DrawGridPrintHeader1

        Dim dialogoImpresion As PrintDialog = New PrintDialog()
        dialogoImpresion.Document = pd

        If dialogoImpresion.ShowDialog() = DialogResult.OK Then
            pd.Print()
        End If

    End Sub

    ''' <summary>
    ''' Draws the header band: the form caption plus the start date as the title, a double rule at
    ''' the top, and a double rule at the bottom.
    ''' </summary>
    Private Sub pd_DrawGridPrintHeader1(ByVal sender As Object, ByVal e As GridPrintHeaderFooterTemplateArgs)
        Dim headerrect As Rectangle = CType(e.DrawRectangle, Rectangle)
        Dim logosize As SizeF = New SizeF(CType(headerrect.Width / 3, Single), headerrect.Height * 0.8F)
        Dim topLeft As PointF = New PointF(CType(e.DrawRectangle.Width - logosize.Width - 20, Single), headerrect.Y + 5)

        'Draw Title
        Dim titleColor As Color = Color.FromArgb(44, 71, 120)
        Dim titleBrush As SolidBrush = New SolidBrush(titleColor)

        'This is title font that is used to print Grid Title.
        Dim titleFont As Font = New Font("Helvetica", 20, FontStyle.Bold)

        'This is string format to align grid title.
        Dim titleFormat As StringFormat = New StringFormat()
        titleFormat.Alignment = StringAlignment.Near
        titleFormat.LineAlignment = StringAlignment.Near

        'Here rectangle fromed around the grid title
        e.Graphics.DrawString(Me.Text & "  " & armarSoloLaFecha(Me.dtpDesdeDate.Value), titleFont, titleBrush, New RectangleF(headerrect.Location.X + 20, headerrect.Location.Y + 20, e.DrawRectangle.Width, e.DrawRectangle.Height), titleFormat)

        'Draw double line as a Grid Header.
        Dim penBlue As Pen = New Pen(Color.DarkBlue, 0.8F)
        Dim headerPen As Pen = penBlue
        ' Each pair of lines is 3 pixels apart: at 2 and 5 pixels below the top, and at 8 and 5
        ' pixels above the bottom.
        e.Graphics.DrawLine(headerPen, New Point(headerrect.Left, headerrect.Top + 2), New Point(headerrect.Right, headerrect.Top + 2))
        e.Graphics.DrawLine(headerPen, New Point(headerrect.Left, headerrect.Top + 5), New Point(headerrect.Right, headerrect.Top + 5))
        'Draw double line as a Grid Footer.
        e.Graphics.DrawLine(headerPen, New Point(headerrect.Left, headerrect.Bottom - 8), New Point(headerrect.Right, headerrect.Bottom - 8))
        e.Graphics.DrawLine(headerPen, New Point(headerrect.Left, headerrect.Bottom - 5), New Point(headerrect.Right, headerrect.Bottom - 5))

        'Cleanup the resources
        titleFont.Dispose()
        titleFormat.Dispose()
        headerPen.Dispose()

    End Sub

    ''' <summary>
    ''' Mirrors each visible picker into its hidden P picker, so every path that changes the range
    ''' also updates the second pair passed to the query.
    ''' </summary>
    Private Sub dtpDesdeDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDesdeDate.ValueChanged
        dtpDesdeDateP.Value = dtpDesdeDate.Value
    End Sub

    Private Sub dtpHastaDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpHastaDate.ValueChanged
        dtpHastaDateP.Value = dtpHastaDate.Value
    End Sub

    ''' <summary>
    ''' Opens the record under the current cell in frmEntGastos, found through its GastoID column.
    ''' </summary>
    Private Sub GridGroupingControl2_TableControlCellDoubleClick(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventArgs) Handles GridGroupingControl2.TableControlCellDoubleClick
        Try
            ' The innermost element can be the record itself or one of its rows. The rows are
            ' resolved to their parent record below, and any other element, such as a caption,
            ' leaves registro as Nothing.
            Dim curElement As Element = CType(GridGroupingControl2.Table, Table).GetInnerMostCurrentElement
            If curElement Is Nothing = False Then
                Dim t As GridTable = CType(IIf(TypeOf curElement.ParentTable Is GridTable, curElement.ParentTable, Nothing), GridTable)
                Dim tablecontrol As GridTableControl = GridGroupingControl2.GetTableControl(CType(t.TableDescriptor, TableDescriptor).Name)
                Dim gc As GridCurrentCell = tablecontrol.CurrentCell
                Dim tableCellStyleInfo As GridTableCellStyleInfo = t.GetTableCellStyle(gc.RowIndex, gc.ColIndex)
                Dim registro As GridRecord = CType(IIf(TypeOf curElement Is GridRecord, curElement, Nothing), GridRecord)

                If registro Is Nothing Then
                    If TypeOf curElement Is GridRecordRow Then
                        registro = CType(IIf(TypeOf curElement.ParentRecord Is GridRecord, curElement.ParentRecord, Nothing), GridRecord)
                    End If
                End If
                If registro Is Nothing = False Then
                    Dim Viajes As New frmEntGastos()

                    Viajes.Text = "Modificar Gastos"

                    ' The record's GastoID, the mesero ID and the current time are passed to the
                    ' edit form.
                    Viajes.CargarDatosID(CInt(registro.GetValue("GastoID")), _MeseroID, Now)
                    Viajes.ShowDialog()
                    ' The grid is refreshed only when the edit is confirmed. Any exception in this
                    ' handler is shown to the user in a message box.
                    If Viajes.DialogResult = Windows.Forms.DialogResult.OK Then
                        reload()
                    End If

                End If


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
