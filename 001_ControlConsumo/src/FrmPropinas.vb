' Records a tip against a visit's bill. The caller must run ini_ before showing the form: it fills
' the read-only fields, keeps the visit and waiter ids, and looks up the account that paid the
' visit, which Load then preselects in the account list. guardar rounds the typed tip to two
' decimals, saves it with that account, the current time and this machine's name, then closes the
' form.
Imports ControlConsumo.PropiedadesGenerales
Imports ControlConsumoLib

Public Class FrmPropinas

    ''' <summary>
    ''' Name of the first paying account found for the visit; stays unset when none exists, so Load
    ''' selects nothing.
    ''' </summary>
    Dim _Cuenta As String
    Dim _visitaID As Integer = 0
    Dim _meseroID As Integer = 0
    Public Sub ini_(ByVal visitaId As Integer, ByVal mesa As String, ByVal fecha As DateTime, ByVal monto As Double, ByVal meseroID As Integer)
        txtCuentaID.Text = visitaId
        ' An empty table name hides both the table box and its label.
        If mesa.Length = 0 Then
            txtMesa.Visible = False
            lblMesa.Visible = False
        Else
            txtMesa.Text = mesa
        End If
        dtpFecha.Text = fecha
        txtMonto.Text = monto

        _visitaID = visitaId
        _meseroID = meseroID

        Dim dt As DataTable = BD.ConsultaVer("select cuentas.nombre
                        from (pagos inner join cuentas on pagos.cuentaid=cuentas.cuentaid)
                        inner join DetalleCuenta on pagos.detallecuentaid=detalleCuenta.ID
                        where DetalleCuenta.visitaid= " & visitaId)
        ' When the visit has several payments, only the first row is used.
        If dt.Rows.Count > 0 Then
            txtCuenta.Text = dt.Rows(0).Item(0)
            _Cuenta = dt.Rows(0).Item(0)
        End If
    End Sub

    Private Sub FormCambiarPago_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = ColorFondo  'color de fondo del formulario
        Dim actCuentas As New ctlCuentas
        RellenarComboBox(Me.cboCuentas, actCuentas.DevolverActiva, False, "")
        ' Must run after the list is filled, or the name from ini_ would match no item.
        Me.cboCuentas.Text = _Cuenta
        Me.txtPropina.Focus()
    End Sub

    Private Sub butsave_Click(sender As Object, e As EventArgs) Handles butsave.Click
        guardar()
    End Sub

    Public Sub guardar()
        Dim _MontoBs As Double = Convert.ToDouble(VariableGeneral.toDecimalSIN(txtPropina.Text, 2))
        Dim p As New clsPropinas
        p._cuentaID = CInt(cboCuentas.SelectedValue)
        p._MontoBs = _MontoBs
        p._Fecha = Now
        p._VisitaID = _visitaID
        p._MeseroID = _meseroID
        p._MaquinaPropina = My.Computer.Name
        ' The text box holds the same visit id that ini_ stored in _visitaID.
        p.Insertar(CInt(txtCuentaID.Text))
        Me.Close()
    End Sub

    Private Sub cboCuentas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCuentas.SelectedValueChanged
        ' While the tip is still empty or zero, focus returns to it after an account is picked.
        If txtPropina.Text = "" Or txtPropina.Text = "0,00" Or txtPropina.Text = "0" Then
            txtPropina.Focus()
        End If
    End Sub

    Private Sub txtPropina_KeyDown_1(sender As Object, e As KeyEventArgs) Handles txtPropina.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty box does nothing; any other text, zero included, is saved.
            If txtPropina.Text = "" Then
                Exit Sub
            Else
                guardar()
            End If
        End If
    End Sub
End Class
