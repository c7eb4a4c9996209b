' Holds one configuration's SIAT settings, loaded from FactElectConfiguracion, and the plumbing
' the service classes use. The constructor loads the row, so each new instance reflects the
' database at that moment. Enlace, Direccion and Llamar then build the binding, the endpoint under
' UrlServicios and the call that carries the token. Invoice counters are never cached: each read,
' increment or write goes straight to the row of VariableGeneral.gConfiguracionID.
Imports System.ServiceModel
Imports System.ServiceModel.Channels

''' <summary>
''' The SIAT setup of this configuration (row of FactElectConfiguracion): taxpayer, codes, token,
''' invoice counters and the address of the tax office's services.
''' </summary>
Public Class clsFactElecConfig

    Public Enum FactAmbiente
        Produccion = 1
        Pruebas = 2
    End Enum

    Public Enum FactModalidades
        ElectronicaEnLinea = 1
        ''' <summary>
        ''' A second name with the same value 1, so either spelling compares equal.
        ''' </summary>
        ELECTRONICA_EN_LINEA = 1
        ComputarizadaEnLinea = 2
    End Enum

    ' Document sectors of the tax office's list; the kinds of business that have none of their own
    ' (RestauranteID, Pasteleria, Boliches) match no product's sector.
    Public Enum FactSectores
        CompraVenta = 1
        SECTOR_4 = 4
        ZonaFranca = 5
        TasaCero = 8
        Hidrocarburos = 12
        ICE = 14
        Hotel = 16
        NotaDebitoCredito = 24
        CompraVentaBonificaciones = 35
        RestauranteID = -1
        Pasteleria = -2
        Boliches = -3
    End Enum

    Public Property NIT As Long
    Public Property CodigoAmbiente As Integer
    Public Property CodigoModalidad As Integer
    Public Property CodigoPuntoVenta As Integer
    Public Property codigoSucursal As Integer
    Public Property CodigoSistema As String = ""
    Public Property TokenVigencia As Date
    Public Property FormatoImpresion As Integer
    ''' <summary>
    ''' Friend, so the token and certificate details are reachable only inside this assembly; Llamar
    ''' reads Token on every call.
    ''' </summary>
    Friend Property Token As String = ""
    Friend Property UrlServicios As String = ""
    Friend Property RutaCertificado As String = ""
    Friend Property ClaveCertificado As String = ""

    Public Sub New()
        ' If the configuration row is missing, the instance keeps its initial values (empty
        ' strings, zero codes) instead of failing.
        devolverDatosSiTokenActivo1()
    End Sub

    ''' <summary>Loads this configuration's row; True when it has a delegated token.</summary>
    Public Function devolverDatosSiTokenActivo1() As Boolean
        Dim dt As DataTable = BD.ConsultaVer("select * from FactElectConfiguracion where ConfiguracionID = @id",
                                             New Dictionary(Of String, Object) From {{"id", VariableGeneral.gConfiguracionID}})
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return False
        Dim r As DataRow = dt.Rows(0)
        NIT = VariableGeneral.NZ(r("Nit"), 0)
        ' Null columns fall back through NZ. Environment and modality default to 2, which the
        ' enums above name Pruebas and ComputarizadaEnLinea; the other codes default to 0 and text
        ' to empty.
        CodigoAmbiente = VariableGeneral.NZ(r("CodigoAmbiente"), 2)
        CodigoModalidad = VariableGeneral.NZ(r("CodigoModalidad"), 2)
        CodigoPuntoVenta = VariableGeneral.NZ(r("codigoPuntoVenta"), 0)
        codigoSucursal = VariableGeneral.NZ(r("CodigoSucursal"), 0)
        CodigoSistema = VariableGeneral.NZ(r("CodigoSistema"), "")
        FormatoImpresion = VariableGeneral.NZ(r("FormatoImpresion"), 0)
        TokenVigencia = VariableGeneral.NZ(r("TokenVigencia"), Date.MinValue)
        Token = VariableGeneral.NZ(r("Token"), "")
        UrlServicios = VariableGeneral.NZ(r("UrlServicios"), "")
        RutaCertificado = VariableGeneral.NZ(r("RutaCertificado"), "")
        ClaveCertificado = VariableGeneral.NZ(r("ClaveCertificado"), "")
        ' Only the token's presence counts here; its expiry is checked by hayTokenActivo.
        Return Token.Length > 0
    End Function

    Public Function hayTokenActivo() As Boolean
        ' Reloads the row before checking, so a token saved elsewhere is seen. A TokenVigencia
        ' equal to today still counts as active.
        Return devolverDatosSiTokenActivo1() AndAlso TokenVigencia >= Today
    End Function

    Public Function devolverSiTieneNotaDebitoCredito() As Boolean
        ' Any value other than 1, including null or a missing row, means the configuration has no
        ' debit or credit notes.
        Return VariableGeneral.NZ(Valor("NotaDebitoCredito"), 0) = 1
    End Function

    Public Function obtenerSgteNroFactura() As Integer
        Return Siguiente("NroFactura")
    End Function

    Public Function obtenerSgteNroNotaDebito() As Integer
        Return Siguiente("NroNotaDebito")
    End Function

    Public Sub ModificarNroFactura(nro As Integer)
        Guardar("NroFactura", nro)
    End Sub

    Public Function DevolverNroFactura2() As Integer
        Return VariableGeneral.NZ(Valor("NroFactura2"), 0)
    End Function

    Public Sub ModificarNroFactura2(nro As Integer)
        Guardar("NroFactura2", nro)
        ' Besides storing the number, this counts how many times NroFactura2 was set; coalesce
        ' starts the count from 0 when the column is null.
        BD.ConsultWithOutAlerts("update FactElectConfiguracion set CantFactura2 = coalesce(CantFactura2, 0) + 1 where ConfiguracionID = @id",
                                New Dictionary(Of String, Object) From {{"id", VariableGeneral.gConfiguracionID}})
    End Sub

    ' Counters are raised in the database itself, so two tills never get the same number.
    Private Function Siguiente(columna As String) As Integer
        ' The increment and the read of the new value happen in one statement through returning,
        ' so a NroFactura of 41 becomes 42 and 42 is returned.
        Dim dt As DataTable = BD.ConsultaVer("update FactElectConfiguracion set " & columna & " = coalesce(" & columna & ", 0) + 1 where ConfiguracionID = @id returning " & columna,
                                             New Dictionary(Of String, Object) From {{"id", VariableGeneral.gConfiguracionID}})
        Return dt.Rows(0)(0)
    End Function

    Private Function Valor(columna As String) As Object
        Dim dt As DataTable = BD.ConsultaVer("select " & columna & " from FactElectConfiguracion where ConfiguracionID = @id",
                                             New Dictionary(Of String, Object) From {{"id", VariableGeneral.gConfiguracionID}})
        ' A missing row yields Nothing, which the callers turn into 0 through NZ.
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)(0)
    End Function

    Private Sub Guardar(columna As String, nro As Integer)
        BD.ConsultWithOutAlerts("update FactElectConfiguracion set " & columna & " = @nro where ConfiguracionID = @id",
                                New Dictionary(Of String, Object) From {{"nro", nro}, {"id", VariableGeneral.gConfiguracionID}})
    End Sub

    ''' <summary>Binding and address of one SIAT service (UrlServicios followed by its name).</summary>
    Friend Function Enlace() As BasicHttpBinding
        ' Accepts responses up to 64 MiB (67,108,864 bytes), far above the binding's default, so
        ' large catalogue lists fit.
        Dim binding As New BasicHttpBinding With {.MaxReceivedMessageSize = 64 * 1024 * 1024}
        ' Transport security is switched on only when the URL starts with https; plain http uses
        ' no security.
        If UrlServicios.StartsWith("https", StringComparison.OrdinalIgnoreCase) Then binding.Security.Mode = BasicHttpSecurityMode.Transport
        Return binding
    End Function

    Friend Function Direccion(servicio As String) As EndpointAddress
        ' Trailing slashes are trimmed first, so a base ending in /ws/ or in /ws both give
        ' /ws/FacturacionOperaciones.
        Return New EndpointAddress(UrlServicios.TrimEnd("/"c) & "/" & servicio)
    End Function

    ''' <summary>Runs one call on the channel with the delegated token in the apikey header.</summary>
    Friend Function Llamar(Of T)(canal As IContextChannel, llamada As Func(Of T)) As T
        ' The scope makes this channel's context current only for this call. The header has to be
        ' set and the call made inside it, before the scope is disposed, or the apikey is not
        ' sent.
        Using New OperationContextScope(canal)
            Dim cabecera As New HttpRequestMessageProperty
            ' The header value is the literal prefix "TokenApi " followed by the stored token.
            cabecera.Headers.Add("apikey", "TokenApi " & Token)
            OperationContext.Current.OutgoingMessageProperties(HttpRequestMessageProperty.Name) = cabecera
            Return llamada()
        End Using
    End Function
End Class
