''' <summary>Kinds of sale (salon, takeaway, delivery apps ...). Each has its own extra price column on Productos.</summary>
Public Class ctlTipoEnvios
    Private TipoEnvioID As Integer

    Public Sub SetTipoEnvioID(id As Integer)
        TipoEnvioID = id
    End Sub
    Public Function GetTipoEnvioID() As Integer
        Return TipoEnvioID
    End Function
    ''' <summary>Saves the kind of sale; a new one also gets its PrecioExtraTipoEnvio column. db: another branch's database or Nothing.</summary>
    Public Sub Guardar(nombre As String, orden As Integer, activo As Boolean, tarjetaCuentaID As Object, cuponesCuentaID As Object, deliveryExterno As Boolean, db As BD_SQL)
        Dim p = Parametros("@n", nombre, "@o", orden, "@a", If(activo, 1, 0), "@t", CInt(VariableGeneral.NZ(tarjetaCuentaID, 0)), "@c", CInt(VariableGeneral.NZ(cuponesCuentaID, 0)), "@d", If(deliveryExterno, 1, 0), "@id", TipoEnvioID)
        Dim err As String = ""
        If TipoEnvioID = 0 Then
            Const valores As String = "@n,@o,@a,@t,@c,@d"
            Const tabla As String = "TipoEnvios(Nombre,Orden,Activo,TarjetaCuentaID,CuponesCuentaID,DeliveryExterno)"
            If db Is Nothing Then BD.ConsultaInsertar3(valores, tabla, TipoEnvioID, err, p) Else db.ConsultaInsertar3(valores, tabla, TipoEnvioID, err, p)
            Dim alter As String = "ALTER TABLE Productos ADD COLUMN IF NOT EXISTS PrecioExtraTipoEnvio" & TipoEnvioID & " FLOAT DEFAULT 0"
            If db Is Nothing Then BD.ConsultWithOutAlerts(alter) Else db.ConsultWithOutAlerts(alter)
        Else
            Const sql As String = "UPDATE TipoEnvios SET Nombre=@n,Orden=@o,Activo=@a,TarjetaCuentaID=@t,CuponesCuentaID=@c,DeliveryExterno=@d WHERE TipoEnvioID=@id"
            If db Is Nothing Then BD.ConsultWithOutAlerts(sql, p) Else db.ConsultWithOutAlerts(sql, p)
        End If
    End Sub
    Public Sub Eliminar()
        If BD.ConsultaEliminar("TipoEnvios", "TipoEnvioID=" & TipoEnvioID) = 0 Then MsgBox("no se puede eliminar el Tipo de Envio, se encuentra en uso")
    End Sub
    Public Function devolverTipoEnvios(search As String, field As String) As DataTable
        Return BD.ConsultaVer("TipoEnvioID,Nombre,Orden,Activo,DeliveryExterno", "TipoEnvios", "", "Orden")
    End Function
    Public Function devolverTipoEnviosActivos() As DataTable
        Return BD.ConsultaVer("TipoEnvioID,Nombre", "TipoEnvios", "Activo=1", "Orden")
    End Function
    ''' <summary>The id of the outside delivery kind with that name, 0 when there is none.</summary>
    Public Function DevolverDeliveryExterno(nombre As String) As Integer
        Dim dt As DataTable = BD.ConsultaVer("SELECT TipoEnvioID FROM TipoEnvios WHERE UPPER(Nombre)=UPPER(@n) AND DeliveryExterno=1", Parametros("@n", nombre))
        Return If(dt.Rows.Count = 0, 0, CInt(dt.Rows(0)(0)))
    End Function
    ''' <summary>The coupons account of the kind of sale with that name, 0 when there is none.</summary>
    Public Function devolverCuentaCupones(nombre As String) As Integer
        Dim dt As DataTable = BD.ConsultaVer("SELECT CuponesCuentaID FROM TipoEnvios WHERE UPPER(Nombre)=UPPER(@n)", Parametros("@n", nombre))
        Return If(dt.Rows.Count = 0, 0, CInt(VariableGeneral.NZ(dt.Rows(0)(0), 0)))
    End Function
End Class
