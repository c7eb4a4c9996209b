' Runs a counter screen where a pensioner keys in an identity code, is looked up in Clientes, and
' then either gets a lunch ticket printed at once or picks zero-priced products from a grid to
' order against prepaid meal packages. Load asks for a staff password, builds the tbPedido schema
' and binds it to dgvPedido. Process and verified then resolve the client, reload the product grid
' through CargarProdsVenta and show the remaining meals in lblAlmuerzos. When gStyleBoliches1
' equals 323, verified records one package use and prints a ticket by itself; otherwise
' buyPedir_Click later spends the grid quantities across packages, saves a visit with its detail
' lines and prints a receipt. lblAlmuerzos, txtCantidad and _clienteID carry state between these
' steps, and timer1 clears the screen after each attempt.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports ControlConsumoLib.ImprimiendoComandas
Imports ControlConsumoLib

Public Class frmPensionados
    ''' <summary>
    ''' Staff ID returned by the password dialog in Load; buyPedir_Click passes it to each detail
    ''' line it saves.
    ''' </summary>
    Dim _meseroIDlogged As Integer
    ''' <summary>
    ''' Stays 0 in this file; it is handed to frmOpcionesCombo when a combo row is edited.
    ''' </summary>
    Dim _TipoEnvio As Integer = 0
    ''' <summary>
    ''' Its GetID is passed to the product lookup in CargarProdsVenta; this file assigns it no ID.
    ''' </summary>
    Dim ctlMesa1 As New ControlConsumoLib.ctlMesas
    ''' <summary>
    ''' Order grid source: Load adds its columns, CargarProdsVenta rebuilds its rows on each client
    ''' lookup, and buyPedir_Click reads the quantities back through dgvPedido.
    ''' </summary>
    Dim tbPedido As New DataTable
    ''' <summary>
    ''' When True, the CellValueChanged handler ignores every edit; this file never sets it, so in
    ''' this file the handler runs on each change.
    ''' </summary>
    Dim flagAdicionandoProd As Boolean = False
    ''' <summary>
    ''' Client found by the last lookup; Process resets it to 0 first, and buyPedir_Click uses it to
    ''' load that client's current package.
    ''' </summary>
    Dim _clienteID As Integer

    ''' <summary>
    ''' Resolves the typed code to a client ID. Single quotes are doubled so the code can sit inside
    ''' the SQL string literal; with no % or _ in the code, LIKE matches the CI exactly, and if
    ''' several rows match only the first Id is used.
    ''' </summary>
    Protected Sub Process()
        Dim cliente As DataTable
        _clienteID = 0
        cliente = ControlConsumoLib.BD.ConsultaVer("select Id from Clientes where CI like '" & txtCodigo.Text.Replace("'", "''") & "'")

        ' Unknown code: show the message in red, play the refusal sound and start timer1 so its
        ' tick clears the label and the code a little later.
        If cliente.Rows.Count = 0 Then
            lblCliente.ForeColor = Color.Red
            Me.Invoke(New MethodInvoker(Sub() lblCliente.Text = "Este cliente no existe" & vbNewLine & "Por favor contacte a la administracion"))
            timer1.Enabled = True
            timer1.Start()
            My.Computer.Audio.Play(Directory.GetCurrentDirectory() + "/No.wav")
        Else
            ' The product grid is reloaded before verification, so quantities left over from a
            ' previous client are discarded.
            CargarProdsVenta()
            verified(cliente.Rows(0).Item(0))
        End If

    End Sub
    ''' <summary>
    ''' Shows the client's name and remaining meals, and in 323 style also takes one meal and prints
    ''' its ticket. timer1 is stopped first so a pending clear from an earlier attempt cannot wipe
    ''' the new result; any exception only shows a message box.
    ''' </summary>
    Sub verified(ByVal clienteID As Integer)
        Dim nombre As String = ""
        Dim apellido As String = ""
        Dim comentarios As String = ""
        Dim almuerzosRestantes As Integer
        Try
            timer1.Enabled = False
            timer1.Stop()
            ' From here on, each start of timer1 clears the screen five seconds later.
            timer1.Interval = 5000

            Dim detallecuenta_paquete As New ctlDetalleCuentas_Paquetes
            Dim cliente As New ControlConsumoLib.ctlClientes
            cliente.SetID(clienteID)
            cliente.getClientInfoByID(nombre, apellido)
            cliente.getClientCursoByIDComentarios(comentarios)
            ' Stored before the checks below, so it already holds this client on the early-exit
            ' paths as well.
            _clienteID = clienteID

            ' The ID is read back after the info lookups; 0 means the record could not be used,
            ' and this case reports on Label1 rather than lblCliente.
            If (cliente.GetID() = 0) Then
                pbMain.Image = My.Resources.Huellas
                Label1.ForeColor = Color.Red

                My.Computer.Audio.Play(Directory.GetCurrentDirectory() + "/No.wav")
                Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Ese cliente no esta bien registrado" & vbNewLine & "Por favor contacte a la administracion"))
                timer1.Enabled = True
                Exit Sub

            Else
                lblCliente.Text = nombre & " " & apellido

                Dim visita As New ControlConsumoLib.ctlVisitas
                If ConfigRennelor.configuration.gStyleBoliches1 = 323 Then
                    ' One ticket per day in 323 style; the code "1" skips this check. This exit
                    ' repeats the reset of the 323 block at the end, because Exit Sub would skip
                    ' it.
                    If visita.ClienteTieneVisitaHoyPensionados(clienteID) And txtCodigo.Text <> "1" Then
                        lblAlmuerzos.Text = "Ya saco ticket el día de hoy, contactese con el administrador por favor"
                        If ConfigRennelor.configuration.gStyleBoliches1 = 323 Then
                            txtCodigo.Text = ""
                            GroupBox1.Visible = False
                            timer1.Enabled = True
                            timer1.Start()
                        End If
                        Exit Sub
                    End If
                End If

                ' Remaining meal count from the package records. E.g. 4 here shows 4 in
                ' lblAlmuerzos, or 3 in 323 style once the meal below is taken.
                almuerzosRestantes = detallecuenta_paquete.returnCantPensionesVigentes(clienteID)
                If (almuerzosRestantes > 0) Then

                    If ConfigRennelor.configuration.gStyleBoliches1 = 323 Then

                        ' Reloads the client's current package into this object, so the package ID
                        ' read by the next three calls belongs to this client.
                        detallecuenta_paquete.ClienteTienePaqueteVigente(_clienteID)

                        ' Reset to 0 before the save, the same pattern buyPedir_Click uses for
                        ' each meal.
                        detallecuenta_paquete.SetUsoPaqueteID(0)
                        detallecuenta_paquete.GuardarUsoPaquete(Now, detallecuenta_paquete.GetDetalleCuenta_PaqueteID())
                        ' Adds one to the package's used count, matching the single usage row just
                        ' saved.
                        detallecuenta_paquete.ActualizarCantidadUsada(detallecuenta_paquete.GetDetalleCuenta_PaqueteID, 1)

                        ' Local count only, so the label shows the meals left after this one.
                        almuerzosRestantes = almuerzosRestantes - 1


                        ' The comments text fetched above goes into the ticket's Curso line;
                        ' paraLlevar is False and imprimir True, so the ticket always prints when
                        ' a printer is configured.
                        printComandasPensionado("Almuerzo", nombre & " " & apellido, comentarios, False, True)

                    End If


                    ' In the non-323 path this number is what buyPedir_Click compares the order
                    ' against, so it must stay numeric until the order is placed.
                    lblAlmuerzos.Text = almuerzosRestantes
                    My.Computer.Audio.Play(Directory.GetCurrentDirectory() + "/Welcome.wav")
                    ' Shows the order panel; the 323 block below hides it again at once, so only
                    ' the other styles let the client pick from the grid.
                    GroupBox1.Visible = True


                Else
                    My.Computer.Audio.Play(Directory.GetCurrentDirectory() + "/No.wav")
                    GroupBox1.Visible = False
                    ' Non-numeric text, so buyPedir_Click refuses any order until a new lookup
                    ' succeeds.
                    lblAlmuerzos.Text = "Almuerzo agotados"
                End If
            End If

            ' In 323 style every path reaching here clears the code, hides the panel and restarts
            ' timer1. In other styles timer1 stays stopped here, so the screen remains until an
            ' order or a cancel.
            If ConfigRennelor.configuration.gStyleBoliches1 = 323 Then
                txtCodigo.Text = ""
                GroupBox1.Visible = False
                timer1.Enabled = True
                timer1.Start()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
   
    ''' <summary>
    ''' Paints the cell normally, then draws the _Error image, 50 by 50, centred over it, for the
    ''' column at collection index 2 (its position in Columns, not its DisplayIndex). E.g. a cell at
    ''' left 10, top 20, 120 wide and 60 high gets the image at x = 10 + 70/2 = 45 and y = 20 + 10/2
    ''' = 25.
    ''' </summary>
    Private Sub grid_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvPedido.CellPainting
        ' The header row (index -1) keeps default painting.
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex = 2 Then
            Dim w As Integer = 50
            Dim h As Integer = 50
            Dim x As Double = e.CellBounds.Left + (e.CellBounds.Width - w) / 2
            Dim y As Double = e.CellBounds.Top + (e.CellBounds.Height - h) / 2

            e.Paint(e.CellBounds, DataGridViewPaintParts.All)

            e.Graphics.DrawImage(My.Resources._Error, New Rectangle(x, y, w, h))
            ' Handled stops the grid from painting the cell again over the image.
            e.Handled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtCodigo.Text.Length = 0 Then Return

        Try
            If Not IsNumeric(txtCodigo.Text) Then Return
            Dim codigoID As Integer = txtCodigo.Text
        Catch ex As Exception
            Return
        End Try
        If txtCodigo.Text.Length = 0 Then Return
    End Sub


    ''' <summary>
    ''' Sets up the form in order: background and colours, the staff password dialog, then the
    ''' tbPedido schema and the grid layout that depends on it.
    ''' </summary>
    Private Sub frmInputBoxPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The image is read from the file obj1 in the startup folder; if the file is missing,
        ' FromFile throws and Load stops here.
        pbMain.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "obj1"))
        dgvPedido.BackgroundColor = PropiedadesGenerales.ColorFondo
        Me.BackColor = PropiedadesGenerales.ColorFondo
        Dim logInForm As New frmInputBoxPassword
        ' With _soloClave set, the dialog asks only for the password; it returns the staff ID in
        ' _MeseroID, with 0 when no valid login was made.
        logInForm._soloClave = True
        logInForm.ShowDialog()
        ' Close is only requested here; the rest of Load still runs before the form goes away.
        If logInForm._MeseroID = 0 Then Me.Close()
        _meseroIDlogged = logInForm._MeseroID

        ' The order in which columns are added fixes each column's collection index, which
        ' grid_CellPainting relies on. The names are the keys every other method uses to read and
        ' write cells.
        Dim cl As DataColumn
        cl = New DataColumn()
        cl.DataType = System.Type.GetType("System.Int32")
        cl.ColumnName = "ID"
        tbPedido.Columns.Add(cl)
        cl = Nothing
        Dim clm As DataColumn
        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Int32")
        clm.ColumnName = "ProductoID"
        tbPedido.Columns.Add(clm)
        clm = Nothing

        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Double")
        clm.ColumnName = "Precio"
        tbPedido.Columns.Add(clm)
        clm = Nothing
        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Int32")
        clm.ColumnName = "Stock"
        tbPedido.Columns.Add(clm)
        clm = Nothing
        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Double")
        clm.ColumnName = "Cantidad"
        tbPedido.Columns.Add(clm)
        clm = Nothing

        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.String")
        clm.ColumnName = "Producto"

        tbPedido.Columns.Add(clm)
        clm = Nothing

        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.String")
        clm.ColumnName = "Impresora"

        tbPedido.Columns.Add(clm)
        clm = Nothing

        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Int32")
        clm.ColumnName = "ManejarStock"

        tbPedido.Columns.Add(clm)
        clm = Nothing


        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Double")
        clm.ColumnName = "Total"
        tbPedido.Columns.Add(clm)
        clm = Nothing
        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.String")
        clm.ColumnName = "Observaciones"
        tbPedido.Columns.Add(clm)
        clm = Nothing
        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Boolean")
        clm.ColumnName = "ConRecipienteLlevar"

        tbPedido.Columns.Add(clm)
        clm = Nothing
        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Boolean")
        clm.ColumnName = "porKilo"
        tbPedido.Columns.Add(clm)
        clm = Nothing

        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.String")
        clm.ColumnName = "ProductosCombo"
        tbPedido.Columns.Add(clm)
        clm = Nothing

        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Int32")
        clm.ColumnName = "MeseroID"
        tbPedido.Columns.Add(clm)
        clm = Nothing

        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Int32")
        clm.ColumnName = "AlmacenID"
        tbPedido.Columns.Add(clm)
        clm = Nothing


        clm = New DataColumn()
        clm.DataType = System.Type.GetType("System.Int32")
        clm.ColumnName = "Sector"
        tbPedido.Columns.Add(clm)
        clm = Nothing

        ' Binding creates one grid column per table column, so the hiding and sizing below must
        ' come after it.
        dgvPedido.DataSource = tbPedido
        dgvPedido.Columns("AlmacenID").Visible = False

        dgvPedido.Columns("ProductoID").Visible = False
        dgvPedido.Columns("Precio").Visible = False
        dgvPedido.Columns("Observaciones").Visible = False
        dgvPedido.Columns("Impresora").Visible = False
        dgvPedido.Columns("ManejarStock").Visible = False
        dgvPedido.Columns("ConRecipienteLlevar").Visible = False
        dgvPedido.Columns("ConRecipienteLlevar").Visible = False
        dgvPedido.Columns("Observaciones").Visible = False
        dgvPedido.Columns("ProductosCombo").Visible = False
        dgvPedido.Columns("porKilo").Visible = False
        dgvPedido.Columns("MeseroID").Visible = False
        dgvPedido.Columns("ProductosCombo").Visible = False
        dgvPedido.Columns("porKilo").Visible = False
        dgvPedido.Columns("MeseroID").Visible = False


        dgvPedido.Columns("Total").Visible = False


        ' Menos and Mas are unbound button columns handled in dgvPedido1_CellClick. With
        ' Cantidad's DisplayIndex set to 1 below, each row reads minus, quantity, plus.
        Dim dgvbtnColumn As New DataGridViewButtonColumn
        dgvbtnColumn.Name = "Menos"
        dgvPedido.Columns.Add(dgvbtnColumn)
        dgvPedido.Columns("Menos").HeaderText = "-"
        dgvPedido.Columns("Menos").Width = 40
        dgvPedido.Columns("Menos").DisplayIndex = 0


        Dim dgvbtnColumn2 As New DataGridViewButtonColumn
        dgvbtnColumn2.Name = "Mas"
        dgvPedido.Columns.Add(dgvbtnColumn2)
        dgvPedido.Columns("Mas").HeaderText = "+"
        dgvPedido.Columns("Mas").Width = 40
        dgvPedido.Columns("Mas").DisplayIndex = 2


        dgvPedido.Columns("Cantidad").Width = 30
        dgvPedido.Columns("Cantidad").HeaderText = "Cant."
        dgvPedido.Columns("Precio").Width = 60
        dgvPedido.Columns("Total").Width = 60
        dgvPedido.Columns("ID").Visible = False


        With dgvPedido
            .AutoSize = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .AutoSize = False

            .Columns("Cantidad").DisplayIndex = 1
            .Columns("Mas").Width = 50
            .Columns("Menos").Width = 50
            .Columns("Cantidad").Width = 45
            .Columns("Total").Width = 45
            .Columns("Stock").Width = 50
            .Columns("Stock").ReadOnly = True
            .Columns("Producto").Width = 350
            .Columns("Total").ReadOnly = True
            .Columns("Producto").ReadOnly = True
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .ColumnHeadersHeight = 100

            ' Keyboard mode lets staff add rows and type quantities directly;
            ' dgvDetalle_CellValueChanged then skips its current-cell reset.
            If ConfigRennelor.configuration.gVentaExpressTeclado() Then
                .AllowUserToAddRows = True
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Else
                .AllowUserToAddRows = False
            End If

            .RowHeadersVisible = False
            ' Formats by value type: integer columns such as Stock show grouped whole numbers
            ' (1234 as 1,234 with a comma group separator), and Double columns such as Cantidad
            ' show up to three decimals (2.5 as 2.5). Columns without a ValueType keep the default
            ' style.
            For x As Integer = 0 To .ColumnCount - 1
                .Columns(x).SortMode = DataGridViewColumnSortMode.NotSortable

                If Not .Columns(x).ValueType Is Nothing Then
                    If .Columns(x).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(x).DefaultCellStyle.Format = "###,###,##0"
                        .Columns(x).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    ElseIf .Columns(x).ValueType.Name = "Double" Or .Columns(x).ValueType.Name = "Decimal" Or .Columns(x).ValueType.Name = "Double" Then
                        .Columns(x).DefaultCellStyle.Format = "###,###,##0.###"
                        .Columns(x).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


                    End If
                End If


            Next

        End With


        ' In 323 style the order panel starts hidden, because verified handles the whole meal
        ' there.
        If ConfigRennelor.configuration.gStyleBoliches1 = 323 Then
            GroupBox1.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the order grid with every product that has stock, is not deleted, has price 0 and
    ''' has CantidadPaquete 1. Each row starts at quantity 0, takes its printer, stock handling and
    ''' sector data from the product lookup, and gets Precio and Total passed through toDecimalSIN.
    ''' </summary>
    Sub CargarProdsVenta()
        tbPedido.Rows.Clear()
        Dim tb As DataTable = BD.ConsultaVer("Nombre,Stock1", "Productos", "Stock1 > 0 and borrado=" & armarBolean(0) & " and precio=0 and CantidadPaquete=1")
        Dim row As DataRow
        Dim pwd As String


        For ii = 0 To tb.Rows.Count - 1
            row = tbPedido.NewRow
            row("ID") = 0
            row("Producto") = tb.Rows(ii).Item("Nombre")
            row("Cantidad") = 0
            row("Impresora") = ""
            row("ManejarStock") = 0
            row("Stock") = tb.Rows(ii).Item("Stock1")
            row("ConRecipienteLlevar") = False
            Dim porKilo As Boolean = False
            Dim esReceta As Boolean = False
            Dim esCombo As Boolean = False

            row("Precio") = 0
            row("AlmacenID") = 0
            Dim p1 As New ControlConsumoLib.ctlProductos
            row("Sector") = 0
            ' Product lookup by name for this row, using the row's own cells as its arguments;
            ' afterwards p1 supplies the ProductoID stored below.
            pwd = p1.ToReturnProductosPriceImpresoraByName1(ctlMesa1.GetID, row("Producto"), row("Precio"), row("Impresora"), row("ManejarStock"), row("ConRecipienteLlevar"), porKilo, esCombo, esReceta, row("AlmacenID"), row("Sector"), 0)

            ' toDecimalSIN gets 2 as its second argument, or 5 when the product's Sector equals
            ' FactSectores.Hotel.
            Dim sector As Integer = 2
            If row("Sector") = ControlConsumoLib.clsFactElecConfig.FactSectores.Hotel Then
                sector = 5
            End If

            ' The factor is fixed at 1, so Precio keeps its looked-up value apart from
            ' toDecimalSIN. Total comes out as 0 because Cantidad starts at 0.
            Dim porcentajeArriendo As Single = 1
            row("Precio") = toDecimalSIN(row("Precio") * porcentajeArriendo, sector)
            row("Total") = toDecimalSIN(row("Cantidad") * row("Precio"), sector)

            ' The name match ignores case, so a product named Sopa is never stock-managed in this
            ' order.
            If row("Producto").ToString.ToUpper = "SOPA" Then
                row("ManejarStock") = 0
            End If
            row("ProductoID") = p1.GetProductoID
            row("MeseroID") = 0
            row("ProductosCombo") = ""
            tbPedido.Rows.Add(row)

            dgvPedido.Refresh()
        Next

    End Sub

    ''' <summary>
    ''' Enter (character 13) in the code box submits the code, the same as Button1.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            Process()
        End If
    End Sub
    ''' <summary>
    ''' Keypad buttons append digits to the code. The button numbers do not match the digits they
    ''' add; for example Button3 adds 9.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        txtCodigo.Text &= "1"
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        txtCodigo.Text &= "2"
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        txtCodigo.Text &= "3"
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        txtCodigo.Text &= "4"
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        txtCodigo.Text &= "5"
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        txtCodigo.Text &= "6"
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        txtCodigo.Text &= "9"
    End Sub

    ''' <summary>
    ''' Clears the code and returns focus so the next key press lands in the box.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        txtCodigo.Text = ""
        txtCodigo.Focus()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        txtCodigo.Text &= "0"
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        txtCodigo.Text &= "7"
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        txtCodigo.Text &= "8"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' One-shot clear: resets the name, the code and the meal label, then stops itself, so it fires
    ''' once per Start. The "-" it leaves in lblAlmuerzos also makes buyPedir_Click reject orders
    ''' until the next lookup. Invoke runs each assignment on the form's thread.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer1.Tick
        Me.Invoke(New MethodInvoker(Sub() lblCliente.Text = ""))
        Me.Invoke(New MethodInvoker(Sub() txtCodigo.Text = ""))
        Me.Invoke(New MethodInvoker(Sub() lblAlmuerzos.Text = "-"))
        timer1.Stop()
        timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets the screen after an order or a cancel. Setting each Cantidad to 0 raises
    ''' CellValueChanged, which recomputes txtCantidad, so the shown total drops to 0 as well.
    ''' </summary>
    Sub volverTodo()
        Dim nn As Integer = dgvPedido.Rows.Count - 1
        For ir = 0 To nn
            dgvPedido.Rows(ir).Cells("Cantidad").Value = 0
        Next

        GroupBox1.Visible = False
        txtCodigo.Text = ""
        lblAlmuerzos.Text = "-"
        lblCliente.Text = ""
    End Sub

    ''' <summary>
    ''' Keeps each edited quantity valid. A blank quantity becomes 0, Precio and Total are forced to
    ''' 0 whatever the quantity, and the quantity is capped at Stock, e.g. typing 5 with Stock 3
    ''' leaves 3. Each of these writes raises this event again, but only the Cantidad column is
    ''' processed, so the nested calls end quickly.
    ''' </summary>
    Private Sub dgvDetalle_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPedido.CellValueChanged
        If Not flagAdicionandoProd Then
            If e.RowIndex = -1 Then Exit Sub
            Dim id As Integer = e.ColumnIndex
            With dgvPedido
                ' Rows without a ProductoID, such as the blank new row in keyboard mode, are
                ' ignored.
                If NZ(.Rows(e.RowIndex).Cells("ProductoID").Value, 0) = 0 Then
                    Exit Sub
                End If
                If .Columns(e.ColumnIndex).Name = "Cantidad" Then
                    If e.RowIndex = -1 Then Exit Sub
                    If (IsDBNull(.Rows(e.RowIndex).Cells("Cantidad").Value)) Then
                        .Rows(e.RowIndex).Cells("Cantidad").Value = 0
                    End If
                    If .Rows(e.RowIndex).Cells("Cantidad").Value = 0 Then
                        .Rows(e.RowIndex).Cells("Precio").Value = 0
                        .Rows(e.RowIndex).Cells("Total").Value = 0
                    Else
                        .Rows(e.RowIndex).Cells("Precio").Value = 0
                        .Rows(e.RowIndex).Cells("Total").Value = 0
                    End If
                    If (.Rows(e.RowIndex).Cells("Cantidad").Value > .Rows(e.RowIndex).Cells("stock").Value) Then
                        .Rows(e.RowIndex).Cells("Cantidad").Value = .Rows(e.RowIndex).Cells("stock").Value
                    End If
                    ' Clearing CurrentCell first forces the grid back onto the Cantidad cell of
                    ' the same row; any failure there is ignored.
                    If Not ConfigRennelor.configuration.gVentaExpressTeclado() Then
                        Dim rw As Integer = .CurrentRow.Index
                        Try
                            .CurrentCell = Nothing
                            .CurrentCell = .Rows(rw).Cells(dgvPedido.Columns("Cantidad").Index)
                        Catch ex As Exception

                        End Try

                    End If
                    CalcularMontoPedido()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Submits the typed code, the same as Enter in the code box.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Process()
    End Sub

    ''' <summary>
    ''' Despite its name, this totals quantities, not money: positive Cantidad values are summed
    ''' into an Integer and shown in txtCantidad. E.g. rows of 2, 0 and 1 give "3". A fractional sum
    ''' is rounded when stored in the Integer, so 1.5 alone gives 2.
    ''' </summary>
    Sub CalcularMontoPedido()
        Dim Monto As Integer = 0

        If dgvPedido.RowCount > 0 Then
            For i As Integer = 0 To dgvPedido.RowCount - 1
                If Not (IsDBNull(dgvPedido.Rows(i).Cells("Cantidad").Value)) Then
                    If (dgvPedido.Rows(i).Cells("Cantidad").Value > 0) Then
                        Monto = Monto + NZ(dgvPedido.Rows(i).Cells("Cantidad").Value, 0)
                    End If
                End If
            Next
        End If
        txtCantidad.Text = Monto.ToString("#0")
    End Sub

    ''' <summary>
    ''' Spends the chosen quantities against the client's packages, saves a visit with one detail
    ''' line per ordered product, advances the order number and prints a receipt. The button is
    ''' disabled while this runs so a second click cannot start another save.
    ''' </summary>
    Private Sub buyPedir_Click(sender As System.Object, e As System.EventArgs) Handles buyPedir.Click
        buyPedir.Enabled = False
        ' lblAlmuerzos holds "-" or "Almuerzo agotados" after a reset or when no meals remain, so
        ' this check also blocks ordering in those states.
        If (Not IsNumeric(txtCantidad.Text)) Or (Not IsNumeric(lblAlmuerzos.Text)) Then
            MsgBox("Revise las cantidades por favor!")
            buyPedir.Enabled = True
            Exit Sub
        Else
            Dim total As Integer = CInt(lblAlmuerzos.Text)
            Dim cc As Integer = CInt(txtCantidad.Text)
            ' E.g. 2 meals left and 3 chosen gives "No puede pedir mas de 2".
            If total < cc Then
                MsgBox("No puede pedir mas de " & total)
                buyPedir.Enabled = True
                Exit Sub
            End If

            ' Started here so the labels clear a few seconds after this order.
            timer1.Enabled = True
            timer1.Start()

            Dim detcp As New ctlDetalleCuentas_Paquetes
            ' Loads the client's current package. False means none is current, and the order is
            ' refused as expired.
            If detcp.ClienteTienePaqueteVigente(_clienteID) Then
                If detcp.GetDetalleCuenta_PaqueteID > 0 Then
                    Dim pensionUsadas As Integer = CInt(txtCantidad.Text)
                    Dim cantRestantePaquete As Integer = detcp.GetCantidadRestante
                    Dim x As Integer = 0
                    ' Records one usage per meal. It writes the used count to the package when
                    ' that package runs out or the order is done, then moves to the next current
                    ' package. E.g. 3 meals with 2 left in package A: two usages on A,
                    ' ActualizarCantidadUsada(A, 2), reload to package B, one usage,
                    ' ActualizarCantidadUsada(B, 1), stop. x counts the usages since the last
                    ' write; with 0 meals the loop body does not run.
                    For i As Double = 0 To CDbl(txtCantidad.Text) - 1
                        x = x + 1
                        detcp.SetUsoPaqueteID(0)
                        detcp.GuardarUsoPaquete(Now, detcp.GetDetalleCuenta_PaqueteID())
                        pensionUsadas = pensionUsadas - 1
                        cantRestantePaquete = cantRestantePaquete - 1
                        If cantRestantePaquete = 0 Or pensionUsadas = 0 Then
                            detcp.ActualizarCantidadUsada(detcp.GetDetalleCuenta_PaqueteID, x)
                            If pensionUsadas = 0 Then
                                Exit For
                            End If
                            ' The reload picks the client's next current package, and its
                            ' remaining count restarts the countdown.
                            detcp.ClienteTienePaqueteVigente(_clienteID)
                            cantRestantePaquete = detcp.GetCantidadRestante()
                            x = 0
                        End If
                    Next

                    ' The order number is read, then the stored value is advanced by one. The
                    ' value read is the one used for the detail lines and the receipt.
                    Dim conf As New ControlConsumoLib.ctlConfiguraciones
                    Dim nroOrden As Integer = conf.devolverNroOrden
                    conf.GuardarNroOrden(nroOrden + 1)

                    Dim v As New ControlConsumoLib.ctlVisitas
                    v.SetID(0)

                    ' Saves a new visit with zero values so the detail lines below have a visit ID
                    ' to attach to.
                    v.Save(Now, 0, 0, 0, 0, "", 0)

                    Dim p As New ControlConsumoLib.ctlDetalleCuenta

                    ' One detail line per row with a positive quantity, with a total of quantity
                    ' times Precio. Precio is 0 after any quantity change, so the total is 0
                    ' unless a later combo edit set a price. The take-away flag follows the
                    ' visit's ParaLlevarID.
                    For it As Integer = 0 To dgvPedido.RowCount - 1
                        If dgvPedido.Rows(it).Cells("Cantidad").Value > 0 Then
                            p.SetID(0)
                            p.Save1(dgvPedido.Rows(it).Cells("Cantidad").Value,
                            Now, v.GetID,
                            dgvPedido.Rows(it).Cells("ProductoID").Value,
                            dgvPedido.Rows(it).Cells("Precio").Value,
                            0, dgvPedido.Rows(it).Cells("Cantidad").Value * dgvPedido.Rows(it).Cells("Precio").Value,
                            False, dgvPedido.Rows(it).Cells("MeseroID").Value,
                            dgvPedido.Rows(it).Cells("ManejarStock").Value,
                            NZ(dgvPedido.Rows(it).Cells("ProductosCombo").Value, ""),
                            False, 1, _meseroIDlogged,
                            NZ(dgvPedido.Rows(it).Cells("Observaciones").Value, ""), 0, False, 0, nroOrden, 0, dgvPedido.Rows(it).Cells("AlmacenID").Value, If(v.GetParaLlevarID() > 0, True, False), 0, 0)
                        End If
                    Next

                    Try

                        ' Reads back the visit's saved lines to build the receipt, which names the
                        ' client and shows the plates left; e.g. 5 left and 2 ordered prints 3.
                        Dim detalleRawCuenta As DataTable = p.ToReturnCuentaTotalFromVisitaFacturacion(v.GetID, 0)

                        ControlConsumoLib.ImprimiendoComandas.printCuentaTotalFactura(detalleRawCuenta, "Pensionado: " & lblCliente.Text & vbNewLine & "N. PLATOS RESTANTES: " & (total - cc), "", True, nroOrden, v.GetID, False, "", "")
                    Catch ex As Exception
                        ' A failed print is not reported; the order stays saved and the screen is
                        ' still reset.
                        buyPedir.Enabled = True
                    End Try

                    volverTodo()
                End If
            Else
                ' No current package: refuse the order and reset the screen.
                MsgBox("El paquete esta expirado!")
                volverTodo()
            End If
            buyPedir.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Handles the button and action columns by column name. Quantity changes made here also raise
    ''' CellValueChanged, so stock capping and txtCantidad are applied there again with the same
    ''' result.
    ''' </summary>
    Private Sub dgvPedido1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPedido.CellClick
        Try
            Dim theView As New DataGridView
            theView = CType(sender, DataGridView)
            If e.RowIndex = -1 Then Exit Sub
            Dim id As Integer = e.ColumnIndex
            If id > -1 Then
                Select Case theView.Columns(e.ColumnIndex).Name
                    Case "Borrar"
                        theView.Rows.RemoveAt(e.RowIndex)
                        CalcularMontoPedido()
                    Case "Mas"
                        ' Plus stops at Stock: quantity 2 with Stock 3 becomes 3, and a further
                        ' click keeps 3.
                        If (theView.Rows(e.RowIndex).Cells("Cantidad").Value + 1) > (NZ(theView.Rows(e.RowIndex).Cells("Stock").Value, 0)) Then
                            theView.Rows(e.RowIndex).Cells("Cantidad").Value = (NZ(theView.Rows(e.RowIndex).Cells("Stock").Value, 0))
                        Else
                            theView.Rows(e.RowIndex).Cells("Cantidad").Value = NZ(theView.Rows(e.RowIndex).Cells("Cantidad").Value, 0) + 1
                        End If
                        CalcularMontoPedido()

                    Case "Menos"
                        ' Minus acts only on positive quantities. A fractional 0.5 would go below
                        ' zero, so it is set to 0 instead.
                        If theView.Rows(e.RowIndex).Cells("Cantidad").Value > 0 Then
                            If (theView.Rows(e.RowIndex).Cells("Cantidad").Value - 1 < 0) Then
                                theView.Rows(e.RowIndex).Cells("Cantidad").Value = 0
                            Else
                                theView.Rows(e.RowIndex).Cells("Cantidad").Value = theView.Rows(e.RowIndex).Cells("Cantidad").Value - 1
                            End If
                            CalcularMontoPedido()
                        End If

                    Case "Total"
                        'nada.
                    Case "ObservacionesButton"
                        ' Irish style edits the note as free text in its own dialog and skips the
                        ' combo handling.
                        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Irish Then
                            Dim frmEntObservacionesIrishV As New frmEntObservacionesIrish
                            frmEntObservacionesIrishV.txtCodigo.Text = NZ(theView.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                            frmEntObservacionesIrishV.ShowDialog()
                            theView.Rows(e.RowIndex).Cells("Observaciones").Value = frmEntObservacionesIrishV.txtCodigo.Text
                            Exit Sub
                        End If

                        ' Rows with combo contents open the combo editor. With a quantity above 1,
                        ' the user is told combos need quantity 1 and only the note is edited.
                        If NZ(theView.Rows(e.RowIndex).Cells("ProductosCombo").Value, "") <> "" Then
                            'modificar combo
                            If theView.Rows(e.RowIndex).Cells("Cantidad").Value > 1 Then
                                MsgBox("Solo puede modificar combos con cantidad 1")
                                Dim oo As New ControlConsumoLib.ctlObservacionesCocina
                                Dim dt As DataTable
                                dt = oo.devolverObservaciones()
                                If dt.Rows.Count > 0 Then
                                    Dim frmEntElegirObservacionesV As New frmEntElegirObservaciones
                                    frmEntElegirObservacionesV.ShowDialog()
                                    theView.Rows(e.RowIndex).Cells("Observaciones").Value = frmEntElegirObservacionesV._observaciones
                                Else

                                    Dim frmObservacionesPedidoV As New frmObservacionesPedido
                                    frmObservacionesPedidoV.ini_(True)
                                    frmObservacionesPedidoV.txtCodigo.Text = NZ(theView.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                                    frmObservacionesPedidoV.ShowDialog()
                                    theView.Rows(e.RowIndex).Cells("Observaciones").Value = frmObservacionesPedidoV._Observaciones
                                End If
                                Exit Sub
                            End If
                            Dim pp As New ControlConsumoLib.ctlProductos
                            pp.SetProductoID(theView.Rows(e.RowIndex).Cells("ProductoID").Value)
                            pp.cargarDatosSinStock(0)
                            ' The editor gets the product, quantity, product type and _TipoEnvio.
                            ' On OK its selection replaces ProductosCombo.
                            With New frmOpcionesCombo
                                .ini_(theView.Rows(e.RowIndex).Cells("ProductoID").Value, theView.Rows(e.RowIndex).Cells("Cantidad").Value, pp.GetTipoProductoID(), _TipoEnvio)
                                .ShowDialog()
                                If .DialogResult = Windows.Forms.DialogResult.OK Then
                                    ' Drops the last character of the selection list before it is
                                    ' stored.
                                    If ._listadoProductos.Length > 0 Then ._listadoProductos = ._listadoProductos.Substring(0, ._listadoProductos.Length - 1)
                                    theView.Rows(e.RowIndex).Cells("ProductosCombo").Value = ._listadoProductos
                                    Dim m As New ControlConsumoLib.ctlProductos
                                    m.SetProductoID(theView.Rows(e.RowIndex).Cells("ProductoID").Value)
                                    m.cargarDatosSinStock(0)
                                    ' Unit price: an override price plus extras is spread over the
                                    ' quantity; otherwise the extras are spread over it on top of
                                    ' the product's price. E.g. quantity 2, base 10 and extra 4
                                    ' give 10 + 4/2 = 12.
                                    If ._modificaPrecioo > 0 Then
                                        theView.Rows(e.RowIndex).Cells("Precio").Value = (._modificaPrecioo + ._precioExtra1) / theView.Rows(e.RowIndex).Cells("Cantidad").Value
                                    Else
                                        theView.Rows(e.RowIndex).Cells("Precio").Value = m.getPrecio + (._precioExtra1 / theView.Rows(e.RowIndex).Cells("Cantidad").Value)
                                    End If
                                    ' Mode 1 rounds Total to the nearest 0.5: 12.3 doubles to
                                    ' 24.6, rounds to 25 and halves to 12.5. Math.Round sends
                                    ' exact halves to the even number, so 12.25 gives 12. Mode 2
                                    ' passes 0 to toDecimalSIN and any other mode passes 2.
                                    If gRedonderCentavosGlocal = 1 Then
                                        Dim dm As Double
                                        dm = FormatNumber((CDbl(Math.Round(theView.Rows(e.RowIndex).Cells("Cantidad").Value * theView.Rows(e.RowIndex).Cells("Precio").Value * 2).ToString()) _
                                                                                         / 2), 1)
                                        theView.Rows(e.RowIndex).Cells("Total").Value = dm
                                    ElseIf gRedonderCentavosGlocal = 2 Then
                                        theView.Rows(e.RowIndex).Cells("Total").Value = toDecimalSIN(theView.Rows(e.RowIndex).Cells("Cantidad").Value * theView.Rows(e.RowIndex).Cells("Precio").Value, 0)
                                    Else
                                        theView.Rows(e.RowIndex).Cells("Total").Value = toDecimalSIN(theView.Rows(e.RowIndex).Cells("Cantidad").Value * theView.Rows(e.RowIndex).Cells("Precio").Value, 2)
                                    End If
                                Else
                                    ' Cancelling the combo editor falls back to editing the note.
                                    Dim oo As New ControlConsumoLib.ctlObservacionesCocina
                                    Dim dt As DataTable
                                    dt = oo.devolverObservaciones()
                                    If dt.Rows.Count > 0 Then
                                        Dim frmEntElegirObservacionesV As New frmEntElegirObservaciones
                                        frmEntElegirObservacionesV.ShowDialog()
                                        theView.Rows(e.RowIndex).Cells("Observaciones").Value = frmEntElegirObservacionesV._observaciones
                                    Else

                                        Dim frmObservacionesPedidoV As New frmObservacionesPedido
                                        frmObservacionesPedidoV.ini_(True)
                                        frmObservacionesPedidoV.txtCodigo.Text = NZ(theView.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                                        frmObservacionesPedidoV.ShowDialog()
                                        theView.Rows(e.RowIndex).Cells("Observaciones").Value = frmObservacionesPedidoV._Observaciones
                                    End If
                                End If
                            End With
                        Else
                            ' Plain rows get a picker when kitchen observations are configured,
                            ' and otherwise a free-text dialog prefilled with the current note.
                            Dim oo As New ControlConsumoLib.ctlObservacionesCocina
                            Dim dt As DataTable
                            dt = oo.devolverObservaciones()
                            If dt.Rows.Count > 0 Then
                                Dim frmEntElegirObservacionesV As New frmEntElegirObservaciones
                                frmEntElegirObservacionesV.ShowDialog()
                                theView.Rows(e.RowIndex).Cells("Observaciones").Value = frmEntElegirObservacionesV._observaciones
                            Else

                                Dim frmObservacionesPedidoV As New frmObservacionesPedido
                                frmObservacionesPedidoV.ini_(True)
                                frmObservacionesPedidoV.txtCodigo.Text = NZ(theView.Rows(e.RowIndex).Cells("Observaciones").Value, "")
                                frmObservacionesPedidoV.ShowDialog()
                                theView.Rows(e.RowIndex).Cells("Observaciones").Value = frmObservacionesPedidoV._Observaciones
                            End If

                        End If

                End Select
            End If

        Catch exception As Exception
            MsgBox(exception.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Abandons the order without saving anything and puts focus back in the code box.
    ''' </summary>
    Private Sub butCancelar_Click(sender As System.Object, e As System.EventArgs) Handles butCancelar.Click
        volverTodo()
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Double-clicking the main picture closes the form.
    ''' </summary>
    Private Sub pbMain_DoubleClick(sender As System.Object, e As System.EventArgs) Handles pbMain.DoubleClick
        Me.Close()
    End Sub

    Private Sub frmPensionados_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = 118 Then 'F7
            FuncKeysModule(e.KeyValue)
            e.Handled = True
        Else
            ' Other keys are left for normal handling.
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' F7 asks for the code in an input box and runs the same lookup as Enter. Cancel returns an
    ''' empty string, which is not numeric and ends in an empty message box.
    ''' </summary>
    Sub FuncKeysModule(ByVal value As Keys)
        Dim valor As String
        Select Case value
            Case Keys.F7
                valor = InputBox("Introduzca si codigopor favor", "Codigo", "")
                If IsNumeric(valor) Then
                    txtCodigo.Text = valor
                    Process()
                Else
                    MsgBox("")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Prints a one-item ticket, quantity 1 and the given product, on the physical account printer.
    ''' Nothing prints when imprimir is False or no such printer name is configured; a configured
    ''' printer that cannot be found shows a message instead.
    ''' </summary>
    Public Sub printComandasPensionado(ByVal producto As String, ByVal alumno As String, ByVal Curso As String, ByVal paraLlevar As Boolean, ByVal imprimir As Boolean, Optional ByRef error1 As String = "")
        If Not imprimir Then Exit Sub
        Dim impresoraSeleccionada As String = ""
        Dim nroImpresoraSeleccionada As Integer = 0

        Dim impresoraList1(1) As String
        nroImpresoraSeleccionada = 0
        impresoraSeleccionada = ""

        Dim imp As New ControlConsumoLib.ctlImpresoras

        If imp.devolverImpresoraCuentaFisico.Length > 0 Then
            impresoraList1(0) = imp.devolverImpresoraCuentaFisico
            impresoraSeleccionada = impresoraList1(0)
            nroImpresoraSeleccionada = 1
        End If

        Dim encontroImpre As Boolean = False

        If Len(impresoraList1(0)) > 0 Then
            ' The encontroImpre flag passed to the constructor is checked right after creation,
            ' before anything is written.
            Dim prn As New PrinterClass(My.Application.Info.DirectoryPath, impresoraList1(0), encontroImpre, "Welravio Ticket", False)
            If Not encontroImpre Then
                MsgBox("No puedo encontrar la impresor -a " & impresoraList1(0))
                Exit Sub
            End If

            ' Layout: a large centred title, then date, name and Curso lines, a ruled heading row
            ' of Cant and Descripcion, and one row with 1 and the product before the paper is cut.
            With prn
                .AlignCenter()
                .MaxFont()
                .Bold = True

                Dim txtTitulo As String = "Pedido"
                .AlignCenter()
                .GotoSixth(3)
                .WriteChars(txtTitulo)
                .WriteLine("")
                .WriteLine("")
                .GotoSixth(1)
                .AlignLeft()

                .WriteLine("Fecha:" & Date.Now.ToString)
                .WriteLine("Nombre:" & alumno)
                .WriteLine("Curso:" & Curso)

                .NormalBiggerFont()

                .DrawLine()
                .GotoSixth(1)
                .WriteChars("")

                .GotoSixth(1)
                .WriteChars("Cant")

                .GotoSixth(2)
                .WriteChars("   Descripcion")
                .WriteLine("")
                .DrawLine()

                .NormalFont()
                .WriteLine("")
                .GotoSixth(1)
                .WriteChars("1")
                .GotoSixth(2)
                .WriteChars(producto)
                .WriteLine("")
                .CutPaper()
                .EndDoc()
            End With
        End If

    End Sub


End Class
