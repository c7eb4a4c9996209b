''' <summary>
''' Keeps one printer row of Impresoras. llenarclase and DevolverFisicoCon load the fields through
''' Cargar, Guardar inserts or updates from them, and Eliminar deletes by id. DevolverFisicoCon also
''' overwrites the fields with the printer it finds, so afterwards the object describes that
''' printer. Flags are saved as 1 or 0 and read back as true when nonzero.
''' </summary>
Public Class clsImpresoras
    Public Property _ImpresoraID As Integer
    Public Property _Nombre As String = ""
    Public Property _NombreFisico As String = ""
    Public Property _ImprimirCuenta As Boolean
    Public Property _ImprimirFactura As Boolean
    Public Property _AbrirCaja As Boolean
    Public Property _ConfiguracionFacturaID As Integer
    Public Property _esMonitorDigital As Boolean

    Public Sub llenarclase()
        Dim tbl As DataTable = BD.ConsultaVer("SELECT * FROM Impresoras WHERE ImpresoraID=@id", Parametros("@id", _ImpresoraID))
        If tbl.Rows.Count > 0 Then Cargar(tbl.Rows(0))
    End Sub

    Private Sub Cargar(r As DataRow)
        _ImpresoraID = r("ImpresoraID")
        _Nombre = VariableGeneral.NZ(r("Nombre"), "")
        _NombreFisico = VariableGeneral.NZ(r("NombreFisico"), "")
        _ImprimirCuenta = VariableGeneral.NZ(r("ImprimirCuenta"), 0) <> 0
        _ImprimirFactura = VariableGeneral.NZ(r("ImprimirFactura"), 0) <> 0
        _AbrirCaja = VariableGeneral.NZ(r("AbrirCaja"), 0) <> 0
        _ConfiguracionFacturaID = VariableGeneral.NZ(r("ConfiguracionFacturaID"), 0)
        _esMonitorDigital = VariableGeneral.NZ(r("esMonitorDigital"), 0) <> 0
    End Sub

    ''' <summary>Loads the first printer of the current configuration whose flag column is set; returns its physical name or "".</summary>
    Public Function DevolverFisicoCon(columnaFlag As String) As String
        ' The flag column name goes into the SQL as given. Because of ConfiguracionFacturaID DESC,
        ' printers of the current configuration sort before those with 0; ties go to the lowest
        ' id. Example: under configuration 2, a printer set to 2 wins over one set to 0.
        Dim tbl As DataTable = BD.ConsultaVer("SELECT * FROM Impresoras WHERE " & columnaFlag & "=1 AND (ConfiguracionFacturaID=@c OR ConfiguracionFacturaID=0 OR ConfiguracionFacturaID IS NULL) ORDER BY ConfiguracionFacturaID DESC, ImpresoraID", Parametros("@c", VariableGeneral.gConfiguracionID))
        If tbl.Rows.Count = 0 Then Return ""
        Cargar(tbl.Rows(0))
        Return _NombreFisico
    End Function

    Public Function DevolverImprimirFacturaFisico() As String
        Return DevolverFisicoCon("ImprimirFactura")
    End Function

    Public Function devolverNombreFisicoPorNombre(nombre As String) As String
        ' Matches the name ignoring case and surrounding spaces. The first match wins, and "" is
        ' returned when there is none.
        Dim tbl As DataTable = BD.ConsultaVer("SELECT NombreFisico FROM Impresoras WHERE UPPER(TRIM(Nombre))=UPPER(TRIM(@n))", Parametros("@n", nombre))
        If tbl.Rows.Count = 0 Then Return ""
        Return VariableGeneral.NZ(tbl.Rows(0)(0), "")
    End Function

    Public Function Devolver(where As String, Optional parametros As Dictionary(Of String, Object) = Nothing) As DataTable
        ' The where text is inserted as given; its values should be passed through parametros.
        Return BD.ConsultaVer("SELECT ImpresoraID,Nombre,NombreFisico,ImprimirCuenta,ImprimirFactura,AbrirCaja,ConfiguracionFacturaID,esMonitorDigital FROM Impresoras" & If(where.Length > 0, " WHERE " & where, "") & " ORDER BY Nombre", parametros)
    End Function

    Public Function Guardar() As Integer
        Dim p = Parametros("@n", _Nombre, "@f", _NombreFisico, "@cu", If(_ImprimirCuenta, 1, 0), "@fa", If(_ImprimirFactura, 1, 0), "@ac", If(_AbrirCaja, 1, 0), "@cf", _ConfiguracionFacturaID, "@kd", If(_esMonitorDigital, 1, 0), "@id", _ImpresoraID)
        If _ImpresoraID = 0 Then
            BD.ConsultaInsertar3("@n,@f,@cu,@fa,@ac,@cf,@kd", "Impresoras(Nombre,NombreFisico,ImprimirCuenta,ImprimirFactura,AbrirCaja,ConfiguracionFacturaID,esMonitorDigital)", _ImpresoraID, "", p)
        Else
            BD.ConsultWithOutAlerts("UPDATE Impresoras SET Nombre=@n,NombreFisico=@f,ImprimirCuenta=@cu,ImprimirFactura=@fa,AbrirCaja=@ac,ConfiguracionFacturaID=@cf,esMonitorDigital=@kd WHERE ImpresoraID=@id", p)
        End If
        Return _ImpresoraID
    End Function

    Public Function Eliminar() As Integer
        ' When the delete reports 0, a message box says the printer is in use and 0 is returned;
        ' otherwise 1 is returned.
        If BD.ConsultaEliminar("Impresoras", "ImpresoraID=" & _ImpresoraID) = 0 Then
            MsgBox("no se puede eliminar la Impresora, se encuentra en uso")
            Return 0
        End If
        Return 1
    End Function
End Class
