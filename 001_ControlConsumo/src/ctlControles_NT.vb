''' <summary>
''' Stores one row of the Controles_NT table and turns it into SQL text for inserts, updates,
''' deletes and queries, which it passes to ControlConsumoLib.BD. The ctlControles_NT class below
''' wraps a single private instance and is the entry point for callers. Every value is embedded as a
''' literal: text goes through SqlTexto, numbers through Str, and dates through ArmarFecha. Because
''' the instance keeps state between calls, the client and ID must be set through the wrapper before
''' the client queries, Guardar or Eliminar run.
''' </summary>
Public Class clsControles_NT
    ''' <summary>
    ''' Zero marks a record that has not been saved yet, and ctlControles_NT.Guardar uses it to
    ''' choose between Insertar and Modificar.
    ''' </summary>
    Private ID As Integer
    Public Property _ID As Integer
        Get
            Return ID
        End Get
        Set(ByVal value As Integer)
            ID = value
        End Set
    End Property
    Private FechaControl As Date
    Public Property _FechaControl As Date
        Get
            Return FechaControl
        End Get
        Set(ByVal value As Date)
            FechaControl = value
        End Set
    End Property
    Private ClienteID As Integer
    Public Property _ClienteID As Integer
        Get
            Return ClienteID
        End Get
        Set(ByVal value As Integer)
            ClienteID = value
        End Set
    End Property
    Private Peso As Double
    Public Property _Peso As Double
        Get
            Return Peso
        End Get
        Set(ByVal value As Double)
            Peso = value
        End Set
    End Property
    Private Grasa As Double
    Public Property _Grasa As Double
        Get
            Return Grasa
        End Get
        Set(ByVal value As Double)
            Grasa = value
        End Set
    End Property
    Private Masa As Double
    Public Property _Masa As Double
        Get
            Return Masa
        End Get
        Set(ByVal value As Double)
            Masa = value
        End Set
    End Property
    Private IMC As Double
    Public Property _IMC As Double
        Get
            Return IMC
        End Get
        Set(ByVal value As Double)
            IMC = value
        End Set
    End Property
    Private VEN As String
    Public Property _VEN As String
        Get
            Return VEN
        End Get
        Set(ByVal value As String)
            VEN = value
        End Set
    End Property
    Private PesoPerdido As Double
    Public Property _PesoPerdido As Double
        Get
            Return PesoPerdido
        End Get
        Set(ByVal value As Double)
            PesoPerdido = value
        End Set
    End Property
    Private PorcentajePerdido As Double
    Public Property _PorcentajePerdido As Double
        Get
            Return PorcentajePerdido
        End Get
        Set(ByVal value As Double)
            PorcentajePerdido = value
        End Set
    End Property
    Private PlanEntregado As String
    Public Property _PlanEntregado As String
        Get
            Return PlanEntregado
        End Get
        Set(ByVal value As String)
            PlanEntregado = value
        End Set
    End Property
    Private PorcentajeTotalPerdido As Double
    Public Property _PorcentajeTotalPerdido As Double
        Get
            Return PorcentajeTotalPerdido
        End Get
        Set(ByVal value As Double)
            PorcentajeTotalPerdido = value
        End Set
    End Property
    Private Hipoglucemia As String
    Public Property _Hipoglucemia As String
        Get
            Return Hipoglucemia
        End Get
        Set(ByVal value As String)
            Hipoglucemia = value
        End Set
    End Property
    Private Estreñimiento As String
    Public Property _Estreñimiento() As String
        Get
            Return Estreñimiento
        End Get
        Set(ByVal Value As String)
            Estreñimiento = Value
        End Set
    End Property
    Private Hidratacion As String
    Public Property _Hidratacion() As String
        Get
            Return Hidratacion
        End Get
        Set(ByVal Value As String)
            Hidratacion = Value
        End Set
    End Property
    Private ActividadFisica As String
    Public Property _ActividadFisica() As String
        Get
            Return ActividadFisica
        End Get
        Set(ByVal Value As String)
            ActividadFisica = Value
        End Set
    End Property
    Private Permitido As String
    Public Property _Permitido() As String
        Get
            Return Permitido
        End Get
        Set(ByVal Value As String)
            Permitido = Value
        End Set
    End Property
    Private Observaciones As String
    Public Property _Observaciones As String
        Get
            Return Observaciones
        End Get
        Set(ByVal value As String)
            Observaciones = value
        End Set
    End Property

    ''' <summary>
    ''' Doubles each single quote so a text value can sit inside '...' in the SQL string. For
    ''' example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlTexto(valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Accepts only non-empty names made of letters, digits and underscores. This works because the
    ''' name is spliced unquoted after "Controles_NT." in the search filter.
    ''' </summary>
    Private Shared Function EsNombreCampo(nombre As String) As Boolean
        If String.IsNullOrEmpty(nombre) Then Return False
        For Each c As Char In nombre
            If Not (Char.IsLetterOrDigit(c) OrElse c = "_"c) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Chooses how a search value is written. Text that parses as a plain signed decimal is emitted
    ''' as a number; anything else is quoted as text.
    ''' </summary>
    Private Shared Function SqlValorBusqueda(valor As String) As String
        Dim numero As Double
        ' Parsing uses the invariant culture with no thousands or exponent styles. So "72.5"
        ' becomes the number " 72.5", while "72,5" or "1e3" fail and are compared as the strings
        ' '72,5' and '1e3'.
        If Double.TryParse(valor, Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, numero) AndAlso Not Double.IsNaN(numero) AndAlso Not Double.IsInfinity(numero) Then
            Return Str(numero)
        End If
        Return "'" & SqlTexto(valor) & "'"
    End Function

    ''' <summary>
    ''' Rewrites every column of the row whose ID equals _ID. It returns 1 on success and 0 if BD
    ''' throws, and the exception is swallowed without a message.
    ''' </summary>
    Public Function Modificar() As Integer
        Try
            ' Str always writes a period as the decimal separator whatever the current culture,
            ' plus a leading space for non-negative values. For example, Str(72.5) gives " 72.5",
            ' which is valid inside the SQL text.
            ControlConsumoLib.BD.ConsultaModificar("Controles_NT", "FechaControl=" & ControlConsumoLib.VariableGeneral.ArmarFecha(_FechaControl) & ",ClienteID=" & _ClienteID & ",Peso=" & Str(_Peso) & ",Grasa=" & Str(_Grasa) & ",Masa=" & Str(_Masa) & ",IMC=" & Str(_IMC) & ",VEN='" & SqlTexto(_VEN) & "',PesoPerdido=" & Str(_PesoPerdido) & ",PorcentajePerdido=" & Str(_PorcentajePerdido) &
            ",PlanEntregado='" & SqlTexto(_PlanEntregado) & "',PorcentajeTotalPerdido=" & Str(_PorcentajeTotalPerdido) & ",Hipoglucemia='" & SqlTexto(_Hipoglucemia) & "',Estreñimiento='" & SqlTexto(_Estreñimiento) & "',Hidratacion='" & SqlTexto(_Hidratacion) & "',ActividadFisica='" & SqlTexto(_ActividadFisica) & "',Permitido='" & SqlTexto(_Permitido) & "',Observaciones='" & SqlTexto(_Observaciones) & "'", "ID=" & _ID)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Adds a new row built from the current field values and returns 1, or 0 if the call throws.
    ''' The ID column is left out of the column list, so the database supplies it.
    ''' </summary>
    Public Function Insertar() As Integer
        Try
            ' The values must stay in the same order as the column list in campos. Text columns
            ' are quoted and escaped, and numeric ones are written with Str.
            Dim valor As String = ControlConsumoLib.VariableGeneral.ArmarFecha(_FechaControl) & "," & ClienteID & "," & Str(_Peso) & "," & Str(_Grasa) & "," & Str(_Masa) & "," & Str(_IMC) & ",'" & SqlTexto(_VEN) & "'," & Str(_PesoPerdido) & "," & Str(_PorcentajePerdido) & ",'" & SqlTexto(_PlanEntregado) & "'," & Str(_PorcentajeTotalPerdido) &
            ",'" & SqlTexto(_Hipoglucemia) & "','" & SqlTexto(_Estreñimiento) & "','" & SqlTexto(_Hidratacion) & "','" & SqlTexto(_ActividadFisica) & "','" & SqlTexto(_Permitido) & "','" & SqlTexto(_Observaciones) & "'"
            Dim campos As String = "Controles_NT(FechaControl,ClienteID,Peso,Grasa,Masa,IMC,VEN,PesoPerdido,PorcentajePerdido,PlanEntregado,PorcentajeTotalPerdido,Hipoglucemia,Estreñimiento,Hidratacion,ActividadFisica,Permitido,Observaciones)"
            ' _ID is handed to ConsultaInsertar3 together with the values and column list.
            ControlConsumoLib.BD.ConsultaInsertar3(valor, campos, _ID, "")
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row with ID = _ID. It returns 1 when deleted and 0 when BD reports 0 or throws,
    ''' and in either failure case the user sees a message box.
    ''' </summary>
    Public Function Eliminar() As Integer
        Try
            Dim retorno = ControlConsumoLib.BD.ConsultaEliminar("Controles_NT", "ID=" & _ID)
            If retorno = 0 Then ' Si el retorno es igual a cero es por que tiene registros asociados y no lo puede eliminar
                MsgBox("No se puede Eliminar Control, está en uso")
                Return 0
            Else
                Return 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of every control with no filter or ordering.
    ''' </summary>
    Public Function Devolver() As DataTable
        Dim dt As DataTable
        dt = ControlConsumoLib.BD.ConsultaVer("*", "Controles_NT")
        Return dt
    End Function

    ''' <summary>
    ''' Exact-match search on one column. An invalid column name raises ArgumentException before any
    ''' query runs.
    ''' </summary>
    Public Function Devolver(search As String, field As String) As DataTable
        Dim dt As DataTable
        If Not EsNombreCampo(field) Then Throw New ArgumentException("field")
        dt = ControlConsumoLib.BD.ConsultaVer("*", "Controles_NT", "Controles_NT." & field & "=" & SqlValorBusqueda(search))
        Return dt
    End Function

    ''' <summary>
    ''' Gets all controls of the current _ClienteID, with the newest FechaControl first.
    ''' </summary>
    Public Function DevolverControlesDeCliente() As DataTable
        Dim dt As DataTable
        dt = ControlConsumoLib.BD.ConsultaVer("*", "Controles_NT", "ClienteID=" & _ClienteID, "FechaControl desc")
        Return dt
    End Function

    ''' <summary>
    ''' Gets all controls of all clients, ordered by ClienteID so each client's rows are grouped
    ''' together.
    ''' </summary>
    Public Function DevolverControlesXCliente() As DataTable ' PARA EL RESUMEN
        Dim dt As DataTable
        dt = ControlConsumoLib.BD.ConsultaVer("*", "Controles_NT", "", "ClienteID")
        Return dt
    End Function

    ''' <summary>
    ''' The "last" control here is the one with the highest ID, not the latest FechaControl. Only
    ''' ID, Peso and PorcentajeTotalPerdido are returned.
    ''' </summary>
    Public Function DevolverUltimoControl() As DataTable
        Dim dt As DataTable
        dt = ControlConsumoLib.BD.ConsultaVer("top 1 ID,Peso,PorcentajeTotalPerdido", "Controles_NT", "ClienteID=" & _ClienteID, "ID DESC")
        Return dt
    End Function

    ''' <summary>
    ''' Runs the same query as DevolverUltimoControl and copies Peso and PorcentajeTotalPerdido into
    ''' this instance, overwriting any values set earlier.
    ''' </summary>
    Public Sub loadclasspartially() ' Para lo del ultimo control
        Dim dt As DataTable
        dt = ControlConsumoLib.BD.ConsultaVer("top 1 ID,Peso,PorcentajeTotalPerdido", "Controles_NT", "ClienteID=" & _ClienteID, "ID DESC")
        ' When the client has no controls, both fields keep whatever they held before, such as 0
        ' on a fresh instance or a value passed to setPeso.
        If dt.Rows.Count > 0 Then
            _Peso = CDbl(dt.Rows(0).Item("Peso"))
            _PorcentajeTotalPerdido = CDbl(dt.Rows(0).Item("PorcentajeTotalPerdido"))
        End If
    End Sub

End Class
''' <summary>
''' Facade that keeps one clsControles_NT for its whole lifetime. IDs, weight and values set through
''' it persist across later calls on the same object.
''' </summary>
Public Class ctlControles_NT
    ''' <summary>
    ''' Shared by every method here, so setClienteID or setID affects all later queries, saves and
    ''' deletes.
    ''' </summary>
    Private ReadOnly clscont As New clsControles_NT
    Public Function getID() As Integer
        Return clscont._ID
    End Function
    ''' <summary>
    ''' Set a non-zero ID before Guardar to update that row instead of inserting, or before Eliminar
    ''' to choose the row to delete.
    ''' </summary>
    Public Sub setID(ByVal ID As Integer)
        clscont._ID = ID
    End Sub
    Public Function getClienteID() As Integer
        Return clscont._ClienteID
    End Function
    ''' <summary>
    ''' Required before DevolverControlesDeCliente, DevolverUltimoControl, ExisteUltimoControl,
    ''' ToReturnPartialInfo and Guardar, because Guardar does not set ClienteID itself.
    ''' </summary>
    Public Sub setClienteID(ByVal ID As Integer)
        clscont._ClienteID = ID
    End Sub
    Public Sub setPeso(peso As Double)
        clscont._Peso = peso
    End Sub

    Public Function Devolver() As DataTable
        Return clscont.Devolver()
    End Function

    ''' <summary>
    ''' An empty search string ignores field and returns the whole table, so no column name is
    ''' checked in that case.
    ''' </summary>
    Public Function Devolver(search As String, field As String) As DataTable
        If search.Length = 0 Then Return clscont.Devolver()
        Return clscont.Devolver(search, field)
    End Function

    ''' <summary>
    ''' The 0/1 result of clsControles_NT.Eliminar is not passed on to the caller.
    ''' </summary>
    Public Sub Eliminar()
        clscont.Eliminar()
    End Sub

    Public Function DevolverControlesDeCliente() As DataTable
        Return clscont.DevolverControlesDeCliente()
    End Function

    Public Function DevolverControlesXCliente() As DataTable
        Return clscont.DevolverControlesXCliente()
    End Function

    Public Function DevolverUltimoControl() As DataTable
        Return clscont.DevolverUltimoControl()
    End Function

    ''' <summary>
    ''' True when the current client has at least one control, found through the same top-1 query.
    ''' </summary>
    Public Function ExisteUltimoControl() As Boolean
        If DevolverUltimoControl().Rows.Count = 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Copies every form value into the shared instance, keeping the ID and ClienteID already set.
    ''' It then inserts or updates, and the 0/1 result of either call is not returned.
    ''' </summary>
    Public Sub Guardar(fechacontrol As Date, peso As Double, grasa As Double, masa As Double, imc As Double, ven As String, pesoperdido As Double, porcentajeperdido As Double, planentregado As String, porcentajetotalperdido As Double, Hipoglucemia As String, Estreñimiento As String,
                       Hidratacion As String, ActividadFisica As String, Permitido As String, observaciones As String)
        clscont._FechaControl = fechacontrol
        clscont._Peso = peso
        clscont._Grasa = grasa
        clscont._Masa = masa
        clscont._IMC = imc
        clscont._VEN = ven
        clscont._PesoPerdido = pesoperdido
        clscont._PorcentajePerdido = porcentajeperdido
        clscont._PlanEntregado = planentregado
        clscont._PorcentajeTotalPerdido = porcentajetotalperdido
        clscont._Hipoglucemia = Hipoglucemia
        clscont._Estreñimiento = Estreñimiento
        clscont._Hidratacion = Hidratacion
        clscont._ActividadFisica = ActividadFisica
        clscont._Permitido = Permitido
        clscont._Observaciones = observaciones
        ' A fresh object, or one whose ID was set back to 0, inserts a new row; any other ID
        ' updates the matching row.
        If clscont._ID = 0 Then
            clscont.Insertar()
        Else
            clscont.Modificar()
        End If

    End Sub

    ''' <summary>
    ''' Reads the previous weight and total percentage lost for the current client through ByRef
    ''' arguments. If the client has no controls, it returns the values already held in the
    ''' instance.
    ''' </summary>
    Public Sub ToReturnPartialInfo(ByRef pesoanterior As Double, ByRef totalanterior As Double)
        clscont.loadclasspartially()
        pesoanterior = clscont._Peso
        totalanterior = clscont._PorcentajeTotalPerdido
    End Sub
End Class
