' Shows one client's record in an entry form and saves it back through ctlClient. CargarDatos
' fills the basic fields from its arguments. For an existing client (ClienteID not 0) it then
' reads two single-row tables from ctlClient and copies their columns, by position, into the
' controls. Guardar reads those same controls and passes them to ctlClient.Guardar. The form's
' title acts as its mode: "Modificar" saves, "Insertar" is switched to "Modificar Clientes", and
' "Ver" opens the nutrition form read-only. Meal and activity checkboxes enable and clear their
' dependent boxes, and on touch setups some text boxes open a separate entry form.
Imports ControlConsumoLib
Imports System.Windows.Forms
Imports System.Security.Cryptography

Partial Public Class frmEntParaClientes_NT
    Inherits FrmAHeredarEnt2

    ''' <summary>
    ''' Loads the form for one client. ClienteID 0 means a new client: the arguments and defaults
    ''' are used and no row is read. Any other id also pulls the extra history and meal details from
    ''' ctlClient.
    ''' </summary>
    Public Sub CargarDatos(ByVal ClienteID As Integer, ByVal FechaConsulta As Date, ByVal Nombre As String, ByVal Apellidos As String, ByVal FechaNacimiento As Date, ByVal Cel As String, _
                           ByVal Sexo As String, ByVal Correo As String, ByVal ReferidoPor As Integer, ByVal Habilitado As Boolean)

        btnNutricion.Visible = False
        ' The id is stored first because DevolverInfoBasica, DevolverInfoAdicional,
        ' ctlClient.Guardar and getClienteID in btnNutricion_Click take no id and act on this one.
        ctlClient.setClienteID(ClienteID)
        ConsultaDateTimePicker.Value = FechaConsulta
        NombreCuadroDeTexto.Text = Nombre
        ApellidosCuadroDeTexto.Text = Apellidos
        NacimientoDateTimePicker.Value = FechaNacimiento
        ' The split boxes get plain numbers with no padding, so a birth date of 7 March 1990 gives
        ' "1990", "3" and "7".
        txtAño.Text = NacimientoDateTimePicker.Value.Year
        txtMes.Text = NacimientoDateTimePicker.Value.Month
        txtDia.Text = NacimientoDateTimePicker.Value.Day
        CelCuadroDeTexto.Text = Cel
        'Depende de si es nuevo cliente o no 
        If ClienteID = 0 Then
            ' A new client always starts as M, whatever Sexo holds.
            rdbM.Checked = True
        ElseIf Sexo = "M" Then
            rdbM.Checked = True
        Else
            ' Any Sexo other than "M", including an empty string, selects F.
            rdbF.Checked = True
        End If

        ' The e-mail is lower-cased here and again in Guardar and the touch handler, so it is
        ' stored in one case.
        CorreoCuadroDeTexto.Text = Correo.ToLower
        Dim _tablaReferidos As DataTable
        _tablaReferidos = ctlReferido.devolver
        RellenarComboBox(cboReferencia, _tablaReferidos, False, "")
        ' ReferidoPor can only match an item once the combo has been filled on the line above, so
        ' the fill must come first.
        cboReferencia.SelectedValue = ReferidoPor
        HabilitadoCheckbox.Checked = Habilitado

        If ClienteID <> 0 Then
            Dim TablaResultado As DataTable

            'SE AGREGA LA CARGA DE DATOS NUEVOS PARA LA VISTA PRINCIPAL
            TablaResultado = ctlClient.DevolverInfoBasica()

            ' Columns are read by position, so the query behind DevolverInfoBasica must keep this
            ' order: 0 observation, 1 to 3 yes/no flags, 4 satisfaction, 5 to 15 texts and the rdb
            ' code. Rows(0) needs at least one row, or this throws. Each null column becomes ""
            ' for text or False for a flag.
            ObservacionCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(0)), "", TablaResultado.Rows(0).Item(0))
            rbtDietasAntSi.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(1)), False, TablaResultado.Rows(0).Item(1))
            RbtCateringSi.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(2)), False, TablaResultado.Rows(0).Item(2))
            RbtPastillasSi.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(3)), False, TablaResultado.Rows(0).Item(3))


            ' A null column becomes False, which equals neither 1 nor 2, so both satisfaction
            ' buttons stay as they are. A stored 2 selects MasMenos. Guardar maps these buttons
            ' back to the same 1 and 2.
            If IIf(IsDBNull(TablaResultado.Rows(0).Item(4)), False, TablaResultado.Rows(0).Item(4)) = 1 Then
                rbtSaisfaccionSi.Checked = True
            ElseIf IIf(IsDBNull(TablaResultado.Rows(0).Item(4)), False, TablaResultado.Rows(0).Item(4)) = 2 Then
                rbtSaisfaccionMasMenos.Checked = True
            End If
         
            ComplicacionesCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(5)), "", TablaResultado.Rows(0).Item(5))
            rbtPesoInicialSI.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(6)), False, TablaResultado.Rows(0).Item(6))
            MotivoCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(7)), "", TablaResultado.Rows(0).Item(7))
            ' A null column passes 0, the same code a new client gets at the end of this method.
            CargarRdb(IIf(IsDBNull(TablaResultado.Rows(0).Item(8)), 0, TablaResultado.Rows(0).Item(8)))
            PersonalesCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(9)), "", TablaResultado.Rows(0).Item(9))
            FamiliaresCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(10)), "", TablaResultado.Rows(0).Item(10))
            AcidezCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(11)), "", TablaResultado.Rows(0).Item(11))
            IntestinoCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(12)), "", TablaResultado.Rows(0).Item(12))
            MedicacionCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(13)), "", TablaResultado.Rows(0).Item(13))
            CateringCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(14)), "", TablaResultado.Rows(0).Item(14))
            PastillasCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(15)), "", TablaResultado.Rows(0).Item(15))

            'DEVOLVER LOS DATOS OPCIONALES
            TablaResultado = ctlClient.DevolverInfoAdicional()
            ' Unlike the yes/no flags, a null meal flag defaults to True (the meal is shown as
            ' taken). If setting Checked changes its state, DesayunoCheckbox_CheckedChanged runs
            ' at once. The stored texts are then loaded on the following lines, even into boxes it
            ' just disabled.
            DesayunoCheckbox.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(0)), True, TablaResultado.Rows(0).Item(0))
            HDesayuno.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(1)), "", TablaResultado.Rows(0).Item(1))
            LugarDesayunoCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(2)), "", TablaResultado.Rows(0).Item(2))
            DesayunoCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(3)), "", TablaResultado.Rows(0).Item(3))
            MediaMananaCheckbox.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(4)), True, TablaResultado.Rows(0).Item(4))
            HMañana.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(5)), "", TablaResultado.Rows(0).Item(5))
            LugarMediaMananaCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(6)), "", TablaResultado.Rows(0).Item(6))
            MediaMananaCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(7)), "", TablaResultado.Rows(0).Item(7))

            ' Columns 8 to 13 belong to lunch, which has two more boxes (drinks and dessert) than
            ' breakfast or the snacks.
            AlmuerzoCheckbox.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(8)), True, TablaResultado.Rows(0).Item(8))
            HAlmuerzo.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(9)), "", TablaResultado.Rows(0).Item(9))
            LugarAlmuerzoCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(10)), "", TablaResultado.Rows(0).Item(10))
            AlmuerzoCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(11)), "", TablaResultado.Rows(0).Item(11))
            RefrescoscCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(12)), "", TablaResultado.Rows(0).Item(12))
            PostreAlmuerzoCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(13)), "", TablaResultado.Rows(0).Item(13))

            MeriendaCheckbox.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(14)), True, TablaResultado.Rows(0).Item(14))
            HMerienda.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(15)), "", TablaResultado.Rows(0).Item(15))
            LugarMeriendaCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(16)), "", TablaResultado.Rows(0).Item(16))
            MeriendaCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(17)), "", TablaResultado.Rows(0).Item(17))

            ' Dinner, columns 18 to 23, mirrors lunch and has its own drinks and dessert boxes.
            CenaCheckbox.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(18)), True, TablaResultado.Rows(0).Item(18))
            HCena.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(19)), "", TablaResultado.Rows(0).Item(19))
            LugarCenaCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(20)), "", TablaResultado.Rows(0).Item(20))
            CenaCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(21)), "", TablaResultado.Rows(0).Item(21))
            RefrescoCenaCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(22)), "", TablaResultado.Rows(0).Item(22))
            PostreCenaCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(23)), "", TablaResultado.Rows(0).Item(23))

            ColacionesCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(24)), "", TablaResultado.Rows(0).Item(24))
            rbtBebidasSi.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(25)), False, TablaResultado.Rows(0).Item(25))
            rbtFumaSi.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(26)), False, TablaResultado.Rows(0).Item(26))
            FavoritosCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(27)), "", TablaResultado.Rows(0).Item(27))

            ' The combo text is set directly, so a stored value not in the list still shows as
            ' typed text.
            cboAnsiedad.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(28)), "", TablaResultado.Rows(0).Item(28))
            rbtRepiteSi.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(29)), False, TablaResultado.Rows(0).Item(29))
            ObservacionAdicionalCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(30)), "", TablaResultado.Rows(0).Item(30))
            ' If this changes the check state, rbtActividadSi_CheckedChanged may clear the
            ' exercise combos. The stored values on the next lines are written afterwards.
            rbtActividadSi.Checked = IIf(IsDBNull(TablaResultado.Rows(0).Item(31)), False, TablaResultado.Rows(0).Item(31))
            cboTEjercicio.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(32)), "", TablaResultado.Rows(0).Item(32))
            cboFrecuencia.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(33)), "", TablaResultado.Rows(0).Item(33))
            TEjercicioCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(34)), "", TablaResultado.Rows(0).Item(34))
            BebidasCuadroDeTexto.Text = IIf(IsDBNull(TablaResultado.Rows(0).Item(35)), "", TablaResultado.Rows(0).Item(35))
        Else
            ' A new client gets both snacks ticked. The other meal boxes keep the state they had
            ' at design time.
            MeriendaCheckbox.Checked = True
            MediaMananaCheckbox.Checked = True
            CargarRdb(0)
        End If

    End Sub

 

    ''' <summary>
    ''' Turns the three rdb radio buttons into the code Guardar sends: Menos 0, Entre 1, Mas 2. If
    ''' none is checked it also gives 0, so "none" and "Menos" are stored alike.
    ''' </summary>
    Function VerificarRdboton2() As Integer

        If rdbMenos.Checked = True Then
            Return 0
        ElseIf rdbEntre.Checked = True Then
            Return 1
        ElseIf rdbMas.Checked = True Then
            Return 2
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The numbers are converted to Boolean on return: rdbM checked gives False, anything else
    ''' gives True. That Boolean is the sexo value sent to ctlClient.Guardar.
    ''' </summary>
    Function VerificarRdboton() As Boolean
        If rdbM.Checked = True Then
            Return 0
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Saves the form through ctlClient, using the client id set in CargarDatos. Any exception,
    ''' including one from the title checks, is shown in a message box and not rethrown, so callers
    ''' such as btnNutricion_Click go on running.
    ''' </summary>
    Public Overrides Sub Guardar()
        Try
            ' The dirty flag is cleared before the save is tried, so it stays cleared even when
            ' the save throws.
            is_Dirty = False
            Dim sexo As Boolean = VerificarRdboton()
            Dim AprovechaRdb As Integer = VerificarRdboton2()
            ' Stays 0 when neither satisfaction button is checked. This matches the values
            ' CargarDatos reads in column 4.
            Dim Satisfaccion As Integer = 0
            If rbtSaisfaccionMasMenos.Checked Then
                Satisfaccion = 2
            ElseIf rbtSaisfaccionSi.Checked Then
                Satisfaccion = 1
            End If


            ' Only a title starting with "Modificar" writes anything. A title shorter than nine
            ' characters makes Substring throw, and the Catch reports that.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ' An empty phone box is sent as 0; otherwise the text itself is passed and
                ' converted by the callee's parameter type. The argument order must match
                ' ctlClient.Guardar exactly, because nearly every value is a loose string or
                ' Boolean.
                ctlClient.Guardar(ConsultaDateTimePicker.Value, NombreCuadroDeTexto.Text, ApellidosCuadroDeTexto.Text, NacimientoDateTimePicker.Value,
                                  IIf(CelCuadroDeTexto.Text = "", 0, CelCuadroDeTexto.Text), sexo, CorreoCuadroDeTexto.Text.ToLower, cboReferencia.SelectedValue, HabilitadoCheckbox.Checked,
                                  ObservacionCuadroDeTexto.Text, rbtDietasAntSi.Checked, RbtCateringSi.Checked, CateringCuadroDeTexto.Text, RbtPastillasSi.Checked, PastillasCuadroDeTexto.Text, Satisfaccion, ComplicacionesCuadroDeTexto.Text, rbtPesoInicialSI.Checked,
                                  MotivoCuadroDeTexto.Text, AprovechaRdb, PersonalesCuadroDeTexto.Text, FamiliaresCuadroDeTexto.Text, AcidezCuadroDeTexto.Text,
                                  IntestinoCuadroDeTexto.Text, MedicacionCuadroDeTexto.Text, DesayunoCheckbox.Checked, HDesayuno.Text, LugarDesayunoCuadroDeTexto.Text,
                                  DesayunoCuadroDeTexto.Text, MediaMananaCheckbox.Checked, HMañana.Text, LugarMediaMananaCuadroDeTexto.Text, MediaMananaCuadroDeTexto.Text,
                                  AlmuerzoCheckbox.Checked, HAlmuerzo.Text, LugarAlmuerzoCuadroDeTexto.Text, AlmuerzoCuadroDeTexto.Text, RefrescoscCuadroDeTexto.Text, PostreAlmuerzoCuadroDeTexto.Text,
                                  MeriendaCheckbox.Checked, HMerienda.Text, LugarMeriendaCuadroDeTexto.Text, MeriendaCuadroDeTexto.Text,
                                  CenaCheckbox.Checked, HCena.Text, LugarCenaCuadroDeTexto.Text, CenaCuadroDeTexto.Text, RefrescoCenaCuadroDeTexto.Text, PostreCenaCuadroDeTexto.Text,
                                  ColacionesCuadroDeTexto.Text, rbtBebidasSi.Checked, BebidasCuadroDeTexto.Text, rbtFumaSi.Checked, FavoritosCuadroDeTexto.Text, cboAnsiedad.Text, rbtRepiteSi.Checked,
                                  ObservacionAdicionalCuadroDeTexto.Text, rbtActividadSi.Checked, cboTEjercicio.Text, cboFrecuencia.Text, TEjercicioCuadroDeTexto.Text)
            End If


            ' This runs after the save check, so a form titled "Insertar" writes nothing on this
            ' call. Its title is then changed to "Modificar Clientes", so the next call takes the
            ' save path.
            If Me.Text.Substring(0, 8) = "Insertar" Then
                MsgBox("Ingreso, Error")
                Me.Text = "Modificar Clientes"
            End If
            ' Shown whenever no exception occurred, even if neither title branch saved anything.
            MsgBox("Datos guardados")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the nutrition form for the current client. A form still in "Insertar" mode is first
    ''' passed through Guardar, so its title becomes "Modificar" before the child form is set up.
    ''' </summary>
    Private Sub btnNutricion_Click(sender As Object, e As EventArgs) Handles btnNutricion.Click

        Dim frm As New frmEntInfoNutricional

        ' Uses And, so the check blocks only when both names are empty. One filled name is enough
        ' to go on.
        If NombreCuadroDeTexto.Text = "" And ApellidosCuadroDeTexto.Text = "" Then
            MsgBox("Debe Ingresar Nombre/Apellidos")
            Exit Sub
        End If
        If Me.Text.Substring(0, 8) = "Insertar" Then
            Guardar()

        End If

        ' A "Ver" title opens the child form read-only; every other mode, including a
        ' just-converted insert, opens it for editing.
        If Me.Text.Substring(0, 3) = "Ver" Then
            frm.Text = "Ver Informacion Nutricional"
        Else
            frm.Text = "Modificar Informacion Nutricional"
        End If

        ' getClienteID returns the id stored by setClienteID in CargarDatos. ShowDialog then
        ' blocks until the nutrition form closes.
        frm.CargarDatos(ctlClient.getClienteID, NombrePaquete)
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Enables or disables the breakfast boxes. Unticking also clears the place and description,
    ''' but the time box HDesayuno is only disabled and keeps its text. Ticking again re-enables the
    ''' boxes without bringing back the cleared text.
    ''' </summary>
    Private Sub DesayunoCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles DesayunoCheckbox.CheckedChanged

        If Not DesayunoCheckbox.Checked Then
            HDesayuno.Enabled = False
            LugarDesayunoCuadroDeTexto.Enabled = False
            DesayunoCuadroDeTexto.Enabled = False
            'Vacio los cuadros de texto para que se guarden en blanco
            LugarDesayunoCuadroDeTexto.Text = ""
            DesayunoCuadroDeTexto.Text = ""
        Else
            HDesayuno.Enabled = True
            LugarDesayunoCuadroDeTexto.Enabled = True
            DesayunoCuadroDeTexto.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same rule for the mid-morning snack: HMañana is only disabled, while the place and
    ''' description are emptied.
    ''' </summary>
    Private Sub MediaMananaCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles MediaMananaCheckbox.CheckedChanged

        If Not MediaMananaCheckbox.Checked Then
            HMañana.Enabled = False
            LugarMediaMananaCuadroDeTexto.Enabled = False
            MediaMananaCuadroDeTexto.Enabled = False
            'Vacio los cuadros de texto para que se guarden en blanco
            LugarMediaMananaCuadroDeTexto.Text = ""
            MediaMananaCuadroDeTexto.Text = ""
        Else
            HMañana.Enabled = True
            LugarMediaMananaCuadroDeTexto.Enabled = True
            MediaMananaCuadroDeTexto.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Lunch clears four boxes (place, description, drinks, dessert); HAlmuerzo is only disabled.
    ''' </summary>
    Private Sub AlmuerzoCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles AlmuerzoCheckbox.CheckedChanged

        If Not AlmuerzoCheckbox.Checked Then
            HAlmuerzo.Enabled = False
            LugarAlmuerzoCuadroDeTexto.Enabled = False
            AlmuerzoCuadroDeTexto.Enabled = False
            RefrescoscCuadroDeTexto.Enabled = False
            PostreAlmuerzoCuadroDeTexto.Enabled = False
            'Vacio los cuadros de texto para que se guarden en blanco
            LugarAlmuerzoCuadroDeTexto.Text = ""
            AlmuerzoCuadroDeTexto.Text = ""
            RefrescoscCuadroDeTexto.Text = ""
            PostreAlmuerzoCuadroDeTexto.Text = ""
        Else
            HAlmuerzo.Enabled = True
            LugarAlmuerzoCuadroDeTexto.Enabled = True
            AlmuerzoCuadroDeTexto.Enabled = True
            RefrescoscCuadroDeTexto.Enabled = True
            PostreAlmuerzoCuadroDeTexto.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Same rule for the afternoon snack; HMerienda keeps its text while disabled.
    ''' </summary>
    Private Sub MeriendaCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles MeriendaCheckbox.CheckedChanged
        If Not MeriendaCheckbox.Checked Then
            HMerienda.Enabled = False
            LugarMeriendaCuadroDeTexto.Enabled = False
            MeriendaCuadroDeTexto.Enabled = False
            'Vacio los cuadros de texto para que se guarden en blanco
            LugarMeriendaCuadroDeTexto.Text = ""
            MeriendaCuadroDeTexto.Text = ""
        Else
            HMerienda.Enabled = True
            LugarMeriendaCuadroDeTexto.Enabled = True
            MeriendaCuadroDeTexto.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Dinner mirrors lunch: four boxes are cleared and HCena is only disabled.
    ''' </summary>
    Private Sub CenaCheckbox_CheckedChanged(sender As Object, e As EventArgs) Handles CenaCheckbox.CheckedChanged

        If Not CenaCheckbox.Checked Then
            HCena.Enabled = False
            LugarCenaCuadroDeTexto.Enabled = False
            CenaCuadroDeTexto.Enabled = False
            RefrescoCenaCuadroDeTexto.Enabled = False
            PostreCenaCuadroDeTexto.Enabled = False
            'Vacio los cuadros de texto para que se guarden en blanco
            LugarCenaCuadroDeTexto.Text = ""
            CenaCuadroDeTexto.Text = ""
            RefrescoCenaCuadroDeTexto.Text = ""
            PostreCenaCuadroDeTexto.Text = ""
        Else
            HCena.Enabled = True
            LugarCenaCuadroDeTexto.Enabled = True
            CenaCuadroDeTexto.Enabled = True
            RefrescoCenaCuadroDeTexto.Enabled = True
            PostreCenaCuadroDeTexto.Enabled = True
        End If

    End Sub

    Private Sub HizoDietaCheckbox_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Opens the referral editor modally and then refills cboReferencia, so referrals added there
    ''' can be chosen without reopening this form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frmEntReferencias
        frm.ShowDialog()
        Dim _tablaReferidos As DataTable
        _tablaReferidos = ctlReferido.devolver
        RellenarComboBox(cboReferencia, _tablaReferidos, False, "")
    End Sub

    ''' <summary>
    ''' Upper-cases the combo text and moves the caret to the end, so typing continues after the
    ''' last character. For example, "bajo" becomes "BAJO" with the caret at position 4.
    ''' </summary>
    Private Sub cboTEjercicio_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim combo As String = cboTEjercicio.Text
        combo = combo.ToUpper
        cboTEjercicio.Text = combo
        cboTEjercicio.SelectionStart = combo.Length
    End Sub

    ''' <summary>
    ''' Same upper-casing and caret move for the anxiety combo.
    ''' </summary>
    Private Sub cboAnsiedad_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim combo As String = cboAnsiedad.Text
        combo = combo.ToUpper
        cboAnsiedad.Text = combo
        cboAnsiedad.SelectionStart = combo.Length
    End Sub

    ''' <summary>
    ''' Same upper-casing and caret move for the frequency combo.
    ''' </summary>
    Private Sub cboFrecuencia_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim combo As String = cboFrecuencia.Text
        combo = combo.ToUpper
        cboFrecuencia.Text = combo
        cboFrecuencia.SelectionStart = combo.Length
    End Sub

    ''' <summary>
    ''' With activity unticked, the exercise type, frequency and time boxes are disabled and
    ''' emptied, so Guardar sends blanks for them. Ticking again only re-enables them.
    ''' </summary>
    Private Sub rbtActividadSi_CheckedChanged(sender As Object, e As EventArgs) Handles rbtActividadSi.CheckedChanged
        If Not rbtActividadSi.Checked Then

            cboTEjercicio.Enabled = False
            cboFrecuencia.Enabled = False
            TEjercicioCuadroDeTexto.Enabled = False
            cboTEjercicio.Text = ""
            cboFrecuencia.Text = ""
            TEjercicioCuadroDeTexto.Text = ""
        Else
            cboTEjercicio.Enabled = True
            cboFrecuencia.Enabled = True
            TEjercicioCuadroDeTexto.Enabled = True
        End If
    End Sub

    'OBSERVACIONES POR IMPOSIBILIDAD DE TECLADO
    Private Sub CorreoCuadroDeTexto_MouseClick(sender As Object, e As MouseEventArgs) Handles CorreoCuadroDeTexto.MouseClick

        ' Only on touch setups: a modal entry form collects the text, and its _Observaciones
        ' replaces the e-mail, lower-cased like in CargarDatos and Guardar. txtCodigo is emptied
        ' before the form is shown.
        If My.Settings.SettingEsTouch Then
            Dim frm As New frmObservacionesPedido
            frm.txtCodigo.Text = ""
            frm.ShowDialog()
            CorreoCuadroDeTexto.Text = frm._Observaciones.ToLower
            CorreoCuadroDeTexto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same touch entry for the observation box, with the text kept as typed.
    ''' </summary>
    Private Sub ObservacionCuadroDeTexto_MouseClick(sender As Object, e As MouseEventArgs) Handles ObservacionCuadroDeTexto.MouseClick

        If My.Settings.SettingEsTouch Then
            Dim frm As New frmObservacionesPedido
            frm.txtCodigo.Text = ""
            frm.ShowDialog()
            ObservacionCuadroDeTexto.Text = frm._Observaciones
            ObservacionCuadroDeTexto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same touch entry for the catering details box.
    ''' </summary>
    Private Sub CateringCuadroDeTexto_MouseClick(sender As Object, e As MouseEventArgs) Handles CateringCuadroDeTexto.MouseClick

        If My.Settings.SettingEsTouch Then
            Dim frm As New frmObservacionesPedido
            frm.txtCodigo.Text = ""
            frm.ShowDialog()
            CateringCuadroDeTexto.Text = frm._Observaciones
            CateringCuadroDeTexto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same touch entry for the pills details box; focus returns to the box afterwards.
    ''' </summary>
    Private Sub PastillasCuadroDeTexto_MouseClick(sender As Object, e As MouseEventArgs) Handles PastillasCuadroDeTexto.MouseClick

        If My.Settings.SettingEsTouch Then
            Dim frm As New frmObservacionesPedido
            frm.txtCodigo.Text = ""
            frm.ShowDialog()
            PastillasCuadroDeTexto.Text = frm._Observaciones
            PastillasCuadroDeTexto.Focus()
        End If
    End Sub

End Class
