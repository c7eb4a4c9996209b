' Dialog form that links a salon, a product category and an internal warehouse. CargarDatos fills
' all three combo boxes and, for an existing record, hands its ID to ctlCategImp. Guardar requires
' a category and a warehouse, saves the three selected IDs through that same object and closes the
' form with OK.
Imports ControlConsumoLib

Public Class frmCategorias_Almacen

    Public ctlProd As New ctlProductos
    Public ctlCategImp As New ctlCategorias_Almacenes
    Public ctlSalon As New ctlSalones


    ''' <summary>
    ''' Stores the record ID in ctlCategImp, the object Guardar later saves through.
    ''' </summary>
    Public Sub setcategoriaAlmacenID(ByVal id As Integer)
        ctlCategImp.SetcategoriaAlmacenID(id)
    End Sub
    Public Overrides Sub Guardar()
        Try
            ' A SelectedValue of zero or less counts as no choice. Only the category and the
            ' warehouse are required before saving.
            If CategoriaSYBEMEX.SelectedValue <= 0 Then
                MsgBox("Escoger la categoria")
                Exit Sub
            End If
            If AlmacenComboSYBEMEX.SelectedValue <= 0 Then
                MsgBox("Escoger la Almacen")
                Exit Sub
            End If
            ' The title prefix picks the branch, as in the salon form. Both branches make the same
            ' save call. The Insertar branch also renames the title before closing.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlCategImp.GuardarCategorias_Almacenes(SalonComboSYBEMEX.SelectedValue, CategoriaSYBEMEX.SelectedValue, AlmacenComboSYBEMEX.SelectedValue)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlCategImp.GuardarCategorias_Almacenes(SalonComboSYBEMEX.SelectedValue, CategoriaSYBEMEX.SelectedValue, AlmacenComboSYBEMEX.SelectedValue)
                Me.Text = "Modificar Categorias_Almacenes"
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Sub CargarDatos(Categorias_Almacenes As Integer, SalonId As Integer, CategoriaId As String, AlmacenId As String)
        Dim categ As New ctlAlmacenes
        RellenarComboBox(SalonComboSYBEMEX, ctlSalon.devolverSalonesPorNombre(), False, "")
        RellenarComboBox(CategoriaSYBEMEX, ctlProd.devolverTipoProductosPorDescripcion(), False, "")
        RellenarComboBox(AlmacenComboSYBEMEX, ctlCategImp.DevolverTodosAlmacenesInternos(-1), False, "")
        SalonComboSYBEMEX.SelectedValue = SalonId
        ' The warehouse is selected by display text, so AlmacenId must match an item's text rather
        ' than its value.
        AlmacenComboSYBEMEX.Text = AlmacenId
        ' A positive Categorias_Almacenes marks an existing record, and its ID goes to ctlCategImp
        ' for the later save.
        If Categorias_Almacenes > 0 Then
            ctlCategImp.SetcategoriaAlmacenID(Categorias_Almacenes)
            CategoriaSYBEMEX.Text = CategoriaId
            AlmacenComboSYBEMEX.Text = AlmacenId
        End If
    End Sub


    Private Sub Categorias_Almacenes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TipoProductoComboSYBEMEX_SelectedValueChanged(sender As Object, e As EventArgs) Handles SalonComboSYBEMEX.SelectedValueChanged

    End Sub
End Class
