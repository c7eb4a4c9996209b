''' <summary>
''' Wraps one clsReferencias instance that keeps the chosen ID between calls, so setReferidoID must
''' come before Guardar or Eliminar. Guardar treats ID 0 as a new record and inserts, and any other
''' ID as an update. An empty search makes devolver return the whole list.
''' </summary>
Public Class ctlReferencias
    Private ReadOnly clsReferido As New clsReferencias()
    Public Sub New()

    End Sub

    Public Sub setReferidoID(ID As Integer)
        Me.clsReferido._ReferenciaID = ID
    End Sub

    Public Function getReferidoID() As Integer
        Return Me.clsReferido._ReferenciaID
    End Function

    Public Function devolver() As DataTable
        Return clsReferido.Devolver()
    End Function

    Public Function devolver(search As String, field As String) As DataTable
        If search.Length = 0 Then
            Return clsReferido.Devolver()
        Else
            Return clsReferido.Devolver(search, field)
        End If
    End Function

    Public Sub Guardar(referidopor As String)
        Me.clsReferido._ReferidoPor = referidopor
        If Me.clsReferido._ReferenciaID = 0 Then
            Me.clsReferido.Insertar()
        Else
            Me.clsReferido.Modificar()
        End If
    End Sub

    Public Sub Eliminar()
        Me.clsReferido.Eliminar()
    End Sub

End Class
