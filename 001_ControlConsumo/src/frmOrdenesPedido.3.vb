' Loads the order form's product-type grid for a chosen family and sets the form up for a visit,
' with many branches keyed on the global gStyleBoliches1 value. ini_ stores the visit, waiter,
' user type and order flags in form fields and controls. It then fills the header from whichever
' source the visit has: a table, a takeout record, a waiting party or an additional table.
' cargarTipoProductos reads _tipoUsuarioID and ctlMesa1's ID, both assigned in ini_. It lays the
' types out in one or two grid columns, resizes the grid and product list, and passes the first
' type to recargarProductos.
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration
Imports System.IO
Imports System.Web
Imports System.Drawing
Imports System.Security.Cryptography
Imports System.Diagnostics
Imports Syncfusion.GridConverter

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Rebuilds dgvTiposProductos from the types of the given family, then loads the products of
    ''' the first type shown. If no type is found, it retries with the first family in dgvFamilia
    ''' instead.
    ''' </summary>
    Public Sub cargarTipoProductos(ByVal Familiaselected As String)

        ' These styles skip the type grid entirely, and an empty family name also returns without
        ' touching the grid.
        If gStyleBoliches1 = 67 Or gStyleBoliches1 = 284 Or gStyleBoliches1 = 550 Then
            Exit Sub
        End If

        If Familiaselected = "" Then
            Exit Sub
        End If

        Try
            Dim dtTipoProd1 As DataTable
            Dim dc As DataColumn
            Dim dr As DataRow
            Dim myDataTable As New DataTable
            ' Style 116 lists billing types without regard to family, table or user. Every other
            ' style asks for the types that have products for the current table, the family and
            ' the user type.
            If gStyleBoliches1 = 116 Then
                dtTipoProd1 = ctlPro.devolverTiposProductosFacturacion("FACTURACION")
            Else
                dtTipoProd1 = ctlPro.devolverTiposProductosQtenganProductos(ctlMesa1.GetID, Familiaselected, _tipoUsuarioID)
            End If

            dc = New DataColumn()
            dc.DataType = Type.GetType("System.String")
            dc.ColumnName = "Col1"
            myDataTable.Columns.Add(dc)

            ' Up to five types fit in one column; beyond that a second column Col2 is added and
            ' the list is split in two.
            If dtTipoProd1.Rows.Count > 5 Then
                dc = New DataColumn()
                dc.DataType = Type.GetType("System.String")
                dc.ColumnName = "Col2"
                myDataTable.Columns.Add(dc)
            End If
            Dim col = 0
            Dim lastRow = dtTipoProd1.Rows.Count
            If dtTipoProd1.Rows.Count > 5 Then
                ' lastRow is the number of grid rows, which is the size of the first column. Since
                ' CInt rounds to nearest, n/2 + 0.3 gives the ceiling of n/2: 7 types give 3.8, so
                ' 4 rows; 6 types give 3.3, so 3 rows.
                lastRow = CInt((dtTipoProd1.Rows.Count / 2) + 0.3)
            End If

            If dtTipoProd1.Rows.Count > 0 Then
                For i = 0 To dtTipoProd1.Rows.Count - 1 Step 1
                    ' col counts grid rows. It is reset when the second half starts, so the second
                    ' half fills Col2 from the top row down.
                    If i = lastRow Then
                        col = 0
                    End If
                    If i < lastRow Then
                        dr = myDataTable.NewRow
                        dr(0) = dtTipoProd1.Rows(i).Item(1)
                        ' When two columns exist, each new row gets an empty Col2. With an odd
                        ' count the last row keeps that blank: for 7 types, rows 0 to 3 hold types
                        ' 0 to 3, and Col2 holds types 4 to 6 in rows 0 to 2.
                        If dtTipoProd1.Rows.Count > 5 Then
                            If dtTipoProd1.Rows.Count > lastRow Then
                                dr(1) = ""
                            End If
                        End If
                        myDataTable.Rows.Add(dr)
                        dr = Nothing
                    Else
                        If dtTipoProd1.Rows.Count > 5 Then
                            ' Only the second column of each source row is shown; the first source
                            ' column is not copied into the grid.
                            myDataTable.Rows(col).Item(1) = dtTipoProd1.Rows(i).Item(1)
                        End If
                    End If
                    col += 1
                Next
            End If

            dgvTiposProductos.DataSource = myDataTable
            dgvTiposProductos.ColumnHeadersVisible = False
            Dim itemSelected = 0
            ' For style 8 the cells are coloured in row-major order, cycling through 14 colours.
            ' The very first cell keeps its default colour because itemSelected starts at 0, which
            ' no case matches.
            If gStyleBoliches1 = 8 Then
                For j = 0 To dgvTiposProductos.Rows.Count - 1 Step 1
                    For col = 0 To dgvTiposProductos.Columns.Count - 1 Step 1
                        Select Case itemSelected
                            Case 1
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightBlue
                            Case 2
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightGreen
                            Case 3
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightPink
                            Case 4
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightSalmon
                            Case 5
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightGoldenrodYellow
                            Case 6
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightSteelBlue
                            Case 7
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightSeaGreen
                            Case 8
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightSkyBlue
                            Case 9
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightYellow
                            Case 10
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.Lavender
                            Case 11
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.LightCoral
                            Case 12
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.PapayaWhip
                            Case 13
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.Linen
                            Case 14
                                dgvTiposProductos.Rows(j).Cells(col).Style.BackColor = Color.MistyRose
                                ' Resetting to 0 here, followed by the increment below, makes the
                                ' next cell restart at colour 1.
                                itemSelected = 0
                        End Select
                        itemSelected = itemSelected + 1
                    Next

                Next
            End If


            If dgvTiposProductos.RowCount > 0 Then

                ' The grid grows with its row count up to 10 rows, plus 5 pixels, so a long list
                ' scrolls instead of pushing the product list off the form.
                If lastRow < 10 Then
                    dgvTiposProductos.Height = dgvTiposProductos.Rows(0).Height * lastRow + 5
                Else
                    dgvTiposProductos.Height = dgvTiposProductos.Rows(0).Height * 10 + 5
                End If
            End If
            ' The product list box sits 5 pixels under the type grid and takes the form's
            ' remaining height, less 70 pixels.
            lbProductos.Top = dgvTiposProductos.Top + dgvTiposProductos.Height + 5
            lbProductos.Height = Me.Height - lbProductos.Top - 70

            dgvTiposProductos.SelectionMode = DataGridViewSelectionMode.CellSelect

            dgvTiposProductos.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            ' The inequality check stops the recursion once the first family itself has no types.
            ' The retry also reruns this method's style and empty-name checks.
            If dgvTiposProductos.Rows.Count = 0 Then

                If dgvFamilia.Rows(0).Cells(0).Value <> Familiaselected Then
                    cargarTipoProductos(dgvFamilia.Rows(0).Cells(0).Value)
                End If
            Else
                ' The first cell of the top row is the type whose products are loaded initially.
                recargarProductos(dgvTiposProductos.Rows(0).Cells(0).Value)
            End If

        Catch ex As Exception
            MsgBox("2. Cargar Tipos Prods - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the caller's table in the form field dtCalendario as given.
    ''' </summary>
    Public Sub IniCalendario(ByVal dtCalendario1 As DataTable)
        dtCalendario = dtCalendario1
    End Sub

    ''' <summary>
    ''' Adds a product to the order through AdicionarProd, then overwrites its quantity and price
    ''' with the given values.
    ''' </summary>
    Public Sub DuplicarCuentaAddItem(ByVal producto As String, ByVal cantidad As Double, ByVal precio As Double)
        Dim NombreProd = producto
        AdicionarProd(NombreProd, False)
        ' Quantity and price go to whatever row is last in dgvPedido after AdicionarProd returns.
        ' This relies on that call leaving the new product as the final row.
        dgvPedido.Rows(dgvPedido.Rows.Count - 1).Cells("Cantidad").Value = cantidad
        dgvPedido.Rows(dgvPedido.Rows.Count - 1).Cells("Precio").Value = precio
    End Sub
#Region "Variables Globales"


#End Region

    ''' <summary>
    ''' Sets up the form for one visit and must run before the type and product grids are loaded,
    ''' because it assigns the user type and the table those loads read. Any exception is logged and
    ''' shown, and leaves the form partly initialized.
    ''' </summary>
    Public Sub ini_(ByVal desdeHistorico As Boolean, ByVal visitaID As Integer, ByVal meserologgedID As Integer, ByVal meseroID As Integer, ByVal tipoUsuarioID As Integer, ByVal pedidoComidaRapida As Boolean, Optional ByVal pedidoSecundario As Boolean = False, Optional ByVal pedidoEspera As Boolean = False)
        Try
            _desdeHistorico = desdeHistorico
            ctlMesero1.SetMeseroID(meseroID)
            _meseroIDlogged = meserologgedID
            _PedidoComidaRapida1 = pedidoComidaRapida
            _tipoUsuarioID = tipoUsuarioID
            ctlVis.SetID(visitaID)
            _pedidoSecundario = pedidoSecundario
            _pedidoEspera = pedidoEspera

            TabPage1.BackColor = ColorFondo
            TabPage2.BackColor = ColorFondo
            TabPage3.BackColor = ColorFondo
            TabPage4.BackColor = ColorFondo

            Dim visitaMesaID As Integer = 0
            Dim visitaClienteID As Integer
            Dim visitaobservaciones As String = ""

            ' The table ID, customer ID and observations keep their defaults of 0, unset and empty
            ' unless a positive visit ID lets llenarclase supply them. All the branches below read
            ' these values.
            If visitaID > 0 Then

                ctlVis.llenarclase(visitaMesaID, visitaClienteID, visitaobservaciones)

            End If

            ' Only one source is used, checked in this order: table, takeout, waiting party,
            ' additional table. A visit with a table therefore never shows takeout data, and
            ' TabPage4 is removed for tables and additional tables.
            If visitaMesaID > 0 Then

                ctlMesa1.SetID(visitaMesaID)
                ctlMesa1.loadMesaPorID()
                txtMesa.Text = ctlMesa1.GetNombre
                TabControl1.TabPages.Remove(TabPage4)

            ElseIf ctlVis.GetParaLlevarID > 0 Then
                ' The motorcyclist combo is filled before the takeout record is read, so the
                ' SelectedValue assignment below can match an existing item.
                RellenarComboBox(cboMotociclista, ctlMesero1.devolverMotociclistas, True, "")

                Dim ctlParaLLevar1 As New ctlParaLLevar
                ctlParaLLevar1.SetParaLlevarID(ctlVis.GetParaLlevarID)
                Dim clsParaLLevar1 As clsParaLLevar = ctlParaLLevar1.LlenarClase
                txtPedidoNombre.Text = clsParaLLevar1._Nombre
                txtPedidoNombreFactura.Text = clsParaLLevar1._NombreFactura
                txtPedidoNIT.Text = clsParaLLevar1._NIT
                dtpPasaraAbuscar.Value = clsParaLLevar1._HoraRecoger
                txtPedidoTelefono.Text = clsParaLLevar1._Telefono
                txtDireccion.Text = clsParaLLevar1._Direccion
                txtNotas.Text = clsParaLLevar1._notas
                txtPedidoEmail.Text = clsParaLLevar1.Email
                cboMotociclista.SelectedValue = clsParaLLevar1._Motociclista
                _laty_num = clsParaLLevar1._laty_num
                _lonx_num = clsParaLLevar1._lonx_num
                txtMontoDelivery.Text = clsParaLLevar1.MontoDelivery
                txtMontoDelivery2.Text = clsParaLLevar1.MontoDelivery
                _metodoPago = clsParaLLevar1._MetodoPago
                _email = clsParaLLevar1.Email
                Me.Text = Me.Text & " - Para llevar " & clsParaLLevar1._Nombre

                lblMesa.Text = "Para llevar"
                txtMesa.Text = clsParaLLevar1._Nombre
                GroupBox1.Visible = True
                GroupBox2.Visible = False
                ' Takeout shows GroupBox1 and hides GroupBox2, while a waiting party does the
                ' reverse.
                _TipoEnvio = ctlVis.GetTipoEnvioId
            ElseIf ctlVis.GetPersonaSinMesaID > 0 Then
                Dim ctlPersonasSinMesa1 As New ctlPersonasSinMesa
                ctlPersonasSinMesa1.SetPersonaSinMesaID(ctlVis.GetPersonaSinMesaID)
                Dim clsPersonasSinMesa As clsPersonasSinMesa = ctlPersonasSinMesa1.LlenarClase
                txtEsperandoNombre.Text = clsPersonasSinMesa._NombreFamilia
                txtEsperandoCantidad.Text = clsPersonasSinMesa._CantidadPersonas
                txtMesa.Text = clsPersonasSinMesa._NombreFamilia & " / " & clsPersonasSinMesa._CantidadPersonas
                lblMesa.Text = "Esperando mesa"
                Me.Text = Me.Text & " - Sin mesa "
                GroupBox1.Visible = False
                GroupBox2.Visible = True
            ElseIf ctlVis.GetMesasAdicionales > 0 Then

                ctlMesA.SetMesaAdicionalID(ctlVis.GetMesasAdicionales)

                Dim clsMesasAdi As clsMesaAdicionales

                clsMesasAdi = ctlMesA.LlenarClase


                txtEsperandoNombre.Text = clsMesasAdi._Nombre
                txtEsperandoCantidad.Text = clsMesasAdi._Descripcion
                txtMesa.Text = clsMesasAdi._Nombre & " / " & clsMesasAdi._Descripcion
                ' Either global flag changes the label to a waiting wording, and it is appended to
                ' the title without a leading dash.
                If gPeluqueria Or gGimnasio Then
                    lblMesa.Text = "Esperando "
                    Me.Text = Me.Text & "Esperando "
                Else
                    lblMesa.Text = "Mesa Adicional"
                    Me.Text = Me.Text & "Mesa Adicional "
                End If
                TabControl1.TabPages.Remove(TabPage4)

            Else
                ' With no visit source, a fast-food order is bound to the fixed table ID 1;
                ' otherwise ctlMesa1 is left as it was.
                If _PedidoComidaRapida1 Then
                    ctlMesa1.SetID(1)
                End If
            End If

            Dim ctlCli As New ctlClientes
            ' Style 196 cashiers, user type 3, get a separate customer list and cannot open the
            ' customer button.
            If gStyleBoliches1 = 196 And _tipoUsuarioID = 3 Then
                RellenarComboBox(cboCliente, ctlCli.DevolverClienteActivoParaCajero, True, "")
                butCliente.Enabled = False
            Else
                RellenarComboBox(cboCliente, ctlCli.DevolverClienteActivos, True, "")
            End If

            ' The customer is selected only after the combo has been filled.
            If visitaClienteID > 0 Then
                cboCliente.SelectedValue = visitaClienteID
            End If
            txtObservaciones.Text = visitaobservaciones
            If gStyleBoliches1 = 198 And desdeHistorico Then
                ' For style 198, reopening from history treats the observations text as the
                ' delivery date. Text that is not a date makes Convert.ToDateTime throw, which
                ' lands in the catch below.
                dtpFechaEntrega.Value = Convert.ToDateTime(NZ(visitaobservaciones, Today()))
            End If
            If gStyleBoliches1 = 373 Then
                butPagoalcontado.Text = "Cancelando"
            End If
            'Se usa el mismo boton para grabar para llevar y atender mesas; para los demas clientes cambia el texto
            ' al estar en el asistente de pago
            If gStyleBoliches1 = 268 Or gStyleBoliches1 = 389 Then
                butPagoalcontado.Text = "Pagar (F5)"
            End If

            If gStyleBoliches1 = 538 Then
                butPagoalcontado.Text = "Cobrar (F5)"
            End If

            If gStyleBoliches1 = 392 Then
                If _tipoUsuarioID = 1 Then
                    chb10Porcent.Enabled = True
                Else
                    ' Under style 392 only user type 1 can always change the 10 percent option;
                    ' other users lose it once the visit's bill has been printed.
                    If ctlVis.DevolverImprimioCuenta(ctlVis.GetID) Then
                        chb10Porcent.Enabled = False
                    Else
                        chb10Porcent.Enabled = True
                    End If
                End If

            End If
            ' Style 156 hides order cancelling from user type 3.
            If gStyleBoliches1 = 156 And _tipoUsuarioID = 3 Then
                butCancelarPedido.Visible = False
            End If

        Catch ex As Exception
            Dim logMessage As String = String.Format("{0:yyyy-MM-dd HH:mm:ss} - Error en {1}: {2} | StackTrace: {3}", DateTime.Now, System.Reflection.MethodBase.GetCurrentMethod().Name, ex.Message, ex.StackTrace)
            ' error.log is a relative path, so it is appended in the process's current directory.
            ' Each entry holds the time, method name, message and stack trace.
            File.AppendAllText("error.log", logMessage & vbCrLf)

            MsgBox("2. ini_ - " & ex.Message)
        End Try
    End Sub

End Class
