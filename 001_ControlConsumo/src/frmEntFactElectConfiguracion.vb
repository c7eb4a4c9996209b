' Edits the single e-invoicing configuration through ctlConf. Load reads it into the controls, and
' Guardar writes every control back before saving. The sync button needs an active token, then
' fetches the tax catalogues one at a time and stops at the first failure. EventoFueraLinea passes
' the closing of a contingency to clsFactElecContingencias and returns its result and error code.
Imports ControlConsumoLib

''' <summary>
''' The SIAT e-invoicing setup of this configuration: taxpayer, codes, delegated token, certificate,
''' the services' address and the sectors invoiced. Also closes a contingency for the reports.
''' </summary>
Public Class frmEntFactElectConfiguracion

    Public _PersonalID As Integer
    Private ReadOnly ctlConf As New ctlFactElectConfiguracion

    Private Sub frmEntFactElectConfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboAmbiente.DisplayMember = "Value" : cboAmbiente.ValueMember = "Key"
        ' The BindingSource exposes each KeyValuePair, so Key (1 or 2) is the stored code and
        ' Value is the text shown.
        cboAmbiente.DataSource = New BindingSource(New Dictionary(Of Integer, String) From {{1, "Produccion"}, {2, "Pruebas"}}, Nothing)
        cboModalidad.DisplayMember = "Value" : cboModalidad.ValueMember = "Key"
        cboModalidad.DataSource = New BindingSource(New Dictionary(Of Integer, String) From {{1, "Electronica en linea"}, {2, "Computarizada en linea"}}, Nothing)
        ' Load and Guardar each go through LlenarClase, so Guardar starts from the stored values
        ' and then overwrites every field with what is on the form.
        With ctlConf.LlenarClase
            txtNit.Text = ._Nit : txtRazonSocial.Text = ._RazonSocial : txtMunicipio.Text = ._Municipio : txtTelefono.Text = ._Telefono : txtDireccion.Text = ._Direccion
            cboAmbiente.SelectedValue = ._CodigoAmbiente : cboModalidad.SelectedValue = ._CodigoModalidad
            txtSucursal.Text = ._CodigoSucursal : txtPuntoVenta.Text = ._CodigoPuntoVenta : txtCodigoSistema.Text = ._CodigoSistema
            txtToken.Text = ._Token : dtpTokenVigencia.Value = ._TokenVigencia : txtUrlServicios.Text = ._UrlServicios
            txtRutaCertificado.Text = ._RutaCertificado : txtClaveCertificado.Text = ._ClaveCertificado
            chbCompraVenta.Checked = ._SectorCompraVenta : chbCompraVentaBon.Checked = ._SectorCompraVentaBon : chbTasaCero.Checked = ._SectorTasaCEro
            chbICE.Checked = ._SectorICE : chbNotaDebitoCredito.Checked = ._NotaDebitoCredito
        End With
    End Sub

    Private Sub butGuardar_Click(sender As Object, e As EventArgs) Handles butGuardar.Click
        ' Only these three fields are checked. The branch and point of sale are turned into
        ' Integer, while the NIT stays text.
        If Not IsNumeric(txtNit.Text) OrElse Not IsNumeric(txtSucursal.Text) OrElse Not IsNumeric(txtPuntoVenta.Text) Then
            MsgBox("NIT, sucursal y punto de venta deben ser numeros")
            Exit Sub
        End If
        With ctlConf.LlenarClase
            ._Nit = txtNit.Text : ._RazonSocial = txtRazonSocial.Text : ._Municipio = txtMunicipio.Text : ._Telefono = txtTelefono.Text : ._Direccion = txtDireccion.Text
            ' SelectedValue is an Object holding the dictionary Key, and it is converted to the
            ' field's type on assignment.
            ._CodigoAmbiente = cboAmbiente.SelectedValue : ._CodigoModalidad = cboModalidad.SelectedValue
            ' IsNumeric also accepts decimals, and CInt then rounds them: "1.5" becomes 2.
            ._CodigoSucursal = CInt(txtSucursal.Text) : ._CodigoPuntoVenta = CInt(txtPuntoVenta.Text) : ._CodigoSistema = txtCodigoSistema.Text
            ' Token and URL are trimmed, because stray spaces pasted with them would be saved as
            ' part of the value.
            ._Token = txtToken.Text.Trim : ._TokenVigencia = dtpTokenVigencia.Value : ._UrlServicios = txtUrlServicios.Text.Trim
            ._RutaCertificado = txtRutaCertificado.Text : ._ClaveCertificado = txtClaveCertificado.Text
            ._SectorCompraVenta = chbCompraVenta.Checked : ._SectorCompraVentaBon = chbCompraVentaBon.Checked : ._SectorTasaCEro = chbTasaCero.Checked
            ._SectorICE = chbICE.Checked : ._NotaDebitoCredito = chbNotaDebitoCredito.Checked
        End With
        ctlConf.Guardar()
        ' The form closes without a confirmation once the save call returns.
        Me.Close()
    End Sub

    Private Sub butCerrar_Click(sender As Object, e As EventArgs) Handles butCerrar.Click
        Me.Close()
    End Sub

    Private Sub butSincronizar_Click(sender As Object, e As EventArgs) Handles butSincronizar.Click
        Dim cf As New clsFactElecConfig
        ' When this returns False, the sync stops with no call to the service.
        If Not cf.devolverDatosSiTokenActivo1 Then
            MsgBox("Guarde primero un token")
            Exit Sub
        End If
        Dim sync As New clsFacElecSyncDatos(cf.CodigoAmbiente)
        ' AndAlso runs the syncs in order and stops at the first one that returns False. For
        ' example, if SyncLeyes fails, units and product codes are not synced and no message
        ' appears.
        If sync.SyncActividades(True) AndAlso sync.SyncLeyes(True) AndAlso sync.SyncUnidadMedida(True) AndAlso sync.SyncCodigoProductos(True) Then MsgBox("Catalogos sincronizados")
    End Sub

    ''' <summary>Closes the contingency contingenciaID with the tax office (significant event and its invoices).</summary>
    Public Function EventoFueraLinea(ByRef codigoError As String, personalID As Integer, contingenciaID As Integer) As Boolean
        ' codigoError is passed ByRef, so the error code set by clsFactElecContingencias reaches
        ' the caller.
        Return New clsFactElecContingencias().EventoFueraLinea(codigoError, personalID, contingenciaID)
    End Function
End Class
