Imports ControlConsumoLib
''' <summary>
''' Picks one of the saved custom queries (QUERIES); LoadQueryID returns its ID, 0 when cancelled.
''' </summary>
Public Class frmQueryLoad

    Public LoadQueryID As Integer = 0

    Private Sub frmQueryLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvQueries.DataSource = BD.ConsultaVer("SELECT ID, Name_ AS Nombre FROM QUERIES ORDER BY Name_")
        dgvQueries.Columns("ID").Visible = False
        dgvQueries.Columns("Nombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub butAbrir_Click(sender As Object, e As EventArgs) Handles butAbrir.Click, dgvQueries.DoubleClick
        If dgvQueries.CurrentRow Is Nothing Then Exit Sub
        LoadQueryID = dgvQueries.CurrentRow.Cells("ID").Value
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
