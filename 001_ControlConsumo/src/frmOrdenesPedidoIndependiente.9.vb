' Prints an order ticket and handles the order grid, payment, discount and notes controls of the
' order form. printTicketComidaRapidaOriente sends one ticket to the account printer reported by
' ctlImpresoras. The ticket has a header with the order number, the pickup name and the packing
' flags, then one row per order line, then the grand total and the waiter. The grid handlers limit
' the quantity and price cells to numeric input. pagandoCon, cboCuentas and the discount button
' store their results in the form fields _pagandoConCuenta and _DescuentoEnFactura, and push the
' discount to ctlVis when it has an ID.
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Linq
Imports Syncfusion.GridHelperClasses.Windows
Imports System.Drawing.Printing
Imports RabbitMQ.Client.Events
Imports RabbitMQ.Client
Imports ControlConsumoLib
Imports System.Management
Imports System.Drawing.Text
Imports System.Drawing
Imports System.ServiceModel
Partial Public Class frmOrdenesPedidoIndependiente
    Inherits System.Windows.Forms.Form

#Region "Impresion"
    Sub printTicketComidaRapidaOriente(dgvPedido As DataTable, aumentoEnCuenta As Boolean, NroOrden As Integer, PersonaQueRecoge As String, paraLlevar As Boolean, NombreMesero As String, lblMesa As String, txtMesa As String, imprimir As Boolean, Total As Double, TodoSeparado As Boolean, SopaEnTaper As Boolean)
        ' Returns before any printer lookup when printing is off, so callers can pass the flag
        ' straight through.
        If Not imprimir Then Exit Sub
        ' The array has two slots, but only slot 0 is filled: the ticket goes to one printer.
        Dim ArryImpresoras(1) As String
        Dim Identificador As String = ""
        Dim Bandera As Integer = 0
        Dim dv As DataView = New DataView(dgvPedido)

        Bandera = 0
        Identificador = ""
        Dim ctlImp As ControlConsumoLib.ctlImpresoras = New ControlConsumoLib.ctlImpresoras()
        'ip de Cuenta:
        If ctlImp.devolverImpresoraCuentaFisico.Length > 0 Then
            ArryImpresoras(0) = ctlImp.devolverImpresoraCuentaFisico
            Identificador = ArryImpresoras(0)
            Bandera = 1
        End If

        ' Bandera stays 0 when ctlImpresoras returns an empty account printer name, so nothing is
        ' printed.
        If Bandera = 0 Then Exit Sub
        Dim Sucesso As Boolean = False
        'Se imprime una orden por cada impresora
        If ArryImpresoras(0).Length > 0 Then
            Dim PrintTick As New PrinterClass(My.Application.Info.DirectoryPath, ArryImpresoras(0), Sucesso, "Welravio Ticket", False)
            ' Sucesso is only true here if the PrinterClass constructor set it; otherwise the user
            ' sees the printer name in the message and no ticket is produced.
            If Not Sucesso Then
                MsgBox("No puedo encontrar la impresora " & ArryImpresoras(0))
            Else
                'TAMANHO DE LETRA
                With PrintTick
                    .AlignCenter()
                    ' NorroVioAlone and GaldeZo use one step smaller fonts than the other styles
                    ' throughout the ticket.
                    If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.NorroVioAlone Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.GaldeZo Then
                        .BigFont()
                    Else
                        .MaxFont()
                    End If
                    .Bold = True
                    Dim sTitulo As String = "Pedido"

                    ' An increase on an existing account is marked in the title so the kitchen can
                    ' tell it apart from a new order.
                    If aumentoEnCuenta Then
                        .WriteLine(sTitulo & " - (Aumento)")
                    Else
                        .WriteLine(sTitulo)
                    End If
                    ' A zero or negative order number skips the whole order line, including the
                    ' takeaway note.
                    If NroOrden > 0 Then
                        .GotoSixth(1)
                        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.NorroVioAlone Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.GaldeZo Then
                            .NormalFont()
                        Else
                            .NormalBiggerFont()
                        End If
                        If paraLlevar Then
                            .WriteChars("Orden: " & NroOrden & " - Para llevar")
                        Else
                            .WriteChars("Orden: " & NroOrden)
                        End If
                        .WriteLine("")
                    End If
                    If PersonaQueRecoge.Length > 0 Then
                        .GotoSixth(1)
                        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.NorroVioAlone Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.GaldeZo Then
                            .NormalBiggerFont()
                        Else
                            .BigFont()
                        End If
                        .WriteChars("Recoge: " & PersonaQueRecoge)
                        .WriteLine("")
                    End If
                    If TodoSeparado Then
                        .AlignCenter()
                        .WriteChars("--- TODO SEPARADO ---")
                        .WriteLine("")
                        .GotoSixth(1)
                    End If
                    If SopaEnTaper Then
                        .AlignCenter()
                        .WriteChars("--- SOPA EN TAPER ---")
                        .WriteLine("")
                        .GotoSixth(1)
                    End If
                    ' The date and time printed here come from the clock at print time, not from
                    ' the order.
                    .GotoSixth(1)
                    .NormalBiggerFont()
                    .WriteLine(Date.Now.ToString)
                    .DrawLine()

                    ' The CANT header starts at 4.1 while the quantity values are written at 4.5
                    ' with two leading spaces, so the values sit under the header text.
                    .NormalBiggerFont()
                    .GotoSixth(1)
                    .WriteChars("CONCEPTO")
                    .GotoSixth(4.1)
                    .WriteChars("CANT")
                    .GotoSixth(5.5)
                    .WriteChars("TOTAL")
                    .WriteLine("")
                    .DrawLine()

                    .NormalFont()
                    With dv
                        Dim cantidades As Integer = 0
                        Dim NumeroGentes As String = ""
                        Dim ContaTxt As Integer = 0
                        Dim TextoCigarra As String = ""
                        ' This font is used only to measure product names against the 155 pixel
                        ' column limit; the printer draws with its own current font.
                        Dim font1 As New Font("FontA1x1", 9)
                        Dim size As Size

                        For j As Integer = 0 To dgvPedido.Rows.Count - 1 Step 1
                            PrintTick.GotoSixth(1)
                            TextoCigarra = ""
                            ContaTxt = 0
                            ' Characters are added one at a time until the measured width passes
                            ' 155 pixels. The character that overflowed is then dropped together
                            ' with the one before it. For example, if the 12th character pushes
                            ' the width past 155, the printed text is the first 10 characters.
                            While ContaTxt < dgvPedido.Rows(j)("Producto").ToString.Length
                                TextoCigarra = TextoCigarra & dgvPedido.Rows(j)("Producto").ToString.Substring(ContaTxt, 1)
                                size = TextRenderer.MeasureText(TextoCigarra, font1)
                                If size.Width > 155 Then
                                    TextoCigarra = TextoCigarra.Substring(0, TextoCigarra.Length - 2)
                                    Exit While
                                Else
                                    ContaTxt = ContaTxt + 1
                                End If
                            End While
                            PrintTick.WriteChars(TextoCigarra.Trim())
                            PrintTick.GotoSixth(4.5)
                            Dim Cantidad As Double = dgvPedido.Rows(j)("Cantidad")
                            ' The format "#0.##" prints whole quantities without decimals and
                            ' others with up to two: 3 prints as "3" and 2.5 as "2.5".
                            PrintTick.WriteChars("  " & Cantidad.ToString("#0.##"))
                            PrintTick.GotoSixth(5.5)
                            ' The Cantidad variable is reused to hold the line total, rounded to
                            ' two decimals.
                            Cantidad = Math.Round(dgvPedido.Rows(j)("Total"), 2)
                            PrintTick.WriteChars(Cantidad.ToString("#0.##"))
                            PrintTick.WriteLine("")
                        Next
                        If cantidades > 0 Then
                            PrintTick.GotoSixth(1)
                            PrintTick.WriteChars(cantidades.ToString)
                            PrintTick.GotoSixth(2)
                            PrintTick.WriteChars(NumeroGentes.ToString)
                            PrintTick.WriteLine("")
                        End If
                        PrintTick.WriteChars("Total: ")
                        PrintTick.GotoSixth(5)
                        ' The order total is rounded to one decimal, then shown with two digits
                        ' after the separator: 45.67 becomes 45.7 and prints as "45.70 Bs.".
                        PrintTick.WriteChars(Math.Round(Convert.ToDouble(Total), 1).ToString("##.#0") & " Bs.")
                        PrintTick.WriteLine("")
                    End With
                    ' Unlike the header, only NorroVioAlone gets the smaller footer font here;
                    ' GaldeZo uses BigFont like the other styles.
                    If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.NorroVioAlone Then
                        .NormalBiggerFont()
                    Else
                        .BigFont()
                    End If
                    .DrawLine()
                    .GotoSixth(1)
                    ' The waiter line appears only when fast-food mode is off.
                    If Not ConfigToptech.configuration.gComidaRapida Then
                        .WriteLine("")
                        .WriteChars("Por: " & NombreMesero)
                    End If
                    ' GaldeZo gets extra feed lines before the cut.
                    If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.GaldeZo Then
                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine(".")
                    Else
                        ' A printed "." closes the last line before CutPaper, and EndDoc then
                        ' finishes the print job.
                        .WriteLine(".")
                    End If
                    .CutPaper()
                    .EndDoc()
                End With
            End If
        End If
    End Sub
#End Region
    Private Sub dgvPedido_KeyUp(sender As Object, e As KeyEventArgs) Handles dgvPedido.KeyUp
        Try
            ' Exceptions are swallowed, so a missing column name simply leaves the key event
            ' unchanged.
            If dgvPedido.CurrentCell Is Nothing = True Then Exit Sub
            If dgvPedido.CurrentCell.ColumnIndex = dgvPedido.Columns.Item("Cantidad").Index Or dgvPedido.CurrentCell.ColumnIndex = dgvPedido.Columns.Item("Precio").Index Then
                If Not IsNumeric(e.KeyCode.ToString) Then
                    e.Handled = True
                Else
                    e.Handled = False
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvPedido.EditingControlShowing
        If dgvPedido.CurrentCell Is Nothing = True Then Exit Sub
        If dgvPedido.CurrentCell.ColumnIndex = dgvPedido.Columns.Item("Cantidad").Index Or dgvPedido.CurrentCell.ColumnIndex = dgvPedido.Columns.Item("Precio").Index Then
            ' DataGridView reuses its editing control, so the handler is removed before it is
            ' added. This keeps CKP attached once, and it is detached when another column is being
            ' edited.
            RemoveHandler e.Control.KeyPress, AddressOf CKP
            AddHandler e.Control.KeyPress, AddressOf CKP
        Else
            RemoveHandler e.Control.KeyPress, AddressOf CKP
        End If
    End Sub
    ''' <summary>
    ''' Filters keystrokes in the quantity and price editors. Digits, commas and backspace pass, a
    ''' period is rewritten as a comma, and every other key is suppressed.
    ''' </summary>
    Private Sub CKP(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case ","c
                ' Era un '.' podemos dejarlo?
            Case "."c
                e.KeyChar = ","c
            Case Chr(Keys.Back)  'Borrar
                ' Se apretó borrar. Dejemos pasar.
            Case Else
                e.Handled = True
        End Select
    End Sub


    Private Sub txtCambio2_MouseClick(sender As Object, e As MouseEventArgs) Handles txtCambio2.MouseClick
        pagandoCon()
    End Sub
    ''' <summary>
    ''' Opens the numeric keypad dialog and fills txtCambio2 with the change due. If the dialog
    ''' reports a card payment, _pagandoConCuenta becomes 3 and the change is 0; otherwise it
    ''' becomes 1.
    ''' </summary>
    Public Sub pagandoCon()
        Dim frmTecladoNumerico As frmPagondoConTecladoNumerico = New frmPagondoConTecladoNumerico
        frmTecladoNumerico.txtCodigo.Text = ""
        frmTecladoNumerico.ShowDialog()
        If frmTecladoNumerico._Contarjeta Then
            _pagandoConCuenta = 3
            txtCambio2.Text = "0"
        Else
            _pagandoConCuenta = 1
            If frmTecladoNumerico.txtCodigo.Text.Length > 0 Then
                If frmTecladoNumerico.rbDolares.Checked Then
                    ' A dollar amount is converted with the exchange rate typed in the dialog
                    ' before the order total is subtracted. For example, 20 × 6.96 − 100 gives
                    ' 39.2.
                    txtCambio2.Text = Math.Round((Convert.ToDouble(frmTecladoNumerico.txtCodigo.Text) * Convert.ToDouble(frmTecladoNumerico.txtTipoCambio.Text)) - Convert.ToDouble(txtTotal.Text), 2).ToString("##.##")
                Else
                    txtCambio2.Text = Math.Round(Convert.ToDouble(frmTecladoNumerico.txtCodigo.Text) - Convert.ToDouble(txtTotal.Text), 2).ToString("##.##")
                End If
            Else
                ' An empty amount in the dialog leaves the change at "0".
                txtCambio2.Text = "0"
            End If
        End If
    End Sub

    Private Sub dgvPedido_Resize(sender As Object, e As EventArgs) Handles dgvPedido.Resize
        If Not dgvPedido.DataSource Is Nothing Then
            ' Producto takes the grid width minus 480 pixels. For example, a 900 pixel wide grid
            ' gives the column 420 pixels.
            dgvPedido.Columns.Item("Producto").Width = dgvPedido.Width - 100 - 100 - 100 - 150 - 30
        End If
    End Sub
    ''' <summary>
    ''' Unlocks the activity, unit and code combos; nothing shown here locks them again.
    ''' </summary>
    Private Sub butEdit_Click(sender As Object, e As EventArgs) Handles butEdit.Click
        cboActividad.Enabled = True
        cboUnidadSIN.Enabled = True
        CboCodigoSIN.Enabled = True
    End Sub

    Private Sub butdelete_Click(sender As Object, e As EventArgs) Handles butdelete.Click
        ' Does nothing when there is no current cell, so the delete button is harmless on an empty
        ' grid.
        If dgvPedido.CurrentCell Is Nothing OrElse dgvPedido.CurrentCell.RowIndex < 0 Then Exit Sub
        dgvPedido.Rows.Remove(dgvPedido.CurrentRow)
    End Sub
    Private Sub cboCuentas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCuentas.SelectedValueChanged
        Try
            ' Any failure to convert the selected value is ignored, and the previous payment
            ' account stays.
            _pagandoConCuenta = cboCuentas.SelectedValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub butDescuento_Click(sender As Object, e As EventArgs) Handles butDescuento.Click
        Dim frmDescuento As String = InputBox("Cuanto descuento?")
        ' Empty input clears the discount both in the field and on ctlVis. Non-numeric input
        ' clears only the field, and ctlVis keeps its earlier discount.
        If frmDescuento.Length > 0 Then
            If IsNumeric(frmDescuento) Then
                _DescuentoEnFactura = frmDescuento
                ' The discount is sent to ctlVis only when it has an ID above zero; otherwise it
                ' is kept only in _DescuentoEnFactura.
                If ctlVis.GetID > 0 Then
                    ctlVis.DescuentoEnFactura(CDbl(frmDescuento))
                End If
                MsgBox("Descuento registrado")
            Else
                _DescuentoEnFactura = 0
                MsgBox("Puso mal el numero")
            End If
        Else
            _DescuentoEnFactura = 0
            If ctlVis.GetID > 0 Then
                ctlVis.DescuentoEnFactura(0)
            End If
        End If
    End Sub

    Private Sub ButtonAdv1_Click(sender As Object, e As EventArgs) Handles ButtonAdv1.Click
        Dim frmObservaciones As frmObservacionesPedido = New frmObservacionesPedido
        ' The dialog starts with the current notes, and whatever it returns in _Observaciones
        ' replaces txtNotas.
        frmObservaciones.txtCodigo.Text = txtNotas.Text
        frmObservaciones.ShowDialog()
        txtNotas.Text = frmObservaciones._Observaciones
        txtNotas.Focus()
    End Sub
End Class
