' Serves as a reporting menu: each button opens its report form modelessly with Show, so several
' reports can be open at once. The gastos and facturas reports also receive the _PersonalID that
' the caller set on this form. On load, buttons are hidden or relabelled from the invoice count
' and the ConfigRennelor settings. Double-clicking the images opens a key-gated SQL prompt or
' shows the latest shift's code for this computer.
Imports ControlConsumoLib
Public Class frmReportesMainLite
    ''' <summary>
    ''' Set by the caller before the form is shown. It is forwarded as _MeseroID to the gastos
    ''' report and as _PersonalID to the facturas report.
    ''' </summary>
    Public _PersonalID As Integer
    Private Sub frmReporteVentas2_Click(sender As Object, e As EventArgs) Handles butVentas.Click
        Dim usr As New frmReporteVentas()
        usr.Show()
    End Sub

    Private Sub frmReporteDeudas_Click(sender As Object, e As EventArgs) Handles butDeudas.Click
        Dim usr As New frmReporteDeudas()
        usr.Show()
    End Sub

    Private Sub frmReporteDetalle_Click(sender As Object, e As EventArgs) Handles butVentaDetalle.Click
        Dim usr As New frmReporteDetalle()
        usr.Show()
    End Sub

    Private Sub butReporteCompras_Click(sender As Object, e As EventArgs)
        Dim usr As New frmReporteCompra()
        usr.Show()
    End Sub

    Private Sub butReporteProductosMasComprados_Click(sender As Object, e As EventArgs)
        Dim usr As New frmReporteCompraCantProductoN()
        usr.Show()
    End Sub

    Private Sub butReporteProveedoresDeudas_Click(sender As Object, e As EventArgs)
        Dim usr As New frmReporteProveedPagDeudaN()
        usr.Show()
    End Sub

    Private Sub butReporteComprasXproductos_Click(sender As Object, e As EventArgs)
        Dim usr As New frmReporteCompraProductosN()
        usr.Show()
    End Sub

    Private Sub butGastos_Click(sender As Object, e As EventArgs)
        Dim frm As New frmReporteGastos
        frm._MeseroID = _PersonalID
        frm.Show()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles butFacturas.Click
        Dim frm As New frmReporteFacturas2022
        frm._PersonalID = _PersonalID
        frm.Show()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles butcobranzas.Click
        Dim usr As New frmReportePagos()
        usr.Show()
    End Sub

    Private Sub frmReportesMainLite_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        PropiedadesGenerales.setIcon(Me.Icon)

        ' The button is hidden only when the facturas table holds no rows at all. For example, a
        ' count of 0 hides butFacturas, while a count of 3 leaves it visible.
        Dim dt As DataTable = BD.ConsultaVer("count(*)", "facturas", "1=1")
        If dt.Rows(0)(0) = 0 Then
            butFacturas.Visible = False
        End If
        ' Or evaluates both flags, and either one being True hides the debt, collections and sales
        ' buttons.
        If ConfigRennelor.configuration.gSoloFacturacionGrande = True Or ConfigRennelor.configuration.gFormatoFacturaGrande = True Then
            butDeudas.Visible = False
            butcobranzas.Visible = False
            butVentas.Visible = False
        End If
        ' When gStyleBoliches1 equals 125, the sales buttons are relabelled and debts and
        ' collections are hidden again. These steps only ever hide buttons, so their order does
        ' not change the result.
        If ConfigRennelor.configuration.gStyleBoliches1 = 125 Then
            butVentas.Text = "Por Producto"
            butVentaDetalle.Text = "Por Detalle"
            butDeudas.Visible = False
            butcobranzas.Visible = False
        End If
        If ConfigRennelor.configuration.gStyleBoliches1 = -303 Then
            butFacturasLite.Visible = True
        End If
        ' Without shift handling, both the expense report and the shift summary are hidden.
        If ConfigRennelor.configuration.gManejaTurnos = False Then
            butGastos.Visible = False
            ButTurnos.Visible = False
        End If
    End Sub

    Private Sub butFacturasLite_Click(sender As Object, e As EventArgs) Handles butFacturasLite.Click
        Dim usr As New frmReporteFacturasLite()
        ' Opens the lite invoice report with ReportesConsolidados set to False.
        usr.ReportesConsolidados = False
        usr.Show()
    End Sub

    Private Sub PictureBox1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDoubleClick
        Dim clave As String
        clave = InputBox("clave?")
        ' The expected key is built from the current day of the month, so it changes daily.
        If clave = "alter" & Date.Today.Day Then

            Dim query As String
            query = InputBox("query alter?")
            ' The entered text runs as-is. A nonzero result reports done, and zero reports error.
            Dim n As Integer = BD.ConsultWithOutAlerts(query)
            If n <> 0 Then
                MsgBox("done")
            Else
                MsgBox("error")
            End If
        Else
            MsgBox("mala contraseña")
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles ButCustom.Click
        Dim frm As New frmQueryGenerator()
        frm.Show()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles ButTurnos.Click
        Dim frm As New frmReportePorResumenTurnos()
        frm.Show()
    End Sub

    Private Sub butGastos_Click_1(sender As Object, e As EventArgs) Handles butGastos.Click
        Dim frm As New frmReporteGastos
        frm._MeseroID = _PersonalID
        ' CheckBox1 is pre-checked before Show.
        frm.CheckBox1.Checked = True
        frm.Show()
    End Sub

    Private Sub pbMain_DoubleClick(sender As Object, e As EventArgs) Handles pbMain.DoubleClick
        Try
            ' Single quotes in the computer name are doubled to keep the SQL literal intact. The
            ' query picks the highest TurnoID for this PC and joins the waiter who owns that
            ' shift.
            Dim codigo_str As DataTable = BD.ConsultaVer("select Codigo from Turnos left join Meseros on PersonalID = Meseros.MeseroID where TurnoID = (select max(TurnoID) from Turnos where PC =  '" & Replace(My.Computer.Name, "'", "''") & "')")
            ' If no row comes back, Rows(0) throws. The empty Catch swallows this and any other
            ' error, so no message appears.
            MsgBox(CStr(VariableGeneral.NZ(codigo_str.Rows(0)(0), "")), MsgBoxStyle.Information, "Codigo")
        Catch ex As Exception
        End Try
    End Sub
End Class
