' Stand-in for Syncfusion's Excel export (Syncfusion.XlsIO, Syncfusion.GridExcelConverter,
' Syncfusion.GroupingGridExcelConverter): real .xlsx files written through ClosedXML.
Imports ClosedXML.Excel
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping

Namespace Syncfusion.XlsIO

    Public Enum ExcelVersion
        Excel97to2003
        Excel2007
        Excel2010
        Excel2013
        Excel2016
    End Enum

    Public Interface IRange
        Sub AutofitColumns()
    End Interface

    Public Interface IWorksheet
        Sub ImportDataTable(dt As DataTable, columnHeaders As Boolean, firstRow As Integer, firstColumn As Integer)
        ReadOnly Property UsedRange As IRange
    End Interface

    Public Interface IWorkbook
        ReadOnly Property Worksheets(index As Integer) As IWorksheet
        Sub SaveAs(fileName As String)
    End Interface

    Public Interface IWorkbooks
        Function Create(sheets As Integer) As IWorkbook
    End Interface

    Public Interface IApplication
        Property DefaultVersion As ExcelVersion
        ReadOnly Property Workbooks As IWorkbooks
    End Interface

    Friend Class Hoja
        Implements IWorksheet, IRange
        Private ReadOnly hoja As IXLWorksheet

        Public Sub New(hoja As IXLWorksheet)
            Me.hoja = hoja
        End Sub

        Public Sub ImportDataTable(dt As DataTable, columnHeaders As Boolean, firstRow As Integer, firstColumn As Integer) Implements IWorksheet.ImportDataTable
            Dim f = firstRow
            If columnHeaders Then
                For c = 0 To dt.Columns.Count - 1
                    hoja.Cell(f, firstColumn + c).Value = dt.Columns(c).ColumnName
                Next
                f += 1
            End If
            For Each r As DataRow In dt.Rows
                For c = 0 To dt.Columns.Count - 1
                    hoja.Cell(f, firstColumn + c).Value = If(IsDBNull(r(c)), Nothing, r(c))
                Next
                f += 1
            Next
        End Sub

        Public ReadOnly Property UsedRange As IRange Implements IWorksheet.UsedRange
            Get
                Return Me
            End Get
        End Property

        Public Sub AutofitColumns() Implements IRange.AutofitColumns
            hoja.Columns().AdjustToContents()
        End Sub
    End Class

    Friend Class Libro
        Implements IWorkbook
        Private ReadOnly libro As New XLWorkbook
        Private ReadOnly hojas As New List(Of IWorksheet)

        Public Sub New(sheets As Integer)
            For i = 1 To Math.Max(1, sheets)
                hojas.Add(New Hoja(libro.Worksheets.Add("Sheet" & i)))
            Next
        End Sub

        Public ReadOnly Property Worksheets(index As Integer) As IWorksheet Implements IWorkbook.Worksheets
            Get
                Return hojas(index)
            End Get
        End Property

        Public Sub SaveAs(fileName As String) Implements IWorkbook.SaveAs
            libro.SaveAs(fileName)
        End Sub
    End Class

    Friend Class Aplicacion
        Implements IApplication, IWorkbooks

        ''' <summary>
        ''' DefaultVersion is kept but ignored, and every workbook is written by ClosedXML in the
        ''' .xlsx format, even for Excel97to2003. For that version, Syncfusion's XlsIO writes the
        ''' older binary .xls format.
        ''' </summary>
        Public Property DefaultVersion As ExcelVersion Implements IApplication.DefaultVersion

        Public ReadOnly Property Workbooks As IWorkbooks Implements IApplication.Workbooks
            Get
                Return Me
            End Get
        End Property

        Public Function Create(sheets As Integer) As IWorkbook Implements IWorkbooks.Create
            Return New Libro(sheets)
        End Function
    End Class

    Public Class ExcelEngine
        Implements IDisposable

        Public ReadOnly Property Excel As IApplication = New Aplicacion

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace

Namespace Syncfusion.GridExcelConverter

    <Flags>
    Public Enum ConverterOptions
        [Default] = 0
        None = 0
        Visible = 1
        RowHeaders = 2
        ColumnHeaders = 4
    End Enum

End Namespace

Namespace Syncfusion.GroupingGridExcelConverter

    Public Class GroupingGridExportPreviewRowQueryInfoEventArgs
        Inherits EventArgs
        Public Property Element As Element
        Public Property Style As New GridStyleInfo
        Public Property Handled As Boolean
    End Class

    ''' <summary>Writes the rows a grouping grid shows (captions, records, summaries) to an .xlsx file.</summary>
    Public Class GroupingGridExcelConverterControl
        Implements IDisposable

        Public Delegate Sub GroupingGridExportPreviewRowQueryInfoEventHandler(sender As Object, e As GroupingGridExportPreviewRowQueryInfoEventArgs)
        Public Event QueryExportPreviewRowInfo As GroupingGridExportPreviewRowQueryInfoEventHandler

        Public Property ExportStyle As Boolean = True
        Public Property ExportBorders As Boolean
        Public Property HeaderBackColor As Color
        Public Property CaptionBackColor As Color
        Public Property ExportPreviewRows As Boolean
        Public Property ExportGroupPlusMinus As Boolean
        Public Property ExportRecordPlusMinus As Boolean

        ''' <summary>
        ''' The options argument is ignored: column headers are always written, row headers never
        ''' are, and the plus/minus settings have no effect. Of a cell's style, only the number
        ''' format and back colour are copied. Syncfusion's converter, by contrast, follows
        ''' ConverterOptions.
        ''' </summary>
        Public Sub GroupingGridToExcel(grid As GridGroupingControl, fileName As String, options As Syncfusion.GridExcelConverter.ConverterOptions)
            Dim dgv = grid.TableControl
            Using libro As New XLWorkbook
                Dim hoja = libro.Worksheets.Add("Sheet1")
                For c = 0 To dgv.ColumnCount - 1
                    hoja.Cell(1, c + 1).Value = dgv.Columns(c).HeaderText
                    If Not HeaderBackColor.IsEmpty Then hoja.Cell(1, c + 1).Style.Fill.BackgroundColor = XLColor.FromColor(HeaderBackColor)
                Next
                Dim f = 2
                For i = 0 To Math.Min(dgv.RowCount, grid.Table.DisplayElements.Count) - 1
                    Dim el = grid.Table.DisplayElements(i)
                    For c = 0 To dgv.ColumnCount - 1
                        Dim celda = dgv.Rows(i).Cells(c)
                        Dim st = grid.Table.GetTableCellStyle(i, c)
                        Dim v = celda.Value
                        If v Is Nothing OrElse IsDBNull(v) Then Continue For
                        Dim destino = hoja.Cell(f, c + 1)
                        If TypeOf v Is String Then destino.Value = CStr(v) Else destino.Value = v
                        If st IsNot Nothing AndAlso Not String.IsNullOrEmpty(st.Format) Then destino.Style.NumberFormat.Format = st.Format
                        If ExportStyle AndAlso st IsNot Nothing AndAlso Not st.BackColor.IsEmpty Then destino.Style.Fill.BackgroundColor = XLColor.FromColor(st.BackColor)
                    Next
                    If el.Kind = DisplayElementKind.Caption AndAlso Not CaptionBackColor.IsEmpty Then
                        hoja.Range(f, 1, f, dgv.ColumnCount).Style.Fill.BackgroundColor = XLColor.FromColor(CaptionBackColor)
                    End If
                    f += 1
                    If ExportPreviewRows AndAlso (el.Kind = DisplayElementKind.Record OrElse el.Kind = DisplayElementKind.Caption) Then
                        Dim vista As New Element With {.ParentTable = el.ParentTable, .ParentRecord = el.ParentRecord,
                            .ParentGroup = If(el.Kind = DisplayElementKind.Caption, CType(el, Group), el.ParentGroup), .GroupLevel = el.GroupLevel,
                            .Kind = If(el.Kind = DisplayElementKind.Record, DisplayElementKind.RecordPreview, DisplayElementKind.GroupPreview)}
                        Dim e As New GroupingGridExportPreviewRowQueryInfoEventArgs With {.Element = vista}
                        RaiseEvent QueryExportPreviewRowInfo(Me, e)
                        If e.Handled Then
                            hoja.Cell(f, 1).Value = Convert.ToString(e.Style.CellValue)
                            If Not e.Style.BackColor.IsEmpty Then hoja.Range(f, 1, f, dgv.ColumnCount).Style.Fill.BackgroundColor = XLColor.FromColor(e.Style.BackColor)
                            f += 1
                        End If
                    End If
                Next
                Dim usado = hoja.Range(1, 1, f - 1, Math.Max(1, dgv.ColumnCount))
                If ExportBorders Then
                    usado.Style.Border.InsideBorder = XLBorderStyleValues.Thin
                    usado.Style.Border.OutsideBorder = XLBorderStyleValues.Thin
                End If
                hoja.Columns().AdjustToContents()
                libro.SaveAs(fileName)
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
