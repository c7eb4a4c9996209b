Imports ControlConsumoLib
''' <summary>
''' A visit's whole bill, one line per product and price, with its total; Imprimir prints it as
''' the bill.
''' </summary>
Public Class frmCuentaTotal

    Private _visitaID As Integer
    Private dtCuenta As DataTable

    Public Sub ini_(visitaID As Integer)
        _visitaID = visitaID
    End Sub

    Private Sub frmCuentaTotal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ctlDet As New ctlDetalleCuenta
        dtCuenta = ctlDet.ToReturnCuentaTotalFromVisitaFacturacion(_visitaID, 0)
        dgvCuenta.DataSource = dtCuenta
        dgvCuenta.Columns("ProductoID").Visible = False
        Dim total As Double = 0
        For Each r As DataRow In dtCuenta.Rows
            total += VariableGeneral.NZ(r("Pago"), 0) + VariableGeneral.NZ(r("Debe"), 0)
        Next
        lblTotal.Text = "Total: " & FormatNumber(total, 2)
    End Sub

    Private Sub butImprimir_Click(sender As Object, e As EventArgs) Handles butImprimir.Click
        ImprimiendoComandas.printCuentaTotalFactura(dtCuenta, "", "", True, 0, _visitaID, False, "", "")
    End Sub

End Class
