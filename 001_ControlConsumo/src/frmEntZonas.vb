''' <summary>
''' Edit dialog for one zone, which needs CargarDatos before it is shown. CargarDatos sets the
''' controller's ZonaId and fills the repartidor combo with active repartidores before setting its
''' SelectedValue. It then loads the zone and copies its name, repartidor and active flag into the
''' controls; an id of 0 gives a blank new zone. Guardar picks its path from the title prefix
''' "Modificar" or "Insertar", saves through GuardarZona, sets DialogResult to OK and closes. Any
''' exception shows its message instead.
''' </summary>
Public Class frmEntZonas
    Private ReadOnly ctlZon As New ctlZonas
    Private ReadOnly ctlRep As New ctlRepartidores
    Public Overrides Sub Guardar()

        Try
            is_Dirty = False
            If Text.Substring(0, 9) = "Modificar" Then

                ctlZon.GuardarZona(NombreCuadroDeTexto.Text, CType(CboRepartidor.SelectedValue, Integer), chbActivo.Checked)
                DialogResult = DialogResult.OK
                Me.Close()
            End If
            If Text.Substring(0, 8) = "Insertar" Then
                Text = "Modificar"
                ctlZon.GuardarZona(NombreCuadroDeTexto.Text, CType(CboRepartidor.SelectedValue, Integer), chbActivo.Checked)
                DialogResult = DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmEntSalones_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ModificarBindingNavigator()
    End Sub
    Public Sub CargarDatos(ByVal ZonaId As Integer)
        Dim clsZ As clsZonas

        ctlZon.SetZonaId(ZonaId)
        PropiedadesGenerales.RellenarComboBox(CboRepartidor, ctlRep.devolverRepartidoresActivosPorNombre, True, "")
        clsZ = ctlZon.LlenarClase
        NombreCuadroDeTexto.Text = clsZ._Nombre
        NombreCuadroDeTexto.EsUnicoID = ZonaId
        CboRepartidor.SelectedValue = clsZ._RepartidorId
        chbActivo.Checked = clsZ._Activo
    End Sub

End Class
