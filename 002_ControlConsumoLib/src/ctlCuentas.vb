' Cash accounts (Cuentas) a payment can go to: 1 cash bolivianos, 2 dollars, 3 card, 4 advances, others.
Public Class ctlCuentas
    ''' <summary>
    ''' Values match the CuentaID numbers of the Cuentas table. Pagos and Pagar are aliases that
    ''' share the values 1 and 2, so comparing a CuentaID with Pagos is the same as comparing it
    ''' with Bolivianos.
    ''' </summary>
    Public Enum CuentaID
        Bolivianos = 1
        Dolares = 2
        Tarjeta = 3
        Anticipos = 4
        Pagos = Bolivianos
        Pagar = Dolares
    End Enum

    ''' <summary>
    ''' This is the account that DevolverNombreMoneda, GuardarCuenta and EliminarCuenta act on. A
    ''' value of 0 makes GuardarCuenta insert a new row instead of updating one.
    ''' </summary>
    Private _CuentaID As Integer

    Public Function GetCuentaID() As Integer
        Return _CuentaID
    End Function
    Public Sub SetCuentaID(id As Integer)
        _CuentaID = id
    End Sub

    ''' <summary>
    ''' Each list query appends its own condition and ORDER BY to this prefix, so the text must keep
    ''' ending in "WHERE ".
    ''' </summary>
    Private Const Lista As String = "SELECT CuentaID, Nombre FROM Cuentas WHERE "
    Public Function DevolverActiva() As DataTable
        Return BD.ConsultaVer(Lista & "activa=1 ORDER BY CuentaID")
    End Function
    Public Function DevolverActivaSinDolares() As DataTable
        ' COALESCE counts a null Moneda as 0, so an account with no currency set is listed as not
        ' in dollars.
        Return BD.ConsultaVer(Lista & "activa=1 AND COALESCE(Moneda,0)=0 ORDER BY CuentaID")
    End Function
    Public Function DevolverActivaMenosCajas() As DataTable
        ' The two cash boxes are left out by their numbers (CuentaID 1 and 2 in the enum), not by
        ' any column of Cuentas.
        Return BD.ConsultaVer(Lista & "activa=1 AND CuentaID > 2 ORDER BY CuentaID")
    End Function
    Public Function DevolverTodasCtas() As DataTable
        ' The condition "1=1" closes the WHERE that Lista leaves open, so every account is
        ' returned, active or not.
        Return BD.ConsultaVer(Lista & "1=1 ORDER BY CuentaID")
    End Function
    Public Function DevolverCuentaEspecial() As DataTable
        Return BD.ConsultaVer(Lista & "activa=1 AND EsEspecial=1 ORDER BY CuentaID")
    End Function
    ' All accounts, or those whose field is like the text searched.
    Public Function devolverCuentas(buscar As String, campo As String) As DataTable
        Dim sql As String = "SELECT CuentaID, Nombre, Banco, TipoCuenta, Nro, Observacion, activa AS Activa, Moneda FROM Cuentas"
        ' The filter applies only when both buscar and campo are non-empty. The text is wrapped in
        ' % so it matches anywhere: buscar "ban" matches "Banco Union". campo goes into the SQL as
        ' a column name, so it must name a column of Cuentas.
        If buscar <> "" And campo <> "" Then Return BD.ConsultaVer(sql & " WHERE CAST(" & campo & " AS varchar) LIKE @p0 ORDER BY CuentaID", Prm("%" & buscar & "%"))
        Return BD.ConsultaVer(sql & " ORDER BY CuentaID")
    End Function

    ''' <summary>
    ''' Reads one column of one account. It returns siNo both when no row matches and when the value
    ''' is null, so callers get their default instead of DBNull.
    ''' </summary>
    Private Function Campo(nombre As String, id As Integer, siNo As Object) As Object
        Dim dt As DataTable = BD.ConsultaVer("SELECT " & nombre & " FROM Cuentas WHERE CuentaID=@p0", Prm(id))
        Return If(dt.Rows.Count > 0, VariableGeneral.NZ(dt.Rows(0)(0), siNo), siNo)
    End Function
    Public Function DevolverCuenta(id As Integer) As String
        Return Campo("Nombre", id, "")
    End Function
    Public Function devolverMonedaCuentaID(id As Integer) As Integer
        Return Campo("Moneda", id, 0)
    End Function
    Public Function esFacturaObligatoria(id As Integer) As Boolean
        ' A missing account or a null flag reads as 0, which means the invoice is not obligatory.
        Return Campo("FacturaObligatoria", id, 0) = 1
    End Function
    ' Card payments for the SIN (their payment method code is 2).
    Public Function esTarjetaMetodoPagoSIN(id As Integer) As Boolean
        ' With the default of 1, a missing account or a null MetodoPagoSIN counts as not a card
        ' payment.
        Return Campo("MetodoPagoSIN", id, 1) = 2
    End Function
    Public Function devolverCuentaIdPorNombre(nombre As String) As Integer
        Dim dt As DataTable = BD.ConsultaVer("SELECT CuentaID FROM Cuentas WHERE Nombre=@p0", Prm(nombre))
        ' When names repeat, this returns the CuentaID of the first row returned; when there is no
        ' match it returns 0.
        Return If(dt.Rows.Count > 0, dt.Rows(0)(0), 0)
    End Function
    ' The cash account an account's payments went to.
    Public Function devolverCuentaXVenta(visitaID As Integer) As Integer
        ' When the visit's payments went to several accounts, max picks the highest CuentaID. NZ
        ' turns the null result of a visit with no payments into 0.
        Return VariableGeneral.NZ(BD.ConsultaVer("SELECT max(Pagos.CuentaID) FROM Pagos INNER JOIN DetalleCuenta ON DetalleCuenta.ID = Pagos.DetalleCuentaID WHERE DetalleCuenta.VisitaID=@p0", Prm(visitaID)).Rows(0)(0), 0)
    End Function
    ''' <summary>
    ''' This reads _CuentaID, so SetCuentaID must be called first. A Moneda of 1 sets enDolares.
    ''' </summary>
    Public Sub DevolverNombreMoneda(ByRef banco As String, ByRef enDolares As Boolean)
        banco = Campo("Banco", _CuentaID, "")
        enDolares = Campo("Moneda", _CuentaID, 0) = 1
    End Sub

    Public Sub GuardarCuenta(nombre As String, banco As String, tipoCuenta As String, nro As Object, observacion As String, activa As Boolean, moneda As Integer,
                             esDeposito As Boolean, esGiftCard As Boolean, metodoPagoSIN As Object, esAdmin As Boolean, facturaObligatoria As Boolean)
        ' The values are numbered @p0 to @p12 in this order. _CuentaID comes last as @p12 and only
        ' the UPDATE's WHERE uses it; the insert uses @p0 to @p11. A null metodoPagoSIN is saved
        ' as 1.
        Dim valores = Prm(nombre, banco, tipoCuenta, nro.ToString, observacion, Bit(activa), moneda, Bit(esDeposito), Bit(esGiftCard), CInt(VariableGeneral.NZ(metodoPagoSIN, 1)), Bit(esAdmin), Bit(facturaObligatoria), _CuentaID)
        ' A value of 0 inserts a new row and hands _CuentaID to ConsultaInsertar3; any other value
        ' updates that row.
        If _CuentaID = 0 Then
            BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11", "Cuentas(Nombre,Banco,TipoCuenta,Nro,Observacion,activa,Moneda,EsDeposito,EsGiftCard,MetodoPagoSIN,EsAdmin,FacturaObligatoria)", _CuentaID, "", valores)
        Else
            BD.ConsultWithOutAlerts("UPDATE Cuentas SET Nombre=@p0,Banco=@p1,TipoCuenta=@p2,Nro=@p3,Observacion=@p4,activa=@p5,Moneda=@p6,EsDeposito=@p7,EsGiftCard=@p8,MetodoPagoSIN=@p9,EsAdmin=@p10,FacturaObligatoria=@p11 WHERE CuentaID=@p12", valores)
        End If
    End Sub
    Public Sub EliminarCuenta()
        ' A result of 0 from ConsultaEliminar is reported as the account being in use.
        If BD.ConsultaEliminar("Cuentas", "CuentaID = " & _CuentaID) = 0 Then MsgBox("no se puede eliminar la cuenta, se encuentra en uso")
    End Sub
End Class
