' Opens an offline invoicing contingency tied to a CUFD code and returns DialogResult Yes when one
' was created. On load it looks for a CUFD for the current time and closes if a contingency is
' already enabled for it. Changing the date refreshes a grid of CUFDs near that date. The start
' button checks the event type and CUFD availability, creates the contingency, then attaches
' pending invoices up to the CUFD's end date to it.
Imports ControlConsumoLib
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop

Public Class frmContingencia
    ''' <summary>
    ''' Stays 0 until the start button creates a contingency and stores the returned ID here.
    ''' </summary>
    Public _contingenciaID As Integer
    ''' <summary>
    ''' Both codes are passed to ObtenerCUFD, and codigoCUFD is then used as the contingency's CUFD.
    ''' </summary>
    Dim codigoCUFD As String = ""
    Dim CodigoControlCUF As String = ""
    ReadOnly cls As New clsFactElecContingencias
    '--- FUNCIONES
    Private Sub butIni_Click(sender As Object, e As EventArgs) Handles butIni.Click
        txtCAFC.Text = txtCAFC.Text.ToUpper
        ' SelectedIndex is -1 when no event type has been chosen.
        If cboTipo.SelectedIndex < 0 Then
            MsgBox("Escoja un Tipo de Evento")
            Exit Sub
        End If

        Dim fechaEncontrada As Date = dtpFecha.Value
        ' Only a past date needs CUFD rows in the grid; today or a later date skips this check.
        If fechaEncontrada < Today Then
            If dgvCUFD.RowCount = 0 Then
                MsgBox("Revise que tenga CUFD vigente en la grilla de la derecha ->")
                Exit Sub
            End If
        End If

        Dim cf As New clsFactElecConfig
        cf.devolverDatosSiTokenActivo1()
        Dim cod As New clsFactElecObtencionCodigos(cf.CodigoAmbiente)
        If cod.HayCUFDvigente(fechaEncontrada) = True Then
            'todo ok
        Else
            ' When no CUFD is valid, only a past date aborts; today's date goes on to ObtenerCUFD.
            If fechaEncontrada < Today Then
                MsgBox("No hay CUFD vigente para esa fecha escogida,necesita escoger una fecha que si tenga CUFD")
                Exit Sub
            End If
        End If


        Dim CUFDID As Integer
        If cod.ObtenerCUFD(codigoCUFD, CodigoControlCUF, fechaEncontrada, CUFDID, False, False) Then
            MsgBox("Debe esperar 1 minuto por lo menos, para comenzar a facturar Contingencias")

            ' The event type code is the list index plus one, so the first item is type 1.
            _contingenciaID = cls.CrearContingenciaFueraDeLinea(fechaEncontrada, cboTipo.SelectedIndex + 1, codigoCUFD, txtCAFC.Text, CUFDID, False)

            Dim fechaFin As Date
            cod.obtenerFechaFinCUFD(CUFDID, fechaFin)

            ' Only invoices with estadoSiat=3 that are not yet linked (fueraLineaid=0) and fall
            ' between the chosen date and the CUFD end date get the new ID.
            BD.ConsultaModificar("facturas", "fueraLineaid=" & _contingenciaID, "estadoSiat=3 and fueraLineaid=0 and fechaEmision between " & VariableGeneral.ArmarFecha(fechaEncontrada) & " and " & VariableGeneral.ArmarFecha(fechaFin))


            DialogResult = DialogResult.Yes
            Close()
        Else
            MsgBox("no consiguio CUFD")
        End If


    End Sub

    Private Sub butCancel_Click(sender As Object, e As EventArgs) Handles butCancel.Click
        DialogResult = DialogResult.No
        Close()
    End Sub

    Private Sub frmContingencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtpFecha.Value = Now

        Dim cf As New clsFactElecConfig
        cf.devolverDatosSiTokenActivo1()
        Dim cod As New clsFactElecObtencionCodigos(cf.CodigoAmbiente)
        If cod.ObtenerCUFD(codigoCUFD, CodigoControlCUF, dtpFecha.Value, 0, False, False) Then
            ' A result above zero means a contingency already exists for this CUFD, so the form
            ' closes at once.
            If cls.checkearContingenciaFueraDeLinea(codigoCUFD, dtpFecha.Value, "", 0, "", 0) > 0 Then
                MsgBox("Ya hay una contingencia habilitada")
                Me.Close()
            End If
        Else
            MsgBox("No hay CUFD, escoja una fecha que tenga cufd")
        End If
    End Sub

    Private Sub dtpFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpFecha.ValueChanged
        Try
            ' Rows whose FechaDesde lies within a day either side are shown; a chosen date of the
            ' 10th lists CUFDs starting from the 9th to the 11th. Errors are swallowed, so the
            ' grid keeps its previous content.
            dgvCUFD.DataSource = BD.ConsultaVer("FechaDesde, FechaHasta, CodigoCUFD", "FactElectCUFD", gConfiguracionID & "=ConfiguracionID and FechaDesde between " & VariableGeneral.ArmarFecha(dtpFecha.Value.AddDays(-1)) & " and " & VariableGeneral.ArmarFecha(dtpFecha.Value.AddDays(1)))
            dgvCUFD.Columns("FechaDesde").DefaultCellStyle.Format = "dd/MM/yy HH:mm:ss"
            dgvCUFD.Columns("FechaHasta").DefaultCellStyle.Format = "dd/MM/yy HH:mm:ss"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipo.SelectedIndexChanged
        ' Index 4 and above, meaning type 5 or higher, shows the CAFC field; its text is
        ' uppercased on start even when hidden.
        If cboTipo.SelectedIndex + 1 >= 5 Then
            txtCAFC.Visible = True
            lblCAFC.Visible = True
        Else
            txtCAFC.Visible = False
            lblCAFC.Visible = False
        End If
    End Sub
End Class
