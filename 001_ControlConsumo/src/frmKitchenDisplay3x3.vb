' Runs a kitchen display that polls the database for unfinished order lines and shows up to nine
' orders in a 3x3 grid, each panel holding an order button, a table label, a waiter label, an
' elapsed-time label and a RichTextBox of item lines. Cargar groups the query rows into one text
' per order and passes each to mandar, which stores it in the ColaKDS slot matching its panel,
' fills that panel with CargarInfo and clears the later panels with LimpiarInfo. An order button
' click, or typing its number after key value 109, goes through darPorTerminado, which stamps the
' order as finished, may send a ready message through a Selenium-driven Chrome session on WhatsApp
' Web, and reloads. In the Smash style that browser session starts at load; if starting fails, a
' chromedriver build matching the installed Chrome is fetched from the Chrome for Testing list and
' the start is retried. _PedidoCant is shared by Cargar, mandar and darPorTerminado as both the
' count of loaded orders and the next slot index.
Imports ControlConsumoLib
Imports ConfigRennelor
Imports System.IO
Imports Newtonsoft.Json
Imports Microsoft.Win32
Imports System.Reflection
Imports System.Net
Imports System.Web

Partial Public Class frmKitchenDisplay3x3

    'CONTROL DE LINEAS SCROLL VIEW
    Public Const GWL_STYLE As Integer = -16, WS_VSCROLL As Integer = &H200000, WS_HSCROLL As Integer = &H100000
    ''' <summary>
    ''' Reads a window's style bits; with GWL_STYLE, masking by WS_VSCROLL tells whether the
    ''' vertical scrollbar is currently shown, which resizeFont uses to test whether the text fits.
    ''' </summary>
    Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer) As Integer
    Public Declare Function GetSystemMetrics Lib "user32.dll" (ByVal nIndex As Integer) As Integer

    ''' <summary>
    ''' Filled only at load in the Smash style; startDriver reads its first row to build
    ''' clsSendWhat.
    ''' </summary>
    Dim dtConfi As DataTable
    ''' <summary>
    ''' Stays Nothing unless startDriver got past creating the browser; darPorTerminado and the
    ''' closing handler check it before touching the browser.
    ''' </summary>
    Dim driver As OpenQA.Selenium.IWebDriver
    Dim DriverService As OpenQA.Selenium.Chrome.ChromeDriverService
    ''' <summary>
    ''' Built in startDriver from the Config row and used by darPorTerminado to send the ready
    ''' message through driver.
    ''' </summary>
    Dim clsSendWhat As clsSendWhatsapp


    ''' <summary>
    ''' Finds the largest zoom, in 0.01 steps, at which the box's whole text shows without a
    ''' vertical scrollbar. If a scrollbar is present it shrinks until it goes; otherwise it grows
    ''' until one appears and then steps back until it goes again, so the text ends just short of
    ''' overflowing.
    ''' </summary>
    Sub resizeFont(ByVal RichTextBox1 As RichTextBox)
        RichTextBox1.SelectAll()
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        Dim hasScrollVert As Boolean

        ' The scrollbar flag is re-read from the window after every zoom change, because the
        ' control shows or hides it on its own as the text's height changes.
        hasScrollVert = (GetWindowLong(RichTextBox1.Handle, GWL_STYLE) And WS_VSCROLL) = WS_VSCROLL

        If hasScrollVert Then
            While hasScrollVert
                RichTextBox1.ZoomFactor -= 0.01
                hasScrollVert = (GetWindowLong(RichTextBox1.Handle, GWL_STYLE) And WS_VSCROLL) = WS_VSCROLL
            End While
        Else
            While Not hasScrollVert
                RichTextBox1.ZoomFactor += 0.01

                hasScrollVert = (GetWindowLong(RichTextBox1.Handle, GWL_STYLE) And WS_VSCROLL) = WS_VSCROLL
                ' Growth has overshot by one step; shrinking until the bar vanishes again and
                ' leaving the outer loop keeps the last zoom that fit.
                If hasScrollVert Then
                    While hasScrollVert
                        RichTextBox1.ZoomFactor -= 0.01
                        hasScrollVert = (GetWindowLong(RichTextBox1.Handle, GWL_STYLE) And WS_VSCROLL) = WS_VSCROLL
                    End While
                    Exit While
                End If

            End While
        End If
    End Sub

    ''' <summary>
    ''' Acts only on key values 107 and 109; KeyPreview, set at load, lets the form see them while a
    ''' child control has focus. Exceptions raised inside FuncKeysModule are absorbed here.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyValue = 107 Then
                FuncKeysModule(e.KeyValue)
                e.Handled = True
            End If

            If e.KeyValue = 109 Then
                FuncKeysModule(e.KeyValue)
                e.Handled = True
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Slots 1 to 9 match the nine panels and slot 0 is never used; Cargar replaces the whole array
    ''' on each refresh, so entries after the last loaded order are Nothing.
    ''' </summary>
    Dim ColaKDS(10) As KDS
    ''' <summary>
    ''' One order as shown in a panel: visit, order number, table, waiter, send type, take-away
    ''' name, time of its first line and the item text built by Cargar.
    ''' </summary>
    Private Class KDS
        Public hora As Date
        Public Mesa As String
        Public VisitaId As Integer
        Public Orden As Integer
        Public Mesero As String
        Public TipoEnvio As String
        Public ParaLlevar As String
        Public Detalle As String
    End Class
    ''' <summary>
    ''' Asks for an order number and searches the queue for it. With key value 109 each matching
    ''' order is marked finished; with 107 the text of the panel showing it is displayed in a
    ''' message box.
    ''' </summary>
    Sub FuncKeysModule(value As Integer)

        Select Case value

            Case 109
                Dim funckeys As String = InputBox("Orden:")
                If IsNumeric(funckeys) Then
                    ' A slot that is Nothing throws on .Orden, which ends the search; for 109 the
                    ' KeyDown handler absorbs it, for 107 the local Try does.
                    For w As Integer = 1 To 10
                        If ColaKDS(w).Orden = CDbl(funckeys) Then
                            ' darPorTerminado reloads through Cargar, so the remaining iterations
                            ' read the refreshed ColaKDS array.
                            darPorTerminado(ColaKDS(w).VisitaId, ColaKDS(w).Orden)
                        End If
                    Next
                End If
            Case 107
                Try
                    Dim funckeys As String = InputBox("Orden:")
                    If IsNumeric(funckeys) Then
                        For w As Integer = 1 To 10
                            If ColaKDS(w).Orden = CDbl(funckeys) Then
                                ' The slot index picks the panel; slot 10 can be filled by
                                ' Cargar's trailing mandar call but has no panel, so a match there
                                ' shows nothing.
                                Select Case w

                                    Case 1
                                        MsgBox(TextBox1.Text)
                                    Case 2
                                        MsgBox(TextBox2.Text)
                                    Case 3
                                        MsgBox(TextBox3.Text)
                                    Case 4
                                        MsgBox(TextBox4.Text)
                                    Case 5
                                        MsgBox(TextBox5.Text)
                                    Case 6
                                        MsgBox(TextBox6.Text)
                                    Case 7
                                        MsgBox(TextBox7.Text)
                                    Case 8
                                        MsgBox(TextBox8.Text)
                                    Case 9
                                        MsgBox(TextBox9.Text)
                                End Select
                            End If
                        Next
                    End If
                Catch ex As Exception

                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Number of orders stored by mandar in the current refresh, and the slot index of the last
    ''' one; Cargar saves its previous value to decide whether to beep.
    ''' </summary>
    Dim _PedidoCant As Integer = 0
    ''' <summary>
    ''' Sets the title in the Despacho style, applies the saved font to the nine detail boxes before
    ''' the first load so resizeFont zooms against the right font, then loads the orders.
    ''' </summary>
    Private Sub frmKitchenDisplay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PropiedadesGenerales.setIcon(Icon)
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Despacho Then
            Me.Text = "Despacho"
        End If
        TextBox1.Font = My.Settings.SettingFontKDS
        TextBox2.Font = My.Settings.SettingFontKDS
        TextBox3.Font = My.Settings.SettingFontKDS
        TextBox4.Font = My.Settings.SettingFontKDS
        TextBox5.Font = My.Settings.SettingFontKDS
        TextBox6.Font = My.Settings.SettingFontKDS
        TextBox7.Font = My.Settings.SettingFontKDS
        TextBox8.Font = My.Settings.SettingFontKDS
        TextBox9.Font = My.Settings.SettingFontKDS
        Cargar()
        KeyPreview = True

        ' Only the Smash style reads Config and opens the browser session used for ready messages.
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Smash Then

            dtConfi = ControlConsumoLib.BD_Mysql.ConsultaVer("*", "Config")
            startDriver()

        End If

    End Sub

    ''' <summary>
    ''' Starts Chrome under Selenium, opens WhatsApp Web and builds the sender from the Config row.
    ''' On any failure it shows the error, tries to download a matching chromedriver and calls
    ''' itself again after the delay, so each failure repeats the download-and-retry cycle.
    ''' Exceptions thrown by the download inside the Catch are not caught here and propagate to the
    ''' caller.
    ''' </summary>
    Sub startDriver()

        Try
            'asignale la ruta del controlador respectivo al navegador
            Dim chromedriverFilename As String = "chromedriver.exe"

            ' A chromedriver.exe next to the application takes priority; otherwise Selenium's
            ' default service lookup is used.
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & chromedriverFilename) Then
                DriverService = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService(My.Application.Info.DirectoryPath & "\" & chromedriverFilename)
            Else
                DriverService = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService()
            End If
            DriverService.HideCommandPromptWindow = True

            Dim chromeoptions As New OpenQA.Selenium.Chrome.ChromeOptions
            ' Keeps the browser profile in User_data under the application folder, so the
            ' browser's session data persists between runs.
            chromeoptions.AddArguments("user-data-dir=" & My.Application.Info.DirectoryPath & "\User_data")
            chromeoptions.AddArguments("disable-popup-blocking")

            ' Any earlier browser is disposed before a new one is created, so a retry does not
            ' leave two sessions open.
            If driver Is Nothing Then
            Else

                driver.Dispose()
                driver = Nothing

            End If

            driver = New OpenQA.Selenium.Chrome.ChromeDriver(DriverService, chromeoptions)
            ' Page loads may take up to 180 seconds before Selenium gives up, and the 5-second
            ' pause gives the new browser time to settle before navigating.
            driver.Manage.Timeouts.PageLoad = TimeSpan.FromSeconds(180)
            System.Threading.Thread.Sleep(5000)


            driver.Navigate.GoToUrl("https://web.whatsapp.com")

            ' Each argument is a column of the first Config row, so dtConfi must hold at least one
            ' row with these columns; if not, the exception sends control into the Catch and its
            ' retry path.
            clsSendWhat = New clsSendWhatsapp(dtConfi.Rows(0)("Css_Clip"), dtConfi.Rows(0)("Css_search"), dtConfi.Rows(0)("Css_Find_Contact"), dtConfi.Rows(0)("Css_Cerrar_Find"), dtConfi.Rows(0)("Css_Mensaje2"), dtConfi.Rows(0)("Css_Archivo"), dtConfi.Rows(0)("Css_Mandar_Archivo2"), dtConfi.Rows(0)("Css_Is_Contact"), dtConfi.Rows(0)("Css_New_Chat"))

        Catch ex As Exception
            MsgBox("Error inicializando, " & vbNewLine & ex.Message & vbNewLine & "actualizara los drivers de chrome")
            DownloadLatestVersionOfChromeDriver()
            PropiedadesGenerales.Delay(60)
            startDriver()
        End Try
    End Sub
    ''' <summary>
    ''' Periodic refresh; every tick rebuilds the whole queue and all nine panels from the database.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Cargar()
    End Sub

    ''' <summary>
    ''' Reads unfinished order lines and builds one text per order. Rows arrive ordered by order
    ''' number, visit, time and product, so lines of one order are contiguous and a change of visit
    ''' Id or order number marks the start of the next order. At most nine orders are shown; a count
    ''' of the rest goes to lblTotal.
    ''' </summary>
    Sub Cargar()
        ' Only lines with an hour later than today minus eight days are read, so older unfinished
        ' lines never reach the display.
        Dim fecha As Date = Today.AddDays(-8)

        Dim dt As DataTable
        Dim agregado As String = ""
        ' In Access mode the ProductosCombo column is an empty string; otherwise a subquery
        ' concatenates the combo product IDs of each detail line into one value for
        ' cargarProductoCombo.
        If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
            agregado = ", '' as ProductosCombo"
        Else
            agregado = ",(select " + VariableGeneral.setconcatStr("ProductosCombos.ProductoID") + " as combo from ProductosCombos where ProductosCombos.DetalleCuentaID = DetalleCuenta.ID ) as ProductosCombo"
        End If

        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Despacho Then
            ' The Despacho station sees every unfinished line regardless of product type.
            dt = ControlConsumoLib.BD.ConsultaVer("SELECT Visitas.Id, Mesas.Nombre as Mesa, Meseros.Nombre as Mesero, TipoEnvios.Nombre as TipoEnvio,ParaLlevar.Nombre as ParaLlevar, Productos.Nombre as Producto,DetalleCuenta.Orden, DetalleCuenta.Cantidad,  DetalleCuenta.Hora,DetalleCuenta.Borrada, Observaciones.Observacion " & agregado & " FROM  ((((((((DetalleCuenta INNER JOIN Visitas ON DetalleCuenta.visitaID = Visitas.ID)  INNER JOIN  Productos ON Productos.ID = DetalleCuenta.ProductoID)  INNER JOIN Meseros ON Meseros.MeseroID = DetalleCuenta.TomoPedidoMeseroID)  LEFT JOIN Observaciones ON Observaciones.DetalleCuentaID=DetalleCuenta.ID)  LEFT JOIN Mesas  ON Mesas.ID = Visitas.MesaID)  LEFT JOIN TipoEnvios ON Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID)   LEFT JOIN ParaLlevar ON Visitas.ParaLlevarID = ParaLlevar.ParaLlevarID)    INNER JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID)   where DetalleCuenta.Hora > " + ArmarFecha(fecha) + " and Terminado is null  order by DetalleCuenta.Orden, Visitas.Id, DetalleCuenta.Hora, Productos.Nombre")
        Else
            ' Other stations only see lines whose product type's kitchen display is a printer
            ' whose NombreFisico contains this computer's name.
            dt = ControlConsumoLib.BD.ConsultaVer("SELECT Visitas.Id, Mesas.Nombre as Mesa, Meseros.Nombre as Mesero, TipoEnvios.Nombre as TipoEnvio,ParaLlevar.Nombre as ParaLlevar, Productos.Nombre as Producto,DetalleCuenta.Orden, DetalleCuenta.Cantidad,  DetalleCuenta.Hora,DetalleCuenta.Borrada, Observaciones.Observacion  " & agregado & " FROM  ((((((((DetalleCuenta INNER JOIN Visitas ON DetalleCuenta.visitaID = Visitas.ID)  INNER JOIN  Productos ON Productos.ID = DetalleCuenta.ProductoID)  INNER JOIN Meseros ON Meseros.MeseroID = DetalleCuenta.TomoPedidoMeseroID)  LEFT JOIN Observaciones ON Observaciones.DetalleCuentaID=DetalleCuenta.ID)  LEFT JOIN Mesas  ON Mesas.ID = Visitas.MesaID)  LEFT JOIN TipoEnvios ON Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID)   LEFT JOIN ParaLlevar ON Visitas.ParaLlevarID = ParaLlevar.ParaLlevarID)    INNER JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID)   INNER JOIN Impresoras ON (TiposProductos.kitchenDisplayID = Impresoras.ImpresoraID  and NombreFisico LIKE '%" + My.Computer.Name + "%' )   where DetalleCuenta.Hora > " + ArmarFecha(fecha) + " and Terminado is null  order by DetalleCuenta.Orden, Visitas.Id, DetalleCuenta.Hora, Productos.Nombre")
        End If

        Dim id As Integer = 0
        Dim mesa As String = ""
        Dim TipoEnvio As String = ""
        Dim ParaLlevar As String = ""
        Dim mesero As String = ""
        Dim orden As Integer = 0
        Dim hora As Date
        Dim detalle As String = ""
        ' A fresh array on each refresh drops every order from the previous one; mandar refills it
        ' from slot 1.
        ColaKDS = New KDS(10) {}
        ' No pending lines: all nine panels are cleared and the count reset so the next order to
        ' arrive triggers the beep.
        If dt.Rows.Count = 0 Then
            LimpiarInfo(butOrden1, lblMesa1, lblMesero1, lblHora1, TextBox1)
            LimpiarInfo(butOrden2, lblMesa2, lblMesero2, lblHora2, TextBox2)
            LimpiarInfo(butOrden3, lblMesa3, lblMesero3, lblHora3, TextBox3)
            LimpiarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4)
            LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
            LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
            LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
            LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
            LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            _PedidoCant = 0
        Else
            Dim lastCant = _PedidoCant
            _PedidoCant = 0

            For i As Integer = 0 To dt.Rows.Count - 1
                ' A new order starts here; the first row only captures the time, later ones first
                ' flush the collected order through mandar and reset the accumulators.
                If id <> dt.Rows(i)("Id") Or orden <> NZ(dt.Rows(i)("Orden"), Today) Then
                    If i = 0 Then
                        ' The order's time is that of its first row, which under the sort order is
                        ' its earliest line.
                        hora = NZ(dt.Rows(i)("hora"), Today)
                    Else
                        mandar(id, mesa, TipoEnvio, ParaLlevar, mesero, orden, hora, detalle)

                        mesa = ""
                        mesero = ""
                        orden = 0
                        detalle = ""
                        TipoEnvio = ""
                        ParaLlevar = ""

                        hora = NZ(dt.Rows(i)("hora"), Today)
                    End If

                    id = dt.Rows(i)("Id")
                    mesa = NZ(dt.Rows(i)("Mesa"), "")
                    TipoEnvio = NZ(dt.Rows(i)("TipoEnvio"), "")
                    ParaLlevar = NZ(dt.Rows(i)("ParaLlevar"), "")
                    mesero = dt.Rows(i)("Mesero")
                    orden = NZ(dt.Rows(i)("Orden"), 0)

                    ' A deleted line is framed with XxX markers and followed by an indented note,
                    ' e.g. 2 deleted Fries with no observation give "XxX 2x  Fries XxX" then "   x
                    ' Item Borrado".
                    If NZ(dt.Rows(i)("borrada"), 0) Then
                        detalle = detalle & "XxX " & NZ(dt.Rows(i)("Cantidad"), 0) & "x  " & NZ(dt.Rows(i)("Producto"), "") & " XxX " & Chr(13) & Chr(10)
                        If NZ(dt.Rows(i)("Observacion"), "").ToString.Length > 0 Then
                            detalle = detalle & "   - " & NZ(dt.Rows(i)("Observacion"), "") & " - Item Borrado" & Chr(13) & Chr(10)
                        Else
                            detalle = detalle & "   x " & "Item Borrado" & Chr(13) & Chr(10)
                        End If
                    Else
                        detalle = detalle & NZ(dt.Rows(i)("Cantidad"), 0) & "x  " & NZ(dt.Rows(i)("Producto"), "") & Chr(13) & Chr(10)
                        ' Appends one indented line per component group of a combo, right after
                        ' the product line it belongs to.
                        cargarProductoCombo(detalle, NZ(dt.Rows(i)("ProductosCombo"), ""))
                        If NZ(dt.Rows(i)("Observacion"), "").ToString.Length > 0 Then
                            detalle = detalle & "   - " & NZ(dt.Rows(i)("Observacion"), "") & Chr(13) & Chr(10)
                        End If
                    End If

                Else


                    If NZ(dt.Rows(i)("borrada"), 0) Then
                        detalle = detalle & "XxX " & NZ(dt.Rows(i)("Cantidad"), 0) & "x  " & NZ(dt.Rows(i)("Producto"), "") & " XxX " & Chr(13) & Chr(10)
                        If NZ(dt.Rows(i)("Observacion"), "").ToString.Length > 0 Then
                            detalle = detalle & "   - " & NZ(dt.Rows(i)("Observacion"), "") & " - Item Borrado" & Chr(13) & Chr(10)
                        Else
                            detalle = detalle & "   x " & "Item Borrado" & Chr(13) & Chr(10)
                        End If
                    Else
                        detalle = detalle & NZ(dt.Rows(i)("Cantidad"), 0) & "x  " & NZ(dt.Rows(i)("Producto"), "") & Chr(13) & Chr(10)
                        cargarProductoCombo(detalle, NZ(dt.Rows(i)("ProductosCombo"), ""))
                        If NZ(dt.Rows(i)("Observacion"), "").ToString.Length > 0 Then
                            detalle = detalle & "   - " & NZ(dt.Rows(i)("Observacion"), "") & Chr(13) & Chr(10)
                        End If
                    End If

                End If

                ' Stops after the ninth order has been flushed. The row just processed, the first
                ' of the tenth order, is still in the accumulators, so the call after the loop
                ' stores it in slot 10 with no panel and _PedidoCant ends at 10.
                If _PedidoCant = 9 Then
                    Exit For
                End If

            Next
            ' Flushes the last order collected, since the loop only flushes when the next order
            ' starts.
            mandar(id, mesa, TipoEnvio, ParaLlevar, mesero, orden, hora, detalle)

            ' Beeps three times when this refresh holds more orders than the last one, unless the
            ' Silencioso style is set. Each 1.2-second pause blocks the UI thread and keeps the
            ' next Play from cutting the previous sound short.
            If lastCant < _PedidoCant Then
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.Silencioso Then
                Else
                    My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/beep.wav")
                    System.Threading.Thread.Sleep(1200)
                    My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/beep.wav")
                    System.Threading.Thread.Sleep(1200)
                    My.Computer.Audio.Play(Directory.GetCurrentDirectory & "/beep.wav")
                End If

            End If
            ' Counts distinct order numbers among all rows; more than nine shows how many are not
            ' on screen, e.g. 12 distinct orders show 3.
            Dim t As Integer = dt.AsDataView.ToTable(True, "Orden").Rows.Count
            If t > 9 Then
                lblTotal.Text = t - 9
                lblTotal.Visible = True
            Else
                lblTotal.Text = "0"
                lblTotal.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends combo component lines to Detalle. ProductosCombo is a comma-separated list whose
    ''' entries are split on "-" into a product ID, a flag and a number; consecutive equal entries
    ''' are counted as one run. For "7-1-0,7-1-0,9-1-2", with both components routed to this
    ''' computer, it appends "  -2 " plus the name of 7, then "  +1 " plus the name of 9.
    ''' </summary>
    Sub cargarProductoCombo(ByRef Detalle As String, ProductosCombo As String)
        If ProductosCombo.Length > 0 Then
            Dim productos() As String = ProductosCombo.Split(New Char() {","c})
            Dim keep As String = ""
            Dim counter As Integer = 0
            Dim counte As Integer = 0
            For Each splits As String In productos
                ' A different entry closes the previous run, which is written out before the new
                ' one starts with a count of 1; only consecutive repeats are merged, so "7,9,7"
                ' gives three runs.
                If keep <> splits Then
                    ' counte is zero only on the first entry, when there is no previous run to
                    ' write.
                    If counte > 0 Then
                        Dim prod As New ctlProductos
                        Dim vs As String()
                        vs = keep.ToString.Split("-")
                        Dim Print = ""
                        prod.SetProductoID((vs(0)))
                        ' prod loads product vs(0) and Print receives a value from
                        ' cargarDatosComboKitchenDisplay; the checks below compare it with this
                        ' computer's name.
                        prod.cargarDatosComboKitchenDisplay(Print)
                        If vs.Length > 1 Then
                            ' Unless Print equals this computer's name, or contains it together
                            ' with a ";", the flag is forced to "0" and the component is not
                            ' listed at this station.
                            If Print <> My.Computer.Name Then
                                If Print.ToString.Contains(My.Computer.Name) And Print.Contains(";") Then

                                Else
                                    vs(1) = "0"
                                End If
                            End If
                            If vs(1) = "1" Then


                                ' The third part picks the sign: zero writes "-", any other number
                                ' writes "+", followed by the run count and the product name.
                                If CDbl(vs(2)) = 0 Then
                                    Detalle = Detalle & "  -"
                                Else
                                    Detalle = Detalle & "  +"
                                End If

                                Detalle = Detalle & counter & " " & prod.getNombre & Chr(13) & Chr(10)
                            End If
                        Else
                            ' Entries without "-" are always listed with "+" as long as the
                            ' product ID is not empty.
                            If vs(0).Length > 0 Then
                                Detalle = Detalle & "  +" & counter & " " & prod.getNombre & Chr(13) & Chr(10)
                            End If
                        End If

                    End If

                    keep = splits
                    counter = 1

                Else
                    counter = counter + 1
                End If
                counte = counte + 1
            Next

            ' The last run is never closed inside the loop, so it is written here with the same
            ' rules, except that an entry without "-" is written without the empty-ID check.
            Dim prods As New ctlProductos
            Dim vses As String()
            vses = keep.ToString.Split("-")
            Dim Prints = ""
            prods.SetProductoID((vses(0)))
            prods.cargarDatosComboKitchenDisplay(Prints)
            If vses.Length > 1 Then
                If Prints <> My.Computer.Name Then
                    If Prints.ToString.Contains(My.Computer.Name) And Prints.Contains(";") Then

                    Else
                        vses(1) = "0"
                    End If
                End If
                If vses(1) = "1" Then


                    If CDbl(vses(2)) = 0 Then
                        Detalle = Detalle & "  -"
                    Else
                        Detalle = Detalle & "  +"
                    End If

                    Detalle = Detalle & counter & " " & prods.getNombre & Chr(13) & Chr(10)
                End If
            Else
                Detalle = Detalle & "  +" & counter & " " & prods.getNombre & Chr(13) & Chr(10)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Stores one order in the next slot and shows it in the panel with the same index. Every panel
    ''' after it is cleared, so after the last call of a refresh the panels past the final order are
    ''' empty even if they held orders before. Slot numbers above 9 match no Case and stay off
    ''' screen.
    ''' </summary>
    Sub mandar(ByVal visitaId As Integer, ByVal Mesa As String, ByVal TipoEnvio As String, ByVal ParaLlevar As String, ByVal mesero As String, ByVal Orden As Integer, ByVal hora As Date, ByVal detalle As String)
        _PedidoCant += 1
        If ColaKDS(_PedidoCant) Is Nothing Then
            ColaKDS(_PedidoCant) = New KDS
        End If
        ColaKDS(_PedidoCant).Orden = Orden
        ColaKDS(_PedidoCant).VisitaId = visitaId
        ColaKDS(_PedidoCant).Mesa = Mesa
        ColaKDS(_PedidoCant).TipoEnvio = TipoEnvio
        ColaKDS(_PedidoCant).ParaLlevar = ParaLlevar
        ColaKDS(_PedidoCant).Mesero = mesero
        ColaKDS(_PedidoCant).hora = hora
        ColaKDS(_PedidoCant).Detalle = detalle


        Select Case _PedidoCant
            Case 1
                CargarInfo(butOrden1, lblMesa1, lblMesero1, lblHora1, TextBox1, _PedidoCant)

                LimpiarInfo(butOrden2, lblMesa2, lblMesero2, lblHora2, TextBox2)
                LimpiarInfo(butOrden3, lblMesa3, lblMesero3, lblHora3, TextBox3)
                LimpiarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4)
                LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
                LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            Case 2
                CargarInfo(butOrden2, lblMesa2, lblMesero2, lblHora2, TextBox2, _PedidoCant)
                LimpiarInfo(butOrden3, lblMesa3, lblMesero3, lblHora3, TextBox3)
                LimpiarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4)
                LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
                LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            Case 3
                CargarInfo(butOrden3, lblMesa3, lblMesero3, lblHora3, TextBox3, _PedidoCant)
                LimpiarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4)
                LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
                LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            Case 4
                CargarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4, _PedidoCant)
                LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
                LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            Case 5
                CargarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5, _PedidoCant)
                LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
                LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            Case 6
                CargarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6, _PedidoCant)
                LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
                LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            Case 7
                CargarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7, _PedidoCant)
                LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
                LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            Case 8
                CargarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8, _PedidoCant)
                LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            Case 9
                CargarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9, _PedidoCant)
        End Select
    End Sub

    ''' <summary>
    ''' Empties a panel. The empty button Tag makes darPorTerminado ignore a click on it, and the
    ''' empty hour Tag makes SetTiempoTranscurrida leave the label alone.
    ''' </summary>
    Sub LimpiarInfo(ByRef button1 As Button, ByVal mesa As Label, ByVal mesero As Label, ByVal hora As Label, ByVal detalle As RichTextBox)
        button1.Text = ""
        button1.Tag = ""
        mesa.Text = ""
        mesero.Text = ""
        hora.Text = ""
        detalle.Text = ""
        hora.Tag = ""
    End Sub
    ''' <summary>
    ''' Fills a panel from ColaKDS(posicion). The button keeps the order number in Text and the
    ''' visit ID in Tag, which is exactly what its click handler passes to darPorTerminado.
    ''' </summary>
    Sub CargarInfo(ByRef button1 As Button, ByVal mesa As Label, ByVal mesero As Label, ByVal hora As Label, ByVal detalle As RichTextBox, ByVal posicion As Integer)
        button1.Text = ColaKDS(posicion).Orden
        button1.Tag = ColaKDS(posicion).VisitaId
        Dim mesaMostrar As String = ColaKDS(posicion).Mesa
        ' Without a table name, the send type is shown, followed by " - " and the take-away name
        ' when there is one.
        If mesaMostrar = "" Then
            mesaMostrar = ColaKDS(posicion).TipoEnvio & If(ColaKDS(posicion).ParaLlevar.Length > 0, " - " & ColaKDS(posicion).ParaLlevar, "")
        End If

        ' In fast-food mode the send type and take-away name replace the table name even when a
        ' table exists.
        If configuration.gComidaRapida Then
            mesaMostrar = ColaKDS(posicion).TipoEnvio & If(ColaKDS(posicion).ParaLlevar.Length > 0, " - " & ColaKDS(posicion).ParaLlevar, "")
        End If

        mesa.Text = mesaMostrar
        mesero.Text = ColaKDS(posicion).Mesero
        ' Only the Tag receives the time; the label's text is written by TimerReloj through
        ' SetTiempoTranscurrida.
        hora.Tag = ColaKDS(posicion).hora

        detalle.Text = ColaKDS(posicion).Detalle
        ' Zoom is recomputed each time the text is set, so a font change from butfont takes effect
        ' on the next refresh.
        resizeFont(detalle)

    End Sub


    ''' <summary>
    ''' Marks all lines of one order of one visit as finished, which removes them from Cargar's
    ''' query. When a browser session exists, it looks up the phone number of the waiter on those
    ''' lines and sends a ready message; sending errors are absorbed so the display still refreshes.
    ''' </summary>
    Sub darPorTerminado(visitaId As String, orden As String)
        ' Clicks on empty panels arrive with an empty Tag and Text and stop here.
        If visitaId = "" Or visitaId = "0" Or orden = "" Then
            Exit Sub
        End If
        ' Terminado set to the current time is what the "Terminado is null" filter in Cargar
        ' relies on.
        ControlConsumoLib.BD.ConsultaModificar("DetalleCuenta", "Terminado=" & ArmarFecha(Now), "VisitaId=" & visitaId & " and orden=" & orden)
        Try
            If driver Is Nothing Then
            Else

                Dim dv As DataTable
                ' The waiter is joined through DetalleCuenta.MeseroID, and the table comes from
                ' the visit; only the first row is used even if several phone numbers match.
                dv = ControlConsumoLib.BD.ConsultaVer("distinct Telefono,Mesas.Id as mesaID, Mesas.Nombre as Mesa", "((Meseros inner join DetalleCuenta on Meseros.MeseroId= DetalleCuenta.MeseroID) left join Visitas on Visitas.Id= DetalleCuenta.VisitaID) LEFT JOIN Mesas  ON Mesas.ID = Visitas.MesaID", "VisitaId=" & visitaId & " and orden=" & orden)
                If dv.Rows.Count > 0 Then

                    ' Adds " de " with the table name in bold only when the visit has a table with
                    ' a positive Id.
                    Dim mensaje As String = "Ya esta lista la orden *# " & orden & "* " & If(dv.Rows(0)("MesaID") > 0, " de *" & dv.Rows(0)("Mesa") & "*", "")
                    clsSendWhat.send("591", True, True, driver, dv.Rows(0)("Telefono"), mensaje, "", "", "", "", True, False, 1, True, False, False)
                End If
            End If

        Catch ex As Exception

        End Try
        ' Lowering the count before reloading makes lastCant one lower, so an order that arrives
        ' while this one is finished still makes Cargar beep even though the total stays the same.
        _PedidoCant -= 1
        Cargar()
    End Sub

    ''' <summary>
    ''' Each of the nine button handlers passes its own panel's visit ID and order number, set by
    ''' CargarInfo.
    ''' </summary>
    Private Sub butOrden1_Click(sender As System.Object, e As System.EventArgs) Handles butOrden1.Click
        darPorTerminado(butOrden1.Tag, butOrden1.Text)
    End Sub

    Private Sub butOrden2_Click(sender As System.Object, e As System.EventArgs) Handles butOrden2.Click
        darPorTerminado(butOrden2.Tag, butOrden2.Text)
    End Sub

    Private Sub butOrden3_Click(sender As System.Object, e As System.EventArgs) Handles butOrden3.Click
        darPorTerminado(butOrden3.Tag, butOrden3.Text)
    End Sub

    Private Sub butOrden4_Click(sender As System.Object, e As System.EventArgs) Handles butOrden4.Click
        darPorTerminado(butOrden4.Tag, butOrden4.Text)
    End Sub

    Private Sub butOrden5_Click(sender As System.Object, e As System.EventArgs) Handles butOrden5.Click
        darPorTerminado(butOrden5.Tag, butOrden5.Text)
    End Sub

    Private Sub butOrden6_Click(sender As System.Object, e As System.EventArgs) Handles butOrden6.Click
        darPorTerminado(butOrden6.Tag, butOrden6.Text)
    End Sub

    Private Sub butOrden7_Click(sender As System.Object, e As System.EventArgs) Handles butOrden7.Click
        darPorTerminado(butOrden7.Tag, butOrden7.Text)
    End Sub

    Private Sub butOrden8_Click(sender As System.Object, e As System.EventArgs) Handles butOrden8.Click
        darPorTerminado(butOrden8.Tag, butOrden8.Text)
    End Sub

    Private Sub butOrden9_Click(sender As System.Object, e As System.EventArgs) Handles butOrden9.Click
        darPorTerminado(butOrden9.Tag, butOrden9.Text)
    End Sub

    ''' <summary>
    ''' Starts from the current font, saves the choice in settings for the next load, and applies it
    ''' to all nine boxes at once.
    ''' </summary>
    Private Sub butfont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butfont.Click
        Dim fdlg As New FontDialog
        fdlg.Font = TextBox1.Font

        If fdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.SettingFontKDS = fdlg.Font
            My.Settings.Save()
            TextBox1.Font = fdlg.Font
            TextBox2.Font = fdlg.Font
            TextBox3.Font = fdlg.Font
            TextBox4.Font = fdlg.Font
            TextBox5.Font = fdlg.Font
            TextBox6.Font = fdlg.Font
            TextBox7.Font = fdlg.Font
            TextBox8.Font = fdlg.Font
            TextBox9.Font = fdlg.Font
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the elapsed time on all nine panels; panels without an order keep an empty Tag and
    ''' are skipped.
    ''' </summary>
    Private Sub TimerReloj_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerReloj.Tick
        SetTiempoTranscurrida(lblHora1)
        SetTiempoTranscurrida(lblHora2)
        SetTiempoTranscurrida(lblHora3)
        SetTiempoTranscurrida(lblHora4)
        SetTiempoTranscurrida(lblHora5)
        SetTiempoTranscurrida(lblHora6)
        SetTiempoTranscurrida(lblHora7)
        SetTiempoTranscurrida(lblHora8)
        SetTiempoTranscurrida(lblHora9)

    End Sub

    ''' <summary>
    ''' Shows the time since the order's first line, stored in the label's Tag, and colours it by
    ''' age. The hours part appears only when it is not zero: 1 h 5 min 3 s shows "01:05:03" while
    ''' 14 min 9 s shows "14:09". TimeSpan.Hours excludes whole days, so 25 hours shows as "01:..".
    ''' </summary>
    Public Sub SetTiempoTranscurrida(lbltime As Label)
        If lbltime.Tag Is Nothing Then
            Exit Sub
        End If
        If lbltime.Tag.ToString.Length > 0 Then
            Dim myDate As Date
            myDate = CDate(lbltime.Tag)
            Dim timeSinceDate As TimeSpan = System.DateTime.Now - myDate

            lbltime.Text = If(timeSinceDate.Hours > 0, timeSinceDate.Hours.ToString("00") & ":", "") & timeSinceDate.Minutes.ToString("00") & ":" & timeSinceDate.Seconds.ToString("00")

            ' 30 minutes or more turns the label red and 15 to 29 minutes dark orange, e.g. an
            ' order 20 minutes old shows orange.
            If timeSinceDate.TotalMinutes >= 30 Then
                lbltime.ForeColor = Color.Red
            ElseIf timeSinceDate.TotalMinutes >= 15 Then
                lbltime.ForeColor = Color.DarkOrange
            Else
                lbltime.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Always formats hours, minutes and seconds as two digits, e.g. 5 minutes 3 seconds gives
    ''' "00:05:03"; days are left out.
    ''' </summary>
    Private Function getTimeString(ByVal ts As TimeSpan) As String
        Return ts.Hours.ToString("00") & ":" & ts.Minutes.ToString("00") & ":" & ts.Seconds.ToString("00")
    End Function

    ''' <summary>
    ''' Closes the browser window, ends the driver and disposes its service; errors are ignored so
    ''' the form still closes.
    ''' </summary>
    Private Sub frmKitchenDisplay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If driver Is Nothing Then
            Else

                driver.Close()
                driver.Quit()
                DriverService.Dispose()
            End If

        Catch ex As Exception

        End Try

    End Sub

#Region "Descargar Chrome"

    ''' <summary>
    ''' Replaces chromedriver with one matching the installed Chrome: the registry gives
    ''' chrome.exe's path, the file gives its version, the public Chrome for Testing list gives a
    ''' download URL, running chromedriver processes are killed so the file can be replaced, and the
    ''' archive is downloaded. Any step that cannot continue throws.
    ''' </summary>
    Sub DownloadLatestVersionOfChromeDriver()

        Dim version As String = DownloadLatestVersionOfChromeDriverGetVersionPath()
        Dim urlVersion As String = DownloadLatestVersionOfChromeDriverGetChromeVersion(version)
        Dim urlDownload As String = DownloadLatestVersionOfChromeDriverGetURLToDownload(urlVersion)
        DownloadLatestVersionOfChromeDriverKillAllChromeDriverProcesses()
        DownloadLatestVersionOfChromeDriverDownloadNewVersionOfChrome(urlDownload)
    End Sub
    ''' <summary>
    ''' The default value of the App Paths entry for chrome.exe under HKLM holds the full path of
    ''' the executable, not its version.
    ''' </summary>
    Function DownloadLatestVersionOfChromeDriverGetVersionPath() As String
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe")
            If Not key Is Nothing Then
                Dim objectValue As Object = key.GetValue("")
                If Not String.IsNullOrEmpty(objectValue.ToString) Then
                    Return objectValue.ToString
                Else
                    Throw New ArgumentException("Unable to get version because chrome registry value was null")
                End If

            Else
                Throw New ArgumentException("Unable to get version because chrome registry path was null")

            End If
        End Using


    End Function

    ''' <summary>
    ''' Reads the file version from the executable's version resource, in the four-part form the
    ''' download list uses.
    ''' </summary>
    Function DownloadLatestVersionOfChromeDriverGetChromeVersion(ByVal productVersionPath As String) As String
        If String.IsNullOrEmpty(productVersionPath) Then
            Throw New ArgumentException("Unable to get version because path is empty")
        End If

        If Not File.Exists(productVersionPath) Then
            Throw New FileNotFoundException("Unable to get version because path specifies a file that does not exists")
        End If

        Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(productVersionPath)
        If Not fvi Is Nothing AndAlso Not String.IsNullOrEmpty(fvi.FileVersion) Then
            Return fvi.FileVersion
        Else
            'The object returned by GetVersionInfo is not valid or it corresponds to a file without version information
            Throw New ArgumentException("Unable to get version from path because the version is either null or empty: " + productVersionPath)
        End If
    End Function
    ''' <summary>
    ''' Downloads the known-good versions list, looks for the exact version and returns its win32
    ''' chromedriver URL. Without a match it lowers the version in two ways, searching after each
    ''' change; it returns an empty string if nothing matches.
    ''' </summary>
    Function DownloadLatestVersionOfChromeDriverGetURLToDownload(version As String) As String
        If String.IsNullOrEmpty(version) Then
            Throw New ArgumentException("Unable to get url because version is empty")
        End If

        Dim requestJSon As String = "https://googlechromelabs.github.io/chrome-for-testing/known-good-versions-with-downloads.json"
        Dim request As WebRequest

        ' Create the request.
        request = WebRequest.Create(requestJSon)

        ' Set the Method property of the request to GET.
        request.Method = "GET"

        ' Get the response.
        Dim response As WebResponse = request.GetResponse()

        ' Get the response stream.
        Dim dataStream As Stream = response.GetResponseStream()

        ' Open the stream using a StreamReader for easy access.
        Dim reader As New StreamReader(dataStream)

        ' Read the content.
        Dim chromeDownloads As String = reader.ReadToEnd()

        ' The JSON is mapped onto clsChrome and its nested classes, so their property names must
        ' match the list's keys.
        Dim oModularM As clsChrome = JsonConvert.DeserializeObject(Of clsChrome)(chromeDownloads)
        Dim url As String = ""

        ' Exit For after a version match stops the search even when that version has no win32
        ' build.
        For Each vers As Version In oModularM.versions
            If vers.version = version Then

                For Each drive As Chromedriver1 In vers.downloads.chromedriver

                    If drive.platform = "win32" Then

                        url = drive.url
                        Exit For

                    End If
                Next
                Exit For
            End If
        Next
        If url = "" Then


            ' First fallback: a nonzero last digit is lowered by one, e.g. x.y.z.45 becomes
            ' x.y.z.44; a last digit of zero takes the last two characters as the number, so
            ' x.y.z.40 becomes x.y.z.39.
            Dim pos As Integer = version.Substring(version.Length - 1, 1)
            If pos > 0 Then
                version = version.Substring(0, version.Length - 1)
                version = version & (pos - 1).ToString
            Else
                pos = version.Substring(version.Length - 2, 2)
                version = version.Substring(0, version.Length - 2)
                version = version & (pos - 1).ToString
            End If
            For Each vers As Version In oModularM.versions
                If vers.version = version Then

                    For Each drive As Chromedriver1 In vers.downloads.chromedriver

                        If drive.platform = "win32" Then

                            url = drive.url
                            Exit For

                        End If
                    Next
                    Exit For
                End If
            Next
        End If
        ' Second fallback walks down from the already lowered version one build at a time: the
        ' fourth part drops while above zero, and at zero the third part drops by one with the
        ' fourth set to 99, e.g. x.y.5.1, x.y.5.0, x.y.4.99 and so on.
        If url = "" Then

            Dim pos As Integer = 0
            Dim arry() As String = version.Split(".")
            Dim versi As String = version
            While True

                arry = versi.Split(".")
                pos = arry(3)
                If pos > 0 Then

                    versi = arry(0) & "." & arry(1) & "." & arry(2) & "." & arry(3) - 1
                Else
                    ' Only checked when the fourth part is zero, so the walk ends once the third
                    ' part has gone below zero.
                    If arry(2) < 0 Then
                        Exit While
                    End If
                    versi = arry(0) & "." & arry(1) & "." & arry(2) - 1 & "." & 99
                End If

                For Each vers As Version In oModularM.versions
                    If vers.version = versi Then

                        For Each drive As Chromedriver1 In vers.downloads.chromedriver

                            If drive.platform = "win32" Then

                                url = drive.url
                                ' Jumps past the While loop as soon as a win32 build is found,
                                ' since Exit For would only leave the inner search.
                                GoTo 1

                            End If
                        Next
                        Exit For
                    End If
                Next

            End While

1:

        End If
        reader.Close()
        response.Close()

        Return url
    End Function
    ''' <summary>
    ''' A running chromedriver keeps its executable locked; failures on single processes are ignored
    ''' so the rest are still tried.
    ''' </summary>
    Sub DownloadLatestVersionOfChromeDriverKillAllChromeDriverProcesses()

        Dim chromedriver() = Process.GetProcessesByName("chromedriver")
        For Each chromedriverproc In chromedriver
            Try
                chromedriverproc.Kill()
            Catch
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Downloads the chromedriver archive and, when an extracted chromedriver-win32 folder already
    ''' holds the executable, copies it next to the application. Throws when no URL was found.
    ''' </summary>
    Sub DownloadLatestVersionOfChromeDriverDownloadNewVersionOfChrome(urlToDownload As String)
        If String.IsNullOrEmpty(urlToDownload) Then
            Throw New ArgumentException("Unable to get url because urlToDownload is empty")
        End If

        Using request As New WebClient()
            ' The checks, deletes and copy use the entry assembly's folder, while the download and
            ' the folder delete use paths relative to the working directory; the later steps act
            ' on the new file only when both are the same folder.
            Dim applicationPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly().Location)
            If File.Exists(applicationPath & "\chromedriver.zip") Then
                File.Delete(applicationPath & "\chromedriver.zip")
            End If
            request.DownloadFile(urlToDownload, "chromedriver.zip")
            ' File.Copy below does not overwrite, so the old chromedriver.exe is removed once a
            ' new archive is present.
            If File.Exists(applicationPath & "\chromedriver.zip") AndAlso File.Exists(applicationPath & "\chromedriver.exe") Then
                File.Delete(applicationPath & "\chromedriver.exe")
            End If
            If File.Exists(applicationPath & "\chromedriver.zip") Then
                Dim folderWithVersion As String = "chromedriver-win32"
                Try
                    ' Removes an earlier extracted folder so its contents are not copied as the
                    ' new driver; errors such as the folder not existing are ignored.
                    System.IO.Directory.Delete(folderWithVersion, True)

                Catch ex As Exception

                End Try

            End If
            If File.Exists(applicationPath & "\chromedriver.zip") Then
                ' Hands the archive to the shell, which opens it with whatever program is
                ' associated with .zip files; nothing here waits for or performs extraction.
                System.Diagnostics.Process.Start(applicationPath & "\chromedriver.zip")
            End If

            If File.Exists(applicationPath & "\chromedriver-win32\chromedriver.exe") Then
                ' Copies only if chromedriver-win32\chromedriver.exe exists at this moment.
                File.Copy(applicationPath & "\chromedriver-win32\chromedriver.exe", applicationPath & "\chromedriver.exe")
            End If

        End Using

    End Sub
    ''' <summary>
    ''' Root of the known-good versions list: one entry per Chrome version with its download links.
    ''' </summary>
    Public Class clsChrome
        Public Property timestamp As DateTime
        Public Property versions As Version()
    End Class

    ''' <summary>
    ''' Inside this form the name Version means this nested class, not System.Version, which is what
    ''' the For Each loops over oModularM.versions rely on.
    ''' </summary>
    Public Class Version
        Public Property version As String
        Public Property revision As String
        Public Property downloads As Downloads
    End Class

    Public Class Downloads
        Public Property chrome As Chrome()
        ''' <summary>
        ''' One entry per platform; GetURLToDownload takes the URL of the one whose platform is
        ''' "win32".
        ''' </summary>
        Public Property chromedriver As Chromedriver1()
        Public Property chromeheadlessshell As ChromeHeadlessShell()
    End Class

    Public Class Chrome
        Public Property platform As String
        Public Property url As String
    End Class

    Public Class Chromedriver1
        Public Property platform As String
        Public Property url As String
    End Class

    Public Class ChromeHeadlessShell
        Public Property platform As String
        Public Property url As String
    End Class

#End Region

End Class
