' Dialog form that links a salon to a product category. CargarDatos fills both combo boxes and,
' for an existing link, hands its ID to ctlCategImp and preselects the category. Guardar requires
' a category, saves the selected pair through ctlCategImp and closes with OK.
Imports ControlConsumoLib

Public Class frmCategoriasSalones

    Public ctlProd As New ctlProductos
    Public ctlCategImp As New ctlCategorias_Salones
    Public ctlSalon As New ctlSalones


    ''' <summary>
    ''' Hands the record ID to ctlCategImp, the same object Guardar saves through, so the ID is
    ''' already there when Guardar runs.
    ''' </summary>
    Public Sub SetCategoriaSalonID(ByVal id As Integer)
        ctlCategImp.SetCategoriaSalonID(id)
    End Sub
    Public Overrides Sub Guardar()
        Try
            If CategoriaSYBEMEX.SelectedValue <= 0 Then
                MsgBox("Escoger la categoria")
                Exit Sub
            End If
            ' The title prefix alone picks the branch. Text needs at least nine characters, or
            ' Substring throws and the Catch shows the error instead of saving.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlCategImp.GuardarCategorias_Salones(SalonComboSYBEMEX.SelectedValue, CategoriaSYBEMEX.SelectedValue)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlCategImp.GuardarCategorias_Salones(SalonComboSYBEMEX.SelectedValue, CategoriaSYBEMEX.SelectedValue)
                Me.Text = "Modificar Categorias_Salones"
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Sub CargarDatos(Categorias_Salones As Integer, SalonId As Integer, CategoriaId As String)
        RellenarComboBox(SalonComboSYBEMEX, ctlSalon.devolverSalonesPorNombre(), False, "")
        RellenarComboBox(CategoriaSYBEMEX, ctlProd.devolverTipoProductosPorDescripcion(), False, "")
        SalonComboSYBEMEX.SelectedValue = SalonId
        ' A positive Categorias_Salones marks an existing link. Zero or less leaves only the salon
        ' preselected.
        If Categorias_Salones > 0 Then
            ctlCategImp.SetCategoriaSalonID(Categorias_Salones)
            CategoriaSYBEMEX.Text = CategoriaId
            SalonComboSYBEMEX.Text = SalonId
        End If
    End Sub

End Class
