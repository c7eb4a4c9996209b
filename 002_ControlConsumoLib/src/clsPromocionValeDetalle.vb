''' <summary>
''' Builds numbered voucher codes for a visit and loads the promotion now in effect. Insertar
''' composes a code from branch, visit and coupon number, keeps it in the instance fields and
''' inserts a PromocionValeDetalle row through BD. ObtenerPromociones fills the public promotion
''' fields from a PromocionValeInfo row whose date range contains the current date. Both return
''' False instead of throwing when a step fails.
''' </summary>
Public Class clsPromocionValeDetalle
    Private Id As Integer = 0
    Private VisitaID As Integer = 0
    Private NroCupon As Integer = 0
    Private Codigo As String = ""
    Public Property _Codigo As String
        Get
            Return Codigo
        End Get
        Set(ByVal Value As String)
            Codigo = Value
        End Set
    End Property
    Public _fechaInicio, _fechaFin As Date
    Public _nombre As String
    Public _conAJ As Boolean
    Public _monto As Integer

    Public Function Insertar(ByVal nro As Integer, ByVal visitaId1 As Integer, ByVal sucursalId As Integer, ByVal fechaVenta As Date) As Boolean
        Try
            NroCupon = nro
            VisitaID = visitaId1
            Codigo = ""
            ' For branch 3, visit 1234 and coupon 5 the code is "03" + "000001234" + "05" =
            ' "0300000123405". D formats only pad, so wider values make a longer code.
            Dim suID As String = sucursalId.ToString("D2")
            Dim vItem As String = VisitaID.ToString("D9")
            Dim nCulo As String = nro.ToString("D2")
            Codigo = String.Format("{0}{1}{2}", suID, vItem, nCulo)
            ' The values follow the column order: VisitaID unquoted, then NroCupon and Codigo as
            ' quoted text.
            Dim sql As String = "" & VisitaID & ",'" & NroCupon & "','" & Codigo & "'"
            If BD.ConsultaInsertar3(sql, "PromocionValeDetalle(VisitaID, NroCupon, Codigo)", Id, "") Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function ObtenerPromociones()
        Try
            Dim tPromos As DataTable = BD.ConsultaVer("*", "PromocionValeInfo", "" & VariableGeneral.ArmarFecha(Date.Now) & " between FechaInicio and FechaFin")
            If tPromos.Rows.Count > 0 Then
                ' Only the first matching row is read. Null columns fall back to today, 0, an
                ' empty string or False.
                With tPromos.Rows(0)
                    _fechaInicio = If(IsDBNull(.Item("FechaInicio")), Today, Convert.ToDateTime(.Item("FechaInicio")))
                    _fechaFin = If(IsDBNull(.Item("FechaFin")), Today, Convert.ToDateTime(.Item("FechaFin")))
                    _monto = If(IsDBNull(.Item("Monto")), 0, Convert.ToInt32(.Item("Monto")))
                    _nombre = If(IsDBNull(.Item("Nombre")), "", .Item("Nombre").ToString)
                    _conAJ = If(IsDBNull(.Item("ConAJ")), False, Convert.ToBoolean(.Item("ConAJ")))
                End With
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
