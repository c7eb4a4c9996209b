Imports System.IO
Public Class frmTordelia
    ''' <summary>
    ''' Reentrancy flag: set while a pass over the folder runs, so a timer tick that fires during a
    ''' slow pass returns at once instead of starting a second pass.
    ''' </summary>
    Dim processing As Boolean = False
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Enables and starts the timer, then runs one pass right away rather than waiting for the
        ' first tick.
        Timer1.Enabled = True
        Timer1.Start()
        tick()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        tick()
    End Sub
    Dim FactImpresoraFisico As String = ""
    Sub tick()
        ' Both the button and the timer call this, so the flag makes any call that arrives
        ' mid-pass a no-op.
        If processing = True Then
            Exit Sub
        End If
        processing = True
        Me.Text = "Welravio - Reviso  : " & Now
        Dim f As String
        ' Each top-level file in the folder is one ticket: read, deleted, parsed into a visit with
        ' detail lines, and optionally saved as a physical invoice.
        For Each f In My.Computer.FileSystem.GetFiles("C:\Tordelia\Fiscal\BACKUP", FileIO.SearchOption.SearchTopLevelOnly)

            Dim ctlprod As New ControlConsumoLib.ctlProductos
            ' Takes the product type id from the first row and column; it is later used as the
            ' type for products created from S lines.
            Dim pd0 As Integer = ctlprod.devolverTiposProductosPorDescripcion1.Rows(0).Item(0)
            Dim id = 1
            Dim tipoprecio = 1
            Dim activo = False
            Dim logdatos As String = ""

            Dim lineas() As String
            Dim data As String
            Try
                Using reader As New StreamReader(f)
                    data = reader.ReadToEnd
                End Using
            Catch ex As Exception
                processing = False
                Exit Sub
            End Try

            ' Splitting on CR alone leaves the LF at the start of each following line; the Trim
            ' before the field split removes it.
            lineas = data.ToString.Trim.Split(vbCr)

            ' The file is removed as soon as its text is in memory, so the next pass does not read
            ' it again.
            System.IO.File.Delete(f)

            Dim iter As Integer = 0
            Dim vta As New ControlConsumoLib.ctlVisitas
            Dim VsubtotalLinea As Double = 0
            Dim VdescuentosLinea As Double = 0
            Dim VRetencionIVA As Double = 0
            Dim VRetenciones As Double = 0
            Dim nit = ""
            Dim nombre = ""
            Dim NITFactura As Boolean = False
            Dim tarjetanum As String = ""
            Dim tarjetatitular As String = ""
            Dim slogan As String = ""
            Dim prodiva As String = ""
            ' First pass sums only D lines so the full discount is known before any S line is
            ' priced. Amounts are negated, so negative discount values become a positive total.
            For Each data In lineas
                Dim lineadata() = data.ToString.Trim.Split(";")

                Select Case lineadata(3)
                    Case "D"
                        'descuento
                        Dim descuento As Double = Convert.ToDouble(0)
                        If lineadata(5).Trim.Length > 0 Then
                            descuento = Convert.ToDouble(lineadata(5))
                        End If
                        VdescuentosLinea = VdescuentosLinea + (Convert.ToDouble(descuento) * -1)
                End Select
            Next
            For Each data In lineas
                ' Every line must have at least nine semicolon fields, since indexes 0 to 8 are
                ' read whatever the line type.
                Dim lineadata() = data.ToString.Trim.Split(";")

                Dim nf As String = lineadata(0)
                nit = lineadata(1)
                nombre = lineadata(2)
                Dim tipoLinea As String = lineadata(3)
                Dim mesa As String = lineadata(4)
                Dim mesaNit As String = lineadata(6)
                Dim mesaNombre As String = lineadata(7)
                Dim turno As String = lineadata(8)

                ' The visit is saved once, on the first line, so its id exists before any detail
                ' line refers to it.
                If (iter = 0) Then
                    vta.SetID(0)
                    vta.Save(Now, 0, 0, 1, 0, mesaNit, 0)
                End If

                Select Case tipoLinea
                    Case "A"
                        ' The A value becomes the prefix of product names built from later S
                        ' lines, so an A line must come before the S lines it names.
                        prodiva = mesa
                    Case "C"
                        If mesaNit = "NIT" Then
                            NITFactura = True
                        End If
                        tarjetanum = mesaNombre
                    Case "E"

                    Case "D"

                    Case "F"

                    Case "G"
                        'producto
                        Dim cantidad As Double = Convert.ToDouble(0)
                        If lineadata(5).Trim.Length > 0 Then
                            cantidad = Convert.ToDouble(lineadata(5))
                        End If
                        VsubtotalLinea += Convert.ToDouble(cantidad)
                    Case "K"

                    Case "M"
                        slogan = lineadata(4)
                        tarjetatitular = lineadata(5)

                    Case "R"
                    Case "Y"
                        'impuesto
                        Dim valoriva As Double = Convert.ToDouble(0)
                        If lineadata(5).Trim.Length > 0 Then
                            valoriva = Convert.ToDouble(lineadata(5))
                        End If
                        VRetencionIVA += Convert.ToDouble(valoriva)

                    Case "T"
                        Dim pago As Double = Convert.ToDouble(0)
                        If lineadata(5).Trim.Length > 0 Then
                            pago = Convert.ToDouble(lineadata(5))
                        End If
                        VRetenciones += Convert.ToDouble(pago)
                    Case "S"
                        'crea producto o modificar precio
                        Dim idpre As Double = Convert.ToDouble(0)
                        If lineadata(5).Trim.Length > 0 Then
                            idpre = Convert.ToDouble(lineadata(5))
                        End If
                        ctlprod.SetProductoID(0)
                        ' Looks the product up by the name "prefix - field 4"; an existing one
                        ' only gets its price changed, otherwise a new product is saved with that
                        ' name and price.
                        If ctlprod.ExisteProductoNombre(prodiva & " - " & mesa) Then
                            ctlprod.modificarPrecio(idpre)
                        Else
                            Dim opcion1 As Integer = 1
                            Dim opcion2 As Integer = 1
                            Dim opcion3 As Integer = 1
                            ctlprod.SetProductoID(0)
                            ctlprod.Save(prodiva & " - " & mesa, "", idpre, Now, 0, 0, 0, False, False, pd0, False, False, False, 0, "", False, 0, 0, 0, 0, "", "", "", 0, False, 0, 0, 0, 0, 0, 0, 0, Nothing, "", False, 0, 0, opcion1, opcion3, opcion2, False, "", False, False, False)
                        End If
                        Dim detalle As New ControlConsumoLib.ctlDetalleCuenta
                        detalle.SetID(0)
                        detalle.SetComentarios("")
                        Dim precioNeto As Double = idpre
                        ' Spreads the discount across S lines in order. Example: discount 15,
                        ' prices 10 then 20 gives net 0 (5 left), then net 15 (0 left).
                        If VdescuentosLinea > 0 Then
                            If idpre < VdescuentosLinea Then
                                precioNeto = 0
                                VdescuentosLinea -= idpre
                            Else
                                precioNeto = idpre - VdescuentosLinea
                                VdescuentosLinea = 0
                            End If
                        End If
                        detalle.Save1(1, Now, vta.GetID, ctlprod.GetProductoID, idpre, precioNeto, 0, True, id, False, "", False, tipoprecio, id, "", 0, activo, 0, 0, 0, 1, False, 0, 0)

                End Select

                iter = iter + 1
            Next

            ' nit and nombre hold the values from the last parsed line; empty ones fall back to
            ' the library's defaults.
            If (nit.Length = 0) Then
                nit = ControlConsumoLib.VariableGeneral._sinNit2
            End If

            If (nombre.Length = 0) Then
                nombre = ControlConsumoLib.VariableGeneral._SinNombre2
            End If

            ' The invoice is saved only when the G amounts add up to more than zero. The discount
            ' passed here is what the S lines left unused.
            If (VsubtotalLinea > 0) Then
                Dim cv = New ControlConsumoLib.ctlDetalleCuentaIntermediaria
                If Not cv.SaveFacturaFisicaFSV(nit.Trim, nombre.Trim, VsubtotalLinea, 0, vta.GetID, FactImpresoraFisico, Nothing,
                                     logdatos, VRetencionIVA, VdescuentosLinea, 0) Then
                    ' When the save reports failure, the log text it filled in is appended to the
                    ' label.
                    Label1.Text = Label1.Text & logdatos & vbCrLf
                End If
            End If
        Next
        processing = False
    End Sub
    Private Sub frmTordelia_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Reads the physical-invoice printer setting once at load; every invoice saved during the
        ' passes uses it.
        Dim ctlimp As New ControlConsumoLib.ctlImpresoras
        FactImpresoraFisico = ctlimp.DevolverImprimirFacturaFisico
    End Sub
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Stops the timer before closing so no further pass begins.
        Timer1.Enabled = False
        Timer1.Stop()
        Me.Close()
    End Sub
End Class
