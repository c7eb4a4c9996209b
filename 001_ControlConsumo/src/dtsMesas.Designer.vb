''' <summary>Tables with their waiter and room, as ctlMesas.ToReturnSoloMesas lists them.</summary>
Public Class dtsMesas
    Inherits DataSet

    Public Sub New()
        DataSetName = "dtsMesas"
        Tables.Add(New Mesa1DataTable)
    End Sub

    Public Class Mesa1DataTable
        Inherits TypedTableBase(Of Mesa1Row)

        Public Sub New()
            TableName = "Mesa1"
            Columns.Add("ID", GetType(Integer))
            Columns.Add("Codigo", GetType(String))
            Columns.Add("Nombre", GetType(String))
            Columns.Add("Descripcion", GetType(String))
            Columns.Add("Responsable", GetType(String))
            Columns.Add("Salon", GetType(String))
            Columns.Add("Activo", GetType(Boolean))
        End Sub

        Public Function NewMesa1Row() As Mesa1Row
            Return CType(NewRow(), Mesa1Row)
        End Function

        Public Sub AddMesa1Row(row As Mesa1Row)
            Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New Mesa1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(Mesa1Row)
        End Function
    End Class

    Public Class Mesa1Row
        Inherits DataRow

        Friend Sub New(builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property ID As Integer
            Get
                Return CType(Me("ID"), Integer)
            End Get
            Set(value As Integer)
                Me("ID") = value
            End Set
        End Property

        Public Property Codigo As String
            Get
                Return CType(Me("Codigo"), String)
            End Get
            Set(value As String)
                Me("Codigo") = value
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

        Public Property Descripcion As String
            Get
                Return CType(Me("Descripcion"), String)
            End Get
            Set(value As String)
                Me("Descripcion") = value
            End Set
        End Property

        Public Property Responsable As String
            Get
                Return CType(Me("Responsable"), String)
            End Get
            Set(value As String)
                Me("Responsable") = value
            End Set
        End Property

        Public Property Salon As String
            Get
                Return CType(Me("Salon"), String)
            End Get
            Set(value As String)
                Me("Salon") = value
            End Set
        End Property

        Public Property Activo As Boolean
            Get
                Return CType(Me("Activo"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Activo") = value
            End Set
        End Property
    End Class

End Class
