''' <summary>
''' Reads and writes the settings of the configuration in use. Most members go through
''' clsConfiguraciones by setting name: numeric reads are passed through NZ with 0 and converted,
''' while text and yes/no settings have their own readers. Methods that need several columns at once
''' query Configuraciones directly, filtered by VariableGeneral.gConfiguracionID.
''' GuardarCuentaFormatoFactura alone takes the configuration ID from its caller.
''' </summary>
Public Class ctlConfiguraciones
    Private ReadOnly clsConf As New clsConfiguraciones

    Public Function devolverConfiguraciones() As DataTable
        Return clsConf.devolverConfiguraciones()
    End Function
    Public Function devolverCantConfiguraciones() As Integer
        ' The number of configurations is the row count of the same table devolverConfiguraciones
        ' returns.
        Return clsConf.devolverConfiguraciones().Rows.Count
    End Function
    Public Function devolverDescripcion() As String
        Return clsConf.devolverDescripcion()
    End Function
    Public Function devolverSucursal() As String
        Return clsConf.LeerTexto("Sucursal")
    End Function
    Public Function devolverVersion() As Integer
        ' Numeric settings are read through NZ with 0 and then CInt, so a stored value that is not
        ' a whole number is rounded by CInt.
        Return CInt(VariableGeneral.NZ(clsConf.Leer("Version"), 0))
    End Function
    Public Function devolverHoraCierreTurno() As Integer
        Return CInt(VariableGeneral.NZ(clsConf.Leer("HoraCierreTurno"), 0))
    End Function
    Public Function devolverNroOrden() As Integer
        Return CInt(VariableGeneral.NZ(clsConf.Leer("NroOrden"), 0))
    End Function
    ''' <summary>
    ''' The order number is written back by name, so a caller reading devolverNroOrden afterwards
    ''' gets this value.
    ''' </summary>
    Public Sub GuardarNroOrden(nroOrden As Integer)
        clsConf.Guardar("NroOrden", nroOrden)
    End Sub
    Public Function devolverActividadEconomica() As String
        Return clsConf.LeerTexto("ActividadEconomica")
    End Function
    Public Function devolverImprimirdatosFactura() As Boolean
        Return clsConf.LeerBoolean("ImprimirDatosFactura")
    End Function
    Public Function devolverPCPedidos() As String
        Return clsConf.LeerTexto("PCPedidos")
    End Function
    Public Sub GuardarPCpedidos(pc As String)
        clsConf.Guardar("PCPedidos", pc)
    End Sub
    Public Function devolverEmails() As String
        Return clsConf.LeerTexto("Emails")
    End Function
    Public Function devolverComentario() As String
        Return clsConf.LeerTexto("Comentario")
    End Function
    Public Function devolverLey() As String
        Return clsConf.LeerTexto("Ley")
    End Function
    Public Sub devolverRpteNota(ByRef direccion As String, ByRef telefono As String, ByRef empresa As String)
        ' Three text settings filled in one call for the note report; the company name comes from
        ' RazonSocial.
        direccion = clsConf.LeerTexto("Direccion")
        telefono = clsConf.LeerTexto("Telefono")
        empresa = clsConf.LeerTexto("RazonSocial")
    End Sub
    Public Sub DevolverRazonSocial(ByRef razonSocial As String)
        razonSocial = clsConf.LeerTexto("RazonSocial")
    End Sub
    ''' <summary>Columns: razon social, sucursal, NIT, direccion.</summary>
    Public Function DevolverCaberceraReporte1() As DataTable
        ' The column order is part of the contract with the report that reads it.
        Return BD.ConsultaVer("SELECT RazonSocial,Sucursal,Nit,Direccion FROM Configuraciones WHERE idConfiguracion=@id", Parametros("@id", VariableGeneral.gConfiguracionID))
    End Function
    ''' <summary>Columns: razon social, NIT, sucursal, direccion, telefono.</summary>
    Public Function DevolverCaberceraReporte2() As DataTable
        ' Same source as DevolverCaberceraReporte1, but with NIT before Sucursal and with the
        ' phone added.
        Return BD.ConsultaVer("SELECT RazonSocial,Nit,Sucursal,Direccion,Telefono FROM Configuraciones WHERE idConfiguracion=@id", Parametros("@id", VariableGeneral.gConfiguracionID))
    End Function
    Public Sub DevolverPorcentaje(ByRef esMonto As Boolean, ByRef porcentaje As Double, ByRef departamento As String, ByRef descripcion As String)
        esMonto = clsConf.LeerBoolean("ServicioEsMonto")
        ' The service rate is converted with CDbl and stays a Double, unlike the Integer settings.
        porcentaje = CDbl(VariableGeneral.NZ(clsConf.Leer("PorcentajeServicio"), 0))
        departamento = clsConf.LeerTexto("Departamento")
        ' The description comes from clsConfiguraciones, not from a named setting.
        descripcion = clsConf.devolverDescripcion()
    End Sub
    ''' <summary>The printed header and switches of the configuration, in the order the tickets read them.</summary>
    Public Sub devolver(ByRef totalEtiquetas As Integer, ByRef cortoNota As Boolean, ByRef paperSize As Double, ByRef encabezado As String,
                        ByRef encabezado3 As String, ByRef departamento As String, ByRef telefono As String, ByRef direccion As String,
                        ByRef sinCalendario As String, ByRef actividadEconomica As String, ByRef encabezado2 As String, ByRef encabezado4 As String,
                        ByRef imprimirLeyenda As Boolean, ByRef imprimirSucursal As Boolean, ByRef numerarFacturaDoceHoras As Boolean,
                        ByRef noImprimirInstrucciones As Boolean, ByRef configAdicional1 As Boolean, ByRef configAdicional2 As Boolean, ByRef sucursal As String)
        ' One query fetches every ticket setting, so the row is read once instead of once per
        ' setting.
        Dim dt As DataTable = BD.ConsultaVer("SELECT TotalEtiquetas,CortoNota,PaperSize,Encabezado,Encabezado3,Departamento,Telefono,Direccion,SinCalendario,ActividadEconomica,Encabezado2,Encabezado4,ImprimirLeyenda,ImprimirSucursal,NumerarFacturaDoceHoras,NoImprimirInstrucciones,ConfigAdicional1,ConfigAdicional2,Sucursal FROM Configuraciones WHERE idConfiguracion=@id", Parametros("@id", VariableGeneral.gConfiguracionID))
        ' With no row for the current configuration, every output keeps the value the caller
        ' passed.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        totalEtiquetas = VariableGeneral.NZ(r("TotalEtiquetas"), 0)
        ' Switch columns count as on for any non-zero value, e.g. 1 or -1 gives True and 0 or null
        ' gives False.
        cortoNota = VariableGeneral.NZ(r("CortoNota"), 0) <> 0
        ' The paper size stays a Double, so a fractional width is kept.
        paperSize = VariableGeneral.NZ(r("PaperSize"), 0)
        encabezado = VariableGeneral.NZ(r("Encabezado"), "")
        encabezado3 = VariableGeneral.NZ(r("Encabezado3"), "")
        departamento = VariableGeneral.NZ(r("Departamento"), "")
        telefono = VariableGeneral.NZ(r("Telefono"), "")
        direccion = VariableGeneral.NZ(r("Direccion"), "")
        ' SinCalendario is returned as text, not as a switch.
        sinCalendario = VariableGeneral.NZ(r("SinCalendario"), "")
        actividadEconomica = VariableGeneral.NZ(r("ActividadEconomica"), "")
        encabezado2 = VariableGeneral.NZ(r("Encabezado2"), "")
        encabezado4 = VariableGeneral.NZ(r("Encabezado4"), "")
        imprimirLeyenda = VariableGeneral.NZ(r("ImprimirLeyenda"), 0) <> 0
        imprimirSucursal = VariableGeneral.NZ(r("ImprimirSucursal"), 0) <> 0
        numerarFacturaDoceHoras = VariableGeneral.NZ(r("NumerarFacturaDoceHoras"), 0) <> 0
        noImprimirInstrucciones = VariableGeneral.NZ(r("NoImprimirInstrucciones"), 0) <> 0
        configAdicional1 = VariableGeneral.NZ(r("ConfigAdicional1"), 0) <> 0
        configAdicional2 = VariableGeneral.NZ(r("ConfigAdicional2"), 0) <> 0
        sucursal = VariableGeneral.NZ(r("Sucursal"), "")
    End Sub
    Public Function DevolverDobleFactura() As Boolean
        Return clsConf.LeerBoolean("DobleFactura")
    End Function
    Public Function devolverDobleCuenta() As Boolean
        Return clsConf.LeerBoolean("DobleCuenta")
    End Function
    Public Sub GuardarDobleCuenta(valor As Boolean)
        clsConf.Guardar("DobleCuenta", valor)
    End Sub
    Public Function devolverGuardarCliente() As Boolean
        Return clsConf.LeerBoolean("GuardarClienteParaLlevar")
    End Function
    Public Sub GuardarClienteParaLlevar(valor As Boolean)
        clsConf.Guardar("GuardarClienteParaLlevar", valor)
    End Sub
    Public Function devolverCuentaFormatoFactura1() As Integer
        ' Read by name through clsConfiguraciones, while the save below writes the column for an
        ' ID given by the caller.
        Return CInt(VariableGeneral.NZ(clsConf.Leer("CuentaFormatoFactura"), 0))
    End Function
    ''' <summary>Saves the bill format of the given configuration.</summary>
    Public Sub GuardarCuentaFormatoFactura(formato As Integer, configuracionID As Integer)
        ' Writes the chosen configuration ID, not gConfiguracionID, so one machine can set the
        ' format of another configuration.
        BD.ConsultWithOutAlerts("UPDATE Configuraciones SET CuentaFormatoFactura=@f WHERE idConfiguracion=@id", Parametros("@f", formato, "@id", configuracionID))
    End Sub
    Public Function devolverFacturaBucle() As Integer
        ' The numeric setting is returned as an Integer, 0 when NZ gives its fallback.
        Return CInt(VariableGeneral.NZ(clsConf.Leer("FacturaBucle"), 0))
    End Function
    Public Function manejaServicio() As Boolean
        Return clsConf.LeerBoolean("ManejaServicio")
    End Function
    Public Function DevolverFacturaBackupArchivo() As Boolean
        Return clsConf.LeerBoolean("FacturaBackupArchivo")
    End Function
    Public Function devolverFacturarPropina() As Boolean
        Return clsConf.LeerBoolean("FacturarPropina")
    End Function
    Public Sub GuardarFacturarPropina(valor As Boolean)
        clsConf.Guardar("FacturarPropina", valor)
    End Sub
    Public Function DevolverSoloAdminBorra() As Boolean
        Return clsConf.LeerBoolean("SoloAdminBorra")
    End Function
    Public Function devolverAgruparImpresionNombreFisico() As Boolean
        Return clsConf.LeerBoolean("AgruparImpresionNombreFisico")
    End Function
    Public Sub GuardarAgruparImpresionNombreFisico(valor As Boolean)
        clsConf.Guardar("AgruparImpresionNombreFisico", valor)
    End Sub
    Public Function devolverFacturaXWhatsapp() As Boolean
        Return clsConf.LeerBoolean("FacturaXWhatsapp")
    End Function
    Public Function CerrarTurnoMesasAbiertas() As Boolean
        Return clsConf.LeerBoolean("CerrarTurnoMesasAbiertas")
    End Function
    Public Function DevolverFacturacionExpress() As Boolean
        Return clsConf.LeerBoolean("FacturacionExpress")
    End Function
    Public Function conCantiPersonas() As Boolean
        Return clsConf.LeerBoolean("ConCantidadPersonas")
    End Function
    Public Function ImprimeOtrasCuentas() As Boolean
        Return clsConf.LeerBoolean("ImprimeOtrasCuentas")
    End Function
End Class
