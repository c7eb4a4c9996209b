' Drives a blind cash-count form for the current shift on this computer, plus a button that sends
' a fixed control sequence to the drawer-opening printer. On load, the form fixes the thread
' culture to es-BO with comma decimals and period grouping, and shows or hides controls based on
' configuration and printers. It then calls loadInfo, which looks up the logged-in user's type. If
' a shift is open, loadInfo sums payments, advances, tips, exchanges, other movements and expenses
' for this machine from the shift date to now. The parsing in the final balance depends on the
' culture set during load.
Imports ControlConsumoLib
Imports System.Threading
Imports System.Globalization

Partial Public Class frmControlCajaTurnoCiego
    Inherits System.Windows.Forms.Form

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Adds the Win32 CS_NOCLOSE class style (&H200) to the base parameters, which disables
            ' the window's close button, so the form has to be left through its own controls.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property

    Private Sub butAbrirCaja_Click(sender As System.Object, e As System.EventArgs) Handles butAbrirCaja.Click
        Dim blnImprimio As Boolean = False
        Dim ctlImp As New ctlImpresoras
        ' An empty name means no drawer-opening printer is configured, and the click does nothing;
        ' the button is also hidden on load in that case.
        Dim StrNombreImpDefecto As String = ctlImp.DevolverAbrirCaja
        If StrNombreImpDefecto.Length = 0 Then Exit Sub

        If Not VariableGeneral.ExisteImpresora(StrNombreImpDefecto) Then Exit Sub
        ' The sequence is written raw to the named printer, bypassing the Windows print driver,
        ' and only after the printer is confirmed to exist.
        RawPrinterHelper1.SendStringToPrinter(StrNombreImpDefecto, Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))
    End Sub
    Private Sub frmControlCajaCiego_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        setIcon(Me.Icon)
        Me.BackColor = ColorFondo

        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")

        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        ' With the fast-food setting, card tips are hidden and forced to "0" so the field still
        ' holds a parseable value.
        If ConfigRennelor.configuration.gComidaRapida Then
            lblVoucheTarjeta.Visible = False
            txtPropinasTarjeta.Visible = False
            lblPropinaTarjeta.Visible = False
            txtPropinasTarjeta.Text = "0"
        End If

        If gPedidosYa Then
            lblMensajeOtrasCajas.Text &= vbCrLf & "ni pedidos ya"
        End If
        Dim ctlImp As New ctlImpresoras
        ' Each button appears only when its printer name is configured.
        If ctlImp.DevolverAbrirCaja.Length = 0 Then
            butAbrirCaja.Visible = False
        End If
        If ctlImp.DevolverImprimirFacturaFisico.Length = 0 Then
            butAnularFactura.Visible = False
        Else
            butAnularFactura.Visible = True
        End If

        ' loadInfo runs before the checks below because it sets _TipoUsuarioID, which the
        ' expense-button rule reads.
        loadInfo()
        Label40.Visible = True
        txtOtrasCajasArqueo.Visible = True
        If ConfigRennelor.configuration.gStyleBoliches1 = 403 Or ConfigRennelor.configuration.gStyleBoliches1 = 483 Then
            Label40.Text = "QR (Bs)"
            lblMensajeOtrasCajas.Visible = False
        End If
        If _TipoUsuarioID <> 1 And ConfigRennelor.configuration.gStyleBoliches1 = 343 Then
            butMetergastos.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills every total on the form for the period from dtpDesdeDate to the current time. All
    ''' queries are filtered by this computer's name, so the figures cover only this PC.
    ''' </summary>
    Sub loadInfo()
        Try
            Dim clsMe As New ctlMeseros

            Dim clsTu As clsTurnos
            Dim objClsPagos As clsPagos
            Dim TodoHoy As Date

            ' With no starting waiter ID, the lookup is skipped and _TipoUsuarioID keeps whatever
            ' value it already had.
            If _MeseroIDini = 0 Then
            Else
                ''AQUI SE AGREGA
                clsMe.SetMeseroID(_MeseroIDini)
                Dim objmesero As clsMeseros = clsMe.LlenarClase
                _TipoUsuarioID = objmesero._TipoUsuarioID
                ' User type 1 widens the form to show the detail group. Styles 172 and 46 hide
                ' that group again below, whatever the user type.
                If objmesero._TipoUsuarioID = 1 Then
                    Me.Width = 970
                    gbDetalleVisible.Visible = True
                End If
            End If
            If ConfigRennelor.configuration.gStyleBoliches1 = 172 Or ConfigRennelor.configuration.gStyleBoliches1 = 46 Then gbDetalleVisible.Visible = False

            PropiedadesGenerales.RellenarComboBox(cboNombre, clsMe.devolverMeserosPorNombre, False, "")

            ' The totals are reset to "0" before the shift lookup receives them.
            txtTotalBs.Text = "0"
            txtTotalDolares.Text = "0"

            clsTu = New clsTurnos
            clsTu.getInfoTurnoActual(dtpDesdeDate.Value, txtTotalBs.Text, txtTotalDolares.Text, cboNombre.SelectedValue)

            ''''' FIN BUSCAR EL TURNO ACTUAL HAY_ESTE_PC

            If ConfigRennelor.configuration.gStyleBoliches1 = 252 Or ConfigRennelor.configuration.gStyleBoliches1 = 382 Then
                ' For these two styles, the shift totals are forced back to zero after the lookup,
                ' so they add nothing to the final balance.
                txtTotalBs.Text = "0"
                txtTotalDolares.Text = "0"
            End If

            objClsPagos = New clsPagos
            objClsPagos._MaquinaPago = My.Computer.Name

            TodoHoy = Now
            ' Without a current shift (TurnoID 0), every other total keeps its previous text and
            ' the balance is not recalculated.
            If clsTu.TurnoID > 0 Then
                ''20101028
                Dim dtAnticiposEntreFechas As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos", "PC= '" & My.Computer.Name & "' and CuentaID=" & 1 & " and Fecha between" & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(TodoHoy))
                Dim dtAnticipostarjetas As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos", "PC= '" & My.Computer.Name & "' and CuentaID=" & 2 & " and Fecha between" & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(TodoHoy))
                Dim dtAnticiposQR As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos", "PC= '" & My.Computer.Name & "' and CuentaID=" & 3 & " and Fecha between" & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(TodoHoy))
                ' The left join to Cuentas splits advances on accounts above 4 by currency: Moneda
                ' 0 goes to the bolivianos query and Moneda 1 to the dollars query.
                Dim dtAnticipostotalBs As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos left join Cuentas on Anticipos.CuentaID =Cuentas.CuentaID ", " Anticipos.PC= '" & My.Computer.Name & "' and Cuentas.Moneda  =0 and Anticipos.CuentaID> 4  and Fecha between" & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(TodoHoy))
                Dim dtAnticipostotalDolares As DataTable = BD.ConsultaVer("Sum(Monto)", "Anticipos left join Cuentas on Anticipos.CuentaID =Cuentas.CuentaID ", " Anticipos.PC= '" & My.Computer.Name & "' and Cuentas.Moneda  =1 and Anticipos.CuentaID> 4  and Fecha between" & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(TodoHoy))

                txtCobroEstePcbs.Text = Math.Round(objClsPagos.DevolverEntreFechasPorMaquinaPorcuentaID1(dtpDesdeDate.Value, TodoHoy, 1), 1)

                ' Card collections combine payments on account 3 with advances on account 3.
                txtCobroTarjetas.Text = Math.Round(objClsPagos.DevolverEntreFechasPorMaquinaPorcuentaID1(dtpDesdeDate.Value, TodoHoy, 3) + NZ(dtAnticiposQR.Rows(0).Item(0), 0), 1)

                txtCobroAnticiposBs.Text = Math.Round(objClsPagos.DevolverEntreFechasPorMaquinaPorcuentaID1(dtpDesdeDate.Value, TodoHoy, 4), 1)
                txtOtrasCajasBs.Text = Math.Round(objClsPagos.DevolverEntreFechasPorMaquinaPorcuentaMayor4(dtpDesdeDate.Value, TodoHoy, cuentaSTRotrasCajas) + NZ(dtAnticipostotalBs.Rows(0).Item(0), 0), 1)
                txtOtrasCajasDol.Text = Math.Round(NZ(dtAnticipostotalDolares.Rows(0).Item(0), 0), 1)

                ''''agregado
                Dim dcPropinatarjeta As DataTable = BD.ConsultaVer("Sum(Montobs)", "Propinas", "MaquinaPropina like '" & My.Computer.Name & "' and CuentaID=" & 3 & " and Fecha between" & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(TodoHoy))
                Dim dbPropinaTarjeta As Double
                dbPropinaTarjeta = NZ(dcPropinatarjeta.Rows(0).Item(0), 0)
                txtPropinasTarjeta.Text = dbPropinaTarjeta

                ''''''''''''''''''''cambios dolares/bolivianos''''''''''''''''''''''''
                Dim objClsMovimientos As New ctlMovimientos
                ' Both out-parameters are reset to zero before each movement call so that one
                ' call's result cannot carry over into the next.
                Dim BBs, Bdol As Double
                BBs = 0 : Bdol = 0
                objClsMovimientos.DevolverCambiosEntreFechasPorPC(dtpDesdeDate.Value, TodoHoy, BBs, Bdol)
                txtVentaBolivianos.Text = Math.Round(BBs, 1)
                txtCompraDolares.Text = Math.Round(Bdol, 1)
                ''''''''''''''''' fin cambios
                ''''''''''''''''OTROS''''''''''''''''''''
                BBs = 0 : Bdol = 0
                objClsMovimientos.DevolverOtrosEntreFechasPorPC(dtpDesdeDate.Value, TodoHoy, BBs, Bdol)
                txtOtrosBs.Text = Math.Round(BBs, 1)
                txtOtrosDolares.Text = Math.Round(Bdol, 1)
                '''''''''''''''''''' FIN OTROS''''''''''''''

                Dim dolarestotales As Double = Math.Round(objClsMovimientos.devolverMovimientosXCajaFecha(dtpDesdeDate.Value, TodoHoy, 4))
                ' Unlike the account-specific queries above, these sum advances of every account
                ' for each currency.
                txtAnticiposBs.Text = NZ(BD.ConsultaVer("select sum(ta1.monto) from
                                (select  Monto
                                from Anticipos left join cuentas on Cuentas.CuentaID =Anticipos.CuentaID
                                where Anticipos.PC= '" & My.Computer.Name & "' and   Moneda=0 " & " and Fecha between" & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(TodoHoy) & ") as ta1")(0)(0), 0)
                txtAnticiposDol.Text = NZ(BD.ConsultaVer("select sum(ta1.monto) from
                                (select  Monto
                                from Anticipos left join cuentas on Cuentas.CuentaID =Anticipos.CuentaID
                                where  Anticipos.PC= '" & My.Computer.Name & "' and  Moneda=1 " & " and Fecha between" & ArmarFecha(dtpDesdeDate.Value) & " and " & ArmarFecha(TodoHoy) & ") as ta1")(0)(0), 0)

                ''''''''''''''''''''''''''''nuevo calculo de gastos'''''''''''''''''''''''''''''''''
                Dim objClsGastos As New ctlGastos
                txtGastosBs.Text = Math.Round(objClsGastos.devolverMontoEntreFechasPorMaquinaBs(dtpDesdeDate.Value, TodoHoy), 1)
                txtGastosDolares.Text = Math.Round(objClsGastos.devolverMontoEntreFechasPorMaquinaDolares(dtpDesdeDate.Value, TodoHoy), 1)


                ' Bolivianos balance = others + shift total + this-PC collections - expenses +
                ' bolivianos sold + account-1 advances, rounded to one decimal. For example, 10 +
                ' 100 + 50 - 20 + 5 + 15 = 160.
                _HayestePCbs = Math.Round(Convert.ToDouble(txtOtrosBs.Text) + Convert.ToDouble(txtTotalBs.Text) + Convert.ToDouble(txtCobroEstePcbs.Text) - Convert.ToDouble(txtGastosBs.Text) + Convert.ToDouble(txtVentaBolivianos.Text) + NZ(dtAnticiposEntreFechas.Rows(0).Item(0), 0), 1)
                txtHayestePCbs.Text = _HayestePCbs
                ' Dollar balance = others + shift total + dollars bought - expenses + account-2
                ' advances, rounded to one decimal.
                _HayesteDolares = Math.Round(Convert.ToDouble(txtOtrosDolares.Text) + Convert.ToDouble(txtTotalDolares.Text) + Convert.ToDouble(txtCompraDolares.Text) - Convert.ToDouble(txtGastosDolares.Text) + NZ(dtAnticipostarjetas.Rows(0).Item(0), 0), 1)
                txtHayestePCDolares.Text = _HayesteDolares
            End If

        Catch ex As Exception
            ' Any failure, including an unparseable text box, shows its message and leaves the
            ' fields filled so far unchanged.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
