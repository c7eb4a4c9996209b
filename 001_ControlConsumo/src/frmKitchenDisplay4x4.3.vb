' Drives a 16-panel kitchen display. On load and on each Timer1 tick it queries pending order
' items from the last eight days. It groups consecutive rows by visit and order number into text
' blocks and hands each block to mandar, or clears every panel when nothing is pending. Combo
' components are appended to each item by cargarProductoCombo, and deleted items are marked. A
' rise in the order count plays a beep, and orders beyond sixteen are counted in lblTotal; under
' one style setting the form also opens WhatsApp Web in Chrome through Selenium.
Imports Syncfusion.Windows.Forms
Imports ControlConsumoLib
Imports System.Threading
Imports System.Net.Mail
Imports System.IO.Ports
Imports OpenQA.Selenium

Partial Public Class frmKitchenDisplay4x4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fonts are set before the first Cargar so the initial fill already uses the configured KDS
    ''' font; the browser session starts only when gStyleBoliches1 is 319.
    ''' </summary>
    Private Sub frmKitchenDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PropiedadesGenerales.setIcon(Me.Icon)
        If ConfigToptech.configuration.gStyleBoliches1 = 172 Then
            Me.Text = "Despacho"
        End If

        If _Modo3x3 Then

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
        TextBox10.Font = My.Settings.SettingFontKDS
        TextBox11.Font = My.Settings.SettingFontKDS
        TextBox12.Font = My.Settings.SettingFontKDS
        TextBox13.Font = My.Settings.SettingFontKDS
        TextBox14.Font = My.Settings.SettingFontKDS
        TextBox15.Font = My.Settings.SettingFontKDS
        TextBox16.Font = My.Settings.SettingFontKDS

        Cargar()
        Me.KeyPreview = True
        If ConfigToptech.configuration.gStyleBoliches1 = 319 Then
            ' dtConfi has to be loaded before startDriver, which reads its selector columns from
            ' the first row.
            dtConfi = BD_Mysql.ConsultaVer("*", "Config")
            startDriver()
        End If
    End Sub

    ''' <summary>
    ''' Builds a ChromeDriver and opens WhatsApp Web, then creates clsSendWhatsapp from the CSS
    ''' selector columns of dtConfi. dtConfi must hold at least one row, because every selector is
    ''' read from Rows(0). Any failure, including an empty dtConfi, lands in the Catch block.
    ''' </summary>
    Public Sub startDriver()
        Try
            Dim strFile As String = "chromedriver.exe"
            ' A chromedriver.exe placed in the application folder is preferred; otherwise the
            ' default service looks up the driver on its own.
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & strFile) = True Then
                DriverService = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService(My.Application.Info.DirectoryPath & "\" & strFile)
            Else
                DriverService = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService()
            End If
            DriverService.HideCommandPromptWindow = True
            Dim OPTIONS = New OpenQA.Selenium.Chrome.ChromeOptions()
            ' user-data-dir keeps the Chrome profile in a User_data folder next to the program, so
            ' browser state such as a logged-in session carries over between runs.
            OPTIONS.AddArguments("user-data-dir=" & My.Application.Info.DirectoryPath & "\User_data")
            OPTIONS.AddArguments("disable-popup-blocking")
            ' Disposing an earlier driver before creating a new one keeps repeated calls,
            ' including the retry below, from leaving an old browser session open.
            If driver Is Nothing Then
            Else
                driver.Dispose()
                driver = Nothing
            End If

            driver = New OpenQA.Selenium.Chrome.ChromeDriver(DriverService, OPTIONS)
            ' Allows up to 180 seconds for a page to load, then pauses 5 seconds before
            ' navigating.
            driver.Manage().Timeouts().PageLoad = TimeSpan.FromSeconds(180)
            Thread.Sleep(5000)

            driver.Navigate.GoToUrl("https://web.whatsapp.com")
            clsSendWhat = New clsSendWhatsapp(dtConfi.Rows(0)("Css_Clip"), dtConfi.Rows(0)("Css_search"), dtConfi.Rows(0)("Css_Find_Contact"), dtConfi.Rows(0)("Css_Cerrar_Find"),
                                                  dtConfi.Rows(0)("Css_Mensaje2"), dtConfi.Rows(0)("Css_Archivo"), dtConfi.Rows(0)("Css_Mandar_Archivo2"), dtConfi.Rows(0)("Css_Is_Contact"), dtConfi.Rows(0)("Css_New_Chat"))
        Catch ex As Exception
            ' On any error the user is told, the driver download is attempted, and after
            ' PropiedadesGenerales.Delay(60) the method calls itself again, so it keeps cycling
            ' until one attempt completes.
            MsgBox("Error inicializando, " & vbCrLf & ex.Message & vbCrLf & "actualizara los drivers de chrome")
            Me.DownloadLatestVersionOfChromeDriver()
            PropiedadesGenerales.Delay(60)
            Me.startDriver()
        End Try
    End Sub

    ''' <summary>
    ''' Each tick rebuilds the whole display from the database by rerunning Cargar.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Cargar()
    End Sub
    Public Sub Cargar()
        ' Only items whose Hora is after midnight eight days ago are read.
        Dim fecha2 As Date = (Today.AddDays(-8))
        Dim Ingresado As DataTable

        Dim _NombreProductoCombo As String = ""

        ' In Access mode the ProductosCombo column is an empty string, so later reads of that
        ' column still work and cargarProductoCombo adds nothing.
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
            _NombreProductoCombo = ", '' as ProductosCombo"
        Else
            _NombreProductoCombo = ",(select " & VariableGeneral.setconcatStr("ProductosCombos.ProductoID") & " as combo from ProductosCombos where ProductosCombos.DetalleCuentaID = DetalleCuenta.ID ) as ProductosCombo"

        End If


        ' With style 172 every pending item is shown. Otherwise the extra Impresoras join keeps
        ' only product types whose kitchenDisplayID printer has a NombreFisico containing this
        ' computer's name.
        If ConfigToptech.configuration.gStyleBoliches1 = 172 Then

            Ingresado = BD.ConsultaVer("SELECT Visitas.Id, Mesas.Nombre as Mesa, Meseros.Nombre as Mesero, TipoEnvios.Nombre as TipoEnvio,ParaLlevar.Nombre as ParaLlevar, Productos.Nombre as Producto,DetalleCuenta.Orden, DetalleCuenta.Cantidad,  DetalleCuenta.Hora,DetalleCuenta.Borrada, Observaciones.Observacion " & _NombreProductoCombo &
                                       " FROM  ((((((((DetalleCuenta INNER JOIN Visitas ON DetalleCuenta.visitaID = Visitas.ID) " &
                                       " INNER JOIN  Productos ON Productos.ID = DetalleCuenta.ProductoID) " &
                                           " INNER JOIN Meseros ON Meseros.MeseroID = DetalleCuenta.TomoPedidoMeseroID) " &
                                           " LEFT JOIN Observaciones ON Observaciones.DetalleCuentaID=DetalleCuenta.ID) " &
                                           " LEFT JOIN Mesas  ON Mesas.ID = Visitas.MesaID) " &
                                       " LEFT JOIN TipoEnvios ON Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID)  " &
                                       " LEFT JOIN ParaLlevar ON Visitas.ParaLlevarID = ParaLlevar.ParaLlevarID) " &
                                       "   INNER JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID) " &
                                       "  where DetalleCuenta.Hora > " & VariableGeneral.ArmarFecha(fecha2) & " and Terminado is null " &
                                       " order by DetalleCuenta.Orden, Visitas.Id, DetalleCuenta.Hora, Productos.Nombre")
        Else
            Ingresado = BD.ConsultaVer("SELECT Visitas.Id, Mesas.Nombre as Mesa, Meseros.Nombre as Mesero, TipoEnvios.Nombre as TipoEnvio,ParaLlevar.Nombre as ParaLlevar, Productos.Nombre as Producto,DetalleCuenta.Orden, DetalleCuenta.Cantidad,  DetalleCuenta.Hora,DetalleCuenta.Borrada, Observaciones.Observacion  " & _NombreProductoCombo &
                                       " FROM  ((((((((DetalleCuenta INNER JOIN Visitas ON DetalleCuenta.visitaID = Visitas.ID) " &
                                       " INNER JOIN  Productos ON Productos.ID = DetalleCuenta.ProductoID) " &
                                           " INNER JOIN Meseros ON Meseros.MeseroID = DetalleCuenta.TomoPedidoMeseroID) " &
                                           " LEFT JOIN Observaciones ON Observaciones.DetalleCuentaID=DetalleCuenta.ID) " &
                                           " LEFT JOIN Mesas  ON Mesas.ID = Visitas.MesaID) " &
                                       " LEFT JOIN TipoEnvios ON Visitas.TipoEnvioID = TipoEnvios.TipoEnvioID)  " &
                                       " LEFT JOIN ParaLlevar ON Visitas.ParaLlevarID = ParaLlevar.ParaLlevarID) " &
                                       "   INNER JOIN TiposProductos ON TiposProductos.TipoProductoID = Productos.TipoProductoID) " &
                                       "  INNER JOIN Impresoras ON (TiposProductos.kitchenDisplayID = Impresoras.ImpresoraID " &
                                       " and NombreFisico LIKE '%" & My.Computer.Name & "%' )  " &
                                       " where DetalleCuenta.Hora > " & VariableGeneral.ArmarFecha(fecha2) & " and Terminado is null " &
                                       " order by DetalleCuenta.Orden, Visitas.Id, DetalleCuenta.Hora, Productos.Nombre")
        End If


        ' The query orders by Orden, then visit Id, so all rows of one order and visit arrive
        ' together; the loop depends on that to group them.
        Dim visId As Integer = 0


        Dim Mesa As String = ""
        Dim TipoEnvio As String = ""
        Dim ParaLlevar As String = ""
        Dim mesero As String = ""
        Dim orden As Integer = 0
        Dim hora As Date = Nothing
        Dim Productos As String = ""

        ' ColaKDS is reallocated with indexes 0 to 17 on every refresh, discarding its previous
        ' contents.
        ReDim ColaKDS(17)

        ' With no pending rows all 16 panels are cleared and the order counter drops to zero.
        If Ingresado.Rows.Count = 0 Then
            LimpiarInfo(butOrden1, lblMesa1, lblMesero1, lblHora1, TextBox1)
            LimpiarInfo(butOrden2, lblMesa2, lblMesero2, lblHora2, TextBox2)
            LimpiarInfo(butOrden3, lblMesa3, lblMesero3, lblHora3, TextBox3)
            LimpiarInfo(butOrden4, lblMesa4, lblMesero4, lblHora4, TextBox4)
            LimpiarInfo(butOrden5, lblMesa5, lblMesero5, lblHora5, TextBox5)
            LimpiarInfo(butOrden6, lblMesa6, lblMesero6, lblHora6, TextBox6)
            LimpiarInfo(butOrden7, lblMesa7, lblMesero7, lblHora7, TextBox7)
            LimpiarInfo(butOrden8, lblMesa8, lblMesero8, lblHora8, TextBox8)
            LimpiarInfo(butOrden9, lblMesa9, lblMesero9, lblHora9, TextBox9)
            LimpiarInfo(butOrden10, lblMesa10, lblMesero10, lblHora10, TextBox10)
            LimpiarInfo(butOrden11, lblMesa11, lblMesero11, lblHora11, TextBox11)
            LimpiarInfo(butOrden12, lblMesa12, lblMesero12, lblHora12, TextBox12)
            LimpiarInfo(butOrden13, lblMesa13, lblMesero13, lblHora13, TextBox13)
            LimpiarInfo(butOrden14, lblMesa14, lblMesero14, lblHora14, TextBox14)
            LimpiarInfo(butOrden15, lblMesa15, lblMesero15, lblHora15, TextBox15)
            LimpiarInfo(butOrden16, lblMesa16, lblMesero16, lblHora16, TextBox16)
            _PedidoCant = 0
        Else

            ' The previous count is kept so a beep can be played only when the number of orders
            ' has grown since the last refresh.
            Dim _pedidoCantOld = _PedidoCant
            _PedidoCant = 0

            For k As Integer = 0 To Ingresado.Rows.Count - 1

                ' A row starts a new group when its visit Id or its Orden differs from the group
                ' being built.
                If (visId <> Ingresado.Rows(k)("Id") Or
                    orden <> VariableGeneral.NZ(Ingresado.Rows(k)("Orden"), Today)) Then

                    ' The first row has no earlier group to flush, so only its time is taken.
                    If k = 0 Then
                        hora = VariableGeneral.NZ(Ingresado.Rows(k)("hora"), Today)
                    Else
                        ' Sends the finished group to mandar, then resets the accumulators before
                        ' the new group's header fields are read.
                        mandar(visId, Mesa, TipoEnvio, ParaLlevar, mesero, orden, hora, Productos)
                        Mesa = ""
                        mesero = ""
                        orden = 0
                        Productos = ""
                        TipoEnvio = ""
                        ParaLlevar = ""
                        hora = VariableGeneral.NZ(Ingresado.Rows(k)("hora"), Today)
                    End If

                    visId = Ingresado.Rows(k)("Id")
                    Mesa = VariableGeneral.NZ(Ingresado.Rows(k)("Mesa"), "")
                    TipoEnvio = VariableGeneral.NZ(Ingresado.Rows(k)("TipoEnvio"), "")
                    ParaLlevar = VariableGeneral.NZ(Ingresado.Rows(k)("ParaLlevar"), "")
                    mesero = Ingresado.Rows(k)("Mesero")
                    orden = VariableGeneral.NZ(Ingresado.Rows(k)("Orden"), 0)

                    ' A deleted row is written between XxX markers. For example, Cantidad 2 of
                    ' Pizza becomes "XxX 2x  Pizza XxX", followed by its observation tagged "-
                    ' Item Borrado" or by the line "   x Item Borrado".
                    If VariableGeneral.NZ(Ingresado.Rows(k)("borrada"), 0) Then
                        Productos = Productos & "XxX " & VariableGeneral.NZ(Ingresado.Rows(k)("Cantidad"), 0) & "x  " &
                                  VariableGeneral.NZ(Ingresado.Rows(k)("Producto"), "") & " XxX " & vbCrLf
                        If VariableGeneral.NZ(Ingresado.Rows(k)("Observacion"), "").ToString.Length > 0 Then
                            Productos = Productos & "   - " & VariableGeneral.NZ(Ingresado.Rows(k)("Observacion"), "") & " - Item Borrado" & vbCrLf
                        Else
                            Productos = Productos & "   x Item Borrado" & vbCrLf
                        End If
                    Else

                        ' A live row becomes, for example, "2x  Pizza", followed by its combo
                        ' components and then its observation, each on its own line.
                        Productos = Productos & VariableGeneral.NZ(Ingresado.Rows(k)("Cantidad"), 0) & "x  " &
                                 VariableGeneral.NZ(Ingresado.Rows(k)("Producto"), "") & vbCrLf
                        cargarProductoCombo(Productos, VariableGeneral.NZ(Ingresado.Rows(k)("ProductosCombo"), ""))
                        If VariableGeneral.NZ(Ingresado.Rows(k)("Observacion"), "").ToString.Length > 0 Then
                            Productos = Productos & "   - " & VariableGeneral.NZ(Ingresado.Rows(k)("Observacion"), "") & vbCrLf
                        End If
                    End If
                Else

                    ' Rows continuing the current group use the same text formats but leave the
                    ' header fields (mesa, mesero, hora) from the group's first row.
                    If VariableGeneral.NZ(Ingresado.Rows(k)("borrada"), 0) Then
                        Productos = Productos & "XxX " & VariableGeneral.NZ(Ingresado.Rows(k)("Cantidad"), 0) & "x  " &
                                  VariableGeneral.NZ(Ingresado.Rows(k)("Producto"), "") & " XxX " & vbCrLf
                        If VariableGeneral.NZ(Ingresado.Rows(k)("Observacion"), "").ToString.Length > 0 Then
                            Productos = Productos & "   - " & VariableGeneral.NZ(Ingresado.Rows(k)("Observacion"), "") & " - Item Borrado" & vbCrLf
                        Else
                            Productos = Productos & "   x Item Borrado" & vbCrLf
                        End If
                    Else
                        Productos = Productos & VariableGeneral.NZ(Ingresado.Rows(k)("Cantidad"), 0) & "x  " &
                                  VariableGeneral.NZ(Ingresado.Rows(k)("Producto"), "") & vbCrLf
                        cargarProductoCombo(Productos, VariableGeneral.NZ(Ingresado.Rows(k)("ProductosCombo"), ""))
                        If VariableGeneral.NZ(Ingresado.Rows(k)("Observacion"), "").ToString.Length > 0 Then
                            Productos = Productos & "   - " & VariableGeneral.NZ(Ingresado.Rows(k)("Observacion"), "") & vbCrLf
                        End If
                    End If
                End If

                ' Reading stops once _PedidoCant reaches 16, matching the number of panels.
                If _PedidoCant >= 16 Then
                    Exit For
                End If
            Next


            ' Flushes the group still being built: either the last group in the result or the one
            ' in progress when the 16-order limit stopped the loop.
            mandar(visId, Mesa, TipoEnvio, ParaLlevar, mesero, orden, hora, Productos)

            '' CANTIDAD DE PEDIDOS EN FILA
            If _pedidoCantOld < _PedidoCant Then
                ' Style 221 stays silent. Otherwise beep.wav from the current directory is played
                ' three times, and the 1.2-second sleeps run on the UI thread, so the form freezes
                ' for about 2.4 seconds.
                If ConfigToptech.configuration.gStyleBoliches1 = 221 Then
                Else
                    My.Computer.Audio.Play(System.IO.Directory.GetCurrentDirectory + "/beep.wav")
                    System.Threading.Thread.Sleep(1200)
                    My.Computer.Audio.Play(System.IO.Directory.GetCurrentDirectory + "/beep.wav")
                    System.Threading.Thread.Sleep(1200)
                    My.Computer.Audio.Play(System.IO.Directory.GetCurrentDirectory + "/beep.wav")
                End If

            End If
            ' Counts distinct Orden values across all fetched rows, not just those displayed. For
            ' example, 20 distinct orders show "4" in lblTotal, while 16 or fewer hide the label.
            Dim cantOrdenesTotal = Ingresado.AsDataView.ToTable(True, "Orden").Rows.Count
            If cantOrdenesTotal > 16 Then
                lblTotal.Text = cantOrdenesTotal - 16
                lblTotal.Visible = True
            Else
                lblTotal.Text = "0"
                lblTotal.Visible = False
            End If

        End If

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Appends one line per run of identical entries in the comma-separated ProductosCombo list to
    ''' Detalle, which is passed ByRef. Each entry is split on "-" into a product id, an optional
    ''' flag and an optional number. Identical entries count together only when they are adjacent.
    ''' For example, "5-1-0,5-1-0,7" gives "  -2 " plus product 5's name, when the flag survives the
    ''' computer check, and then "  +1 " plus product 7's name.
    ''' </summary>
    Public Sub cargarProductoCombo(
          ByRef Detalle As String,
          ByVal ProductosCombo As String)
        If ProductosCombo.Length > 0 Then
            Dim arrCombos() As String = ProductosCombo.Split(",")
            Dim antProduc As String = ""
            Dim numProduc As Integer = 0
            Dim arr2 As Integer = 0
            Dim objProd As ctlProductos
            For Each valorCombo As String In arrCombos
                ' A changed value closes the previous run and starts a new one with a count of 1;
                ' a repeat only raises the count.
                If antProduc <> valorCombo Then
                    ' arr2 is 0 only on the first entry, when there is no previous run to write.
                    If (arr2 > 0) Then
                        objProd = New ctlProductos
                        Dim arrayDataImpri = antProduc.ToString.Split("-")
                        Dim listImpre As String = ""
                        objProd.SetProductoID(arrayDataImpri(0))
                        objProd.cargarDatosComboKitchenDisplay(listImpre)
                        If arrayDataImpri.Length > 1 Then
                            ' The flag survives only if listImpre equals this computer's name, or
                            ' contains it together with a ";". In any other case the flag is set
                            ' to "0" and the line is skipped.
                            If listImpre <> My.Computer.Name Then
                                If (listImpre.ToString.Contains(My.Computer.Name) And listImpre.Contains(";")) Then

                                Else
                                    arrayDataImpri(1) = "0"
                                End If

                            End If
                            ' A flagged entry needs a third part parsable by CDbl. A value of 0
                            ' gives a "-" prefix and any other value gives "+".
                            If arrayDataImpri(1) = "1" Then
                                If CDbl(arrayDataImpri(2)) = 0 Then
                                    Detalle = Detalle & "  -"
                                Else
                                    Detalle = Detalle & "  +"
                                End If
                                Detalle = Detalle & numProduc & " " & objProd.getNombre() & vbCrLf
                            End If
                        Else
                            ' An entry with no "-" is always written with "+", as long as its id
                            ' is not empty.
                            If arrayDataImpri(0).Length > 0 Then
                                Detalle = Detalle & "  +" & numProduc & " " & objProd.getNombre() & vbCrLf
                            End If
                        End If
                    End If
                    antProduc = valorCombo
                    numProduc = 1
                Else
                    numProduc = numProduc + 1
                End If
                arr2 = arr2 + 1
            Next
            ' The run still open when the loop ends is written here by the same rules, so the last
            ' entry of the list is never lost.
            objProd = New ctlProductos
            Dim arrayDataImpri2 = antProduc.ToString.Split("-")
            Dim listImpre2 As String = ""
            objProd.SetProductoID(arrayDataImpri2(0))

            objProd.cargarDatosComboKitchenDisplay(listImpre2)
            If arrayDataImpri2.Length > 1 Then
                If listImpre2 <> My.Computer.Name Then
                    If (listImpre2.ToString.Contains(My.Computer.Name) And listImpre2.Contains(";")) Then

                    Else
                        arrayDataImpri2(1) = "0"
                    End If

                End If
                If arrayDataImpri2(1) = "1" Then
                    If CDbl(arrayDataImpri2(2)) = 0 Then
                        Detalle = Detalle & "  -"
                    Else
                        Detalle = Detalle & "  +"
                    End If
                    Detalle = Detalle & numProduc & " " & objProd.getNombre() & vbCrLf
                End If
            Else
                Detalle = Detalle & "  +" & numProduc & " " & objProd.getNombre() & vbCrLf
            End If
        End If
    End Sub
End Class
