''' <summary>
''' Product search for touch screens: the on-screen keys filter _dtProductos by name and
''' the product picked returns in _ResultadoPRoducto (DialogResult OK).
''' </summary>
Public Class frmBuscarProdTouch

    ''' <summary>
    ''' Must be set before the form loads. It needs a "nombre" column, and while it is Nothing the
    ''' list stays empty.
    ''' </summary>
    Public _dtProductos As DataTable
    Public _ResultadoPRoducto As String = ""

    Private Sub frmBuscarProdTouch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each character of the string becomes one key, Ñ included; the space and delete keys are
        ' separate buttons.
        For Each tecla As String In "1234567890QWERTYUIOPASDFGHJKLÑZXCVBNM"
            Dim b As New Button With {.Text = tecla, .Size = New Size(52, 46), .Font = New Font(Font.FontFamily, 13)}
            AddHandler b.Click, AddressOf Tecla_Click
            flpTeclas.Controls.Add(b)
        Next
        ' On first load the search text is empty, so the filter '%%' lists every product that has
        ' a name.
        Filtrar()
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        txtProductoSearch.Text &= CType(sender, Button).Text
    End Sub

    Private Sub butEspacio_Click(sender As Object, e As EventArgs) Handles butEspacio.Click
        txtProductoSearch.Text &= " "
    End Sub

    Private Sub butBorrar_Click(sender As Object, e As EventArgs) Handles butBorrar.Click
        ' Removes only the last character; on an empty box nothing happens.
        If txtProductoSearch.Text.Length > 0 Then txtProductoSearch.Text = txtProductoSearch.Text.Substring(0, txtProductoSearch.Text.Length - 1)
    End Sub

    Private Sub txtProductoSearch_TextChanged(sender As Object, e As EventArgs) Handles txtProductoSearch.TextChanged
        Filtrar()
    End Sub

    Private Sub Filtrar()
        lstProductos.Items.Clear()
        If _dtProductos Is Nothing Then Exit Sub
        ' Single quotes are doubled so that the filter expression stays valid: typing O'HARA gives
        ' nombre like '%O''HARA%'.
        For Each r As DataRow In _dtProductos.Select("nombre like '%" & txtProductoSearch.Text.Replace("'", "''") & "%'", "nombre asc")
            lstProductos.Items.Add(r("nombre"))
        Next
    End Sub

    Private Sub lstProductos_DoubleClick(sender As Object, e As EventArgs) Handles lstProductos.DoubleClick
        Aceptar()
    End Sub

    Private Sub butAceptar_Click(sender As Object, e As EventArgs) Handles butAceptar.Click
        Aceptar()
    End Sub

    Private Sub Aceptar()
        If lstProductos.SelectedItem Is Nothing Then
            ' With nothing selected, the product is accepted only when the filter left exactly
            ' one; for two or more, the user must pick one.
            If lstProductos.Items.Count <> 1 Then Exit Sub
            lstProductos.SelectedIndex = 0
        End If
        _ResultadoPRoducto = lstProductos.SelectedItem.ToString
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
