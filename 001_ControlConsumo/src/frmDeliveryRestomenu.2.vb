' Builds the delivery-orders form and one HTTP request helper. On Load, the form runs the
' QR-provider lookup and turns on TLS 1.2. It then asks clsCredencialesAPI for each platform's
' credentials and removes the tab of any platform whose lookup returns False. It fills the grids
' that remain and starts polling through butStart_Click. The credential fields declared here are
' shared by the Load handler and the grid loaders. CreateSOAPWebRequest returns an unsent,
' bodyless POST whose Authorization header comes from a fresh credentials lookup.
Imports System.IO
Imports System.Net
Imports System.Runtime.Serialization.Json
Imports Google.Apis.Drive.v3.Data
Imports Jose
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports RestSharp
Imports RestSharp.ContentType
Imports Syncfusion.Grid
Imports Syncfusion.GridHelperClasses
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.PdfViewer
Imports Syncfusion.WinForms.DataGrid
Imports Syncfusion.WinForms.DataGrid.Enums
Imports System.ComponentModel
Imports ControlConsumoLib

Partial Public Class frmDeliveryRestomenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slot-1 credentials. Form1_Load passes ClientIDrestomenu, keyRestaurantTapeke, PatioRemoteID1
    ''' and keyRestaurantPatio to the lookups, and the length of ClientIDrestomenu later decides
    ''' whether cargarGrilla runs.
    ''' </summary>
    Private PeYaClienteID1 As String
    Private StoreID1 As Long
    Private ClientIDrestomenu As String
    Private ClientSecretRestomenu As String
    Private keyRestaurantTapeke As String
    Private PatioRemoteID1 As String
    Private keyRestaurantPatio As String
    ' The other PedidosYa (up to 3) and Patio (up to 4) slots beside slot 1 above.
    Dim PedidosYaNombre1, PedidosYaNombre2, PedidosYaNombre3 As String
    Dim PeYaClienteID2 As String = ""
    Dim PeYaClienteID3 As String = ""
    Dim PeYaRemoteID1 As String = ""
    Dim PeYaRemoteID2 As String = ""
    Dim PeYaRemoteID3 As String = ""
    Dim StoreID2, StoreID3 As Long
    Dim peYaId1, peYaId2, peYaId3 As Integer
    Dim UserName, Password, Environment As String

    Dim PatioRemoteID2 As String = ""
    Dim PatioRemoteID3 As String = ""
    Dim PatioRemoteID4 As String = ""
    Dim Patio1nombre, Patio2nombre, Patio3nombre, Patio4nombre As String
    Dim _PatioAPI As Boolean

    Dim descripcion As String = ""
    ReadOnly plataformaRestomenu As Integer

    Dim filterManager As DgvFilterPopup.DgvFilterManager
    Public _soloImprimir As Boolean
    Dim TamanoEsProd As Boolean
    Dim _incluirDelivery As Boolean
    Dim _DatosBancarios As String
    Private ReadOnly ctlImp As ControlConsumoLib.ctlImpresoras
    Dim _PuedeAsignarMotosPropias As Boolean
    ''' <summary>
    ''' Form1_Load clears this as its last step, after every grid has been loaded.
    ''' </summary>
    Private loading1 As Boolean

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each provider code 1, 2 or 3 calls a different lookup, and all three pass
        ' _incluirDelivery. Any other code makes no QR call.
        If VariableGeneral.gProveedorQR = 1 Then
            Dim obQR = New ControlConsumoLib.clsCredencialesAPI
            obQR.DevolverDataQRbnb(0, "", "", _incluirDelivery, 0)
        ElseIf VariableGeneral.gProveedorQR = 2 Then
            Dim o = New ControlConsumoLib.clsCredencialesAPI
            o.DevolverDataQRMSC("", "", "", Date.Today(), "", "", _incluirDelivery, 0)
        ElseIf VariableGeneral.gProveedorQR = 3 Then
            Dim o = New ControlConsumoLib.clsCredencialesAPI
            o.DevolverDataEconomico(0, "", "", "", _incluirDelivery)
        End If
        Try
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        CheckForIllegalCrossThreadCalls = False
        CheckForIllegalCrossThreadCalls = False
        CheckForIllegalCrossThreadCalls = False

        MyBase.BackColor = PropiedadesGenerales.ColorFondo
        Me.txtPedido.BackColor = PropiedadesGenerales.ColorFondo
        Me.txtPedidosYA.BackColor = PropiedadesGenerales.ColorFondo
        Me.txtPatio.BackColor = PropiedadesGenerales.ColorFondo
        dtpDesdeDate.Value = (Today).AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)


        If VariableGeneral.gPedidosYa = False Then
            Me.chbAceptarAutoa.Visible = False
            Me.tabControlMain.TabPages.Remove(tabPedidosYA)
            Me.butCheckProds.Visible = False
        End If

        ' Starts True, and any credential lookup below that returns True clears it. If all three
        ' return False, it stays True and TimerRestomenu is stopped.
        Dim vienerestomenu As Boolean = True

        Dim c1 = New ControlConsumoLib.clsCredencialesAPI
        ' A True result keeps the tab, and False removes it. For example, if the Tapeke lookup
        ' alone fails, only tbTApeke is removed, and the timer keeps running because the other
        ' lookups cleared vienerestomenu.
        If c1.DevolverDataRestomenu(ClientIDrestomenu, ClientSecretRestomenu, "", TamanoEsProd, _DatosBancarios, VariableGeneral.gQuestTag) = True Then
            vienerestomenu = False
        Else
            Me.tabControlMain.TabPages.Remove(tabRestomenu)
        End If

        If c1.DevolverDataTapeke(keyRestaurantTapeke, "") = True Then
            cargarGrillaTapeke()
            vienerestomenu = False
        Else
            Me.tabControlMain.TabPages.Remove(tbTApeke)
        End If

        If c1.DevolverDataPatio(PatioRemoteID1, keyRestaurantPatio) = True Then
            cargarGrillaPatio()
            vienerestomenu = False
        Else
            Me.tabControlMain.TabPages.Remove(TabPatio)
        End If

        If vienerestomenu = True Then
            TimerRestomenu.Stop()
            TimerRestomenu.Enabled = False
        End If


        If ConfigRennelor.configuration.gStyleBoliches1 = 260 Then
            butAdmin.Visible = True
            butComparar.Visible = True
        Else
            butAdmin.Visible = False
            butComparar.Visible = False

        End If
        ' Replaces the closing-hour start set earlier, so the filter always opens at 08:00 today.
        dtpDesdeDate.Value = Today.AddHours(8)

        If _soloImprimir = True Then
            lblImpresora.Visible = True
            ' Printer fallback order: the account printer first, then the invoice printer, then
            ' the default printer. If all three are empty, the label shows "No Impresora".
            Dim impresoran = ctlImp.devolverImpresoraCuentaFisico()
            If impresoran = "" Then
                impresoran = ctlImp.DevolverImprimirFacturaFisico()
            End If
            If impresoran = "" Then
                impresoran = ctlImp.DevolverImpresora()
            End If
            If impresoran <> "" Then
                lblImpresora.Text = impresoran
            Else
                lblImpresora.Text = "No Impresora"
            End If
        End If

        If ConfigRennelor.configuration.gStyleBoliches1 = 260 Then
            Dim a53 As New ControlConsumoLib.ctlConfiguraciones
            Dim version53 As Integer = a53.devolverVersion()
            Me.Text = Me.Text & " - " & String.Format("Version {0}", My.Application.Info.Version.ToString()) & " - " & version53
        End If

        filterManager = New DgvFilterPopup.DgvFilterManager(dgvPedidos)
        filterManager.ActivateAllFilters(False)

        ' The motorbike-request button is shown only when gQuestTag is non-empty. NZ turns a null
        ' first cell into False before CBool is applied.
        If VariableGeneral.gQuestTag.Length = 0 Then
            butPedirMoto.Visible = False
        Else
            butPedirMoto.Visible = True
            _PuedeAsignarMotosPropias = CBool(ControlConsumoLib.VariableGeneral.NZ(ControlConsumoLib.BD.ConsultaVer("PuedeAsignarMotosPropias", "CredencialesRestomenu").Rows(0)(0), False))
        End If

        If ClientIDrestomenu.Length > 0 Then
            Me.cargarGrilla()
        End If
        If VariableGeneral.gPedidosYa = True And 260 = ConfigRennelor.configuration.gStyleBoliches1 Then
            iniciarPedidosYa(0, StoreID1, PeYaClienteID1)
            cargarGrillaPedidosYA()
        ElseIf VariableGeneral.gPedidosYa = True Then
            cargarGrillaPedidosYA()
        End If

        ' These four style codes force automatic acceptance on and lock the checkbox so the user
        ' can't turn it off.
        If ConfigRennelor.configuration.gStyleBoliches1 = 156 Or ConfigRennelor.configuration.gStyleBoliches1 = 492 Or ConfigRennelor.configuration.gStyleBoliches1 = 389 Or ConfigRennelor.configuration.gStyleBoliches1 = 268 Then
            Me.chbAceptarAutoa.Checked = True
            Me.chbAceptarAutoa.Enabled = False
        End If

        Try
            ' TLS 1.2 is set a second time here, and any exception is ignored.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Catch ex As Exception

        End Try

        cargarGrillaPedidosYA()
        loading1 = False
        butStop.Enabled = False

        ' Polling starts on its own unless SoyComputadoraRennelor returns True.
        If PropiedadesGenerales.SoyComputadoraRennelor() = False Then
            ' Calls the Start handler directly with Load's sender and args, so polling begins
            ' without a click. butStop was already disabled just above.
            butStart_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Builds the order-pop request but does not send it. The caller must call GetResponse and read
    ''' the XML reply.
    ''' </summary>
    Public Function CreateSOAPWebRequest() As HttpWebRequest
        Dim ClientSecret As String = ""
        Dim c1 = New ControlConsumoLib.clsCredencialesAPI
        ' ClientSecret goes in as an empty string. Whatever it holds after this call becomes the
        ' header value below.
        c1.DevolverDataRestomenu("", ClientSecret, "", TamanoEsProd, _DatosBancarios, VariableGeneral.gQuestTag)

        Dim request As HttpWebRequest = CType(HttpWebRequest.Create("https://pos.globalfoodsoft.com/pos/order/pop"), HttpWebRequest)
        ' The single-string Add form splits the text at the colon into the header name and value.
        request.Headers.Add("Authorization: " + ClientSecret)

        request.Headers.Add("Glf-Api-Version: 2")
        request.ContentType = "text/xml;charset=""utf-8"""
        ' A zero length means no body is expected, so GetResponse can be called straight away.
        ' Writing any bytes to the request stream would break the declared length.
        request.ContentLength = 0
        request.Accept = "application/xml"
        request.Method = "POST"
        Return request
    End Function


End Class
