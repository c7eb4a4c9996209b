' Typed data set of the clients: table Clientes with the columns the client forms bind to.
<Serializable()> Partial Public Class dtsClientes
    Inherits DataSet

    Public Sub New()
        DataSetName = "dtsClientes"
        ' The single table is created here. Clientes finds it again by name, so TableName and that
        ' lookup must match, or the property returns Nothing.
        Tables.Add(New ClientesDataTable)
    End Sub

    Public ReadOnly Property Clientes As ClientesDataTable
        Get
            Return CType(Tables("Clientes"), ClientesDataTable)
        End Get
    End Property

    <Serializable()> Partial Public Class ClientesDataTable
        Inherits DataTable

        Public Sub New()
            TableName = "Clientes"
            Columns.Add("ID", GetType(Integer))
            Columns.Add("Codigo", GetType(String))
            Columns.Add("Nombre", GetType(String))
            Columns.Add("Apellidos", GetType(String))
            Columns.Add("CI", GetType(String))
            Columns.Add("Celular", GetType(String))
            ' Sexo, FacturaCredito and Activo are Boolean, and cumpleanos is a Date, so an unknown
            ' birthday must be DBNull; an empty string would fail to convert.
            Columns.Add("Sexo", GetType(Boolean))
            Columns.Add("Nacionalidad", GetType(String))
            Columns.Add("Comentarios", GetType(String))
            Columns.Add("correo", GetType(String))
            Columns.Add("cumpleanos", GetType(Date))
            Columns.Add("Saldo", GetType(Double))
            Columns.Add("Descuento", GetType(Integer))
            Columns.Add("ReferidoPor", GetType(Integer))
            Columns.Add("FacturaCredito", GetType(Boolean))
            Columns.Add("Activo", GetType(Boolean))
            Columns.Add("Direccion", GetType(String))
            Columns.Add("MaxDeuda", GetType(Double))
            Columns.Add("NombreFactura", GetType(String))
            Columns.Add("TipoDocumentoID", GetType(Integer))
            Columns.Add("Deuda", GetType(Double))
            ' With ID as primary key, it can't be null or repeated. Adding a second row with the
            ' same ID throws ConstraintException, and Rows.Find(id) can look clients up.
            PrimaryKey = New DataColumn() {Columns("ID")}
        End Sub
    End Class
End Class
