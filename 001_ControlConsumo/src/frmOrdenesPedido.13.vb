' Prints paper slips for the order form: per-unit tickets for combo rows, a "BORRANDO" slip for
' each removed line and a "PEDIDO CANCELADO" slip. It also moves the selection in the product list
' and opens the package calendar. Cancelling an order runs in a fixed order: each line of the
' visit is removed, logged as deleted, has its advance and payments undone and gets its slip from
' Borrando. Only then is the cancelled-order slip printed and the visit freed. Every slip goes
' through a new PrinterClass, whose constructor sets the found flag passed to it, and ends with
' CutPaper and EndDoc.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Printing
Imports System.Net.Http

Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports ConfigRennelor

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Prints one ticket per unit of every grid row whose ProductosCombo is not empty, always on
    ''' the account printer.
    ''' </summary>
    Public Sub printComandasPensionado()
        Dim ImpresoraComanda2 As String = ""
        Dim cantImpresorasComanda2 As Int32 = 0
        Dim dtProductos As New DataTable

        dtProductos = dgvPedido.DataSource()

        ' An empty grid prints nothing.
        If dtProductos.Rows.Count = 0 Then Exit Sub

        ' Only slot 0 is filled. It stays Nothing when no account printer is configured, so the
        ' test further down skips all printing.
        Dim Impresora(1) As String

        cantImpresorasComanda2 = 0
        ImpresoraComanda2 = ""
        Dim impre As New ControlConsumoLib.ctlImpresoras

        If impre.devolverImpresoraCuentaFisico.Length > 0 Then
            Impresora(0) = impre.devolverImpresoraCuentaFisico
            ImpresoraComanda2 = Impresora(0)
            cantImpresorasComanda2 = 1
        End If

        Dim encontreImpresora As Boolean = False

        If Not String.IsNullOrEmpty(Impresora(0)) Then
            For i As Int32 = 0 To dtProductos.Rows.Count - 1
                If dtProductos.Rows.Item(i).Item("ProductosCombo") <> "" Then

                    ' One slip per unit: Cantidad 3 runs x = 0, 1, 2 and gives three slips, each
                    ' showing quantity "1".
                    For x As Object = 0 To dtProductos.Rows.Item(i).Item("Cantidad") - 1


                        ' A new PrinterClass is built for each slip. A missing printer therefore
                        ' shows the message once per unit, not once overall.
                        Dim dr = New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, Impresora(0), encontreImpresora, "Welravio Ticket", False)
                        If encontreImpresora = False Then
                            MsgBox("No puedo encontrar la impresora " & Impresora(0))
                        Else
                            With dr
                                .AlignCenter()
                                .NormalFont()
                                .Bold = True
                                Dim linea1 As String = "Pedido"
                                .AlignCenter()
                                .GotoSixth(3)
                                .WriteChars(linea1)
                                .WriteLine("")
                                .WriteLine("")
                                .GotoSixth(1)
                                .AlignLeft()
                                .WriteLine("Fecha:" & DateTime.Now.ToString)
                                .WriteLine("")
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
                                ' The quantity is always "1" because the enclosing loop already
                                ' prints one slip per unit.
                                .WriteChars("1")

                                .GotoSixth(2)
                                .WriteChars(dtProductos.Rows.Item(i).Item("Producto"))
                                .WriteLine("")
                                .WriteLine("")


                                ' CutPaper before EndDoc makes each unit its own cut document.
                                .CutPaper()
                                .EndDoc()
                            End With
                        End If
                    Next
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The selection moves up one item. At index 0, or with nothing selected (-1), nothing happens.
    ''' </summary>
    Private Sub butUp_Click(sender As System.Object, e As System.EventArgs) Handles butUp.Click
        If Me.lbProductos.SelectedIndex > 0 Then
            Dim x As Int32 = Me.lbProductos.SelectedIndex
            ' Clearing the selection first means the new index is set from -1, so selection-change
            ' handlers run for the cleared state as well.
            Me.lbProductos.SelectedIndex = -1
            Me.lbProductos.SelectedIndex = x - 1

        End If
    End Sub

    ''' <summary>
    ''' The calendar opens modally for the selected client and the package detail ID. Focus returns
    ''' to this form once it closes.
    ''' </summary>
    Public Sub CalendarioPaquetesOpen()
        Dim ctlCuerpoMulti As New frmCalendarioPaquetes
        Dim ctlDetalleCuentas_Paquetes As New ctlDetalleCuentas_Paquetes
        ctlCuerpoMulti.ini_(cboCliente.SelectedValue, ctlDetalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID, 1)
        ctlCuerpoMulti.Owner = Me
        ctlCuerpoMulti.ShowDialog()
        Me.Focus()
    End Sub
    ''' <summary>
    ''' The selection moves down one item and stays put on the last item. With one item and no
    ''' selection, -1 &lt; 0 holds, so x = -1 and item 0 gets selected.
    ''' </summary>
    Private Sub butDown_Click(sender As System.Object, e As System.EventArgs) Handles butDown.Click
        If Me.lbProductos.SelectedIndex < (Me.lbProductos.Items.Count - 1) Then
            If Me.lbProductos.Items.Count > 0 Then
                Dim x As Int32 = Me.lbProductos.SelectedIndex
                Me.lbProductos.SelectedIndex = -1
                Me.lbProductos.SelectedIndex = x + 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints a deletion slip for one removed line, with its quantity, product name and optional
    ''' reason. Printing is skipped when the print checkbox is off or the style is one of two
    ''' excluded styles.
    ''' </summary>
    Public Sub Borrando(ByVal Cant As Double, ByVal ProductoID As Int32, ByVal porque As String)
        If Me.chbImprimir.Checked = False Then
            Exit Sub
        End If
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.ImprimirEnLORROTO Or configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpresionFanfare Then
            Exit Sub
        End If


        Dim res As Boolean = False

        Dim ctlImpresoras As New ControlConsumoLib.ctlImpresoras
        Dim impresora As String

        Dim ctlProds As New ControlConsumoLib.ctlProductos
        ctlProds.SetProductoID(ProductoID)
        Dim clsProds As ControlConsumoLib.clsProductos = ctlProds.LlenarClase

        ' The printer depends on the style: the account printer for some styles, the invoice
        ' printer for others, and otherwise the printer set on the product's type. Only that last
        ' branch quits when no name is found.
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpresionFenrilia Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Testing Or configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpresionDorreLia Then
            impresora = ctlImpresoras.devolverImpresoraCuentaFisico
        ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpresorasNuevasWBENZTurbine Or configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpreBorraPorSectorTurbine Or configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpreBorraPorSectorBrinevia Then
            impresora = ctlImpresoras.DevolverImprimirFacturaFisico
        Else
            ctlProds.setTipoProductos(ctlProds.getProductoTipoProductoID)
            Dim clsTiposProductos As ControlConsumoLib.clsTiposProductos = ctlProds.LlenarClaseTiposProductos
            ctlImpresoras.SetImpresora(clsTiposProductos._ImpresoraID)
            impresora = ctlImpresoras.devolverNombreFisicoPorID
            If impresora.Length = 0 Then
                Exit Sub
            End If
        End If
        ' For RentaNia a second copy goes to the invoice printer, or to the account printer if no
        ' invoice printer is set. The names are joined with ";" and split again below.
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.RentaNia Then
            Dim imp As String = ctlImpresoras.DevolverImprimirFacturaFisico
            If imp.Length = 0 Then
                impresora = impresora & ";" & ctlImpresoras.devolverImpresoraCuentaFisico
            Else
                impresora = impresora & ";" & imp
            End If
        End If
        ' Usually this yields one name. For RentaNia "A;B" yields two, and the same slip prints on
        ' each.
        Dim Impresoras() As String = impresora.Split(";")
        For Each impr As String In Impresoras
            Dim dr = New ControlConsumoLib.PrinterClass(Application.StartupPath, impr, res, "WelravioBorrando", False)

            ' Exit Sub aborts the remaining printers too. If the first of two is missing, neither
            ' prints.
            If res = False Then
                MsgBox("No puedo encontrar la impresora " & impr)
                Exit Sub
            End If
            With dr
                .AlignCenter()
                ' The DORBERIO style uses one font step smaller throughout (BigFont for MaxFont,
                ' NormalBiggerFont for BigFont) and labels the date with "Fecha:".
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpresorasConPapelDeDiferenteAncho_DORBERIO_Turbine Then
                    .BigFont()
                Else
                    .MaxFont()
                End If

                .Bold = True
                .WriteLine("XxXx  BORRANDO  xXxX")
                .Bold = False
                .GotoSixth(1)
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpresorasConPapelDeDiferenteAncho_DORBERIO_Turbine Then
                    .NormalFont()
                    .WriteLine("Fecha:" & DateTime.Now.ToString)
                Else
                    .NormalBiggerFont()
                    .WriteLine(DateTime.Now.ToString)
                End If

                .DrawLine()


                If configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpresorasConPapelDeDiferenteAncho_DORBERIO_Turbine Then
                    .NormalBiggerFont()
                Else
                    .BigFont()
                End If

                .GotoSixth(1)
                .WriteChars("")
                .GotoSixth(1)
                .WriteChars("Cant.")
                .GotoSixth(2.5)
                .WriteChars("Descripcion")
                .WriteLine("")
                .DrawLine()
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpresorasConPapelDeDiferenteAncho_DORBERIO_Turbine Then
                    .NormalBiggerFont()
                Else
                    .BigFont()

                End If

                .GotoSixth(1)
                ' CStr formats the quantity with the current culture, so 1.5 may print with a
                ' comma.
                .WriteChars(CStr(Cant))

                .GotoSixth(2)
                .WriteChars(clsProds._Nombre)
                .WriteLine("")
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.ImpresorasConPapelDeDiferenteAncho_DORBERIO_Turbine Then
                    .BigFont()
                Else
                    .MaxFont()
                End If

                .DrawLine()
                .GotoSixth(1)
                ' The reason line appears only when a reason was given. Cancelling an order always
                ' passes "Pedido Cancelado".
                If porque.Length > 0 Then
                    .WriteLine("")
                    .WriteChars("Porque: " & porque)
                    .WriteLine("")

                End If

                ' For fast food with ParaLlevarID 0 the table and user lines are left out. In
                ' every other case both are printed.
                If configuration.gComidaRapida = True And ctlVis.GetParaLlevarID() = 0 Then

                Else
                    .WriteChars("Mesa: " & txtMesa.Text)
                    .WriteLine("")
                    .WriteChars("Usuario: " & ctlMesero1.devolverNombre())


                End If
                ' These two styles add three blank lines and a dot before the cut.
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.Zalvafen Or configuration.gStyleBoliches1 = configuration.styleBolichesId.RentaNia3 Then
                    .WriteLine("")

                    .WriteLine("")

                    .WriteLine("")
                    .WriteLine(".")
                End If


                .CutPaper()
                .EndDoc()
            End With
        Next
    End Sub

    ''' <summary>
    ''' Cancels every line of the order as "Pedido Cancelado" (with its payments), prints the
    ''' cancelled-order slip, frees the visit and closes the form.
    ''' </summary>
    Private Sub butCancelarPedido_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butCancelarPedido.Click
        If MsgBox("Desea cancelar este pedido?", MsgBoxStyle.YesNo, " Pedido Cancelado ") <> MsgBoxResult.Yes Then Exit Sub
        Dim cuentasCan As New ControlConsumoLib.ctlDetalleCuenta
        ' Fetches every account line of the current visit. Each row supplies ID, Cantidad,
        ' ProductoID and Precio for the steps below.
        Dim dtdetallesAnular As DataTable = cuentasCan.ToReturnDetalleCuentaFromVisitaIDparaBorrar1(ctlVis.GetID, "")
        For pos As Integer = 0 To dtdetallesAnular.Rows.Count - 1
            ' SetID has to come first. Eliminar1 and the later cuentasCan.GetID both act on this
            ' row's ID.
            cuentasCan.SetID(dtdetallesAnular.Rows(pos)("ID"))
            ' The last argument tells Eliminar1 whether the visit is a takeaway (ParaLlevarID >
            ' 0).
            cuentasCan.Eliminar1(dtdetallesAnular.Rows(pos)("Cantidad"), dtdetallesAnular.Rows(pos)("ProductoID"), "Pedido Cancelado", ctlVis.GetParaLlevarID > 0)
            Dim objborrados As New ControlConsumoLib.ctlBorrados
            ' The borrado ID is reset to 0 before each save, so every line gets its own deletion
            ' record.
            objborrados.SetBorradoID(0)
            objborrados.GuardarBorrados(Now, dtdetallesAnular.Rows(pos)("ID"), dtdetallesAnular.Rows(pos)("Precio"), dtdetallesAnular.Rows(pos)("Cantidad"), "Pedido Cancelado")
            Dim objAnticipoCancel As New ControlConsumoLib.ctlAnticipos
            objAnticipoCancel.DevolverAnticipoPagado(dtdetallesAnular.Rows(pos)("ID"))
            Dim objClspagos As New ControlConsumoLib.clsPagos
            ' The payments deleted are those tied to the line ID set above, tagged with the
            ' logged-in waiter.
            objClspagos._DetalleCuentaID = cuentasCan.GetID
            objClspagos.EliminarXDetalleCuentaID1("Pedido Cancelado", _meseroIDlogged)
            ' One deletion slip per line. Borrando's own checkbox and style checks may still
            ' suppress it.
            Borrando(dtdetallesAnular.Rows(pos)("Cantidad"), dtdetallesAnular.Rows(pos)("ProductoID"), "Pedido Cancelado")
        Next
        ' The order number of these delivery kinds is the visit's observation (see the send).
        Dim nroPedido As String = ""
        If configuration.gStyleBoliches1 = 172 And (lblTipoEnvio.Text = "VE-ENTREGAS" Or lblTipoEnvio.Text = "PEDIDOS YA") Then
            nroPedido = ctlVis.DevolverObservacion()
        End If
        ' The slip prints before the visit is freed and the form closes, because it reads txtMesa
        ' and ctlVis.
        ImprimirTicketPedidoCancelado(nroPedido)
        ctlVis.Ocupar1(False)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the invoice printer, or the account printer when no invoice printer is set. If neither
    ''' exists, a message is shown and nothing prints.
    ''' </summary>
    Public Sub ImprimirTicketPedidoCancelado(ByVal nroOrdenPeYa As String)
        Dim ctlImpresoras As New ControlConsumoLib.ctlImpresoras
        Dim ctlProductos As New ControlConsumoLib.ctlProductos
        Dim nombreimpresora As String = ctlImpresoras.DevolverImprimirFacturaFisico()


        Dim encontreImpresora As Boolean = False
        If nombreimpresora.Length = 0 Then
            nombreimpresora = ctlImpresoras.devolverImpresoraCuentaFisico

            If nombreimpresora.Length = 0 Then
                MsgBox("No puedo encontrar la impresora")
                Exit Sub
            End If
        End If
        ' An empty name has already been rejected, so this check only catches a configured printer
        ' that cannot be found.
        Dim dr = New ControlConsumoLib.PrinterClass(Application.StartupPath, nombreimpresora, encontreImpresora, "Cancelar Orden", False)
        If encontreImpresora = False Then
            MsgBox("No puedo encontrar la impresora " & nombreimpresora)
            Exit Sub
        End If
        With dr
            .AlignCenter()
            .MaxFont()
            .Bold = True
            .WriteLine("PEDIDO CANCELADO")
            .WriteLine("")
            .WriteLine("")
            .GotoSixth(1)
            .NormalFont()
            .WriteLine("Fecha:" & DateTime.Now.ToString)
            .WriteLine("")

            .DrawLine()

            .BigSmallerFont()
            .GotoSixth(1)
            .WriteChars("")
            .GotoSixth(1)


            .WriteChars("Pedido: " & txtMesa.Text)
            .WriteLine("")
            .WriteChars("CuentaId: " & ctlVis.GetID)
            .WriteLine("")
            ' The order number prints only when it is longer than one character. The empty string
            ' passed for other styles skips the block.
            If nroOrdenPeYa.Length > 1 Then
                .WriteLine("")
                .WriteChars("PedidosYa Nro: " & nroOrdenPeYa)
                .WriteLine("")
            End If

            ' Like the table line, the user line comes from state the form still holds while the
            ' slip prints.
            .WriteChars("Usuario: " & ctlMesero1.devolverNombre())
            .WriteLine("")

            .CutPaper()
            .EndDoc()
        End With
    End Sub

End Class
