' Startup checks for the main form. It picks the QR payment provider, sets the global account and
' provider values, and starts the polling timer. It also checks products, the invoicing token and
' the signing certificate, and runs the start-up sequence for contingency sending and updates.
' Each warning first calls cerrarSplash so the splash form is gone before the MsgBox appears.
' GetPublicIP asks a public web service for the machine's external address.
Imports System.Data.SqlClient
Imports ControlConsumoLib.BD
Imports ControlConsumoLib.VariableGeneral
Imports AxWMPLib
Imports WMPLib

Partial Public Class frmMain
    Inherits Syncfusion.Windows.Forms.MetroForm


    ''' <summary>
    ''' Providers are tried in order: DevolverDataQRbnb, then DevolverDataQRMSC, then
    ''' DevolverDataEconomico. The first that returns True sets gProveedorQR to 1, 2 or 3, and the
    ''' later ones are not queried. The PagaTodo check runs separately, so StartTimer can be reached
    ''' twice.
    ''' </summary>
    Sub VerificarSiManejaQR()
        Dim c As New ControlConsumoLib.clsCredencialesAPI

        If (c.DevolverDataQRbnb(0, "", "", gCobrosQRincluirDelivery, 0)) Then
            ' When gStyleBoliches1 is not 260, the account id is looked up by the name "Cuenta QR"
            ' and the timer starts only if this computer's name equals the configured orders PC.
            ' When it is 260, account 1 is used and the timer starts on any machine.
            If (ConfigToptech.configuration.gStyleBoliches1 <> 260) Then
                Dim cl As New ControlConsumoLib.ctlCuentas()
                gCobrosQR1 = cl.devolverCuentaIdPorNombre("Cuenta QR")
                gProveedorQR = 1

                Dim ctlF As New ControlConsumoLib.ctlConfiguraciones
                If ctlF.devolverPCPedidos() = My.Computer.Name Then
                    StartTimer()
                End If
            Else
                gCobrosQR1 = 1
                gProveedorQR = 1

                StartTimer()

            End If
        Else 'prueba MSC2
            If (c.DevolverDataQRMSC("", "", "", Today, "", "", gCobrosQRincluirDelivery, 0)) Then
                If (ConfigToptech.configuration.gStyleBoliches1 <> 260) Then
                    Dim cl As New ControlConsumoLib.ctlCuentas()
                    gCobrosQR1 = cl.devolverCuentaIdPorNombre("Cuenta QR")
                    gProveedorQR = 2

                    Dim ctlF As New ControlConsumoLib.ctlConfiguraciones
                    If ctlF.devolverPCPedidos() = My.Computer.Name Then
                        StartTimer()

                    End If
                Else
                    gCobrosQR1 = 1
                    gProveedorQR = 2

                    StartTimer()

                End If
            Else
                If (c.DevolverDataEconomico(0, "", "", "", gCobrosQRincluirDelivery)) Then
                    If (ConfigToptech.configuration.gStyleBoliches1 <> 260) Then
                        Dim cl As New ControlConsumoLib.ctlCuentas()
                        gCobrosQR1 = cl.devolverCuentaIdPorNombre("Cuenta QR")
                        gProveedorQR = 3


                        Dim ctlF As New ControlConsumoLib.ctlConfiguraciones
                        If ctlF.devolverPCPedidos() = My.Computer.Name Then
                            StartTimer()
                        End If
                    Else
                        gCobrosQR1 = 1
                        gProveedorQR = 3

                        StartTimer()

                    End If
                End If
            End If
        End If  'fin si se activo

        ' This runs whatever the QR result was, using its own delivery flag and account name.
        If (c.DevolverDataPagotodo(0, "", "", gCobrosPagaTodoincluirDelivery)) Then
            If (ConfigToptech.configuration.gStyleBoliches1 <> 260) Then
                Dim cl As New ControlConsumoLib.ctlCuentas()
                ' The looked-up account id is narrowed to UShort for gCobrosPagaTodo.
                gCobrosPagaTodo = CUShort(cl.devolverCuentaIdPorNombre("PagaTodo"))

                Dim ctlF As New ControlConsumoLib.ctlConfiguraciones
                If ctlF.devolverPCPedidos() = My.Computer.Name Then
                    StartTimer()
                End If
            Else
                gCobrosPagaTodo = 1

                StartTimer()
            End If
        End If  'fin si se activo
    End Sub

    ''' <summary>
    ''' Three checks run in order: products missing SIN data, token validity, and then, only for
    ''' online electronic mode, a test signature that reveals the certificate expiry.
    ''' </summary>
    Sub verificarTokenYfirma()
        Dim dtSinProductos As DataTable = ConsultaVer("count(*)", "Productos", "ActividadSIN is null and borrado=" & armarBolean(0) & " and Habilitado=" & armarBolean(1))
        ' count(*) returns one row, and its first cell is the number of enabled, non-deleted
        ' products with a null ActividadSIN.
        If dtSinProductos.Rows(0).Item(0) > 0 Then
            cerrarSplash()
            MsgBox("Hay " & dtSinProductos.Rows(0).Item(0) & " productos mal configurados, sin datos del SIN. Avise urgente a su administrador")
        End If
        Dim cf As New ControlConsumoLib.clsFactElecConfig
        cf.devolverDatosSiTokenActivo1()

        Dim mDiasVigenciaTocken As Integer
        If (cf.TokenVigencia < Today) Then
            cerrarSplash()
            MsgBox("No hay Token Delegado activo para la factura, Por favor revise la vigencia del token o la fecha de su PC" & vbCr & "NO PODRA FACTURAR!!" & vbCr & "Contacte a su contador")
        Else
            ' DateDiff counts whole days. For example, a token valid until 3 days from today gives
            ' 3 and triggers the warning, while 4 days gives no message.
            mDiasVigenciaTocken = DateDiff("d", Today, cf.TokenVigencia)

            If mDiasVigenciaTocken <= 3 Then
                cerrarSplash()
                MsgBox("Tiene que renovar el Token Delegado para la factura en " & mDiasVigenciaTocken & " días." & vbCr & vbCr & "Contacte a su contador.")
            End If
        End If

        If cf.CodigoModalidad = ControlConsumoLib.clsFactElecConfig.FactModalidades.ELECTRONICA_EN_LINEA Then
            Dim cfea As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo

            ' Crear una instancia de XmlDocument 
            Dim doc As New System.Xml.XmlDocument
            ' Especificar que el documento debe preservar los espacios en blanco
            doc.PreserveWhitespace = True
            ' Crear un elemento raíz y añadirlo al documento 
            Dim root As System.Xml.XmlNode = doc.CreateElement("Test") : doc.AppendChild(root)

            Dim mCertificadoVigenciaHasta As DateTime
            Dim mErr As String = ""
            If cfea.FirmarXML(doc, mErr, mCertificadoVigenciaHasta, False) Then
                ' A date more than ten years back, such as an unset DateTime, is treated as a
                ' signature problem, not as an ordinary expiry.
                If mCertificadoVigenciaHasta < Today.AddYears(-10) Then
                    gEmitirFacturaSiat = 2
                    cerrarSplash()
                    MsgBox("Problema con la firma digital" & vbCr & "NO PODRA FACTURAR!!" & vbCr & "Contacte a su administrador.")
                Else
                    ' Expiring before tomorrow means today or earlier, so it counts as expired.
                    ' Both failure branches set gEmitirFacturaSiat to 2, but the FirmarXML failure
                    ' branch does not.
                    If mCertificadoVigenciaHasta < Today.AddDays(1) Then
                        gEmitirFacturaSiat = 2
                        cerrarSplash()
                        MsgBox("La firma digital esta vencida, Por favor revise la vigencia de la misma o la fecha de su PC" & vbCr & "NO PODRA FACTURAR!!" & vbCr & "Contacte a su administrador.")
                    Else
                        Dim mDiasVigenciaCert As Integer = DateDiff("d", Today, mCertificadoVigenciaHasta)
                        ' The certificate warning window is 7 days, while the token's is 3.
                        If mDiasVigenciaCert <= 7 Then
                            cerrarSplash()
                            MsgBox("Tiene que renovar la firma digital para la factura en " & mDiasVigenciaCert & " días." & vbCr &
                                   "Una vez se venza la firma NO PODRA FACTURAR!!" & vbCr &
                                   "Contacte a su administrador."
                                   )
                        End If
                    End If
                End If
            Else
                cerrarSplash()
                MsgBox("Hay problema con la firma digital, no podra facturar, contacte al administrador." & vbCr & "NO PODRA FACTURAR!!" & vbCr & mErr)
            End If

        End If

    End Sub

    ''' <summary>
    ''' The order matters: TLS setup, database version field test, then, only if an active token is
    ''' found, contingency sending, the version update and the token/signature checks.
    ''' </summary>
    Sub iniLavaseco()
        ' Tls12 is set process-wide before any web request made later in this sequence.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Dim ctlF As New ControlConsumoLib.ctlConfiguraciones
        Dim mversion As Integer = ctlF.devolverVersion()
        TestNewField(mversion)

        Dim cf As New ControlConsumoLib.clsFactElecConfig
        If (cf.devolverDatosSiTokenActivo1()) Then
            Dim mTextoMsgBox As String = ""
            PropiedadesGenerales.checkContigenciaYenviar2(18, Today.AddDays(-7), Now, mTextoMsgBox) 'EMITIR PAQUETE CONTIGENCIAS
            ' Any text returned by the contingency step is shown in a message that closes by
            ' itself.
            If mTextoMsgBox.Length > 0 Then
                MessageTimeOut(mTextoMsgBox, "Contigencias", 4)
            End If

            verificarVersionYactualizar(Nothing)
            verificarTokenYfirma()
        End If
    End Sub

    ''' <summary>
    ''' Setting myFormSplash to Nothing makes later calls do nothing. Exceptions are swallowed so a
    ''' failed close never stops the warning that follows.
    ''' </summary>
    Public Sub cerrarSplash()
        Try
            If myFormSplash Is Nothing Then
            Else
                myFormSplash.Close()
                myFormSplash = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This returns the text the service sends back, or an empty string on any failure, so callers
    ''' must handle "".
    ''' </summary>
    Public Shared Function GetPublicIP() As String
        Try
            Using client As New System.Net.WebClient()
                Return client.DownloadString("https://api.ipify.org")
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
