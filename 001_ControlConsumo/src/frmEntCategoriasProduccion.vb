''' <summary>
''' Entry dialog for one production category: CargarDatos fills the name box from the record loaded
''' through ctlCat, and Guardar saves the name and closes with DialogResult OK, which the list form
''' checks before reloading after an edit.
''' </summary>
Public Class frmEntCategoriasProduccion
    Private ReadOnly ctlCat As New ctlCategoriasProduccion

    Public Overrides Sub Guardar()
        Try
            Me.is_Dirty = False
            ' The mode comes from the title prefix set by the caller ("Modificar" is 9 characters,
            ' "Insertar" 8), and both paths save against the id stored earlier by CargarDatos.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlCat.GuardarCategoriaProduccion(NombreCuadroDeTexto.Text)

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlCat.GuardarCategoriaProduccion(NombreCuadroDeTexto.Text)

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmEntCategoriasProduccion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ModificarBindingNavigator()
        Me.BackColor = PropiedadesGenerales.ColorFondo
    End Sub

    Public Sub CargarDatos(ByVal CategoriaProduccionID As Integer)
        ctlCat.SetCategoriaProduccionID(CategoriaProduccionID)
        Dim Clase As clsCategoriasProduccion = ctlCat.LlenarClase()

        NombreCuadroDeTexto.Text = Clase._Nombre
        ' EsUnicoID receives the record id, which is 0 for a new record.
        NombreCuadroDeTexto.EsUnicoID = CategoriaProduccionID
    End Sub

End Class
