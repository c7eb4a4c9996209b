''' <summary>
''' Entry form for a reference text. The text box is forced to upper case as the user types, and the
''' caret is kept at the end. Guardar clears the dirty flag, saves through ctlReferencias, copies
''' the resulting id into the text box's EsUnicoID and closes. An exception is shown in a message
''' box and the form stays open.
''' </summary>
Public Class frmEntReferencias
    Private ReadOnly ctlRef As New ctlReferencias()

    Private Sub ReferenciaCuadroDeTexto_TextChanged(sender As Object, e As System.EventArgs) Handles ReferenciaCuadroDeTexto.TextChanged
        Dim cadena As String
        cadena = ReferenciaCuadroDeTexto.Text
        cadena = cadena.ToUpper()
        ReferenciaCuadroDeTexto.Text = cadena
        ReferenciaCuadroDeTexto.SelectionStart = cadena.Length

    End Sub

    Public Overrides Sub Guardar()
        Try
            is_Dirty = False
            ctlRef.Guardar(ReferenciaCuadroDeTexto.Text)
            ReferenciaCuadroDeTexto.EsUnicoID = ctlRef.getReferidoID()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmReferencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Me.dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

    End Sub

End Class
