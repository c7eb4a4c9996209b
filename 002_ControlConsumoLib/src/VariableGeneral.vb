Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports ConfigRennelor

''' <summary>
''' Values shared by the whole program (configuration in use, QR and delivery switches, closing
''' hour) and the helpers that write dates, booleans and aggregates into SQL text.
''' </summary>
Public Module VariableGeneral

    Public ApplicationName As String = "Control Consumo"
    ' Program version; an older database is brought up to it by TestNewField.
    Public MyVersionProgram As Integer = 450

    Public gConfiguracionID As Integer = 1
    ' 1 = invoices may be issued, 0 = dues pending, 2 = digital signature expired.
    Public gEmitirFacturaSiat As Integer = 1
    ' Hour at which the business day closes.
    Public _horaCierreTurno As Integer = 0
    ' Default NIT and name of an invoice without customer.
    Public _sinNit2 As String = "0"
    Public _SinNombre2 As String = "Sin Nombre"
    ' Rounding of amounts: 0 none, 1 to half a unit, 2 to the unit.
    Public gRedonderCentavosGlocal As Integer = 0
    Public gProductoServicioPorcentaje As Double = 0
    Public gConCantidadPersonas As Boolean = False
    Public gSgteMesaVisible As Boolean = False

    ' QR payments: the account that receives them and the provider of the credentials.
    Public gCobrosQR1 As Integer = 0
    Public gProveedorQR As Integer = 0
    Public gCobrosPagaTodo As Integer = 0
    Public gQRupones As Boolean = False
    Public gPedidosYa As Boolean = False
    Public gQuestTag As String = ""
    ' Warehouse chosen for this session's orders.
    Public gAlmacenOverride As Integer = 0

    Public Enum enumProveedoresQR
        BNB = 1
        PuntoCash = 2
        Economico = 3
    End Enum

    ''' <summary>The value, or valorSiNulo when it is Nothing or DBNull.</summary>
    Public Function NZ(valor As Object, valorSiNulo As Object) As Object
        If valor Is Nothing OrElse IsDBNull(valor) Then Return valorSiNulo
        Return valor
    End Function

    ''' <summary>Date part for SQL text, without delimiters: 2024-03-15.</summary>
    Public Function armarSoloLaFecha(fecha As Date) As String
        Return fecha.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Time part for SQL text: 14:05:09.</summary>
    Public Function armarSoloLaHora(fecha As Date) As String
        Return fecha.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Date and time as a literal of the current database, delimiters included.</summary>
    Public Function ArmarFecha(fecha As Date) As String
        Return configuration.CaracterFecha & armarSoloLaFecha(fecha) & " " & armarSoloLaHora(fecha) & configuration.CaracterFecha
    End Function

    ''' <summary>Date and time as ArmarFecha writes them, without the delimiters.</summary>
    Public Function ArmarFechaSinCaracteres(fecha As Date) As String
        Return armarSoloLaFecha(fecha) & " " & armarSoloLaHora(fecha)
    End Function

    ''' <summary>Date and time literal for a branch's database server.</summary>
    Public Function ArmarFechaSQL(fecha As Date) As String
        Return "'" & armarSoloLaFecha(fecha) & " " & armarSoloLaHora(fecha) & "'"
    End Function

    ''' <summary>Date and time literal for MySQL.</summary>
    Public Function ArmarFechaMysql(fecha As Date) As String
        Return "'" & armarSoloLaFecha(fecha) & " " & armarSoloLaHora(fecha) & "'"
    End Function

    ''' <summary>A boolean (True/False, 1/0) as the literal of the current database.</summary>
    Public Function armarBolean(valor As Object) As String
        If configuration.gMODO_ACCESS = 1 Then Return If(CBool(valor), "True", "False")
        Return If(CBool(valor), "1", "0")
    End Function

    ''' <summary>Aggregate that joins the values of campo with commas.</summary>
    Public Function setconcatStr(campo As String) As String
        If configuration.gMODO_ACCESS = 2 Then Return "GROUP_CONCAT(" & campo & ")"
        Return "STRING_AGG(CAST(" & campo & " AS varchar), ',')"
    End Function

    Public Function armarSoloLaFechaDMA(fecha As Date) As String
        Return fecha.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Date for file names: 03-15-2024.</summary>
    Public Function armarSoloLaFechaMDA(fecha As Date) As String
        Return fecha.ToString("MM-dd-yyyy", CultureInfo.InvariantCulture)
    End Function

    Public Function ArmarFechaSTR(fecha As Date) As String
        Return fecha.ToString("dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    Public Function ArmarSoloFechaSTR(fecha As Date) As String
        Return armarSoloLaFechaDMA(fecha)
    End Function

    ''' <summary>Rounds an amount as the tax office (SIN) takes it: half away from zero.</summary>
    Public Function toDecimalSIN(valor As Object, decimales As Integer) As Decimal
        Return Math.Round(CDec(valor), decimales, MidpointRounding.AwayFromZero)
    End Function

    Public Function ExisteImpresora(nombre As String) As Boolean
        For Each impresora As String In PrinterSettings.InstalledPrinters
            If String.Equals(impresora, nombre, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function IsValidEmailFormat(correo As String) As Boolean
        Return Regex.IsMatch(correo, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function

    ''' <summary>Waits up to segundos for the file to exist and be free to open.</summary>
    Public Function FileReadyToRead(archivo As String, segundos As Integer) As Boolean
        Dim limite As Date = Now.AddSeconds(segundos)
        Do
            Try
                If File.Exists(archivo) Then
                    Using f As FileStream = File.Open(archivo, FileMode.Open, FileAccess.Read, FileShare.None)
                        Return True
                    End Using
                End If
            Catch ex As IOException
            End Try
            Threading.Thread.Sleep(500)
        Loop While Now < limite
        Return False
    End Function

    Public Function CheckForInternetConnection() As Boolean
        Return Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    End Function

    ''' <summary>True when there is more than one own warehouse to choose from.</summary>
    Public Function SeleccionaAlmacen() As Boolean
        Return New ctlAlmacenes().DevolverSoloMisAlmacenesInternos(0).Rows.Count > 1
    End Function

    Public Sub SetAlmacenUso(almacenID As Integer)
        gAlmacenOverride = almacenID
    End Sub

    ''' <summary>Whether purchases update a product's cost as the weighted average with its stock.</summary>
    Public Function getUsaPromedioPonderado() As Boolean
        Return New clsConfiguraciones().LeerBoolean("UsaPromedioPonderado")
    End Function

    ''' <summary>
    ''' Brings a database of an older version up to MyVersionProgram: adds the configuration
    ''' columns this version reads, then records the version.
    ''' </summary>
    Public Sub TestNewField(versionDB As Integer)
        BD.ConsultWithOutAlerts("ALTER TABLE Configuraciones ADD COLUMN IF NOT EXISTS Version integer, " &
            "ADD COLUMN IF NOT EXISTS RedondearCentavos integer DEFAULT 0, ADD COLUMN IF NOT EXISTS UsaPromedioPonderado integer DEFAULT 0")
        BD.ConsultWithOutAlerts("UPDATE Configuraciones SET Version=@v", Parametros("@v", MyVersionProgram))
    End Sub

    ''' <summary>The maker's update service is not available here: nothing to update.</summary>
    Public Sub updateActualizador()
    End Sub

End Module
