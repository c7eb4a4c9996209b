''' <summary>
''' Supplier entry form that works in insert or edit mode, chosen by whether the window title starts
''' with "Insertar" or "Modificar". For editing, the caller first calls CargarDatos, which fills the
''' fields and passes the supplier ID to the shared ctlPro. Guardar then sends every field's text to
''' ctlPro.GuardarProveedor, keeps the company name in _Nombre and closes the form. A checkbox shows
''' or hides the bank-data group by resizing the form.
''' </summary>
Public Class frmEntProveedores
    Inherits ControlConsumo.FrmAHeredarEnt2
    ''' <summary>
    ''' One controller instance is shared by the load handler, CargarDatos and Guardar, so the ID
    ''' set in CargarDatos is still held when Guardar runs.
    ''' </summary>
    Private ReadOnly ctlPro As New ControlConsumoLib.ctlProveedores
    ''' <summary>
    ''' Set to the saved company name so the caller can read it after the form closes.
    ''' </summary>
    Public _Nombre As String

    Public Overrides Sub Guardar()
        Try
            is_Dirty = False
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlPro.GuardarProveedor(Me.NombreEmpresaCuadroDeTexto.Text, Me.NombreContactoCuadroDeTexto.Text, Me.NitCuadroDeTexto.Text, Me.TelefonoDomicilioCuadroDeTexto.Text, Me.TelefonoOficinaCuadroDeTexto.Text, Me.CelularCuadroDeTexto.Text, Me.EmailCuadroDeTexto.Text, Me.DireccionCuadroDeTexto.Text, Me.ObservacionesCuadroDeTexto.Text, Me.DiasCreditoCuadroDeTexto.Text, Me.CboBanco.Text, Me.TitularCuadroDeTexto.Text, Me.NroCuentaCuadroDeTexto.Text)
                _Nombre = Me.NombreEmpresaCuadroDeTexto.Text
                Me.Close()
            End If

            ' The call is the same in both modes. The only shown difference is that CargarDatos
            ' has already given ctlPro the supplier ID.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlPro.GuardarProveedor(Me.NombreEmpresaCuadroDeTexto.Text, Me.NombreContactoCuadroDeTexto.Text, Me.NitCuadroDeTexto.Text, Me.TelefonoDomicilioCuadroDeTexto.Text, Me.TelefonoOficinaCuadroDeTexto.Text, Me.CelularCuadroDeTexto.Text, Me.EmailCuadroDeTexto.Text, Me.DireccionCuadroDeTexto.Text, Me.ObservacionesCuadroDeTexto.Text, Me.DiasCreditoCuadroDeTexto.Text, Me.CboBanco.Text, Me.TitularCuadroDeTexto.Text, Me.NroCuentaCuadroDeTexto.Text)
                _Nombre = Me.NombreEmpresaCuadroDeTexto.Text
                Me.Close()

            End If

            ' Reached only if no exception was thrown. A failure shows its message instead and
            ' leaves DialogResult unset.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub frmEntProveedores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        ' Calling the handler directly makes the width and group visibility match the checkbox's
        ' initial state.
        ChbDatosBancarios_CheckedChanged(sender, e)

        If Me.Text.Substring(0, 8) = "Insertar" Then
            ' The bank list is filled only when inserting. When editing, CargarDatos writes the
            ' bank name straight into CboBanco.Text.
            PropiedadesGenerales.RellenarComboBox(Me.CboBanco, ctlPro.DevolverBancos, True, "")
        End If

    End Sub

    Public Sub CargarDatos(ByVal Pos As Integer, ByVal ProveedorID As Integer, ByVal NombreEmpresa As String, ByVal NombreContacto As String, ByVal Nit As String, ByVal TelefonoDomicilio As Integer, ByVal TelefonoOficina As Integer, ByVal Celular As Integer, ByVal Email As String, ByVal Direccion As String, ByVal Observaciones As String, ByVal DiasCredito As Integer, ByVal Banco As String, ByVal TitularCuenta As String, ByVal NroCuenta As String)
        ctlPro.SetProveedorID(ProveedorID)
        Me.NombreEmpresaCuadroDeTexto.Text = NombreEmpresa
        Me.NombreEmpresaCuadroDeTexto.EsUnicoID = ProveedorID
        Me.NombreContactoCuadroDeTexto.Text = NombreContacto
        Me.NitCuadroDeTexto.Text = Nit
        ' The integer is converted implicitly to text, so 0 shows as "0".
        Me.TelefonoDomicilioCuadroDeTexto.Text = TelefonoDomicilio
        Me.TelefonoOficinaCuadroDeTexto.Text = TelefonoOficina
        Me.CelularCuadroDeTexto.Text = Celular.ToString
        Me.EmailCuadroDeTexto.Text = Email
        Me.DireccionCuadroDeTexto.Text = Direccion
        Me.ObservacionesCuadroDeTexto.Text = Observaciones
        Me.DiasCreditoCuadroDeTexto.Text = DiasCredito.ToString
        Me.CboBanco.Text = Banco
        Me.TitularCuadroDeTexto.Text = TitularCuenta
        Me.NroCuentaCuadroDeTexto.Text = NroCuenta
    End Sub

    Private Sub ChbDatosBancarios_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChbDatosBancarios.CheckedChanged
        If Me.ChbDatosBancarios.Checked Then
            ' At 630 the form is wide enough to show the bank group. At 335 the group is hidden.
            Me.Width = 630
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
            Me.Width = 335
        End If
    End Sub

End Class
