' Handles the delivery-order screen's secondary actions. It renders a Patio order's item and
' option lines when a row is clicked, and prints "BORRANDO" deletion slips and cancelled-order
' tickets through PrinterClass. Double-clicking the CuentaID cell links a platform order to an
' account, but only for user types 1 or 7. iniciarTapeke and iniciarPatio log a waiter in, check
' the shift, load platform credentials and start TimerRestomenu. They set _gMeseroID1 and
' _TipoUsuarioID, which the refresh and double-click handlers read afterwards, so one of those
' must succeed before they work.
Imports System.Data.OleDb
Imports System.Data
Imports Restomenu.NET
Imports ControlConsumoLib
Imports ConfigRennelor
Imports Newtonsoft.Json
Imports System.Net.Http
Imports DgvFilterPopup
Imports System.Web.HttpUtility
Imports ControlConsumoLib.ctlDeliveryComercios
Imports WebDriver
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports Newtonsoft.Json.Linq
Imports ControlConsumo.ClasesDeliveryApp


Partial Public Class frmDeliveryRestomenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Waiter id set by iniciarTapeke or iniciarPatio, either from the argument or from the
    ''' password dialog. Zero means no valid login, so butRefresh refuses to run; it is reset to
    ''' zero when the shift check fails. It is passed as the waiter when an order is linked to an
    ''' account.
    ''' </summary>
    Public _gMeseroID1 As Integer
    ''' <summary>
    ''' User type from the same login; the double-click handlers allow linking an order to an
    ''' account only when this is 1 or 7.
    ''' </summary>
    Public _TipoUsuarioID As Integer

    ''' <summary>
    ''' Plain holder pairing an order id and number with a raw JSON payload and a numeric status.
    ''' </summary>
    Public Class WelravioRDS
        Public ID As Integer
        Public OrderNo As String
        Public JSON As String
        Public Status As Integer
    End Class

    ''' <summary>
    ''' Rebuilds txtPatio from the clicked order's detail rows. Any exception is swallowed and
    ''' leaves the previous text in place.
    ''' </summary>
    Private Sub dgvPatio_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPatio.CellClick
        Try

            If dgvPatio.CurrentRow Is Nothing Then Exit Sub
            Dim filita As Integer = dgvPatio.CurrentRow.Index
            ' A missing or null deliveryID becomes 0, and the number is concatenated straight into
            ' the WHERE clause.
            Dim id As Integer = NZ(dgvPatio.Rows(filita).Cells("deliveryID").Value, 0)
            Dim Tablita As DataTable
            ' The left join yields one row per detail line per combo option, or one row with null
            ' option columns. Ordering by DeliveryDetalleID keeps a line's rows adjacent, which
            ' the grouping loop below depends on.
            Tablita = BD.ConsultaVer("DeliveryApp_detalle.DeliveryDetalleID, DeliveryApp_detalle.QUANTITY, DeliveryApp_detalle.ORDER_NAME, DeliveryApp_detalle.ORDER_NOTE, DeliveryApp_Detalle_Combo.QUANTITY AS CANT_OPCIONES," &
                " DeliveryApp_Detalle_Combo.ORDER_NAME AS Opciones, DeliveryApp_Detalle_Combo.Price ", " DeliveryApp_detalle" &
                " LEFT JOIN DeliveryApp_Detalle_Combo ON DeliveryApp_detalle.DeliveryDetalleID = DeliveryApp_Detalle_Combo.DeliveryApp_DetalleID ", "DeliveryApp_detalle.DeliveryAppID = " & id, "DeliveryApp_detalle.DeliveryDetalleID")
            Dim txtEnc = ""
            Dim ids As Integer = 0
            For i As Integer = 0 To Tablita.Rows.Count - 1
                Dim dr As DataRow = Tablita.Rows(i)
                ' The first row always opens the first item block, with no separator before it.
                If i = 0 Then
                    txtEnc &= Str(dr("Quantity")) & "x  " & dr("ORDER_NAME") & vbNewLine
                    If dr("ORDER_NOTE").ToString.Length > 0 Then
                        txtEnc &= "    * " & dr("ORDER_NOTE") & vbNewLine
                    End If
                    ' A null CANT_OPCIONES from the outer join becomes -1, so items without
                    ' options print no option line. For example, option quantity 2, name "Bacon",
                    ' price 50 gives "    -  2  Bacon | Extra 50"; price 0 drops the Extra part.
                    If NZ(dr("CANT_OPCIONES"), -1) > 0 Then txtEnc &= "    - " & Str(dr("CANT_OPCIONES")) & "  " & dr("Opciones") & If(dr("price") > 0, " | Extra " & dr("price"), "") & vbNewLine
                    ids = dr("DeliveryDetalleID")

                Else
                    ' A new DeliveryDetalleID starts a new item block after a dashed separator.
                    ' For example, rows with ids 10, 10, 11 print item 10 once with two option
                    ' lines, then a separator and item 11.
                    If ids <> dr("DeliveryDetalleID") Then
                        txtEnc &= "--------------------------------------" & vbNewLine
                        txtEnc &= Str(dr("Quantity")) & "x  " & dr("ORDER_NAME") & vbNewLine
                        ids = dr("DeliveryDetalleID")
                        If dr("ORDER_NOTE").ToString.Length > 0 Then
                            txtEnc &= "    * " & dr("ORDER_NOTE") & vbNewLine
                        End If
                    End If
                    If NZ(dr("CANT_OPCIONES"), -1) > 0 Then txtEnc &= "    - " & Str(dr("CANT_OPCIONES")) & "  " & dr("Opciones") & If(dr("price") > 0, " | Extra " & dr("price"), "") & vbNewLine
                End If

            Next
            ' Closes the last block; when the query returns no rows the box shows only this
            ' separator.
            txtEnc &= "--------------------------------------" & vbNewLine
            txtPatio.Text = txtEnc


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the error label's text to the clipboard so it can be pasted elsewhere; clipboard
    ''' failures are ignored.
    ''' </summary>
    Private Sub lblErrors1_Click(sender As Object, e As EventArgs) Handles lblErrors.Click
        Try
            Clipboard.Clear()
            Clipboard.SetText(lblErrors.Text)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Prints a deletion slip showing quantity, product name and optional reason for one product on
    ''' every printer configured for it.
    ''' </summary>
    Public Sub Borrando(Cant As Double, ProductoID As Integer, porque As String)

        Dim bNoEncuentro = False
        Dim ctlImpresora As New ctlImpresoras
        Dim Impresora As String

        Dim ctlProductos1 = New ctlProductos
        ctlProductos1.SetProductoID(ProductoID)
        Dim clsProductos1 = ctlProductos1.LlenarClase

        ' These styles send every slip to the account printer; all other styles use the printer of
        ' the product's type and print nothing when that type has none.
        If configuration.gStyleBoliches1 = 176 Or configuration.gStyleBoliches1 = 393 Or configuration.gStyleBoliches1 = 502 Or configuration.gStyleBoliches1 = 505 Or configuration.gStyleBoliches1 = 312 Then
            Impresora = ctlImpresora.devolverImpresoraCuentaFisico
        Else
            ctlProductos1.setTipoProductos(ctlProductos1.getProductoTipoProductoID)
            Dim claseTiposProductos = ctlProductos1.LlenarClaseTiposProductos
            ctlImpresora.SetImpresora(claseTiposProductos._ImpresoraID)
            Impresora = ctlImpresora.devolverNombreFisicoPorID
            If Impresora.Length = 0 Then
                Exit Sub
            End If
        End If
        ' The printer value may hold several names separated by ";". For example, "COCINA;BARRA"
        ' prints two identical slips.
        Dim Impresoras = Impresora.Split(";")
        For Each ImprSol In Impresoras
            Dim NomImpr As String = ImprSol

            Dim grillaImprimir As PrinterClass = New PrinterClass(Windows.Forms.Application.StartupPath, NomImpr, bNoEncuentro, "WelravioBorrando", False)
            ' A False flag after construction is treated as printer not found; the method stops,
            ' so later printers in the list get no slip either.
            If bNoEncuentro = False Then
                MsgBox("No puedo encontrar la impresora " & NomImpr)
                Exit Sub
            End If
            With grillaImprimir
                .AlignCenter()
                ' Style 2 uses one size smaller fonts than other styles throughout the slip.
                If ConfigRennelor.configuration.gStyleBoliches1 = 2 Then
                    .BigFont()
                Else
                    .MaxFont()
                End If
                .Bold = True
                .WriteLine("XxXx  BORRANDO  xXxX")
                .Bold = False
                .GotoSixth(1)
                If ConfigRennelor.configuration.gStyleBoliches1 = 2 Then
                    .NormalFont()
                    .WriteLine("Fecha:" & Date.Now.ToString)
                Else
                    .NormalBiggerFont()
                    .WriteLine(Date.Now.ToString)

                End If
                .DrawLine()
                If ConfigRennelor.configuration.gStyleBoliches1 = 2 Then
                    .NormalBiggerFont()
                Else
                    .BigFont()
                End If
                .GotoSixth(1)
                .WriteChars("")
                .GotoSixth(1)
                .WriteChars("Cant.")
                .GotoSixth(2.5)
                .WriteChars("Descripcion")
                .WriteLine("")
                .DrawLine()
                If ConfigRennelor.configuration.gStyleBoliches1 = 2 Then
                    .NormalBiggerFont()
                Else
                    .BigFont()
                End If
                .GotoSixth(1)
                .WriteChars(Cant)
                .GotoSixth(2)
                .WriteChars(clsProductos1._Nombre)
                .WriteLine("")
                If ConfigRennelor.configuration.gStyleBoliches1 = 2 Then
                    .BigFont()
                Else
                    .MaxFont()
                End If
                .DrawLine()
                .GotoSixth(1)
                ' The reason line is written only when a non-empty reason was given.
                If porque.Length > 0 Then
                    .WriteLine("")
                    .WriteChars("Porque: " & porque)
                    .WriteLine("")
                End If

                ' For styles 64 and 229, blank lines and a dot are printed to feed extra paper
                ' before the cut.
                If configuration.gStyleBoliches1 = 64 Or configuration.gStyleBoliches1 = 229 Then
                    .WriteLine("")
                    .WriteLine("")
                    .WriteLine("")
                    .WriteLine(".")
                End If
                .CutPaper()
                .EndDoc()
            End With
        Next

    End Sub

    ''' <summary>
    ''' Prints a "PEDIDO CANCELADO" ticket naming the platform, the account id and the platform
    ''' order number.
    ''' </summary>
    Public Sub ImprimirTicketPedidoCancelado(nroOrdenPlataforma As String, visitaId As Integer, plataforma As Integer)
        Dim ctlImpresora As New ctlImpresoras
        Dim ctlProductos1 = New ctlProductos
        ' Uses the invoice printer and falls back to the account printer; if both are empty it
        ' only shows a message.
        Dim Impresora As String = ctlImpresora.DevolverImprimirFacturaFisico
        Dim bNoEncuentro = False
        If Impresora.Length = 0 Then
            Impresora = ctlImpresora.devolverImpresoraCuentaFisico
            If Impresora.Length = 0 Then
                MsgBox("No puedo encontrar la impresora")
                Exit Sub
            End If
        End If

        Dim grillaImprimir As PrinterClass = New PrinterClass(Windows.Forms.Application.StartupPath, Impresora, bNoEncuentro, "Cancelar Orden", False)
        If bNoEncuentro = False Then
            MsgBox("No puedo encontrar la impresora " & Impresora)
            Exit Sub
        End If
        Dim escrPlataf = ""
        ' Maps the numeric platform code to its printed label; any code outside 1 to 8 leaves the
        ' label empty.
        Select Case plataforma
            Case 1
                escrPlataf = "PEDIDOS YA"
            Case 2
                escrPlataf = "RESTOMENU"
            Case 3
                escrPlataf = "TelbeTec"
            Case 4
                escrPlataf = "PerformancePHP"
            Case 5
                escrPlataf = "YAIGO"
            Case 6
                escrPlataf = "TAPEKE"
            Case 7
                escrPlataf = "KIOSKO"
            Case 8
                escrPlataf = "PATIO"
        End Select

        With grillaImprimir
            .AlignCenter()
            .MaxFont()
            .Bold = True
            .WriteLine("PEDIDO CANCELADO")
            .WriteLine("")
            .WriteLine("")
            .GotoSixth(1)
            .NormalFont()
            .WriteLine("Fecha:" & Date.Now.ToString)
            .WriteLine("")
            .DrawLine()
            .BigSmallerFont()
            .GotoSixth(1)
            .WriteChars("")
            .GotoSixth(1)
            .WriteChars("Pedido: " & escrPlataf)
            .WriteLine("")
            .WriteChars("CuentaId: " & visitaId)
            .WriteLine("")
            ' The order number is printed only when longer than one character, so an empty or
            ' single-character value is omitted.
            If nroOrdenPlataforma.Length > 1 Then
                .WriteLine("")
                .WriteChars("Pedido Nro: " & nroOrdenPlataforma)
                .WriteLine("")
            End If

            .CutPaper()
            .EndDoc()
        End With
    End Sub

    ''' <summary>
    ''' Shows a message box that closes itself after iSeconds by running a VBScript Popup inside
    ''' mshta.
    ''' </summary>
    Public Function MessageTimeOut(ByVal sMessage As String, ByVal sTitle As String, ByVal iSeconds As Integer) As Boolean
        Try
            Dim MyShell = CreateObject("WScript.Shell")
            ' Double quotes in the message and title are doubled so they stay inside the VBScript
            ' string literals; for example, Say "hi" becomes Say ""hi"". WScript.Shell.Run does
            ' not wait by default, so this returns as soon as the popup is launched.
            MyShell.Run("mshta.exe vbscript:close(CreateObject(""WScript.shell"").Popup(""" & Replace(sMessage, """", """""") & """," & iSeconds & ",""" & Replace(sTitle, """", """""") & """))")
            MessageTimeOut = True
        Catch ex As Exception
            ' If the shell cannot be created or run, a normal blocking MsgBox is shown and False
            ' is returned.
            MsgBox(sMessage)
            MessageTimeOut = False
        End Try
    End Function

    ''' <summary>
    ''' Refresh works only after a successful login has set a waiter id.
    ''' </summary>
    Private Sub butRefresh_Click(sender As Object, e As EventArgs) Handles butRefresh.Click
        If _gMeseroID1 = 0 Then
            MsgBox("Debe iniciar con un usuario valido")
            Exit Sub
        End If
        tick1()
    End Sub

    ''' <summary>
    ''' Closing this form ends the whole application when gPedidosYa is set. For style 290, orders
    ''' are first deleted through the API, except when SoyComputadoraRennelor returns True.
    ''' </summary>
    Private Sub frmDeliveryRestomenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If gPedidosYa Then
            If Not PropiedadesGenerales.SoyComputadoraRennelor() And configuration.gStyleBoliches1 = 290 Then
                DeleteOrdersRennelorAPI()
            End If
            Application.Exit()

        End If
    End Sub


    ''' <summary>
    ''' Double-clicking the CuentaID cell of a PedidosYa order with no account yet creates one for
    ''' it.
    ''' </summary>
    Private Sub dgvPedidosYa_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedidosYa.CellDoubleClick
        If _TipoUsuarioID = 1 Or _TipoUsuarioID = 7 Then
            If dgvPedidosYa.Columns(e.ColumnIndex).Name = "CuentaID" Then
                Dim visitaID As Integer = NZ(dgvPedidosYa.Rows(e.RowIndex).Cells("CuentaID").Value, 0)
                If visitaID = 0 Then
                    Dim nroOrden As Long = NZ(dgvPedidosYa.Rows(e.RowIndex).Cells("Nro").Value, 0)
                    Dim Err = ""
                    Dim ctlconsumos As New ctlDetalleCuentaIntermediaria
                    Dim delApp = 1
                    Dim deliveryAppNombre = "PeYa"

                    ' Uses the local name from the PedidosYa credentials matched through PeYaId
                    ' for platform 1. When there is no row or the value is null, the name stays
                    ' "PeYa".
                    Dim DTConsulta = BD.ConsultaVer("select CredencialesPedidosYa.NombreLocal  from DeliveryApp inner join CredencialesPedidosYa on CredencialesPedidosYa.PedidosYaID=DeliveryApp.PeYaId where ORDER_NO ='" & nroOrden & "' and DeliveryApp.PLATAFORMA=1")
                    If DTConsulta.Rows.Count > 0 Then
                        deliveryAppNombre = NZ(DTConsulta.Rows(0)(0), "PeYa")
                    End If
                    ' The code reads Err and visitaID after the call, showing Err on failure and
                    ' writing the new account id into the cell on success, so it relies on the
                    ' call to fill them.
                    If ctlconsumos.MeterEnLaCuentaDeliveryPlataforma(nroOrden, _gMeseroID1, Err, visitaID, delApp, deliveryAppNombre) = False Then
                        MsgBox(Err)
                    Else
                        dgvPedidosYa.Rows(e.RowIndex).Cells("CuentaID").Value = visitaID
                        MsgBox("Exito!")
                    End If

                Else
                    MsgBox("Ese pedido ya tiene una visita")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same linking flow as the PedidosYa grid, but the account name comes from the Patio
    ''' credentials, with "Patio" as the default.
    ''' </summary>
    Private Sub dgvPatio_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPatio.CellDoubleClick
        If _TipoUsuarioID = 1 Or _TipoUsuarioID = 7 Then
            If dgvPatio.Columns(e.ColumnIndex).Name = "CuentaID" Then
                Dim visitaID As Integer = NZ(dgvPatio.Rows(e.RowIndex).Cells("CuentaID").Value, 0)
                If visitaID = 0 Then
                    Dim nroOrden As Long = NZ(dgvPatio.Rows(e.RowIndex).Cells("Nro").Value, 0)
                    Dim Err = ""
                    Dim ctlconsumos As New ctlDetalleCuentaIntermediaria
                    'Pasarlo a Cuenta intermediaria
                    Dim delApp = 1
                    Dim deliveryAppNombre = "Patio"

                    ' The query matches CredencialesPatio.ID against DeliveryApp.PeYaId and
                    ' filters on PLATAFORMA=1, exactly as the PedidosYa query does.
                    Dim DTConsulta = BD.ConsultaVer("Select CredencialesPatio.Descripcion from DeliveryApp inner join CredencialesPatio on CredencialesPatio.ID=DeliveryApp.PeYaId where ORDER_NO ='" & nroOrden & "' and DeliveryApp.PLATAFORMA=1")
                    If DTConsulta.Rows.Count > 0 Then
                        deliveryAppNombre = NZ(DTConsulta.Rows(0)(0), "Patio")
                    End If
                    If ctlconsumos.MeterEnLaCuentaDeliveryPlataforma(nroOrden, _gMeseroID1, Err, visitaID, delApp, deliveryAppNombre) = False Then
                        MsgBox(Err)
                    Else
                        dgvPatio.Rows(e.RowIndex).Cells("CuentaID").Value = visitaID
                        MsgBox("Exito!")
                    End If

                Else
                    MsgBox("Ese pedido ya tiene una visita")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens a non-modal product-check window for the date selected in dtpDesdeDate.
    ''' </summary>
    Private Sub butCheckProds_Click(sender As Object, e As EventArgs) Handles butCheckProds.Click
        Dim frmProds = New frmProdsNoExisten
        frmProds._fecha = dtpDesdeDate.Value

        frmProds.Show()
    End Sub

    Private Sub butComparar_Click(sender As Object, e As EventArgs) Handles butComparar.Click
        Dim frm As New frmCheckProductosRestomenu
        frm.Show()
    End Sub

    ''' <summary>
    ''' Flips the checked state on every click, so each click toggles the secondary-server option.
    ''' </summary>
    Private Sub butServidorSecundario_Click(sender As Object, e As EventArgs) Handles butServidorSecundario.Click
        If butServidorSecundario.Checked Then
            butServidorSecundario.Checked = False
        Else
            butServidorSecundario.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Logs in a waiter and starts Tapeke processing. As an Async Sub the caller cannot await it,
    ''' so errors are handled only by the Try below.
    ''' </summary>
    Public Async Sub iniciarTapeke(meseroId As Integer, tipoUsuarioId As Integer)

        If meseroId = 0 Then
            Dim inputBox = New frmInputBoxPassword
            inputBox._soloClave = True
            inputBox.ShowDialog()
            ' Cancelling the password dialog leaves both user fields unchanged and starts nothing.
            If inputBox._MeseroID = 0 Then
                Exit Sub
            End If

            _gMeseroID1 = inputBox._MeseroID
            _TipoUsuarioID = inputBox._TipoUsuarioID
        Else
            _gMeseroID1 = meseroId
            _TipoUsuarioID = tipoUsuarioId
        End If
        ' Or does not short-circuit, so VerificarTurno runs even when the id is already 0. A
        ' failed shift check clears the id, which blocks refresh and any later start.
        If _gMeseroID1 = 0 Or Not VerificarTurno() Then
            _gMeseroID1 = 0
            Exit Sub
        End If
        Try
            Dim keys = New clsCredencialesAPI
            ' Fills keyRestaurantTapeke. When it stays empty the Tapeke tab is removed and no
            ' timer or processing starts.
            keys.DevolverDataTapeke(keyRestaurantTapeke, "")
            If keyRestaurantTapeke = "" Then
                tabControlMain.TabPages.Remove(tbTApeke)
                Exit Try

            End If
            TimerRestomenu.Enabled = True
            TimerRestomenu.Start()
            butStart.Enabled = False
            ' Styles 389 and 268 keep the stop button disabled, so polling cannot be stopped from
            ' this form.
            If Not configuration.gStyleBoliches1 = 389 Then

                If Not configuration.gStyleBoliches1 = 268 Then
                    butStop.Enabled = True
                End If
            End If
            lblErrors.Focus()
            Dim ctlConfigs = New ctlConfiguraciones
            Dim MsgError As String = ""
            Dim PorcentajeDescuento As Boolean
            Dim ValorPorcentajeDescuento As Double
            ' Fills descripcion, which is appended to the window title; the title is appended to
            ' on each start rather than replaced.
            ctlConfigs.DevolverPorcentaje(PorcentajeDescuento, ValorPorcentajeDescuento, MsgError, descripcion)
            Text = Text & "Tapeke-On line- " & descripcion.ToString()
            ' Exceptions thrown by ProcesarTapeke after the await also land in the Catch, which
            ' replaces the title with "Tapeke - Error".
            Await ProcesarTapeke()
        Catch ex As Exception
            Text = "Tapeke - Error"
            SetErrorLabel(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Same login and shift flow as iniciarTapeke, for Patio. Nothing is awaited, so it finishes
    ''' before returning.
    ''' </summary>
    Public Async Sub iniciarPatio(meseroId As Integer, tipoUsuarioId As Integer)

        If meseroId = 0 Then
            Dim inputBox = New frmInputBoxPassword
            inputBox._soloClave = True
            inputBox.ShowDialog()
            If inputBox._MeseroID = 0 Then
                Exit Sub
            End If

            _gMeseroID1 = inputBox._MeseroID
            _TipoUsuarioID = inputBox._TipoUsuarioID
        Else
            _gMeseroID1 = meseroId
            _TipoUsuarioID = tipoUsuarioId
        End If
        If _gMeseroID1 = 0 Or Not VerificarTurno() Then
            _gMeseroID1 = 0
            Exit Sub
        End If
        Try
            Dim keys = New clsCredencialesAPI
            ' Fills PatioRemoteID1 and keyRestaurantPatio; an empty key removes the Patio tab and
            ' leaves the timer and _PatioAPI unchanged.
            keys.DevolverDataPatio(PatioRemoteID1, keyRestaurantPatio)
            If keyRestaurantPatio = "" Then
                tabControlMain.TabPages.Remove(TabPatio)
                Exit Try

            End If
            TimerRestomenu.Enabled = True
            TimerRestomenu.Start()
            _PatioAPI = True
            butStart.Enabled = False
            If Not configuration.gStyleBoliches1 = 389 Then

                If Not configuration.gStyleBoliches1 = 268 Then
                    butStop.Enabled = True
                End If
            End If
            lblErrors.Focus()
            ' The title uses whatever descripcion already holds, because this path does not call
            ' DevolverPorcentaje.
            Text = Text & "Patio-On line- " & descripcion.ToString()

        Catch ex As Exception
            Text = "Patio - Error"
            SetErrorLabel(ex.Message)
        End Try

    End Sub

End Class
