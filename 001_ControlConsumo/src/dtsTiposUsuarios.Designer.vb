''' <summary>User types (TiposUsuarios).</summary>
Public Class dtsTiposUsuarios
    Inherits DataSet

    Public Sub New()
        DataSetName = "dtsTiposUsuarios"
        Tables.Add(New TiposUsuariosDataTable)
    End Sub

    Public Class TiposUsuariosDataTable
        Inherits TypedTableBase(Of TiposUsuariosRow)

        Public Sub New()
            TableName = "TiposUsuarios"
            Columns.Add("TipoUsuarioID", GetType(Integer))
            Columns.Add("Descripcion", GetType(String))
        End Sub

        Public Function NewTiposUsuariosRow() As TiposUsuariosRow
            Return CType(NewRow(), TiposUsuariosRow)
        End Function

        Public Sub AddTiposUsuariosRow(row As TiposUsuariosRow)
            Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New TiposUsuariosRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(TiposUsuariosRow)
        End Function
    End Class

    Public Class TiposUsuariosRow
        Inherits DataRow

        Friend Sub New(builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property TipoUsuarioID As Integer
            Get
                Return CType(Me("TipoUsuarioID"), Integer)
            End Get
            Set(value As Integer)
                Me("TipoUsuarioID") = value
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
    End Class

End Class
