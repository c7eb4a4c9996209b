''' <summary>
''' Form for entering or editing a client's weight-control record. CargarDatos fills the fields and
''' sets the height, previous weight, target kilograms and running total that the weight handler
''' later uses. Each edit of the weight box recalculates IMC, weight lost, percentage lost and the
''' difference from the initial weight. Guardar folds the current percentage into the running total,
''' then passes every text box to ctlcont.Guardar, choosing the edit or insert path from the start
''' of the form caption.
''' </summary>
Public Class frmEntControles_NT

    Private ReadOnly ctlcont As New ctlControles_NT
    Dim pesoanterior As Double = 0
    Dim talla As Double = 0
    Dim kgabajar As Double = 0
    Dim pesodeseado As Double = 0
    Dim totalanterior As Double = 0
    Dim porcentajeactual As Double = 0
    Dim _peso As Double
    Private _MeseroID As Integer
    Private _TipoUsuarioID As Integer

    Public Sub ini_(ByVal MeseroID As Integer, ByVal TipoUsuarioID As Integer)
        _MeseroID = MeseroID
        _TipoUsuarioID = TipoUsuarioID
    End Sub

    ''' <summary>
    ''' Sets up the navigator and dirty tracking, and paints the form and grid with the shared
    ''' background colour.
    ''' </summary>
    Private Sub frmEntControles_NT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
        Me.BackColor = PropiedadesGenerales.ColorFondo

    End Sub

    Public Sub CargarDatos(ByVal controlid As Integer, ByVal clienteid As Integer, ByVal fechacontrol As Date, ByVal peso As Double, ByVal grasa As Double, ByVal masa As Double, ByVal imc As Double, ByVal ven As String, ByVal pesoperdido As Double, ByVal porcentajeperdido As Double, ByVal totalperdido As Double, ByVal hipog As String, ByVal estreñ As String, ByVal hidrata As String, ByVal activid As String, ByVal permitido As String, ByVal observaciones As String, ByVal nombrepaquete As String)
        ctlcont.setID(controlid)
        ctlcont.setClienteID(clienteid)
        Dim ctlcliente As New ctlClientes_NT
        ctlcliente.setClienteID(clienteid)
        NombreCuadroDeTexto.Text = ctlcliente.DevolverNombreCompletoCliente()
        ctlcliente.ToReturnPartialInfo(talla, pesoanterior, kgabajar)
        ' With no previous control the running total starts at 0. Otherwise the last control is
        ' asked for pesoanterior and totalanterior after the client was, so whatever it supplies
        ' is what the weight calculation reads.
        If Not ctlcont.ExisteUltimoControl() Then
            totalanterior = 0
        Else
            ctlcont.ToReturnPartialInfo(pesoanterior, totalanterior)
        End If
        ControlDateTimePicker.Value = fechacontrol
        PesoCuadroDeTexto.Text = peso
        IMCCuadroDeTexto.Text = imc
        VENCuadroDeTexto.Text = ven
        PesoPerdidoCuadroDeTexto.Text = pesoperdido
        PorcentajePerdidoCuadroDeTexto.Text = porcentajeperdido
        TotalPerdidoCuadroDeTexto.Text = totalperdido
        hipoglucemiaCuadroDeTexto.Text = hipog
        EstreñimientoCuadroDeTexto.Text = estreñ
        HidratacionCuadroDeTexto.Text = hidrata
        ActividadCuadroDeTexto.Text = activid
        PermitidoCuadroDeTexto.Text = permitido
        ObservacionesCuadroDeTexto.Text = observaciones
        PaqueteActivoCuadroDeTexto.Text = nombrepaquete

        ctlcliente.DevolverPesoInicial(clienteid, _peso) 'peso inicial
        txtPeso.Text = _peso
        ' Only existing controls get the difference here. For a new control txtDif is filled once
        ' a weight is typed, e.g. 80 typed against an initial 85 gives -5.
        If controlid > 0 Then
            txtDif.Text = peso - _peso
        End If
    End Sub

    Public Overrides Sub Guardar()
        Try
            Dim valor = 0.0
            ' For a valid positive weight the current percentage is negated and added to the
            ' total, so -20 adds 20. It is then reset so a second save does not add it again.
            If Double.TryParse(PesoCuadroDeTexto.Text, valor) And valor > 0 Then
                'Anotamos el porcentaje actual perdido
                porcentajeactual *= -1
                totalanterior += porcentajeactual
                porcentajeactual = 0
            Else
                porcentajeactual = 0
                totalanterior += 0
            End If
            is_Dirty = False
            ' The caption must be at least 9 characters here and 8 below. A shorter caption
            ' throws, and the Catch shows that message.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlcont.Guardar(ControlDateTimePicker.Value, PesoCuadroDeTexto.Text, GrasaCuadroDeTexto.Text, MasaCuadroDeTexto.Text, IMCCuadroDeTexto.Text, VENCuadroDeTexto.Text, PesoPerdidoCuadroDeTexto.Text, PorcentajePerdidoCuadroDeTexto.Text, PaqueteActivoCuadroDeTexto.Text, TotalPerdidoCuadroDeTexto.Text, hipoglucemiaCuadroDeTexto.Text, EstreñimientoCuadroDeTexto.Text, HidratacionCuadroDeTexto.Text, ActividadCuadroDeTexto.Text, PermitidoCuadroDeTexto.Text, ObservacionesCuadroDeTexto.Text)
                Me.Close()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlcont.Guardar(ControlDateTimePicker.Value, PesoCuadroDeTexto.Text, GrasaCuadroDeTexto.Text, MasaCuadroDeTexto.Text, IMCCuadroDeTexto.Text, VENCuadroDeTexto.Text, PesoPerdidoCuadroDeTexto.Text, PorcentajePerdidoCuadroDeTexto.Text, PaqueteActivoCuadroDeTexto.Text, TotalPerdidoCuadroDeTexto.Text, hipoglucemiaCuadroDeTexto.Text, EstreñimientoCuadroDeTexto.Text, HidratacionCuadroDeTexto.Text, ActividadCuadroDeTexto.Text, PermitidoCuadroDeTexto.Text, ObservacionesCuadroDeTexto.Text)
                Me.Close()
                butGuardar.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PesoCuadroDeTexto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PesoCuadroDeTexto.TextChanged

        'El valor actual del porcentaje debería ser multiplicado por 1, ya que después, una vez
        'sumado a totalanterior, es necesario multiplicarlo por -1 para lograr que se
        'calcule bien el nuevo porcentaje.
        Dim valor = 0.0
        Dim difpeso = 0.0
        Dim porcactual = 0.0
        Dim porcacumulado = 0.0

        If Double.TryParse(PesoCuadroDeTexto.Text, valor) And valor > 0 Then
            ' talla is in centimetres, so 80 kg at 170 cm gives 80 / 1.7² = 27.68.
            IMCCuadroDeTexto.Text = Math.Round((valor / ((talla / 100) ^ 2)), 2)


            '--------------------------
            'Calculo de la diferencia
            difpeso = valor - pesoanterior
            'porcentaje de cumplimiento
            porcactual = difpeso / kgabajar * 100
            porcentajeactual = porcactual
            CalcularDiferencia()
        Else
            ' An empty, non-numeric or non-positive weight zeroes IMC, the weight difference and
            ' the current percentage.
            IMCCuadroDeTexto.Text = "0"
            difpeso = 0
            porcactual = 0
            porcentajeactual = porcactual
        End If


        'Se proceden a anotar los valores en los cuadros de texto calculados
        PesoPerdidoCuadroDeTexto.Text = Math.Round(difpeso, 2)
        ' This runs in both branches and is relative to the previous weight, so the example above
        ' gives -2 × 100 / 80 = -2.5. A pesoanterior of 0 yields NaN or infinity.
        PorcentajePerdidoCuadroDeTexto.Text = Math.Round((difpeso * 100 / pesoanterior), 2)

    End Sub

    Sub CalcularDiferencia()
        ' This is reached only after the weight parsed. Empty boxes count as 0, and both strings
        ' are converted implicitly for the subtraction.
        txtDif.Text = IIf(PesoCuadroDeTexto.Text = "", 0, PesoCuadroDeTexto.Text) - IIf(txtPeso.Text = "", 0, txtPeso.Text)
    End Sub
End Class
