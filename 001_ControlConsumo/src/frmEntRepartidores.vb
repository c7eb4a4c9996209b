''' <summary>
''' Edit dialog for one Repartidores record, whose mode is read from the window title the caller
''' sets. CargarDatos must run before the dialog is shown: it puts the id into the controller, loads
''' the record, and fills the name, EsUnicoID and active checkbox. Guardar saves and closes with
''' DialogResult.OK when the title begins with "Modificar" or "Insertar", and renames an insert to
''' "Modificar". A title such as "Ver Repartidores" matches neither prefix, so nothing is saved.
''' Saving follows the controller's id rule: 0 inserts, otherwise updates.
''' </summary>
Public Class frmEntRepartidores

#Region " Windows Form Designer generated code "
    Private ReadOnly ctlRepar As New ctlRepartidores()
    Public Overrides Sub Guardar()
        Try
            is_Dirty = False
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlRepar.GuardarRepartidor(NombreCuadroDeTexto.Text, chkActivo.Checked)
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            End If

            If Me.Text.Substring(0, 8) = "Insertar" Then
                Me.Text = "Modificar"
                ctlRepar.GuardarRepartidor(NombreCuadroDeTexto.Text, chkActivo.Checked)
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub


    Private Sub frmEntReparidores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
    End Sub
    Public Sub CargarDatos(ByVal RepartidorId As Integer)
        ctlRepar.SetRepartidorId(RepartidorId)
        Dim entSalon As clsRepartidores = ctlRepar.LlenarClase()
        NombreCuadroDeTexto.Text = entSalon._Nombre
        NombreCuadroDeTexto.EsUnicoID = RepartidorId
        chkActivo.Checked = entSalon._Activo


    End Sub

    Private Sub tsbDetalleCompraInsertar_Click(sender As Object, e As EventArgs)
        is_Dirty = False
        If Me.Text.Substring(0, 8) = "Insertar" Then
            Me.Text = "Modificar"
            ctlRepar.GuardarRepartidor(NombreCuadroDeTexto.Text, chkActivo.Checked)
            NombreCuadroDeTexto.EsUnicoID = ctlRepar.GetRepartidorId()
        End If
    End Sub

    Private Sub tsDetalleCompra_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)

    End Sub

#End Region

End Class
