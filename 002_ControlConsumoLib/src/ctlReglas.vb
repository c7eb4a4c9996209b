''' <summary>Hours of each weekday in which a product is sold (Dia: 1 = Sunday ... 7 = Saturday).</summary>
Public Class ctlReglas
    ''' <summary>
    ''' 0 makes GuardarReglas insert a new rule; any other value is the rule that saving updates and
    ''' EliminarReglas deletes.
    ''' </summary>
    Private ReglaID As Integer

    Public Sub SetReglaID(id As Integer)
        ReglaID = id
    End Sub
    Public Sub GuardarReglas(dia As Integer, horaIni As Date, horaFin As Date, productoID As Integer, habilitado As Boolean)
        Dim p = Parametros("@d", dia, "@i", horaIni, "@f", horaFin, "@p", productoID, "@h", If(habilitado, 1, 0), "@id", ReglaID)
        If ReglaID = 0 Then
            BD.ConsultaInsertar3("@d,@i,@f,@p,@h", "REGLAS(Dia,HoraIni,HoraFIn,productoID,Habilitado)", ReglaID, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE REGLAS SET Dia=@d,HoraIni=@i,HoraFIn=@f,productoID=@p,Habilitado=@h WHERE ReglaID=@id", p)
        End If
    End Sub
    Public Sub EliminarReglas()
        BD.ConsultaEliminar("REGLAS", "ReglaID=" & ReglaID)
    End Sub
    Public Function DevolverReglas() As DataTable
        Return BD.ConsultaVer("SELECT REGLAS.ReglaID, REGLAS.Dia, REGLAS.ProductoID, Productos.Nombre AS Producto, REGLAS.HoraIni, REGLAS.HoraFIn, REGLAS.Habilitado FROM REGLAS INNER JOIN Productos ON Productos.ID=REGLAS.productoID ORDER BY REGLAS.Dia, REGLAS.HoraIni")
    End Function
    ''' <summary>The product whose enabled rule covers this weekday and hour, 0 when none does.</summary>
    Public Function GetproductoVigenteEnEstehorario() As Integer
        ' Weekday(Now) gives 1 for Sunday through 7 for Saturday, matching Dia; casting to TIME
        ' compares only the hour, and BETWEEN includes both ends. A rule that crosses midnight,
        ' say 22:00 to 02:00, never matches, since its start is after its end. When rules overlap,
        ' the lowest ReglaID wins.
        Dim dt As DataTable = BD.ConsultaVer("SELECT productoID FROM REGLAS WHERE Habilitado=1 AND Dia=@d AND CAST(@h AS TIME) BETWEEN CAST(HoraIni AS TIME) AND CAST(HoraFIn AS TIME) ORDER BY ReglaID", Parametros("@d", Weekday(Now), "@h", Now))
        Return If(dt.Rows.Count = 0, 0, CInt(dt.Rows(0)(0)))
    End Function
    Public Function devolverDias() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Dia", GetType(Integer))
        dt.Columns.Add("Nombre", GetType(String))
        For d As Integer = 1 To 7
            ' DayOfWeek counts from 0 = Sunday, so d - 1 lines Dia 1 up with Sunday; the names
            ' come in Spanish, e.g. 1 gives "domingo".
            dt.Rows.Add(d, Globalization.CultureInfo.GetCultureInfo("es-BO").DateTimeFormat.GetDayName(CType(d - 1, DayOfWeek)))
        Next
        Return dt
    End Function
End Class
