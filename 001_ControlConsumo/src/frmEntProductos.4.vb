Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports ControlConsumoLib
Partial Public Class frmEntProductos
    Inherits ControlConsumo.FrmAHeredarEnt2

#Region "Declaraciones"

#End Region

    ''' <summary>
    ''' The min and max quantities are shown in the selected unit.
    ''' </summary>
    Private Sub CboPresentacion_TextChanged(sender As Object, e As EventArgs) Handles cboPresentacion.TextChanged
        lblCantidadMin.Text = cboPresentacion.Text
        lblCantidadMax.Text = cboPresentacion.Text
    End Sub
#Region "Botón Combos"
    Private Sub butCombPYhabilitar_Click(sender As Object, e As EventArgs) Handles butCombPYhabilitar.Click
        If txtCodigoPY.Text.Length > 0 And txtCodigoPY.Text <> "0" Then
            If ApiClientePedidosYaMenu Is Nothing Then
                MsgBox("Inicie sesion de pedidos ya")
                Exit Sub
            End If

        End If
    End Sub
    Private Sub ButCombosPEdidosYadisable_Click(sender As Object, e As EventArgs) Handles butCombosPEdidosYadisable.Click
        If txtCodigoPY.Text.Length > 0 And txtCodigoPY.Text <> "0" Then
            If ApiClientePedidosYaMenu Is Nothing Then
                MsgBox("Inicie sesion de pedidos ya")
                Exit Sub
            End If

        End If
    End Sub
#End Region
    ''' <summary>
    ''' Si el tipo de producto manejará Ice , esto para cuando se active el gestor de combustibles, dieseñar por tipo de producto(Solo está para el Gestor de combustibles)
    ''' </summary>
    Private Sub CbotipoProducto_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbotipoProducto.SelectedValueChanged
        ' While the combo is still being bound, SelectedValue can be the DataRowView row itself
        ' instead of the id, and CInt would throw on it, so those calls are ignored.
        If TypeOf cbotipoProducto.SelectedValue Is System.Data.DataRowView Then
            Exit Sub
        End If
        If cbotipoProducto.SelectedValue Is Nothing Then Exit Sub
        Dim ctlProd As New ctlProductos
        ctlProd.SetTipoProductoID(CInt(cbotipoProducto.SelectedValue))
        Dim manejaICE = ctlProd.devolverCategoriaManejaICE
        ' This only hides the ICE fields, and any values already typed in them are kept.
        txtICEFijo.Visible = manejaICE
        txtICEporcent.Visible = manejaICE
        lblCEfijo.Visible = manejaICE
        lblICEporcent.Visible = manejaICE
    End Sub
    Private Sub butDashabilitarTemp_Click(sender As Object, e As EventArgs) Handles butDashabilitarTemp.Click
        chbHabilitado.Checked = False
        chbHabilitadoPY.Checked = False
        ctlPro.DeshabilitarTemp(ctlPro.GetProductoID, _MeseroId)
        guardarBoton(False)
        ' The audit note, the message and the closing of the form happen only for Lavanderia with
        ' an administrator. In every other case the form stays open after the product is disabled.
        If ConfigRennelor.configuration.gStyleBoliches1 = clsArticuloStyleBoliches.Lavanderia And _tipoUsuarioId = TipoUsuario.Administrador Then
            Dim cls As New clsLogg
            cls.Insertar("Producto", "Modifico estado del producto " & txtNombre.Text & ", se cambio de habilitado a deshabilitado", _MeseroId)
            MsgBox("Producto deshabilitado temporalmente", vbInformation, "Deshabilitar producto")
            Me.Close()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Me trae las categorias del SIN, el grmer no puede modificar los Codigos del SIN
    ''' </summary>
    Private Sub cboActividad_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboActividad.SelectedValueChanged
        Try
            Dim ctlFact As New ctlFactElectProductosServicios
            PropiedadesGenerales.RellenarComboBox(CboCodigoSIN, ctlFact.DevolverXActividad(cboActividad.SelectedValue), True, "")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtNombre_Leave(sender As Object, e As EventArgs) Handles txtNombre.Leave
        If ConfigRennelor.configuration.gStyleBoliches1 = clsArticuloStyleBoliches.ExploreAsistencias Then Exit Sub
        ' The check below reads the second character, so names shorter than two characters are
        ' left untouched.
        If txtNombre.Text.Length < 2 Then Exit Sub
        ' A name whose first two letters are already upper case is kept as typed, so "IVA
        ' incluido" stays as it is and is not changed to "Iva Incluido".
        If Char.IsUpper(txtNombre.Text.Substring(0, 1)) And Char.IsUpper(txtNombre.Text.Substring(1, 1)) Then Exit Sub
        txtNombre.Text = ToTitleCase(txtNombre.Text)
    End Sub
    Public Function ToTitleCase(ByVal input As String) As String
        ' Textinfo nos permitira dar el formato a las letras, le pasamos la cultura que en este caso el español
        Dim ws As System.Globalization.TextInfo = New System.Globalization.CultureInfo("es-ES", False).TextInfo
        ' lista de palabras q quedaran en minúscula, añade y quita según tu necesidad
        Dim wt As HashSet(Of String) = New HashSet(Of String)({"de", "la", "el", "y", "a", "en", "por", "sin", "ni", "porque", "cuando"})
        ' Pasamos todo a minúscula y hacemos un split carácter blanco y retornamos la frase con el formato correspondiente 
        Dim words As String() = input.ToLower().Split(New Char() {" "c})
        ' Marks the first word: it is always capitalised even if it is in the lowercase list, so
        ' "de la casa" becomes "De la Casa".
        Dim v As Boolean = True
        Return String.Join(" ", words.Select(Function(word)
                                                  If v Then
                                                      v = False
                                                      Return ws.ToTitleCase(word)
                                                  ElseIf wt.Contains(word) Then
                                                      Return word
                                                  Else
                                                      Return ws.ToTitleCase(word)
                                                  End If
                                              End Function))
    End Function
    ''' <summary>
    ''' This only hides the cost fields for prepared items, and their values are kept.
    ''' </summary>
    Private Sub chbTienePreparacion_CheckedChanged(sender As Object, e As EventArgs) Handles chbTienePreparacion.CheckedChanged
        If chbTienePreparacion.Checked Then
            txtCosto.Visible = False
            txtCostoBruto.Visible = False
            lblCostoBruto.Visible = False
            lblCosto.Visible = False
        Else
            txtCosto.Visible = True
            txtCostoBruto.Visible = True
            lblCostoBruto.Visible = True
            lblCosto.Visible = True
        End If
    End Sub
End Class
