' Validates the invoicing form's name, tax ID, contingency invoice number and e-mail list, then
' issues electronic invoices for the current visit. When the visit's account has more than one
' configuration row, it issues one invoice per row. For each row it temporarily switches the
' global configuration ID, offers to void any existing invoice of that type, and calls
' facturarElectronica with that row's total. The saved global ID is put back before leaving that
' branch. Otherwise a single invoice is issued with the form's total, using the only row's
' configuration and type, or invoice type 1.
Imports System.Drawing.Printing
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration
Imports ControlConsumoLib
Imports System.Windows.Forms

Imports System.Net.Mail
Partial Public Class frmFacturacion1
    Inherits System.Windows.Forms.Form

    Public Sub facturarElectronicaBase()

        ' val is zero when the amount box is empty, otherwise the stored total; it is only used in
        ' the single-invoice branch.
        Dim val As Double
        If txtMonto.Text.Length = 0 Then
            val = 0
        Else
            val = _MontoTotal
        End If


        ' Addresses starting with "userpy." or containing the given text are cleared, so they get
        ' no invoice e-mail and skip validation.
        If (txtCorreo.Text.ToLower.StartsWith("userpy.") Or txtCorreo.Text.ToLower.Contains("pedidosya")) Then txtCorreo.Text = ""

        Dim correos As String()
        correos = txtCorreo.Text.Split(";"c)

        Dim correosOK As Boolean = True
        For Each s As String In correos
            If s.ToString().Trim().Length > 0 Then
                If (VariableGeneral.IsValidEmailFormat(s.Trim())) Then

                Else
                    correosOK = False
                End If
            End If
        Next

        ' At least three characters are required, so "Al" is rejected.
        If (cboNombre.Text.Length <= 2) Then
            MsgBox("El nombre es muy corto")
            Return
        End If
        If txtNit.Text.Length > 20 Then
            MsgBox("El NIT es muy largo, impuestos exige maximo 20 caracteres")
            Return
        End If
        ' When the invoice number box is shown, the message treats the sale as a contingency; "0"
        ' or an empty number stops the process.
        If txtNroFact.Visible Then
            If txtNroFact.Text = "0" Or txtNroFact.Text.Length = 0 Then
                MsgBox("Es una contigencia, debe poner el Nro de Factura")
                txtNroFact.Focus()
                Return
            End If
        End If

        ' The e-mail result is reported only after the name, NIT and number checks pass, so the
        ' first failing rule is the one shown.
        If correosOK = False Then
            MsgBox("El email esta mal escrito")
            Return
        End If


        Dim dcuenta As New ctlDetalleCuenta

        Dim tblConfiguraciones As DataTable = dcuenta.TieneDiferentesDosificacionesYsectores(visitaID)
        If gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.EventosdeverdadBoliche Or
            gFormatoFacturaGrande Or gSoloFacturacionGrande Then
            ' Clearing the rows forces the single-invoice branch for these styles and large-format
            ' settings.
            tblConfiguraciones.Rows.Clear()
        End If
        ' Column 0 holds a configuration ID and column 1 an invoice type, so two rows yield two
        ' separate invoices.
        If tblConfiguraciones.Rows.Count > 1 Then

            Dim clsImpresoras As New ctlImpresoras
            Dim nombreParaImprimirAqui As String
            Dim pdfMensaje As String = ""

            ' Saved because the loop overwrites the global configuration ID for each row.
            Dim configuracionsessionIDp As Integer = VariableGeneral.gConfiguracionID

            For x As Integer = 0 To tblConfiguraciones.Rows.Count - 1
                VariableGeneral.gConfiguracionID = CType(tblConfiguraciones.Rows(x).Item(0), Integer)
                Dim facturaTipo As Integer = CType(tblConfiguraciones.Rows(x).Item(1), Integer)

                nombreParaImprimirAqui = clsImpresoras.DevolverImprimirFacturaFisico()

                Dim tblTotal As DataTable =
                    dcuenta.ToReturnCuentaTotalFromVisitaFacturacionYconfiguracion(visitaID, gConfiguracionID, facturaTipo)
                Dim dcuentaIntermediaria As New ctlDetalleCuentaIntermediaria

                Dim facturaB As New ctlFacturas
                Dim escontigenci As Boolean = False
                Dim facturaAnteriorId As Integer = facturaB.visitatieneFactura(visitaID, escontigenci, facturaTipo)
                ' A positive ID means the visit already has an invoice of this type; answering No
                ' stops the whole loop.
                If facturaAnteriorId > 0 Then

                    Dim response = MsgBox(
                        "Esta cuenta ya tiene una factura con el nro " & facturaAnteriorId &
                        ", desea anularla y crear una nueva?", MsgBoxStyle.YesNo, " con factura ")
                    If response = MsgBoxResult.Yes Then
                        Dim facturaAnular As New clsAnularFacturas
                        facturaAnular.AnularFactura1(facturaB.GetFacturaID(), True, Date.Now, True, _meseroId,
                                                     "Esta cuenta tiene una nueva factura", escontigenci,
                                                     2, facturaTipo)

                        ' The amount is recomputed for this configuration and type rather than
                        ' taken from the form's total.
                        facturarElectronica(dcuenta.ReturnMontoTotalVisitaYconfiguracion(visitaID, gConfiguracionID, facturaTipo), facturaTipo, pdfMensaje)


                    Else
                        VariableGeneral.gConfiguracionID = configuracionsessionIDp
                        Return
                    End If
                Else
                    facturarElectronica(dcuenta.ReturnMontoTotalVisitaYconfiguracion(visitaID, gConfiguracionID, facturaTipo), facturaTipo, pdfMensaje)

                End If

                ' A non-empty message is treated as a save failure: reprinting is offered, closing
                ' is hidden, and the remaining rows are skipped.
                If pdfMensaje.Length > 0 Then
                    MsgBox("Error guardando la factura, hagala de nuevo. " & pdfMensaje)
                    butImprimirFactura.Visible = True
                    butClose.Visible = False
                    Me.Refresh()

                    VariableGeneral.gConfiguracionID = configuracionsessionIDp
                    Return
                End If

            Next
            ' The form closes with OK only when no message was collected.
            If pdfMensaje.Length = 0 Then
                okayToClose_imprimio = True
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If

            VariableGeneral.gConfiguracionID = configuracionsessionIDp

        Else
            Dim facturaTipo As Integer = 1

            If tblConfiguraciones.Rows.Count > 0 Then
                VariableGeneral.gConfiguracionID = CType(tblConfiguraciones.Rows(0).Item(0), Integer)
                facturaTipo = CType(tblConfiguraciones.Rows(0).Item(1), Integer)
            End If
            Dim pdfMensaje As String = ""
            ' Unlike the loop branch, this path neither checks pdfMensaje nor closes the form
            ' here.
            facturarElectronica(val, facturaTipo, pdfMensaje)
        End If


    End Sub


End Class
