''' <summary>
''' The program's data access on its own database (ConfigRennelor.configuration's connection).
''' Every member runs on BD_SQL; the ones whose name says so stay silent, the others show errors.
''' </summary>
Public Module BD
    Private ReadOnly local As New BD_SQL

    ' parametros (new code only): values for the @name placeholders of sql, as Npgsql takes them.
    Public Function ConsultaVer(sql As String, Optional parametros As Dictionary(Of String, Object) = Nothing) As DataTable
        Return local.ConsultaVer(sql, parametros)
    End Function

    Public Function ConsultaVer(campos As String, tabla As String, Optional where As String = "", Optional orderBy As String = "", Optional groupBy As String = "") As DataTable
        Return local.ConsultaVer(campos, tabla, where, orderBy, groupBy)
    End Function

    Public Function ConsultaVerSinAlertas(campos As String, tabla As String, where As String, ByRef err As String) As DataTable
        Return local.ConsultaVerSinAlertas(campos, tabla, where, err)
    End Function

    ' With consolidado the report also runs on each branch database that answers, and the rows are
    ' merged; the Suc column ('Local' in the query) then names the branch.
    Public Function ConsultaVerParaReporte(sql As String, consolidado As Boolean) As DataTable
        Return Consolidar(sql, consolidado, True)
    End Function

    ' As ConsultaVerParaReporte, for queries that name their branch themselves.
    Public Function ConsultaVerParaReporte2(sql As String, consolidado As Boolean) As DataTable
        Return Consolidar(sql, consolidado, False)
    End Function

    Private Function Consolidar(sql As String, consolidado As Boolean, nombrarSuc As Boolean) As DataTable
        Dim dt As DataTable = local.ConsultaVer(sql)
        If Not consolidado Then Return dt
        For Each suc In Sucursales()
            If Not suc.Value.testConectar() Then Continue For
            Dim dtSuc As DataTable = suc.Value.ConsultaVer(sql)
            If nombrarSuc AndAlso dtSuc.Columns.Contains("Suc") Then
                dtSuc.Columns("Suc").ReadOnly = False
                For Each fila As DataRow In dtSuc.Rows
                    fila("Suc") = suc.Key
                Next
            End If
            dt.Merge(dtSuc, False, MissingSchemaAction.Ignore)
        Next
        Return dt
    End Function

    ' The other branches, by name: the warehouses kept in another database, with its connection.
    Private Function Sucursales() As List(Of KeyValuePair(Of String, BD_SQL))
        Dim alm As New ctlAlmacenes
        Dim lista As New List(Of KeyValuePair(Of String, BD_SQL))
        For Each fila As DataRow In alm.DevolverTodosAlmacenesExternosConConexion().Rows
            alm.SetAlmacenID(fila("AlmacenID"))
            Dim db As New BD_SQL
            db.setSQLs(alm.devolverSQLs())
            lista.Add(New KeyValuePair(Of String, BD_SQL)(fila("Nombre").ToString, db))
        Next
        Return lista
    End Function

    Public Sub ConsultaVerDataset(ds As DataSet, sql As String, nombreTabla As String)
        local.ConsultaVerDataset(ds, sql, nombreTabla)
    End Sub

    Public Function ConsultaModificar(tabla As String, valores As String, Optional where As String = "") As Integer
        Return local.ConsultaModificar(tabla, valores, where)
    End Function

    Public Function ConsultaEliminar(tabla As String, where As String) As Integer
        Return local.ConsultaEliminar(tabla, where)
    End Function

    Public Sub ConsultaInsertar(valores As String, tabla As String)
        local.ConsultaInsertar(valores, tabla)
    End Sub

    Public Function ConsultaInsertar3(valores As String, tabla As String, ByRef nuevoId As Integer, ByRef err As String, Optional parametros As Dictionary(Of String, Object) = Nothing) As Integer
        Return local.ConsultaInsertar3(valores, tabla, nuevoId, err, parametros)
    End Function

    Public Function ConsultWithOutAlerts(sql As String, Optional parametros As Dictionary(Of String, Object) = Nothing) As Integer
        Return local.ConsultWithOutAlerts(sql, parametros)
    End Function

    ' Runs the statement here and on each branch database that answers.
    Public Sub ConsultWithOutAlertsConsolidado(sql As String)
        local.ConsultWithOutAlerts(sql)
        For Each suc In Sucursales()
            suc.Value.ConsultWithOutAlerts(sql)
        Next
    End Sub

    Public Function TestBD(ByRef err As String) As Boolean
        Return local.testConectar(err)
    End Function

    ' Saves the grid's visible columns and rows as an Excel book the user names.
    Public Sub ExportExcelconXls(dgv As DataGridView)
        Using dlg As New SaveFileDialog With {.Filter = "Excel|*.xlsx", .FileName = dgv.Name & ".xlsx"}
            If dlg.ShowDialog <> DialogResult.OK Then Return
            Using libro As New ClosedXML.Excel.XLWorkbook
                Dim hoja = libro.Worksheets.Add("Hoja1")
                Dim col As Integer = 0
                For Each c As DataGridViewColumn In dgv.Columns
                    If Not c.Visible Then Continue For
                    col += 1
                    hoja.Cell(1, col).Value = c.HeaderText
                    For Each r As DataGridViewRow In dgv.Rows
                        If Not r.IsNewRow Then hoja.Cell(r.Index + 2, col).Value = If(r.Cells(c.Index).FormattedValue, "").ToString
                    Next
                Next
                libro.SaveAs(dlg.FileName)
            End Using
        End Using
    End Sub
End Module
