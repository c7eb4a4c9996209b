' Edits one printer entry: a user-facing name, a physical printer or, in monitor mode, a computer
' name, plus flags for printing the bill, printing invoices and opening the cash drawer.
' CargarDato loads an existing record into the controls, and Guardar writes them back through
' ctlImp. The CheckedChanged handlers keep the visible controls consistent with the invoice and
' monitor flags. The test button sends a short sample ticket to each printer name that was
' entered.
Imports System.Drawing.Printing
Public Class FrmEntImpresoras

    ''' <summary>
    ''' A single instance serves both loading and saving, so the record selected by SetImpresora in
    ''' CargarDato is the one GuardarImpresoras works on.
    ''' </summary>
    Private ReadOnly ctlImp As New ControlConsumoLib.ctlImpresoras

    Public Overrides Sub Guardar()
        Try


            ' An empty name stops the save before anything is written and leaves the form open.
            If txtNombre.Text.Length = 0 Then
                MsgBox("Escriba algun nombre")
                Exit Sub
            End If


            If chbEsMonitor.Checked Then
                ' DefaultButton2 makes No the default, so pressing Enter cancels the save.
                Dim ResultadoMsg As MsgBoxResult = MsgBox("Los pedidos no se imprimiran, se mostraran en la PC: " & cboNombrefisico.Text & ", confirmado?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, " QR ")
                If ResultadoMsg = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            End If

            ' The dirty flag is cleared before saving, so closing the form right after does not
            ' treat it as having unsaved changes.
            Me.is_Dirty = False
            ctlImp.GuardarImpresoras(txtNombre.Text, cboNombrefisico.Text, chbCuenta.Checked, chbFactura.Checked, chbAbrirCaja.Checked, cboConfiguracionFacturaID.SelectedValue, chbEsMonitor.Checked)

            ' The invoice format is stored only when invoice printing is checked, keyed by the
            ' selected configuration ID, with the combo's index used as the stored value.
            If chbFactura.Checked Then
                Dim ctlConfig As New ControlConsumoLib.ctlConfiguraciones
                ctlConfig.GuardarCuentaFormatoFactura(cboCuentaFormatoFactura.SelectedIndex, cboConfiguracionFacturaID.SelectedValue)
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub CargarDato(ByVal ImpresoraID As Integer)
        ctlImp.SetImpresora(ImpresoraID)

        Dim configfac As New ControlConsumoLib.ctlConfiguraciones
        ' The combo must be filled before SelectedValue is assigned below, otherwise the stored
        ' configuration ID has no item to match.
        PropiedadesGenerales.RellenarComboBox(Me.cboConfiguracionFacturaID, configfac.devolverConfiguraciones, False, "")

        Dim lImp As ControlConsumoLib.clsImpresoras
        lImp = ctlImp.LlenarClase1()

        Me.txtNombre.Text = lImp._Nombre
        Me.cboNombrefisico.Text = lImp._NombreFisico
        Me.chbCuenta.Checked = lImp._ImprimirCuenta
        ' Setting Checked here raises chbFactura's CheckedChanged handler, which may show a
        ' message and uncheck the box again.
        Me.chbFactura.Checked = lImp._ImprimirFactura
        Me.chbAbrirCaja.Checked = lImp._AbrirCaja
        Me.cboConfiguracionFacturaID.SelectedValue = lImp._ConfiguracionFacturaID
        Me.chbEsMonitor.Checked = lImp._esMonitorDigital

    End Sub

    Private Sub frmEntImpresora_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ModificarBindingNavigator()
            Dim NombreDeLaImpresora As String
            For Each NombreDeLaImpresora In PrinterSettings.InstalledPrinters
                Me.cboNombrefisico.Items.Add(NombreDeLaImpresora)
            Next

            ' Load reads chbFactura.Checked, so invoice controls reflect a loaded record only if
            ' CargarDato ran before the form loaded. With one item the only configuration is
            ' selected and hidden. With no items, setting index 0 throws, and the empty Catch
            ' skips every remaining step, including AddDirtyEvent.
            If cboConfiguracionFacturaID.Items.Count > 1 Then
                If Me.chbFactura.Checked Then
                    Me.cboConfiguracionFacturaID.Visible = True
                End If
            Else
                cboConfiguracionFacturaID.SelectedIndex = 0
                Me.cboConfiguracionFacturaID.Visible = False
            End If

            'imprimir otro ticket
            If ConfigRennelor.configuration.gStyleBoliches1 = 260 Then
                lblFactura.Text = "Imprimir otro ticket"
            End If

            Dim ctlConfig As New ControlConsumoLib.ctlConfiguraciones
            ' The drawing-format choice is shared configuration, not a per-printer setting.
            cboCuentaFormatoFactura.SelectedIndex = ctlConfig.devolverCuentaFormatoFactura1
            AddDirtyEvent(Me)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbFactura.CheckedChanged

        ' Invoice printing is refused when gTipoFacturacion is 0, unless gStyleBoliches1 is 260.
        If ConfigRennelor.configuration.gTipoFacturacion = 0 And ConfigRennelor.configuration.gStyleBoliches1 <> 260 Then

            If chbFactura.Checked Then
                MsgBox("No puede imprimir con este sistema, contacte a su proveedor")
                chbFactura.Checked = False

            End If

        Else
            If chbFactura.Checked Then
                ' The gbFactura group is shown only when neither large-format flag is set.
                If ConfigRennelor.configuration.gFormatoFacturaGrande Or ConfigRennelor.configuration.gSoloFacturacionGrande Then
                Else
                    gbFactura.Visible = True
                End If

                If cboConfiguracionFacturaID.Items.Count > 1 Then
                    cboConfiguracionFacturaID.Visible = True
                Else
                    cboConfiguracionFacturaID.SelectedIndex = 0
                    cboConfiguracionFacturaID.Visible = False
                End If

            Else
                gbFactura.Visible = False
                cboConfiguracionFacturaID.Visible = False
            End If

        End If
    End Sub


    Private Sub butImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butImprimir.Click
        ' Several printers can be entered separated by semicolons, and each one gets its own test
        ' page.
        Dim impresoras As String() = cboNombrefisico.Text.ToString.Split(";"c)
        For Each imp As String In impresoras
            ' Strips this machine's UNC prefix, case-insensitively and at every occurrence. For
            ' example, on a machine named CAJA1, "\\caja1\Epson" becomes "Epson".
            Dim strNewString As String = Replace(imp, "\\" & My.Computer.Name & "\", "", 1, -1, CompareMethod.Text)
            imprimirTest(strNewString)
        Next
    End Sub

    ''' <summary>
    ''' The parameter is a printer name string and hides the combo of the same name inside this
    ''' method.
    ''' </summary>
    Public Sub imprimirTest(ByVal cboNombrefisico As String)

        Dim negrita As Boolean = False
        Dim salidagg As ControlConsumoLib.PrinterClass = New ControlConsumoLib.PrinterClass(Application.StartupPath, cboNombrefisico, negrita, "Test", False)

        ' Printing goes ahead only if negrita is True after the PrinterClass is constructed;
        ' otherwise the printer is reported as not found.
        If negrita = False Then
            MsgBox("No puedo encontrar la impresora " & cboNombrefisico)
            Exit Sub
        End If

        With salidagg
            .AlignCenter()
            .MaxFont()
            .Bold = True
            .WriteLine("TEST DE IMPRESION")
            .Bold = False
            .AlignLeft()
            .GotoSixth(1)
            .NormalBiggerFont()
            .WriteLine(Date.Now.ToString)
            .DrawLine()
            .GotoSixth(1)
            .NormalFont10()
            .WriteLine("")
            .WriteLine("")
            .WriteLine("Impresora: " & cboNombrefisico)
            .WriteLine("")
            .WriteLine("")
            .WriteChars("ESTO ES UNA PRUEBA DE IMPRESION")
            .WriteLine("")
            ' The paper is cut before EndDoc finishes the job.
            .CutPaper()
            .EndDoc()
        End With
    End Sub


    Private Sub chbEsMonitor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbEsMonitor.CheckedChanged
        If chbEsMonitor.Checked Then
            ' Unchecking chbFactura here also runs its handler, which hides the invoice group and
            ' combo.
            chbAbrirCaja.Checked = False
            chbAbrirCaja.Visible = False
            chbFactura.Checked = False
            chbFactura.Visible = False
            chbCuenta.Checked = False
            chbCuenta.Visible = False
            lblAbrirCaja.Visible = False
            lblCuenta.Visible = False
            lblFactura.Visible = False
            lblMultiple.Visible = False

            lblNombreFisico.Text = "Nombre Computadora"
            lblAvisoEsMonitor.Visible = True
            butMyPCname.Visible = True
        Else
            chbAbrirCaja.Visible = True
            chbFactura.Visible = True
            chbCuenta.Visible = True
            lblAbrirCaja.Visible = True
            lblCuenta.Visible = True
            lblFactura.Visible = True
            lblMultiple.Visible = True

            lblNombreFisico.Text = "Nombre Fisico"
            lblAvisoEsMonitor.Visible = False
            butMyPCname.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMyPCname.Click
        ' Fills in this computer's name, which is what monitor mode expects in place of a physical
        ' printer name.
        cboNombrefisico.Text = My.Computer.Name
    End Sub
End Class
