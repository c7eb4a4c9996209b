' Holds one ProgramacionServicio row, a product and quantity attached to a schedule by
' ProgramacionID, and reads or writes it through ControlConsumoLib.BD with the same
' set-the-key-then-call pattern as clsProgramacion. Devolver lists every line of a schedule with
' the product's Nombre and Tiempo joined from Productos.
Imports ControlConsumoLib

Public Class clsProgramacionServicio

    Private ProgramacionServicioID As Integer
    Private ProductoID As System.Nullable(Of Integer)
    Private Cantidad As System.Nullable(Of Integer)
    Private ProgramacionID As Integer

    Public Property _ProgramacionServicioID() As Integer
        Get
            Return Me.ProgramacionServicioID
        End Get
        Set(ByVal Value As Integer)
            Me.ProgramacionServicioID = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads .Value directly, so reading before a set throws InvalidOperationException; the same
    ''' holds for _Cantidad.
    ''' </summary>
    Public Property _ProductoID() As Integer
        Get
            Return Me.ProductoID.Value
        End Get
        Set(ByVal Value As Integer)
            Me.ProductoID = New Integer?(Value)
        End Set
    End Property
    Public Property _Cantidad() As Integer
        Get
            Return Me.Cantidad.Value
        End Get
        Set(ByVal Value As Integer)
            Me.Cantidad = New Integer?(Value)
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
    ''' Filters only by ProgramacionID, so it must be set first; the left join keeps lines whose
    ''' product is missing, with Nombre and Tiempo null.
    ''' </summary>
    Public Function Devolver() As DataTable


        Return ControlConsumoLib.BD.ConsultaVer("ProgramacionServicio.ProgramacionServicioID, ProgramacionServicio.Cantidad, ProgramacionServicio.ProductoID, Productos.Nombre , Productos.Tiempo", "ProgramacionServicio left join Productos on  ProgramacionServicio.ProductoID=Productos.ID", "ProgramacionServicio.ProgramacionID =" & ProgramacionID)

    End Function
    ''' <summary>
    ''' Rewrites all three columns of the row keyed by ProgramacionServicioID; returns 1 unless
    ''' ConsultaModificar throws, then 0.
    ''' </summary>
    Public Function Modificar() As Integer
        Try
            Dim Tabla As String = "ProgramacionServicio"
            Dim camposValores As String = "ProductoID=" & ProductoID & ",Cantidad=" & Cantidad & ",ProgramacionID =" & ProgramacionID
            ControlConsumoLib.BD.ConsultaModificar(Tabla, camposValores, "ProgramacionServicioID=" & ProgramacionServicioID.ToString)
            Return 1
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Values follow the column order in Tabla. Returns ProgramacionServicioID as it stands after
    ''' ConsultaInsertar3, or 0 on an exception.
    ''' </summary>
    Public Function Insertar() As Integer
        Try
            Dim Valores As String = "" & ProductoID & "," & Cantidad & "," & ProgramacionID
            Dim Tabla As String = "ProgramacionServicio(ProductoID,Cantidad,ProgramacionID)"
            ControlConsumoLib.BD.ConsultaInsertar3(Valores, Tabla, ProgramacionServicioID, "")
            Return ProgramacionServicioID
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' A 0 from ConsultaEliminar is taken as the line being in use, shown in a message box and
    ''' returned as 0.
    ''' </summary>
    Public Function Eliminar() As Integer
        Try
            Dim tabla As String = "ProgramacionServicio"
            Dim valor1, valor2 As String
            valor1 = "ProgramacionServicioID"
            valor2 = ProgramacionServicioID.ToString
            Dim resultado As Integer
            resultado = ControlConsumoLib.BD.ConsultaEliminar(tabla, valor1 & " = " & valor2)
            If resultado = 0 Then
                MsgBox("no se puede eliminar ProgramacionServicio, se encuentra en uso")
                Return 0
            End If
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class
