' The audit log: who did what, from which form, when.
Public Class clsLogg
    Public Sub Insertar(formulario As String, accion As String, userID As Integer)
        BD.ConsultWithOutAlerts("INSERT INTO Logg(Fecha,Formulario,Accion,userID,PC) VALUES (@p0,@p1,@p2,@p3,@p4)",
                                Prm(Now, formulario, accion, userID, My.Computer.Name))
    End Sub

    ' Items removed from accounts between two dates, with who removed them.
    Public Function devolverRemoverItems(desde As Date, hasta As Date) As DataTable
        Return BD.ConsultaVer("SELECT Logg.Fecha, Meseros.Nombre, Logg.Accion FROM Logg LEFT JOIN Meseros ON Meseros.MeseroID = Logg.userID WHERE Logg.Fecha BETWEEN @p0 AND @p1 AND Logg.Formulario LIKE 'Borrar%' ORDER BY Logg.Fecha",
                              Prm(desde, hasta))
    End Function
End Class
