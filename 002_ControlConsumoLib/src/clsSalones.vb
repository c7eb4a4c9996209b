''' <summary>
''' Keeps a dining room (Salones) with its name and the printers used for its bills and invoices.
''' llenarclase loads it by _SalonId, leaving the fields as they are when no row matches. Guardar
''' inserts when the key is 0 and otherwise updates, returning the key. Eliminar returns 1 on
''' success and 0 after telling the user the room is in use.
''' </summary>
Public Class clsSalones
    Public Property _SalonId As Integer
    Public Property _Nombre As String = ""
    Public Property _ImpresoraCuenta As String = ""
    Public Property _ImpresoraFactura As String = ""

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("SELECT Nombre,ImpresoraCuenta,ImpresoraFactura FROM Salones WHERE SalonID=@id", Parametros("@id", _SalonId))
        If tbl.Rows.Count = 0 Then Exit Sub
        ' Columns are read by position in the SELECT order: 0 is Nombre, 1 is ImpresoraCuenta and
        ' 2 is ImpresoraFactura.
        _Nombre = VariableGeneral.NZ(tbl.Rows(0)(0), "")
        _ImpresoraCuenta = VariableGeneral.NZ(tbl.Rows(0)(1), "")
        _ImpresoraFactura = VariableGeneral.NZ(tbl.Rows(0)(2), "")
    End Sub

    Public Function Guardar() As Integer
        Dim p = Parametros("@n", _Nombre, "@c", _ImpresoraCuenta, "@f", _ImpresoraFactura, "@id", _SalonId)
        If _SalonId = 0 Then
            BD.ConsultaInsertar3("@n,@c,@f", "Salones(Nombre,ImpresoraCuenta,ImpresoraFactura)", _SalonId, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE Salones SET Nombre=@n,ImpresoraCuenta=@c,ImpresoraFactura=@f WHERE SalonID=@id", p)
        End If
        Return _SalonId
    End Function

    Public Function Eliminar() As Integer
        ' A result of 0 from ConsultaEliminar is taken to mean the room is still referenced. The
        ' user gets a message box and the caller gets 0.
        If BD.ConsultaEliminar("Salones", "SalonID=" & _SalonId) = 0 Then
            MsgBox("no se puede eliminar Salon, se encuentra en uso")
            Return 0
        End If
        Return 1
    End Function
End Class
