''' <summary>
''' Binds the window to the table stored in settings: on load it reads that table and shows its name
''' as the title, or closes if none is set. Button3 reuses the table's latest active visit or, if
''' the user agrees, opens a new one. It then hides this window while an order form runs modally for
''' that visit.
''' </summary>
Public Class frmKaraoke
    Private _VisitaID As Integer = 0
    Private ReadOnly ctlmes As New ControlConsumoLib.ctlMesas
    Private ReadOnly ctlvis As New ControlConsumoLib.ctlVisitas

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' If no active visit is found, _VisitaID keeps its earlier value, which starts at 0 and is
        ' later set from the order form.
        If ctlvis.ToLoadLastVisitaActivaByMesaID(My.Settings.SettingMesaID) = True Then
            _VisitaID = ctlvis.GetID
        End If

        If _VisitaID = 0 Then
            Select Case MsgBox("Desea abrir cuenta? ", MsgBoxStyle.YesNo, " Mesa Libre ")
                Case MsgBoxResult.Yes
                    ctlvis.SetID(0)
                    ' The new visit uses the table loaded in frmKaraoke_Load, and GetID is read
                    ' afterwards as the new record's ID.
                    ctlvis.Save(Now, ctlmes.GetID, 0, 0, 0, "", 0)
                    _VisitaID = ctlvis.GetID
                Case MsgBoxResult.No
                    Me.Close()
                    Exit Sub
            End Select
        End If
        Me.Hide()
        Dim frm As frmOrdenesPedido = New frmOrdenesPedido
        frm.ini_(False, _VisitaID, 1, 1, 4, False, False, False)
        frm.ShowDialog()
        ' Keeps the visit ID the order form reports, so a later click starts from it.
        _VisitaID = frm.getVisitaID
        Me.Show()
    End Sub

    Private Sub frmKaraoke_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        If My.Settings.SettingMesaID = 0 Then
            MsgBox("Por favor configure primero la mesa")
            Me.Close()
            Exit Sub
        Else
            ctlmes.SetID(My.Settings.SettingMesaID)
            ctlmes.loadMesaPorID()
            Me.Text = ctlmes.GetNombre()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MsgBox("no hay")
    End Sub

End Class
