' Holds one form record (ID, name, category) and turns it into lookup, insert, update and delete
' calls on BD, building each filter or value list as a string. Callers set the properties first
' and then call a method. verFormulario also stores the ID it finds in the FormularioID field,
' which later calls reuse.
Imports ControlConsumoLib

Public Class clsFormularios

    Private FormularioID As Integer
    Private Nombre As String
    Private categoria As String


    Public Property _FormularioID() As Integer
        Get
            Return FormularioID
        End Get
        Set(ByVal value As Integer)
            FormularioID = value
        End Set
    End Property

    Public Property _Nombre() As String
        Get
            Return Nombre
        End Get
        Set(ByVal value As String)
            Nombre = value
        End Set
    End Property

    Public Property _categoria() As String
        Get
            Return categoria
        End Get
        Set(ByVal value As String)
            categoria = value
        End Set
    End Property

    ''' <summary>
    ''' Doubles each single quote so a value cannot close the quoted literal it is placed in, e.g.
    ''' it's becomes it''s; Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function Escapar(valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("'", "''")
    End Function

    Public Function verFormulario() As Integer
        Try
            ' When no row has this name, Rows(0) throws and the Catch returns 0 instead of an ID.
            FormularioID = CInt(BD.ConsultaVer("FormularioID", "Formularios", "Nombre = '" & Escapar(Nombre) & "'").Rows(0).Item(0))
            Return FormularioID
        Catch ex As Exception
            Return 0
        End Try


    End Function

    Public Function Devolver() As DataTable
        Return BD.ConsultaVer("*", "Formularios")
    End Function

    Public Function Modificar() As Integer
        Try
            BD.ConsultaModificar("Formularios", "Nombre='" & Escapar(Nombre) & "'," &
                           "categoria='" & Escapar(categoria) & "'", "FormularioID=" & FormularioID.ToString)

            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function Insertar() As Integer

        BD.ConsultaInsertar3("'" & Escapar(Nombre) & "'," &
                      "'" & Escapar(categoria) & "'", "Formularios", FormularioID, "")

        ' Returns the field as it stands after ConsultaInsertar3, which receives it as an
        ' argument.
        Return FormularioID
    End Function

    Public Function Eliminar() As Integer
        Try
            ' A result of 0 only shows the in-use message; the method still returns 1, and 0 comes
            ' only from an exception.
            If (BD.ConsultaEliminar("Formularios", "FormularioID = " & FormularioID.ToString) = 0) Then
                MsgBox("No se puede eliminar este Formulario, se encuentra en uso")
            End If
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class
