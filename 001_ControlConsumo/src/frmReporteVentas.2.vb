' Drives a sales report form: on load it sets a default date window from the shift closing hour,
' fills the shift and client combos, then calls generar and picks the chart view from the check
' box. Changing the shift combo recomputes that window. The grid formats money columns in two cell
' types, and the menus export the grid to Excel with preview-row notes, expand or collapse it, or
' close the form. The window logic is written twice (shift handler and load), so both copies must
' change together.
Imports Syncfusion.Windows.Forms.Chart
Imports System.IO
Imports ControlConsumoLib.VariableGeneral
Imports System.Windows.Forms.DataVisualization
Imports ControlConsumoLib
Imports System.Windows.Forms.DataVisualization.Charting
Imports Syncfusion.Runtime.Serialization.Binary
Imports Syncfusion.Data
Imports Syncfusion.Windows.Forms.Chart.Model.ChartDomain
Imports Newtonsoft.Json
Imports ConfigRennelor

Partial Public Class frmReporteVentas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind to the chart, grid and check box.
    ''' </summary>
    Private WithEvents ChartControl1 As Syncfusion.Windows.Forms.Chart.ChartControl
    Private WithEvents gridGroupingControl1 As Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl
    Private WithEvents checkBoxAdv1 As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Friend WithEvents miJalnodor As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Runs for every grid cell as it is styled, so it should stay cheap; only the two cell types
    ''' tested below are altered.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles gridGroupingControl1.QueryCellStyleInfo

        ' The cell types are given by their numeric values 25 and 26; every other cell keeps its
        ' default style.
        If e.TableCellIdentity.TableCellType = CType(25, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) OrElse
           e.TableCellIdentity.TableCellType = CType(26, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) Then
            ' "Static" shows the value as display-only text rather than as an editor.
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Costo_Indirecto" Or e.TableCellIdentity.Column.MappingName = "Costo" Or e.TableCellIdentity.Column.MappingName = "Descuento" _
            Or e.TableCellIdentity.Column.MappingName = "Precio Unit" Or e.TableCellIdentity.Column.MappingName = "Utilidad" Or e.TableCellIdentity.Column.MappingName = "Pagado" Or e.TableCellIdentity.Column.MappingName = "Debe" Then
                ' One decimal place with at least one integer digit, e.g. 12.345 shows as "12.3"
                ' and 0.04 as "0.0".
                e.Style.Format = "#0.0"
            End If
        End If


    End Sub

    Private Sub cboTurnos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTurnos.SelectedValueChanged
        ' While the combo is still being bound, SelectedValue can be the whole row object rather
        ' than an ID, so there is nothing to compare yet.
        If TypeOf cboTurnos.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        ' A positive value is a real shift ID; zero or less falls back to the default window
        ' below.
        If cboTurnos.SelectedValue > 0 Then
            Dim oTurno = New clsTurnos With {
                .TurnoID = cboTurnos.SelectedValue
            }
            ' The shift object receives the four picker values; the window for the chosen shift
            ' comes from that call.
            oTurno.returnFechasXturno(dtpDesdeDate.Value, dtpDesdeTime.Value, dtpHastaDate.Value, dtpHastaTime.Value)
        Else
            ' With a closing hour of 6, at 03:00 the window runs from yesterday 06:00 to today
            ' 06:00, and at 10:00 from today 06:00 to tomorrow 06:00.
            If Now.Hour < _horaCierreTurno Then
                dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
                dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)
                ' Both time pickers get today plus the closing hour, so their time of day is that
                ' hour on either branch.
                dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
            Else
                dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
                dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Everything after the first three lines sits in one Try, so a failure while filling combos or
    ''' in generar stops the rest and shows only its message.
    ''' </summary>
    Private Sub frmReporteProductosInventarios_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        PropiedadesGenerales.setIcon(Me.Icon)
        filter = New Syncfusion.GridHelperClasses.GridOffice2007Filter()
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Try
            ' Same default window as the shift handler, set before the combos are filled so
            ' generar sees it.
            If Now.Hour < _horaCierreTurno Then
                dtpDesdeDate.Value = Today.AddDays(-1).AddHours(_horaCierreTurno)
                dtpHastaDate.Value = Today.AddHours(_horaCierreTurno)
                dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
            Else
                dtpDesdeTime.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(_horaCierreTurno)
                dtpDesdeDate.Value = Today.AddHours(_horaCierreTurno)
                dtpHastaDate.Value = Today.AddDays(1).AddHours(_horaCierreTurno)
            End If
            Dim oTurno = New clsTurnos
            PropiedadesGenerales.RellenarComboBox(cboTurnos, oTurno.DevolverTurnos, True, "")
            ' When the configuration does not handle shifts, the combo is hidden but still filled.
            If configuration.gManejaTurnos = False Then
                cboTurnos.Visible = False
            End If

            Dim ocliente As New ControlConsumoLib.ctlClientes
            Dim oCliente_NT = New ctlClientes_NT
            If configuration.gStyleBoliches1 = 101 Then
                PropiedadesGenerales.RellenarComboBox(cboCliente, oCliente_NT.DevolverCliente, True, "Todos")
            Else
                PropiedadesGenerales.RellenarComboBox(cboCliente, ocliente.DevolverCliente, True, "Todos")
            End If


            ' Called only after the pickers and both combos are filled, so it runs against the
            ' default range and selections.
            generar(True)
            ' The chart view type is taken from the check box once, after the report is generated.
            If Me.checkBoxAdv1.Checked = True Then
                charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.Stacked
            Else
                charthelp.ViewType = Syncfusion.Windows.Forms.ViewType.Normal
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        Me.Height = Me.Height + 1
        Me.Refresh()
        Me.Activate()
        Dim bitMap = PropiedadesGenerales.CaptureControl(gridGroupingControl1)
        Dim pic = New PictureBox()
        pic.Image = bitMap
        Dim imageName As String = ""
        Dim save1 As SaveFileDialog = New SaveFileDialog()
        ' The order of the six filter entries matches the FilterIndex values 1 to 6 used in both
        ' Select Case blocks.
        save1.Filter = "Bitmap (*.bmp)|*.bmp|JPEG image (*.jpg)|*.jpg|Gif image (*.gif)|*.gif" & "|Tif image (*.tif;*.tiff)|*.tif;*.tiff|PNG image (*.png)|*.png" & "|Windows metafile (*.wmf)|*.wmf"

        save1.OverwritePrompt = True
        save1.FileName = Path.GetFileNameWithoutExtension(imageName)
        Select Case LCase(Path.GetExtension(imageName))
            Case ".bmp"
                save1.FilterIndex = 1
            Case ".jpg"
                save1.FilterIndex = 2
            Case ".gif"
                save1.FilterIndex = 3
            Case ".tif", ".tiff"
                save1.FilterIndex = 4
            Case ".png"
                save1.FilterIndex = 5
            Case ".wmf"
                save1.FilterIndex = 6
        End Select
        If Not save1.ShowDialog() = DialogResult.OK Then
            Return
        End If
        ' If we already have an image with this name then 
        ' delete it now. We don't need a confirmation as  
        ' the OverwritePrompt property is True. 
        If File.Exists(save1.FileName) Then
            Kill(save1.FileName)
        End If
        imageName = save1.FileName
        ' The image format follows the filter the user picked in the dialog, not the extension
        ' typed in the file name.
        Select Case save1.FilterIndex
            Case 1
                pic.Image.Save((imageName), Imaging.ImageFormat.Bmp)
                Exit Select
            Case 2
                pic.Image.Save((imageName), Imaging.ImageFormat.Jpeg)
                Exit Select
            Case 3
                pic.Image.Save((imageName), Imaging.ImageFormat.Gif)
                Exit Select
            Case 4
                pic.Image.Save((imageName), Imaging.ImageFormat.Tiff)
                Exit Select
            Case 5
                pic.Image.Save((imageName), Imaging.ImageFormat.Png)
                Exit Select
            Case 6
                pic.Image.Save((imageName), Imaging.ImageFormat.Wmf)
                Exit Select
        End Select
        Me.Height = Me.Height - 1
        Me.Refresh()

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Exports the grouping grid to an .XLS file and then offers to open it.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExportaExcel.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Files(*.XLS)|*.XLS"
        saveFileDialog1.AddExtension = True
        saveFileDialog1.DefaultExt = ".XLS"
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            If saveFileDialog1.CheckPathExists Then
                Dim groupingconverter As New Syncfusion.GroupingGridExcelConverter.GroupingGridExcelConverterControl()
                groupingconverter.ExportBorders = True
                groupingconverter.HeaderBackColor = Color.DodgerBlue
                groupingconverter.CaptionBackColor = Color.LightSkyBlue
                ' // Set the ExportPreviewRows property to True.
                groupingconverter.ExportPreviewRows = True
                ' // Export the plus/minus buttons of groups and records.
                groupingconverter.ExportGroupPlusMinus = True
                groupingconverter.ExportRecordPlusMinus = True
                ' // Handle the QueryExportPreviewRowInfo event.
                AddHandler groupingconverter.QueryExportPreviewRowInfo, AddressOf converter_QueryExportPreviewRowInfo
                Dim optionsConverter As Syncfusion.GridExcelConverter.ConverterOptions = 0


                ' //  Export GroupingGrid(gridGroupingControl1) to Excel
                groupingconverter.GroupingGridToExcel(gridGroupingControl1, saveFileDialog1.FileName, optionsConverter)

                ' The converter is disposed once the file is written, before the user is asked
                ' about opening it.
                groupingconverter.Dispose()
                'Launching the Excel.
                If MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Dim helpProcess As New System.Diagnostics.Process()
                    ' Starting a process with the file name opens the workbook in whatever program
                    ' the system associates with .XLS.
                    helpProcess.StartInfo.FileName = saveFileDialog1.FileName
                    helpProcess.Start()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the preview row under each group or record during export; other element kinds keep the
    ''' converter's default.
    ''' </summary>
    Private Sub converter_QueryExportPreviewRowInfo(ByVal sender As Object, ByVal e As Syncfusion.GroupingGridExcelConverter.GroupingGridExportPreviewRowQueryInfoEventArgs)
        If e.Element.Kind = Syncfusion.Grouping.DisplayElementKind.Group Then
            Dim element As Syncfusion.Grouping.Element = e.Element
            ' //  Specify the Preview Notes for Group
            e.Style.CellValue = "Preview notes for Group (" + element.ParentGroup.Name + ": " + element.ParentGroup.Category.ToString() + ")"
            ' //  Set the BackColor as MistyRose
            e.Style.BackColor = Color.MistyRose
            ' Handled tells the converter to use the value and colour set here.
            e.Handled = True
        End If
        If e.Element.Kind = Syncfusion.Grouping.DisplayElementKind.Record Then
            ' // Handle the PreviewRow for Record element.
            Dim element As Syncfusion.Grouping.Element = e.Element
            ' //   Specify the Preview note for Record
            e.Style.CellValue = "Preview notes for Record (" & element.ParentTableDescriptor.Fields(0).Name & ": " & element.ParentRecord.GetValue(element.ParentTableDescriptor.Fields(0).Name) & ")"
            e.Style.BackColor = Color.MistyRose
            e.Handled = True
        End If
    End Sub
    Private Sub menuItemExpandAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemExpandAll.Click

        gridGroupingControl1.Table.ExpandAllRecords()

    End Sub

    Private Sub menuItemCollapseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemCollapseAll.Click

        ' Records are collapsed before groups, leaving the whole table folded.
        gridGroupingControl1.Table.CollapseAllRecords()

        gridGroupingControl1.Table.CollapseAllGroups()

    End Sub

    Private Sub menuItemExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws a title with the four picker values 40 pixels above the top margin; only the heading
    ''' is drawn here.
    ''' </summary>
    Private Sub CustomPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim title As String = "Reporte del " + ArmarSoloFechaSTR(dtpDesdeDate.Value) + " " + armarSoloLaHora(dtpDesdeTime.Value) + " al " + ArmarSoloFechaSTR(dtpHastaDate.Value) + " " + armarSoloLaHora(dtpHastaTime.Value)
        Dim font11 As New Font("Arial", 16, FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        Dim x As Integer = e.MarginBounds.Left
        Dim y As Integer = e.MarginBounds.Top - 40
        e.Graphics.DrawString(title, font11, brush, x, y)
    End Sub
End Class
