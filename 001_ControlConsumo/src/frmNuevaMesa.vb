' Lets the user pick a pending table, meaning a Mesas row with no SimboloId, and hands its ID back
' through MesaId with DialogResult OK, or -1 with Cancel. On load the new-table option is disabled
' and the existing-table option is checked, and the list is filled from the database.
Imports Syncfusion.Windows.Forms.Tools
Public Class frmNuevaMesa
    ''' <summary>
    ''' Stays -1 unless OK picks an item; callers read it after the dialog closes.
    ''' </summary>
    Public MesaId As Integer = -1
    Private Sub BACancelar_Click(sender As System.Object, e As System.EventArgs) Handles BACancelar.Click
        MesaId = -1
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so list visibility follows whichever one is checked.
    ''' </summary>
    Private Sub RBAMesaNueva_CheckChanged(sender As System.Object, e As System.EventArgs) Handles RBAMesaNueva.CheckChanged, RBAMesaExistente.CheckChanged
        If RBAMesaExistente.Checked Then
            ALListaMesasExistentes.Visible = True
            GVMesasPendientes.Visible = True
        End If

        If RBAMesaNueva.Checked Then
            ALListaMesasExistentes.Visible = False
            GVMesasPendientes.Visible = False
        End If
    End Sub

    Private Sub frmNuevaMesa_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        RBAMesaNueva.Enabled = False
        RBAMesaExistente.Checked = True
        'Cargar la lista de mesas pendientes
        ActualizarMesasPendientes()
    End Sub

    Private Sub ActualizarMesasPendientes()
        Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("SELECT ID, Nombre FROM Mesas WHERE SimboloId IS NULL")
        ' Clearing first makes repeated calls rebuild the list instead of adding duplicates.
        GVMesasPendientes.GroupViewItems.Clear()

        For Each dr As DataRow In dt.Rows
            Dim g As New GroupViewItem(dr("Nombre").ToString, 0)
            ' The ID is stored as a string; BAOk_Click converts it back to Integer when assigning
            ' MesaId.
            g.Tag = dr("ID").ToString
            g.ImageIndex = 0
            GVMesasPendientes.GroupViewItems.Add(g)
        Next
    End Sub

    Private Sub BAOk_Click(sender As System.Object, e As System.EventArgs) Handles BAOk.Click
        ' With no valid selected index, the dialog stays open and MesaId is left unchanged.
        If Me.GVMesasPendientes.SelectedItem < 0 OrElse Me.GVMesasPendientes.SelectedItem >= Me.GVMesasPendientes.GroupViewItems.Count Then
            Return
        End If
        Dim group_view_item As GroupViewItem = Me.GVMesasPendientes.GroupViewItems(Me.GVMesasPendientes.SelectedItem)
        MesaId = group_view_item.Tag
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
