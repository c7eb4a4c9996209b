''' <summary>
''' Data of the purchase reports and ticket: CampraGastos (the ticket reads it as table 0) and
''' CampraGastosNew, one row per purchase line.
''' </summary>
Public Class dtsComprasGastosNew
    Inherits DataSet

    Public Sub New()
        DataSetName = "dtsComprasGastosNew"
        For Each nombre As String In {"CampraGastos", "CampraGastosNew"}
            Dim t As DataTable = Tables.Add(nombre)
            t.Columns.Add("Nombre", GetType(String))
            t.Columns.Add("Descripcion", GetType(String))
            t.Columns.Add("Cantidad", GetType(Double))
            t.Columns.Add("CostoUnitario", GetType(Double))
            t.Columns.Add("MontoTotal", GetType(Double))
            t.Columns.Add("Estado", GetType(Integer))
            t.Columns.Add("CostoContable", GetType(Double)).DefaultValue = 0.0
            t.Columns.Add("CostoTotal", GetType(Double)).DefaultValue = 0.0
        Next
    End Sub

End Class
