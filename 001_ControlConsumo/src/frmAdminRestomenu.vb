' Hosts administrative actions: it opens staff and report forms, launches an external updater, and
' manages a delivery setting for QR payments. When VariableGeneral.gCobrosQR1 is positive, Load
' shows the QR test button and reads IncluirDelivery from CredencialesQR into the checkbox. The
' _loading flag keeps that programmatic change from triggering the confirm-and-save handler.
Imports ControlConsumoLib
Imports System.Windows.Forms
Imports Linker
Imports ConfigRennelor
Public Class frmAdminRestomenu
    ''' <summary>
    ''' Stays True until Load finishes, so CheckedChanged ignores values set while loading.
    ''' </summary>
    Dim _loading As Boolean = True
    Private Sub butRepartidores_Click(sender As Object, e As EventArgs) Handles butRepartidores.Click
        Dim frmx As New frmMeseros
        frmx.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butReporte.Click
        Dim frmx As New frmReporteRestomenu
        frmx.Show()
    End Sub

    Private Sub frmAdminRestomenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        If VariableGeneral.gCobrosQR1 > 0 Then
            buttonTestQR.Visible = True
            ' Default used when CredencialesQR returns no rows; otherwise the first column of the
            ' first row replaces it.
            chbDelivery.Checked = True
            Dim dt = BD.ConsultaVer("IncluirDelivery", "CredencialesQR")
            If dt.Rows.Count > 0 Then
                chbDelivery.Checked = CBool(dt.Rows(0)(0))
            End If
        Else
            buttonTestQR.Visible = False
            chbDelivery.Checked = False
        End If
        _loading = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles butActulizador.Click
        Dim pregunta As MsgBoxResult = MsgBox("Desea actualizar el sistema? ", MsgBoxStyle.YesNo, " Update ")
        If pregunta = MsgBoxResult.Yes Then
        Else
            Return
        End If
        Try
            ' A value of 1 starts Actualizador.exe; any other value starts ActualizadorSQL.exe,
            ' both from the application's folder.
            If configuration.gMODO_ACCESS = 1 Then
                Process.Start(My.Application.Info.DirectoryPath & "\Actualizador.exe")
            Else
                Process.Start(My.Application.Info.DirectoryPath & "\ActualizadorSQL.exe")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs even when starting the updater failed, after its message is shown.
        Try
            Application.Exit()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles buttonTestQR.Click
        Dim x As New frmQRmostrar
        x.Show()
    End Sub

    Private Sub chbDelivery_CheckedChanged(sender As Object, e As EventArgs) Handles chbDelivery.CheckedChanged
        If _loading Then Return
        Dim pregunta As MsgBoxResult = MsgBox("Desea cambiarlo? ", MsgBoxStyle.YesNo, " Inciuir delivery ")
        If pregunta = MsgBoxResult.Yes Then
            ' The condition 1=1 updates every row of CredencialesQR. Answering No leaves the
            ' checkbox changed but unsaved.
            BD.ConsultaModificar("CredencialesQR", "IncluirDelivery=" & VariableGeneral.armarBolean(chbDelivery.Checked), "1=1")
        Else
            Return
        End If

    End Sub
End Class
