' One take-away or delivery order's data (ParaLlevar): who, where, when, how it is paid.
Public Class clsParaLLevar
    ''' <summary>
    ''' _ParaLlevarID is the order's key; Cargar reads it from the row, and Insertar receives it by
    ''' reference so the new key comes back into it.
    ''' </summary>
    Public _ParaLlevarID As Integer
    Public _Nombre As String = ""
    Public _NombreFactura As String = ""
    Public _NIT As String = ""
    Public _HoraRecoger As Date = Now
    Public _Telefono As String = ""
    Public _Direccion As String = ""
    Public _Motociclista As Integer
    Public _notas As String = ""
    Public _laty_num As Double = 0
    Public _lonx_num As Double = 0
    Public _MetodoPago As String = ""
    Public _email As String = ""
    ''' <summary>
    ''' Insertar stores a literal 0 in the MontoDelivery column whatever this field holds; only
    ''' Cargar fills it, from a loaded row.
    ''' </summary>
    Public MontoDelivery As Double

    Public ReadOnly Property Email As String
        Get
            Return _email
        End Get
    End Property

    ''' <summary>
    ''' Fills every field from one ParaLlevar row. ParaLlevarID is read without a null check, while
    ''' the other columns fall back through NZ to "", 0 or the current time. NIT and Telefono get
    ''' ToString so they end up as text whatever their column type.
    ''' </summary>
    Public Sub Cargar(r As DataRow)
        _ParaLlevarID = r("ParaLlevarID")
        _Nombre = VariableGeneral.NZ(r("Nombre"), "")
        _NombreFactura = VariableGeneral.NZ(r("NombreFactura"), "")
        _NIT = VariableGeneral.NZ(r("NIT"), "").ToString
        _HoraRecoger = VariableGeneral.NZ(r("HoraRecoger"), Now)
        _Telefono = VariableGeneral.NZ(r("Telefono"), "").ToString
        _Direccion = VariableGeneral.NZ(r("Direccion"), "")
        _Motociclista = VariableGeneral.NZ(r("Motociclista"), 0)
        _notas = VariableGeneral.NZ(r("Notas"), "")
        _laty_num = VariableGeneral.NZ(r("Laty_num"), 0)
        _lonx_num = VariableGeneral.NZ(r("Lonx_num"), 0)
        _MetodoPago = VariableGeneral.NZ(r("MetodoPago"), "")
        _email = VariableGeneral.NZ(r("Email"), "")
        MontoDelivery = VariableGeneral.NZ(r("MontoDelivery"), 0)
    End Sub

    Public Sub Insertar()
        ' The twelve parameters bind in order to the first twelve columns, and the new key comes
        ' back in _ParaLlevarID.
        BD.ConsultaInsertar3("@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,0", "ParaLlevar(Nombre,NombreFactura,NIT,HoraRecoger,Telefono,Direccion,Motociclista,Notas,Laty_num,Lonx_num,MetodoPago,Email,MontoDelivery)", _ParaLlevarID, "",
                             Prm(_Nombre, _NombreFactura, _NIT, _HoraRecoger, _Telefono, _Direccion, _Motociclista, _notas, _laty_num, _lonx_num, _MetodoPago, _email))
    End Sub
End Class
