''' <summary>
''' Sets up a grid display form on load, giving it an icon, a background image read from the startup
''' folder and ColorFondo colouring, and silently absorbs grid data errors.
''' </summary>
Public Class frmPoleDisplay 

    Private Sub frmPoleDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load        
        setIcon(Me.Icon)
        dgvPedido.BackImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "obj1"))
        Me.DoubleBuffered = True
        Me.BackColor = ColorFondo
        dgvPedido.BackgroundColor = ColorFondo
    End Sub
    Private Sub dgvPedido_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvPedido.DataError
        ' Handling DataError stops the grid from showing its default error dialog, and Cancel
        ' keeps the failing operation from going through.
        e.Cancel = True
    End Sub
End Class
