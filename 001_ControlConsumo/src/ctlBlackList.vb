''' <summary>
''' Wraps a single clsBlackList instance that lives as long as the controller. An ID set through
''' SetBlackListID or setBlackList therefore persists into later load, save, delete and NIT-check
''' calls. GuardarBlackList inserts when that ID is 0 and updates otherwise.
''' </summary>
Public Class ctlBlackList
    Private ReadOnly clsBlack As New clsBlackList
    ' ------------------ llama al metodo get de la capa de entidades --------------------
    Function GetBlackListID() As Integer
        Return clsBlack._BlackListID
    End Function
    ' ------------------ llama al metodo set de la capa de entidades --------------------
    Sub SetBlackListID(ByVal ID As Integer)
        clsBlack._BlackListID = ID
    End Sub
    ''' <summary>
    ''' GetBlackList and setBlackList read and write the same ID as GetBlackListID and
    ''' SetBlackListID.
    ''' </summary>
    Function GetBlackList() As Integer
        Return clsBlack._BlackListID
    End Function
    Sub setBlackList(ByVal ID As Integer)
        clsBlack._BlackListID = ID
    End Sub

    Function LlenarClaseBlackList() As clsBlackList ' llena la clase
        clsBlack.llenarclase()
        Return clsBlack
    End Function
    Function devolverBlackList(ByVal search As String, ByVal field As String) As DataTable
        ' An empty search returns the full list and ignores field.
        If search.Length = 0 Then
            Return clsBlack.Devolver
        End If
        Return clsBlack.Devolver(search, field)
    End Function
    Function devolverBlackList() As DataTable
        Return clsBlack.Devolver
    End Function
    Sub GuardarBlackList(ByVal Observacion As String, ByVal nit As String)
        clsBlack._Observacion = Observacion
        clsBlack._NIT = nit
        ' An ID of 0 marks a new record. The return codes of Insertar and Modificar are discarded
        ' here.
        If clsBlack._BlackListID = 0 Then
            clsBlack.Insertar()
        Else
            clsBlack.Modificar()
        End If
    End Sub
    Sub EliminarBlackList()
        clsBlack.Eliminar()
    End Sub

    Public Function VerificarNIT(ByVal nit As String) As Integer

        ' Overwrites the NIT held by the shared entity before counting matches.
        clsBlack._NIT = nit
        Return clsBlack.VerificarNit()

    End Function
End Class
