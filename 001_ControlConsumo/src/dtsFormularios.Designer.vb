''' <summary>Screens of the program, to which user types get access (Formularios).</summary>
Public Class dtsFormularios
    Inherits DataSet

    Public Sub New()
        DataSetName = "dtsFormularios"
        Tables.Add(New FormulariosDataTable)
    End Sub

    Public Class FormulariosDataTable
        Inherits TypedTableBase(Of FormulariosRow)

        Public Sub New()
            TableName = "Formularios"
            Columns.Add("FormularioID", GetType(Integer))
            Columns.Add("Nombre", GetType(String))
            Columns.Add("Categoria", GetType(String))
        End Sub

        Public Function NewFormulariosRow() As FormulariosRow
            Return CType(NewRow(), FormulariosRow)
        End Function

        Public Sub AddFormulariosRow(row As FormulariosRow)
            Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New FormulariosRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(FormulariosRow)
        End Function
    End Class

    Public Class FormulariosRow
        Inherits DataRow

        Friend Sub New(builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property FormularioID As Integer
            Get
                Return CType(Me("FormularioID"), Integer)
            End Get
            Set(value As Integer)
                Me("FormularioID") = value
            End Set
        End Property

        Public Property Nombre As String
            Get
                Return CType(Me("Nombre"), String)
            End Get
            Set(value As String)
                Me("Nombre") = value
            End Set
        End Property

        Public Property Categoria As String
            Get
                Return CType(Me("Categoria"), String)
            End Get
            Set(value As String)
                Me("Categoria") = value
            End Set
        End Property
    End Class

End Class
