' Runs a kitchen display form that shows up to sixteen queued orders, each as a button, a table
' label, a waiter label, an elapsed-time label and a detail box. CargarInfo copies one entry of
' ColaKDS into those controls and stores the order time in the time label's Tag, which the clock
' timer reads on every tick. Clicking an order button passes the button's Tag and Text to
' darPorTerminado, which stamps the order as finished, can send a notice through a Chrome driver,
' lowers the pending count and reloads the display. A separate chain of methods finds the
' installed Chrome version, looks up a matching win32 chromedriver in the public Chrome for
' Testing JSON list, and downloads it beside the executable.
Imports System.Runtime.InteropServices
Imports System.IO
Imports ControlConsumoLib
Imports OpenQA.Selenium.Chrome
Imports System.Net
Imports OpenQA.Selenium.Support.UI
Imports Newtonsoft.Json
Imports Microsoft.Win32
Imports ConfigRennelor.configuration


Partial Public Class frmKitchenDisplay4x4
    Inherits System.Windows.Forms.Form

#Region "Info de orden"
    ''' <summary>
    ''' Holds one queued order with the fields that CargarInfo reads from each ColaKDS entry; hora
    ''' is the order time that drives the elapsed clock.
    ''' </summary>
    Private Class KDS
        Public hora As DateTime
        Public Mesa As String
        Public VisitaId As Integer
        Public Orden As Integer
        Public Mesero As String
        Public TipoEnvio As String
        Public ParaLlevar As String
        Public Detalle As String
    End Class

#End Region
#Region "Whatsapp"
#End Region

    ''' <summary>
    ''' Fills one display slot from ColaKDS(posicion). button1.Text receives the order number and
    ''' button1.Tag the visit id, which are the two values darPorTerminado later receives from the
    ''' click handlers.
    ''' </summary>
    Public Sub CargarInfo(ByRef button1 As Button, ByVal mesa As Label, ByVal mesero As Label, ByVal hora As Label, ByVal detalle As RichTextBox, posicion As Integer)
        button1.Text = ColaKDS(posicion).Orden
        button1.Tag = ColaKDS(posicion).VisitaId
        Dim StrMesa As String = ColaKDS(posicion).Mesa
        ' A table order shows the table name. When Mesa is empty, the label is built from
        ' TipoEnvio and ParaLlevar: "A" and "B" give "A - B", and an empty ParaLlevar gives just
        ' "A". ParaLlevar must not be Nothing, because its Length is read.
        If StrMesa = "" Then StrMesa = ColaKDS(posicion).TipoEnvio & If(ColaKDS(posicion).ParaLlevar.Length > 0, " - " & ColaKDS(posicion).ParaLlevar, "")
        ' In fast-food mode the delivery text replaces the table name even when a table is set.
        If gComidaRapida Then
            StrMesa = ColaKDS(posicion).TipoEnvio & If(ColaKDS(posicion).ParaLlevar.Length > 0, " - " & ColaKDS(posicion).ParaLlevar, "")
        End If

        mesa.Text = StrMesa
        mesero.Text = ColaKDS(posicion).Mesero
        ' SetTiempoTranscurrida reads this DateTime back from the Tag to compute elapsed time, so
        ' the label's Text is left to the timer.
        hora.Tag = ColaKDS(posicion).hora
        detalle.Text = ColaKDS(posicion).Detalle
        resizeFont(detalle)
    End Sub
    ''' <summary>
    ''' Both arguments arrive as strings from a button's Tag and Text. Empty values, a zero visit
    ''' id, or either value failing to parse as an integer leave the order untouched. The parsed
    ''' number is discarded; the parse only serves as a check.
    ''' </summary>
    Public Sub darPorTerminado(ByVal visitaId As String, ByVal orden As String)
        If visitaId = "" Or visitaId = "0" Or orden = "" Then Exit Sub
        Dim numero As Integer
        If Not Integer.TryParse(visitaId, numero) OrElse Not Integer.TryParse(orden, numero) Then Exit Sub

        ' Marks every DetalleCuenta row of this visit and order as finished at the current time,
        ' using VariableGeneral.ArmarFecha to format the value.
        BD.ConsultaModificar("DetalleCuenta", "Terminado=" + VariableGeneral.ArmarFecha(Now), "VisitaId=" & visitaId & " and orden=" & orden)

        Try
            ' The notice is sent only when a browser driver exists. Without one, the order is
            ' still marked finished and the display still refreshes.
            If driver Is Nothing Then

            Else


                ' Gets the phone and the table of the waiter on the order. The left joins keep the
                ' row when the visit has no table, in which case MesaID is not positive.
                Dim dtNumero As DataTable = BD.ConsultaVer("distinct Telefono,Mesas.Id as mesaID, Mesas.Nombre as Mesa", "((Meseros inner join DetalleCuenta on Meseros.MeseroId= DetalleCuenta.MeseroID) left join Visitas on Visitas.Id= DetalleCuenta.VisitaID) LEFT JOIN Mesas  ON Mesas.ID = Visitas.MesaID", "VisitaId=" & visitaId & " and orden=" & orden)
                If dtNumero.Rows.Count > 0 Then
                    ' Adds the table name only when MesaID is greater than zero, so orders without
                    ' a table get just "Ya esta lista la orden *# n*".
                    Dim strMessage As String = "Ya esta lista la orden *# " & orden & "* " & If(dtNumero.Rows(0)("MesaID") > 0, " de *" & dtNumero.Rows(0)("Mesa") & "*", "")
                    ' Sends the message to the first row's phone. Any failure in the lookup or the
                    ' send is swallowed by the empty Catch, so the steps below still run.
                    clsSendWhat.send("591", True, True, driver, dtNumero.Rows(0)("Telefono"), strMessage, "", "", "", "", True, False, 1, True, False, False)
                End If
            End If
        Catch ex As Exception

        End Try

        ' The pending count is lowered before Cargar rebuilds the slots, so the reload sees the
        ' new count.
        _PedidoCant -= 1
        Cargar()
    End Sub
    ''' <summary>
    ''' Each of the sixteen handlers passes its button's Tag (visit id) and Text (order number), as
    ''' set by CargarInfo. A slot never filled has no Tag and is rejected by the guard in
    ''' darPorTerminado.
    ''' </summary>
    Private Sub butOrden1_Click(sender As Object, e As EventArgs) Handles butOrden1.Click
        darPorTerminado(butOrden1.Tag, butOrden1.Text)
    End Sub

    Private Sub butOrden2_Click(sender As Object, e As EventArgs) Handles butOrden2.Click
        darPorTerminado(butOrden2.Tag, butOrden2.Text)
    End Sub

    Private Sub butOrden3_Click(sender As Object, e As EventArgs) Handles butOrden3.Click
        darPorTerminado(butOrden3.Tag, butOrden3.Text)
    End Sub

    Private Sub butOrden4_Click(sender As Object, e As EventArgs) Handles butOrden4.Click
        darPorTerminado(butOrden4.Tag, butOrden4.Text)
    End Sub

    Private Sub butOrden5_Click(sender As Object, e As EventArgs) Handles butOrden5.Click
        darPorTerminado(butOrden5.Tag, butOrden5.Text)
    End Sub

    Private Sub butOrden6_Click(sender As Object, e As EventArgs) Handles butOrden6.Click
        darPorTerminado(butOrden6.Tag, butOrden6.Text)
    End Sub

    Private Sub butOrden7_Click(sender As Object, e As EventArgs) Handles butOrden7.Click
        darPorTerminado(butOrden7.Tag, butOrden7.Text)
    End Sub

    Private Sub butOrden8_Click(sender As Object, e As EventArgs) Handles butOrden8.Click
        darPorTerminado(butOrden8.Tag, butOrden8.Text)
    End Sub

    Private Sub butOrden9_Click(sender As Object, e As EventArgs) Handles butOrden9.Click
        darPorTerminado(butOrden9.Tag, butOrden9.Text)
    End Sub

    Private Sub butOrden10_Click(sender As Object, e As EventArgs) Handles butOrden10.Click
        darPorTerminado(butOrden10.Tag, butOrden10.Text)
    End Sub

    Private Sub butOrden11_Click(sender As Object, e As EventArgs) Handles butOrden11.Click
        darPorTerminado(butOrden11.Tag, butOrden11.Text)

    End Sub

    Private Sub butOrden12_Click(sender As Object, e As EventArgs) Handles butOrden12.Click
        darPorTerminado(butOrden12.Tag, butOrden12.Text)

    End Sub

    Private Sub butOrden13_Click(sender As Object, e As EventArgs) Handles butOrden13.Click
        darPorTerminado(butOrden13.Tag, butOrden13.Text)

    End Sub

    Private Sub butOrden14_Click(sender As Object, e As EventArgs) Handles butOrden14.Click
        darPorTerminado(butOrden14.Tag, butOrden14.Text)

    End Sub

    Private Sub butOrden15_Click(sender As Object, e As EventArgs) Handles butOrden15.Click
        darPorTerminado(butOrden15.Tag, butOrden15.Text)

    End Sub

    Private Sub butOrden16_Click(sender As Object, e As EventArgs) Handles butOrden16.Click
        darPorTerminado(butOrden16.Tag, butOrden16.Text)
    End Sub

    ''' <summary>
    ''' Lets the user pick one font for all sixteen detail boxes. The font is saved to user settings
    ''' before it is applied. Cancelling the dialog leaves every box as it was.
    ''' </summary>
    Private Sub butfont_Click(sender As Object, e As EventArgs) Handles butfont.Click
        Dim fr As New FontDialog
        fr.Font = TextBox1.Font
        Dim dr As DialogResult = fr.ShowDialog
        If dr = DialogResult.OK Then
            My.Settings.SettingFontKDS = fr.Font
            My.Settings.Save()
            TextBox1.Font = fr.Font
            TextBox2.Font = fr.Font
            TextBox3.Font = fr.Font
            TextBox4.Font = fr.Font
            TextBox5.Font = fr.Font
            TextBox6.Font = fr.Font
            TextBox7.Font = fr.Font
            TextBox8.Font = fr.Font
            TextBox9.Font = fr.Font
            TextBox10.Font = fr.Font
            TextBox11.Font = fr.Font
            TextBox12.Font = fr.Font
            TextBox13.Font = fr.Font
            TextBox14.Font = fr.Font
            TextBox15.Font = fr.Font
            TextBox16.Font = fr.Font
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the elapsed time of all sixteen slots on each tick. Slots whose label has no Tag
    ''' are skipped inside SetTiempoTranscurrida.
    ''' </summary>
    Private Sub TimerReloj_Tick(sender As Object, e As EventArgs) Handles TimerReloj.Tick
        SetTiempoTranscurrida(lblHora1)
        SetTiempoTranscurrida(lblHora2)
        SetTiempoTranscurrida(lblHora3)
        SetTiempoTranscurrida(lblHora4)
        SetTiempoTranscurrida(lblHora5)
        SetTiempoTranscurrida(lblHora6)
        SetTiempoTranscurrida(lblHora7)
        SetTiempoTranscurrida(lblHora8)
        SetTiempoTranscurrida(lblHora9)
        SetTiempoTranscurrida(lblHora10)
        SetTiempoTranscurrida(lblHora11)
        SetTiempoTranscurrida(lblHora12)
        SetTiempoTranscurrida(lblHora13)
        SetTiempoTranscurrida(lblHora14)
        SetTiempoTranscurrida(lblHora15)
        SetTiempoTranscurrida(lblHora16)
    End Sub
    ''' <summary>
    ''' Shows the time since the DateTime stored in the label's Tag and colours it by age.
    ''' </summary>
    Public Sub SetTiempoTranscurrida(ByVal lbltime As Label)
        If lbltime.Tag Is Nothing Then Exit Sub

        ' An empty Tag string is also treated as an empty slot. A non-empty Tag must hold a
        ' DateTime, or CType throws.
        If lbltime.Tag.ToString.Length > 0 Then
            Dim tiempo As DateTime = CType(lbltime.Tag, DateTime)
            Dim ts As TimeSpan = Now - tiempo
            ' Hours appear only when non-zero, so 14 min 20 s shows "14:20" and 1 h 5 min 3 s
            ' shows "01:05:03". TimeSpan.Hours excludes whole days, so anything past 24 hours
            ' wraps around.
            lbltime.Text = If(ts.Hours > 0, ts.Hours.ToString("00") & ":", "") & ts.Minutes.ToString("00") & ":" & ts.Seconds.ToString("00")
            ' Colour thresholds use total minutes: 30 or more is red, 15 to 29.99 is dark orange,
            ' and anything under 15 is black.
            If ts.TotalMinutes >= 30 Then
                lbltime.ForeColor = Color.Red
            ElseIf ts.TotalMinutes >= 15 Then
                lbltime.ForeColor = Color.DarkOrange
            Else
                lbltime.ForeColor = Color.Black
            End If
        End If
    End Sub
    ''' <summary>
    ''' Always pads hours to two digits, unlike the label format in SetTiempoTranscurrida.
    ''' </summary>
    Private Function getTimeString(ByVal ts As TimeSpan) As String
        Return ts.Hours.ToString("00") & ":" & ts.Minutes.ToString("00") & ":" & ts.Seconds.ToString("00")
    End Function

    ''' <summary>
    ''' Closes the browser window, quits the driver and disposes its service. Errors are ignored so
    ''' the form can always finish closing.
    ''' </summary>
    Private Sub frmKitchenDisplay_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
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

    ''' <summary>
    ''' Runs the update in a fixed order: Chrome path, Chrome version, download URL, killing running
    ''' chromedriver processes, then downloading. Killing comes before downloading so
    ''' chromedriver.exe is not held by a running process when it is deleted. Any step that throws
    ''' stops the rest.
    ''' </summary>
    Public Sub DownloadLatestVersionOfChromeDriver()
        Dim pathVersion = DownloadLatestVersionOfChromeDriverGetVersionPath()
        Dim chromeVersion = DownloadLatestVersionOfChromeDriverGetChromeVersion(pathVersion)
        Dim urlToDownload = DownloadLatestVersionOfChromeDriverGetURLToDownload(chromeVersion)
        DownloadLatestVersionOfChromeDriverKillAllChromeDriverProcesses()
        DownloadLatestVersionOfChromeDriverDownloadNewVersionOfChrome(urlToDownload)
    End Sub

    ''' <summary>
    ''' The default value of the App Paths key for chrome.exe holds Chrome's full executable path. A
    ''' missing key or an empty value raises ArgumentException.
    ''' </summary>
    Public Function DownloadLatestVersionOfChromeDriverGetVersionPath() As String
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe")
            If key IsNot Nothing Then
                Dim pathObject = key.GetValue("")

                If Not String.IsNullOrEmpty(pathObject.ToString()) Then Return pathObject.ToString() Else Throw New ArgumentException("Unable to get version because chrome registry value was null")
            End If

            Throw New ArgumentException("Unable to get version because chrome registry path was null")
        End Using
    End Function

    ''' <summary>
    ''' Reads the FileVersion of the Chrome executable, a four-part dotted string such as
    ''' "120.0.6099.109". The fallback search in DownloadLatestVersionOfChromeDriverGetURLToDownload
    ''' expects this four-part shape.
    ''' </summary>
    Public Function DownloadLatestVersionOfChromeDriverGetChromeVersion(ByVal productVersionPath As String) As String
        If String.IsNullOrEmpty(productVersionPath) Then Throw New ArgumentException("Unable to get version because path is empty")
        If Not File.Exists(productVersionPath) Then Throw New FileNotFoundException("Unable to get version because path specifies a file that does not exists")

        Dim versionInfo = FileVersionInfo.GetVersionInfo(productVersionPath)

        If versionInfo IsNot Nothing AndAlso Not String.IsNullOrEmpty(versionInfo.FileVersion) Then Return versionInfo.FileVersion Else Throw New ArgumentException($"Unable to get version from path because the version is either null or empty: {productVersionPath}")
    End Function


    ''' <summary>
    ''' Downloads the public known-good-versions JSON and returns the win32 chromedriver URL for the
    ''' given Chrome version, or for the nearest earlier version it can find. Returns an empty
    ''' string when nothing matches.
    ''' </summary>
    Public Function DownloadLatestVersionOfChromeDriverGetURLToDownload(ByVal version As String) As String
        Dim urlToDownload As String
        If String.IsNullOrEmpty(version) Then Throw New ArgumentException("Unable to get url because version is empty")

        Dim json As String = "https://googlechromelabs.github.io/chrome-for-testing/known-good-versions-with-downloads.json"

        Dim request As WebRequest = WebRequest.Create(json)

        request.Method = "GET"

        Dim response As WebResponse = request.GetResponse()
        Dim stream As Stream = response.GetResponseStream()

        Dim reader As New StreamReader(stream)
        Dim content As String = reader.ReadToEnd()
        Dim data As clsChrome = JsonConvert.DeserializeObject(Of clsChrome)(content)

        urlToDownload = ""

        ' The search stops at the first entry whose version matches exactly, even if that entry
        ' has no win32 chromedriver.
        For Each v In data.versions
            If v.version = version Then
                For Each dr In v.downloads.chromedriver
                    If dr.platform = "win32" Then
                        urlToDownload = dr.url
                        Exit For
                    End If
                Next

                Exit For
            End If
        Next
        ' First fallback: lowers the version's last character by one, so "120.0.6099.109" is
        ' retried as "120.0.6099.108". When the last digit is 0, the last two characters are
        ' parsed and decremented instead.
        If urlToDownload = "" Then
            'BUSCANDO EN RETROCESO POR SI NO LO ENCUENTRA
            Dim versionBajar As Integer

            versionBajar = version.Substring(version.Length - 1, 1)
            If versionBajar > 0 Then
                version = version.Substring(0, version.Length - 1)
                version = version & CType((versionBajar - 1).ToString, String)
            Else
                versionBajar = version.Substring(version.Length - 2, 2)
                version = version.Substring(0, version.Length - 2)
                version = version & CType((versionBajar - 1).ToString, String)
            End If
            For Each v In data.versions
                If v.version = version Then
                    For Each dr In v.downloads.chromedriver
                        If dr.platform = "win32" Then
                            urlToDownload = dr.url
                            Exit For
                        End If
                    Next

                    Exit For
                End If
            Next
        End If

        ' Second fallback: counts the fourth part down one at a time. When it reaches 0, it moves
        ' to the previous third part with a fourth part of 99. For example, "120.0.6099.1" is
        ' tried as .0, then as "120.0.6098.99". A match jumps to Sal. The loop ends without a
        ' match only once the third part has gone below zero.
        If urlToDownload = "" Then
            Dim versionParts() As String
            Dim partFin As Integer = 0
            Dim versionCompare As String = version
            versionParts = version.Split(".")
            Do
                versionParts = versionCompare.Split(".")
                partFin = versionParts(3)
                If partFin > 0 Then
                    versionCompare = versionParts(0) & "." & versionParts(1) & "." & versionParts(2) & "." & versionParts(3) - 1
                Else
                    If versionParts(2) < 0 Then
                        Exit Do
                    Else
                        versionCompare = versionParts(0) & "." & versionParts(1) & "." & versionParts(2) - 1 & "." & 99
                    End If
                End If
                For Each v In data.versions
                    If v.version = versionCompare Then
                        For Each dr In v.downloads.chromedriver
                            If dr.platform = "win32" Then
                                urlToDownload = dr.url
                                GoTo Sal
                            End If
                        Next
                        Exit For
                    End If
                Next
            Loop


Sal:
        End If
        ' Reader and response are closed only on this normal path. An exception above leaves them
        ' to the garbage collector.
        reader.Close()
        response.Close()


        Return urlToDownload
    End Function
    ''' <summary>
    ''' Kills every process named chromedriver so the old executable can be replaced. A process that
    ''' cannot be killed is skipped.
    ''' </summary>
    Public Sub DownloadLatestVersionOfChromeDriverKillAllChromeDriverProcesses()
#Region "Liberar procesos si se ejecuta mas de 1 vez"
        For Each proc As Process In Process.GetProcessesByName("chromedriver")
            Try
                proc.Kill()
            Catch ex As Exception
            End Try
        Next
#End Region
    End Sub

    ''' <summary>
    ''' Replaces chromedriver.exe in the entry assembly's folder. An empty URL raises
    ''' ArgumentException before anything is deleted.
    ''' </summary>
    Public Sub DownloadLatestVersionOfChromeDriverDownloadNewVersionOfChrome(ByVal urlToDownload As String)
        If String.IsNullOrEmpty(urlToDownload) Then Throw New ArgumentException("Unable to get url because urlToDownload is empty")

        Using Client As New WebClient()
            Dim directoryPath As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly().Location)


            ' Removes any earlier zip so the existence checks below reflect only this download.
            If File.Exists(directoryPath & "\chromedriver.zip") Then
                File.Delete(directoryPath & "\chromedriver.zip")
            End If

            ' The target is a relative name, so the zip goes to the process's current directory,
            ' while the checks below look in the entry assembly's folder.
            Client.DownloadFile(urlToDownload, "chromedriver.zip")

            ' The old driver is deleted only when a new zip is present, so a failed download keeps
            ' the existing executable.
            If File.Exists(directoryPath & "\chromedriver.zip") AndAlso File.Exists(directoryPath & "\chromedriver.exe") Then
                File.Delete(directoryPath & "\chromedriver.exe")
            End If


            If File.Exists(directoryPath & "\chromedriver.zip") Then
                Dim fileBak As String = "chromedriver-win32"
                Try
                    Directory.Delete(fileBak, True)
                Catch ex As Exception

                End Try
            End If

            ' Opens the zip with the shell's default handler. The copy below runs only if
            ' chromedriver-win32\chromedriver.exe exists in the assembly folder by the time it is
            ' checked.
            If File.Exists(directoryPath & "\chromedriver.zip") Then
                Process.Start(directoryPath & "\chromedriver.zip")
            End If

            If File.Exists(directoryPath & "\chromedriver-win32\chromedriver.exe") Then
                File.Copy(directoryPath & "\chromedriver-win32\chromedriver.exe", directoryPath & "\chromedriver.exe")
            End If
        End Using
    End Sub

#Region "Download LastestVersionOfChromedriver"
    ''' <summary>
    ''' Mirrors the shape of the known-good-versions JSON so Json.NET can fill it: a version list
    ''' whose entries carry download lists per artifact, each entry with a platform and a URL.
    ''' </summary>
    Public Class clsChrome
        Public Property timestamp() As DateTime
        Public Property versions() As Version()
    End Class

    Public Class Version
        Public Property version() As String
        Public Property revision() As String
        Public Property downloads() As Downloads
    End Class

    Public Class Downloads
        Public Property chrome() As Chrome()
        Public Property chromedriver() As Chromedriver1()
        Public Property chromeheadlessshell() As ChromeHeadlessShell()
    End Class

    Public Class Chrome
        Public Property platform() As String
        Public Property url() As String
    End Class

    Public Class Chromedriver1
        Public Property platform() As String
        Public Property url() As String
    End Class

    Public Class ChromeHeadlessShell
        Public Property platform() As String
        Public Property url() As String
    End Class


#End Region
End Class
