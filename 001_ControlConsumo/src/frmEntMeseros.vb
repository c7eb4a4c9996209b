' Edits one waiter/user record on a form built on FrmAHeredarEnt2, backed by a ctlMeseros
' controller that holds the record ID. CargarDatos must run first: it sets the controller ID,
' fills the fields and the user-type combo, and remembers the starting type text and the acting
' user ID. Guardar checks the password and code, saves the WhatsApp mode to My.Settings, logs any
' change of user type on existing records, then hands every field to the controller. Event
' handlers show or hide the key, phone and WhatsApp panels from the selected type and the check
' boxes.
Imports ControlConsumoLib

Public Class frmEntMeseros
    Inherits ControlConsumo.FrmAHeredarEnt2
    ''' <summary>
    ''' Holds the current record's ID from CargarDatos, which both the uniqueness checks and the
    ''' save depend on.
    ''' </summary>
    ReadOnly ctlMes As New ControlConsumoLib.ctlMeseros
    ''' <summary>
    ''' Combo text captured in CargarDatos, compared in Guardar to decide whether a type change gets
    ''' logged.
    ''' </summary>
    Dim TipoUsuarioInicial As String = ""
    ''' <summary>
    ''' ID of the user doing the edit, passed to the log entry.
    ''' </summary>
    Dim _UsuarioSysID As Integer = 0

    ''' <summary>
    ''' Runs the checks in order, and the first failure shows a message and returns without saving.
    ''' Any exception is shown as a message, and the form then stays open.
    ''' </summary>
    Public Overrides Sub Guardar()
        Try
            If ConfigToptech.configuration.gPeluqueria Then
                If cboTipoUsuario.SelectedValue = 2 Then
                End If
            Else
                ' The password must match its confirmation box, but only when gPeluqueria is off.
                If txtContrasenha.Text <> CuadroDeTexto1.Text Then
                    MsgBox("Por favor introducir bien la contrasenha.")
                    Exit Sub
                End If
            End If
            ' An inactive user gets the same placeholder in both password and code, and the
            ' uniqueness checks are skipped.
            If chbActivo.Checked = False Then
                txtContrasenha.Text = "987654321"
                txtCodigo.Text = "987654321"
            Else
                ' A password of "0" skips the uniqueness check. A True result from Validar, with
                ' the current MeseroID passed in, is treated as a value already used by another
                ' record.
                If txtContrasenha.Text <> "0" Then
                    Dim ctlcuadrodetexto As New ControlConsumoLib.ctlCuadroDeTexto
                    If ctlcuadrodetexto.Validar(ctlMes.GetMeseroID, "Contrasenha", txtContrasenha.Text, "MeseroID", "Meseros") Then
                        MsgBox("Contrasenha debe ser unica y ya esta en uso en la BD.")
                        Exit Sub
                    End If
                End If
                ' A hidden code is stored as "0". A visible code must be neither empty nor "0".
                If Not txtCodigo.Visible Then
                    txtCodigo.Text = "0"
                Else
                    If txtCodigo.Text = "" Or txtCodigo.Text = "0" Then
                        MsgBox("No deje el codigo vacio por favor")
                        Exit Sub
                    End If
                End If
                If (txtCodigo.Text.Length = 0 Or txtCodigo.Text = "0") And txtCodigo.Visible Then
                    MsgBox("No deje el codigo vacio por favor")
                    Exit Sub
                End If
                If txtCodigo.Text.Length <> 0 And txtCodigo.Text <> "0" And txtCodigo.Visible Then
                    Dim ctlcuadrodetexto As New ControlConsumoLib.ctlCuadroDeTexto
                    If ctlcuadrodetexto.Validar(ctlMes.GetMeseroID, "codigo", txtCodigo.Text, "MeseroID", "Meseros") Then
                        MsgBox("El codigo debe ser unico y ya esta en uso en la BD.")
                        Exit Sub
                    End If
                End If
            End If

            ' Maps the radio buttons to 0–4, the same numbering CargarDatos reads back. If none is
            ' checked, the stored value is left as it was. The setting is saved before
            ' GuardarMesero, so it persists even if that call throws.
            If tbWSPWindows.Checked Then
                My.Settings.SettingWhatsapp = 0
            ElseIf rbWpWeb.Checked Then
                My.Settings.SettingWhatsapp = 1
            ElseIf rbWPintegrado.Checked Then
                My.Settings.SettingWhatsapp = 2
            ElseIf rbWsWebApi.Checked Then
                My.Settings.SettingWhatsapp = 3
            ElseIf rbClipboard.Checked Then
                My.Settings.SettingWhatsapp = 4
            End If
            My.Settings.Save()

            ' Logs only for existing records (ID not 0) whose combo text differs from the text
            ' shown at load time.
            If ctlMes.GetMeseroID <> 0 And cboTipoUsuario.Text <> TipoUsuarioInicial Then
                Dim ent As New ControlConsumoLib.clsLogg
                ent.Insertar("Usuario", "Modifico el tipo de usuario de " + NombreCuadroDeTexto.Text + ", " + TipoUsuarioInicial + " a " + cboTipoUsuario.Text, (_UsuarioSysID))
            End If

            ctlMes.GuardarMesero(NombreCuadroDeTexto.Text, TelefonoCuadroDeTexto.Text, CICuadroDeTexto.Text, chbActivo.Checked, txtCodigo.Text, txtContrasenha.Text, cboTipoUsuario.SelectedValue, chbEsAsistente.Checked, PorcentajeCuadroDeTexto.Text, dtpFechaInicio.Value, txtemail.Text)
            ' Clearing is_Dirty before closing keeps the inherited dirty tracking from treating
            ' the saved form as having pending changes.
            is_Dirty = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmEntMeseros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        ' Style codes 18 and 107 make the code field required and show it as plain text instead of
        ' masked.
        If ConfigToptech.configuration.gStyleBoliches1 = 18 Or ConfigToptech.configuration.gStyleBoliches1 = 107 Then
            txtCodigo.Obligatorio = True
            LabelCodigo.Text = "   Codigo"
            txtCodigo.UseSystemPasswordChar = False
        End If
        AddDirtyEvent(Me)
        If ConfigToptech.configuration.gSoloFacturacionGrande Or ConfigToptech.configuration.gFormatoFacturaGrande Then
            chbEsAsistente.Visible = False
        End If
        If ConfigToptech.configuration.gPeluqueria Then
            Label8.Visible = True
            Label5.Visible = True
            PorcentajeCuadroDeTexto.Visible = True
            chbEsAsistente.Visible = False
        End If
        If ConfigToptech.configuration.gStyleBoliches1 = 101 Then
            Label5.Visible = False
            Label8.Visible = False
            PorcentajeCuadroDeTexto.Visible = False
        End If
        ' Clears the placeholder that Guardar writes for inactive users, leaving the field empty.
        If txtContrasenha.Text = "987654321" Then
            txtContrasenha.Text = ""
        End If
        If txtCodigo.Text = "987654321" Then
            txtCodigo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The order matters here. The ID is set before LlenarClase reads the record, and the combo is
    ''' filled before SelectedValue is assigned. Otherwise the stored type could not be selected.
    ''' </summary>
    Public Sub CargarDatos(ByVal MeseroID As Int32, ByVal UsuarioSysID As Integer)
        ctlMes.SetMeseroID(MeseroID)
        _UsuarioSysID = UsuarioSysID
        Dim MiClase As clsMeseros = ctlMes.LlenarClase
        NombreCuadroDeTexto.Text = MiClase._Nombre
        NombreCuadroDeTexto.EsUnicoID = MeseroID
        TelefonoCuadroDeTexto.Text = MiClase._Telefono
        CICuadroDeTexto.Text = MiClase._CI
        chbActivo.Checked = MiClase._Activo
        txtCodigo.Text = MiClase._Codigo
        ' The current ID is passed as EsUnicoID, apparently so the textbox's own uniqueness
        ' handling can ignore this record.
        txtContrasenha.EsUnicoID = ctlMes.GetMeseroID
        txtContrasenha.Text = MiClase._Contrasenha
        CuadroDeTexto1.Text = MiClase._Contrasenha
        PorcentajeCuadroDeTexto.Text = MiClase._Porcentaje
        dtpFechaInicio.Value = MiClase._FechaInicio
        txtemail.Text = MiClase._email
        ' Only the first matching configuration picks the type list. For example, gPeluqueria with
        ' style 101 falls through to the catering list.
        If (ConfigToptech.configuration.gPeluqueria) And ConfigToptech.configuration.gStyleBoliches1 <> 101 Then
            PropiedadesGenerales.RellenarComboBox(cboTipoUsuario, ctlMes.devolverTiposUsuariosPeluqueria, False, "")
        ElseIf ConfigToptech.configuration.gSupermercado Or ConfigToptech.configuration.gSoloFacturacionGrande Or ConfigToptech.configuration.gFormatoFacturaGrande Then
            PropiedadesGenerales.RellenarComboBox(cboTipoUsuario, ctlMes.devolverTiposUsuariosOtros, False, "")
        ElseIf ConfigToptech.configuration.gConPedidoParaLlevar And ConfigToptech.configuration.gStyleBoliches1 <> 101 Then
            PropiedadesGenerales.RellenarComboBox(cboTipoUsuario, ctlMes.devolverTiposUsuariosLLevar, False, "")
        ElseIf ConfigToptech.configuration.gStyleBoliches1 = 101 Then
            PropiedadesGenerales.RellenarComboBox(cboTipoUsuario, ctlMes.devolverTiposUsuariosCatering, False, "")
        Else
            PropiedadesGenerales.RellenarComboBox(cboTipoUsuario, ctlMes.devolverTiposUsuarios, False, "")
        End If
        ' Selects the radio button matching the stored WhatsApp mode. Values outside 0–4 leave all
        ' five unchanged.
        If My.Settings.SettingWhatsapp = 0 Then
            tbWSPWindows.Checked = True
        ElseIf My.Settings.SettingWhatsapp = 1 Then
            rbWpWeb.Checked = True
        ElseIf My.Settings.SettingWhatsapp = 2 Then
            rbWPintegrado.Checked = True
        ElseIf My.Settings.SettingWhatsapp = 3 Then
            rbWsWebApi.Checked = True
        ElseIf My.Settings.SettingWhatsapp = 4 Then
            rbClipboard.Checked = True
        End If
        cboTipoUsuario.SelectedValue = MiClase._TipoUsuarioID
        ' Captured before the style-260 override. An existing user loaded under that style whose
        ' type differs from Repartidor is therefore logged as a type change on save.
        TipoUsuarioInicial = cboTipoUsuario.Text
        If ConfigToptech.configuration.gStyleBoliches1 = 260 Then
            cboTipoUsuario.SelectedValue = ControlConsumoLib.ctlMeseros.TipoUsuarioLlevarID.Repartidor
            cboTipoUsuario.Enabled = False
        End If
        ' New records (ID 0 or less) skip the assistant lookup.
        If MeseroID > 0 Then
            chbEsAsistente.Checked = ctlMes.esAsistenteXid()
        End If
    End Sub
    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' Asc of the typed character gives 13 for Enter, which equals the Keys.Enter value.
        Dim Key As Short = Asc(e.KeyChar)
        If Key = System.Windows.Forms.Keys.Enter Then
            Dim It As Integer = 0
            Dim Horasunicas As String = ""

            While It < txtCodigo.Text.Length
                If Horasunicas <> ";" Then Horasunicas &= txtCodigo.Text.Substring(It, 1) : Exit While
            End While
            txtCodigo.Text = Horasunicas
        End If
    End Sub
    Private Sub cboTipoUsuario_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTipoUsuario.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can be a DataRowView or Nothing, and the
        ' comparisons below would fail on those.
        If TypeOf cboTipoUsuario.SelectedValue Is DataRowView Then Exit Sub
        If cboTipoUsuario.SelectedValue Is Nothing Then
            Exit Sub
        End If
        ' In salon mode, the four service types (barber, hairdresser, masseur, manicurist) hide
        ' the keys panel.
        If ConfigToptech.configuration.gPeluqueria Then
            If cboTipoUsuario.SelectedValue = ControlConsumoLib.ctlMeseros.TipoUsuarioPeluqueriaID.Barbero Or cboTipoUsuario.SelectedValue = ControlConsumoLib.ctlMeseros.TipoUsuarioPeluqueriaID.peluquero Or cboTipoUsuario.SelectedValue = ControlConsumoLib.ctlMeseros.TipoUsuarioPeluqueriaID.masajista Or cboTipoUsuario.SelectedValue = ControlConsumoLib.ctlMeseros.TipoUsuarioPeluqueriaID.manicurista Then
                gbClaves.Visible = False
            Else
                gbClaves.Visible = True
            End If
        End If

        If ConfigToptech.configuration.gStyleBoliches1 = 101 Then
            gbClaves.Visible = True
        End If
        ' Repartidor hides the keys and shows the repartidor check box, unless the displayed text
        ' is "Supervisor". A phone of "-1", the marker set by chbRepartidor, re-checks the box.
        If cboTipoUsuario.SelectedValue = ControlConsumoLib.ctlMeseros.TipoUsuarioLlevarID.Repartidor And cboTipoUsuario.Text <> "Supervisor" Then
            gbClaves.Visible = False
            chbRepartidor.Visible = True
            gbWhatsapp.Visible = True
            If TelefonoCuadroDeTexto.Text = "-1" Then
                chbRepartidor.Checked = True
            End If
        Else
            gbClaves.Visible = True
            gbWhatsapp.Visible = True
            chbRepartidor.Visible = False
        End If
    End Sub
    Private Sub txtTarjeta_Leave(sender As System.Object, e As System.EventArgs) Handles txtCodigo.Leave
        If txtCodigo.Text = "" Then Exit Sub
    End Sub
    ''' <summary>
    ''' An assistant has no keys panel, and unchecking brings it back.
    ''' </summary>
    Private Sub chbEsAsistente_CheckedChanged(sender As Object, e As EventArgs) Handles chbEsAsistente.CheckedChanged
        If chbEsAsistente.Checked Then
            gbClaves.Visible = False
        Else
            gbClaves.Visible = True
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chbRepartidor.CheckedChanged
        ' Checking stores "-1" as the phone and hides the phone field. Unchecking removes only
        ' that marker, so a real number typed earlier is kept.
        If chbRepartidor.Checked Then
            TelefonoCuadroDeTexto.Text = "-1"
            TelefonoCuadroDeTexto.Visible = False
            Label2.Visible = False
        Else
            If TelefonoCuadroDeTexto.Text = "-1" Then
                TelefonoCuadroDeTexto.Text = ""
            End If
            TelefonoCuadroDeTexto.Visible = True
            Label2.Visible = True
        End If
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles rbWPintegrado.CheckedChanged
        If rbWPintegrado.Checked Then
        End If
    End Sub

    ''' <summary>
    ''' Saves the selected WhatsApp mode with the same 0–4 mapping as Guardar, then sends a test
    ''' message to the typed phone. The choice is therefore in My.Settings before enviarWhatsapp
    ''' runs.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If tbWSPWindows.Checked Then
            My.Settings.SettingWhatsapp = 0
        ElseIf rbWpWeb.Checked Then
            My.Settings.SettingWhatsapp = 1
        ElseIf rbWPintegrado.Checked Then
            My.Settings.SettingWhatsapp = 2
        ElseIf rbWsWebApi.Checked Then
            My.Settings.SettingWhatsapp = 3
        ElseIf rbClipboard.Checked Then
            My.Settings.SettingWhatsapp = 4
        End If
        My.Settings.Save()
        PropiedadesGenerales.enviarWhatsapp(TelefonoCuadroDeTexto.Text, "Esto es una prueba", False)
    End Sub
End Class
