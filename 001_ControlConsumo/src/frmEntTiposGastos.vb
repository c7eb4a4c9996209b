''' <summary>
''' Edits one expense type in a dialog: CargarDatos fills the description, active flag and the
''' family and subtype combos, and Guardar sends those four values to ctlTip and closes the form.
''' The record's ID is handed to ctlTip only by CargarDatos through SetTipoGastoID, so CargarDatos
''' must run before Guardar. Changing the family reloads the subtype combo with that family's
''' categories.
''' </summary>
Public Class frmEntTiposGastos
    Inherits ControlConsumo.FrmAHeredarEnt2
    Private ReadOnly ctlTip As ControlConsumoLib.ctlTiposGastos = New ControlConsumoLib.ctlTiposGastos


    Public Overrides Sub Guardar()
        Try


            ' The dirty flag is cleared before saving and stays cleared even if the save below
            ' fails.
            Me.is_Dirty = False

            ' The mode comes from the window title prefix set by the caller, e.g. "Insertar ..."
            ' (8 characters) or "Modificar ..." (9). Both branches send identical arguments, so
            ' nothing here tells insert from update beyond the ID already given to ctlTip.
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlTip.GuardarTipoGasto(Me.DescripcionCuadroDeTexto.Text, Me.TipoComboSYBEMEX.Text, Me.chbActivo.Checked, Me.FamiliaComboSYBEMEX.Text)
                Me.Close()
            End If

            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlTip.GuardarTipoGasto(Me.DescripcionCuadroDeTexto.Text, Me.TipoComboSYBEMEX.Text, Me.chbActivo.Checked, Me.FamiliaComboSYBEMEX.Text)
                Me.Close()
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch exec As Exception
            MsgBox(exec.Message)
        End Try

    End Sub

    Private Sub frmEntTiposGastos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ModificarBindingNavigator()
        AddDirtyEvent(Me)
    End Sub

    Public Sub CargarDatos(ByVal Pos As Integer, ByVal TipoGastoID As Integer, ByVal Descripcion As String, ByVal subTipo As String, ByVal activo As Boolean, ByVal FliaGastos As String)


        ctlTip.SetTipoGastoID(TipoGastoID)

        Me.DescripcionCuadroDeTexto.Text = Descripcion
        Me.DescripcionCuadroDeTexto.EsUnicoID = TipoGastoID
        Me.chbActivo.Checked = activo

        PropiedadesGenerales.RellenarComboBox(Me.FamiliaComboSYBEMEX, ctlTip.devolverFamilia, True, "")
        ' Setting the family text can raise SelectedValueChanged and refill TipoComboSYBEMEX by
        ' family.
        Me.FamiliaComboSYBEMEX.Text = FliaGastos


        ' Loading the full subtype list replaces any family-filtered list the handler produced, so
        ' subTipo is matched against all subtypes, not just the family's.
        PropiedadesGenerales.RellenarComboBox(Me.TipoComboSYBEMEX, ctlTip.devolverSubTipos, True, "")
        Me.TipoComboSYBEMEX.Text = subTipo

    End Sub


    Private Sub FamiliaComboSYBEMEX_SelectedValueChanged(sender As Object, e As EventArgs) Handles FamiliaComboSYBEMEX.SelectedValueChanged
        ' While the combo is being bound, Text can read as the bound row's type name instead of a
        ' display value, and a reload here would query with that name as the family.
        If FamiliaComboSYBEMEX.Text = "System.Data.DataRowView" Then
            Return
        End If
        ' A failed lookup is ignored and leaves TipoComboSYBEMEX as it was.
        Try
            If FamiliaComboSYBEMEX.Text <> "" Then
                PropiedadesGenerales.RellenarComboBox(Me.TipoComboSYBEMEX, ctlTip.devolverCategoriaPorFamilia(Me.FamiliaComboSYBEMEX.Text), True, "")
            Else
                PropiedadesGenerales.RellenarComboBox(Me.TipoComboSYBEMEX, ctlTip.devolverFamilia, True, "")
            End If

        Catch exec As Exception

        End Try
    End Sub
End Class
