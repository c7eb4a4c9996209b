' Edits one form record, with the mode taken from the window title: Insertar or Modificar titles
' make Save write through ctlFormularios and close, while a Ver title fills the binding source
' with all records on load. In Modificar mode, CargarDatos must run before Save, as it supplies
' the ID to update.
Partial Public Class frmEntFormularios
    Dim dtsFor As dtsFormularios.FormulariosDataTable = New dtsFormularios.FormulariosDataTable
    Private FormularioID As Integer
    Private ReadOnly ctlFor As New ctlFormularios
    Public Overrides Sub Save()
        Try
            If (Me.Text.Substring(0, 8) = "Insertar") Then
                ctlFor.InsertarFormulario(txtNombre.Text, txtCategoria.Text)
                Me.Close()
            End If
            ' A title such as Modificar Formulario fails the Insertar check, since its first 8
            ' characters are Modifica, and matches here.
            If (Me.Text.Substring(0, 9) = "Modificar") Then
                ctlFor.ModificarFormulario(FormularioID, txtNombre.Text, txtCategoria.Text)
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmEntFormularios_Load(sender As Object, e As EventArgs) Handles Me.Load
        ModifyBindingNavigator()
        If (Me.Text.Substring(0, 3) = "Ver") Then
            ctlFor.mostrarTodosFormularios(dtsFor)
            GeneralBindingSource.DataSource = dtsFor
            Me.GeneralBindingSource.Position = Me.Posicion
        End If

    End Sub
    Public Sub CargarDatos(Pos As Integer, ID As Integer, Nombre As String, cat As String)
        Me.Posicion = Pos
        FormularioID = ID
        txtNombre.Text = Nombre
        txtNombre.EsUnicoID = FormularioID
        txtCategoria.Text = cat
    End Sub

End Class
