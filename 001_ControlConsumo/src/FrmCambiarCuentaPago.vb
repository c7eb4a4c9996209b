' Moves a visit's payment to a different account. `ini_` fills the fields and looks up the account
' name of the current payment. `Load` fills the combo with active accounts, preselects the current
' one and closes the form if no payment exists. The button validates the choice and, for card
' accounts under billing type 2, asks for card digits. It then updates the payment, writes a log
' entry and prints a slip.
Imports ControlConsumoLib


Public Class FrmCambiarCuentaPago

    Dim _Cuenta As String = ""
    Dim _MeseroID As Integer

    ''' <summary>
    ''' Must be called before the form is shown, because `Load` reads `_Cuenta` and `txtCuenta`. If
    ''' several payments match the visit, only the first row's account name is used.
    ''' </summary>
    Public Sub ini_(ByVal id As Integer, ByVal mesa As String, ByVal fecha As Date, ByVal monto As Double, ByVal idmes As Integer)

        txtCuentaID.Text = id
        txtMesa.Text = mesa
        dtpFecha.Text = fecha
        txtMonto.Text = monto
        _MeseroID = idmes

        Dim dt As DataTable = BD.ConsultaVer("select cuentas.nombre
                        from (pagos inner join cuentas on pagos.cuentaid=cuentas.cuentaid)
                        inner join DetalleCuenta on pagos.detallecuentaid=detalleCuenta.ID
                        where DetalleCuenta.visitaid= " & id)
        ' With no rows, `txtCuenta` stays empty, and `Load` takes that as "no payments" and closes
        ' the form.
        If dt.Rows.Count > 0 Then
            txtCuenta.Text = VariableGeneral.NZ(dt.Rows(0).Item(0), 0)
            _Cuenta = VariableGeneral.NZ(dt.Rows(0).Item(0), 0)
        End If
    End Sub

    Private Sub FormCambiarPago_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        '------carga combo cuentas----
        Dim cuenta As New ctlCuentas
        PropiedadesGenerales.RellenarComboBox(cboCuentas, cuenta.DevolverActiva, False, "")
        ' Selects by matching `_Cuenta` against the combo's display text, so the current account
        ' appears preselected.
        cboCuentas.Text = _Cuenta

        If txtCuenta.Text = "" Then
            MsgBox("Esta cuenta no tiene pagos")
            Close()
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '-----validaciones------------
        If cboCuentas.SelectedValue Is Nothing Then
            MsgBox("Escoja la cuenta")
            Exit Sub
        End If

        ' A value of 0 is treated as no account chosen.
        If cboCuentas.SelectedValue = 0 Then
            MsgBox("Escoja la cuenta")
            Exit Sub
        End If

        ' Compares display names, so picking the account already in use is rejected.
        If txtCuenta.Text = cboCuentas.Text Then
            MsgBox("Es la misma cuenta, no puede hacerlo asi")
            Exit Sub
        End If

        Dim noTarjetaI As String = ""
        Dim noTarjetaF As String = ""
        ' Without prompted digits the number is eight zeros. With prompted digits, "1234" and
        ' "5678" give "1234000000005678".
        Dim noTarjeta As String = noTarjetaI & "00000000" & noTarjetaF

        If cboCuentas.SelectedValue = ctlCuentas.CuentaID.Tarjeta Then
            ' Card digits are requested only when billing type is 2. Otherwise the eight-zero
            ' default is stored.
            If cboCuentas.SelectedValue = ctlCuentas.CuentaID.Tarjeta And ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                '-------Solicito Numero de Tarjeta--------------
                noTarjetaI = InputBox("Primeros 4 numeros de tarjeta").ToString.Trim
                If noTarjetaI.Length <> 4 Then
                    MsgBox("Es obligatorio especificar el nro de la tarjeta")
                    Exit Sub
                End If
                noTarjetaF = InputBox("Ultimos 4 numeros de tarjeta").ToString.Trim
                If noTarjetaF.Length <> 4 Then
                    MsgBox("Es obligatorio especificar el nro de la tarjeta")
                    Exit Sub
                End If
                noTarjeta = noTarjetaI & "00000000" & noTarjetaF
            End If
        End If


        Dim pago As New clsPagos
        pago._cuentaID = cboCuentas.SelectedValue
        pago._nroTarjeta = noTarjeta
        ' Updates the payment for the visit ID shown in `txtCuentaID`. The log then records the
        ' old and new account names with the waiter ID.
        pago.ModificarCuentaPago(txtCuentaID.Text)

        Dim log As New clsLogg
        log.Insertar("Cambio Tipo Pago", "La cuenta " & txtCuentaID.Text & " se cambio de: " & txtCuenta.Text & " a: " & cboCuentas.Text, _MeseroID)

        ' Prints with the new account, amount, visit and table.
        ImprimiendoComandas.imprimirPagandoConOtrasCuentas(cboCuentas.SelectedValue, txtMonto.Text, txtCuentaID.Text, txtMesa.Text)

        MsgBox("Listo")
        Me.Close()

    End Sub

End Class
