''' <summary>
''' A Windows form that shows and edits a client's nutritional record. CargarDatos fills its text
''' boxes from the first row that the shared ctlClient returns, and Guardar sends the edited box
''' values back through that same controller. TextChanged handlers on the initial weight, height and
''' desired weight boxes recalculate the body mass index and kilograms-to-lose boxes as values
''' change. CargarDatos sets the client on ctlClient, which the later save relies on, and the sexo
''' field chooses between the two ideal-weight formulas in the handlers.
''' </summary>
Public Class frmEntInfoNutricional
    Private ReadOnly ctlClient As New ctlClientes_NT


    ''' <summary>
    ''' False selects the first ideal-weight formula in the handlers, the one commented as female;
    ''' it is also handed to ctlClient at the end of CargarDatos.
    ''' </summary>
    Private sexo As Boolean = False

    ''' <summary>
    '''  constructor
    ''' </summary>
    Public Sub New()
        InitializeComponent()

    End Sub

    Private _MeseroID As Integer


    Private _TipoUsuarioID As Integer


    ''' <summary>
    '''  constructor o inicializador de la clase.
    ''' </summary>

    Public Sub ini_(MeseroID As Integer, TipoUsuarioID As Integer)
        _MeseroID = MeseroID
        _TipoUsuarioID = TipoUsuarioID

    End Sub

    Private Sub frmEntInfoNutricional_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
    End Sub

    ''' <summary>
    '''     Se cargan los datos
    '''         - Informacion nutricional en los datos
    ''' </summary>
    Public Sub CargarDatos(ClienteID As Integer, NombrePaquete As String)
        ' The client ID must be set first, because the info and full-name calls below read from
        ' ctlClient for that client.
        ctlClient.setClienteID(ClienteID)

        Dim DtInfoNutricional As DataTable = ctlClient.DevolverInfoNutricional

        ' Only the first row is read; DBNull becomes 0, except VEN, which becomes an empty string.
        ' Setting these boxes fires their TextChanged handlers, so IMC and KG are recomputed
        ' during loading, and the later assignments of IMC and KG then overwrite those with the
        ' stored values.
        InicialCuadroDeTexto.Text = If(IsDBNull(DtInfoNutricional.Rows(0).Item(0)), 0, DtInfoNutricional.Rows(0).Item(0))
        TallaCuadroDeTexto.Text = If(IsDBNull(DtInfoNutricional.Rows(0).Item(1)), 0, DtInfoNutricional.Rows(0).Item(1))
        IMCCuadroDeTexto.Text = If(IsDBNull(DtInfoNutricional.Rows(0).Item(2)), 0, DtInfoNutricional.Rows(0).Item(2))
        VENCuadroDeTexto.Text = If(IsDBNull(DtInfoNutricional.Rows(0).Item(3)), "", DtInfoNutricional.Rows(0).Item(3))
        PHabitualCuadroDeTexto.Text = If(IsDBNull(DtInfoNutricional.Rows(0).Item(4)), 0, DtInfoNutricional.Rows(0).Item(4))
        PDeseadoCuadroDeTexto.Text = If(IsDBNull(DtInfoNutricional.Rows(0).Item(5)), 0, DtInfoNutricional.Rows(0).Item(5))
        KGCuadroDeTexto.Text = If(IsDBNull(DtInfoNutricional.Rows(0).Item(6)), 0, DtInfoNutricional.Rows(0).Item(6))
        PIdealCuadroDeTexto.Text = If(IsDBNull(DtInfoNutricional.Rows(0).Item(7)), 0, DtInfoNutricional.Rows(0).Item(7))
        PIDealCorregidoCuadroDeTexto.Text = If(IsDBNull(DtInfoNutricional.Rows(0).Item(8)), 0, DtInfoNutricional.Rows(0).Item(8))
        NombreCuadroDeTexto.Text = ctlClient.DevolverNombreCompletoCliente
        PaqueteActivoCuadroDeTexto.Text = NombrePaquete

        ctlClient.ToReturnPartialInfo(sexo)

    End Sub

    Public Overrides Sub Guardar()
        Try
            If Convert.ToDouble(IMCCuadroDeTexto.Text) > 500 Then
                MsgBox("El imc no puede superar 500, revise por favor")
                Return
            End If

            ' The dirty flag is cleared before the save and Close calls, so the form is no longer
            ' marked as having unsaved edits when it closes.
            Me.is_Dirty = False


            ' The mode comes from the start of the window title. Both prefixes are checked, and
            ' both modes save through the same ModificarInfoNutricional call with the nine box
            ' values in the same order.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlClient.ModificarInfoNutricional(InicialCuadroDeTexto.Text,
                                                    TallaCuadroDeTexto.Text,
                                                    IMCCuadroDeTexto.Text,
                                                    VENCuadroDeTexto.Text,
                                                    PHabitualCuadroDeTexto.Text,
                                                    PDeseadoCuadroDeTexto.Text,
                                                    KGCuadroDeTexto.Text,
                                                    PIdealCuadroDeTexto.Text,
                                                    PIDealCorregidoCuadroDeTexto.Text)
                Close()
            End If

            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlClient.ModificarInfoNutricional(InicialCuadroDeTexto.Text,
                                                    TallaCuadroDeTexto.Text,
                                                    IMCCuadroDeTexto.Text,
                                                    VENCuadroDeTexto.Text,
                                                    PHabitualCuadroDeTexto.Text,
                                                    PDeseadoCuadroDeTexto.Text,
                                                    KGCuadroDeTexto.Text,
                                                    PIdealCuadroDeTexto.Text,
                                                    PIDealCorregidoCuadroDeTexto.Text)
                Close()
            End If

            ' Reached whenever no exception was thrown, including when the title matches neither
            ' prefix.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub InicialCuadroDeTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InicialCuadroDeTexto.TextChanged
        Dim peso As Double = 0
        Dim imc As Double = 0

        ' The height is parsed with CDbl rather than TryParse, unlike the weight. IMC is weight
        ' divided by height in metres squared: 70 kg and 175 cm give 70 / 1.75² = 22.857, which
        ' rounds to 22.86.
        Dim Talla As Double = CDbl(TallaCuadroDeTexto.Text)
        ' VB's And evaluates left to right here, so the TryParse has already filled peso before
        ' peso > 0 is tested.
        Dim VariableImc As Boolean = Double.TryParse(InicialCuadroDeTexto.Text, peso) And peso > 0 And Talla > 0

        If VariableImc Then
            IMCCuadroDeTexto.Text = Math.Round(Convert.ToDouble(CDbl(InicialCuadroDeTexto.Text) / Math.Pow((Talla / 100), 2)), 2)
        Else

            If Talla > 0 Then
                IMCCuadroDeTexto.Text = "0"
            Else
                IMCCuadroDeTexto.Text = "0"

            End If
        End If


        ''COMIENZO CON PESO BAJAR
        Dim PesoDeseado As Double = CDbl(PDeseadoCuadroDeTexto.Text)

        If Double.TryParse(InicialCuadroDeTexto.Text, peso) Then
            ' KG holds the desired weight minus the current weight: 80 current and 70 desired give
            ' (80 - 70) * -1 = -10.
            KGCuadroDeTexto.Text = Math.Round((peso - PesoDeseado), 2) * -1
        End If

        'COMIENZO CON PESO IDEAL
        Dim reccomendado As Double = 0
        ' This TryParse overwrites Talla with the height box value again. With 160 cm, the first
        ' formula gives 160 - 100 - 10/4 = 57.5, and the second gives 160 - 100 - 10/2 = 55.
        If Double.TryParse(TallaCuadroDeTexto.Text, Talla) And Talla > 0 Then
            If sexo = False Then
                'FEMENINO
                reccomendado = Talla - 100 - ((Talla - 150) / 4)
            Else
                'MASCULINO
                reccomendado = Talla - 100 - ((Talla - 150) / 2)
            End If
        End If

        'Correcion del peso ideal

        Dim PesoObesidadCorregido As Double = 0
        If Double.TryParse(InicialCuadroDeTexto.Text, peso) And peso > 0 Then
            ' Adds a quarter of the excess over the recommended weight: 80 kg against 57.5 gives
            ' 22.5 * 0.25 + 57.5 = 63.125.
            PesoObesidadCorregido = (peso - reccomendado) * 0.25 + reccomendado
        End If

    End Sub

    Private Sub TallaCuadroDeTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TallaCuadroDeTexto.TextChanged
        Dim peso As Double = 0
        Dim Talla As Double = 0
        ' Both boxes must parse to positive numbers before an IMC is computed; otherwise IMC shows
        ' "0".
        If Double.TryParse(InicialCuadroDeTexto.Text, peso) And Double.TryParse(TallaCuadroDeTexto.Text, Talla) And peso > 0 And Talla > 0 Then
            IMCCuadroDeTexto.Text = Math.Round(Convert.ToDouble(CDbl(InicialCuadroDeTexto.Text) / Math.Pow((Talla / 100), 2)), 2)
        Else
            If Talla > 0 Then
                IMCCuadroDeTexto.Text = "0"
            Else
                IMCCuadroDeTexto.Text = "0"
            End If
        End If


        'COMIENZO CON PESO IDEAL
        Dim reccomendado As Double = 0
        ' Same height-based recommended weight as in the initial-weight handler, so the two
        ' handlers agree when either box changes.
        If Double.TryParse(TallaCuadroDeTexto.Text, Talla) And Talla > 0 Then
            If sexo = False Then
                'FEMENINO
                reccomendado = Talla - 100 - ((Talla - 150) / 4)
            Else
                'MASCULINO
                reccomendado = Talla - 100 - ((Talla - 150) / 2)
            End If
        End If

        'Correcion del peso ideal

        Dim PesoObesidadCorregido As Double = 0
        If Double.TryParse(InicialCuadroDeTexto.Text, peso) And peso > 0 Then
            PesoObesidadCorregido = (peso - reccomendado) * 0.25 + reccomendado
        End If

    End Sub

    Private Sub PDeseadoCuadroDeTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDeseadoCuadroDeTexto.TextChanged

        'COMIENZO CON PESO BAJAR
        Dim peso As Double = 0
        Dim PesoDeseado As Double = 0
        ' If the initial weight does not parse, peso stays 0, so KG shows the desired weight
        ' itself: with a desired weight of 70, (0 - 70) * -1 = 70.
        Double.TryParse(InicialCuadroDeTexto.Text, peso)

        ' KG is left unchanged when the desired weight text is not a number.
        If Double.TryParse(PDeseadoCuadroDeTexto.Text, PesoDeseado) Then
            KGCuadroDeTexto.Text = Math.Round((peso - PesoDeseado), 2) * -1
        End If
    End Sub
End Class
