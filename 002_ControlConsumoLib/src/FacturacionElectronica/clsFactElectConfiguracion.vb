''' <summary>The editable SIAT setup of this configuration (row of FactElectConfiguracion).</summary>
Public Class clsFactElectConfiguracion
    Public Property _Nit As String = ""
    Public Property _RazonSocial As String = ""
    Public Property _Municipio As String = ""
    Public Property _Telefono As String = ""
    Public Property _Direccion As String = ""
    ''' <summary>
    ''' These defaults hold until DevolverDatos finds a row, and 2 is also its fallback when either
    ''' column is NULL.
    ''' </summary>
    Public Property _CodigoAmbiente As Integer = 2
    Public Property _CodigoModalidad As Integer = 2
    Public Property _CodigoSucursal As Integer
    Public Property _CodigoPuntoVenta As Integer
    Public Property _CodigoSistema As String = ""
    Public Property _Token As String = ""
    ''' <summary>
    ''' Starts as today's date until loaded.
    ''' </summary>
    Public Property _TokenVigencia As Date = Today
    Public Property _UrlServicios As String = ""
    Public Property _RutaCertificado As String = ""
    Public Property _ClaveCertificado As String = ""
    Public Property _NotaDebitoCredito As Boolean
    Public Property _SectorCompraVenta As Boolean
    Public Property _SectorCompraVentaBon As Boolean
    Public Property _SectorTasaCEro As Boolean
    ''' <summary>
    ''' Maps to column SectorTasaCero despite the spelling of the property.
    ''' </summary>
    Public Property _SectorICE As Boolean

    Private Const Columnas As String = "Nit, RazonSocial, Municipio, Telefono, Direccion, CodigoAmbiente, CodigoModalidad, CodigoSucursal, codigoPuntoVenta, CodigoSistema, Token, TokenVigencia, UrlServicios, RutaCertificado, ClaveCertificado, NotaDebitoCredito, SectorCompraVenta, SectorCompraVentaBon, SectorTasaCero, SectorICE"

    Public Sub DevolverDatos()
        Dim dt As DataTable = BD.ConsultaVer("select " & Columnas & " from FactElectConfiguracion where ConfiguracionID = @conf",
                                             New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}})
        ' With no row, the properties keep their current values, defaults included.
        If dt.Rows.Count = 0 Then Return
        Dim r As DataRow = dt.Rows(0)
        ' NZ substitutes the given default when the column is NULL.
        Dim N = Function(c As String, d As Object) VariableGeneral.NZ(r(c), d)
        _Nit = N("Nit", "") : _RazonSocial = N("RazonSocial", "") : _Municipio = N("Municipio", "") : _Telefono = N("Telefono", "") : _Direccion = N("Direccion", "")
        _CodigoAmbiente = N("CodigoAmbiente", 2) : _CodigoModalidad = N("CodigoModalidad", 2) : _CodigoSucursal = N("CodigoSucursal", 0) : _CodigoPuntoVenta = N("codigoPuntoVenta", 0)
        _CodigoSistema = N("CodigoSistema", "") : _Token = N("Token", "") : _TokenVigencia = N("TokenVigencia", Today) : _UrlServicios = N("UrlServicios", "")
        _RutaCertificado = N("RutaCertificado", "") : _ClaveCertificado = N("ClaveCertificado", "")
        ' Flags are stored as integers: only 1 reads as True; 0, NULL or any other value gives
        ' False.
        _NotaDebitoCredito = N("NotaDebitoCredito", 0) = 1 : _SectorCompraVenta = N("SectorCompraVenta", 0) = 1 : _SectorCompraVentaBon = N("SectorCompraVentaBon", 0) = 1
        _SectorTasaCEro = N("SectorTasaCero", 0) = 1 : _SectorICE = N("SectorICE", 0) = 1
    End Sub

    ''' <summary>Saves the setup, creating the configuration's row the first time.</summary>
    Public Sub Guardar()
        ' CLng(_Nit) throws for an empty or non-numeric NIT before anything is written. Booleans
        ' go back as 1 or 0, matching what DevolverDatos reads.
        Dim p As New Dictionary(Of String, Object) From {{"conf", VariableGeneral.gConfiguracionID}, {"Nit", CLng(_Nit)}, {"RazonSocial", _RazonSocial}, {"Municipio", _Municipio},
            {"Telefono", _Telefono}, {"Direccion", _Direccion}, {"CodigoAmbiente", _CodigoAmbiente}, {"CodigoModalidad", _CodigoModalidad}, {"CodigoSucursal", _CodigoSucursal},
            {"codigoPuntoVenta", _CodigoPuntoVenta}, {"CodigoSistema", _CodigoSistema}, {"Token", _Token}, {"TokenVigencia", _TokenVigencia}, {"UrlServicios", _UrlServicios},
            {"RutaCertificado", _RutaCertificado}, {"ClaveCertificado", _ClaveCertificado}, {"NotaDebitoCredito", If(_NotaDebitoCredito, 1, 0)},
            {"SectorCompraVenta", If(_SectorCompraVenta, 1, 0)}, {"SectorCompraVentaBon", If(_SectorCompraVentaBon, 1, 0)}, {"SectorTasaCero", If(_SectorTasaCEro, 1, 0)}, {"SectorICE", If(_SectorICE, 1, 0)}}
        Dim nombres As String() = Columnas.Split(","c).Select(Function(c) c.Trim).ToArray
        ' Upsert in two steps: insert a bare row holding only the ID when none exists, then always
        ' update every column, so the first save and later saves share one update path.
        If BD.ConsultaVer("select 1 from FactElectConfiguracion where ConfiguracionID = @conf", p).Rows.Count = 0 Then
            BD.ConsultWithOutAlerts("insert into FactElectConfiguracion (ConfiguracionID) values (@conf)", p)
        End If
        BD.ConsultWithOutAlerts("update FactElectConfiguracion set " & String.Join(", ", nombres.Select(Function(c) c & " = @" & c)) & " where ConfiguracionID = @conf", p)
    End Sub
End Class
