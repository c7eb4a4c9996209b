Imports ControlConsumoLib
''' <summary>
''' Kiosk payment of an order of _monto. _pagandoConCuenta returns 0 when cancelled, 1 when the
''' customer pays at the till, or the QR account (gCobrosQR1) once the QR payment is done.
''' txtNombre and txtNit name the customer on the order and the invoice.
''' </summary>
Public Class frmKioskoCobro

    Public _monto As Double = 0
    Public _pagandoConCuenta As Integer = 0

    Private Sub frmKioskoCobro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblMonto.Text = "Total: " & FormatNumber(_monto, 2)
    End Sub

    Private Sub butQR_Click(sender As Object, e As EventArgs) Handles butQR.Click
        Dim frmQR As New frmKioskoQR
        frmQR.ShowDialog(Me)
        If frmQR._Cancelada Then
            Dim frmError As New frmKioskoErrorTarjeta
            frmError.ShowDialog(Me)
            Exit Sub
        End If
        _pagandoConCuenta = VariableGeneral.gCobrosQR1
        Me.Close()
    End Sub

    Private Sub butCaja_Click(sender As Object, e As EventArgs) Handles butCaja.Click
        _pagandoConCuenta = 1
        Dim frmMensaje As New frmKioskoMensajePAsarCaja
        frmMensaje.ShowDialog(Me)
        Me.Close()
    End Sub

    Private Sub butCancelar_Click(sender As Object, e As EventArgs) Handles butCancelar.Click
        _pagandoConCuenta = 0
        Me.Close()
    End Sub

End Class
