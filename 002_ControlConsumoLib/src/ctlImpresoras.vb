''' <summary>
''' Resolves the physical printer name for each kind of job (bills, invoices, cash drawer, daily
''' closing report, kitchen) and keeps the Impresoras rows. A single clsImpresoras instance holds
''' the current printer. SetImpresora followed by LlenarClase1 or devolverNombreFisicoPorID loads
''' it, and GuardarImpresoras and EliminarImpresoras act on it. DevolverImpresora also moves that
''' current ID to the printer it finds. Kitchen displays are printer rows with esMonitorDigital = 1
''' and are kept apart from the ordinary printer lists.
''' </summary>
Public Class ctlImpresoras
    Private ReadOnly clsImp As New clsImpresoras

    Public Sub SetImpresora(id As Integer)
        clsImp._ImpresoraID = id
    End Sub
    Public Function getImpresoraID() As Integer
        Return clsImp._ImpresoraID
    End Function
    Public Function LlenarClase1() As clsImpresoras
        clsImp.llenarclase()
        Return clsImp
    End Function
    Public Function devolverNombreFisicoPorID() As String
        ' Reloads on every call, so the name follows the ID currently held.
        clsImp.llenarclase()
        Return clsImp._NombreFisico
    End Function
    Public Function devolverNombreFisicoPorNombre(nombre As String) As String
        Return clsImp.devolverNombreFisicoPorNombre(nombre)
    End Function
    Public Function DevolverImprimirFacturaFisico() As String
        Return clsImp.DevolverImprimirFacturaFisico()
    End Function
    Public Function DevolverImprimirFacturas() As String
        ' Gives the same result as DevolverImprimirFacturaFisico.
        Return clsImp.DevolverImprimirFacturaFisico()
    End Function
    Public Function devolverImpresoraCuentaFisico() As String
        Return clsImp.DevolverFisicoCon("ImprimirCuenta")
    End Function
    Public Function DevolverAbrirCaja() As String
        Return clsImp.DevolverFisicoCon("AbrirCaja")
    End Function
    ''' <summary>The printer that takes the daily closing report: the bill printer, else the invoice printer.</summary>
    Public Function DevolverImprimirCierreRalsaro() As String
        Dim nombre As String = devolverImpresoraCuentaFisico()
        ' An empty name means no bill printer is set, so the invoice printer is used instead.
        If nombre.Length = 0 Then nombre = DevolverImprimirFacturaFisico()
        Return nombre
    End Function
    ''' <summary>The first printer that is not a kitchen display.</summary>
    Public Function DevolverImpresora() As String
        ' COALESCE counts a null flag as an ordinary printer.
        Dim tbl As DataTable = clsImp.Devolver("COALESCE(esMonitorDigital,0)=0")
        If tbl.Rows.Count = 0 Then Return ""
        ' Side effect: later loads, saves or deletes act on this printer.
        clsImp._ImpresoraID = tbl.Rows(0)("ImpresoraID")
        Return VariableGeneral.NZ(tbl.Rows(0)("NombreFisico"), "")
    End Function
    Public Function devolverImpresoras(search As String, field As String) As DataTable
        If search.Length = 0 Then Return clsImp.Devolver("")
        ' field is pasted into the SQL and must include the column and operator, e.g. "Nombre
        ' LIKE" gives "Nombre LIKE @s". An empty search returns every printer.
        Return clsImp.Devolver(field & " @s", Parametros("@s", search))
    End Function
    Public Function devolverImpresorasPorDescripcionSinKDS() As DataTable
        Return BD.ConsultaVer("ImpresoraID,Nombre", "Impresoras", "COALESCE(esMonitorDigital,0)=0", "Nombre")
    End Function
    Public Function devolverImpresoraskitchenPorDescripcion() As DataTable
        Return BD.ConsultaVer("ImpresoraID,Nombre", "Impresoras", "esMonitorDigital=1", "Nombre")
    End Function
    ''' <summary>True when this computer is set up as a kitchen display.</summary>
    Public Function SoyKDS() As Boolean
        ' The comparison ignores case, so a display row must hold this computer's name as
        ' NombreFisico.
        Return BD.ConsultaVer("SELECT ImpresoraID FROM Impresoras WHERE esMonitorDigital=1 AND UPPER(NombreFisico)=UPPER(@pc)", Parametros("@pc", Environment.MachineName)).Rows.Count > 0
    End Function
    ''' <summary>Physical printers of the categories ordered in a visit, once each.</summary>
    Public Function devolverImpresorasUsadasEnVisitaSinDuplicados(visitaID As Integer) As DataTable
        ' Each ordered line leads through its product and product type to that type's printer.
        ' DISTINCT leaves one row per printer.
        Return BD.ConsultaVer("SELECT DISTINCT Impresoras.NombreFisico FROM DetalleCuenta INNER JOIN Productos ON Productos.ID=DetalleCuenta.ProductoID INNER JOIN TiposProductos ON TiposProductos.TipoProductoID=Productos.TipoProductoID INNER JOIN Impresoras ON Impresoras.ImpresoraID=TiposProductos.ImpresoraID WHERE DetalleCuenta.VisitaID=@v", Parametros("@v", visitaID))
    End Function
    Public Sub GuardarImpresoras(nombre As String, nombreFisico As String, imprimirCuenta As Boolean, imprimirFactura As Boolean, abrirCaja As Boolean, configuracionFacturaID As Integer, esMonitorDigital As Boolean)
        clsImp._Nombre = nombre
        clsImp._NombreFisico = nombreFisico
        clsImp._ImprimirCuenta = imprimirCuenta
        clsImp._ImprimirFactura = imprimirFactura
        clsImp._AbrirCaja = abrirCaja
        clsImp._ConfiguracionFacturaID = configuracionFacturaID
        clsImp._esMonitorDigital = esMonitorDigital
        clsImp.Guardar()
    End Sub
    Public Sub EliminarImpresoras()
        clsImp.Eliminar()
    End Sub
End Class
