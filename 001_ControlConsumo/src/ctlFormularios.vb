''' <summary>
''' Exposes a simple API over one clsFormularios instance: each method copies its arguments into
''' that instance's properties, then calls the matching method on it. Because the instance is
''' reused, values set by one call stay for the next, so InsertarFormulario passes on whatever
''' FormularioID an earlier call left.
''' </summary>
Public Class ctlFormularios
    Private ReadOnly clsFor As clsFormularios
    Public Sub New()
        clsFor = New clsFormularios
    End Sub
    Public Sub mostrarTodosFormularios(ByRef dts As dtsFormularios.FormulariosDataTable)

        Dim dat2 As New DataTable
        Dim Cont As Integer

        dat2 = clsFor.Devolver()

        dts.Clear()

        ' Copies the first three columns of each row, by position, into a new typed row.
        For Cont = 0 To dat2.Rows.Count - 1
            Dim r As dtsFormularios.FormulariosRow

            r = dts.NewFormulariosRow
            r.FormularioID = CStr(dat2.Rows(Cont).Item(0))
            r.Nombre = CStr(dat2.Rows(Cont).Item(1))
            r.Categoria = CStr(dat2.Rows(Cont).Item(2))
            dts.AddFormulariosRow(r)
            r = Nothing
        Next

    End Sub
    Public Function InsertarFormulario(Nombre As String, categoria As String) As Integer

        clsFor._Nombre = Nombre
        clsFor._categoria = categoria

        Return clsFor.Insertar()
    End Function

    Public Sub ModificarFormulario(FormularioID As Integer, Nombre As String, categoria As String)
        clsFor._FormularioID = FormularioID
        clsFor._Nombre = Nombre
        clsFor._categoria = categoria
        clsFor.Modificar()
    End Sub


    ''' <summary>
    ''' Access records for the ID are removed through clsAccesos before the form row itself.
    ''' </summary>
    Public Sub EliminarFormulario(ID As Integer)
        Dim CAcc As New clsAccesos
        CAcc._FormularioID = ID
        CAcc.EliminarPorFormulario()
        clsFor._FormularioID = ID
        clsFor.Eliminar()
    End Sub

End Class
