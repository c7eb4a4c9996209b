Imports ControlConsumoLib
''' <summary>
''' Kitchen notes of an order line for the Irish style: txtCodigo starts with the line's note and
''' the saved notes (ObservacionesCocina) are added to it; Cancelar gives the starting note back.
''' </summary>
Public Class frmEntObservacionesIrish

    Private _inicial As String = ""

    Private Sub frmEntObservacionesIrish_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _inicial = txtCodigo.Text
        Dim ctlObs As New ctlObservacionesCocina
        For Each r As DataRow In ctlObs.devolverObservaciones().Rows
            Dim b As New Button With {.Text = r("Descripcion").ToString, .Size = New Size(134, 56), .Font = New Font(Font.FontFamily, 11)}
            AddHandler b.Click, AddressOf Observacion_Click
            flpObservaciones.Controls.Add(b)
        Next
    End Sub

    Private Sub Observacion_Click(sender As Object, e As EventArgs)
        If txtCodigo.Text.Length > 0 Then txtCodigo.Text &= ", "
        txtCodigo.Text &= CType(sender, Button).Text
    End Sub

    Private Sub butTeclado_Click(sender As Object, e As EventArgs) Handles butTeclado.Click
        Dim frm As New frmObservacionesPedido
        frm.ini_(True)
        frm.txtCodigo.Text = txtCodigo.Text
        frm.ShowDialog(Me)
        txtCodigo.Text = frm._Observaciones
    End Sub

    Private Sub butBorrar_Click(sender As Object, e As EventArgs) Handles butBorrar.Click
        txtCodigo.Text = ""
    End Sub

    Private Sub butAceptar_Click(sender As Object, e As EventArgs) Handles butAceptar.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub butCancelar_Click(sender As Object, e As EventArgs) Handles butCancelar.Click
        txtCodigo.Text = _inicial
    End Sub

End Class
