''' <summary>
''' Base of the entry windows: a toolbar with save and exit. Each window overrides Save; is_Dirty
''' marks unsaved edits, and closing with unsaved edits asks first.
''' </summary>
Public Class FrmAHeredarEnt

    Public is_Dirty As Boolean = False

    Public Overridable Sub Save()

    End Sub

    Public Overridable Sub Salir()
        Me.Close()
    End Sub

    Private Sub butGuardar_Click(sender As Object, e As EventArgs) Handles butGuardar.Click
        Save()
    End Sub

    Private Sub butSalir_Click(sender As Object, e As EventArgs) Handles butSalir.Click
        Salir()
    End Sub

    Private Sub FrmAHeredarEnt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PropiedadesGenerales.setIcon(Icon)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Me.KeyPreview = True
    End Sub

    Private Sub FrmAHeredarEnt_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.Handled = True
            Salir()
        End If
    End Sub

    Private Sub FrmAHeredarEnt_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If is_Dirty AndAlso MsgBox("Hay cambios sin guardar. Desea salir sin guardar?", MsgBoxStyle.YesNo, " Salir ") = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

End Class
