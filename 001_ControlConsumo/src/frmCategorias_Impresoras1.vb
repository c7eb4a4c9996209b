''' <summary>
''' Dialog that links a product category in a salon to a printer. CargarDatos must run first, since
''' it fills the salon, category and printer combos through the controllers; for an existing link it
''' also passes the link's ID to ctlCategImp and preselects the values. Guardar checks the
''' selections, saves through ctlCategImp and closes with DialogResult.OK, and the leading word of
''' the caption decides which branch runs.
''' </summary>
Public Class frmCategorias_Impresoras1
    Inherits FrmAHeredarEnt2

    Public ctlProd As New ControlConsumoLib.ctlProductos
    Public ctlCategImp As New ControlConsumoLib.ctlCategorias_Impresoras
    Public ctlSalon As New ControlConsumoLib.ctlSalones

    ''' <summary>
    ''' Lets callers set the link ID on the controller directly, the same call CargarDatos makes for
    ''' existing records.
    ''' </summary>
    Public Sub setcategoriaImpresoraID(ByVal id As Integer)
        ctlCategImp.SetcategoriaImpresoraID(id)
    End Sub

    Public Overrides Sub Guardar()
        Try

            ' The category must have a positive value, while the printer check below also accepts
            ' zero.
            If CategoriaSYBEMEX.SelectedValue <= 0 Then
                MsgBox("Escoger la categoria")
                Exit Sub

            End If
            If ImpresoraComboSYBEMEX.SelectedValue >= 0 Then

            Else
                MsgBox("Escoger la impresora")
                Exit Sub
            End If

            ' Substring throws when the caption is shorter than nine characters, and the Catch
            ' shows that message instead. A caption that starts with neither word saves nothing
            ' and leaves the form open.
            If Me.Text.Substring(0, 9) = "Modificar" Then

                ctlCategImp.GuardarCategorias_Impresoras(SalonComboSYBEMEX.SelectedValue, CategoriaSYBEMEX.SelectedValue, ImpresoraComboSYBEMEX.SelectedValue)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

            ' Runs only for an "Insertar" caption, so a save made by the branch above is not
            ' repeated here.
            If Me.Text.Substring(0, 8) = "Insertar" Then
                ctlCategImp.GuardarCategorias_Impresoras(SalonComboSYBEMEX.SelectedValue, CategoriaSYBEMEX.SelectedValue, ImpresoraComboSYBEMEX.SelectedValue)
                Me.Text = "Modificar Categorias_Impresoras"

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message())
        End Try

    End Sub


    Public Sub CargarDatos(ByVal Categorias_Impresoras As Integer, ByVal SalonId As Integer, ByVal CategoriaId As String, ByVal ImpresoraId As String)

        'Cargar los combos
        RellenarComboBox(SalonComboSYBEMEX, ctlSalon.devolverSalonesPorNombre(), False, "")

        RellenarComboBox(CategoriaSYBEMEX, ctlProd.devolverTipoProductosPorDescripcion(), False, "")

        ' Only the printer combo gets the extra "Ninguna" entry; its list comes from the SinKDS
        ' lookup.
        RellenarComboBox(ImpresoraComboSYBEMEX, ctlCategImp.devolverImpresorasPorDescripcionSinKDS(), True, "Ninguna")

        SalonComboSYBEMEX.SelectedValue = SalonId

        ' Zero or less means a new link: no ID reaches the controller and only the salon is
        ' preselected. Category and printer are matched by display text, not by value.
        If Categorias_Impresoras > 0 Then
            'pongo todas los campos de control
            ctlCategImp.SetcategoriaImpresoraID(Categorias_Impresoras)

            CategoriaSYBEMEX.Text = CategoriaId

            ImpresoraComboSYBEMEX.Text = ImpresoraId
        End If

    End Sub

    Private Sub Categorias_Impresoras_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TipoProductoComboSYBEMEX_SelectedValueChanged(sender As Object, e As EventArgs) Handles SalonComboSYBEMEX.SelectedValueChanged

    End Sub
End Class
