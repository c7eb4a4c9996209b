Imports ConfigRennelor
Imports ControlConsumoLib
Imports Syncfusion.Windows.Forms

Partial Public Class frmOrdenesPedido
    Inherits MetroForm

    ' Classes ===========================================

    ' Local ======

    ''' <summary>
    ''' Saves every ordered row of the grid to the visit's account, records prepaid packages for the
    ''' client, and for table 1 paid in cash settles the whole bill. Returns False if a check fails
    ''' or an error is caught.
    ''' </summary>
    Public Function MeterAcuenta(ByVal aCredito As Boolean, ByVal conAnticipo As Double) As Boolean
        Try
            ' All checks run before any row is saved, so a rejected order writes nothing.
            If configuration.gPeluqueria Or configuration.gGimnasio Then
                For index = 0 To dgvPedido.RowCount - 1
                    If dgvPedido.Rows(index).Cells("Cantidad").Value > 0 Then
                        Dim uso As Integer
                        Dim vigen As Integer
                        ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(index).Cells("ProductoID").Value))
                        ' Packages are checked here only to see whether either value is above
                        ' zero, so the order of the two values passed does not matter in this
                        ' check.
                        ctlPro.EsPaquete(vigen, uso)
                        If uso > 0 Or vigen > 0 Then
                            ' A SelectedValue of 0 means no client is chosen, and a package cannot
                            ' be stored without one.
                            If cboCliente.SelectedValue = 0 Then
                                MsgBox("Seleccione un cliente por favor")
                                Return False
                            End If
                            ' Gyms and hair salons sell one package per row. Boarding houses allow
                            ' more, and their package count is multiplied by the quantity further
                            ' down.
                            If dgvPedido.Rows(index).Cells("Cantidad").Value > 1 Then
                                MsgBox("No puede vender mas de un paquete " & dgvPedido.Rows(index).Cells("Producto").Value & " a la vez")
                                Return False
                            End If
                        End If
                    End If
                Next
            ElseIf configuration.gPensiones Then
                For index = 0 To dgvPedido.RowCount - 1
                    If dgvPedido.Rows(index).Cells("Cantidad").Value > 0 Then
                        Dim uso As Integer
                        Dim vigen As Integer
                        ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(index).Cells("ProductoID").Value))
                        ctlPro.EsPaquete(uso, vigen)
                        If vigen > 0 Or uso > 0 Then
                            If cboCliente.SelectedValue = 0 Then
                                MsgBox("Seleccione un cliente por favor")
                                Return False
                            End If
                        End If
                    End If
                Next
            End If

            Dim vueltas As Integer
            vueltas = dgvPedido.RowCount - 1
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.Torderia Then vueltas = vueltas - 1 'No analizo la ultima que es el 10% de Servicio Adornos incluido

            For index = 0 To vueltas
                Dim prod As String = dgvPedido.Rows(index).Cells("Producto").Value.ToString().Trim()
                ' Rows whose name is only dashes are separators and are skipped. All returns True
                ' on an empty string, so a row with an empty name is skipped too.
                If dgvPedido.Rows(index).Cells("Cantidad").Value > 0 And Not prod.All(Function(c) c = "-"c) Then
                    'Cuando pago hemos grabado 3 veces x cada FOR, una en la tabla mesero_ventas y una en la tabla cobros y una en la tabla detallecuenta (15-10-2013)

                    Dim cant As Double
                    cant = dgvPedido.Rows(index).Cells("Cantidad").Value

                    '(15-10-2013) En el pago total de una mesa, guardo en la tabla detallecunta la venta, pero aun NO guardo en la tabla cobros
                    '(15-10-2013) En el pago parcial de una mesa, guardo en la tabla detallecuenta la venta y cobros de la parte pagada

                    ctlDet.SetID(dgvPedido.Rows(index).Cells("ID").Value)
                    Dim preci As Double
                    preci = 0
                    preci = dgvPedido.Rows(index).Cells("Precio").Value
                    If VariableGeneral.NZ(dgvPedido.Rows(index).Cells("ProductosCombo").Value, "").ToString.Length > 0 Then
                        preci = dgvPedido.Rows(index).Cells("PrecioOri").Value
                    End If
                    ' A take-away with a pickup date after today does not move stock now and does
                    ' not print.
                    If ctlVis.GetParaLlevarID > 0 And dtpPasaraAbuscar.Value.Date > Today Then
                        ' Guardo en la tabla detalle cuenta con fecha de mañana
                        dgvPedido.Rows(index).Cells("ManejarStock").Value = False
                        chbImprimir.Checked = False
                    End If
                    Dim fechita As DateTime
                    fechita = Now
                    ' Only for GartaNix is the detail dated on the pickup day instead of now.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.GartaNix Then
                        If ctlVis.GetParaLlevarID > 0 Then fechita = dtpPasaraAbuscar.Value
                    End If

                    ' The prepayment is spread over the rows in order. With 100 prepaid and a row
                    ' total of 60, the row gets 60 paid and 0 owing, and 40 is carried to the next
                    ' row.
                    If conAnticipo > 0 Then
                        Dim cuenPag1, restoAnt As Double
                        cuenPag1 = 0
                        restoAnt = dgvPedido.Rows(index).Cells("Total").Value
                        If conAnticipo > restoAnt Then
                            cuenPag1 = restoAnt
                            conAnticipo = conAnticipo - restoAnt
                            restoAnt = 0
                        Else
                            restoAnt = restoAnt - conAnticipo
                            cuenPag1 = conAnticipo
                        End If

                        ctlDet.Save1(dgvPedido.Rows(index).Cells("Cantidad").Value, fechita, ctlVis.GetID,
                                     dgvPedido.Rows(index).Cells("ProductoID").Value, dgvPedido.Rows(index).Cells("PrecioOri").Value,
                                     cuenPag1, restoAnt,
                                     False, dgvPedido.Rows(index).Cells("MeseroID").Value,
                                     dgvPedido.Rows(index).Cells("ManejarStock").Value, VariableGeneral.NZ(dgvPedido.Rows(index).Cells("ProductosCombo").Value, ""), _pedidoEspera,
                                     _pagandoConCuenta, _meseroIDlogged, VariableGeneral.NZ(dgvPedido.Rows(index).Cells("Observaciones").Value, ""),
                                     cboCliente.SelectedValue, (conAnticipo > 0), 0, _nroOrden, 0, dgvPedido.Rows(index).Cells("AlmacenId").Value,
                                     ctlVis.GetParaLlevarID > 0, 0, _NroTarjeta1)
                    Else
                        ctlDet.Save1(dgvPedido.Rows(index).Cells("Cantidad").Value, fechita, ctlVis.GetID,
                                     dgvPedido.Rows(index).Cells("ProductoID").Value, dgvPedido.Rows(index).Cells("PrecioOri").Value,
                                     0, dgvPedido.Rows(index).Cells("Total").Value,
                                     False, dgvPedido.Rows(index).Cells("MeseroID").Value,
                                     dgvPedido.Rows(index).Cells("ManejarStock").Value, VariableGeneral.NZ(dgvPedido.Rows(index).Cells("ProductosCombo").Value, ""), _pedidoEspera,
                                     _pagandoConCuenta, _meseroIDlogged, VariableGeneral.NZ(dgvPedido.Rows(index).Cells("Observaciones").Value, ""),
                                     cboCliente.SelectedValue, False, 0, _nroOrden, 0, dgvPedido.Rows(index).Cells("AlmacenId").Value, ctlVis.GetParaLlevarID > 0, 0, _NroTarjeta1)
                    End If

                    ' The row keeps the ID left in ctlDet by Save1, so SetID finds the same detail
                    ' record on a later pass.
                    dgvPedido.Rows(index).Cells("ID").Value = ctlDet.GetID()

                    ' Puts back the quantity read before saving if the cell changed while the row
                    ' was being saved.
                    If cant <> dgvPedido.Rows(index).Cells("Cantidad").Value Then
                        dgvPedido.Rows(index).Cells("Cantidad").Value = cant

                    End If

                    If configuration.gPensiones Then  'para guardar el paquete del pensionado. 
                        ' A zero price in a boarding house means a unit of an existing package is
                        ' being used. One use is recorded per unit, then the used count is raised
                        ' by the quantity.
                        If dgvPedido.Rows(index).Cells("Precio").Value = 0 Then
                            Dim uso As Integer
                            Dim vigen As Integer
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(index).Cells("ProductoID").Value))
                            ' In each package branch, the first value filled by EsPaquete is used
                            ' as the validity in days and the second as the number of uses.
                            ctlPro.EsPaquete(uso, vigen)
                            Dim ctlPaq As New ctlDetalleCuentas_Paquetes
                            ctlPaq.ClienteTienePaqueteVigente(cboCliente.SelectedValue)
                            If uso = 1 Or vigen = 1 Then
                                For x As Object = 0 To dgvPedido.Rows(index).Cells("cantidad").Value - 1
                                    ctlPaq.SetUsoPaqueteID(0)
                                    ctlPaq.GuardarUsoPaquete(Now, ctlPaq.GetDetalleCuenta_PaqueteID)
                                Next
                                ctlPaq.ActualizarCantidadUsada(ctlPaq.GetDetalleCuenta_PaqueteID, dgvPedido.Rows(index).Cells("cantidad").Value)
                            End If
                        Else
                            Dim uso As Integer
                            Dim vigen As Integer
                            ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(index).Cells("ProductoID").Value))
                            ctlPro.EsPaquete(uso, vigen)
                            ' RECORDAR EL PAQUETE QUE USO EL CLIENTE          

                            Dim ctlPaq As New ctlDetalleCuentas_Paquetes
                            ctlPaq.ClienteTienePaqueteVigente(cboCliente.SelectedValue) 'verifico si paquete vigente
                            Dim elInicio1 As Date
                            ' If the client's current package expired more than 14 days ago, the
                            ' new one starts today. Otherwise it starts at the old expiry date, so
                            ' renewing early or slightly late does not lose days.
                            If ctlPaq.GetFechaxpiracion < Today.AddDays(-14) Then elInicio1 = Today Else elInicio1 = ctlPaq.GetFechaxpiracion
                            If uso > 0 Or vigen > 0 Then
                                ctlPaq.SetDetalleCuenta_PaqueteID(0) 'no usa paquete el 
                                ' Validity in whole months is added as months, so 90 days gives
                                ' AddMonths(3) and not 90 calendar days. Any other value, such as
                                ' 45, is added as days. A validity of 0 makes the package expire
                                ' on its start date.
                                If uso Mod 30 = 0 Then
                                    ' The package count is multiplied by cant, so buying 2 of a
                                    ' 10-use package stores 20 uses.
                                    ctlPaq.GuardarDetalleCuentas_Paquete(vigen * cant, 0, elInicio1.AddMonths(uso / 30),
                                                                         ctlDet.GetID()) 'defino cantidad, sin usos y el vencimiento y el detalle de cuentaID
                                Else
                                    ctlPaq.GuardarDetalleCuentas_Paquete(vigen * cant, 0, elInicio1.AddDays(uso),
                                                                         ctlDet.GetID()) 'defino cantidad, sin usos y el vencimiento y el detalle de cuentaID
                                End If
                            End If
                        End If
                    ElseIf configuration.gGimnasio Then   'para guardar el paquete del gimnasio.
                        Dim uso As Integer
                        Dim vigen As Integer
                        ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(index).Cells("ProductoID").Value))
                        ctlPro.EsPaquete(uso, vigen)
                        ' RECORDAR EL PAQUETE QUE USO EL CLIENTE          

                        Dim ctlPaq As New ctlDetalleCuentas_Paquetes
                        ctlPaq.ClienteTienePaqueteVigente(cboCliente.SelectedValue) 'verifico si paquete vigente
                        Dim elInicio1 As Date
                        If ctlPaq.GetFechaxpiracion < Today.AddDays(-14) Then elInicio1 = Today Else elInicio1 = ctlPaq.GetFechaxpiracion
                        If uso > 0 Or vigen > 0 Then
                            ctlPaq.SetDetalleCuenta_PaqueteID(0) 'no usa paquete el 
                            If uso Mod 30 = 0 Then
                                ' No multiplication by the quantity here, because the check above
                                ' allows only one package per row.
                                ctlPaq.GuardarDetalleCuentas_Paquete(vigen, 0, elInicio1.AddMonths(uso / 30), ctlDet.GetID()) 'defino cantidad, sin usos y el vencimiento y el detalle de cuentaID
                            Else
                                ctlPaq.GuardarDetalleCuentas_Paquete(vigen, 0, elInicio1.AddDays(uso), ctlDet.GetID()) 'defino cantidad, sin usos y el vencimiento y el detalle de cuentaID
                            End If
                        End If
                    ElseIf configuration.gPeluqueria Then   'para guardar el paquete de la peluqueria.
                        Dim uso As Integer
                        Dim vigen As Integer
                        ctlPro.SetProductoID(Convert.ToInt32(dgvPedido.Rows(index).Cells("ProductoID").Value))
                        ctlPro.EsPaquete(vigen, uso)
                        'RECORDAR EL PAQUETE QUE USO EL CLIENTE     
                        If uso > 0 Then
                            Dim ctlPaq As New ctlDetalleCuentas_Paquetes
                            ctlPaq.SetDetalleCuenta_PaqueteID(0) 'no usa paquete el 
                            If vigen Mod 30 = 0 Then
                                ' Salon packages always start today, with no carry-over from an
                                ' earlier package.
                                ctlPaq.GuardarDetalleCuentas_Paquete(uso, 0, Today.AddMonths(vigen / 30), ctlDet.GetID()) 'defino cantidad, sin usos y el vencimiento y el detalle de cuentaID
                            Else
                                ctlPaq.GuardarDetalleCuentas_Paquete(uso, 0, Today.AddDays(vigen), ctlDet.GetID()) 'defino cantidad, sin usos y el vencimiento y el detalle de cuentaID
                            End If

                            ' For obdaTec, a package with several uses opens the calendar to
                            ' schedule them, and a single-use package has its one use recorded
                            ' today at once.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.obdaTec Then
                                If uso > 1 Then
                                    CalendarioPaquetesOpen()
                                Else
                                    Dim ctlPaq1 As New ctlDetalleCuentas_Paquetes
                                    ctlPaq1.SetUsoPaqueteID(0)
                                    ctlPaq1.GuardarUsoPaquete(Today, ctlPaq.GetDetalleCuenta_PaqueteID)
                                    ctlPaq1.ActualizarCantidadUsada(ctlPaq.GetDetalleCuenta_PaqueteID, 1)
                                End If
                                Dim result As MsgBoxResult = MsgBox(" Sera un nuevo cliente para la ruta? ", vbYesNo, " Reiniciar ")
                                If result = vbYes Then
                                    Dim ctlClies As New ctlClientes_NT
                                    ctlClies.ActualizarCambio(cboCliente.SelectedValue, True)
                                End If

                            End If
                        End If
                    End If

                End If
            Next
            ' Runs after all rows are saved so the service charge is worked out from the stored
            ' amounts.
            recalculaEl10()

            'si es una cuenta con sillas, sin anticipo, no de mesa de cobrar y que se paga de contado.
            If Not configuration.gComidaRapida Then 'Si es comida rapida no guardo la venta en cobros en este punto sino en el metodo de cobrar
                ' Fast-food sales are settled in the charge method, not here. Only table 1, paid
                ' in cash and not opened from history, is fully paid at this point.
                If ctlMesa1.GetID = 1 And aCredito = False And _desdeHistorico = False Then
                    ' txtTotal must hold a number. Otherwise the conversion throws and the method
                    ' returns False, and rows saved before that point stay saved.
                    If ctlDet.PagoTotalCuentaVisita2(ctlVis.GetID, Convert.ToDouble(txtTotal.Text), _pagandoConCuenta, cboCliente.SelectedValue, 0, _meseroIDlogged, False, My.Computer.Name, _NroTarjeta1) Then
                        If ctlVis.Ocupar1(False) Then
                        Else
                        End If
                    Else

                    End If
                End If
            End If
            Return True
        Catch ex As Exception

            ' Log de error
            Dim errorMessage As String = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} - Error en {System.Reflection.MethodBase.GetCurrentMethod.Name}: {ex.Message} | StackTrace: {ex.StackTrace}"
            ' The path is relative, so the log goes to the current working directory.
            System.IO.File.AppendAllText("error.log", errorMessage & vbCrLf)
            MsgBox(ex.Message)
            Return False
        End Try

    End Function
    Private Sub butPagoTotal_Click(sender As Object, e As EventArgs) Handles butPagoTotal.Click
        ' Disabled during payment so a second click cannot charge the bill twice.
        butPagoTotal.Enabled = False
        If PagoTotal1() Then
            VerificarSiImprimeBoletaCobrada()
        End If
        butPagoTotal.Enabled = True
    End Sub
    ''' <summary>
    ''' ZalnoFen asks before printing, the styles listed next print without asking, and every other
    ''' style never prints the paid receipt.
    ''' </summary>
    Public Sub VerificarSiImprimeBoletaCobrada()
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.ZalnoFen Then
            Dim response As MsgBoxResult = MsgBox("Desea imprimir la cuenta?", vbYesNo, " Cuenta ")
            If response = vbYes Then
                printCuenta(False, "BOLETA COBRADA", 0, "", "")
            End If
        ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.QuataRo Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Cyrino_Party Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Fentalio Or configuration.gStyleBoliches1 = configuration.styleBolichesId.GaldaFen Or configuration.gStyleBoliches1 = configuration.styleBolichesId.TELVAREN Or configuration.gStyleBoliches1 = configuration.styleBolichesId.LorreVel Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PELMELOR Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Norrorix Then
            printCuenta(False, "BOLETA COBRADA", 0, "", "")
        End If
    End Sub

End Class
