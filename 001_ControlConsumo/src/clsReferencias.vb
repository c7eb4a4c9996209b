' Reads and writes rows of the Referencias table, with ReferenciaID as key and ReferidoPor as
' text, for the one record held in the private fields. Callers set the properties first. The write
' methods hand SQL fragments built from them to BD and return 1, or 0 on an exception. The lookups
' return a DataTable or a single value.
Imports ControlConsumoLib
Public Class clsReferencias
#Region "Atributos"
    Private ReferenciaID As Integer
    Private ReferidoPor As String
#End Region
#Region "Propiedades"
    Public Property _ReferenciaID() As Integer
        Get
            Return Me.ReferenciaID
        End Get
        Set(value As Integer)
            Me.ReferenciaID = value
        End Set
    End Property
    Public Property _ReferidoPor() As String
        Get
            Return Me.ReferidoPor
        End Get
        Set(value As String)
            Me.ReferidoPor = value
        End Set
    End Property
#End Region
#Region "Métodos"
    ''' <summary>
    ''' A return of 1 only means no exception was thrown; it says nothing about how many rows
    ''' changed.
    ''' </summary>
    Public Function Modificar() As Integer
        Try
            BD.ConsultaModificar("Referencias", "ReferidoPor='" & Replace(Me._ReferidoPor, "'", "''") & "'", "ReferenciaID=" & Me._ReferenciaID & "")
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function Insertar() As Integer
        Try
            BD.ConsultaInsertar3("'" & Replace(_ReferidoPor, "'", "''") & "'", "Referencias(ReferidoPor)", Me._ReferenciaID, "")
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function Eliminar() As Integer
        Try
            ' A zero result is read as the reference still being in use, so the user is told and 0
            ' is returned.
            If (BD.ConsultaEliminar("Referencias", "ReferenciaID=" & _ReferenciaID) = 0) Then
                MsgBox("No se puede eliminar referencia, esta en uso")
                Return 0
            End If
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function Devolver() As DataTable
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
            Return BD.ConsultaVer("ReferenciaID,ReferidoPor", "Referencias")
        Else
            Return BD.ConsultaVer("ReferenciaID,ReferidoPor", "Referencias")
        End If
    End Function

    Public Function Devolver(search As String, field As String) As DataTable
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
            Return BD.ConsultaVer("*", "Referencias", "Referencias." & field & "=" & search & "")
        Else
            Return BD.ConsultaVer("*", "Referencias", "Referencias." & field & "=" & search & "")
        End If
    End Function
    ''' <summary>
    ''' Zero or several matching rows both give 0, so a stored 0 can't be told apart from no match.
    ''' </summary>
    Public Function devolverCampoEspecifico(field As String) As Object
        Dim dt As DataTable = BD.ConsultaVer(field & "", "Referencias", "ReferenciaID=" & Me._ReferenciaID & "")
        If (dt.Rows.Count = 1) Then
            Return dt.Rows(0).Item(0)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' For a text with no match, the first call finds no row, goes through the insert path, calls
    ''' itself and returns the ID from the one row it then finds.
    ''' </summary>
    Public Function devolverReferenciaID() As Integer
        Dim dt As DataTable = BD.ConsultaVer("ReferenciaID", "Referencias", "ReferidoPor='" & Replace(Me._ReferidoPor, "'", "''") & "'")
        If (dt.Rows.Count = 1) Then
            Return dt.Rows(0).Item(0)
        Else
            BD.ConsultaInsertar3("'" & Replace(_ReferidoPor, "'", "''") & "'", "Referencias(ReferidoPor)", Me._ReferenciaID, "")
            Return devolverReferenciaID()
        End If
    End Function
#End Region
End Class
