' Holds one row of the Programacion table in private fields and moves it to and from the database
' through ControlConsumoLib.BD by building SQL text. Callers set the key with _ProgramacionID,
' then either call llenarclase to load the row, or set the other properties and call Insertar or
' Modificar; Eliminar deletes by the same key. The two Devolver functions are read-only queries
' that return DataTables and leave the fields alone. Insertar, Modificar and Eliminar report
' failure as 0 and swallow the exception.
Imports ControlConsumoLib

Public Class clsProgramacion

    Private ProgramacionID As Integer
    Private FechaIni As DateTime
    Private FechaFin As DateTime
    Private Estado As Integer
    ''' <summary>
    ''' Nullable so that a 0 set through _PersonalProgramoID is held as no value; ClienteID works
    ''' the same way, while the setters of MeserosID and MesasID always store a value.
    ''' </summary>
    Private PersonalProgramoID As System.Nullable(Of Integer)
    Private MeserosID As System.Nullable(Of Integer)
    Private MesasID As System.Nullable(Of Integer)
    Private ClienteID As System.Nullable(Of Integer)
    Private Observaciones As String

    ''' <summary>
    ''' Maps 0 to no value in both directions: setting 0 clears the field and an empty field reads
    ''' back as 0, so callers never see Nothing.
    ''' </summary>
    Public Property _PersonalProgramoID() As Integer
        Get
            If PersonalProgramoID.HasValue Then
                Return PersonalProgramoID.Value
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            If Value = 0 Then
                PersonalProgramoID = Nothing
            Else
                PersonalProgramoID = New Integer?(Value)
            End If
        End Set
    End Property
    Public Property _ProgramacionID() As Integer
        Get
            Return Me.ProgramacionID
        End Get
        Set(ByVal Value As Integer)
            Me.ProgramacionID = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter reads .Value directly, so reading it before any set or llenarclase throws
    ''' InvalidOperationException; the same holds for _MesasID. The setter stores any number, 0
    ''' included.
    ''' </summary>
    Public Property _MeserosID() As Integer
        Get
            Return Me.MeserosID.Value
        End Get
        Set(ByVal Value As Integer)
            Me.MeserosID = New Integer?(Value)
        End Set
    End Property
    Public Property _MesasID() As Integer
        Get
            Return Me.MesasID.Value
        End Get
        Set(ByVal Value As Integer)
            Me.MesasID = New Integer?(Value)
        End Set
    End Property
    Public Property _FechaIni() As DateTime
        Get
            Return Me.FechaIni
        End Get
        Set(ByVal Value As DateTime)
            Me.FechaIni = Value
        End Set
    End Property
    Public Property _FechaFin() As DateTime
        Get
            Return Me.FechaFin
        End Get
        Set(ByVal Value As DateTime)
            Me.FechaFin = Value
        End Set
    End Property
    Public Property _Estado() As Integer
        Get
            Return Me.Estado
        End Get
        Set(ByVal Value As Integer)
            Me.Estado = Value
        End Set
    End Property
    Public Property _ClienteID() As Integer
        Get
            If ClienteID.HasValue Then
                Return ClienteID.Value
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            If Value = 0 Then
                ClienteID = Nothing
            Else
                ClienteID = New Integer?(Value)
            End If
        End Set
    End Property
    Public Property _Observaciones() As String
        Get
            Return Me.Observaciones
        End Get
        Set(ByVal Value As String)
            Me.Observaciones = Value
        End Set
    End Property


    ''' <summary>
    ''' Updates the row whose ProgramacionID matches the field, writing every column at once, so
    ''' each field is written with whatever it holds now. Observaciones has single quotes doubled so
    ''' it stays inside its SQL literal: it's becomes 'it''s'. Returns 1 when ConsultaModificar does
    ''' not throw and 0 otherwise.
    ''' </summary>
    Public Function Modificar() As Integer
        Try
            Dim Tabla As String = "Programacion"
            Dim camposValores As String = "FechaIni=" + VariableGeneral.ArmarFecha(FechaIni) + ",FechaFin=" + VariableGeneral.ArmarFecha(FechaFin) + ",Estado=" & Estado & ",PersonalProgramoID=" & PersonalProgramoID & ",MeserosID=" & MeserosID & ",MesasID=" & MesasID & ",ClienteID=" & ClienteID & ",Observaciones='" & If(Observaciones, "").Replace("'", "''") & "'"
            ControlConsumoLib.BD.ConsultaModificar(Tabla, camposValores, "ProgramacionID=" & ProgramacionID.ToString)
            Return 1
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Values are concatenated in the same order as the column list in Tabla, so the two must
    ''' change together. Returns whatever ProgramacionID holds after being passed to
    ''' ConsultaInsertar3, or 0 if any step throws.
    ''' </summary>
    Public Function Insertar() As Integer
        Try
            Dim Valores As String = VariableGeneral.ArmarFecha(FechaIni) & "," & VariableGeneral.ArmarFecha(FechaFin) & "," & Estado & "," & PersonalProgramoID & "," & MeserosID & "," & MesasID & "," & ClienteID & ",'" & If(Observaciones, "").Replace("'", "''") & "'"
            Dim Tabla As String = "Programacion(FechaIni,FechaFin ,Estado,PersonalProgramoID,MeserosID,MesasID,ClienteID,Observaciones)"
            ControlConsumoLib.BD.ConsultaInsertar3(Valores, Tabla, ProgramacionID, "")
            Return ProgramacionID
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' A result of 0 from ConsultaEliminar is treated as the row being referenced elsewhere, shown
    ''' in a message box and returned as 0. Exceptions also give 0, without a message.
    ''' </summary>
    Public Function Eliminar() As Integer
        Try
            Dim tabla As String = "Programacion"
            Dim valor1, valor2 As String
            valor1 = "ProgramacionID"
            valor2 = ProgramacionID.ToString
            Dim resultado As Integer
            resultado = ControlConsumoLib.BD.ConsultaEliminar(tabla, valor1 & " = " & valor2)
            If resultado = 0 Then
                MsgBox("no se puede eliminar Programacion, se encuentra en uso")
                Return 0
            End If
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' ProgramacionID must be set first, since it is the only filter. Only the first row is read;
    ''' if none match, every field keeps its previous value. DBNull dates fall back to the current
    ''' time, numbers to 0 and text to an empty string.
    ''' </summary>
    Public Sub llenarclase()

        Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("*", "Programacion", " ProgramacionID=" & ProgramacionID.ToString)
        If dt.Rows.Count > 0 Then
            ProgramacionID = If(IsDBNull(dt.Rows(0).Item("ProgramacionID")), 0, dt.Rows(0).Item("ProgramacionID"))
            FechaIni = If(IsDBNull(dt.Rows(0).Item("FechaIni")), Now, dt.Rows(0).Item("FechaIni"))
            FechaFin = If(IsDBNull(dt.Rows(0).Item("FechaFin")), Now, dt.Rows(0).Item("FechaFin"))
            Estado = If(IsDBNull(dt.Rows(0).Item("Estado")), 0, dt.Rows(0).Item("Estado"))
            ' These assign straight to the nullable fields rather than through the properties, so
            ' a DBNull column leaves HasValue true with 0 inside, whereas the setters store 0 as
            ' no value.
            PersonalProgramoID = If(IsDBNull(dt.Rows(0).Item("PersonalProgramoID")), 0, dt.Rows(0).Item("PersonalProgramoID"))
            MeserosID = If(IsDBNull(dt.Rows(0).Item("MeserosID")), 0, dt.Rows(0).Item("MeserosID"))
            MesasID = If(IsDBNull(dt.Rows(0).Item("MesasID")), 0, dt.Rows(0).Item("MesasID"))
            ClienteID = If(IsDBNull(dt.Rows(0).Item("ClienteID")), 0, dt.Rows(0).Item("ClienteID"))
            Observaciones = If(IsDBNull(dt.Rows(0).Item("Observaciones")), "", dt.Rows(0).Item("Observaciones"))
        End If
    End Sub

    ''' <summary>
    ''' Returns schedules whose FechaIni is on or after midnight seven days before today, with
    ''' customer full name, table name and waiter name joined in as Cliente, Mesa and Mesero. Left
    ''' joins keep schedules lacking any of these, with those columns null. An idMesero above 0
    ''' narrows the list to that waiter; 0 or less returns all.
    ''' </summary>
    Function DevolverProgramacion(ByVal idMesero As Integer) As DataTable

        ' The configured style picks the customer table: Clientes_NT for this style, Clientes for
        ' any other; the queries are otherwise identical.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.casinosSELNERA Then
            If (idMesero > 0) Then
                Return ControlConsumoLib.BD.ConsultaVer("Programacion.ProgramacionID, Programacion.FechaIni, Programacion.FechaFin, Programacion.Estado, Programacion.PersonalProgramoID, Programacion.MeserosID, Programacion.MesasID, Programacion.ClienteID, Programacion.Observaciones, Clientes_NT.Nombre +  ' ' + Clientes_NT.Apellidos AS Cliente,Mesas.Nombre as Mesa, Meseros.Nombre as Mesero", "(((Programacion LEFT JOIN Clientes_NT ON Programacion.ClienteID = Clientes_NT.ID) left join  Mesas on Programacion.MesasID= Mesas.ID) left join Meseros on Meseros.MeseroID=Programacion.MeserosID)", "Programacion.FechaIni >=" + VariableGeneral.ArmarFecha(Today.AddDays(-7)) + " and Programacion.MeserosID=" & idMesero)
            Else
                Return ControlConsumoLib.BD.ConsultaVer("Programacion.ProgramacionID, Programacion.FechaIni, Programacion.FechaFin, Programacion.Estado, Programacion.PersonalProgramoID, Programacion.MeserosID, Programacion.MesasID, Programacion.ClienteID, Programacion.Observaciones, Clientes_NT.Nombre +  ' ' + Clientes_NT.Apellidos AS Cliente,Mesas.Nombre as Mesa, Meseros.Nombre as Mesero", "(((Programacion LEFT JOIN Clientes_NT ON Programacion.ClienteID = Clientes_NT.ID) left join  Mesas on Programacion.MesasID= Mesas.ID) left join Meseros on Meseros.MeseroID=Programacion.MeserosID)", "Programacion.FechaIni >=" + VariableGeneral.ArmarFecha(Today.AddDays(-7)))
            End If
        Else
            If (idMesero > 0) Then
                Return ControlConsumoLib.BD.ConsultaVer("Programacion.ProgramacionID, Programacion.FechaIni, Programacion.FechaFin, Programacion.Estado, Programacion.PersonalProgramoID, Programacion.MeserosID, Programacion.MesasID, Programacion.ClienteID, Programacion.Observaciones, Clientes.Nombre +  ' ' + Clientes.Apellidos AS Cliente,Mesas.Nombre as Mesa, Meseros.Nombre as Mesero", "(((Programacion LEFT JOIN Clientes ON Programacion.ClienteID = Clientes.ID) left join  Mesas on Programacion.MesasID= Mesas.ID) left join Meseros on Meseros.MeseroID=Programacion.MeserosID)", "Programacion.FechaIni >=" + VariableGeneral.ArmarFecha(Today.AddDays(-7)) + " and Programacion.MeserosID=" & idMesero)
            Else
                Return ControlConsumoLib.BD.ConsultaVer("Programacion.ProgramacionID, Programacion.FechaIni, Programacion.FechaFin, Programacion.Estado, Programacion.PersonalProgramoID, Programacion.MeserosID, Programacion.MesasID, Programacion.ClienteID, Programacion.Observaciones, Clientes.Nombre +  ' ' + Clientes.Apellidos AS Cliente,Mesas.Nombre as Mesa, Meseros.Nombre as Mesero", "(((Programacion LEFT JOIN Clientes ON Programacion.ClienteID = Clientes.ID) left join  Mesas on Programacion.MesasID= Mesas.ID) left join Meseros on Meseros.MeseroID=Programacion.MeserosID)", "Programacion.FechaIni >=" + VariableGeneral.ArmarFecha(Today.AddDays(-7)))
            End If

        End If

    End Function

    ''' <summary>
    ''' Finds active schedules (Estado 1) of one waiter that end on or after fechaI. When
    ''' programacionI is above 0 that record is left out, so a schedule being edited does not match
    ''' itself.
    ''' </summary>
    Function DevolverProgramacionPersonal(ByVal idMesero As Integer, fechaI As Date, fechaF As Date, ByVal programacionI As Integer) As DataTable

        If programacionI > 0 Then
            Return ControlConsumoLib.BD.ConsultaVer("ProgramacionID, fechaIni, fechaFin, estado, MeserosID", "Programacion", "Estado =1 and Programacion.MeserosID=" & idMesero & " and (" + VariableGeneral.ArmarFecha(fechaI) + " <= fechaFin) and ProgramacionID<> " & programacionI)
        End If
        Return ControlConsumoLib.BD.ConsultaVer("ProgramacionID, fechaIni, fechaFin, estado, MeserosID", "Programacion", "Estado =1 and Programacion.MeserosID=" & idMesero & " and (" + VariableGeneral.ArmarFecha(fechaI) + " <= fechaFin)")

    End Function

End Class
