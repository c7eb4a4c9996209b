' Edits one wildcard entry of a preparation: a source product, a price, a "modifies price" flag
' and an optional product it modifies, saved through the shared ctlPreparacionesComodines
' instance. Callers must run CargarDatos before the form loads. It reads the stored record, keeps
' the preparation and target product ids, and fills the combos. The form's Text prefix
' ("Modificar" or "Insertar") picks the mode. The category combo re-filters the source product
' list, and the extra buttons open product search or edit dialogs and then reload the combos.
Imports ControlConsumoLib
Public Class frmEntPreparacionesComodines
    Inherits FrmAHeredarEnt2
    Private _esCombo As Boolean
    ''' <summary>
    ''' The source product is checked to exist and to have a non-zero content quantity before
    ''' saving. Both mode branches make the same save call, and only a matching Text prefix closes
    ''' the dialog with OK.
    ''' </summary>
    Public Overrides Sub Guardar()
        Try
            ' This is cleared first, so it stays False even when a check below leaves without
            ' saving.
            Me.is_Dirty = False
            Dim prod As New ctlProductos
            prod.SetProductoID(Me.cboDeProductoID.SelectedValue)
            If Not prod.llenarByID() Then
                MsgBox("no existe ese " & Me.cboDeProductoID.Text)
                Exit Sub
            End If
            ' An empty price becomes "0", so the price text passed to the save is never empty.
            If Me.txtPrecio.Text = "" Then
                Me.txtPrecio.Text = "0"
            End If
            If prod.getCantidadML = 0 Then
                Dim resp As MsgBoxResult =
                    MsgBox("No puede añadir este producto, no tiene configurada su cantidad de contenido, quiere configurarlo? ", MsgBoxStyle.YesNo, " Productos ")
                If resp = MsgBoxResult.Yes Then
                    Dim frm As New frmEntProductos
                    frm.Text = "Modificar Productos"
                    ' The product editor opened from here gets fixed user type and waiter ids of
                    ' 1, not this form's _tipoUsuarioId.
                    frm._tipoUsuarioId = 1
                    frm._MeseroId = 1
                    frm.CargarDatos(Me.cboDeProductoID.SelectedValue, Me._consolidarSuc)
                    frm.ShowDialog()
                End If
                ' The method leaves whatever the answer, so after configuring the product the user
                ' must save again.
                Exit Sub
            End If
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlPre.GuardarPreparacionComodin(Me.cboDeProductoID.SelectedValue, Me._PreparacionID, Me.txtPrecio.Text, CheckBox1.Checked, cboModifcaProducto.SelectedValue, Nothing)
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlPre.GuardarPreparacionComodin(Me.cboDeProductoID.SelectedValue, Me._PreparacionID, Me.txtPrecio.Text, CheckBox1.Checked, cboModifcaProducto.SelectedValue, Nothing)
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private ReadOnly ctlPre As New ctlPreparacionesComodines
    Private _PreparacionID As Integer
    ''' <summary>
    ''' This id is passed to every ...MenosYo product list query on this form.
    ''' </summary>
    Private _ParaProductoID As Integer
    Public _tipoUsuarioId As Integer
    Public _consolidarSuc As Boolean
    ''' <summary>
    ''' GroupBox1 is visible only when CargarDatos received esCombo = True.
    ''' </summary>
    Private Sub frmEntPreparaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        If _esCombo Then
            Me.GroupBox1.Visible = True
        Else
            Me.GroupBox1.Visible = False
        End If

    End Sub

    'Si tiene de arg PreparacionComodinID es para modificar
    Public Sub CargarDatos(PreparacionComodinID As Integer, PreparacionID As Integer, ParaProductoID As Integer, esCombo As Boolean)
        _esCombo = esCombo
        ctlPre.SetPreparacionComodinID(PreparacionComodinID)
        Dim clsPre As clsPreparacionesComodines
        clsPre = ctlPre.LlenarClase
        _ParaProductoID = ParaProductoID
        _PreparacionID = PreparacionID
        Dim ctlProd As New ctlProductos
        RellenarComboBox(Me.cboDeProductoID, ctlProd.ToReturnProductos, False, "")
        RellenarComboBox(Me.CategoriaComboSYBEMEX, ctlProd.devolverTiposProductosPorDescripcion1, True, "Todos")
        Me.cboDeProductoID.SelectedValue = clsPre._deProductoID
        txtPrecio.Text = clsPre._Precio
        CheckBox1.Checked = clsPre._modificaPrecio


        If Me.Text.Substring(0, 9) = "Modificar" Then
            Me.CategoriaComboSYBEMEX.SelectedValue = ctlProd.DevolverTipoProductoXProducto(clsPre._deProductoID)
            Me.cboDeProductoID.SelectedValue = clsPre._deProductoID
        End If

        ' The modified-product list is filled last and gets a "Ninguno" entry.
        RellenarComboBox(Me.cboModifcaProducto, ctlProd.ToReturnProductosTodosMenosYo(_ParaProductoID), True, "Ninguno")
        cboModifcaProducto.SelectedValue = clsPre._ModificaProductoID
    End Sub

    ''' <summary>
    ''' DataRowView or Nothing values, which appear while the combo is being bound, are skipped. A
    ''' category above 0 loads that type's products. Any other value loads all products, in both
    ''' cases through the ...MenosYo queries.
    ''' </summary>
    Private Sub CategoriaComboSYBEMEX_SelectedValueChanged(sender As Object, e As EventArgs) Handles CategoriaComboSYBEMEX.SelectedValueChanged
        Dim ctlProd As New ctlProductos
        If TypeOf Me.CategoriaComboSYBEMEX.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        If CategoriaComboSYBEMEX.SelectedValue Is Nothing Then
            Exit Sub
        End If
        Try

            If CategoriaComboSYBEMEX.SelectedValue > 0 Then
                ctlProd.SetTipoProductoID(CategoriaComboSYBEMEX.SelectedValue)
                RellenarComboBox(Me.cboDeProductoID, ctlProd.ToReturnProductosByTipoMenosYo(CategoriaComboSYBEMEX.SelectedValue, _ParaProductoID), False, "")
            Else
                ctlProd.SetTipoProductoID(0)
                RellenarComboBox(Me.cboDeProductoID, ctlProd.ToReturnProductosTodosMenosYo(_ParaProductoID), False, "")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frmEntProductos
        frm._tipoUsuarioId = Me._tipoUsuarioId
        frm.Text = "Modificar Productos"
        frm.CargarDatos(Me.cboDeProductoID.SelectedValue, Me._consolidarSuc)
        frm.ShowDialog()
    End Sub

    Private Sub butBuscar_Click(sender As Object, e As EventArgs) Handles butBuscar.Click
        Dim frm As New FormBuscarProductos
        frm._desdeVentas = False
        frm._SinPreparacion = False
        Dim resp As DialogResult = frm.ShowDialog
        If resp = Windows.Forms.DialogResult.OK Then
            ' The category is set to 0 before the found name is applied to cboDeProductoID.Text,
            ' so that selection is made by display text.
            Me.CategoriaComboSYBEMEX.SelectedValue = 0
            cboDeProductoID.Text = frm.resultadoNombre
        End If
    End Sub

    ''' <summary>
    ''' After the new-product dialog closes, the source list is reloaded unfiltered, so a newly
    ''' added product can be picked even if a category was selected.
    ''' </summary>
    Private Sub butProductos_Click(sender As Object, e As EventArgs) Handles butProductos.Click
        Dim frm As New frmEntProductos
        frm.CargarDatos(0, Me._consolidarSuc)
        frm._tipoUsuarioId = Me._tipoUsuarioId
        frm.Text = "Insertar Productos"
        frm.ShowDialog()
        Dim ctlProd As New ctlProductos
        RellenarComboBox(Me.cboDeProductoID, ctlProd.ToReturnProductosTodosMenosYo(_ParaProductoID), False, "")
    End Sub

    ''' <summary>
    ''' This does the same for the modified-product combo and keeps its "Ninguno" entry.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New frmEntProductos
        frm.CargarDatos(0, Me._consolidarSuc)
        frm._tipoUsuarioId = Me._tipoUsuarioId
        frm.Text = "Insertar Productos"
        frm.ShowDialog()
        Dim ctlProd As New ctlProductos
        RellenarComboBox(Me.cboModifcaProducto, ctlProd.ToReturnProductosTodosMenosYo(_ParaProductoID), True, "Ninguno")
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim frm As New FormBuscarProductos
        frm._desdeVentas = False
        frm._SinPreparacion = False
        Dim resp As DialogResult = frm.ShowDialog
        If resp = Windows.Forms.DialogResult.OK Then

            ' No category reset is needed here, because cboModifcaProducto is never filtered by
            ' category.
            cboModifcaProducto.Text = frm.resultadoNombre
        End If
    End Sub

    ''' <summary>
    ''' This opens the product editor for the product currently chosen as the one being modified.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim frm As New frmEntProductos
        frm._tipoUsuarioId = Me._tipoUsuarioId
        frm.Text = "Modificar Productos"
        frm.CargarDatos(Me.cboModifcaProducto.SelectedValue, Me._consolidarSuc)
        frm.ShowDialog()
    End Sub
End Class
