' Sends the current order of a visit. The form is hidden, then a series of checks can stop the
' send: the account must still be open, the order grid must have rows, and any existing invoice is
' checked. It then saves the observation, validates the lines, reserves an order number and posts
' the lines through MeterAcuenta. Kitchen tickets and account slips are printed according to
' whether the visit is takeaway and which configured style is active. Finally tbPedido is cleared
' and the form closes.
Imports ControlConsumoLib
Imports ConfigRennelor

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Returns False when nothing is posted: the account is no longer open, the grid is empty, an
    ''' invoice blocks the send, the user declines, a product is invalid, or MeterAcuenta fails.
    ''' Returns True once posting succeeds, even if printing later throws.
    ''' </summary>
    Public Function Enviar() As Boolean
        Me.Hide()

        ' When the form was opened from history, the open-table check is skipped.
        If _desdeHistorico = False And ctlVis.estaenMesa() = False Then
            MsgBox("esta cuenta ya no esta vigente, intente de nuevo")
            Me.Close()
            Return False
        End If

        If dgvPedido.Rows.Count > 0 Then
        Else
            Me.Close()
            Return False
        End If

        Dim ctlFac As New ctlFacturas
        Dim tieneFactura As Boolean = False
        Dim nroFactura As Integer = 0
        ' Any positive res means an invoice exists, and res itself is shown as the invoice number
        ' in the message below.
        Dim res As Integer = ctlFac.visitatieneFactura(ctlVis.GetID, tieneFactura, nroFactura)
        If res > 0 Then
            ' Only user type 1 can go on, after confirming, and only when the invoice state is not
            ' 1. Every other combination is refused.
            If ctlFac.getEstado <> 1 And _tipoUsuarioID = 1 Then


                Dim resultado As MsgBoxResult = MsgBox("Esta venta ya se facturo, seguro quiere seguir enviando productos??", MsgBoxStyle.YesNo, "Venta")
                If resultado <> MsgBoxResult.Yes Then
                    Return False
                End If

            Else
                MsgBox("Esta cuenta ya tiene una factura con el nro " & res & ", debe anular esa factura primero si desea hacer cambios en la cuenta")
                Return False

            End If

        End If
        If gConCantidadPersonas Then
            If txtObservaciones.Text <> "" Then
                ctlVis.ModificarObservacion("")
            Else
                If IsNumeric(txtObservaciones.Text) Then
                    ctlVis.ModificarObservacion(txtObservaciones.Text)
                Else
                    ctlVis.ModificarObservacion(txtObservaciones.Text)
                End If
            End If
        Else
            ' With gConCantidadPersonas off, the observation is stored exactly as typed.
            ctlVis.ModificarObservacion(txtObservaciones.Text)
        End If

        ' esExtra stays False when the detail grid is empty or holds a single row with productoID
        ' 1. For example, one row with productoID 1 gives False, while two rows of any kind give
        ' True. The value is passed to every printComandas call and also gates the "ORDEN" print
        ' for style 208.
        Dim esExtra As Boolean = False
        If dgvDetalle.Rows.Count > 0 Then
            If dgvDetalle.Rows(0).Cells.Item("productoID").Value = 1 And dgvDetalle.Rows.Count = 1 Then
                esExtra = False
            Else
                esExtra = True
            End If
        End If

        If configuration.gStyleBoliches1 = configuration.styleBolichesId.ZenreNor Then
            ' The loop stops at RowCount - 2, so the last grid row is not checked. An ID that is
            ' null makes NZ return -1, which aborts the send.
            For i As Integer = 0 To dgvPedido.RowCount - 2
                If NZ(dgvPedido.Rows(i).Cells.Item("ID").Value, -1) = -1 Then
                    MsgBox("seleccione correctamente el producto")
                    Return False
                End If
            Next
        End If
        'validar el precio

        For i As Integer = 0 To dgvPedido.RowCount - 1
            ' Raises PrecioOri up to Precio when it is lower, and a null on either side counts as
            ' -1. For example, PrecioOri null and Precio 15 gives -1 < 15, so PrecioOri becomes
            ' 15. A null Precio never triggers a change, because -1 < -1 is false.
            If NZ(dgvPedido.Rows(i).Cells.Item("PrecioOri").Value, -1) < NZ(dgvPedido.Rows(i).Cells.Item("Precio").Value, -1) Then
                dgvPedido.Rows(i).Cells.Item("PrecioOri").Value = NZ(dgvPedido.Rows(i).Cells.Item("Precio").Value, 0)
            End If
        Next
        Dim ctl As New ctlConfiguraciones
        ' The stored counter is advanced before posting, so this number stays used even when
        ' MeterAcuenta returns False.
        _nroOrden = ctl.devolverNroOrden()
        ctl.GuardarNroOrden(_nroOrden + 1)
        If MeterAcuenta(False, 0) = False Then Return False


        Try
            Dim imprimioCocina As Boolean = False
            ' Takeaway visits print with the address taken from the clsParaLLevar record.
            If ctlVis.GetParaLlevarID > 0 Then
                'siempre el pedido de letras van a la funcion de imprimir ticket
                Dim ctlParaLlevar1 As New ctlParaLLevar
                ctlParaLlevar1.SetParaLlevarID(ctlVis.GetParaLlevarID)
                Dim padroncito1 As clsParaLLevar = ctlParaLlevar1.LlenarClase
                Dim tbOrden As DataTable
                ' For styles 176 and 199 the ticket lists the full visit order read from ctlDet,
                ' instead of the grid's DataSource.
                If configuration.gStyleBoliches1 = 176 Or configuration.gStyleBoliches1 = 199 Then
                    tbOrden = ctlDet.ToReturnPedidoCompleto(ctlVis.GetID)
                Else
                    tbOrden = dgvPedido.DataSource
                End If
                If ImprimiendoComandas.printComandas(tbOrden, esExtra, _nroOrden, txtPedidoNombre.Text, True, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID, padroncito1._Direccion, "") Then imprimioCocina = True
                ' The extra account slip prints only when a physical account printer is
                ' configured.
                If ctl.devolverDobleCuenta Then
                    'imprimir la cuenta tambien para controlar
                    Dim ctlImp As New ctlImpresoras
                    If ctlImp.devolverImpresoraCuentaFisico.Length > 0 Then
                        If configuration.gStyleBoliches1 = 213 Then
                            ' For style 213 a failure here is only logged, so the remaining prints
                            ' still run.
                            Try
                                printCuenta(False, "CUENTA", _nroOrden, "", "Cocina")
                            Catch ex As Exception
                                Dim errorMessage = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} - Error en {System.Reflection.MethodBase.GetCurrentMethod().Name}: {ex.Message} | StackTrace: {ex.StackTrace}"
                                System.IO.File.AppendAllText("error.log", errorMessage & vbCrLf)


                            End Try

                        Else
                            printCuenta(False, "CUENTA", _nroOrden, "", "")
                        End If

                    End If
                End If
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.WelsaVik Or configuration.gStyleBoliches1 = 294 Then
                    'agregamos tambien otra impresion de comanda
                    Dim tbPedido_Copia As DataTable = dgvPedido.DataSource
                    If ImprimiendoComandas.printComandas(tbPedido_Copia, esExtra, _nroOrden, txtPedidoNombre.Text, True, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID, padroncito1._Direccion, "") Then imprimioCocina = True

                End If
                ' The listed styles, or a table text starting with "MESA" in any case, print no
                ' account here. Style 261 prints the Android total, and every other style prints a
                ' "CUENTA" slip.
                If configuration.gStyleBoliches1 = 362 Or configuration.gStyleBoliches1 = 340 Or configuration.gStyleBoliches1 = 483 Or configuration.gStyleBoliches1 = 560 Or configuration.gStyleBoliches1 = 388 Or configuration.gStyleBoliches1 = 531 Or configuration.gStyleBoliches1 = 548 Or txtMesa.Text.ToUpper.StartsWith("MESA") Then
                ElseIf configuration.gStyleBoliches1 = 261 Then
                    Dim ctlDet As New ctlDetalleCuenta
                    Dim tbMenu As DataTable = ctlDet.ToReturnDeudaFaltanteFromVisitaParaAndroid(ctlVis.GetID, True)
                    ImprimiendoComandas.printCuentaTotalAndroid(tbMenu, txtPedidoNombre.Text, ctlMesero1.devolverNombre, True, _nroOrden, True, ctlVis.GetID, ctlVis.GetParaLlevarID, 0, "", Now)

                Else
                    printCuenta(False, "CUENTA", _nroOrden, "", "")
                End If

            Else
                ' For visits that are not takeaway, style 230 prints nothing at all.
                If configuration.gStyleBoliches1 <> 230 Then
                    Dim tbPedido_Copia As DataTable = dgvPedido.DataSource
                    If ImprimiendoComandas.printComandas(tbPedido_Copia, esExtra, _nroOrden, "", False, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, chbImprimir.Checked, ctlVis.GetID, "", "") Then imprimioCocina = True
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.PelneMex Then
                        ' enMesa is the inverse of chbEnMesa.
                        Dim enMesa As Boolean = True
                        If chbEnMesa.Checked = True Then
                            enMesa = False
                        End If

                        ImprimiendoComandas.printTicketComidaRapida(dgvPedido.DataSource, False, _nroOrden, "", enMesa, ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text, chbImprimir.Checked, txtMontoPedido.Text, False, chbSopaEnTaper.Checked, False, ctlVis.GetID)
                    End If

                    If configuration.gStyleBoliches1 = 208 And esExtra = False Then
                        printCuenta(False, "ORDEN", _nroOrden, "", "")
                    End If
                End If

            End If
            ' Clearing happens only when every print above finished without throwing.
            If tbPedido.Rows.Count > 0 Then
                tbPedido.Rows.Clear()
            End If
        Catch ex As Exception

            ' A printing exception is written to error.log with a timestamp and the method name,
            ' then shown to the user. The form still closes and returns True, because the lines
            ' were already posted.
            Dim errorMessage = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} - Error en {System.Reflection.MethodBase.GetCurrentMethod().Name}: {ex.Message} | StackTrace: {ex.StackTrace}"
            System.IO.File.AppendAllText("error.log", errorMessage & vbCrLf)

            MsgBox(ex.Message)
        End Try
        Me.Close()
        Return True

    End Function

End Class
