' Lists the customers whose birthday falls in a chosen month and shows them in a filterable
' grouping grid. The form fills the grid once on load for the current month and again whenever
' Button1 is clicked for the month picked in cboMes. Both paths fetch from ctlClientes_NT when the
' configured style is Buffalo and from ControlConsumoLib.ctlClientes otherwise. Imprimir prints
' the grid's table control through a print dialog, with pd_DrawGridPrintHeader1 drawing the page
' header.
Imports ConfigRennelor

Public Class frmReporteCumpleaños

    Dim last_obs As String, mesero As String
    Private quantityFieldDescriptor As Syncfusion.Grouping.FieldDescriptor
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'Esto es para el modulo multiboliche
        Dim dt As DataTable
        Dim bll_NT As New ctlClientes_NT

        'Esto es para el modulo original
        Dim bll As New ControlConsumoLib.ctlClientes
        Dim fact As New ControlConsumoLib.ctlFacturas

        ' The combo index is zero-based, so index 0 gives month 1 and index 11 gives month 12;
        ' with nothing selected the index is -1 and the month passed on is 0.
        Dim mes As Integer = cboMes.SelectedIndex + 1


        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Buffalo Then
            dt = bll_NT.DevolverCumpleañerosMes(mes)
        Else
            dt = bll.DevolverCumpleañerosMes(mes)
        End If

        ' The grid is unbound first so the new table replaces the previous one rather than being
        ' bound over it.
        GridGroupingControl2.DataSource = Nothing
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        ' Column descriptors exist only after binding, so filters must be switched on after
        ' DataSource is set and again on every reload.
        For Each c As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            c.AllowFilter = True
        Next


        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"

        ' The grid replaces {RecordCount} with the number of records in each group, so a group of
        ' 3 shows "3 Items".
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Styling applies only to the two cell types given here by number; every other cell keeps
        ' its default style.
        If e.TableCellIdentity.TableCellType = CType(25, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) OrElse _
      e.TableCellIdentity.TableCellType = CType(26, Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellType) Then
            e.Style.CellType = "Static"

            If (e.TableCellIdentity.Column.MappingName = "Pagado" Or e.TableCellIdentity.Column.MappingName = "Por Pagar" Or e.TableCellIdentity.Column.MappingName = "Tipo Cambio") Then
                e.Style.Format = "##.##"
            End If

            ' The day span of the two date pickers decides how Fecha is shown: 1st to 5th gives 4,
            ' which is above 2, so date and time are printed, while a single day gives 0 and only
            ' the time is shown.
            Dim DF As Integer = DateDiff(DateInterval.Day, Me.dtpDesdeDate.Value, Me.dtpHastaDate.Value)

            If (DF > 2) Then
                If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                    e.Style.Format = "dd/MM/yyyy HH:mm"
                End If

            Else
                If e.TableCellIdentity.Column.MappingName = "Fecha" Then
                    e.Style.Format = "HH:mm"
                End If
            End If

        End If
    End Sub


    Public Overrides Sub Imprimir()
        Dim printDoc As Syncfusion.GridHelperClasses.GridPrintDocumentAdv
        printDoc = New Syncfusion.GridHelperClasses.GridPrintDocumentAdv(Me.GridGroupingControl2.TableControl)
        Me.GridGroupingControl2.DataSource = Me.GridGroupingControl2.DataSource

        ' Margins are left, right, top and bottom, which leaves a wider right edge of 55.
        printDoc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(5, 55, 5, 5)
        ' This height is the rectangle that pd_DrawGridPrintHeader1 receives as e.DrawRectangle.
        printDoc.HeaderHeight = 70
        printDoc.DefaultPageSettings.Landscape = False
        AddHandler printDoc.DrawGridPrintHeader, AddressOf pd_DrawGridPrintHeader1

        Dim prndlg As New PrintDialog()
        prndlg.Document = printDoc
        ' Nothing is printed unless the user confirms the dialog.
        If prndlg.ShowDialog() = DialogResult.OK Then
            printDoc.Print()
        End If

    End Sub

    Private Sub pd_DrawGridPrintHeader1(ByVal sender As Object, ByVal e As Syncfusion.GridHelperClasses.GridPrintHeaderFooterTemplateArgs)

        Dim headerRect As Rectangle = e.DrawRectangle
        Dim SizeCustomerName As New SizeF(CType(headerRect.Width \ 3, Single), headerRect.Height * 0.8F)
        Dim PosCustomerName As New PointF((e.DrawRectangle.Width - SizeCustomerName.Width) - 20, headerRect.Y + 5)
        Dim FontColor As Color = Color.FromArgb(44, 71, 120)
        Dim TitleBr As SolidBrush = New SolidBrush(FontColor)

        Dim TitleFont As New Font("Helvetica", 20, FontStyle.Bold)


        Dim titleStringFormat As New StringFormat()
        titleStringFormat.Alignment = StringAlignment.Near
        titleStringFormat.LineAlignment = StringAlignment.Near

        'Title

        e.Graphics.DrawString(Me.Text & "  " & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(dtpDesdeDate.Value), TitleFont, TitleBr, New RectangleF(headerRect.Location.X + 20, headerRect.Location.Y + 20, e.DrawRectangle.Width, e.DrawRectangle.Height), titleStringFormat)

        'Draw Line Underneaht The Title
        Dim pn As New Pen(Color.DarkBlue, 0.8F)
        ' Two rules are drawn 2 and 5 pixels below the top of the header and two more 8 and 5
        ' pixels above its bottom, framing the title.
        e.Graphics.DrawLine(pn, New Point(headerRect.Left, headerRect.Top + 2), New Point(headerRect.Right, headerRect.Top + 2))
        e.Graphics.DrawLine(pn, New Point(headerRect.Left, headerRect.Top + 5), New Point(headerRect.Right, headerRect.Top + 5))
        e.Graphics.DrawLine(pn, New Point(headerRect.Left, headerRect.Bottom - 8), New Point(headerRect.Right, headerRect.Bottom - 8))
        e.Graphics.DrawLine(pn, New Point(headerRect.Left, headerRect.Bottom - 5), New Point(headerRect.Right, headerRect.Bottom - 5))
        ' The font, format and pen are created anew for each header that is drawn, so they are
        ' released here once drawing ends.
        TitleFont.Dispose()
        titleStringFormat.Dispose()
        pn.Dispose()

    End Sub

    Private Sub frmReporteCumpleaños_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Esto es para el modulo multiboliche
        Dim dt As DataTable
        Dim bll_NT As New ctlClientes_NT

        'Esto es para el modulo original
        Dim bll As New ControlConsumoLib.ctlClientes
        Dim fact As New ControlConsumoLib.ctlFacturas

        ' Selecting the current month's index keeps the combo in step with the data loaded below,
        ' so a later Button1 click starts from the same month, e.g. May gives index 4.
        Dim mes As Integer = Today.Month
        cboMes.SelectedIndex = mes - 1

        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Buffalo Then
            dt = bll_NT.DevolverCumpleañerosMes(mes)
        Else
            dt = bll.DevolverCumpleañerosMes(mes)
        End If

        GridGroupingControl2.DataSource = Nothing
        dt.TableName = Me.Text
        GridGroupingControl2.DataSource = dt

        For Each c As Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            c.AllowFilter = True
        Next
    End Sub
End Class
