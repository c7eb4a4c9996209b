' Shows a payment QR for an amount and lets the operator check, print or send it by WhatsApp. The
' QR is either a fixed image chosen by shift or one requested from the configured provider through
' clsQRmain, and Load decides which. When it is requested, the QR id, file name and generado flag
' left in fields drive the later verify, print and send handlers. A pole display form found at
' load mirrors the image until this form closes. The outcome stays in _estado, where 2 means paid,
' for whoever opened the form.
Imports ControlConsumoLib
Public Class frmQRmostrar
    Public _VisitaID As Integer = 0
    ''' <summary>
    ''' Holds the codes the verify handler reports: 1 not paid, 2 paid, 3 expired. The Pagado button
    ''' and an already-paid record also set 2 before closing.
    ''' </summary>
    Public _estado As Integer = 0
    ''' <summary>
    ''' Handed to getQR, then reused by the status check, the Cloudinary upload and the WhatsApp
    ''' send.
    ''' </summary>
    Dim _qrID As String = ""
    Dim _nombreArchivo As String = ""
    ''' <summary>
    ''' True once a QR request returned no error message. The WhatsApp and print handlers generate
    ''' first while it is False.
    ''' </summary>
    Dim generado As Boolean = False
    Dim frmPole As frmPoleDisplay
    ''' <summary>
    ''' Only filled for provider 3. A fresh token is fetched before each request and is also passed
    ''' to status checks.
    ''' </summary>
    Dim tokenEconomico As String = ""
    Private Sub butgenerar_Click(sender As Object, e As EventArgs) Handles butgenerar.Click
        GenerarQR(VariableGeneral.gProveedorQR)
    End Sub
    ''' <summary>
    ''' Returns False and shows the message when getQR reports one through mensajer, so an empty
    ''' message counts as success. Provider 3 first fetches a token into tokenEconomico.
    ''' </summary>
    Public Function GenerarQR(proveedor As Integer) As Boolean
        If proveedor = 3 Then
            Dim mensaj As String = ""
            Dim tokenE As New clsQReconomico
            If Not tokenE.getToken(mensaj, tokenEconomico) Then
                MsgBox(mensaj)
            End If
        End If
        Dim qr As New clsQRmain
        Dim mensajer As String = ""
        qr.getQR(txtMonto.Text, Me._VisitaID, 0, PictureBox1.BackgroundImage, _qrID, _nombreArchivo, mensajer, True, proveedor, tokenEconomico)
        generado = True
        If mensajer.Length > 0 Then
            generado = False
            MsgBox(mensajer)
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub butVerificar_Click(sender As Object, e As EventArgs) Handles butVerificar.Click
        Try
            Dim qr As New clsQRmain
            Dim mensajer As String = ""
            ' Quotes in the id are doubled so it stays inside the quoted literal. A stored estado
            ' of 2 closes the form at once without asking the provider.
            Dim dtq = BD.ConsultaVer("estado,proveedor", "CobrosQR", "qrID='" + Replace(_qrID, "'", "''") + "'")
            If dtq.Rows(0)(0) = 2 Then
                MsgBox("Ya esta pagado")
                Me._estado = 2
                Me.Close()
                Exit Sub
            End If
            ' Uses the provider stored with the charge rather than the current setting, so a QR
            ' made before a settings change is checked against its own provider. geStatus updates
            ' _estado.
            qr.geStatus(_qrID, _nombreArchivo, Me._estado, mensajer, txtMonto.Text, dtq.Rows(0)("proveedor"), tokenEconomico)
            If mensajer.Length > 0 Then
                MsgBox(mensajer)
            Else
                If Me._estado = 1 Then
                    MsgBox("No pagado")
                ElseIf Me._estado = 2 Then
                    MsgBox("Pagado")
                    Me.Close()
                ElseIf Me._estado = 3 Then
                    MsgBox("Expirado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub butEnviarWhatsapp_Click(sender As Object, e As EventArgs) Handles butEnviarWhatsapp.Click
        If Not generado Then
            If Not GenerarQR(VariableGeneral.gProveedorQR) Then
                Exit Sub
            End If
        End If
        Dim telefono As String = InputBox("Escribir telefono")
        Dim dtdat As DataTable
        ' Each provider keeps the IncluirDelivery flag in its own credentials table. Any other
        ' provider value sends nothing, and so does a table with no rows.
        If VariableGeneral.gProveedorQR = 1 Then
            dtdat = BD.ConsultaVer("IncluirDelivery", "CredencialesQR")
        ElseIf VariableGeneral.gProveedorQR = 2 Then
            dtdat = BD.ConsultaVer("IncluirDelivery", "CredencialesMSC")
        ElseIf VariableGeneral.gProveedorQR = 3 Then
            dtdat = BD.ConsultaVer("IncluirDelivery", "CredencialesEconomico")
        Else
            Exit Sub
        End If
        If dtdat.Rows.Count > 0 Then
            Dim up As New ControlConsumoLib.clsUploadFilesCloudinary
            up.UploadQRToCloudinary("QR_Cobro.jpg", Me._nombreArchivo)
            Try
                ' The Using block disposes the image so the file is not left locked. A failure to
                ' load or copy only skips the clipboard step.
                Using img As Image = Image.FromFile(Application.StartupPath & "\QR_Cobro.jpg")
                    Clipboard.Clear()
                    Clipboard.SetImage(img)
                End Using
            Catch ex As Exception
            End Try
            PropiedadesGenerales.enviarWhatsappCobroQR("", telefono, Me._nombreArchivo, dtdat.Rows(0)("IncluirDelivery"), "")
        End If
    End Sub
    Private Sub frmQRmostrar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim icono As Icon = Me.Icon
        PropiedadesGenerales.setIcon(icono)
        Me.Icon = icono
        Try
            ' This setting is process-wide, so later HTTPS calls negotiate TLS 1.2.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try



        ' Static mode applies when QRam.jpg exists and gCobrosQR1 is above zero. It shows QRam
        ' when getultimoTurnoAm is true and QRpm otherwise, and leaves only the Pagado button to
        ' end the charge.
        If IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QRam.jpg")) And VariableGeneral.gCobrosQR1 > 0 Then
            Dim tur As New clsTurnos
            If tur.getultimoTurnoAm() Then
                PictureBox1.BackgroundImage = Image.FromFile(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QRam.jpg"))
            Else
                PictureBox1.BackgroundImage = Image.FromFile(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QRpm.jpg"))
            End If
            butVerificar.Visible = False
            butEnviarWhatsapp.Visible = False
            butgenerar.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            Label5.Visible = False
            Label6.Visible = False
            butPagado.Visible = True
        Else


            Dim numform As Integer = My.Application.OpenForms.Count - 1
            ' Walks the open forms backwards, so if several are named frmPoleDisplay the one at
            ' the lowest index is kept.
            For i As Integer = numform To 0 Step -1
                If My.Application.OpenForms.Item(i).Name = "frmPoleDisplay" Then
                    frmPole = My.Application.OpenForms.Item(i)
                End If
            Next
            ' Automatic generation needs an amount above zero already in txtMonto at load;
            ' otherwise the operator types it and uses butgenerar. For example, 25 generates a QR,
            ' locks the box and hides butgenerar, even when the request returns an error.
            If txtMonto.Text <> "" Then
                If CDbl(txtMonto.Text) > 0 Then
                    Dim msjc As String = ""
                    Dim qr As New clsQRmain
                    If VariableGeneral.gProveedorQR = 3 Then
                        Dim mensaj As String = ""
                        Dim tokenE As New clsQReconomico
                        If Not tokenE.getToken(mensaj, tokenEconomico) Then
                            MsgBox(mensaj)
                        End If
                    End If
                    qr.getQR(CDbl(txtMonto.Text), Me._VisitaID, 0, PictureBox1.BackgroundImage, Me._qrID, Me._nombreArchivo, msjc, True, VariableGeneral.gProveedorQR, tokenEconomico)
                    generado = True
                    If msjc.Length > 0 Then
                        generado = False
                        MsgBox(msjc)
                    End If
                    txtMonto.ReadOnly = True
                    butgenerar.Visible = False

                    If Not frmPole Is Nothing Then
                        frmPole.pbQR.Visible = True
                        frmPole.pbQR.BackgroundImage = PictureBox1.BackgroundImage
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub butImprimir_Click(sender As Object, e As EventArgs) Handles butImprimir.Click
        ' In static mode the fixed image is printed as is and no request is made.
        If Not generado And Not IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QRam.jpg")) Then
            If Not GenerarQR(VariableGeneral.gProveedorQR) Then
                Exit Sub
            End If
        End If

        Dim impresora_nombre As String
        Dim p As PrinterClass
        Dim ctlimp As New ctlImpresoras
        ' The printer falls back from the physical invoice printer to the physical account
        ' printer, then to the default one.
        impresora_nombre = ctlimp.DevolverImprimirFacturaFisico
        If impresora_nombre = "" Then
            impresora_nombre = ctlimp.devolverImpresoraCuentaFisico
        End If
        If impresora_nombre = "" Then
            impresora_nombre = ctlimp.DevolverImpresora
        End If
        Dim impresora_ok As Boolean = False
        ' impresora_ok comes back False when the printer cannot be opened, and printing stops with
        ' a message.
        p = New PrinterClass(My.Application.Info.DirectoryPath, impresora_nombre, impresora_ok, "QR", False)
        If Not impresora_ok Then
            MsgBox("No puedo encontrar la impresora " + impresora_nombre)
            Return
        End If
        With p
            .AlignLeft()
            .NormalFont()
            .PrintQR(PictureBox1.BackgroundImage)
            .AlignCenter()
            .WriteLine("Monto:" + txtMonto.Text + " Bs.")
            .CutPaper()
            .EndDoc()
        End With
    End Sub

    Private Sub frmQRmostrar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Hides the mirrored QR on the pole display and reloads its image from obj1 in the startup
        ' folder.
        If Not frmPole Is Nothing Then
            frmPole.pbQR.Visible = False
            frmPole.pbQR.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "obj1"))
        End If

    End Sub

    Private Sub butPagado_Click(sender As Object, e As EventArgs) Handles butPagado.Click
        ' Manual confirmation used in static mode, where there is no provider status to check.
        Me._estado = 2
        Me.Close()
    End Sub
End Class
