''' <summary>
''' Holds one BlackList record (BlackListID, NIT, Observacion) and reads and writes it through the
''' ControlConsumoLib.bd helpers, building SQL fragments from its own fields. llenarclase, Modificar
''' and Eliminar act on the row whose ID is currently stored, so the ID must be set first. Insertar
''' adds a row from NIT and Observacion, and VerificarNit counts rows with the stored NIT. Text
''' values are placed in SQL literals with their single quotes doubled.
''' </summary>
Public Class clsBlackList
    ' constructor
    Public Sub New()
        NIT = ""

        BlackListID = 0
        Observacion = ""
    End Sub
    ' campos privados
    Private BlackListID As Integer
    Private NIT As String
    Private Observacion As String
    ' get y set publicos
    Public Property _BlackListID() As Integer
        Get
            Return BlackListID
        End Get
        Set(ByVal header As Integer)
            BlackListID = header
        End Set
    End Property
    Public Property _NIT() As String
        Get
            Return NIT
        End Get
        Set(ByVal header As String)
            NIT = header
        End Set
    End Property
    Public Property _Observacion() As String
        Get
            Return Observacion
        End Get
        Set(ByVal header As String)
            Observacion = header
        End Set
    End Property
    ' metodos
    Public Sub llenarclase()
        Dim tabla As DataTable

        tabla = ControlConsumoLib.bd.ConsultaVer("*", "BlackList", " BlackListID=" & BlackListID.ToString)
        If tabla.Rows.Count > 0 Then
            ' A DBNull column falls back to 0 or "". If no row matches, the fields keep whatever
            ' values they already held.
            BlackListID = IIf(IsDBNull(tabla.Rows(0)("BlackListID")), 0, tabla.Rows(0)("BlackListID"))
            NIT = IIf(IsDBNull(tabla.Rows(0)("NIT")), "", tabla.Rows(0)("NIT"))
            Observacion = IIf(IsDBNull(tabla.Rows(0)("Observacion")), "", tabla.Rows(0)("Observacion"))
        End If
    End Sub
    Public Function Devolver() As DataTable
        Return ControlConsumoLib.bd.ConsultaVer("BlackList.BlackListID" & "," & "BlackList.NIT" & "," & "BlackList.Observacion", "BlackList")
    End Function
    Public Function Devolver(ByVal search As String, ByVal field As String) As DataTable
        ' If field mentions "as date" or "CDate", search is parsed with CDate and formatted by
        ' ArmarFecha before being appended after field. Otherwise search is appended unchanged, so
        ' text that is not a date throws only in the date case.
        Return ControlConsumoLib.bd.ConsultaVer("* from " & "(" & "BlackList.BlackListID" & "," & "BlackList.NIT" & "," & "BlackList.Observacion", "BlackList" & ") as tab1", field & " " & If(field.Contains("as date") Or field.Contains("CDate"), ControlConsumoLib.VariableGeneral.ArmarFecha(CDate(search)) & "))", search) & "")
    End Function

    Public Function Modificar() As Integer
        Try
            ' Replace doubles embedded quotes, so O'Brien is written as O''Brien inside the
            ' literal.
            ControlConsumoLib.bd.ConsultaModificar("BlackList", "NIT='" & Replace(NIT, "'", "''") & "'" & "," & "Observacion='" & Replace(Observacion, "'", "''") & "'", "BlackListID=" & BlackListID.ToString)
            ' Returns 1 after the update call completes and 0 on any exception.
            Modificar = 1
        Catch e As Exception
            Modificar = 0
        End Try
    End Function
    Public Function Insertar() As Integer
        Try
            ' The configuration value gStyleBoliches1 chooses between the two insertion paths.
            If ConfigRennelor.configuration.gStyleBoliches1 <= 42 Then
                ' The next ID is max + 1. NZ turns the null max of an empty table into 0, so the
                ' first row gets ID 1.
                BlackListID = ControlConsumoLib.VariableGeneral.NZ(ControlConsumoLib.bd.ConsultaVer("max(BlackListID)", "BlackList").Rows(0).Item(0), 0) + 1

                ControlConsumoLib.bd.ConsultaInsertar(BlackListID & "," & "'" & Replace(NIT, "'", "''") & "'" & "," & "'" & Replace(Observacion, "'", "''") & "'", "BlackList(BlackListID,NIT,Observacion)")

                ' The stored ID is re-read as the table maximum after inserting, and that value is
                ' returned.
                BlackListID = ControlConsumoLib.bd.ConsultaVer("max(BlackListID)", "BlackList").Rows(0).Item(0)
                Insertar = BlackListID
            Else
                ' This path leaves the BlackListID column out of the insert and returns whatever
                ' BlackListID holds after the ConsultaInsertar3 call.
                ControlConsumoLib.bd.ConsultaInsertar3("'" & Replace(NIT, "'", "''") & "'" & "," & "'" & Replace(Observacion, "'", "''") & "'", "BlackList(NIT,Observacion)", BlackListID, "")
                Insertar = BlackListID
            End If
        Catch ex As Exception
            Insertar = 0
        End Try
    End Function
    Public Function Eliminar() As Integer
        Try
            ' A ConsultaEliminar result of 0 is reported as "in use", and 0 is returned. Any other
            ' result returns 1.
            If ControlConsumoLib.bd.ConsultaEliminar("BlackList", "BlackListID = " & BlackListID.ToString) = 0 Then
                MsgBox("no se puede eliminar BlackList, se encuentra en uso")
                Eliminar = 0
                Exit Function
            End If
            Eliminar = 1
        Catch ex As Exception
            Eliminar = 0
        End Try
    End Function

    Public Function VerificarNit() As Integer
        ' Returns the number of rows with this NIT, so 0 means the NIT is not listed.
        VerificarNit = ControlConsumoLib.bd.ConsultaVer("Count(*)", "BlackList", "NIT='" & Replace(NIT.ToString, "'", "''") + "'").Rows(0).Item(0)
    End Function
End Class
