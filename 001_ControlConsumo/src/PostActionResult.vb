''' <summary>
''' Holds an integer id and a name string as public fields.
''' </summary>
Friend Class PostActionResult
    Public id As Integer
    Public name As String
End Class
