' Billing form that is prepared through one of several public entry points before it is used.
' iniMELMETO and iniLavaseco each create a new visit, save its detail lines and fill the amount
' and customer fields. ini_ instead loads an existing visit and adds its stored discount and tips
' to the amount. iniQrupones and setFacturandoAnticipadamente only set a field. All of them leave
' their results in shared fields of the partial class such as visitaID, descto, _MontoTotal and
' _meseroId. CreateParams removes the window's close button.
Imports ControlConsumoLib
Imports ConfigRennelor

Partial Public Class frmFacturacion1
    Inherits System.Windows.Forms.Form

    ' The user types _tipoUsuarioID takes (1 is the administrator).
    Public Enum TipoUsuario
        Administracion = 1
    End Enum



    ''' <summary>
    ''' productos holds entries separated by "|", each "codigo,precio,cantidad" with dot decimals;
    ''' for example "A1,12.5,2|B2,3,1" gives lines of 25 and 3, so miTotal is 28. On an unknown code
    ''' the method shows a message and returns, and the visit and any lines already saved stay as
    ''' they are.
    ''' </summary>
    Public Sub iniMELMETO(ByVal TipodoctoID As Integer, ByVal NroDocumento As String, ByVal complemento As String, ByVal nombre As String, ByVal monto As Double, ByVal descuento As Double, ByVal correo As String, ByVal telefono As String, ByVal nroTarjeta As String, ByVal productos As String, ByVal observacion As String)

        ' After this the thread uses comma decimals and dot grouping, so numbers assigned to text
        ' boxes show as "28,5" rather than "28.5".
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."


        ' In remote mode the first line of a file named publicIP, relative to the working
        ' directory, becomes the public IP; if reading fails, only a message is shown and setup
        ' continues.
        If configuration.gModo_Remoto Then
            'para saber si este punto de venta remoto es desde MELMETO
            Try
                Dim FILE_NAME1 As String = "publicIP"
                Dim objReader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(FILE_NAME1)
                Dim NewLine As String = objReader.ReadLine()
                configuration._PublicIP = NewLine
                objReader.Close()
            Catch ex As Exception
                MsgBox("no encontro el IP file: publicIP")
            End Try
        End If

        VariableGeneral._horaCierreTurno = 6
        Dim ctlMees As New ctlMeseros
        ' The first waiter returned here is used for the visit and as both waiter arguments of
        ' every detail line.
        _meseroId = ctlMees.devolver1erMesero

        Dim ctlVisita As New ctlVisitas

        ' GetID is read right after Save, so the new visit's id must be taken before any other
        ' save on this controller.
        ctlVisita.Save(Date.Now, 1, 0, 0, 0, "", _meseroId)
        visitaID = ctlVisita.GetID


        'grabo productos
        Dim ctlProducto As New ctlProductos
        Dim arProductos As String() = productos.Split("|")
        Dim miTotal As Double = 0
        For Each producto In arProductos
            If producto.ToString.Trim.Length > 0 Then
                Dim arr As String() = producto.ToString.Split(",")
                If arr.Length > 0 Then
                    Dim codigo As String = arr(0)
                    Dim pProdId As Integer = 0
                    Dim productoId As Integer = ctlProducto.cargarIdDesdeCodigo(codigo, pProdId)

                    Dim decimales As Integer = 2
                    ' pProdId is read after the lookup; when it is 35, price, quantity and line
                    ' total keep five decimals instead of two.
                    If pProdId = 35 Then
                        decimales = 5
                    End If

                    ' Parsing uses InvariantCulture because the thread culture now treats "." as a
                    ' group separator, so "12.5" would not read as 12.5.
                    Dim precio As Double = toDecimalSIN(Double.Parse(arr(1), System.Globalization.CultureInfo.InvariantCulture), decimales)
                    Dim cantidad As Double = toDecimalSIN(Double.Parse(arr(2), System.Globalization.CultureInfo.InvariantCulture), decimales)

                    If productoId > 0 Then

                        Dim ctldcuentacontrol As New ctlDetalleCuenta()

                        ' The payment-type argument is 1 when no card number is given and 3
                        ' otherwise; the line total is the rounded product of price and quantity.
                        ctldcuentacontrol.Save1(cantidad, DateTime.Now, visitaID, productoId, precio, toDecimalSIN(precio * cantidad, decimales), 0, True, _meseroId, False, "", False,
                                            If(nroTarjeta.Length = 0, 1, 3),
                                            _meseroId, "", 0, False, 0, 0, 0, 1, False, 0, nroTarjeta)

                    Else
                        MsgBox("no existe el producto code " & codigo)
                        Exit Sub
                    End If

                    ' miTotal adds the same rounded line total that was saved, so the check below
                    ' compares against what is stored.
                    miTotal += toDecimalSIN(precio * cantidad, decimales)
                End If
            End If
        Next

        ctlVisita.Ocupar1(False)


        descto = descuento
        ' Both amounts are rounded to two decimals first: 28.004 sent against 28 computed matches
        ' and the sent amount is kept. Otherwise the computed total is used. In both cases the
        ' discount is subtracted afterwards.
        If toDecimalSIN(monto, 2) <> toDecimalSIN(miTotal, 2) Then
            MsgBox("Hay diferencia entre el monto enviado (" & toDecimalSIN(monto, 2) & ") y el monto calculado (" & toDecimalSIN(miTotal, 2) & "), usare el monto calculado")
            _MontoTotal = toDecimalSIN(miTotal, 2) - descto
            txtMonto.Text = _MontoTotal
        Else
            _MontoTotal = monto - descto
            txtMonto.Text = _MontoTotal
        End If

        _NroOrden = 0
        _tipoUsuarioID = 1 ' na lo puse pero no pasa na 
        _parallevarID = 0
        _observacion = observacion
        _AgruparPagoID = 0

        txtCambio.Text = "0"
        txtNit.Text = NroDocumento
        txtComplemento.Text = complemento
        Me.cboNombre.Text = nombre
        txtCorreo.Text = correo
        txtCel.Text = telefono

        ' Document types 1 to 5 each check one radio button; any other value leaves the buttons as
        ' they were.
        Select Case TipodoctoID
            Case 1
                Me.rbTipoCI.Checked = True
            Case 2
                Me.rbTipoExtranjero.Checked = True
            Case 3
                Me.rbTipoPAsaporte.Checked = True
            Case 4
                Me.rbTipoOtro.Checked = True
            Case 5
                Me.rbTipoNIT.Checked = True
        End Select

        ' In MELMETO style the client is looked up by document number and made responsible for the
        ' visit just created.
        If configuration.gStyleBoliches1 = StyleBoliches1.MELMETO Then
            ctlclien.NombreFacturaXci(NroDocumento, "", "")
            ctlVisita.responsabilizar(ctlclien.GetID)
        End If

    End Sub

    ''' <summary>
    ''' Builds a visit with a single detail line for product id 4, quantity 1 and price equal to
    ''' monto. The order number is passed to that line and kept in _NroOrden.
    ''' </summary>
    Public Sub iniLavaseco(ByVal ID As Integer, ByVal NroOrden As Integer, ByVal TipodoctoID As Integer, ByVal NroDocumento As String, ByVal complemento As String, ByVal nombre As String, ByVal monto As Double, ByVal descuento As Double, ByVal correo As String, ByVal telefono As String, ByVal nroTarjeta As String)

        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        ' Sets TLS 1.2 for HTTPS connections made later in the process.
        Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

        VariableGeneral._horaCierreTurno = 6
        Dim ctlMmm As New ctlMeseros
        _meseroId = ctlMmm.devolver1erMesero

        Dim ctlVisita As New ctlVisitas

        ' REVISAR SI ES UN NUEVO DIA y enviar ANTES
        If ctlVisita.esNuevoDia Then
            PropiedadesGenerales.checkContigenciaYenviar2(_meseroId, Date.Today.AddDays(-7), Date.Now, "")
        End If

        ctlVisita.Save(Date.Now, 1, 0, 0, 0, "", _meseroId)
        visitaID = ctlVisita.GetID


        'insertando en detallecuenta
        Dim ctlDCuenta As New ctlDetalleCuenta

        ctlDCuenta.Save1(1, DateTime.Now, visitaID, 4, monto, monto, 0, True, _meseroId, False, "", False,
                         If(nroTarjeta.Length = 0, 1, 3),
                        _meseroId, "", 0, False, 0, NroOrden, 0, 1, False, 0, nroTarjeta)

        ctlVisita.Ocupar1(False)

        descto = descuento
        ' Unlike iniMELMETO there is no recomputation; the discount is subtracted from the amount
        ' as received.
        _MontoTotal = monto - descto
        txtMonto.Text = _MontoTotal
        _NroOrden = NroOrden
        _tipoUsuarioID = 1 ' na lo puse pero no pasa na 
        _parallevarID = 0
        _observacion = ""
        _AgruparPagoID = 0

        txtCambio.Text = "0"
        txtNit.Text = NroDocumento
        txtComplemento.Text = complemento
        Me.cboNombre.Text = nombre
        txtCorreo.Text = correo
        txtCel.Text = telefono
        ' In Lavaseco style the phone field is cleared even when a phone number was passed in.
        If configuration.gStyleBoliches1 = StyleBoliches1.Lavaseco Then
            txtCel.Text = ""
        End If

        Select Case TipodoctoID
            Case 1
                Me.rbTipoCI.Checked = True
            Case 2
                Me.rbTipoExtranjero.Checked = True
            Case 3
                Me.rbTipoPAsaporte.Checked = True
            Case 4
                Me.rbTipoOtro.Checked = True
            Case 5
                Me.rbTipoNIT.Checked = True
        End Select


    End Sub

    Public Sub iniQrupones(resultdo As clsQRupones.QRuponData)

        Me.ResultadoQrupones = resultdo

    End Sub

    ''' <summary>
    ''' Sets up the form for an existing visit. The amount shown is the monto passed in, minus the
    ''' visit's stored discount, plus its tips.
    ''' </summary>
    Public Sub ini_(ByVal visita1 As Integer, ByVal AgruparPagoID As Integer,
                    ByVal monto As Double, ByVal nro As Integer, ByVal parallevarID As Integer,
                    ByVal meseroId As Integer, ByVal observacion As String, ByVal telefono As String, ByVal cambio As Double, ByVal tipousuarioID As Integer, ByVal pagandoConCuenta As Integer,
                    Optional ByVal mesaId As Integer = 0)

        ' visitaID must be set first because the discount query and the tip lookup both use it.
        visitaID = visita1

        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        If visitaID > 0 Then
            ' NZ turns a null Descuento into 0. The query expects a row for this visit, and the
            ' discount label appears only when the discount is positive.
            descto = NZ(BD.ConsultaVer("Descuento", "Visitas", "ID = " & visitaID).Rows(0).Item(0), 0)
            If descto > 0 Then
                lblDescuento.Text = "Dscto: " & descto
                lblDescuento.Visible = True
            End If
        End If

        _mesaId = mesaId
        ' Example: monto 100, discount 10 and tips 5 give 95, shown through "###.#0" as "95,00";
        ' an amount below 1 such as 0.5 shows as ",50".
        _MontoTotal = monto - descto

        'propinas
        Dim jsp As New clsPropinas
        _MontoPropina = jsp.devolverPropinasXvisitaID(visitaID)
        If _MontoPropina > 0 Then
            ' "##0.##" drops trailing zeros, so tips of 5 show as "5" and 5.5 as "5,5".
            txtPropina.Text = _MontoPropina.ToString("##0.##")
            txtPropina.Visible = True
            lblPropina.Visible = True
        End If
        ' Tips are added even when zero; only the tip controls depend on there being tips.
        _MontoTotal += _MontoPropina
        'propinas

        txtMonto.Text = _MontoTotal.ToString("###.#0")

        _NroOrden = nro
        _meseroId = meseroId
        _tipoUsuarioID = tipousuarioID
        _parallevarID = parallevarID
        _observacion = observacion
        _AgruparPagoID = AgruparPagoID

        ' The change is converted with the es-BO culture set above, so decimals use a comma.
        txtCambio.Text = cambio.ToString

        txtCel.Text = telefono
        _pagandoConCuenta = pagandoConCuenta

    End Sub

    Public Sub setFacturandoAnticipadamente()
        Me.facturandoAnticipadamente = True
    End Sub


    ''' <summary>
    ''' CS_NOCLOSE is a Win32 window class style that disables the close button and the Close item
    ''' of the system menu, so the form cannot be closed from its title bar.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            Const CS_NOCLOSE As Integer = &H200
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property


End Class
