''' <summary>
''' Edits one discount. CargarDatos fills the fields and passes the record's ID to the form's single
''' ctlDescuentos instance. Guardar converts the field texts and saves them through that same
''' instance, then closes with an OK result.
''' </summary>
Public Class frmEntDescuentos
    Private ReadOnly ctlDesc As New ControlConsumoLib.ctlDescuentos
    Private Sub frmEntDescuentos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
    End Sub

    Public Overrides Sub Guardar()
        Try
            ' Cleared before the save, so it stays False even when the save below throws.
            is_Dirty = False
            ' CDbl throws on empty or non-numeric amount text. The Catch then shows the message
            ' and the form stays open.
            ctlDesc.GuardarDescuentos(NombreCuadroDeTexto.Text, CDbl(PorcentajeCuadroDeTexto.Text), CDbl(MinimoMontoCuadroDeTexto.Text), CDbl(MontoMaximoCuadroDeTexto.Text), ObservacionCuadroDeTexto.Text, checkActivo.Checked, AvisoCuadroDeTexto.Text)
            Me.Close()
            ' Reads the ID back from ctlDesc after the save, when Close has already been
            ' requested.
            NombreCuadroDeTexto.EsUnicoID = ctlDesc.GetDescuentoID()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub CargarDatos(ByVal DescuentoID As Integer, ByVal Nombre As String, ByVal Porcentaje As Double, ByVal MinimoMonto As Double, ByVal MaximoMonto As Double, ByVal Observacion As String, ByVal Activo As Boolean, ByVal AvisoCajero As String)
        ' Stores the ID in the same ctlDesc instance that Guardar later saves through.
        ctlDesc.SetDescuentoID(DescuentoID)
        NombreCuadroDeTexto.Text = Nombre
        ' CStr and CDbl in Guardar both use the current culture, so decimal separators round-trip.
        PorcentajeCuadroDeTexto.Text = CStr(Porcentaje)
        MinimoMontoCuadroDeTexto.Text = CStr(MinimoMonto)
        MontoMaximoCuadroDeTexto.Text = CStr(MaximoMonto)
        ObservacionCuadroDeTexto.Text = Observacion
        checkActivo.Checked = Activo
        AvisoCuadroDeTexto.Text = AvisoCajero
        NombreCuadroDeTexto.EsUnicoID = DescuentoID
    End Sub
End Class
