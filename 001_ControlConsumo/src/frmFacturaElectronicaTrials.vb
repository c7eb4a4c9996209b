' Drives an electronic invoicing library by hand from a Windows form: most buttons call one
' ControlConsumoLib service and show its outcome in a message box, while Button18 and Button21
' chain many calls into long unattended runs. Form fields keep the CUIS, CUFD, CUFD control code,
' CUF and document sector between clicks, so a later step such as sending reuses codes fetched by
' an earlier one. Invoice files live under the relative Xml folder, where they are created,
' compressed with GZIP, hashed with SHA-256 and sent. The batch runs alternate the point of sale
' between 0 and 1 through BD.ConsultaModificar calls and clear the cached codes next to each
' switch.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports System.Xml.Schema
Imports ControlConsumoLib

Public Class frmFacturaElectronicaTrials
    ''' <summary>
    ''' Cached CUFD; butGenerar fetches a new one only while this is empty, and the batch runs clear
    ''' it to empty next to their BD.ConsultaModificar calls.
    ''' </summary>
    Dim codigoCUFD As String = ""
    ''' <summary>
    ''' Cached CUIS with the same empty-means-fetch rule in butGenerar; EventoFueraLinea and
    ''' generarEnviarMEmoria fetch it on every call whatever it holds.
    ''' </summary>
    Dim codigoCUIS As String = ""
    ''' <summary>
    ''' Last CUF generated by any handler; generarEnviarMEmoria also copies it to its ByRef output
    ''' so Button21 can annul and revert that exact invoice.
    ''' </summary>
    Dim codigoCUF As String = ""
    ''' <summary>
    ''' Control code filled by the CUFD fetch; every GenerarCUF call in this form passes it as the
    ''' last argument, so each CUF depends on whichever CUFD was fetched last.
    ''' </summary>
    Dim CodigoControlCUFD As String = ""
    ''' <summary>
    ''' Shared configuration for the single-step handlers; Load calls devolverDatosSiTokenActivo1 on
    ''' it once, so handlers that skip that call read the values loaded at start-up.
    ''' </summary>
    Private ReadOnly clsElec As New ControlConsumoLib.clsFactElecConfig
    ''' <summary>
    ''' Starts at 0 and is set only by the sector loops of Button18 and Button21 (1, 35, 8 or 14
    ''' from the checked boxes), so single-step handlers pass whatever the last batch run left, or 0
    ''' if none has run.
    ''' </summary>
    Private codigoDocumentoSector As Integer
    ''' <summary>
    ''' Base file name for Xml\Factura.xml, its compressed Xml\Factura.xml.zip and the signed copy
    ''' Xml\FacturaSigned.xml, all relative to the current directory.
    ''' </summary>
    Private ReadOnly nombre As String = "Factura"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Uses the form's sector and modality values as they stand; with no batch run yet, the
        ' sector passed is 0. The check result is shown as returned.
        Dim clsCompraventa As New ControlConsumoLib.clsFactElecSectorCompraVenta(clsElec.CodigoAmbiente, codigoDocumentoSector, clsElec.CodigoModalidad)
        MsgBox(clsCompraventa.verificarComunicacion(""))
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Stops before any service call when the token check fails; on either outcome of
        ' ObtenerCUIS the message box shows whatever codigoCUIS holds after the call.
        If clsElec.devolverDatosSiTokenActivo1 = False Then Exit Sub
        Dim clsCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
        If clsCodigos.ObtenerCUIS(codigoCUIS, clsElec.CodigoPuntoVenta) Then
            MsgBox(codigoCUIS)
        Else
            MsgBox(codigoCUIS)
            Exit Sub
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim clsCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
        ' Now, 0, False, False is the argument set used by every single CUFD fetch in this form;
        ' only the repeated fetches in Button21 pass a date five days ahead with both flags True.
        ' The message appears only on success.
        If clsCodigos.ObtenerCUFD(codigoCUFD, CodigoControlCUFD, Now, 0, False, False) Then
            MsgBox(codigoCUFD)

        End If


    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Dim msg As String = ""
        Dim clsCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
        Dim res As String = ""
        ' The typed NIT goes straight to verificarNIT1, and cancelling the input box passes an
        ' empty string; on failure res carries the text shown to the user.
        If clsCodigos.verificarNIT1(InputBox("q nit?", "", ""), res) Then
            MsgBox("valido")
        Else
            MsgBox(res)
        End If

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim msg As String = ""
        Dim clsDatos As New ControlConsumoLib.clsFacElecSyncDatos(clsElec.CodigoAmbiente)
        ' checkFechaHora returns a number and only 1 counts as agreement; any other value is
        ' reported as a date/time difference.
        If clsDatos.checkFechaHora("") = 1 Then
            MsgBox("valido")
        Else
            MsgBox("hay diferencias entre la fecha/hora")
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim msg As String = ""
        Dim clsDatos As New ControlConsumoLib.clsFacElecSyncDatos(clsElec.CodigoAmbiente)
        ' On success the product homologation form opens non-modally, so this form stays usable;
        ' this button passes False where the full sync run in Button21 passes True.
        If clsDatos.SyncCodigoProductos(False) Then
            Dim frm As New frmHomologacionProductos
            frm.Show()

        Else
            MsgBox("no valido")
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim msg As String = ""
        Dim clsDatos As New ControlConsumoLib.clsFacElecSyncDatos(clsElec.CodigoAmbiente)
        If clsDatos.SyncLeyes(False) Then
            MsgBox("valido")
        Else
            MsgBox("no valido")
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim msg As String = ""
        Dim clsDatos As New ControlConsumoLib.clsFacElecSyncDatos(clsElec.CodigoAmbiente)
        ' SyncActvividadDocumentoSectores takes no flag, unlike the other sync calls made by these
        ' buttons.
        If clsDatos.SyncActvividadDocumentoSectores() Then
            MsgBox("valido")
        Else
            MsgBox("no valido")
        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim msg As String = ""
        Dim clsDatos As New ControlConsumoLib.clsFacElecSyncDatos(clsElec.CodigoAmbiente)
        If clsDatos.SyncActividades(False) Then
            MsgBox("valido")
        Else
            MsgBox("no valido")
        End If

    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim msg As String = ""
        Dim clsDatos As New ControlConsumoLib.clsFacElecSyncDatos(clsElec.CodigoAmbiente)
        If clsDatos.SyncUnidadMedida(False) Then
            MsgBox("valido")
        Else
            MsgBox("no valido")
        End If
    End Sub


    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim xmlDoc As New XmlDocument
        ' The XML comes from the relative Xml folder, while the schema file is looked up in the
        ' current directory itself and registered under the namespace
        ' facturaComputarizadaCompraVenta.
        xmlDoc.Load("Xml\" & nombre & ".xml")
        xmlDoc.Schemas.Add("facturaComputarizadaCompraVenta", "facturaComputarizadaCompraVenta.xsd")
        Dim eventHandler As ValidationEventHandler =
            New ValidationEventHandler(AddressOf ValidationEventHandler)
        ' Passing a handler makes XmlDocument.Validate report each schema error or warning to
        ' ValidationEventHandler instead of throwing, so several problems can appear as separate
        ' message boxes in one click.
        xmlDoc.Validate(eventHandler)


    End Sub
    ''' <summary>
    ''' Shows one message box per reported issue, prefixed with its severity; Select Case covers
    ''' only Error and Warning, so no other severity is shown.
    ''' </summary>
    Private Sub ValidationEventHandler(ByVal sender As Object,
        ByVal e As System.Xml.Schema.ValidationEventArgs)

        Select Case e.Severity
            Case System.Xml.Schema.XmlSeverityType.Error
                MsgBox("Error: " & e.Message)
            Case System.Xml.Schema.XmlSeverityType.Warning

                MsgBox("Warning: " & e.Message)
        End Select

    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Try
            Dim srcFile As New FileInfo("Xml\" & nombre & ".xml")
            Dim clsAlg As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo
            If clsAlg.CompressGZIP(srcFile) Then
                MessageBox.Show(IO.Path.GetFileNameWithoutExtension(srcFile.FullName) & " File Zip successfully")

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim clsAlg As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo
        ' Hashes the bytes of the compressed file rather than the XML, the same input butGenerar
        ' hands to reception; the file must exist from an earlier compression, otherwise
        ' ReadAllBytes throws.
        Dim bytesArchivo() As Byte = IO.File.ReadAllBytes("Xml\" & nombre & ".xml.zip")

        Dim hash As String = clsAlg.getAlgoritmoHashSHA256(bytesArchivo)

        MsgBox(hash)
    End Sub

    ''' <summary>
    ''' Builds and sends one invoice through files on disk: token check, CUIS and CUFD only when the
    ''' cached fields are empty, CUF, XML creation, GZIP of Xml\Factura.xml, SHA-256 of the
    ''' compressed bytes, then reception. Unlike generarEnviarMEmoria it reuses cached codes across
    ''' clicks and uses literal values for the CUF inputs and buyer data.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles butGenerar.Click

        ' Captured once so the CUF, the XML and the reception call all carry the same emission
        ' time.
        Dim dtFechaHora As Date = Now

        Dim clsCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
        If clsElec.devolverDatosSiTokenActivo1() = False Then Exit Sub

        If codigoCUIS.Length = 0 Then
            clsCodigos.ObtenerCUIS(codigoCUIS, clsElec.CodigoPuntoVenta)
        End If

        If codigoCUFD.Length = 0 Then

            clsCodigos.ObtenerCUFD(codigoCUFD, CodigoControlCUFD, Now, 0, False, False)

        End If
        Dim nroFactura As Integer = 1
        Dim clsAlgoritmo As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo
        ' The CUF inputs here are literal numbers rather than the clsElec values that
        ' generarEnviarMEmoria reads.
        codigoCUF = clsAlgoritmo.GenerarCUF(225922026, dtFechaHora, 0, 2, nroFactura, 1, 1, 1, 0, CodigoControlCUFD)

        Dim xml As New ControlConsumoLib.clsCreateXMLFactura
        Dim longitudAutofactura As Integer = 30
        Dim msgErr As String = ""
        ' The stream handed to the creation call is a fresh MemoryStream that nothing reads
        ' afterwards; the following steps work from Xml\Factura.xml on disk.
        xml.crearXMLcompraVentaComputarizada(codigoDocumentoSector, clsElec.CodigoModalidad, New MemoryStream, "", codigoCUF, codigoCUFD, clsElec.codigoSucursal, 225922026,
                                                dtFechaHora, "Rennelor srl", "12345", "", 25, 0, 1, 13, longitudAutofactura, Nothing, 0, False, clsElec.CodigoPuntoVenta, "", 0, "", 0, 1, False, "", True,
                                                msgErr, False)
        ' Creation problems are only shown; the flow still goes on to compress and send.
        If msgErr.Length > 0 Then
            MsgBox(msgErr)
        End If


        Dim descomprimir As New IO.FileInfo("Xml\" & nombre & ".xml")
        ' After the token check, a failed compression is the only early exit of this handler.
        If clsAlgoritmo.CompressGZIP(descomprimir) Then
        Else
            MsgBox("no comprimio")
            Exit Sub
        End If
        'sacar hash
        Dim bytesArchivo() As Byte = IO.File.ReadAllBytes("Xml\" & nombre & ".xml.zip")

        Dim hash As String = clsAlgoritmo.getAlgoritmoHashSHA256(bytesArchivo)
        Dim clsCompraVenta As New ControlConsumoLib.clsFactElecSectorCompraVenta(clsElec.CodigoAmbiente, codigoDocumentoSector, clsElec.CodigoModalidad)
        Dim cantidadFacturasEnPaquete As Integer = 1
        Dim msgError As String = ""


        ' The reception result and msgError are not examined, so the click ends the same way
        ' whether or not the invoice was accepted.
        clsCompraVenta.RecepcionFactura1(1, codigoCUFD, codigoCUIS, cantidadFacturasEnPaquete, codigoDocumentoSector, bytesArchivo, hash, dtFechaHora, 0, msgError, "")


    End Sub
    ''' <summary>
    ''' For each checked sector box, runs EventoFueraLinea for event reasons 1 to 7 on both
    ''' point-of-sale values and then repeats reason 2 many times. Before each run the codes are
    ''' cleared and BD.ConsultaModificar is called with codigoPuntoVenta=0 or =1 on
    ''' FactElectConfiguracion and, for most runs, with Final=inicio where final is null on
    ''' FactElectFueraLinea. Runs after a codigoPuntoVenta=1 call pass son500 True; runs after
    ''' codigoPuntoVenta=0 pass False. Answering Yes raises the repeat count.
    ''' </summary>
    Private Sub fueraLineaEnivar_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim esCompleto As Boolean = False
        Dim cantVeces As Integer = 0
        Dim res As MsgBoxResult = MsgBox("Completo, todas las pruebas como para una nueva certificacion? ", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, " Completo ")
        If res = MsgBoxResult.Yes Then
            esCompleto = True

        End If

        ' z runs 0 to 4 but only 0 to 3 have a Case, so z = 4 leaves the sector at 0 and is
        ' skipped, just like an unchecked box.
        For z As Integer = 0 To 4
            ' The configuration id is forced to 1 on every pass; EventoFueraLinea reads it for the
            ' amount lookup.
            ControlConsumoLib.VariableGeneral.gConfiguracionID = 1
            codigoDocumentoSector = 0
            Select Case z
                Case 0
                    If Me.chbSectorCompraVenta.Checked = True Then

                        codigoDocumentoSector = 1
                    End If
                Case 1
                    If Me.chbSectorBon.Checked = True Then
                        codigoDocumentoSector = 35
                    End If
                Case 2
                    If Me.chbSectorTasaCEro.Checked = True Then
                        codigoDocumentoSector = 8
                    End If
                Case 3
                    If Me.chbSectorICE.Checked = True Then
                        codigoDocumentoSector = 14
                    End If

            End Select

            If codigoDocumentoSector = 0 Then
                Continue For
            End If
            If clsElec.devolverDatosSiTokenActivo1 Then
                ' All four sector branches below assign the same values; nit is later passed as
                ' the cafc argument of the reason 5 to 7 runs, and tipoDocumentoSector becomes the
                ' first invoice number of every run.
                Dim nit As String = "101262929E79E"
                Dim tipoDocumentoSector As Integer = 1
                If Me.codigoDocumentoSector = 1 Then
                    nit = "101262929E79E"
                    tipoDocumentoSector = 1


                ElseIf codigoDocumentoSector = 35 Then
                    nit = "101262929E79E"
                    tipoDocumentoSector = 1
                ElseIf codigoDocumentoSector = 8 Then
                    nit = "101262929E79E"
                    tipoDocumentoSector = 1
                ElseIf codigoDocumentoSector = 14 Then
                    nit = "101262929E79E"
                    tipoDocumentoSector = 1
                End If

                'cuis p0
                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
                ' First argument is the starting invoice number; reason 1 on point of sale 0 sends
                ' a single invoice because son500 is False.
                EventoFueraLinea(tipoDocumentoSector, 1, True, False)
                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")


                ' The FactElectFueraLinea call with Final=inicio precedes most runs from here on;
                ' the first run above goes without it.
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                EventoFueraLinea(tipoDocumentoSector, 1, True, True)
                'p2

                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                EventoFueraLinea(tipoDocumentoSector, 2, True, True)


                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")
                EventoFueraLinea(tipoDocumentoSector, 2, True, False)
                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                EventoFueraLinea(tipoDocumentoSector, 3, True, True)
                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
                EventoFueraLinea(tipoDocumentoSector, 3, True, False)

                codigoCUIS = ""
                codigoCUFD = ""

                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")

                EventoFueraLinea(tipoDocumentoSector, 4, True, True)

                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")

                EventoFueraLinea(tipoDocumentoSector, 4, True, False)

                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
                ' From reason 5 on, nit is passed as the optional cafc, which EventoFueraLinea
                ' forwards to the contingency, to every invoice XML and to both package calls.
                EventoFueraLinea(tipoDocumentoSector, 5, True, False, nit)
                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")

                EventoFueraLinea(tipoDocumentoSector, 5, True, True, nit)
                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")
                EventoFueraLinea(tipoDocumentoSector, 6, True, True, nit)

                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")


                EventoFueraLinea(tipoDocumentoSector, 6, True, False, nit)
                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                EventoFueraLinea(tipoDocumentoSector, 7, True, True, nit)

                codigoCUIS = ""
                codigoCUFD = ""
                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                EventoFueraLinea(tipoDocumentoSector, 7, True, False, nit)
                codigoCUIS = ""
                codigoCUFD = ""

                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                ' Yes gives 70 and No gives 4; the loops below are inclusive, so each sends reason
                ' 2 with a single invoice 71 or 5 times, first after the codigoPuntoVenta=1 call
                ' and then after codigoPuntoVenta=0.
                If esCompleto Then
                    cantVeces = 70
                Else
                    cantVeces = 4
                End If
                ' esTest False makes each package go through reception and validation once instead
                ' of eleven times; the title shows the iteration number as progress.
                For i As Integer = 0 To cantVeces
                    EventoFueraLinea(tipoDocumentoSector, 2, False, False)
                    Me.Text = i

                Next

                codigoCUIS = ""
                codigoCUFD = ""


                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
                BD.ConsultaModificar("FactElectFueraLinea", "Final=inicio", "final is null")

                For i As Integer = 0 To cantVeces
                    EventoFueraLinea(tipoDocumentoSector, 2, False, False)
                    Me.Text = i

                Next

            End If

        Next

        MsgBox("done")

    End Sub
    ''' <summary>
    ''' Runs one offline contingency cycle and returns whether the package was accepted. It
    ''' refreshes CUIS and CUFD into the form fields, opens a contingency dated one minute back
    ''' whose number cod names the folder Xml\cod, writes one or 500 invoices there, packs the
    ''' folder into Xml\cod.tar, GZIPs and hashes it, fetches a further CUFD and registers the
    ''' significant event. Only when that registration yields a non-empty evento is the package sent
    ''' and its validation requested; desde is the first invoice number.
    ''' </summary>
    Function EventoFueraLinea(desde As Integer, codigoMotivoEvento As Integer, esTest As Boolean, son500 As Boolean, Optional cafc As String = "") As Boolean
        Dim clsConfig As New ControlConsumoLib.clsFactElecConfig
        clsConfig.devolverDatosSiTokenActivo1()
        Dim clsCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(clsConfig.CodigoAmbiente)
        clsCodigos.ObtenerCUIS(codigoCUIS, clsConfig.CodigoPuntoVenta)
        clsCodigos.ObtenerCUFD(codigoCUFD, CodigoControlCUFD, Now, 0, False, False)
        Dim clsContingencias As New clsFactElecContingencias

        Dim fechaInicio As Date = Now.AddMinutes(-1)
        ' The contingency starts one minute in the past, so the emission time set below, two
        ' seconds after that start, lies after its beginning; cod is then reused as folder name,
        ' archive name and package identifier.
        Dim cod As Integer = clsContingencias.CrearContingenciaFueraDeLinea(fechaInicio, codigoMotivoEvento, codigoCUFD, cafc, 0, False)
        ' Together with the 20-second pause below, this blocks the form's thread for about 23
        ' seconds per call before any invoice is written.
        Thread.Sleep(3000)
        If Directory.Exists("Xml\" & cod) = False Then
            Directory.CreateDirectory("Xml\" & cod)

        End If
        Thread.Sleep(20000)
        Dim clsCrearXML As New ControlConsumoLib.clsCreateXMLFactura
        ' Emission time is the contingency start plus two seconds with milliseconds removed: a
        ' start of 10:15:30.450 gives 10:15:32.450 and then 10:15:32.000. All invoices of a 500
        ' batch share this time; only the number changes.
        Dim fechaEmision As Date = fechaInicio.AddSeconds(2)
        fechaEmision = fechaEmision.AddMilliseconds(fechaEmision.Millisecond * -1)
        Dim numFac As Integer = desde
        Dim codPuntoVenta As Integer = clsConfig.CodigoPuntoVenta
        ' Invoice type 2 here, where generarEnviarMEmoria uses 1; the value also goes to the
        ' package reception and validation calls.
        Dim tipoFactura As Integer = 2  'Enum.factDocSec
        Dim modalidad As Integer = clsConfig.CodigoModalidad  'Enum.factModalidades
        Dim nit As String = clsConfig.NIT

        Dim tipoDocumentoSector As Integer = codigoDocumentoSector
        ' Emission type 1 by default, 2 for sector 8 and 3 for sector 24; generarEnviarMEmoria,
        ' Button21 and Button23 repeat the same rule.
        Dim tipoEmision As Integer = 1  'Enum.factTipoFactoraemision
        If codigoDocumentoSector = 8 Then
            tipoEmision = 2 'online
        ElseIf codigoDocumentoSector = 24 Then
            tipoEmision = 3  'Offline
        End If


        ' CInt throws if the text box is empty or not numeric, which ends the click handler that
        ' called this method.
        Dim visitaID As Integer = CInt(txtVisitaID.Text)

        Dim clsCuenta As New ctlDetalleCuenta

        ' One amount for the visit and configuration is used for every invoice of this call,
        ' including all 500 of a batch.
        Dim montoTotal As Double = clsCuenta.ReturnMontoTotalVisitaYconfiguracion(visitaID, VariableGeneral.gConfiguracionID, codigoDocumentoSector)
        Dim clsAlg As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo
        Dim msg As String = ""
        If son500 = True Then

            ' Do...Loop While cantFactura <= 499 runs 500 times: with desde = 1 the invoices are
            ' numbered 1 to 500, each with its own CUF and the path argument cod\Factura1 to
            ' cod\Factura500.
            Dim cantFactura As Integer = 0
            Do
                codigoCUF = clsAlg.GenerarCUF(nit, fechaEmision, clsConfig.codigoSucursal, modalidad, tipoFactura, tipoEmision, tipoDocumentoSector, numFac, clsConfig.CodigoPuntoVenta, CodigoControlCUFD)


                Dim msg0 As String = ""
                clsCrearXML.crearXMLcompraVentaComputarizada(Me.codigoDocumentoSector, clsConfig.CodigoModalidad, New MemoryStream, msg, codigoCUF, codigoCUFD, clsConfig.codigoSucursal, nit,
                                                      fechaEmision, "Rennelor srl", "12345", "", montoTotal,
                                                      0, numFac, 13, visitaID, Nothing, 0, False, clsConfig.CodigoPuntoVenta, cod & "\Factura" & numFac, 0, cafc, 0, 1, False, "ley 123", True,
                                                      msg0,
                                                      False)

                ' A creation message is shown per invoice but does not stop the loop, so a failing
                ' batch can show up to 500 message boxes.
                If msg0.Length > 0 Then
                    MsgBox(msg0)

                End If
                numFac += 1
                cantFactura += 1
            Loop While cantFactura <= 499
        Else
            codigoCUF = clsAlg.GenerarCUF(nit, fechaEmision, clsConfig.codigoSucursal, modalidad, tipoFactura, tipoEmision, tipoDocumentoSector, numFac, clsConfig.CodigoPuntoVenta,
                                                      CodigoControlCUFD)
            Dim msg0 As String = ""

            clsCrearXML.crearXMLcompraVentaComputarizada(Me.codigoDocumentoSector, clsConfig.CodigoModalidad, New MemoryStream, msg, codigoCUF, codigoCUFD, clsConfig.codigoSucursal, nit,
                                                     fechaEmision, "Rennelor srl", "12345", "", montoTotal,
                                                     0, numFac, 13, visitaID, Nothing, 0, False, clsConfig.CodigoPuntoVenta, cod & "\Factura" & numFac, 0, cafc, 0, 1, False, "ley 123", True,
                                                     msg0,
                                                     False)

            If msg0.Length > 0 Then
                MsgBox(msg0)

            End If
        End If


        Dim validacion As String = ""
        ' msg is the variable handed to each creation call and is validated only once here, after
        ' all creations; a validation failure is shown but the package is still packed and sent.
        If clsCrearXML.validarXML(msg, validacion, Me.codigoDocumentoSector, clsConfig.CodigoModalidad, False) Then
        Else
            If validacion.Length > 0 Then
                MsgBox(validacion)

            End If
        End If

        Dim clsAlgTar As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo
        Dim archivoTar As String = "Xml\" & cod & ".tar"
        Dim carpetas As String = "Xml\" & cod & "\"

        ' The whole folder is packed; cantidadEventos below is taken from the *.xml files in that
        ' same folder rather than from the invoice loop.
        clsAlgTar.TARcompress(carpetas, archivoTar) ' comprime las carpetas en un archivo .tar 
        Dim descomprimir As New IO.FileInfo(archivoTar)
        If clsAlgTar.CompressGZIP(descomprimir) Then
        Else
            MsgBox("no comprimio")
            Return False
        End If
        ' The hash is taken over the bytes of Xml\cod.tar.zip, the same bytes that are sent.
        Dim bytesArchivo() As Byte = IO.File.ReadAllBytes(archivoTar & ".zip")

        Dim hash As String = clsAlgTar.getAlgoritmoHashSHA256(bytesArchivo)
        'hacer cufd para recepcion evento
        Dim msgCufd As String = ""
        ' The new CUFD goes into msgCufd and leaves codigoCUFD as the one used to build the
        ' invoices; the event registration receives both.
        clsCodigos.ObtenerCUFD(msgCufd, CodigoControlCUFD, Now, 0, False, False)

        Dim cantidadEventos As Integer = Directory.GetFiles(carpetas, "*.xml").Count
        ' The event window runs from fechaInicio to dtFinal, both set one minute before the moment
        ' they were taken.
        Dim dtFinal As Date = Now.AddMinutes(-1)
        Dim clsEventos As New ControlConsumoLib.clsFacElecOperaciones(clsConfig.CodigoAmbiente)
        Dim evento As String = ""
        clsEventos.RegistroEventoSignificativo(evento, codigoMotivoEvento, codigoCUIS, msgCufd, codigoCUFD, fechaInicio, dtFinal, "test", cod)
        Dim final As Boolean = True
        ' A non-empty evento after registration counts as success and is passed on to reception
        ' and validation as the event identifier.
        If evento.Length > 0 Then
            Dim clsCompraVenta As New ControlConsumoLib.clsFactElecSectorCompraVenta(clsConfig.CodigoAmbiente, codigoDocumentoSector, clsConfig.CodigoModalidad)
            If esTest Then
                Dim msgRec As String = ""
                ' In test mode the same package is sent and validated eleven times (0 To 10) with
                ' five seconds between reception and validation; final holds the outcome of the
                ' last attempt and the title shows the last msgRec.
                For i As Integer = 0 To 10

                    Dim msgError As String = ""
                    If clsCompraVenta.RecepcionFacturaPaqueteFueraLinea(tipoFactura, codigoCUFD, codigoCUIS, tipoEmision, codigoDocumentoSector, bytesArchivo, hash, cafc,
                                                                        cantidadEventos, evento, cod, msgError, dtFinal, msgRec) Then
                        Thread.Sleep(5000)
                        If clsCompraVenta.ValidacionFacturaPaqueteFueraLinea(tipoFactura, codigoCUFD, codigoCUIS, tipoEmision, codigoDocumentoSector, cod,
                                                                         evento, msgError, msgRec) Then
                            final = True

                        Else
                            final = False

                        End If
                        final = True
                    Else
                        final = False
                    End If
                Next

                Me.Text = msgRec
            Else

                Dim msgError As String = ""
                Dim msgRec As String = ""
                ' Outside test mode reception and validation run once, and final is True only if
                ' both succeed.
                If clsCompraVenta.RecepcionFacturaPaqueteFueraLinea(tipoFactura, codigoCUFD, codigoCUIS, tipoEmision, codigoDocumentoSector, bytesArchivo, hash, cafc,
                                                                    cantidadEventos, evento, cod, msgError, dtFinal, msgRec) Then
                    Thread.Sleep(5000)
                    If clsCompraVenta.ValidacionFacturaPaqueteFueraLinea(tipoFactura, codigoCUFD, codigoCUIS, tipoEmision, codigoDocumentoSector, cod,
                                                                     evento, msgError, msgRec) Then
                        final = True

                    Else
                        final = False

                    End If
                Else
                    final = False
                End If

            End If


            Return final
        Else
            ' Returns False without sending when no event was registered, leaving the reason in
            ' the title.
            Me.Text = "error evento significativo"
            Return False
        End If


    End Function
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Dim msg As String = ""
        Dim clsDatos As New ControlConsumoLib.clsFacElecSyncDatos(clsElec.CodigoAmbiente)
        If clsDatos.SyncEventos Then
            MsgBox("valido")
        Else
            MsgBox("no valido")
        End If

    End Sub

    ''' <summary>
    ''' Sends invoice number 1 through the in-memory path; the returned CUF is not used here.
    ''' </summary>
    Private Sub Button17_Click_1(sender As Object, e As EventArgs) Handles Button17.Click
        Dim cuf As String = ""
        If generarEnviarMEmoria(1, cuf) Then
            MsgBox("valido")
        Else
            MsgBox("no valido")
        End If
    End Sub
    ''' <summary>
    ''' Builds, validates, compresses and sends one invoice entirely in memory and returns the
    ''' reception result; CUF receives the generated code so callers can annul or revert that
    ''' invoice. CUIS and CUFD are fetched on every call, so when it returns codigoCUIS and
    ''' codigoCUFD hold the codes of the latest invoice, which Button21 relies on.
    ''' </summary>
    Function generarEnviarMEmoria(nroFactura As Integer, ByRef CUF As String) As Boolean
        Dim visitaID As Integer = CInt(txtVisitaID.Text)
        Dim dtFechaHora As Date = Now
        ' Milliseconds are stripped so the CUF and the XML carry whole seconds: 14:05:09.873
        ' becomes 14:05:09.000.
        dtFechaHora = dtFechaHora.AddMilliseconds(dtFechaHora.Millisecond * -1)
        clsElec.devolverDatosSiTokenActivo1()
        Dim clsCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
        clsCodigos.ObtenerCUIS(codigoCUIS, clsElec.CodigoPuntoVenta)
        clsCodigos.ObtenerCUFD(codigoCUFD, CodigoControlCUFD, Now, 0, False, False)


        'para validacion de facturas
        Dim tipoFactura As Integer = 1
        Dim modalidad As Integer = clsElec.CodigoModalidad
        Dim tipoEmision As Integer = 1

        If codigoDocumentoSector = 8 Then
            tipoEmision = 2 'online

        ElseIf codigoDocumentoSector = 24 Then
            tipoEmision = 3  'Offline
        End If
        Dim codPuntoVenta As Integer = clsElec.CodigoPuntoVenta
        Dim nit As String = clsElec.NIT
        clsElec.devolverDatosSiTokenActivo1()
        Dim clsAlgoritmo As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo
        Dim tipoDS As Integer = codigoDocumentoSector
        ' The same dtFechaHora and nroFactura go to the CUF and the XML, and the time also goes to
        ' the reception call.
        codigoCUF = clsAlgoritmo.GenerarCUF(nit, dtFechaHora, clsElec.codigoSucursal, modalidad, tipoFactura, tipoEmision, codigoDocumentoSector, nroFactura, clsElec.CodigoPuntoVenta, CodigoControlCUFD)
        CUF = codigoCUF
        'generar XML
        Dim ms As New MemoryStream
        Dim xml As New ControlConsumoLib.clsCreateXMLFactura
        Dim msgErr As String = ""
        Dim msgValidar As String = ""
        Dim clsCuenta As New ctlDetalleCuenta

        Dim montoTotal As Double = clsCuenta.ReturnMontoTotalVisitaYconfiguracion(visitaID, VariableGeneral.gConfiguracionID, codigoDocumentoSector)
        ' The XML goes into ms and msgValidar; an empty string is passed in the slot where
        ' EventoFueraLinea passes cod\FacturaN.
        xml.crearXMLcompraVentaComputarizada(codigoDocumentoSector, clsElec.CodigoModalidad, ms, msgValidar, codigoCUF, codigoCUFD, clsElec.codigoSucursal, nit,
                                                dtFechaHora, "Rennelor srl", "12345", "", montoTotal,
                                                0, nroFactura, 13, visitaID, Nothing, 0, False, clsElec.CodigoPuntoVenta, "", 0, "", 0, 1, False, "ley 123", True,
                                                msgErr,
                                                False)
        Dim msg0 As String = ""
        ' Validation and creation messages are shown, but neither stops the send.
        If xml.validarXML(msgValidar, msg0, codigoDocumentoSector, clsElec.CodigoModalidad, False) Then
        Else
            If msg0.Length > 0 Then
                MsgBox(msg0)

            End If
        End If
        If msgErr.Length > 0 Then
            MsgBox(msgErr)
        End If


        Dim bytesComprimida() As Byte = Nothing

        ' Compresses the bytes of ms without touching disk; a failed compression is the only early
        ' False before reception.
        If clsAlgoritmo.CompressGZIPmemory(ms.ToArray, bytesComprimida) Then
        Else
            MsgBox("no comprimio")
            Return False
        End If

        'sacar hash
        Dim hash As String = clsAlgoritmo.getAlgoritmoHashSHA256(bytesComprimida)


        'recepcion de la factura
        Dim clsCompraVenta As New ControlConsumoLib.clsFactElecSectorCompraVenta(clsElec.CodigoAmbiente, codigoDocumentoSector, clsElec.CodigoModalidad)
        Dim msgError As String = ""
        ' The reception result becomes the function result, which Button21 uses to decide whether
        ' to annul.
        If clsCompraVenta.RecepcionFactura1(1, codigoCUFD, codigoCUIS, tipoEmision, codigoDocumentoSector, bytesComprimida, hash, dtFechaHora, 0, msgError, "") Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Validates Xml\Factura.xml against a schema held as a string in clsXSDcompra, chosen by
    ''' modality: 2 picks the computarizada schema and any other value the electronica one. Schema
    ''' read problems, validation errors and exceptions all go into one StringBuilder, and an empty
    ''' builder means the document passed.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click

        Dim xmlDoc As New XmlDocument
        xmlDoc.Load("Xml\" & nombre & ".xml")
        Dim xmlstring As String = xmlDoc.OuterXml

        Dim clsXsd As New clsXSDcompra
        Dim xsd As String
        Dim config As New ControlConsumoLib.clsFactElecConfig
        ' The body is empty, so the modality below is read whether or not the token check
        ' succeeds.
        If config.devolverDatosSiTokenActivo1 Then


        End If


        If config.CodigoModalidad = 2 Then
            xsd = clsXsd.xsdComputarizadaCompraVenta
        Else
            xsd = clsXsd.xsdElectronicaCompraVenta


        End If
        Dim xml As XDocument = XDocument.Parse(xmlstring)

        Dim schemas As New XmlSchemaSet()
        Dim jo As StringBuilder
        jo = New StringBuilder()
        Dim stream As MemoryStream = New MemoryStream(System.Text.Encoding.UTF8.GetBytes(xsd))
        ' The Using block disposes the stream after XmlSchema.Read has parsed it; the parsed
        ' schema no longer needs the stream.
        Using stream
            schemas.Add(XmlSchema.Read(stream, Sub(s As Object, e1 As ValidationEventArgs) jo.AppendLine($"{e1.Message}")))
        End Using


        Try
            ' Validate reports each error to the lambda instead of throwing; the Catch collects
            ' exceptions such as a schema set that cannot be compiled.
            xml.Validate(schemas, Sub(o As Object, e2 As ValidationEventArgs) jo.AppendLine($"{e2.Exception.Message}"))
        Catch ex As Exception
            jo.AppendLine($"{ex.Message}")
        End Try

        If jo.Length > 0 Then
            MsgBox(jo.ToString())
        Else
            MsgBox("Todo bien")

        End If


    End Sub

    ''' <summary>
    ''' Runs a full certification sequence on both point-of-sale values: repeated catalogue
    ''' synchronisation, repeated CUFD requests, then for each checked sector a send, annul and
    ''' revert cycle per invoice, then significant-event registrations for reasons 1 to 7, and
    ''' finally a notification email. Yes selects the long counts and No the short ones. Each
    ''' point-of-sale switch is a BD.ConsultaModificar call on FactElectConfiguracion followed by
    ''' clearing the cached codes.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Dim esCompleto As Boolean = False
        Dim cantVeces As Integer = 0
        Dim res As MsgBoxResult = MsgBox("Completo, todas las pruebas como para una nueva certificacion? ", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, " Completo ")
        If res = MsgBoxResult.Yes Then
            esCompleto = True

        End If


        BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
        codigoCUFD = ""
        codigoCUIS = ""

        ' Loops are inclusive, so each point of sale gets 51 sync rounds when complete and 3
        ' otherwise.
        If esCompleto Then
            cantVeces = 50
        Else
            cantVeces = 2
        End If
        ' Each round makes a new sync object and calls every catalogue sync in a fixed order,
        ' checking date and time twice; results are ignored and only the title shows progress.
        For w As Integer = 0 To cantVeces

            Dim clsDatos0 As New clsFacElecSyncDatos(clsElec.CodigoAmbiente)

            clsDatos0.checkFechaHora("")
            clsDatos0.SyncActividades(True)
            clsDatos0.SyncActvividadDocumentoSectores()
            clsDatos0.SyncCodigoProductos(True)
            clsDatos0.SyncEventos()
            clsDatos0.checkFechaHora("")
            clsDatos0.SyncLeyes(True)
            clsDatos0.SyncMensajesServicio()
            clsDatos0.SyncMetodoPago(New DataTable, True)
            clsDatos0.SyncMotivosAnulacion()
            clsDatos0.SyncPaises()
            clsDatos0.SyncTipoDocumentoSector()
            clsDatos0.SyncTipoHabitacion()
            clsDatos0.SyncTipoMoneda()
            clsDatos0.SyncTipoPuntoVenta()
            clsDatos0.SyncTiposDocumentosIdentidad()
            clsDatos0.SyncTiposEmision()
            clsDatos0.SyncTiposFactura()
            clsDatos0.SyncUnidadMedida(True)

            Me.Text = "sync datos - 0-" & w
        Next

        BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")
        codigoCUFD = ""
        codigoCUIS = ""

        For w As Integer = 0 To cantVeces

            Dim clsDatos0 As New clsFacElecSyncDatos(clsElec.CodigoAmbiente)

            clsDatos0.checkFechaHora("")
            clsDatos0.SyncActividades(True)
            clsDatos0.SyncActvividadDocumentoSectores()
            clsDatos0.SyncCodigoProductos(True)
            clsDatos0.SyncEventos()
            clsDatos0.checkFechaHora("")
            clsDatos0.SyncLeyes(True)
            clsDatos0.SyncMensajesServicio()
            clsDatos0.SyncMetodoPago(New DataTable, True)
            clsDatos0.SyncMotivosAnulacion()
            clsDatos0.SyncPaises()
            clsDatos0.SyncTipoDocumentoSector()
            clsDatos0.SyncTipoHabitacion()
            clsDatos0.SyncTipoMoneda()
            clsDatos0.SyncTipoPuntoVenta()
            clsDatos0.SyncTiposDocumentosIdentidad()
            clsDatos0.SyncTiposEmision()
            clsDatos0.SyncTiposFactura()
            clsDatos0.SyncUnidadMedida(True)

            Me.Text = "sync datos - 1-" & w
        Next

        BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
        codigoCUFD = ""
        codigoCUIS = ""
        ' 101 or 5 CUFD requests per point of sale; these pass a date five days ahead and both
        ' flags True, unlike the single fetches elsewhere.
        If esCompleto Then
            cantVeces = 100
        Else
            cantVeces = 4
        End If
        For cuf As Integer = 0 To cantVeces

            Dim clsCodigosSync As New clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
            If clsCodigosSync.ObtenerCUFD(codigoCUFD, CodigoControlCUFD, Today.AddDays(5), 0, True, True) Then
                Me.Text = "CUFD - 0-" & cuf
            End If

        Next
        BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")
        codigoCUFD = ""
        codigoCUIS = ""
        For cuf As Integer = 0 To cantVeces

            Dim clsCodigosSync As New clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
            If clsCodigosSync.ObtenerCUFD(codigoCUFD, CodigoControlCUFD, Today.AddDays(5), 0, True, True) Then
                Me.Text = "CUFD - 1-" & cuf
            End If

        Next

        ' x runs 0 to 5 but only 0 to 3 map to sectors; 4 and 5 leave the sector at 0 and are
        ' skipped.
        For x As Integer = 0 To 5
            ControlConsumoLib.VariableGeneral.gConfiguracionID = 1
            codigoDocumentoSector = 0
            Select Case x
                Case 0
                    If Me.chbSectorCompraVenta.Checked = True Then

                        codigoDocumentoSector = 1
                    End If
                Case 1
                    If Me.chbSectorBon.Checked = True Then
                        codigoDocumentoSector = 35
                    End If
                Case 2
                    If Me.chbSectorTasaCEro.Checked = True Then
                        codigoDocumentoSector = 8
                    End If
                Case 3
                    If Me.chbSectorICE.Checked = True Then
                        codigoDocumentoSector = 14
                    End If

            End Select

            If codigoDocumentoSector = 0 Then
                Continue For
            End If

            If clsElec.devolverDatosSiTokenActivo1 Then

                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
                codigoCUFD = ""
                codigoCUIS = ""
                ' With point of sale 0, i runs 1 to 125 or 1 to 5 and the invoice number is i + 1,
                ' giving numbers 2 to 126 or 2 to 6.
                If esCompleto Then
                    cantVeces = 125
                Else
                    cantVeces = 5
                End If

                For i As Integer = 1 To cantVeces

                    Thread.Sleep(1000)

                    'generar
                    Dim cufVar As String = ""
                    ' generarEnviarMEmoria refreshes codigoCUFD and codigoCUIS, so the annulment
                    ' below uses the codes of the invoice just sent.
                    If generarEnviarMEmoria(i + 1, cufVar) Then
                        Thread.Sleep(1000)
                        'recepcion de la factura
                        Dim clsCompraVenta As New ControlConsumoLib.clsFactElecSectorCompraVenta(clsElec.CodigoAmbiente, codigoDocumentoSector, clsElec.CodigoModalidad)
                        Dim tipoFactura As Integer = 1
                        Dim anulacion As Integer = 1


                        Dim cuff As String = codigoCUFD
                        Dim cuis = codigoCUIS
                        Dim tipoDoc As Integer = 1
                        ' The emission-type rule of generarEnviarMEmoria is repeated so annulment
                        ' and reversion describe the invoice the same way it was sent.
                        If codigoDocumentoSector = 8 Then
                            tipoDoc = 2
                        ElseIf codigoDocumentoSector = 24 Then
                            tipoDoc = 3

                        End If


                        ' Annulment reason 1 with invoice type 1; after a 1.5-second pause the
                        ' annulment is reverted.
                        If clsCompraVenta.AnularFactura1(anulacion, tipoFactura, cuff, cuis, tipoDoc, codigoDocumentoSector, cufVar, False, "") Then
                            Thread.Sleep(1500)


                            If clsCompraVenta.reversionAnulacionFactura(tipoFactura, cuff, cuis, tipoDoc, codigoDocumentoSector, cufVar, False, "") Then
                                Me.Text = "enviar, anular, revertir -0-" & i
                                Me.Refresh()


                            Else

                                ' A failed reversion is retried once after five seconds; if that
                                ' also fails, i is decremented so the next pass repeats the same
                                ' number with a newly generated invoice. Me.Refresh repaints the
                                ' title because the loop keeps the form's thread busy.
                                Thread.Sleep(5000)
                                If clsCompraVenta.reversionAnulacionFactura(tipoFactura, cuff, cuis, tipoDoc, codigoDocumentoSector, cufVar, False, "") Then
                                    Me.Text = "enviar, anular, revertir -0-" & i

                                Else
                                    Me.Text = "NO enviar , anular, revertir -0-" & i
                                    i -= 1

                                End If
                                Me.Refresh()

                            End If

                        Else
                            Me.Text = "NO enviar y anular -0-" & i

                        End If

                    Else

                        Me.Text = "NO mando! " & i

                    End If
                Next

                BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")
                codigoCUFD = ""
                codigoCUIS = ""
                ' Point of sale 1 uses i from 130, so invoice numbers 131 to 256 when complete or
                ' 131 to 136 otherwise, none of which overlap those sent from point of sale 0.
                If esCompleto Then
                    cantVeces = 255

                Else
                    cantVeces = 135
                End If
                For i As Integer = 130 To cantVeces

                    Thread.Sleep(1000)

                    'generar
                    Dim cufVar As String = ""
                    If generarEnviarMEmoria(i + 1, cufVar) Then
                        Thread.Sleep(1000)
                        'recepcion de la factura
                        Dim clsCompraVenta As New ControlConsumoLib.clsFactElecSectorCompraVenta(clsElec.CodigoAmbiente, codigoDocumentoSector, clsElec.CodigoModalidad)
                        Dim tipoFactura As Integer = 1
                        Dim anulacion As Integer = 1


                        Dim cuff As String = codigoCUFD
                        Dim cuis = codigoCUIS
                        Dim tipoDoc As Integer = 1
                        If codigoDocumentoSector = 8 Then
                            tipoDoc = 2
                        ElseIf codigoDocumentoSector = 24 Then
                            tipoDoc = 3

                        End If
                        Dim motivo As String = "Test"

                        If clsCompraVenta.AnularFactura1(anulacion, tipoFactura, cuff, cuis, tipoDoc, codigoDocumentoSector, cufVar, False, "") Then
                            Thread.Sleep(1500)
                            If clsCompraVenta.reversionAnulacionFactura(tipoFactura, cuff, cuis, tipoDoc, codigoDocumentoSector, cufVar, False, "") Then
                                Me.Text = "enviar, anular, revertir -0-" & i
                                Me.Refresh()

                            Else
                                Thread.Sleep(5000)
                                If clsCompraVenta.reversionAnulacionFactura(tipoFactura, cuff, cuis, tipoDoc, codigoDocumentoSector, cufVar, False, "") Then
                                    Me.Text = "enviar, anular, revertir -0-" & i

                                Else
                                    Me.Text = "NO enviar , anular, revertir -0-" & i
                                    i -= 1

                                End If
                                Me.Refresh()

                            End If

                        Else
                            Me.Text = "NO enviar y anular -1-" & i

                        End If

                    Else

                        Me.Text = "NO mando! " & i

                    End If
                Next

            End If
        Next
        ' Point of sale 0 is selected again and fresh CUIS and CUFD are fetched into the form
        ' fields that testRegistroEvento reads.
        ControlConsumoLib.VariableGeneral.gConfiguracionID = 1
        BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=0", "1=1")
        codigoCUFD = ""
        codigoCUIS = ""

        Dim clsCodigos0 As New ControlConsumoLib.clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
        If clsElec.devolverDatosSiTokenActivo1 = True Then
            clsCodigos0.ObtenerCUIS(codigoCUIS, clsElec.CodigoPuntoVenta)
            clsCodigos0.ObtenerCUFD(codigoCUFD, CodigoControlCUFD, Now, 0, False, False)
        End If


        Me.Text = "eventos 0"
        ' Complete mode registers each reason 1 to 7 five times, 35 events; otherwise twice each,
        ' 14 events. Each registration waits ten seconds.
        If esCompleto Then
            testRegistroEvento(1)
            testRegistroEvento(1)
            testRegistroEvento(1)
            testRegistroEvento(1)
            testRegistroEvento(1)

            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(7)
            testRegistroEvento(7)
            testRegistroEvento(7)
            testRegistroEvento(7)
            testRegistroEvento(7)
        Else
            testRegistroEvento(1)
            testRegistroEvento(1)



            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(7)
            testRegistroEvento(7)
        End If
        Me.Text = "eventos 1"
        BD.ConsultaModificar("FactElectConfiguracion", "codigoPuntoVenta=1", "1=1")
        codigoCUFD = ""
        codigoCUIS = ""
        ' The same sequence is repeated for point of sale 1 after fetching its own CUIS and CUFD.
        If clsElec.devolverDatosSiTokenActivo1 = True Then
            clsCodigos0 = New ControlConsumoLib.clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
            clsCodigos0.ObtenerCUIS(codigoCUIS, clsElec.CodigoPuntoVenta)
            clsCodigos0.ObtenerCUFD(codigoCUFD, CodigoControlCUFD, Now, 0, False, False)
        End If

        If esCompleto Then
            testRegistroEvento(1)
            testRegistroEvento(1)
            testRegistroEvento(1)
            testRegistroEvento(1)
            testRegistroEvento(1)

            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(7)
            testRegistroEvento(7)
            testRegistroEvento(7)
            testRegistroEvento(7)
            testRegistroEvento(7)
        Else
            testRegistroEvento(1)
            testRegistroEvento(1)



            testRegistroEvento(2)
            testRegistroEvento(2)
            testRegistroEvento(3)
            testRegistroEvento(3)
            testRegistroEvento(4)
            testRegistroEvento(4)
            testRegistroEvento(5)
            testRegistroEvento(5)
            testRegistroEvento(6)
            testRegistroEvento(6)
            testRegistroEvento(7)
            testRegistroEvento(7)
        End If

        Dim emailConclusion As String = "notificaciones@correo.example"
        Dim asunto As String = "TERMINO"
        Dim body As String = "DONE"
        Dim saveSend As Boolean = False
        Dim adjuntos As Boolean = False
        ' The completion notice goes out by email with saveSend and adjuntos both False, before
        ' the final message box.
        ControlConsumoLib.ImprimiendoComandas.SendEmailA(emailConclusion, asunto, body, saveSend, adjuntos, "")
        MsgBox("done")
    End Sub
    ''' <summary>
    ''' Registers one significant event using the cached CUIS and CUFD, passing codigoCUFD in both
    ''' CUFD slots, an empty evento and 0 as package number. The first time is taken before a
    ''' ten-second wait and the second after it, so the two differ by about ten seconds, with the
    ''' earlier one passed first.
    ''' </summary>
    Sub testRegistroEvento(codigoMotivoEvento As Integer)
        Dim clsEventos As New ControlConsumoLib.clsFacElecOperaciones(clsElec.CodigoAmbiente)
        Dim dtFinal As Date = Now.AddMinutes(-1)
        Thread.Sleep(10000)
        Dim fechaInicio As Date = Now.AddMinutes(-1)
        clsEventos.RegistroEventoSignificativo("", codigoMotivoEvento, codigoCUIS, codigoCUFD, codigoCUFD, dtFinal, fechaInicio, "test", 0)
    End Sub
    ''' <summary>
    ''' Registers a new point of sale of type 5 after fetching a CUIS, using the typed name for both
    ''' name arguments; nothing is shown if the CUIS fetch or the registration fails.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Dim clsconfig As New ControlConsumoLib.clsFactElecConfig
        clsconfig.devolverDatosSiTokenActivo1()


        Dim clsCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(clsconfig.CodigoAmbiente)
        If clsCodigos.ObtenerCUIS(codigoCUIS, clsconfig.CodigoPuntoVenta) Then
            Dim msg As String = ""

            Dim clsOp As New ControlConsumoLib.clsFacElecOperaciones(clsconfig.CodigoAmbiente)
            Dim nombrePuntoVenta As String = InputBox("Nombre Punto Venta?")
            Dim tipoPuntoVenta As Integer = 5
            If clsOp.RegistroPuntoVenta(msg, codigoCUIS, nombrePuntoVenta, nombrePuntoVenta, tipoPuntoVenta) Then
                MsgBox("creado punto de venta " & msg)

            End If
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim msg As String = ""
        Dim clsDatos As New ControlConsumoLib.clsFacElecSyncDatos(clsElec.CodigoAmbiente)
        ' Passes Nothing where the full run in Button21 passes an empty DataTable.
        If clsDatos.SyncMetodoPago(Nothing, True) Then
            MsgBox("valido")
        Else
            MsgBox("no valido")
        End If

    End Sub

    ''' <summary>
    ''' Prepares the form: sets TLS 1.2, lets the user pick a configuration when several exist,
    ''' loads clsElec and appends its point of sale to the title.
    ''' </summary>
    Private Sub frmFacturaElectronicaTrials_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' TLS 1.2 is set process-wide on ServicePointManager before any service call; a
            ' failure is shown and loading goes on.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Dim clsConf As New ControlConsumoLib.ctlConfiguraciones
        ' With more than one configuration, the chooser dialog runs modally before clsElec reads
        ' its data, so the choice is made first.
        If clsConf.devolverCantConfiguraciones > 1 Then
            Dim frm As New frmEscogerConfiguracion
            frm.ShowDialog()
        End If
        clsElec.devolverDatosSiTokenActivo1()
        Me.Text += " | punto venta " & clsElec.CodigoPuntoVenta
    End Sub

    ''' <summary>
    ''' Loads Xml\Factura.xml, signs it through FirmarXML and saves the result as
    ''' Xml\FacturaSigned.xml; errors go to the console, not to a message box.
    ''' </summary>
    Private Sub butSign_Click(sender As Object, e As EventArgs) Handles butSign.Click
        Try

            ' Generate a signing key 
            Dim RSAkey As System.Security.Cryptography.RSACryptoServiceProvider
            Dim cspParams As New System.Security.Cryptography.CspParameters()
            cspParams.KeyContainerName = "XML_DSIG_RSA_KEY"
            RSAkey = New System.Security.Cryptography.RSACryptoServiceProvider(cspParams)


            ' Create an XML envelope. 
            Dim xmlDoc As New XmlDocument()
            ' PreserveWhitespace must be set before Load so whitespace nodes are kept exactly,
            ' since a signature digest changes with any whitespace difference.
            xmlDoc.PreserveWhitespace = True
            xmlDoc.Load("Xml\" & nombre & ".xml")


            Dim clsAlgoritmo As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo
            clsAlgoritmo.FirmarXML(xmlDoc, "", Now, False)


            xmlDoc.Save("Xml\" & nombre & "Signed.xml")
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an enveloped XML-DSig signature over the whole document with the given RSA key and
    ''' appends it to the root element; a null document or key raises ArgumentException.
    ''' </summary>
    Sub SignXml(ByVal xmlDoc As XmlDocument, ByVal rsaKey As RSA)
        If xmlDoc Is Nothing Then
            Throw New ArgumentException("xmlDoc")
        End If
        If rsaKey Is Nothing Then
            Throw New ArgumentException("rsaKey")
        End If

        Dim signedXml As New SignedXml(xmlDoc)


        signedXml.SigningKey = rsaKey


        Dim reference As New Reference()
        ' An empty Uri references the whole document, and the enveloped transform removes the
        ' Signature element from the digest so it can be appended afterwards.
        reference.Uri = ""


        Dim env As New XmlDsigEnvelopedSignatureTransform()
        reference.AddTransform(env)

        signedXml.AddReference(reference)


        signedXml.ComputeSignature()


        Dim xmlDigitalSignature As XmlElement = signedXml.GetXml()


        ' ImportNode is needed because GetXml returns an element owned by another document;
        ' appending it to the root after ComputeSignature makes the signature enveloped.
        xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(xmlDigitalSignature, True))
    End Sub

    ''' <summary>
    ''' Computes a CUF for a fixed issuer number, time and invoice number 1 using the current
    ''' configuration and sector, storing it in codigoCUF without showing it.
    ''' </summary>
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Dim clsConfig As New ControlConsumoLib.clsFactElecConfig
        clsConfig.devolverDatosSiTokenActivo1()
        Dim tipoFactura As Integer = 1

        Dim modalidad As Integer = clsConfig.CodigoModalidad  'Enum.factModalidades
        Dim codPuntoVenta As Integer = clsConfig.CodigoPuntoVenta
        Dim nit As String = 1000853027
        clsConfig.devolverDatosSiTokenActivo1()


        ' Convert.ToDateTime parses with the current culture, so this text is read day-first only
        ' where the culture is day-first; elsewhere it throws FormatException.
        Dim fechafactura As String = "17/03/2022 10:10:10"
        Dim fechaFactura2 As Date = Convert.ToDateTime(fechafactura)

        Dim factura As Integer = 1
        Dim tipoDS As Integer = codigoDocumentoSector
        Dim etc As Integer = 1
        If codigoDocumentoSector = 8 Then
            etc = 2

        ElseIf codigoDocumentoSector = 24 Then
            etc = 3

        End If
        Dim CUFclass As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo
        codigoCUF = CUFclass.GenerarCUF(nit, fechaFactura2, clsConfig.codigoSucursal, modalidad, tipoFactura, etc, tipoDS, factura, clsConfig.CodigoPuntoVenta, CodigoControlCUFD)
    End Sub

    ''' <summary>
    ''' Closing needs a current CUIS: without one it shows sin cuis and sends nothing.
    ''' </summary>
    Private Sub butCierre_Click(sender As Object, e As EventArgs) Handles butCierre.Click
        'así como tambien la operación de cierre, esto implica la eliminación de las variables de sesión por parte del Facturador. Esta operación solo podrá ser
        'usada una vez que realice la respectiva operación de Suspender actividades.
        If clsElec.devolverDatosSiTokenActivo1 = False Then Exit Sub
        Dim clsCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
        If clsCodigos.ObtenerCUIS(codigoCUIS, clsElec.CodigoPuntoVenta) Then
            Dim msg As String = ""
            Dim clsOperacion As New clsFacElecOperaciones(clsElec.CodigoAmbiente)
            If clsOperacion.CierreOperaciones(msg, codigoCUIS) Then
                MsgBox("Cerrado")
            Else
                MsgBox("error")
            End If
        Else
            MsgBox("sin cuis")
        End If
    End Sub
End Class
