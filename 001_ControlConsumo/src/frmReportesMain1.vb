' Acts as a reports menu: each button click creates a new report form, copies selected state onto
' it and shows it modelessly, so several reports can be open at once. The caller must set
' _tipoUsuarioId and _PersonalID before showing this form, because the Load handler reads both.
' The Load handler sets the caption and caption icon, then shows or hides buttons from
' configuration flags, the user type, the employee name and data found in the database. Outside
' mode 1 it also rebuilds or creates indexes on Visitas and DetalleCuenta. Handlers that support
' consolidated output read chbConsolidarSuc.Checked at click time, so each report gets the
' checkbox state of the moment it was opened.
Imports System.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Public Class frmReportesMain1

    ''' <summary>
    ''' User type id. Load compares it with 1 and 7 to hide buttons, and it is passed on to the
    ''' sales-detail report.
    ''' </summary>
    Public _tipoUsuarioId As Integer
    ''' <summary>
    ''' Employee id. It is passed to the sales, expenses, payments and invoice reports, and Load
    ''' uses it to look up the employee name.
    ''' </summary>
    Public _PersonalID As Integer
    ''' <summary>
    ''' Mirrors chbConsolidarSuc through its CheckedChanged handler. The click handlers below read
    ''' the checkbox directly instead of this field.
    ''' </summary>
    Public ReportesConsolidados As Boolean = False

    Private Sub frmReporteVentas2_Click(sender As Object, e As EventArgs) Handles butVentas.Click
        ' Only this launcher catches errors and shows the message. An exception from any other
        ' report's constructor goes uncaught out of its click handler.
        Try
            Dim frmReporteVentas As New frmReporteVentas
            frmReporteVentas._PersonalID = _PersonalID
            frmReporteVentas.ReportesConsolidados = chbConsolidarSuc.Checked

            frmReporteVentas.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmReporteDeudas_Click(sender As Object, e As EventArgs) Handles butDeudasClientes.Click
        Dim frmReporteDeudas As New frmReporteDeudas
        frmReporteDeudas.Show()
    End Sub

    Private Sub frmReporteDetalle_Click(sender As Object, e As EventArgs) Handles butVentasDetalles.Click
        Dim frmReporteDetalle As New frmReporteDetalle
        frmReporteDetalle.ReportesConsolidados = chbConsolidarSuc.Checked

        frmReporteDetalle._TipoUsuarioID = _tipoUsuarioId
        frmReporteDetalle.Show()
    End Sub


    Private Sub butReporteCompras_Click(sender As Object, e As EventArgs) Handles butReporteCompras.Click
        Dim frmReporteCompra As New frmReporteCompra
        frmReporteCompra.Show()
    End Sub

    Private Sub butReporteProductosMasComprados_Click(sender As Object, e As EventArgs) Handles butReporteProductosMasComprados.Click
        Dim frmReporteCompraCantProductoN As New frmReporteCompraCantProductoN
        frmReporteCompraCantProductoN.Show()
    End Sub

    Private Sub butReporteProveedoresDeudas_Click(sender As Object, e As EventArgs) Handles butReporteProveedoresDeudas.Click
        Dim frmReporteProveedPagDeudaN As New frmReporteProveedPagDeudaN
        frmReporteProveedPagDeudaN.Show()
    End Sub

    Private Sub butReporteComprasXproductos_Click(sender As Object, e As EventArgs) Handles butReporteComprasXproductos.Click
        Dim frmReporteCompraProductosN As New frmReporteCompraProductosN
        frmReporteCompraProductosN.Show()
    End Sub

    Private Sub butGastos_Click(sender As Object, e As EventArgs) Handles butGastos.Click
        Dim frmnew As New frmReporteGastos
        frmnew._MeseroID = _PersonalID
        frmnew.Show()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles butCobranzas.Click
        Dim frmnew As New frmReportePagos
        frmnew._meseroID = _PersonalID
        frmnew.ReportesConsolidados = chbConsolidarSuc.Checked
        frmnew.Show()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles butRecetas.Click
        Dim frmnew As New frmReporteRecetas
        frmnew.Show()
    End Sub

    Private Sub frmReportesMain1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        PropiedadesGenerales.setIcon(Me.Icon)

        Dim ImageOne As New Syncfusion.Windows.Forms.CaptionImage
        ' The branches are tested in order and the first match wins. For example, with gPeluqueria
        ' true and the style equal to ZenriVel, the first test fails and the later tests decide
        ' the caption. The .ico files use relative paths, so they are resolved against the current
        ' working directory.
        If ConfigToptech.configuration.gPeluqueria = True And ConfigToptech.configuration.gStyleBoliches1 <> ConfigToptech.configuration.styleBolichesId.ZenriVel Then
            Me.Text = "BeautyTech"
            ImageOne.Image = New Icon("Peluqueria.ico").ToBitmap()
        ElseIf ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.DalnoTiaCasa Then
            ' This branch sets no image, so ImageOne is still added below with an empty Image.
            Me.Text = "Dalnotia"
        ElseIf ConfigToptech.configuration.gGimnasio = True Then
            Me.Text = "GymTech"
            ImageOne.Image = New Icon("Restaurante.ico").ToBitmap()
        Else
            If (ConfigToptech.configuration.gSoloFacturacionGrande = True Or ConfigToptech.configuration.gFormatoFacturaGrande = True) Then
                Me.Text = "Factutech"
            Else
                Me.Text = "WelraVio"
                ImageOne.Image = New Icon("Restaurante.ico").ToBitmap()
            End If

        End If


        ImageOne.Location = New System.Drawing.Point(1, 0)
        ImageOne.Name = "CaptionImage1"
        ImageOne.Size = New System.Drawing.Size(30, 30)
        ' The caption image is added on every path, even when no branch assigned a bitmap.
        Me.CaptionImages.Add(ImageOne)

        Dim ctlAlmacenes As New ControlConsumoLib.ctlAlmacenes
        Dim tbl As DataTable
        ' The consolidate checkbox is shown only when at least one row comes back. tbl must not be
        ' Nothing, or Rows.Count throws and the rest of Load is skipped.
        tbl = ctlAlmacenes.DevolverTodosAlmacenesExternosConConexion()
        If tbl.Rows.Count > 0 Then
            chbConsolidarSuc.Visible = True
        Else
            chbConsolidarSuc.Visible = False
        End If

        ' Hides the invoice-sales button when the facturas table holds no rows. The cell is an
        ' Object, and it is compared to 0 under late binding.
        If ControlConsumoLib.BD.ConsultaVer("count(*)", "facturas", "1=1").Rows(0)(0) = 0 Then
            butFacturasVentas.Visible = False
        End If

        ' Unlike most checks below, this one sets the button's visibility both ways.
        If (ConfigToptech.configuration.gHuelladigital = True Or ConfigToptech.configuration.gPensiones = True) Then
            butEntradasDiarias.Visible = True
        Else
            butEntradasDiarias.Visible = False
        End If

        butReportePorHoras.Visible = True
        butGraficos.Visible = True

        ' Applies only to this style when the user type is not 1. The employee name is looked up
        ' from _PersonalID, and an ordinal, case-sensitive prefix test decides the result. Any
        ' other name hides the product-usage and sales buttons.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Elvitia And _tipoUsuarioId <> 1 Then

            Dim Meseroctl1 As ControlConsumoLib.ctlMeseros
            Meseroctl1 = New ControlConsumoLib.ctlMeseros
            Meseroctl1.SetMeseroID(_PersonalID)
            If Not Meseroctl1.devolverNombre().StartsWith("MARCELA", StringComparison.Ordinal) Then
                butProductosUsos.Visible = False
                butVentas.Visible = False 'solo para cada sucursal los meseros
            End If

        End If

        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Zenrelor Then
            butVentasComision.Visible = True
        Else
            butVentasComision.Visible = False
        End If

        Dim ctlProductos As New ControlConsumoLib.ctlProductos
        ' The production button is only made visible here, never hidden. It appears when the
        ' category lookup returns at least one row.
        If ctlProductos.devolverCategoriaProduccionPorDescripcion1().Rows.Count > 0 Then
            butProduccion.Visible = True
        End If

        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.GESAsubway Then
            butGESAsubway.Visible = True
        End If

        ' Sigma shows the same button as GESAsubway but relabels it. Its click handler branches on
        ' the same style.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Sigma Then
            butGESAsubway.Visible = True
            butGESAsubway.Text = "WISR"
        End If

        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Telnevo_Bar Then
            ButConsumoClientes.Visible = True
        End If


        ' Under this style, any user type other than 1 loses the recipes button.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Pelravik_Casa_Central And _tipoUsuarioId <> 1 Then
            butRecetas.Visible = False
        End If

        ' Under this style, user type 7 loses all four sales and collections buttons at once.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Padrino_DEPOSITO_ID And _tipoUsuarioId = 7 Then
            butVentas.Visible = False
            butVentasDetalles.Visible = False
            butVentasPErsonal.Visible = False
            butCobranzas.Visible = False
        End If


        ' In mode 1 no index maintenance runs. Every other mode falls into the Else branch on each
        ' opening of this form.
        If ConfigToptech.configuration.gMODO_ACCESS = 1 Then

        Else


            ' The rebuild call's return value picks the path. When it returns 0, the index is
            ' created on DiaKey; any non-zero result leaves it alone.
            If ControlConsumoLib.BD.ConsultWithOutAlerts("ALTER INDEX DiaKey_INDEX ON Visitas REBUILD") <> 0 Then

            Else
                ControlConsumoLib.BD.ConsultWithOutAlerts("CREATE INDEX DiaKey_INDEX ON Visitas (DiaKey)")
            End If

            ' These two rebuilds run unconditionally, and their results are ignored.
            ControlConsumoLib.BD.ConsultWithOutAlerts("ALTER INDEX PIndexVisitasFecha ON Visitas REBUILD")
            ControlConsumoLib.BD.ConsultWithOutAlerts("ALTER INDEX PIndexDetalleCuentaHora ON DetalleCuenta REBUILD")


        End If

    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles butFacturasVentas.Click
        Dim frmReporteFacturas As New frmReporteFacturas2022
        frmReporteFacturas._PersonalID = _PersonalID
        ' The invoice report receives both the employee id and the current consolidation choice.
        frmReporteFacturas.ReportesConsolidados = chbConsolidarSuc.Checked
        frmReporteFacturas.Show()

    End Sub

    Private Sub butProduccion_Click(sender As Object, e As EventArgs) Handles butProduccion.Click

        Dim frmnew1 As New frmReporteProduccionYventas

        frmnew1.Show()

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles butVentasPErsonal.Click

        Dim frmnew1 As New frmReportePorGarzon

        frmnew1.Show()

    End Sub

    Private Sub butResumenCaja_Click(sender As Object, e As EventArgs) Handles butResumenCaja.Click

        Dim frmnew1 As New frmReportePorResumenCaja1

        frmnew1.Show()

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles butResumenTurno.Click

        Dim frmnew1 As New frmReportePorResumenTurnos

        ' The shift-summary report receives the consolidation choice, but the cash-summary report
        ' above does not.
        frmnew1.ReportesConsolidados = chbConsolidarSuc.Checked

        frmnew1.Show()


    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles butStockMinMax.Click

        Dim frmnew1 As New frmReporteStockMinimo

        frmnew1.Show()

    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles butEntradasDiarias.Click

        Dim frmnew1 As New frmReporteUsoPaquetes

        frmnew1.Show()

    End Sub

    Private Sub butGraficos_Click(sender As Object, e As EventArgs) Handles butGraficos.Click

        Dim frmnew1 As New frmReporteGraficos

        frmnew1.Show()

    End Sub

    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles butProductosUsos.Click


        Dim frmnew1 As New frmReporteProductosUsos

        ' This handler is tied to butProductosUsos, a button Load may hide for some users under
        ' one style.
        frmnew1.ReportesConsolidados = chbConsolidarSuc.Checked

        frmnew1.Show()


    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles butReportePorHoras.Click

        Dim frmnew1 As New frmReportePorHoras

        frmnew1.Show()

    End Sub

    Private Sub Button10_Click_2(sender As Object, e As EventArgs) Handles butVentasProveedor.Click
        Dim frmReporteVentasProveedor As New frmReporteVentasProveedor
        frmReporteVentasProveedor.Show()
    End Sub

    Private Sub Button11_Click_1(sender As Object, e As EventArgs) Handles butVentasComision.Click

        Dim frm As New frmReporteComision

        frm.Show()

    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles butMovimientosProd.Click

        Dim frmnew1 As New frmReporteMovimientosProductos

        frmnew1.Show()

    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles butCustom.Click
        Dim frm As New frmQueryGenerator
        frm.Show()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles butInventarioValorizado.Click
        Dim frm As New frmReporteInventarioValorizado
        frm.Show()
    End Sub

    Private Sub ButCumpleañeros_Click(sender As Object, e As EventArgs) Handles ButCumpleañeros.Click
        Dim frm As New frmReporteCumpleaños
        frm.Show()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles butParaLlevar.Click
        Dim frm As New frmReportePedidosParaLlevar
        ' The take-away orders report receives the consolidation choice; the log, expense-invoice
        ' and money-movement reports after it do not.
        frm.ReportesConsolidados = chbConsolidarSuc.Checked

        frm.Show()
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles butBitacora.Click
        Dim frm As New frmReportesLogg1

        frm.Show()
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles butfactuasGasstos.Click
        Dim frm As New frmReporteFacturasComprasGastos

        frm.Show()

    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles butMovimientosDinero.Click
        Dim frm As New frmReporteMovimientos
        frm.Show()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles butTraspasos.Click
        Dim frm As New frmReporteTraspasos
        frm.Show()
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles butProduccciones.Click
        Dim frm As New frmReporteProduccion1
        frm.Show()
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles butGESAsubway.Click
        ' Must stay in step with the Sigma label set in Load. Every other style that shows this
        ' button gets frmReporteBelrovan.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Sigma Then
            Dim frm As New frmReporteProductoUsosEntreAjustes
            frm.Show()
        Else
            Dim frm As New frmReporteBelrovan
            frm.Show()
        End If

    End Sub

    Private Sub ButConsumoClientes_Click(sender As Object, e As EventArgs) Handles ButConsumoClientes.Click
        Dim frm As New frmReporteConsumoClientes

        frm.Show()
    End Sub

    Private Sub Button22_Click_1(sender As Object, e As EventArgs) Handles butAjustes.Click
        Dim frm As New frmReporteAjustes
        frm.Show()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chbConsolidarSuc.CheckedChanged
        ' Keeps the public field equal to the checkbox, so code that reads ReportesConsolidados
        ' from outside sees the current choice.
        ReportesConsolidados = chbConsolidarSuc.Checked
    End Sub

    Private Sub PbMain_Click(sender As Object, e As EventArgs) Handles pbMain.Click

    End Sub

    Private Sub ButtonAdv1_Click(sender As Object, e As EventArgs) Handles butPreProcesamiento.Click
        Dim frm As New frmReportePreprocesamientos
        frm.Show()
    End Sub

    Private Sub pbMain_DoubleClick(sender As Object, e As EventArgs) Handles pbMain.DoubleClick
        Try
            ' Finds the highest TurnoID recorded for this machine's name and joins to Meseros to
            ' get that employee's Codigo. Single quotes in the machine name are doubled so the
            ' string literal stays intact.
            Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("select Codigo from Turnos left join Meseros on PersonalID = Meseros.MeseroID where TurnoID = (select max(TurnoID) from Turnos where PC =  '" & My.Computer.Name.Replace("'", "''") & "')")
            ' If no turn exists for this PC, Rows(0) throws and the empty Catch swallows it, so
            ' the double-click shows nothing.
            MsgBox(ControlConsumoLib.VariableGeneral.NZ(dt.Rows(0).Item(0), ""), vbInformation, "Codigo")
        Catch ex As Exception

        End Try


    End Sub
End Class
