''' <summary>
''' Serves as a menu of warehouse reports where each button opens its own report window. On load it
''' applies the shared background colour and icon from PropiedadesGenerales. It then hides buttons
''' according to the configured style and the user type held in _tipoUsuarioId. Each click handler
''' creates a fresh report form and shows it non-modally, so this menu stays usable while reports
''' are open.
''' </summary>
Public Class frmReportesMainAlmacen
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it once to decide whether the
    ''' recipes button stays visible.
    ''' </summary>
    Public _tipoUsuarioId As Integer
    Private Sub frmReportesMainAlmacen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        PropiedadesGenerales.setIcon(Me.Icon)

        ' Under the CORE style only user type 1 keeps the recipes button; any other value,
        ' including the default 0, hides it.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.CORE And _tipoUsuarioId <> 1 Then 'Si no es admin
            butRecetas.Visible = False
        End If

        ' Under MOLEK the usage report is hidden for every user type.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.MOLEK Then
            butProductosUsos.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, binds this to butRecetas.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles butRecetas.Click
        Dim frm As New frmReporteRecetas
        ' Each click builds a new instance, so repeated clicks open several windows of the same
        ' report.
        frm.Show()

    End Sub

    Private Sub butReporteCompras_Click(sender As Object, e As EventArgs) Handles butReporteCompras.Click
        Dim frmNew As New frmReporteCompra
        frmNew.Show()
    End Sub

    Private Sub butReporteProductosMasComprados_Click(sender As Object, e As EventArgs) Handles butReporteProductosMasComprados.Click
        Dim frmNew As New frmReporteCompraCantProductoN
        frmNew.Show()

    End Sub

    Private Sub butReporteComprasXproductos_Click(sender As Object, e As EventArgs) Handles butReporteComprasXproductos.Click
        Dim frmNew As New frmReporteCompraProductosN
        frmNew.Show()
    End Sub

    Private Sub butReporteProveedoresDeudas_Click(sender As Object, e As EventArgs) Handles butReporteProveedoresDeudas.Click
        Dim frmNew As New frmReporteProveedPagDeudaN
        frmNew.Show()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles butStockMin.Click
        Dim frmNew As New frmReporteStockMinimo
        frmNew.Show()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles butMovimientoProds.Click
        Dim frmNew As New frmReporteMovimientosProductos
        frmNew.Show()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles butTraspasos.Click
        Dim frmNew As New frmReporteTraspasos
        frmNew.Show()
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles butProduccion.Click
        Dim frmNew As New frmReporteProduccion1
        frmNew.Show()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles butInventarioValorizado.Click
        Dim frmNew As New frmReporteInventarioValorizado
        frmNew.Show()
    End Sub

    Private Sub butProductosUsos_Click(sender As Object, e As EventArgs) Handles butProductosUsos.Click
        Dim frmNew As New frmReporteProductosUsos
        frmNew.Show()
    End Sub
End Class
