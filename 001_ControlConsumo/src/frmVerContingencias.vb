' Shows the offline periods stored in FactElectFueraLinea for the current configuration in a grid,
' and lets the user act on the selected row. The actions are: querying the significant event with
' CUIS and CUFD codes, closing the period after a communication check, reopening it, linking
' invoices to it, and clearing its response codes. Each handler reads the row's
' FactElectFueraLineaID from the grid. Most handlers then call reload and restore the current cell
' from the row and column indices they saved earlier. The class-level clsElec supplies environment
' and modality codes.
Imports ControlConsumoLib

Public Class frmVerContingencias
    ''' <summary>
    ''' Configuration shared by the load check and the closing handler, which takes CodigoAmbiente
    ''' and CodigoModalidad from it.
    ''' </summary>
    Private ReadOnly clsElec As New ControlConsumoLib.clsFactElecConfig

    Private Sub frmVerContingencias_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' A missing token only produces a warning, and the grid still loads.
        If clsElec.devolverDatosSiTokenActivo1 Then
        Else
            MsgBox("no hay token")
        End If
        reload()
    End Sub
    Sub reload()
        ' Rebinds all columns of the rows matching the global configuration ID. The column setup
        ' below depends on the result containing FactElectFueraLineaID, Inicio and Final.
        dgvGrilla.DataSource = BD.ConsultaVer("*", "FactElectFueraLinea", "ConfiguracionID=" & VariableGeneral.gConfiguracionID)
        dgvGrilla.Columns("FactElectFueraLineaID").HeaderText = "ID"
        dgvGrilla.Columns("Inicio").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm:ss"
        dgvGrilla.Columns("Final").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm:ss"
    End Sub

    Private Sub butCheck_Click(sender As System.Object, e As System.EventArgs) Handles butCheck.Click
        ' Row and column are captured before any reload so the same cell can be reselected after
        ' rebinding. For example, row 3, column 2 becomes Rows(3).Cells(2) again.
        Dim linea As Integer = dgvGrilla.CurrentRow.Index
        Dim colum As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If linea < 0 Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim mensaje As String = ""
        Dim motivo As Integer = dgvGrilla.Rows(linea).Cells("Motivo").Value
        Dim inicio As Date = dgvGrilla.Rows(linea).Cells("Inicio").Value
        Dim FactElectFueraLineaID As Integer = dgvGrilla.Rows(linea).Cells("FactElectFueraLineaID").Value
        ' Uses a new configuration object rather than the field, and checks the token again before
        ' any codes are requested.
        Dim clsElec As New ControlConsumoLib.clsFactElecConfig
        If clsElec.devolverDatosSiTokenActivo1 Then
            Dim cuis As String = ""
            Dim objObtenerCodigos As New ControlConsumoLib.clsFactElecObtencionCodigos(clsElec.CodigoAmbiente)
            ' The CUIS for the point of sale feeds the event query. A failed CUFD request only
            ' shows a message, and the query still runs with whatever cufd holds.
            objObtenerCodigos.ObtenerCUIS(cuis, clsElec.CodigoPuntoVenta)
            Dim cufd As String = ""
            If objObtenerCodigos.ObtenerCUFD(cufd, "", Now, 0, False, False) = False Then
                MsgBox("No se pudo obtener codigo cufD")
            End If
            Dim objEventosSig As New ControlConsumoLib.clsFacElecOperaciones(clsElec.CodigoAmbiente)

            ' Only a True result reloads the grid and reselects the cell. On False nothing further
            ' happens here.
            Dim respuesta As Boolean = objEventosSig.consultaEventoSignificativo1(mensaje, motivo, cuis, cufd, inicio, FactElectFueraLineaID)
            If respuesta = True Then
                reload()
                dgvGrilla.CurrentCell = dgvGrilla.Rows(linea).Cells(colum)
            End If
        End If
    End Sub

    Private Sub butTerminar_Click(sender As System.Object, e As System.EventArgs) Handles butTerminar.Click
        Dim linea As Integer = dgvGrilla.CurrentRow.Index
        Dim colum As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If linea >= 0 Then
            Dim factElectLineaID As Integer = dgvGrilla.Rows(linea).Cells("FactElectFueraLineaID").Value
            Dim errMensaje As String = ""
            Dim clsSectorElec As New ControlConsumoLib.clsFactElecSectorCompraVenta(clsElec.CodigoAmbiente, 1, clsElec.CodigoModalidad)
            Dim subErrMensaje As String = ""
            ' Closing is attempted only when the communication check succeeds. The error text is
            ' shown only when it is non-empty.
            If clsSectorElec.verificarComunicacion(subErrMensaje) Then
                Dim conti As New ControlConsumoLib.clsFactElecContingencias
                If conti.EventoFueraLinea(errMensaje, 0, factElectLineaID) Then

                    MsgBox("Contingencia concluida")

                Else
                    If errMensaje.Length > 0 Then
                        MsgBox(errMensaje)
                    End If

                End If
            Else
                MsgBox("No hay comunicacion con impuestos")
            End If
        End If
        ' Reload and reselection run even when nothing was closed.
        reload()
        dgvGrilla.CurrentCell = dgvGrilla.Rows(linea).Cells(colum)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim linea As Integer = dgvGrilla.CurrentRow.Index
        Dim colum As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If linea >= 0 Then
            Dim factElectLineaID As Integer = dgvGrilla.Rows(linea).Cells("FactElectFueraLineaID").Value
            ' Reopening only clears Final in the database, with no service call.
            ControlConsumoLib.BD.ConsultaModificar("FactElectFueraLinea", "Final=NULL", "FactElectFueraLineaID=" & factElectLineaID)
            MsgBox("Contingencia abierta")

        End If
        reload()
        dgvGrilla.CurrentCell = dgvGrilla.Rows(linea).Cells(colum)
    End Sub

    Private Sub butAsociar_Click(sender As System.Object, e As System.EventArgs) Handles butAsociar.Click
        Dim linea As Integer = dgvGrilla.CurrentRow.Index
        Dim colum As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If linea >= 0 Then
            ' NZ turns a null Final into Today, so a value equal to Today is treated as having no
            ' end. For example, a null Final becomes Today and shows "No tiene final".
            If VariableGeneral.NZ(dgvGrilla.Rows(linea).Cells("Final").Value, Today) = Today Then
                MsgBox("No tiene final")
            Else
                Dim factElectLineaID As Integer = dgvGrilla.Rows(linea).Cells("FactElectFueraLineaID").Value
                ' Sets fueraLineaID on invoices whose EstadoSiat is null or 3 and whose
                ' FechaEmision lies between the row's Inicio and Final. ArmarFecha turns each date
                ' into SQL text.
                ControlConsumoLib.BD.ConsultaModificar("Facturas", "fueraLineaID=" & factElectLineaID, "(EstadoSiat is null or EstadoSiat=3) and FechaEmision between " & VariableGeneral.ArmarFecha(dgvGrilla.Rows(linea).Cells("inicio").Value) & " and " & VariableGeneral.ArmarFecha(dgvGrilla.Rows(linea).Cells("Final").Value))
            End If

        End If
    End Sub

    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvGrilla.CellMouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Header cells report index -1, so right-clicks on headers are ignored. Otherwise the
            ' clicked cell becomes current, so the menu actions work on that row.
            If (Not e.ColumnIndex = -1) And (Not e.RowIndex = -1) Then
                dgvGrilla.ClearSelection()
                Dim celda As DataGridViewCell = dgvGrilla(e.ColumnIndex, e.RowIndex)
                dgvGrilla.CurrentCell = celda

                celda.Selected = True
                ' The context menu is attached only after the first valid right-click on a cell.
                dgvGrilla.ContextMenuStrip = MiMenu
            End If
        End If

    End Sub

    Private Sub LimpiarCodigosRespuestaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LimpiarCodigosRespuestaToolStripMenuItem.Click
        Dim linea As Integer = dgvGrilla.CurrentRow.Index
        Dim colum As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If linea >= 0 Then
            ' Asks for confirmation because both response codes are erased from the row.
            Dim reset As MsgBoxResult = MsgBox("Guarde primero los codigos, por si los necesita mas adelante, desea proseguir? ", MsgBoxStyle.YesNo, " Reiniciar ")
            If reset = MsgBoxResult.Yes Then
                Dim factElectLineaID As Integer = dgvGrilla.Rows(linea).Cells("FactElectFueraLineaID").Value
                ' No reload follows, so the grid keeps showing the old codes until the next
                ' refresh.
                ControlConsumoLib.BD.ConsultaModificar("FactElectFueraLinea", "CodigoEventoRespuesta=NULL,CodigoRecepcionEvento=NULL", "FactElectFueraLineaID=" & factElectLineaID)
            End If
        End If

    End Sub
End Class
