' Entry dialog for one kitchen observation. The list form calls CargarDatos to pass the record id
' to the controller and fill the order and description boxes. Guardar then saves through that same
' controller instance and closes the dialog.
Imports ControlConsumoLib
Public Class frmEntObservacionesCocina
    Private ReadOnly ctlObs As New ctlObservacionesCocina
    Public Overrides Sub Guardar()
        Try
            is_Dirty = False

            If Me.Text.Substring(0, 8) = "Insertar" Then
                ' Dots in the order text become commas before saving, so an entry of "1.5" is
                ' passed as "1,5".
                ctlObs.GuardarObservacion(OrdenCuadroDeTexto.Text.Replace(".", ","), DescripcionCuadroDeTexto.Text)
                Me.Close()
            Else
                ctlObs.GuardarObservacion(OrdenCuadroDeTexto.Text.Replace(".", ","), DescripcionCuadroDeTexto.Text)
                Me.Close()
            End If
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub CargarDatos(ObservacionID As Integer, Orden As Single, Descripcion As String)
        ctlObs.SetObservacionCocinaID(ObservacionID)
        ' The Single order value is converted implicitly to text for the box. For example, 2 shows
        ' as "2".
        OrdenCuadroDeTexto.Text = Orden
        DescripcionCuadroDeTexto.Text = Descripcion
        OrdenCuadroDeTexto.EsUnicoID = ObservacionID

    End Sub

    Private Sub frmEntObservaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Me.dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

    End Sub

End Class
