' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine.ReportDocument). The report
' renderer is not rebuilt: a report is its name, its parameter values and the rows of its data
' source, which the viewer shows and export and print write out as plain text lines.
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument

        Private _nombre As String = ""
        Private _datos As Object

        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property PrintOptions As New PrintOptions

        Friend Overridable ReadOnly Property Nombre As String
            Get
                Return _nombre
            End Get
        End Property

        ''' <summary>The layout file is not read; its name titles the report.</summary>
        Public Sub Load(archivo As String)
            _nombre = IO.Path.GetFileNameWithoutExtension(archivo)
        End Sub

        ''' <summary>A DataSet or a DataTable.</summary>
        Public Sub SetDataSource(datos As Object)
            _datos = datos
        End Sub

        Public Sub SetParameterValue(nombre As String, valor As Object)
            DataDefinition.ParameterFields.Fijar(nombre, valor)
        End Sub

        Public Sub ExportToDisk(formato As ExportFormatType, archivo As String)
            ' The format is ignored: even PortableDocFormat writes plain text lines, where Crystal
            ' writes a PDF.
            IO.File.WriteAllLines(archivo, Lineas())
        End Sub

        ''' <summary>
        ''' The page range is ignored and every line is printed, unlike Crystal, which limits
        ''' printing to paginaInicio to paginaFin when they aren't 0.
        ''' </summary>
        Public Sub PrintToPrinter(copias As Integer, intercalar As Boolean, paginaInicio As Integer, paginaFin As Integer)
            Dim pendientes As New Queue(Of String)(Lineas())
            Using documento As New Printing.PrintDocument
                documento.DocumentName = Nombre
                documento.PrinterSettings.Copies = CShort(copias)
                documento.PrinterSettings.Collate = intercalar
                documento.DefaultPageSettings.Landscape = (PrintOptions.PaperOrientation = PaperOrientation.Landscape)
                For Each papel As Printing.PaperSize In documento.PrinterSettings.PaperSizes
                    If papel.Kind = CType(PrintOptions.PaperSize, Printing.PaperKind) Then documento.DefaultPageSettings.PaperSize = papel
                Next
                AddHandler documento.PrintPage,
                    Sub(origen As Object, e As Printing.PrintPageEventArgs)
                        Using letra As New Font("Courier New", 9)
                            Dim alto As Single = letra.GetHeight(e.Graphics)
                            Dim y As Single = e.MarginBounds.Top
                            While pendientes.Count > 0 AndAlso y + alto <= e.MarginBounds.Bottom
                                e.Graphics.DrawString(pendientes.Dequeue(), letra, Brushes.Black, e.MarginBounds.Left, y)
                                y += alto
                            End While
                        End Using
                        e.HasMorePages = pendientes.Count > 0
                    End Sub
                documento.Print()
            End Using
        End Sub

        ''' <summary>The report as text: name, one line a parameter, then each table with a header line.</summary>
        Friend Function Lineas() As List(Of String)
            Dim texto As New List(Of String) From {Nombre, ""}
            For Each campo As ParameterFieldDefinition In DataDefinition.ParameterFields
                texto.Add(campo.Name & ": " & Convert.ToString(campo.Valor))
            Next
            ' Only a DataSet or DataTable source gives rows here; Crystal also accepts a data
            ' reader or a collection of objects, which show no rows in this stub.
            Dim tablas As IEnumerable(Of DataTable) = {}
            If TypeOf _datos Is DataSet Then tablas = CType(_datos, DataSet).Tables.Cast(Of DataTable)()
            If TypeOf _datos Is DataTable Then tablas = {CType(_datos, DataTable)}
            For Each tabla In tablas
                texto.Add("")
                texto.Add(String.Join(vbTab, tabla.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each fila As DataRow In tabla.Rows
                    texto.Add(String.Join(vbTab, fila.ItemArray.Select(Function(v) Convert.ToString(v))))
                Next
            Next
            Return texto
        End Function

    End Class

End Namespace
