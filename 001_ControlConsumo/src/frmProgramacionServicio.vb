' Dialog for picking a service product and quantity for one programacion record, saved through
' ctlProgramacion. The caller sets the programacion id and calls CargarDatos, which fills both
' combos and preselects values. Changing the type combo refills the product combo. Guardar checks
' the choice, saves it, and closes with an OK result.
Imports ControlConsumoLib

Public Class frmProgramacionServicio

    ''' <summary>
    ''' Product controller shared by loading and the type filter; setTipoProductos stores the filter
    ''' that devolverProductosPorTipoProducto then reads.
    ''' </summary>
    Public ctlProd As New ControlConsumoLib.ctlProductos
    Public ctlProgServ As New ctlProgramacion

    Public Sub setProgramacionId(ByVal id As Integer)
        ctlProgServ.SetProgramacionID(id)
    End Sub

    ''' <summary>
    ''' The window title selects the branch, and both branches make the same save call. A title
    ''' shorter than nine characters makes the first Substring throw, and that error is caught and
    ''' shown to the user.
    ''' </summary>
    Public Overrides Sub Guardar()
        Try
            ' A selected value of zero or less is treated as no service chosen.
            If Me.ProductoComboSYBEMEX.SelectedValue <= 0 Then
                MsgBox("Escoger el Servicio")
                Exit Sub
            End If

            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlProgServ.GuardarProgramacionServicio(Me.ProductoComboSYBEMEX.SelectedValue, Me.CantidadCuadroDeTexto.Text, ctlProgServ.GetProgramacionID)
                DialogResult = DialogResult.OK
                Me.Close()
            End If

            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlProgServ.GuardarProgramacionServicio(Me.ProductoComboSYBEMEX.SelectedValue, Me.CantidadCuadroDeTexto.Text, ctlProgServ.GetProgramacionID)
                ' The title is changed so the form reads as an edit once the insert has been
                ' saved.
                Me.Text = "Modificar Visitas"
                DialogResult = DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills both combos before selecting anything. Setting the type raises the change handler,
    ''' which refills the product combo with that type's products, so the product is selected only
    ''' afterwards. When producto is zero or less, the type combo is left as filled.
    ''' </summary>
    Public Sub CargarDatos(ByVal ProgServicio As Integer, ByVal producto As Integer, ByVal cantidad As Integer)
        RellenarComboBox(Me.TipoProductoComboSYBEMEX, ctlProd.devolverTipoProductosPorDescripcion, True, "Todos")
        RellenarComboBox(Me.ProductoComboSYBEMEX, ctlProd.ToReturnProductos, False, "")

        If producto > 0 Then
            Me.TipoProductoComboSYBEMEX.SelectedValue = ctlProd.DevolverTipoProductoXProducto(producto)
        End If

        ctlProgServ.SetProgramacionServicioID(ProgServicio)
        Me.ProductoComboSYBEMEX.SelectedValue = producto
        Me.CantidadCuadroDeTexto.Text = cantidad
    End Sub

    Private Sub ProgramacionServicio_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The handler skips the DataRowView value that SelectedValue holds while a data source is
    ''' being bound, and also skips an empty selection.
    ''' </summary>
    Private Sub TipoProductoComboSYBEMEX_SelectedValueChanged(sender As Object, e As EventArgs) Handles TipoProductoComboSYBEMEX.SelectedValueChanged
        If TypeOf TipoProductoComboSYBEMEX.SelectedValue Is DataRowView Then
            Exit Sub
        End If

        If TipoProductoComboSYBEMEX.SelectedValue Is Nothing Then
            Exit Sub
        End If

        Try
            ctlProd.setTipoProductos(TipoProductoComboSYBEMEX.SelectedValue)

            ' A type value of 0 lists every product; any other value lists only products of the
            ' type set just above.
            If Me.TipoProductoComboSYBEMEX.SelectedValue = 0 Then
                RellenarComboBox(Me.ProductoComboSYBEMEX, ctlProd.ToReturnProductos, False, "")
            Else
                RellenarComboBox(Me.ProductoComboSYBEMEX, ctlProd.devolverProductosPorTipoProducto, False, "")
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
