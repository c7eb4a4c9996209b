' Lists one client's advances and adds new ones. _ClienteID must be set before the form loads,
' because both the grid query and the balance use it. Cargar runs after each insert, so the grid
' and the balance show the new advance at once.
Imports ControlConsumoLib
''' <summary>
''' A client's advances (Anticipos): what each paid and what is left of it, the balance, and a new
''' advance into a cash account.
''' </summary>
Public Class frmEntAnticipos

    Public _ClienteID As Integer
    Public _tipoUsuarioID As Integer

    Private Sub frmEntAnticipos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only active accounts are offered for a new advance.
        cboCuenta.DataSource = BD.ConsultaVer("SELECT CuentaID, Nombre FROM Cuentas WHERE activa=1 ORDER BY CuentaID")
        cboCuenta.DisplayMember = "Nombre"
        cboCuenta.ValueMember = "CuentaID"
        Cargar()
    End Sub

    Private Sub Cargar()
        ' The LEFT JOIN keeps advances whose account is gone, with an empty Cuenta; the newest
        ' come first.
        dgvAnticipos.DataSource = BD.ConsultaVer("SELECT Anticipos.Fecha, Cuentas.Nombre AS Cuenta, Anticipos.Monto, Anticipos.Restante FROM Anticipos LEFT JOIN Cuentas ON Cuentas.CuentaID = Anticipos.CuentaID WHERE Anticipos.ClienteID=@c ORDER BY Anticipos.Fecha DESC",
                                                 New Dictionary(Of String, Object) From {{"@c", _ClienteID}})
        Dim ctlAntic As New ctlAnticipos
        lblSaldo.Text = "Saldo: " & FormatNumber(ctlAntic.devolverSaldo(_ClienteID), 2)
    End Sub

    Private Sub butGuardar_Click(sender As Object, e As EventArgs) Handles butGuardar.Click
        Dim monto As Double
        ' Text that is not a number, and amounts of 0 or below, are rejected before anything is
        ' written.
        If Not Double.TryParse(txtMonto.Text, monto) OrElse monto <= 0 Then
            MsgBox("Ponga el monto del anticipo")
            txtMonto.Focus()
            Exit Sub
        End If
        ' @m fills both Monto and Restante, so a new advance starts with its whole amount unspent.
        ' The row also gets the current time and this computer's name.
        BD.ConsultWithOutAlerts("INSERT INTO Anticipos(ClienteID,CuentaID,Fecha,Monto,Restante,PC) VALUES (@c,@cta,@f,@m,@m,@pc)",
                                New Dictionary(Of String, Object) From {{"@c", _ClienteID}, {"@cta", cboCuenta.SelectedValue}, {"@f", Now}, {"@m", monto}, {"@pc", My.Computer.Name}})
        txtMonto.Text = ""
        Cargar()
    End Sub

End Class
