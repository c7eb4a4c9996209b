' Collects a partial payment against an open debt, either for one visit or for one client. Callers
' first set state with ini_ or inicliente1_, and optionally setclienteID, before the form loads.
' The Load handler reads those flags to pick which debt query fills the grids. It then sums the
' owed column into the total and shows or hides controls by venue style and user type.
' PonerdeUltimoelServicio reorders a table so the row with ProductoId 1 comes last.
Imports Newtonsoft.Json
Imports System.Net.Http
Imports ControlConsumoLib
Imports ControlConsumo.ControlSwitch
Imports ConfigRennelor

Partial Public Class frmPagoParcial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DetDeuda picks the mode: True stores the visit ID and marks debt mode, False sets fromGrid,
    ''' which Load only answers with a message box.
    ''' </summary>
    Sub ini_(mesaID As Integer, mesaAdicionalID As Integer, DetDeuda As Boolean, visitaID As Integer, tipoUsuarioID As Integer, CheckServ As Boolean, meseroID As Integer)
        Me.EstadoServicio = CheckServ
        ctlMes.SetID(mesaID)
        ctMesA.SetMesaAdicionalID(mesaAdicionalID)
        Me._TipoUsuarioID1 = tipoUsuarioID

        If DetDeuda = True Then 'viene de deudas
            Me.DetalleDeuda = DetDeuda

            ctlVis.SetID(visitaID)
        Else 'viene de mesas
            Me.fromGrid = True
        End If

        Me._meseroID1 = meseroID

    End Sub

    Sub setclienteID(id As Integer)
        Me.clienteID = id
    End Sub

    ''' <summary>
    ''' Sets the client and the mode but no visit ID, so Load takes the client lookup only when
    ''' ctlVis.GetID() is not positive.
    ''' </summary>
    Sub inicliente1_(clienteID1 As Integer, detDeuda As Boolean)
        Me.clienteID = clienteID1
        If detDeuda = True Then
            Me.DetalleDeuda = detDeuda
        Else 'viene de mesas
            Me.fromGrid = True
        End If
    End Sub

    Private Sub frmPagar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        PictureBox1.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "obj1"))

        PropiedadesGenerales.setIcon(Me.Icon)

        If PropiedadesGenerales.SoyComputadoraRennelor Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Jalnelia Then
            butDescuento.Visible = True
        End If
        Me.BackColor = PropiedadesGenerales.ColorFondo
        TabPage1.BackColor = PropiedadesGenerales.ColorFondo
        TabPage2.BackColor = PropiedadesGenerales.ColorFondo
        dgvCuenta.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvDetalle.BackgroundColor = PropiedadesGenerales.ColorFondo
        Try
            Dim ctlImp As New ctlImpresoras
            ' An empty open-drawer setting hides the button.
            If ctlImp.DevolverAbrirCaja.Length = 0 Then
                butAbrirCaja.Visible = False
            End If


            ' The es-BO culture with comma decimals and dot grouping also governs the later
            ' Double-to-text conversion of the total, so 1234.5 shows as "1234,5".
            My.Application.ChangeCulture("es-BO")
            My.Application.ChangeUICulture("es-BO")
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
            System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

            If Me.fromGrid = True Then
                MsgBox("no deberia estar aqui")
            ElseIf Me.DetalleDeuda = True Then
                ' A positive visit ID means a table debt, so the table and the visit's debt are
                ' loaded. Otherwise the debt is looked up by the client ID set earlier.
                If ctlVis.GetID() > 0 Then
                    ctlMes.loadMesaPorID()
                    txtMesa.Text = ctlMes.GetNombre
                    txtDescripcion.Text = ctlMes.GetDescripcion

                    butPagoTotal.Enabled = False
                    buscarDeudaVisita(ctlVis.GetID())

                    ' Only when gMODO_ACCESS is 0 and the table has no description do the
                    ' additional table's name and description replace it.
                    If configuration.gMODO_ACCESS = 0 Then
                        If txtDescripcion.Text = "" Then
                            If ctMesA.GetMesaAdicionalID > 0 Then
                                ctMesA.ToreturnMesasAdicionalesPorID()
                                txtMesa.Text = ctMesA.GetNombre()
                                txtDescripcion.Text = ctMesA.GetDescripcion
                            End If
                        End If
                    End If

                Else
                    buscarDeudaClienteID(Me.clienteID)
                End If

                ' A visit payment drops the first tab. A client payment keeps dgvCuenta and hides
                ' the pay-total controls.
                If ctlVis.GetID() > 0 Then
                    TabControl1.Controls.Remove(TabPage1)
                Else
                    dgvCuenta.Visible = True
                    butPagoTotal.Visible = False
                    Label4.Visible = False
                    txtTotal.Visible = False
                End If
            End If
            ' The checkbox is shown but disabled, so it only mirrors the CheckServ value passed to
            ' ini_.
            If configuration.gManejaElServicio = True Then
                chb10Porcent.Visible = True
                chb10Porcent.Enabled = False
                If EstadoServicio = True Then
                    chb10Porcent.Checked = True
                Else
                    chb10Porcent.Checked = False
                End If
            Else
                chb10Porcent.Visible = False
            End If

            ' NZ turns empty Debe cells into 0, so rows of 10, null and 5.5 give 15.5.
            Dim m As Double = 0
            For index = 0 To dgvDetalle.Rows.Count - 1
                m += NZ(dgvDetalle.Rows(index).Cells("Debe").Value, 0)
            Next

            txtMontoTotal.Text = m
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If configuration.gPeluqueria Or configuration.gGimnasio Then
            lblApellido.Visible = False
            lblMesa.Visible = False
            txtDescripcion.Visible = False
            txtMesa.Visible = False
        End If

        ' This runs after the hair-salon and gym block, so for Drataza the table fields reappear
        ' even when those flags are set.
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Drataza Then
            txtDescripcion.Visible = True
            txtMesa.Visible = True
        End If
        ' Under PIM, any user type other than 1 gets a read-only grid and a discount capped at 0.
        If configuration.gStyleBoliches1 = configuration.styleBolichesId.PIM Then
            If Me._TipoUsuarioID1 = 1 Then
                'son barman
            Else
                Me.dgvDetalle.ReadOnly = True
                Me.txtDescuento.ValorMaximo = 0
                Me.txtDescuento.ReadOnly = True
            End If

        End If

        If configuration.gStyleBoliches1 = configuration.styleBolichesId.Preferidos Or configuration.gStyleBoliches1 = configuration.styleBolichesId.America Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Torletec1 Then
            butFactura.Visible = False
        End If

        ' Under Cochamba, all four discount controls are hidden for user types other than 1.
        If Me._TipoUsuarioID1 <> 1 And configuration.gStyleBoliches1 = configuration.styleBolichesId.Cochamba Then
            txtDescuento.Visible = False
            lblDscto.Visible = False
            butAplicarDscto.Visible = False
            lblDsctoProcentaje.Visible = False

        End If

        Dim clsTipoCambio1 As New clsTipoCambio
        txtTipoCambio.Text = CStr(clsTipoCambio1.returnTipoCambio())

        Dim ctlCuentas1 As New ctlCuentas
        RellenarComboBox(Me.cboCuentas, ctlCuentas1.DevolverActiva, False, "")

        ' The empty Catch means a missing column name silently skips the remaining header and
        ' width tweaks.
        Try

            dgvDetalle.Columns("Cantidad").HeaderText = "Cant."
            dgvDetalle.Columns("HabiaPagado").HeaderText = "Habia Pagado"
            dgvDetalle.Columns("Hora").Width = 160
            dgvDetalle.Columns("Producto").Width = 250

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the first row with ProductoId 1 is moved. Its values are copied into a new row, the old
    ''' row is removed, and the copy is appended. For example, rows with ProductoId 1, 5 and 7
    ''' become 5, 7 and 1. The same table is changed and returned, and it comes back unchanged if no
    ''' row matches.
    ''' </summary>
    Function PonerdeUltimoelServicio(dtData As DataTable) As DataTable

        Dim itemToMove As DataRow = dtData.Select("ProductoId = 1").FirstOrDefault()

        If Not itemToMove Is Nothing Then
            Dim newRow As DataRow = dtData.NewRow()
            newRow.ItemArray = itemToMove.ItemArray
            dtData.Rows.Remove(itemToMove)
            dtData.Rows.Add(newRow)
        End If

        Return dtData
    End Function
End Class
