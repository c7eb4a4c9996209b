''' <summary>
''' Dialog form that edits a supplier number, note number and address. Callers set the three public
''' fields through Iniciar, the Load handler copies them into the text boxes, and Guardar copies the
''' edited text back before closing with an OK result for the caller to read.
''' </summary>
Public Class frmNotasPedidos

    Public _NumProveedor As String
    Public _NroNota As String
    Public _Direccion As String

    '----------------------------------------------------------------------------------------------------
    '-                                        Funciones Publicas                                        -
    '----------------------------------------------------------------------------------------------------
    Public Sub Iniciar(ByVal NumProveedor As String, ByVal NroNota As String, ByVal Direccion As String)
        ' These values only reach the screen if set before the form loads, since the Load handler
        ' reads them.
        _NumProveedor = NumProveedor
        _NroNota = NroNota
        _Direccion = Direccion
    End Sub

    Public Overrides Sub Guardar()
        _NumProveedor = NumProveCuadroDeTexto.Text
        _NroNota = NumNotaCuadroDeTexto.Text
        _Direccion = DireccionCuadroDeTexto.Text

        ' An OK result lets a caller showing this as a dialog tell a save from a plain close
        ' before reading the updated fields.
        DialogResult = System.Windows.Forms.DialogResult.OK

        Close()
    End Sub

    Private Sub frmNotasPedidos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumProveCuadroDeTexto.Text = _NumProveedor
        NumNotaCuadroDeTexto.Text = _NroNota
        DireccionCuadroDeTexto.Text = _Direccion
    End Sub

End Class
