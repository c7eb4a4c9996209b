' Prints a customer bill ticket and starts invoicing for the current visit. printCuenta1 lays out
' a ticket on the configured bill printer through PrinterClass: header, item lines, total,
' customer or blank invoice fields, and footer, with many branches keyed on gStyleBoliches1.
' butFactura_Click checks that a table is set and defaults the change amount, then calls
' imprimirFactura. imprimirFactura may save pending dgvPedido lines to the visit, offers to void
' an existing invoice, and then either opens frmFacturacion1 with the amount owed or falls back to
' printCuenta1. All of them share the visit and detail controllers (ctlVis, ctlDet, ctlMes) and
' the dgvTotal, dgvDetalle and dgvPedido grids.
Imports System.Data.SqlClient
Imports ControlConsumoLib
Imports System.ComponentModel
Imports ConfigRennelor.configuration

Partial Public Class frmOrdenesPedidoExpress
	Inherits Syncfusion.Windows.Forms.MetroForm

	Public Sub printCuenta1()
		Dim clsImp As New ctlImpresoras
		' An empty printer name means no bill printer is set up, so the method returns without
		' printing and without any message.
		If (clsImp.devolverImpresoraCuentaFisico.Length = 0) Then Exit Sub
		Dim nFile As Boolean = False
		' nFile is read right after construction as the printer-found flag; when it stays False
		' only a message box is shown and nothing is printed.
		Dim myPrinter As New PrinterClass(Application.StartupPath, clsImp.devolverImpresoraCuentaFisico, nFile, "Welravio Cuenta", False)
		If (nFile = False) Then
			MsgBox("No puedo encontrar la impresora " & clsImp.devolverImpresoraCuentaFisico)
		Else
			With myPrinter
				'define toda los parametros de impresion

				.BigFont()
				.Bold = True
				' Header by style: styles 9 and 139 print a fixed name line, style 107 always
				' prints the logo, and any other style prints the logo unless gComidaRapida is
				' set.
				If (gStyleBoliches1 = 9) Then
					.GotoSixth(2)
					.WriteLine("CASA EJEMPLO")
					.FeedPaper(1)
				ElseIf (gStyleBoliches1 = 139) Then
					.GotoSixth(2)
					.WriteLine("LA ESQUINA DEMO")
					.FeedPaper(1)
				ElseIf (gStyleBoliches1 = 107) Then
					.PrintLogo()
				Else
					If (gComidaRapida = False) Then
						.PrintLogo()
					End If

				End If
				' Style 150 adds a centered pickup/take-away line from chbRecoge and, when txtObs
				' is not empty, a left-aligned "Persona" line, then restores centered normal font
				' for the title.
				If (gStyleBoliches1 = 150) Then
					.AlignCenter()
					.NormalFont()
					Dim recoge = If(chbRecoge.Checked, "  ENTREGAR", "PARA LLEVAR")
					.WriteLine(recoge)
					If (txtObs.Text <> "") Then
						.AlignLeft()
						.NormalBiggerFont()
						.WriteLine("Persona : " & txtObs.Text)
						.AlignCenter()
						.NormalFont()
						.FeedPaper(1)
					End If
				End If
				.AlignCenter()
				.GotoSixth(2)
				.UnderlineOn()
				.WriteLine("CUENTA")
				.AlignLeft()
				.UnderlineOff()

				.GotoSixth(1)
				.NormalFont()

				.WriteChars("")
				.WriteLine("Fecha:" & Date.Now.ToString)
				.NormalBiggerFont()
				.WriteChars("")
				' Styles 139 and 150 pair the label with lblMesero's text; the others pair it with
				' the table entered in txtMesa.
				If (gStyleBoliches1 = 139 Or gStyleBoliches1 = 150) Then
					.WriteLine(lblMesa.Text & ":" & lblMesero.Text)
				Else
					.WriteLine(lblMesa.Text & ":" & txtMesa.Text)

				End If
				If (gStyleBoliches1 <> 107) Then
					.NormalFont()
					.Bold = True
					.DrawLine()
					.FeedPaper(2)
				End If

				' Column stops for the heading are sixths 1, 4 and 5; item rows use 4.5 and 5.5 so
				' quantity and amount sit under the middle of their headings.
				.GotoSixth(1)
				.WriteChars("Descripcion")
				.GotoSixth(4)
				.WriteChars("Cant.")
				.GotoSixth(5)
				.WriteChars("Total")
				.Bold = False
				.WriteLine("")
				.DrawLine()
				.NormalFont()

				Dim Total As Double = 0
				' Style 150 reloads dgvDetalle from the visit's detail and prints those rows; any
				' other style prints the rows already in dgvTotal. The two loops format rows the
				' same way.
				If (gStyleBoliches1 = 150) Then

					dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
					For i = 0 To dgvDetalle.Rows.Count - 1
						.GotoSixth(1)
						Dim prod = ""
						Dim fnt As Font = New Font("FontA1x1", 9)
						Dim sze As Size
						' Builds the product name one character at a time and measures it in a 9pt
						' font; once it passes 155 pixels the last two characters are dropped and
						' the loop stops. Example: if adding the 20th character reaches 158 px,
						' the printed name keeps 18 characters. Names that never pass 155 px print
						' in full.
						For ii = 0 To dgvDetalle.Rows(i).Cells("Producto").Value.ToString.Length - 1
							prod = prod & dgvDetalle.Rows(i).Cells("Producto").Value.ToString.Substring(ii, 1)
							sze = TextRenderer.MeasureText(prod, fnt)
							If (sze.Width > 155) Then
								prod = prod.Substring(0, prod.Length - 2)
								Exit For
							End If
						Next

						.WriteChars(prod)
						.GotoSixth(4.5)
						.WriteChars(dgvDetalle.Rows(i).Cells("Cantidad").Value.ToString)
						.GotoSixth(5.5)
						' Rows with ProductoId 1 are rounded to whole units both on paper and in
						' Total. Other rows print to one decimal, but Total takes the unrounded
						' value. Example: 12.46 prints as 12.5 and adds 12.46, while a ProductoId
						' 1 row of 9.6 prints and adds 10.
						If (dgvDetalle.Rows(i).Cells("ProductoId").Value = 1) Then
							.WriteChars(Math.Round(dgvDetalle.Rows(i).Cells("Debe").Value, 0))
							Total += Math.Round(dgvDetalle.Rows(i).Cells("Debe").Value, 0)
						Else
							.WriteChars(Math.Round(dgvDetalle.Rows(i).Cells("Debe").Value, 1).ToString)
							Total += dgvDetalle.Rows(i).Cells("Debe").Value
						End If

						.WriteLine("")


					Next

				Else
					' Sorting by ProductoID descending puts ProductoId 1 rows after every higher
					' product ID on the ticket.
					dgvTotal.Sort(dgvTotal.Columns("ProductoID"), ListSortDirection.Descending)
					For i = 0 To dgvTotal.Rows.Count - 1
						.GotoSixth(1)
						Dim prod = ""
						Dim fnt As Font = New Font("FontA1x1", 9)
						Dim sze As Size
						For ii = 0 To dgvTotal.Rows(i).Cells("Producto").Value.ToString.Length - 1
							prod = prod & dgvTotal.Rows(i).Cells("Producto").Value.ToString.Substring(ii, 1)
							sze = TextRenderer.MeasureText(prod, fnt)
							If (sze.Width > 155) Then
								prod = prod.Substring(0, prod.Length - 2)
								Exit For
							End If
						Next

						.WriteChars(prod)
						.GotoSixth(4.5)
						.WriteChars(dgvTotal.Rows(i).Cells("Cantidad").Value.ToString)
						.GotoSixth(5.5)
						If (dgvTotal.Rows(i).Cells("ProductoId").Value = 1) Then
							.WriteChars(Math.Round(dgvTotal.Rows(i).Cells("Debe").Value, 0))
							Total += Math.Round(dgvTotal.Rows(i).Cells("Debe").Value, 0)
						Else
							.WriteChars(Math.Round(dgvTotal.Rows(i).Cells("Debe").Value, 1).ToString)
							Total += dgvTotal.Rows(i).Cells("Debe").Value
						End If

						.WriteLine("")

					Next
				End If
				.NormalBiggerFont()
				.DrawLine()
				.GotoSixth(1)
				.WriteChars("Total ")
				.GotoSixth(5)
				' The grand total is rounded to one decimal only here, after the per-row rounding
				' above.
				.WriteChars(Math.Round(Total, 1).ToString & " Bs.")
				.WriteLine("")
				If (gStyleBoliches1 <> 107) Then
					.WriteLine("")
				End If

				If (gStyleBoliches1 = 107) Then
					.NormalFont()
					.WriteChars("Cuenta: " & ctlVis.GetID)
					.WriteLine("")
					.WriteLine("")

				End If
				' Style 18 warns that service is not included when the 10 percent checkbox is
				' unchecked.
				If (gStyleBoliches1 = 18) Then
					If (chb10Porcent.Checked = False) Then
						.NormalBigFont()
						.WriteChars("EL SERVICIO NO ESTA INCLUIDO ")
						.WriteLine("")
						.WriteLine("")
					End If
				End If

				.NormalFont()
				If (gStyleBoliches1 <> 107 And gStyleBoliches1 <> 150) Then
					.WriteLine("")
					.WriteLine("")
					.WriteLine("Mozo: " & txtMesero.Text)
					.WriteLine("")
					.WriteLine("")
					.GotoSixth(1)
				End If
				If (gStyleBoliches1 <> 107) Then
					.WriteChars("Gracias por su preferencia!")
					.FeedPaper(3)
				End If
				' A take-away visit loads its customer through ctlParaLLevar. With a NIT, the
				' stored name and NIT are printed. Without one, the same blank invoice fields as a
				' table visit are printed when the configuration asks for invoice data.
				If (ctlVis.GetParaLlevarID > 0) Then
					Dim clsPara As New ctlParaLLevar
					clsPara.SetParaLlevarID(ctlVis.GetParaLlevarID)
					Dim clsCliente As clsParaLLevar = clsPara.LlenarClase
					If (clsCliente._NIT.Length > 0) Then
						.WriteChars("Nombre: " & clsCliente._NombreFactura)
						.WriteLine("")
						.WriteChars("NIT: " & clsCliente._NIT)
						.WriteLine("")
					Else
						Dim clsConfig As New ctlConfiguraciones
						Dim ImprimirDatosFactura As Boolean = clsConfig.devolverImprimirdatosFactura
						If (ImprimirDatosFactura = True) Then
							' Billing type 2 adds a document-type checklist and an email field to
							' the blank name and NIT lines.
							If (gTipoFacturacion = 2) Then
								.WriteLine("")
								.WriteChars("Nombre ...............................................")
								.FeedPaper(2)
								.WriteLine("")
								.WriteChars("NIT .....................................................")
								.WriteLine("")
								.WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")
								.WriteLine("")
								.FeedPaper(1)
								.WriteLine("")
								.WriteChars("Email .....................................................")
								.WriteLine("")
							Else
								.WriteLine("")
								.WriteChars("Nombre ...............................................")
								.FeedPaper(2)
								.WriteLine("")
								.WriteChars("NIT .....................................................")
								.WriteLine("")
							End If

						End If

					End If
					If (clsCliente._Direccion.Length > 0) Then
						Dim direccion = clsCliente._Direccion
						Dim encabezado = "Dir.: "
						' The address is printed in 40-character slices, and only the first slice
						' carries the "Dir.: " prefix. Example: a 95-character address prints as
						' 40, 40 and 15 characters.
						While (direccion.Length > 0)
							If (direccion.Length < 40) Then
								.WriteChars(encabezado & direccion)
								.WriteLine("")
								direccion = direccion.Remove(0, direccion.Length)
							Else
								.WriteChars(encabezado & direccion.Substring(0, 40))
								.WriteLine("")
								direccion = direccion.Remove(0, 40)
							End If
							encabezado = ""
						End While
					End If
					If (clsCliente._Telefono.Length > 0) Then
						.WriteChars("Telf.: " & clsCliente._Telefono)
						.WriteLine("")
					End If
				Else
					Dim clsConfig As New ctlConfiguraciones
					Dim ImprimirDatosFactura As Boolean = clsConfig.devolverImprimirdatosFactura
					If (ImprimirDatosFactura = True) Then
						If (gTipoFacturacion = 2) Then
							.WriteLine("")
							.WriteChars("Nombre ...............................................")
							.FeedPaper(2)
							.WriteLine("")
							.WriteChars("NIT .....................................................")
							.WriteLine("")
							.WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")
							.WriteLine("")
							.FeedPaper(1)
							.WriteLine("")
							.WriteChars("Email .....................................................")
							.WriteLine("")
						Else
							.WriteLine("")
							.WriteChars("Nombre ...............................................")
							.FeedPaper(2)
							.WriteLine("")
							.WriteChars("NIT .....................................................")
							.WriteLine("")
						End If

					End If

				End If
				If (gStyleBoliches1 = 107) Then
					.FeedPaper(1)
				Else
					.FeedPaper(2)
				End If
				' Footer text depends on gPeluqueria first, then gGimnasio, otherwise the default
				' system name.
				.smallFont()
				If (gPeluqueria = True) Then
					.WriteChars("Sistema Beautytech by Rennelor")
				ElseIf (gGimnasio = True) Then
					.WriteChars("Sistema Gymtech by Rennelor")
				Else
					.WriteChars("Sistema Welravio by Rennelor")
				End If
				Dim numFin As Integer = 0

				' When dgvTotal has 15 or fewer rows, the paper feeds 5 lines before the cut,
				' since numFin ends at 5 whatever the row count. Longer bills get no extra feed.
				If (dgvTotal.Rows.Count > 15) Then

				Else
					numFin = (25 - dgvTotal.Rows.Count)
					numFin = 5

					.FeedPaper(numFin)
				End If

				' A tiny dot is printed before CutPaper, and EndDoc comes last to finish the print
				' job.
				.tinnyFont()
				.WriteChars(".")

				.CutPaper()
				.EndDoc()
			End With
		End If


	End Sub
	Private Sub butFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFactura.Click
		' A Tag of 0 means no table was chosen, so the bill is reset and focus returns to the
		' table box.
		If (txtMesa.Tag = 0) Then
			MsgBox("Seleccione la mesa")
			reiniciarCuenta()
			txtMesa.Focus()
			Exit Sub
		End If
		' An empty change box becomes "0" so that CDbl below gets a number instead of an empty
		' string.
		If (txtCambio.Text.Length = 0) Then
			txtCambio.Text = "0"
		End If
		Dim UserCancel As Boolean = False
		imprimirFactura(CDbl(txtCambio.Text), UserCancel)
	End Sub
	Public Sub imprimirFactura(ByVal cambioCuenta As Double, ByRef UserCancel As Boolean)
		Dim conDetalle As Boolean = False

		Dim sumDebe As Double = 0
		Dim NroCopias As Integer
		' On Yes, the stored order number is read and saved incremented, and that read value goes
		' to Save1 as NroCopias for every line with a positive quantity. Each line's amount is
		' Cantidad × Precio; for example, 3 × 4.5 gives 13.5.
		If (dgvPedido.RowCount > 0) Then
			Dim msg As MsgBoxResult = MsgBox("Hay productos seleccionados, desea agregarlos a la cuenta?", MsgBoxStyle.YesNo, " Nuevo items ")
			If (msg = vbYes) Then
				Dim clsCon As New ctlConfiguraciones
				NroCopias = clsCon.devolverNroOrden
				clsCon.GuardarNroOrden(NroCopias + 1)

				For i = 0 To dgvPedido.RowCount - 1
					If (dgvPedido.Rows(i).Cells("Cantidad").Value > 0) Then
						ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
						ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value, Now, ctlVis.GetID, dgvPedido.Rows(i).Cells("ProductoID").Value, dgvPedido.Rows(i).Cells("Precio").Value, 0, dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value, False, ctlMese.GetMeseroID, CBool(dgvPedido.Rows(i).Cells("ManejarStock").Value), dgvPedido.Rows(i).Cells("ProductosCombo").Value, False, _pagandoConCuenta, _meseroIDlogged, NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""), cboCliente.SelectedValue, conDetalle, 0, NroCopias, 0, dgvPedido.Rows(i).Cells("AlmacenID").Value, (ctlVis.GetParaLlevarID > 0), 0, _NroTarjeta)

					End If
				Next
				' Each pass removes the row at the current cell, and the loop runs once per row
				' that the grid held at the start.
				For i = dgvPedido.RowCount - 1 To 0 Step -1
					dgvPedido.Rows.RemoveAt(dgvPedido.CurrentCell.RowIndex)
				Next
				' Service is recalculated before the debt is reloaded, so the reloaded rows and
				' txtMontoPedido include it.
				ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)

				dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
				dgvTotal.Columns("ProductoID").Visible = False
				Dim Total As Double = 0
				For i = 0 To dgvTotal.Rows.Count - 1

					Total = Total + dgvTotal.Rows(i).Cells("Debe").Value

				Next

				txtMontoPedido.Text = Total
			End If
		End If
		Dim clsFac As New ctlFacturas
		Dim pdoHasta As Boolean = False
		Dim hastaAsiento As Integer
		' A positive return is the existing invoice number. pdoHasta and hastaAsiento come back
		' through ByRef and are passed on to AnularFactura1. Declining the prompt (No is the
		' default button) leaves without invoicing.
		Dim yaHay As Integer = clsFac.visitatieneFactura(ctlVis.GetID, pdoHasta, hastaAsiento)
		If (yaHay > 0) Then
			Dim msg As MsgBoxResult = MsgBox("Esta cuenta ya tiene una factura con el nro " & yaHay & ", desea anularla y crear una nueva?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, " con factura ")
			If (msg = vbYes) Then
				Dim clsAnu As New clsAnularFacturas
				Call clsAnu.AnularFactura1(clsFac.GetFacturaID, True, Now, True, _meseroIDlogged, "Esta cuenta tiene una nueva factura", pdoHasta, 0, hastaAsiento)
			Else
				Exit Sub
			End If
		End If
		' Runs only when the visit has detail rows and the table ID is not 1. Lines still pending
		' in dgvPedido are saved with NroCopias, which stays 0 when the first prompt was not
		' answered Yes.
		If (dgvDetalle.RowCount > 0 And ctlMes.GetID <> 1) Then
			Dim sumsAgregado As Double
			For i = 0 To dgvPedido.RowCount - 1
				If (dgvPedido.Rows(i).Cells("Cantidad").Value > 0) Then
					ctlDet.SetID(dgvPedido.Rows(i).Cells("ID").Value)
					ctlDet.Save1(dgvPedido.Rows(i).Cells("Cantidad").Value, Now, ctlVis.GetID, dgvPedido.Rows(i).Cells("ProductoID").Value, dgvPedido.Rows(i).Cells("Precio").Value, 0, dgvPedido.Rows(i).Cells("Cantidad").Value * dgvPedido.Rows(i).Cells("Precio").Value, False, ctlMese.GetMeseroID, CBool(dgvPedido.Rows(i).Cells("ManejarStock").Value), dgvPedido.Rows(i).Cells("ProductosCombo").Value, False, _pagandoConCuenta, _meseroIDlogged, NZ(dgvPedido.Rows(i).Cells("Observaciones").Value, ""), cboCliente.SelectedValue, conDetalle, 0, NroCopias, 0, dgvPedido.Rows(i).Cells("AlmacenID").Value, (ctlVis.GetParaLlevarID > 0), 0, _NroTarjeta)

				End If
			Next
			For i = dgvPedido.RowCount - 1 To 0 Step -1
				dgvPedido.Rows.RemoveAt(dgvPedido.CurrentCell.RowIndex)
			Next

			ctlDet.recalcularElServicio(ctlVis.GetID, chb10Porcent.Checked, 0, 0)

			dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
			dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
			If (dgvDetalle.Rows.Count > 0) Then
				dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - 1
			End If
			dgvTotal.Columns("ProductoID").Visible = False
			' sumDebe adds both Debe and Pago of each detail row, while sumsAgregado, shown in
			' txtMontoPedido, adds Debe only. Example: Debe 50 and Pago 20 give sumDebe 70 and a
			' shown amount of 50.
			For i = 0 To dgvDetalle.Rows.Count - 1
				sumDebe += dgvDetalle.Rows(i).Cells("Debe").Value
				sumsAgregado += dgvDetalle.Rows(i).Cells("Debe").Value
				sumDebe += dgvDetalle.Rows(i).Cells("Pago").Value
			Next

			txtMontoPedido.Text = sumsAgregado

			TabControl1.SelectedTab = TabPage2
			TabPage2.Select()

		End If

		' sumDebe is only set in the block above and otherwise stays 0. A Cancel result from the
		' invoicing dialog is reported back through UserCancel.
		If sumDebe > 0 Then
			If (ctlMes.GetID <> 1) Then

				Dim frm As New frmFacturacion1
				frm.ini_(ctlVis.GetID, 0, sumDebe, 0, ctlVis.GetParaLlevarID, _meseroIDlogged, "", "", cambioCuenta, _tipoUsuarioID, _pagandoConCuenta, ctlMes.GetID)
				frm.ShowDialog(Me)
				If (frm.DialogResult = System.Windows.Forms.DialogResult.Cancel) Then
					UserCancel = True
				End If
			Else
				Dim frm As New frmFacturacion1
				frm.ini_(ctlVis.GetID, 0, txtMontoPedido.Text, 0, ctlVis.GetParaLlevarID, _meseroIDlogged, "", "", cambioCuenta, _tipoUsuarioID, _pagandoConCuenta, ctlMes.GetID)

				frm.ShowDialog(Me)
				If (frm.DialogResult = System.Windows.Forms.DialogResult.Cancel) Then
					UserCancel = True
				End If

			End If
		Else
			' With nothing owed, a bill ticket is printed only if dgvTotal has rows.
			If (dgvTotal.RowCount > 0) Then
				printCuenta1()

			End If
		End If

	End Sub


	''' <summary>
	''' Sums Debe over the dgvTotal rows each time its data source is replaced, keeping the sum in
	''' the local suma.
	''' </summary>
	Private Sub dgvTotal_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTotal.DataSourceChanged

		Dim suma As Double = 0
		For i = 0 To dgvTotal.Rows.Count - 1

			suma += dgvTotal.Rows(i).Cells("Debe").Value

		Next
	End Sub
End Class
