''' <summary>
''' Edits a single error type in a dialog. The caller first calls CargarDatos, which puts the ID on
''' the ctlTiposErrores instance and fills the description box and active check box. Guardar then
''' sends the edited values through that same instance, reads the resulting ID back and closes.
''' </summary>
Public Class frmEntTiposErrores
    Private ReadOnly ctlDesc As New ControlConsumoLib.ctlTiposErrores
    Private Sub frmEntTiposErrores_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
    End Sub
    Public Overrides Sub Guardar()
        ' If the save throws, the exception message is shown and Close is skipped, so the dialog
        ' stays open with the user's edits.
        Try
            Me.is_Dirty = False
            ctlDesc.GuardarTiposErrores(DescripcionCuadroDeTexto.Text, checkActivo.Checked)
            Me.Close()
            DescripcionCuadroDeTexto.EsUnicoID = ctlDesc.GetTipoErrorID
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guardar passes only the description and the flag, so the ID set here on ctlDesc is the only
    ''' record identity the save call can use. frmTiposErrores passes 0 when inserting.
    ''' </summary>
    Public Sub CargarDatos(ByVal TipoErrorID As Integer, ByVal Descripcion As String, ByVal Activo As Boolean)
        ctlDesc.SetTipoErrorID(TipoErrorID)
        DescripcionCuadroDeTexto.Text = Descripcion
        checkActivo.Checked = Activo
        DescripcionCuadroDeTexto.EsUnicoID = TipoErrorID
    End Sub
End Class
