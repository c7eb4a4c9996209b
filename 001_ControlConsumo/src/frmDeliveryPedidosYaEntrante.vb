' Shows an incoming delivery order so the operator can accept or reject it. cargar must run first:
' it filters the reject reasons by the order's logistics and pickup flags, fills the reason combo,
' and writes the item list and customer summary into two text boxes. Accepting clears _rechazoId,
' may print a ticket built from those two text boxes, and closes with OK. Rejecting stores the
' chosen reason's Id in _rechazoId and closes with Cancel, so DialogResult and _rechazoId together
' carry the outcome.
Imports ControlConsumoLib
Imports EstiloRefactor = ConfigRennelor.configuration.styleBolichesId
Public Class frmDeliveryPedidosYaEntrante
    ''' <summary>
    ''' Holds 0 after an accept and the selected reject message Id after a reject.
    ''' </summary>
    Public _rechazoId As Integer

    Private _order1 As ReceptionSdk.Models.Order

    Private deliveryTimes As IList(Of ReceptionSdk.Models.DeliveryTime)

    Public _descripcion As String = ""

    Public Sub cargar(order1 As ReceptionSdk.Models.Order, SavedRejectMessages As IList(Of ReceptionSdk.Models.RejectMessage), delTime As IList(Of ReceptionSdk.Models.DeliveryTime))
        _order1 = order1
        deliveryTimes = delTime

        ' Copies the passed list so that the RemoveAll calls below do not change the caller's
        ' collection.
        Dim rejectMessages = New List(Of ReceptionSdk.Models.RejectMessage)(SavedRejectMessages)

        ' When both Logistics and Pickup are true, the two filters combine, so only messages
        ' flagged for both remain.
        If (order1.Logistics) Then
            rejectMessages.RemoveAll(Function(rm) rm.ForLogistics = False)
        End If

        If (order1.Pickup) Then
            rejectMessages.RemoveAll(Function(rm) rm.ForPickup = False)
        End If

        ' Col1 carries the message Id and Col2 its Spanish description; these become the combo's
        ' rows.
        Dim dt As DataTable = New DataTable()
        Dim dc As DataColumn = New DataColumn()
        dc.DataType = Type.GetType("System.Int32")
        dc.ColumnName = "Col1"
        dt.Columns.Add(dc)
        dc = New DataColumn()
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Col2"
        dt.Columns.Add(dc)

        Dim row As DataRow
        For Each rm As ReceptionSdk.Models.RejectMessage In rejectMessages
            row = dt.NewRow()
            row(0) = rm.Id
            row(1) = rm.DescriptionES
            dt.Rows.Add(row)
            row = Nothing

        Next

        PropiedadesGenerales.RellenarComboBox(cboRechazos, dt, True, "")

        Dim detailsText As String = ""
        Dim retirar As Boolean = False
        'Recorrel det para rellenar los productos
        For Each det As ReceptionSdk.Models.Detail In order1.Details
            ' Unit price is derived from the line total, e.g. Total 30 with Quantity 2 gives 15.
            ' Str prefixes positive numbers with a space, so the text shows " 15".
            Dim cantidad = det.Total / det.Quantity
            detailsText = detailsText & det.Quantity & "x  " & det.Product.Name & " - " & Str(cantidad) & vbNewLine
            For Each OpcionGrupo As ReceptionSdk.Models.OrderOptionGroup In det.OptionGroups
                For Each Opcion As ReceptionSdk.Models.OrderOption In OpcionGrupo.Options
                    ' The "Extra(...)" suffix is appended only for options with a positive Amount.
                    detailsText = detailsText & "   - " & Opcion.Quantity & "  " & Opcion.Name & If(Opcion.Amount > 0, " - Extra(" & Str(Opcion.Amount) & ")", "") & vbNewLine
                Next
            Next

            ' A note line is added only when the NZ result is non-empty; every detail ends with a
            ' separator line.
            Dim notadet As String = VariableGeneral.NZ(det.Notes, "")
            If notadet Is Nothing Then
            Else
                If (notadet.Length > 0) Then
                    detailsText = detailsText & "    * " & det.Notes & vbNewLine
                End If
            End If
            detailsText = detailsText & "--------------------------------------" & vbNewLine
        Next

        txtPedido.Text = detailsText

        'Armar el texto del cliente, incluyendo el descuento
        Dim userName As String = order1.User.Name & " " & order1.User.LastName
        Dim userPhone As String = order1.Address.Phone
        Dim userNit As String = VariableGeneral.NZ(order1.User.Company.Document, "")
        Dim userFactura As String = VariableGeneral.NZ(order1.User.Company.Name, "")
        ' Only the vertical style shows the full customer, billing, payment and totals block;
        ' other styles show just the name and phone.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Vertical Then

            Dim descuentoPY As Double = 0.0
            For Each descuento In order1.Discounts
                descuentoPY = descuentoPY + descuento.Amount
            Next

            ' Payment.Total is treated as the amount after discounts, so the order subtotal adds
            ' the discounts back. For example, Total 85 with discounts 10 and 5 prints Pedido 100,
            ' Descuento -15 and TOTAL 85.
            Dim totalPagar As Double = order1.Payment.Total
            Dim pagoPY As String = order1.Payment.Method

            txtCliente.Text = "Nombre: " & userName & vbNewLine & "Telf: " & userPhone & vbNewLine _
                              & "Nit: " & userNit & vbNewLine & "Factura: " & userFactura & vbNewLine _
                              & "Entrega: " & VariableGeneral.ArmarFechaMysql(order1.DeliveryDate) & _
                              vbNewLine & "Obs: " & order1.Notes & vbNewLine & "Pagar: " & pagoPY & vbNewLine _
                              & "Pedido        : " & totalPagar + descuentoPY & vbNewLine _
                              & "Descuento  : " & If(descuentoPY > 0.0, "-" & descuentoPY, "0") & vbNewLine _
                              & "TOTAL         : " & totalPagar & vbNewLine _
                              & "Nro Orden: " & order1.Id
        Else
            txtCliente.Text = userName & vbNewLine & userPhone
        End If

    End Sub

    Public Function RestaurantSelectedTime() As ReceptionSdk.Models.DeliveryTime
        ' Returns the second entry (index 1), so deliveryTimes must hold at least two items.
        Return deliveryTimes.Item(1)
    End Function

    Private Sub ButAceptar_Click_1(sender As Object, e As EventArgs) Handles butAceptar.Click
        _rechazoId = 0
        ' Accept is refused for any entry past index 0, so only index 0 (or no selection) counts
        ' as "no rejection chosen".
        If Me.cboRechazos.SelectedIndex >= 1 Then
            MsgBox("No puede aceptar si tiene seleccionada una opcion de rechazo")
            Exit Sub
        End If

        ' Reads the ImprimirTicket flag for the current configuration and expects at least one
        ' matching row.
        If CBool(BD.ConsultaVer("ImprimirTicket", "CredencialesPedidosYa", "ConfiguracionID=" & VariableGeneral.gConfiguracionID).Rows(0).Item(0)) Then
            Dim impresoras As New ControlConsumoLib.ctlImpresoras
            Dim error_ As Boolean = False
            Dim nombreImpresora As String
            ' Falls back to the invoice printer when no account printer name is returned.
            nombreImpresora = impresoras.devolverImpresoraCuentaFisico
            If nombreImpresora = "" Then
                nombreImpresora = impresoras.DevolverImprimirFacturaFisico
            End If
            If nombreImpresora <> "" Then
                Dim Printer As New PrinterClass(My.Application.Info.DirectoryPath, nombreImpresora, error_, "WelravioPedidosYA", False)
                ' The ticket is written only when the constructor leaves error_ set to True.
                If error_ Then
                    ' The header carries the uppercased _descripcion only when it contains one of
                    ' the two listed substrings.
                    If (_descripcion.Contains("valvavex") Or _descripcion.Contains("privonia")) Then
                        Printer.WriteLine("PEDIDOS YA - " & _descripcion.ToUpper)
                    Else
                        Printer.WriteLine("PEDIDOS YA")
                    End If
                    Printer.AlignLeft()
                    Printer.WriteLine(txtCliente.Text)
                    Printer.WriteLine("")
                    Printer.DrawLine()

                    ' The ticket repeats the customer and order text exactly as cargar laid it
                    ' out.
                    Printer.WriteLine(vbNewLine & txtPedido.Text)
                    Printer.WriteLine("")
                    Printer.DrawLine()
                    Printer.CutPaper()
                    Printer.EndDoc()
                End If
            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButRechazar_Click_1(sender As Object, e As EventArgs) Handles butRechazar.Click
        ' The Nothing check must come before the comparison with 0; a value of 0 is also treated
        ' as no reason selected.
        If cboRechazos.SelectedValue Is Nothing Then
            MsgBox("Seleccione una razon de rechazo")
            Exit Sub
        End If

        If cboRechazos.SelectedValue = 0 Then
            MsgBox("Seleccione una razon de rechazo")
            Exit Sub
        End If

        _rechazoId = cboRechazos.SelectedValue

        'cancelar
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cboRechazos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRechazos.SelectedIndexChanged
        ' Accept stays disabled while the combo has no selected value.
        If cboRechazos.SelectedValue Is Nothing Then
            butAceptar.Enabled = False
        Else
            butAceptar.Enabled = True
        End If
    End Sub


    Private Sub frmDeliveryPedidosYaEntrante_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Applies the shared background colour on load.
        BackColor = PropiedadesGenerales.ColorFondo
    End Sub
End Class
