Imports System.Windows.Forms
Imports ControlConsumo
Imports ControlConsumoLib

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The start's gates (the licence check, the staff login) and the cash jobs' expenses and money movements.
Public Class Pruebas

    <Fact>
    Public Sub LicenciaRechazaClavesQueNoSonDelNombre()
        Dim lic As New License
        Dim mascara = "&&&&&&&&&&&&&&&&", alfabeto = "0123456789ABCDEFGHJKLMNPQRSTUVWXYZ"
        Assert.False(lic.IsGoodKey(VariableGeneral.ApplicationName, "Cliente", "", mascara, alfabeto))
        Assert.False(lic.IsGoodKey(VariableGeneral.ApplicationName, "Cliente", "0000000000000000", mascara, alfabeto))
        Assert.False(lic.IsGoodKey(VariableGeneral.ApplicationName, "", "0000000000000000", mascara, alfabeto))
    End Sub

    ' Staff (job 36) saves a cashier as frmEntMeseros does; the login then returns that user and type.
    <Fact>
    Public Sub ElPersonalGuardadoEntraConSuContrasena()
        Dim clave As String = Guid.NewGuid.ToString("N").Substring(0, 12)
        Dim ctlMes As New ctlMeseros
        ctlMes.GuardarMesero("Cajero " & clave, "", "", True, "x" & clave, clave, 3, False, 0, Today, "")
        Assert.True(ctlMes.GetMeseroID > 0)

        Using frm As New frmInputBoxPassword
            frm._soloClave = True
            frm.Show()
            frm.Controls("txtClave").Text = clave
            CType(frm.Controls("butAceptar"), Button).PerformClick()
            Assert.Equal(ctlMes.GetMeseroID, frm._MeseroID)
            Assert.Equal(3, frm._TipoUsuarioID)
            Assert.Equal("Cajero " & clave, frm._Nombre)
        End Using
    End Sub

    ' Expenses (job 29), as frmEntGastos saves them: one paid today is in the day's list, one only
    ' scheduled is pending (the main window's scheduled-payments label).
    <Fact>
    Public Sub GastoPagadoEstaEnElDiaYElProgramadoQuedaPendiente()
        Dim obs As String = "Gasto " & Guid.NewGuid.ToString("N").Substring(0, 10)
        Dim gasto As New ctlGastos
        gasto.GuardarGasto(Now, Now, True, False, 35.5, False, obs & " pagado", 0, 0, 1, "", 1, 0)
        Dim programado As New ctlGastos
        programado.GuardarGasto(Now, Today.AddHours(12), False, True, 20, False, obs & " programado", 0, 0, 1, "", 1, 0)

        Dim delDia = gasto.DevolverGastosFecha(Today, Today).AsEnumerable()
        Assert.Equal(35.5, CDbl(delDia.Single(Function(r) r("Observacion").ToString = obs & " pagado")("Monto")))
        Dim pendientes = gasto.DevolverGastosPendientes().AsEnumerable()
        Assert.Contains(pendientes, Function(r) r("Observacion").ToString = obs & " programado")
        Assert.DoesNotContain(pendientes, Function(r) r("Observacion").ToString = obs & " pagado")
        Assert.True(gasto.HayGastosdProgramadosHoy())
    End Sub

    ' Money movements (job 30): cash in and out of one box add up for its day; another box's don't count.
    <Fact>
    Public Sub MovimientosDeUnaCajaSeSumanEnSuDia()
        Dim dia As Date = New Date(2001, 1, 1).AddDays(New Random().Next(0, 5000))
        Dim mov As New ctlMovimientos
        mov.InsertarMovimiento(dia.AddHours(10), 100, "Ingreso", "", 6.96, 2, 0, 0)
        mov.InsertarMovimiento(dia.AddHours(11), -30, "Retiro", "", 6.96, 2, 0, 0)
        mov.InsertarMovimiento(dia.AddHours(12), 55, "Otra caja", "", 6.96, 1, 0, 0)
        Assert.Equal(70.0, mov.devolverMovimientosXCajaFecha(dia, dia.AddDays(1), 2))
    End Sub

End Class
