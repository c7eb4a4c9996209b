''' <summary>
''' Reads another database kept in an Access file. The Access engine can't be had here: it says so and
''' returns no rows.
''' </summary>
Public Class BD_ACCESS1
    Public Function ConsultaVerDeOtraBD(sql As String, archivo As String, password As String) As DataTable
        MsgBox("No se puede leer " & archivo & ": el motor de base de datos Access no está disponible en este equipo.", MsgBoxStyle.Exclamation)
        Return New DataTable
    End Function
End Class
