' Shows the cash control for a shift (turno): it opens a shift, closes one, or reprints a past
' one, and computes the expected cash in bolivianos and dollars. Callers set the mode with ini_ or
' Reimprimir before the form loads. The Load handler then sets the culture and button visibility
' and calls loadInfo. loadInfo reads the shift's start date and opening amounts through clsTurnos,
' then sums payments, advances, card tips, exchanges, other movements and expenses between
' dtpDesdeDate and FechaFin. Totals are kept only as textbox text, and later steps parse that text
' back into numbers. Saving validates, may refresh the electronic-invoice code and returns OK;
' closing prints or sends data, returns Cancel and leaves the final amounts in two public fields.
Imports TipoPag = ControlConsumoLib.ctlCuentas.CuentaID
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ControlConsumoLib.BD
Imports ControlConsumoLib.ImprimiendoComandas
Imports ConfigRennelor.configuration

''' <summary>
''' One form serves three modes. ini_ chooses between opening and closing, and Reimprimir switches
''' to reprinting; both must be called before Show or ShowDialog, because the Load handler reads the
''' flags they set.
''' </summary>
Public Class frmControlCajaTurno

    ''' <summary>
    ''' Waiter passed to ini_. It preselects the name combo when opening, is handed to the expense
    ''' form and to the contingency sending on close, and is passed to getInfoReimprimir.
    ''' </summary>
    Dim _MeseroIDini As Integer
    Dim _CerrandoCaja As Boolean
    Dim _abriendoCaja As Boolean
    ''' <summary>
    ''' Machine whose records are summed. It starts as the current computer, can be replaced by
    ''' Reimprimir, and loadInfo resets it to the current computer whenever it is not reprinting.
    ''' </summary>
    Dim _MyComputerName As String = My.Computer.Name
    ''' <summary>
    ''' Public result fields, filled by butClose_Click so the caller can read them after the form
    ''' closes: Bs is the cash-here total plus card and advance collections, dollars is the
    ''' cash-here dollar total.
    ''' </summary>
    Public _montoFinalBs As Double = 0
    Public _montoFinalDolares As Double = 0
    ''' <summary>
    ''' Upper bound of every date range queried below. It is fixed when the form is constructed and
    ''' is moved to Now after voiding an invoice or entering expenses, so the refresh includes those
    ''' records.
    ''' </summary>
    Dim FechaFin As Date = Now
    ''' <summary>
    ''' Shift number. It is only passed to getInfoReimprimir, and butClose_Click treats 0 as "no
    ''' such shift" when reprinting outside the total-sales view.
    ''' </summary>
    Private _Nro As Integer
    Dim _Reimprimir1 As Boolean = False
    Dim _desdeVentasTotales As Boolean = False
    ''' <summary>
    ''' Este sera invocado para el caso de que este Reimprimiendo un control de caja
    ''' </summary>
    Public Sub Reimprimir(ByVal fechaDesde As Date, ByVal fechaHasta As Date, ByVal desdeVentasTotals As Boolean, ByVal MyComputerName1 As String)
        dtpDesdeDate.Value = fechaDesde
        FechaFin = fechaHasta
        _desdeVentasTotales = desdeVentasTotals
        _Reimprimir1 = True
        _MyComputerName = MyComputerName1
    End Sub
    Dim _TurnoID As Integer
    Dim _TipoUsuarioID As Integer
    Dim cuentaSTRotrasCajas As String = ""
    ''' <summary>
    ''' Stores the waiter, user type and mode flags read by Load, loadInfo and the buttons. If both
    ''' flags are False, loadInfo only shows the last info and hides the save button.
    ''' </summary>
    Public Sub ini_(MeseroID As Integer, cerrandoCaja As Boolean, abriendoCaja As Boolean, ByVal TipoUsuarioID As Integer)


        _MeseroIDini = MeseroID
        _TipoUsuarioID = TipoUsuarioID
        _CerrandoCaja = cerrandoCaja

        _abriendoCaja = abriendoCaja

    End Sub
    ''' <summary>
    ''' Adds the &amp;H200 bit to the window class style each time the form's window handle is
    ''' created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property
    Private Sub frmControlCaja_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.BackColor = ColorFondo
        setIcon(Me.Icon)
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        ' In fast-food mode the card-tip box is hidden and set to "0", so printing still receives
        ' a number.
        If gComidaRapida = True Then
            txtPropinasTarjeta.Visible = False
            lblPropinaTarjeta.Visible = False
            txtPropinasTarjeta.Text = "0"
        End If
        Dim x As New ctlImpresoras
        ' Without a configured cash-drawer printer (a zero-length name), the button that sends to
        ' it is hidden.
        If x.DevolverAbrirCaja.Length = 0 Then
            butAbrirCaja.Visible = False
        End If
        butMetergastos.Visible = False
        ' Closing mode swaps Save for the expense, void-invoice, notes and cancel-close controls
        ' and locks the opening amounts. A double-click on txtTotalBs is the only way left to
        ' change the Bs opening amount.
        If _CerrandoCaja = True Then
            butsave.Visible = False
            butMetergastos.Visible = True
            butAnularFactura.Visible = True
            lblObservacionesturno.Visible = True
            txtObservaciones.Visible = True
            butCancelarCierre.Visible = True
            butReiniciarContador.Visible = False
            txtTotalBs.ReadOnly = True
            txtTotalDolares.ReadOnly = True

            If _TipoUsuarioID <> 1 And gStyleBoliches1 = 343 Then
                butMetergastos.Visible = False
            End If
        End If
        If _abriendoCaja = True Then
            butMetergastos.Visible = False
            butClose.Visible = False
            butReiniciarContador.Visible = False
        End If
        ' Without a physical invoice printer configured, voiding invoices is not offered.
        If x.DevolverImprimirFacturaFisico.Length = 0 Then
            butAnularFactura.Visible = False
        End If
        If gPeluqueria = True And _abriendoCaja = False Then
            Label11.Visible = True
            txtCobroAnticipos.Visible = True
            Label12.Visible = True
            txtAnticiposBs.Visible = True
        End If
        If _Reimprimir1 = True Then
            butMetergastos.Visible = False
            butAnularFactura.Visible = True
        End If
        ' loadInfo needs the visibility flags above already set, and the hour check below runs
        ' after it.
        loadInfo()
        If _abriendoCaja = True Then
            ' Blocks opening only in the 30 minutes before the configured cutoff hour. With
            ' _horaCierreTurno = 6: at 05:40 the hour 5 is below 6 and 06:10 is later than 06:00,
            ' so the form aborts; at 05:20, 05:50 is not later, so opening is allowed; at 07:00
            ' the first test fails and opening is allowed.
            If Now.Hour < VariableGeneral._horaCierreTurno Then
                If DateTime.Compare(Now.AddMinutes(30), Today.AddHours(VariableGeneral._horaCierreTurno)) > 0 Then
                    MsgBox("La hora de apertura de un nuevo dia es partir de las " & VariableGeneral._horaCierreTurno & vbNewLine & "Tendrá que esperar o contacte a adminstración para cambiar la hora de inicio/día")
                    Me.DialogResult = DialogResult.Abort
                    Me.Close()
                End If

            End If

        End If
        ' For this style value the form runs the close handler as soon as it loads, so it
        ' computes, possibly sends, and returns Cancel without user input.
        If gStyleBoliches1 = 500 Then
            butClose_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Fills every amount box. Later boxes are computed from the text of earlier ones, so the order
    ''' of the steps matters. Any exception is shown as a message, and boxes not yet reached keep
    ''' their previous text.
    ''' </summary>
    Sub loadInfo()
        Try

            Dim Meser As New ctlMeseros
            cboNombre.RellenarComboBox(Meser.devolverMeserosPorNombre)
            ' Default opening amounts, used unless the clsTurnos call below supplies others.
            txtTotalBs.Text = "0"
            txtTotalDolares.Text = "0"

            If gStyleBoliches1 = 389 Or gStyleBoliches1 = 268 Or gStyleBoliches1 = 292 And _TipoUsuarioID <> 1 Then
                txtTotalBs.ReadOnly = True
                txtTotalDolares.ReadOnly = True
            End If
            Dim TurnoClass As New clsTurnos
            ' Which arguments the clsTurnos calls fill in is decided inside clsTurnos. Everything
            ' below reads dtpDesdeDate, the two total boxes and TurnoID after this branch. When
            ' reprinting, every action button is hidden, so only printing through Close remains.
            If _Reimprimir1 = True Then
                TurnoClass.getInfoReimprimir(dtpDesdeDate.Value, txtTotalBs.Text, txtTotalDolares.Text, cboNombre.SelectedValue, _Nro, _MeseroIDini, _MyComputerName)
                butMetergastos.Visible = False
                butAnularFactura.Visible = False
                butReiniciarContador.Visible = False
                butsave.Visible = False
            Else
                _MyComputerName = My.Computer.Name
                If _CerrandoCaja = True Then
                    TurnoClass.getInfoTurnoActual(dtpDesdeDate.Value, txtTotalBs.Text, txtTotalDolares.Text, cboNombre.SelectedValue)
                ElseIf _abriendoCaja = True Then
                    TurnoClass.getultimaInfo(dtpDesdeDate.Value, txtTotalBs.Text, txtTotalDolares.Text, cboNombre.SelectedValue)
                Else
                    TurnoClass.getultimaInfo(dtpDesdeDate.Value, txtTotalBs.Text, txtTotalDolares.Text, cboNombre.SelectedValue)
                    butsave.Visible = False
                End If
            End If

            ' For these style values the opening amounts count as zero in the cash-here totals.
            If gStyleBoliches1 = 252 Or gStyleBoliches1 = 382 Then
                txtTotalBs.Text = "0"
                txtTotalDolares.Text = "0"
            End If
            Dim pagoclass As New clsPagos
            Dim ComputerName1 As String

            ComputerName1 = My.Computer.Name
            ' In the total-sales view, "%%" is used with LIKE, so it matches every PC name and
            ' every sum covers all machines. Otherwise the sums are limited to the current or the
            ' reprinted machine.
            If _desdeVentasTotales = True Then
                pagoclass._MaquinaPago = "%%"
                ComputerName1 = "%%"
            Else
                If _Reimprimir1 = True Then
                    ComputerName1 = _MyComputerName
                End If
                pagoclass._MaquinaPago = ComputerName1
            End If

            _TurnoID = TurnoClass.TurnoID

            ' The sums only run when a shift was found or in the total-sales view. Otherwise the
            ' detail boxes keep their previous text.
            If TurnoClass.TurnoID > 0 Or _desdeVentasTotales = True Then
                ' Single quotes are doubled so the machine name can be placed inside the SQL
                ' string literals that follow.
                Dim ComputerName1Sql As String = ComputerName1.Replace("'", "''")
                Dim dtHayTot As DataTable
                Dim dtHayTotDolares As DataTable
                Dim dtHayTotTarjeta As DataTable
                ' Three sums of Anticipos for this PC and date range, one each for CuentaID Pagos,
                ' Pagar and Tarjeta. Sum gives a database null when no rows match, which is why
                ' each use goes through NZ with default 0.
                dtHayTot = ConsultaVer("Sum(Monto)", "Anticipos", "PC like '" & ComputerName1Sql & "' and CuentaID=" & TipoPag.Pagos & " and Fecha between" & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(FechaFin) & "")
                dtHayTotDolares = ConsultaVer("Sum(Monto)", "Anticipos", "PC like '" & ComputerName1Sql & "' and CuentaID=" & TipoPag.Pagar & " and Fecha between" & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(FechaFin) & "")
                dtHayTotTarjeta = ConsultaVer("Sum(Monto)", "Anticipos", "PC like '" & ComputerName1Sql & "' and CuentaID=" & TipoPag.Tarjeta & " and Fecha between" & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(FechaFin) & "")
                Dim dtOtrasCajas As DataTable
                Dim dtOtrasCajasDolares As DataTable
                ' Accounts with CuentaID above 4 are split by Cuentas.Moneda. Moneda 0 feeds the
                ' Bs "other cash" box and Moneda 1 feeds the dollar box.
                dtOtrasCajas = ConsultaVer("Sum(Monto)", "Anticipos left join Cuentas on Anticipos.CuentaID =Cuentas.CuentaID ", " Anticipos.PC like '" & ComputerName1Sql & "' and Cuentas.Moneda  =0 and Anticipos.CuentaID> 4  and Fecha between" & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(FechaFin) & "")
                dtOtrasCajasDolares = ConsultaVer("Sum(Monto)", "Anticipos left join Cuentas on Anticipos.CuentaID =Cuentas.CuentaID ", " Anticipos.PC like '" & ComputerName1Sql & "' and Cuentas.Moneda  =1 and Anticipos.CuentaID> 4  and Fecha between" & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(FechaFin) & "")
                ' Rounding precision for the amounts: 1 decimal, or 4 for style 406. For example,
                ' 12,3456 shows as 12,3 or as 12,3456.
                Dim decimales As Integer = 1
                If gStyleBoliches1 = 406 Then
                    decimales = 4
                End If
                txtCobroEstePcbs.Text = Math.Round(pagoclass.DevolverEntreFechasPorMaquinaPorcuentaID1(dtpDesdeDate.Value, FechaFin, TipoPag.Pagos), decimales)

                ' The card total adds card payments from clsPagos to card-account advances from
                ' the Tarjeta sum above.
                txtCobroTarjetas.Text = Math.Round(pagoclass.DevolverEntreFechasPorMaquinaPorcuentaID1(dtpDesdeDate.Value, FechaFin, TipoPag.Tarjeta) + NZ(dtHayTotTarjeta.Rows(0)(0), 0), decimales)
                txtCobroAnticipos.Text = Math.Round(pagoclass.DevolverEntreFechasPorMaquinaPorcuentaID1(dtpDesdeDate.Value, FechaFin, TipoPag.Anticipos), decimales)

                txtOtrasCajasBs.Text = Math.Round(pagoclass.DevolverEntreFechasPorMaquinaPorcuentaMayor4(dtpDesdeDate.Value, FechaFin, cuentaSTRotrasCajas) + NZ(dtOtrasCajas.Rows(0)(0), 0), decimales)

                ' Always rounded to one decimal, whatever decimales is.
                txtOtrasCajasDol.Text = Math.Round(NZ(dtOtrasCajasDolares.Rows(0)(0), 0), 1)

                'txtPropinasTarjeta
                Dim dtPropinasConTarjeta As DataTable
                Dim ValporPropinasConTarjeta As Double
                ' Card tips are filtered by the current computer's name, not by ComputerName1, so
                ' reprints and the total-sales view show this machine's tips.
                dtPropinasConTarjeta = ConsultaVer("Sum(Montobs)", "Propinas", "MaquinaPropina like '" & My.Computer.Name.Replace("'", "''") & "' and CuentaID=" & TipoPag.Tarjeta & " and Fecha between" & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(FechaFin) & "")
                ValporPropinasConTarjeta = NZ(dtPropinasConTarjeta.Rows(0)(0), 0)
                txtPropinasTarjeta.Text = ValporPropinasConTarjeta

                Dim cambiosClass As New ctlMovimientos
                Dim ventaBolivianos As Double = 0
                Dim compraDolares As Double = 0
                ' The two Double variables receive the exchange totals through the call. They are
                ' zeroed again before the "other movements" call so that call starts from zero.
                cambiosClass.DevolverCambiosEntreFechasPorPC(dtpDesdeDate.Value, FechaFin, ventaBolivianos, compraDolares)

                txtVentaBolivianos.Text = Math.Round(ventaBolivianos, decimales)
                txtCompraDolares.Text = Math.Round(compraDolares, decimales)


                ventaBolivianos = 0
                compraDolares = 0
                cambiosClass.DevolverOtrosEntreFechasPorPC(dtpDesdeDate.Value, FechaFin, ventaBolivianos, compraDolares)
                txtOtrosBs.Text = Math.Round(ventaBolivianos, decimales)
                txtOtrosDolares.Text = Math.Round(compraDolares, decimales)

                Dim decAnticipos As Double

                decAnticipos = Math.Round(cambiosClass.devolverMovimientosAnticiposXCajaFecha(dtpDesdeDate.Value, FechaFin, TipoPag.Anticipos), 1)
                ' Totals all advances in each currency (Moneda 0 for the Bs box, 1 for the dollar
                ' box) for this PC and date range, with no CuentaID filter. The value is the first
                ' column of the first row of the result, or 0 through NZ.
                txtAnticiposBs.Text = VariableGeneral.NZ(BD.ConsultaVer("select sum(ta1.monto) from
                                (select  Monto
                                from Anticipos left join cuentas on Cuentas.CuentaID =Anticipos.CuentaID
                                where Anticipos.PC like '" & ComputerName1Sql & "' and   Moneda=0  and Fecha between" & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(FechaFin) & ") as ta1").AsEnumerable()(0)(0), 0)
                txtAnticiposDol.Text = VariableGeneral.NZ(BD.ConsultaVer("select sum(ta1.monto) from
                                (select  Monto
                                from Anticipos left join cuentas on Cuentas.CuentaID =Anticipos.CuentaID
                                where  Anticipos.PC like '" & ComputerName1Sql & "' and  Moneda=1  and Fecha between" & VariableGeneral.ArmarFecha(dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(FechaFin) & ") as ta1").AsEnumerable()(0)(0), 0)

                Dim gastosClass As New ctlGastos
                txtGastosBs.Text = Math.Round(gastosClass.devolverMontoEntreFechasPorMaquinaBs(dtpDesdeDate.Value, FechaFin), 1)
                txtGastosDolares.Text = Math.Round(gastosClass.devolverMontoEntreFechasPorMaquinaDolares(dtpDesdeDate.Value, FechaFin), 1)
                ' Expected Bs cash = other + opening + collections - expenses + boliviano sales
                ' from exchange + Pagos advances. For example, 100 + 500 + 1200 - 50 + 0 + 30 =
                ' 1780. The dollar total follows the same pattern with dollar purchases and Pagar
                ' advances.
                txtHayestePCbs.Text = Math.Round(Convert.ToDouble(txtOtrosBs.Text) + Convert.ToDouble(txtTotalBs.Text) + Convert.ToDouble(txtCobroEstePcbs.Text) - Convert.ToDouble(txtGastosBs.Text) + Convert.ToDouble(txtVentaBolivianos.Text) + NZ(dtHayTot.Rows(0)(0), 0), decimales)
                txtHayestePCDolares.Text = Math.Round(Convert.ToDouble(txtOtrosDolares.Text) + Convert.ToDouble(txtTotalDolares.Text) + Convert.ToDouble(txtCompraDolares.Text) - Convert.ToDouble(txtGastosDolares.Text) + NZ(dtHayTotDolares.Rows(0)(0), 0), decimales)

            End If
            ' Opening mode decides the opening amount. For the listed style values it is zero and
            ' the order number restarts at 1. Otherwise the order number restarts only on a new
            ' day, style 292 takes the amounts of the last cash count, and every other style
            ' carries the cash-here total forward: a previous 1780 becomes the new opening amount.
            If _abriendoCaja Then

                If gStyleBoliches1 = 557 Then
                    Label1.Text = "Monto Inicial"
                Else
                    Label1.Text = "Con Ultimo"
                End If
                Dim ConfClass As New ctlConfiguraciones
                If gStyleBoliches1 = 252 _
                    Or gStyleBoliches1 = 64 _
                    Or gStyleBoliches1 = 172 _
                    Or gStyleBoliches1 = 212 _
                    Or gStyleBoliches1 = 275 _
                    Or gStyleBoliches1 = 283 _
                    Or gStyleBoliches1 = 353 _
                    Or gStyleBoliches1 = 368 _
                    Or gStyleBoliches1 = 483 _
                    Or gStyleBoliches1 = 488 _
                    Or gStyleBoliches1 = 519 _
                    Or gStyleBoliches1 = 500 _
                    Or gStyleBoliches1 = 501 _
                    Or gStyleBoliches1 = 217 _
                    Or gStyleBoliches1 = 557 Then

                    txtTotalBs.Text = "0"
                    txtTotalDolares.Text = "0"
                    ConfClass.GuardarNroOrden(1)
                Else
                    Dim ctlvisitas As New ctlVisitas
                    If ctlvisitas.esNuevoDia = True Then


                        Dim confClass1 As New ctlConfiguraciones
                        confClass1.GuardarNroOrden(1)

                    End If
                    If gStyleBoliches1 = 292 Then
                        Dim dtUltimoarqueo As New ctlArqueo


                        dtUltimoarqueo.devolverMontosUltimoTurno(txtTotalBs.Text, txtTotalDolares.Text)
                    Else
                        txtTotalBs.Text = txtHayestePCbs.Text
                        txtTotalDolares.Text = txtHayestePCDolares.Text

                    End If

                End If
                rbAM.Visible = True
                rbPM.Visible = True
                If gStyleBoliches1 = 389 Or gStyleBoliches1 = 268 Then
                    ''Si el sistema de math mas boliche es se salta esta parte
                    rbAM.Visible = False
                    rbPM.Visible = False
                    ConfClass.GuardarNroOrden(1)

                    ' For these styles, opening before 14:00 starts from zero instead of the
                    ' carried totals.
                    If Now.Hour < 14 Then
                        ''si es menos 2pm en Bol no se muestra los valores
                        txtTotalBs.Text = "0"
                        txtTotalDolares.Text = "0"
                    End If

                End If
                ' Opening shows a compact form with only the waiter and the amounts. The date
                ' picker and detail group are hidden and the height is reduced to 330.
                cboNombre.SelectedValue = _MeseroIDini
                dtpDesdeDate.Visible = False
                lblFecha.Visible = False
                gbDetalle.Visible = False
                Me.Height = 330
            End If
            If gStyleBoliches1 = 46 Then
                gbDetalle.Visible = False
            End If
            Label17.Visible = True
            txtOtrasCajasBs.Visible = True
            txtOtrasCajasDol.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The implicit conversions parse the box text with the es-BO culture. With 1780 cash, 200 by
    ''' card and 50 in advances, _montoFinalBs is 2030.
    ''' </summary>
    Private Sub butClose_Click(sender As Object, e As EventArgs) Handles butClose.Click
        _montoFinalBs = txtHayestePCbs.Text
        _montoFinalBs += txtCobroTarjetas.Text
        _montoFinalDolares = txtHayestePCDolares.Text
        _montoFinalBs += txtCobroAnticipos.Text
        If _Reimprimir1 Then
            ' A reprint that found no shift number is refused unless it comes from the total-sales
            ' view.
            If _Nro = 0 And _desdeVentasTotales = False Then
                MsgBox("No existe en turno 0")
                Exit Sub
            End If


            'Imprimir
            printTicketfinalTurno(dtpDesdeDate.Value, FechaFin, "Turno " & _Nro & " - " & cboNombre.Text, txtObservaciones.Text, txtTotalBs.Text, txtTotalDolares.Text, txtCobroEstePcbs.Text, txtVentaBolivianos.Text, txtCompraDolares.Text, txtCobroTarjetas.Text, txtGastosBs.Text, txtGastosDolares.Text, txtOtrosBs.Text, txtOtrosDolares.Text, False, VariableGeneral.gConCantidadPersonas, _desdeVentasTotales, txtPropinasTarjeta.Text, _MyComputerName)

        End If

        ' Only a real close or view (no reprint, no total-sales view) sends. The sending runs only
        ' when no shift is open anywhere, and covers from seven days before the shift start up to
        ' FechaFin.
        If _desdeVentasTotales = False And _Reimprimir1 = False Then

            Dim tublass As New clsTurnos


            If tublass.HayTurnosAbiertos() = True Then

                'do nothing
            Else
                PropiedadesGenerales.checkContigenciaYenviar2(_MeseroIDini, CDate(dtpDesdeDate.Value).AddDays(-7), FechaFin, "")


            End If


        End If

        ' Cancel marks the close path, so the caller can tell it from Save (OK) and from
        ' cancelling the close (Abort).
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub butsave_Click(sender As Object, e As EventArgs) Handles butsave.Click
        ' Style-specific checks run before anything is saved. Each failure shows a message and
        ' leaves the form open.
        If gStyleBoliches1 = 172 Then
            If _abriendoCaja = True Then

                If rbAM.Checked = False And rbPM.Checked = False Then
                    MsgBox("Por favor especifique si el turno es AM o PM")
                    Exit Sub


                End If
            End If

        End If
        If gStyleBoliches1 = 557 Then
            If _abriendoCaja = True Then

                If txtTotalBs.Text < 999 Then
                    MsgBox("Por favor especifique su monto inicial")
                    Exit Sub


                End If
            End If

        End If
        ' The box text is compared numerically, so any negative opening amount stops the save.
        If txtTotalBs.Text < 0 Or txtTotalDolares.Text < 0 Then
            MsgBox("No puede iniciar turno con montos en negativo, Revise por favor!")
            Exit Sub
        End If
        ' Before the form closes, some styles take an inventory count (initial when opening, final
        ' otherwise) unless in remote mode. All others except 239 review disabled products.
        If (gStyleBoliches1 = 156 Or gStyleBoliches1 = 492) And gModo_Remoto = False Then
            Dim frmNew As New frmEntAjustes
            frmNew.Text = If(_abriendoCaja = True, "Insertar Inventario Inicial", "Insertar Inventario final")
            frmNew._MeseroID = _MeseroIDini
            frmNew._TipoUsuarioID = _TipoUsuarioID
            frmNew.CargarDatos(0, True)
            frmNew.ShowDialog()


        Else
            If gStyleBoliches1 <> 239 Then


                Dim frmNew As New frmProductosDeshabilitados

                frmNew.ShowDialog()
            End If


        End If


        ' Opening with electronic invoicing active on a regular machine checks the daily code
        ' (CUFD). If it expires within four hours, for example it ends at 20:00 and it is 17:00
        ' (20:00 < 21:00), its end is set to now and a new one is obtained.
        If gTipoFacturacion = 2 And _abriendoCaja And gEmitirFacturaSiat = 1 And PropiedadesGenerales.SoyComputadoraRennelor() = False Then

            Dim ClaseConfiguracion As New clsFactElecConfig
            If ClaseConfiguracion.devolverDatosSiTokenActivo1() = True Then
                Dim ClaseObtenerCodigos As New clsFactElecObtencionCodigos(ClaseConfiguracion.CodigoAmbiente)

                Dim fechaFinCufd As Date = Now

                Dim CUFD As String = ""
                Dim cufdid As Integer = 0

                ClaseObtenerCodigos.ObtenerCUFD(CUFD, "", Now, cufdid, False, False)
                ClaseObtenerCodigos.obtenerFechaFinCUFD(cufdid, fechaFinCufd)


                If fechaFinCufd < Now.AddHours(4) Then
                    Dim cufdclass1 As New clsCUFD

                    cufdclass1.modificarFechaHastaCUFD(CUFD, Now)

                    ClaseObtenerCodigos.ObtenerCUFD(CUFD, "", Now, cufdid, False, False)


                End If

            End If
        End If


        ' OK tells the caller the shift may be opened or closed.
        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Only a password whose user type is 1 opens the void form. The amounts are recomputed up to
    ''' now either way.
    ''' </summary>
    Private Sub butAnularFactura_Click(sender As Object, e As EventArgs) Handles butAnularFactura.Click

        Dim frmpass As New frmInputBoxPassword
        frmpass._soloClave = True
        frmpass.ShowDialog()
        If frmpass._TipoUsuarioID = 1 Then
            Dim frmNew As New frmAnularFactura
            frmNew._personalID = frmpass._MeseroID
            frmNew.ShowDialog()
        End If
        FechaFin = Now
        loadInfo()
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a form shown with ShowDialog closes it. Abort tells the caller to
    ''' keep the shift open.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles butCancelarCierre.Click
        'Cancelar Cierre de Turno
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    ''' <summary>
    ''' After expenses are entered, FechaFin moves to now so loadInfo includes them in the totals.
    ''' </summary>
    Private Sub Button1_Click_2(sender As Object, e As EventArgs) Handles butMetergastos.Click
        Dim frmNew As New frmEntGastos
        frmNew.Text = "Insertar Gastos"

        frmNew.CargarDatos(0, 0, Now, Now, True, False, 0, False, "", 0, 0, _MeseroIDini, 0, False, 1, 0)


        frmNew.ShowDialog()
        FechaFin = Now
        loadInfo()
    End Sub

    ''' <summary>
    ''' Fills the Bs opening amount from the on-screen numeric keypad; the keypad result is read
    ''' from its _Observaciones field. Button1 does the same for dollars.
    ''' </summary>
    Private Sub btnNitinput_Click(sender As Object, e As EventArgs) Handles btnNitinput.Click
        Dim teclado As New frmTecladoNumerico1
        teclado.rbBs.Visible = False
        teclado.RadioButton1.Visible = False
        teclado.txtCodigo.Text = ""
        teclado.ShowDialog()


        txtTotalBs.Text = teclado._Observaciones
        txtTotalBs.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim teclado As New frmTecladoNumerico1
        teclado.rbBs.Visible = False
        teclado.RadioButton1.Visible = False
        teclado.txtCodigo.Text = ""
        teclado.ShowDialog()
        txtTotalDolares.Text = teclado._Observaciones
        txtTotalDolares.Focus()
    End Sub

    ''' <summary>
    ''' Does nothing when no drawer printer is configured or it is not installed. Otherwise it sends
    ''' the fixed control string straight to that printer through RawPrinterHelper1.
    ''' </summary>
    Private Sub butAbrirCaja_Click(sender As Object, e As EventArgs) Handles butAbrirCaja.Click
        Dim conecObtenido As Boolean = False
        Dim cajaImpre As New ctlImpresoras
        Dim imp As String = cajaImpre.DevolverAbrirCaja
        If imp.Length = 0 Then
            Exit Sub
        End If

        If Not ExisteImpresora(imp) Then
            Exit Sub

        End If

        RawPrinterHelper1.SendStringToPrinter(imp, Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))

    End Sub

    ''' <summary>
    ''' After confirmation, stores 1 as the next order number.
    ''' </summary>
    Private Sub butReiniciarContador_Click(sender As Object, e As EventArgs) Handles butReiniciarContador.Click
        Dim confclass As New ctlConfiguraciones
        Dim AddPesos As MsgBoxResult = MsgBox("Desea reiniciar el numero de Turno?", MsgBoxStyle.YesNo, " Control de caja ")
        If AddPesos = vbYes Then
            confclass.GuardarNroOrden(1)
        End If

    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Only when not opening, and only for user types 1 and 7, the stored Bs opening amount can be
    ''' changed. The whole Load handler then runs again, so every total is recomputed from the new
    ''' amount.
    ''' </summary>
    Private Sub txtTotalBs_DoubleClick(sender As Object, e As EventArgs) Handles txtTotalBs.DoubleClick
        Try
            If _abriendoCaja = False And (_TipoUsuarioID = 1 Or _TipoUsuarioID = 7) Then
                Dim AddPesos As MsgBoxResult = MsgBox("Desea cambiar el monto inicial del Turno?", MsgBoxStyle.YesNo, " Control de caja ")
                If AddPesos = vbYes Then
                    Dim monto As String = InputBox("introduzca el nuevo monto inicial")
                    If EsNumero(monto.ToString.Trim) Then
                        Dim Turnoclass As New clsTurnos
                        Turnoclass.ActualizarMontoIniBs(monto, _TurnoID)
                        frmControlCaja_Load(sender, e)
                    Else
                        MsgBox("Debe colocar un valor numerico valido", vbInformation, "Control de caja")


                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Debe colocar un valor numerico", vbInformation, "Control de caja")
        End Try


    End Sub

    Private Sub txtTotalBs_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Keeps the keypad buttons in step with the amount boxes, so a read-only amount cannot be
    ''' changed through the keypad.
    ''' </summary>
    Private Sub txtTotalBs_ReadOnlyChanged(sender As Object, e As EventArgs) Handles txtTotalBs.ReadOnlyChanged
        If txtTotalBs.ReadOnly = True Then
            btnNitinput.Enabled = False
            Button1.Enabled = False
        Else
            btnNitinput.Enabled = True
            Button1.Enabled = True
        End If
    End Sub
End Class
