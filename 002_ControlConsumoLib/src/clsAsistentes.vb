' Assistants (staff who help on an item and share its commission, DetalleCuenta_Asistentes).
Public Class clsAsistentes
    Public Function hayAsistentes() As Boolean
        Return BD.ConsultaVer("SELECT count(*) FROM DetalleCuenta_Asistentes").Rows(0)(0) > 0
    End Function
End Class
