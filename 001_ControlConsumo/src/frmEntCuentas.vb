''' <summary>
''' Windows form for entering and editing an account, working through a single ctlCue instance.
''' CargarDatos fills the controls and stores the account ID in ctlCue, and Load then locks reserved
''' accounts based on that ID. Guardar reads the currency radio buttons through VerificarRdboton and
''' validates the SIN method when gTipoFacturacion is 2. It then picks update or insert from the
''' form's caption and closes the form after saving.
''' </summary>
Public Class frmEntCuentas

    ReadOnly ctlCue As New ControlConsumoLib.ctlCuentas
    ''' <summary>
    ''' False when the Bs radio button is checked and true otherwise; Guardar sets it just before
    ''' saving.
    ''' </summary>
    Dim Moneda As Boolean
    Public Overrides Sub Guardar()

        Try
            Me.is_Dirty = False

            Moneda = VerificarRdboton()
            ' With billing type 2, a method is required: nothing selected, or a value of 0 or
            ' less, shows a message and stops the save.
            If (ConfigRennelor.configuration.gTipoFacturacion = 2) Then
                If cboMetodoSIN.SelectedValue Is Nothing Then
                    MsgBox("Debe escoger un Metodo SIN")
                    Exit Sub
                Else
                If cboMetodoSIN.SelectedValue > 0 Then
                Else
                    MsgBox("Debe escoger un Metodo SIN")
                    Exit Sub
                End If
                End If

            End If


            ' The first nine characters of the caption select update mode, and the "Insertar"
            ' check below uses eight.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ' When gStyleBoliches1 is 172, accounts 1, 2 and 4 cannot be changed, so the save
                ' stops before GuardarCuenta.
                If ConfigRennelor.configuration.gStyleBoliches1 = 172 Then
                    If (ctlCue.GetCuentaID = 1 Or ctlCue.GetCuentaID = 2 Or ctlCue.GetCuentaID = 4) Then
                        MsgBox("No puede cambiar esta cuenta")
                        Exit Sub
                    End If
                Else


                End If


                ' The account number text is passed as typed, and ctlCue keeps the ID that
                ' CargarDatos stored.
                ctlCue.GuardarCuenta(txtNombre.Text,
                                     BancoCuadroDeTexto.Text,
                                     TipoCuentaCuadroDeTexto.Text,
                                     NroCuadroDeTexto.Text,
                                     ObservacionCuadroDeTexto.Text,
                                     chbActiva.Checked,
                                     Moneda, chbEsDeposito.Checked, chbEsGiftCard.Checked, cboMetodoSIN.SelectedValue, chbEsAdmin.Checked, chbFacturaObligatoria.Checked)
                Me.Close()
            End If

            If Me.Text.Substring(0, 8) = "Insertar" Then


                ' The number text is converted to Int64 first, so non-numeric text raises an
                ' exception that the Catch shows as a message.
                ctlCue.GuardarCuenta(txtNombre.Text,
                                     BancoCuadroDeTexto.Text,
                                     TipoCuentaCuadroDeTexto.Text,
                                     Convert.ToInt64(NroCuadroDeTexto.Text),
                                     ObservacionCuadroDeTexto.Text,
                                     chbActiva.Checked,
                                     Moneda, chbEsDeposito.Checked, chbEsGiftCard.Checked, cboMetodoSIN.SelectedValue, chbEsAdmin.Checked, chbFacturaObligatoria.Checked)
                Me.Close()


            End If


            ' Reached after either branch, or after neither; any exception skips it.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmEntCuentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        ' Accounts 1 to 4 get a read-only name, a disabled group box and a disabled active
        ' checkbox; this check sees the ID only if CargarDatos ran before the form loaded.
        If ctlCue.GetCuentaID = 1 Or ctlCue.GetCuentaID = 2 Or ctlCue.GetCuentaID = 3 Or ctlCue.GetCuentaID = 4 Then
            txtNombre.ReadOnly = True
            GroupBox1.Enabled = False
            chbActiva.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Copies an account into the controls and stores its ID in ctlCue; an ID of 0 is treated as a
    ''' new account.
    ''' </summary>
    Public Sub CargarDatos(ByVal CuentaID As Integer,
                           ByVal Nombre As String,
                           ByVal Banco As String,
                           ByVal TipoCuenta As String,
                           ByVal Nro As String,
                           ByVal Observacion As String,
                           ByVal Activa As Boolean,
                           ByVal Moneda As String, ByVal esDeposito As Boolean, ByVal EsGiftCard As Boolean,
                           ByVal metodoPagoSIn As Integer, ByVal EsAdmin As Boolean, ByVal FacturaObligatoria As Boolean)

        ctlCue.SetCuentaID(CuentaID)
        txtNombre.Text = Nombre
        BancoCuadroDeTexto.Text = Banco
        TipoCuentaCuadroDeTexto.Text = TipoCuenta
        NroCuadroDeTexto.Text = Nro
        ObservacionCuadroDeTexto.Text = Observacion
        chbActiva.Checked = Activa
        chbEsDeposito.Checked = esDeposito
        chbEsGiftCard.Checked = EsGiftCard

        chbEsAdmin.Checked = EsAdmin
        chbFacturaObligatoria.Checked = FacturaObligatoria
        If Nombre = "Cuenta QR" Then
            txtNombre.ReadOnly = True

        End If

        ' Builds a table with an Int32 Codigo column and a String Descripcion column, filled by
        ' the sync only when the token check returns true.
        If (ConfigRennelor.configuration.gTipoFacturacion = 2) Then
            'Cargar el combo de metodos

            Dim Metodos As New DataTable("Metodos")
            Dim Codigo As New DataColumn("Codigo")
            Codigo.DataType = System.Type.GetType("System.Int32")
            Dim Descripcion As New DataColumn("Descripcion")
            Descripcion.DataType = System.Type.GetType("System.String")
            Metodos.Columns.Add(Codigo)
            Metodos.Columns.Add(Descripcion)

            Dim ClsFactConfig As New ControlConsumoLib.clsFactElecConfig
            If ClsFactConfig.devolverDatosSiTokenActivo1() Then
                Dim ClsFecSync As New ControlConsumoLib.clsFacElecSyncDatos(ClsFactConfig.CodigoAmbiente)
                ClsFecSync.SyncMetodoPago(Metodos, False)
                PropiedadesGenerales.RellenarComboBox(cboMetodoSIN, Metodos, False, "")
            End If
            ' When the sync left the table empty or did not run, the combo is filled from the
            ' distinct MetodoPagoSIN values already stored in Cuentas.
            If Metodos.Rows.Count = 0 Then
                PropiedadesGenerales.RellenarComboBox(cboMetodoSIN, ControlConsumoLib.BD.ConsultaVer("MetodoPagoSIN, max(Nombre) as Nombre", "Cuentas", "1=1", "MetodoPagoSIN", "MetodoPagoSIN"), False, "")

            End If
            ' Selects the account's saved method in whichever list was loaded.
            cboMetodoSIN.SelectedValue = metodoPagoSIn


        Else
            lblMetodo.Visible = False
            chbEsGiftCard.Visible = False
            cboMetodoSIN.Visible = False
        End If

        ' A new account defaults to Bs and returns before the Moneda argument is read.
        If CuentaID = 0 Then
            RdbBs.Checked = True
            Exit Sub
        End If
        ' Any value other than "Bs" checks the dollar radio button, so "Us" for example selects
        ' RdbDol.
        If Moneda = "Bs" Then
            RdbBs.Checked = True
        Else
            RdbDol.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Maps the radio buttons to the value Guardar saves as Moneda: Bs checked gives False,
    ''' anything else gives True.
    ''' </summary>
    Function VerificarRdboton() As Boolean

        If RdbBs.Checked = True Then
            Return False
        Else
            Return True
        End If

    End Function
End Class
