Imports ControlConsumoLib
''' <summary>
''' Kitchen notes for an order line picked from the saved list (ObservacionesCocina): each button
''' adds its note, Teclado opens the on-screen keyboard for free text. _observaciones returns the
''' text accepted, or "" when cancelled.
''' </summary>
Public Class frmEntElegirObservaciones

    Public _observaciones As String = ""

    Private Sub frmEntElegirObservaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ctlObs As New ctlObservacionesCocina
        For Each r As DataRow In ctlObs.devolverObservaciones().Rows
            Dim b As New Button With {.Text = r("Descripcion").ToString, .Size = New Size(134, 56), .Font = New Font(Font.FontFamily, 11)}
            AddHandler b.Click, AddressOf Observacion_Click
            flpObservaciones.Controls.Add(b)
        Next
    End Sub

    Private Sub Observacion_Click(sender As Object, e As EventArgs)
        If txtObservaciones.Text.Length > 0 Then txtObservaciones.Text &= ", "
        txtObservaciones.Text &= CType(sender, Button).Text
    End Sub

    Private Sub butTeclado_Click(sender As Object, e As EventArgs) Handles butTeclado.Click
        Dim frm As New frmObservacionesPedido
        frm.ini_(True)
        frm.txtCodigo.Text = txtObservaciones.Text
        frm.ShowDialog(Me)
        txtObservaciones.Text = frm._Observaciones
    End Sub

    Private Sub butBorrar_Click(sender As Object, e As EventArgs) Handles butBorrar.Click
        txtObservaciones.Text = ""
    End Sub

    Private Sub butAceptar_Click(sender As Object, e As EventArgs) Handles butAceptar.Click
        _observaciones = txtObservaciones.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
