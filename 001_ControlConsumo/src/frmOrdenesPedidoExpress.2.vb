' Sets up the express order form: it configures a serial port, draws the product list by hand,
' lays out product types as a one- or two-column grid, and loads the visit the order belongs to.
' ini1_ stores the visit, waiter, user type and order-kind flags in controllers and form fields,
' and fills the form from whichever kind of place the visit uses. cargarTipoProductos reads
' _tipoUsuarioID and ctlMes's ID, which ini1_ sets, and sizes lbProductos from the grid's final
' height.
Imports ControlConsumoLib
Imports System.Data
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports ConfigRennelor
Imports Syncfusion.Windows.Forms


Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Only styles 139 and 150 force 9600 baud, 8 data bits, no parity and one stop bit; other
    ''' styles keep the port's current settings. The port name is always taken from settings.
    ''' </summary>
    Sub iniSerial()
        If CInt(configuration.gStyleBoliches1) = 139 Or CInt(configuration.gStyleBoliches1) = 150 Then
            PtoSerial.BaudRate = 9600
            PtoSerial.Parity = IO.Ports.Parity.None
            PtoSerial.DataBits = 8
            PtoSerial.StopBits = IO.Ports.StopBits.One
        End If
        PtoSerial.PortName = My.Settings.SettingPuertoBalanza
    End Sub
    Function getVisitaID() As Integer
        Return ctlVis.GetID
    End Function

    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lbProductos.DrawItem

        ' Background and focus rectangle are drawn for every call, so the selection highlight
        ' still shows even when no text is drawn.
        e.DrawBackground()
        e.DrawFocusRectangle() 'rectangle around the chosen item

        ' The index is -1 when there is no item to draw, and Items(-1) would throw.
        If (e.Index > -1) Then
            ' A new font and brush are created on each draw, and the text is clipped to the item's
            ' bounds.
            e.Graphics.DrawString(lbProductos.GetItemText(lbProductos.Items(e.Index)), New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold), New SolidBrush(Color.Black), e.Bounds)
        End If

    End Sub

    Private Sub ListBox1_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles lbProductos.MeasureItem
        ' Styles 3 and 16 get taller rows (45 instead of 30) to fit the 14-point bold text with
        ' more room.
        If configuration.gStyleBoliches1 = CType(3, configuration.styleBolichesId) Or configuration.gStyleBoliches1 = CType(16, configuration.styleBolichesId) Then
            e.ItemHeight = 45
        Else
            e.ItemHeight = 30
        End If
    End Sub
    ''' <summary>
    ''' Builds a table of product-type names for the current table and user type. It uses one column
    ''' when there are five types or fewer, and otherwise splits them top-down into two columns. The
    ''' grid is then sized to its rows and the product list fills the space below it.
    ''' </summary>
    Sub cargarTipoProductos()

        Dim dtProducto As DataTable = New DataTable()
        Dim dc As DataColumn
        Dim dr1 As DataRow

        Dim dtTipoP As DataTable = ctlPro.devolverTiposProductosQtenganProductos(ctlMes.GetID, "", _tipoUsuarioID)

        dc = New DataColumn()
        dc.DataType = Type.GetType("System.String")
        dc.ColumnName = "Col1"
        dtProducto.Columns.Add(dc)

        ' A second column is added only past five types, so the dr1(1) and Item(1) writes below
        ' are also guarded by the same test.
        If dtTipoP.Rows.Count > 5 Then
            dc = New DataColumn()
            dc.DataType = Type.GetType("System.String")
            dc.ColumnName = "Col2"
            dtProducto.Columns.Add(dc)
        End If

        Dim indexdtProducto As Integer = 0
        Dim CantidadRows As Integer = dtTipoP.Rows.Count

        If dtTipoP.Rows.Count > 5 Then
            ' This acts as ceiling(count/2), since the Double is rounded into an Integer. With 7
            ' types, 3.5 + 0.3 = 3.8 rounds to 4. With 8 types, 4.3 rounds to 4.
            CantidadRows = dtTipoP.Rows.Count / 2 + 0.3
        End If

        If dtTipoP.Rows.Count > 0 Then
            For i = 0 To dtTipoP.Rows.Count - 1

                ' When the first column is full, the write index goes back to the top row so the
                ' rest fill column two. With 7 types: rows 0-3 get types 0-3 in Col1, and rows 0-2
                ' get types 4-6 in Col2.
                If i = CantidadRows Then
                    indexdtProducto = 0
                End If

                If i < CantidadRows Then
                    dr1 = dtProducto.NewRow()
                    ' Column 1 of each source row is the displayed name.
                    dr1(0) = dtTipoP.Rows(i)(1)
                    If dtTipoP.Rows.Count > 5 Then
                        If dtTipoP.Rows.Count > CantidadRows Then
                            ' Col2 starts as an empty string so that a row without a second type,
                            ' such as row 3 in the 7-type case, shows blank.
                            dr1(1) = ""
                        End If
                    End If
                    dtProducto.Rows.Add(dr1)
                    dr1 = Nothing
                Else
                    If dtTipoP.Rows.Count > 5 Then
                        dtProducto.Rows(indexdtProducto).Item(1) = dtTipoP.Rows(i)(1)
                    End If

                End If

                indexdtProducto = indexdtProducto + 1

            Next
        End If

        dgvTiposProductos.DataSource = dtProducto
        dgvTiposProductos.ColumnHeadersVisible = False

        'aqui se le da el color a cada boton de tipos de productos, 
        Dim i1 As Integer = 0
        ' In style 8 the counter walks every cell row by row through 14 colors. After MistyRose it
        ' is reset to 0 and then incremented to 1, so the cycle starts again at LightBlue.
        If configuration.gStyleBoliches1 = CType(8, configuration.styleBolichesId) Then
            For l = 0 To dgvTiposProductos.Rows.Count - 1
                For i = 0 To dgvTiposProductos.Columns.Count - 1
                    Select Case i1
                        Case 1
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightBlue
                        Case 2
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightGreen
                        Case 3
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightPink
                        Case 4
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightSalmon
                        Case 5
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightGoldenrodYellow
                        Case 6
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightSteelBlue
                        Case 7
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightSeaGreen
                        Case 8
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightSkyBlue
                        Case 9
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightYellow
                        Case 10
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.Lavender
                        Case 11
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.LightCoral
                        Case 12
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.PapayaWhip
                        Case 13
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.Linen
                        Case 14
                            dgvTiposProductos.Rows(l).Cells(i).Style.BackColor = Color.MistyRose
                            i1 = 0
                    End Select
                    i1 = i1 + 1
                Next
            Next

        End If

        ' Height is the first row's height times the rows per column, plus a 5-pixel margin, so
        ' every row shows without scrolling.
        dgvTiposProductos.Height = (dgvTiposProductos.Rows(0).Height * CantidadRows) + 5
        lbProductos.Top = dgvTiposProductos.Top + dgvTiposProductos.Height + 5
        ' The list sits 5 pixels below the grid and stretches to 90 pixels above the form's bottom
        ' edge.
        lbProductos.Height = (Me.Height - lbProductos.Top) - 90
        dgvTiposProductos.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgvTiposProductos.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    End Sub
    ''' <summary>
    ''' Stores the order's context, then fills the form according to what the visit is attached to:
    ''' a table, a takeout order, a person waiting without a table, or an additional table. The
    ''' first of these whose ID is above zero wins.
    ''' </summary>
    Sub ini1_(ByVal desdeHistorico As Boolean, ByVal visitaID As Integer, ByVal meseroID As Integer, ByVal tipoUsuarioID As Integer, ByVal pedidoComidaRapida As Boolean, ByVal pedidoSecundario As Boolean, ByVal pedidoEspera As Boolean)
        Dim cliente As String = ""
        _desdeHistorico = desdeHistorico

        ctlMese.SetMeseroID(meseroID)
        _PedidoComidaRapida = pedidoComidaRapida
        _tipoUsuarioID = tipoUsuarioID
        ctlVis.SetID(visitaID)
        _pedidoSecundario = pedidoSecundario
        _pedidoEspera = pedidoEspera

        TabPage2.BackColor = ColorFondo
        TabPage4.BackColor = ColorFondo

        Dim _MesaID As Integer = 0
        Dim _ClienteID As Integer

        ' The branches below read _MesaID, _ClienteID and cliente after this call, starting from
        ' 0, 0 and "".
        ctlVis.llenarclase(_MesaID, _ClienteID, cliente)

        ' TabPage4 is removed here on every path; the later Remove calls repeat this within
        ' particular branches.
        TabControl1.TabPages.Remove(TabPage4)

        txtObs.Text = cliente
        TxtObservacionMesa.Text = cliente 'lo dejo para que salga en la mesa

        If _MesaID > 0 Then
            ctlMes.SetID(_MesaID)
            ctlMes.loadMesaPorID()


            txtMesa.Text = ctlMes.GetNombre
            TabControl1.TabPages.Remove(TabPage4)
        Else
            If ctlVis.GetParaLlevarID > 0 Then
                ' The combo is filled with the courier list before SelectedValue is set below, so
                ' that the stored courier can match an item.
                Dim meseros As New ctlMeseros
                PropiedadesGenerales.RellenarComboBox(cboMotociclista, meseros.devolverMotociclistas, True, "")


                Dim pll As New ctlParaLLevar
                pll.SetParaLlevarID(ctlVis.GetParaLlevarID)
                Dim rclase As clsParaLLevar = pll.LlenarClase
                txtPedidoNombre.Text = rclase._Nombre
                txtPedidoNombreFactura.Text = rclase._NombreFactura
                txtPedidoNIT.Text = rclase._NIT
                dtpFechaEntrega.Value = rclase._HoraRecoger
                txtPedidoTelefono.Text = rclase._Telefono
                txtDireccion.Text = rclase._Direccion
                txtNotas.Text = rclase._notas
                cboMotociclista.SelectedValue = rclase._Motociclista
                ' The coordinates and payment method are kept in form fields rather than controls.
                _laty_num = rclase._laty_num
                _lonx_num = rclase._lonx_num
                txtMontoDelivery.Text = rclase.MontoDelivery
                _metodoPago = rclase._MetodoPago

                Me.Text = Me.Text & " - Para llevar " & rclase._Nombre
                txtMesa.Text = rclase._Nombre

                ' GroupBox1 holds the takeout fields and GroupBox2 holds the waiting-person
                ' fields. Only one of them is made visible per branch.
                GroupBox1.Visible = True
                GroupBox2.Visible = False
            ElseIf ctlVis.GetPersonaSinMesaID > 0 Then
                Dim ctlPSM As New ctlPersonasSinMesa
                ctlPSM.SetPersonaSinMesaID(ctlVis.GetPersonaSinMesaID)
                Dim psm As clsPersonasSinMesa = ctlPSM.LlenarClase()

                txtEsperandoNombre.Text = psm._NombreFamilia
                txtEsperandoCantidad.Text = psm._CantidadPersonas
                txtMesa.Text = psm._NombreFamilia & " / " & psm._CantidadPersonas
                lblMesa.Text = "Esperando mesa"
                Me.Text = Me.Text & " - Sin mesa "
                GroupBox1.Visible = False

                GroupBox2.Visible = True
            ElseIf ctlVis.GetMesasAdicionales > 0 Then
                ' Additional tables reuse the waiting-person name and count boxes, showing the
                ' name and the description.
                ctlMesA.SetMesaAdicionalID(ctlVis.GetMesasAdicionales)
                Dim mesaadici As clsMesaAdicionales = ctlMesA.LlenarClase()
                txtEsperandoNombre.Text = mesaadici._Nombre
                txtEsperandoCantidad.Text = mesaadici._Descripcion
                txtMesa.Text = mesaadici._Nombre & " / " & mesaadici._Descripcion
                lblMesa.Text = "Mesa Adicional"
                Me.Text = Me.Text & "Mesa Adicional "
                TabControl1.TabPages.Remove(TabPage4)
            End If
        End If

        ' The customer is selected only for a positive ID, so a visit without a customer leaves
        ' the combo as it was.
        If _ClienteID > 0 Then
            cboCliente.SelectedValue = _ClienteID
        End If
    End Sub

End Class
