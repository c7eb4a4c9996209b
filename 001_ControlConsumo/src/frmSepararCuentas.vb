' Splits one visit's bill into two by moving item lines between a source visit, shown in the left
' grid, and a target visit, shown in the right grid. ini_ must set the source visit before the
' form loads, and butSelectCuenta must choose a target before the move buttons are enabled. Each
' move reloads both grids from the database and, when the service charge is managed, recalculates
' it on both visits unless a visit is Para llevar. The service reduction taken from the source on
' left-to-right moves is summed in a field and booked as a partial payment and a payment record
' when the form closes.
Imports ControlConsumoLib

Public Class frmSepararCuentas
    Private ReadOnly ctlDet As New ctlDetalleCuenta
    ''' <summary>
    ''' Source visit, the left grid; its ID is set by ini_ and never changes afterwards.
    ''' </summary>
    Private ReadOnly ctlVis As New ctlVisitas
    ''' <summary>
    ''' Shared by the load and select handlers only to read a table name for the header text boxes.
    ''' </summary>
    Private ReadOnly ctlMes As New ctlMesas
    Public _TipoUsuarioID As Integer = New Integer
    Public _meseroID As Integer = New Integer
    Private ReadOnly ctlcli As New ctlClientes
    ''' <summary>
    ''' Discount factor of the target visit, used when a whole line moves right; for example a 10
    ''' percent discount gives 1 - 10/100 = 0.9.
    ''' </summary>
    Dim _Desc As Double = New Double
    ''' <summary>
    ''' Discount factor of the source visit, used when a whole line moves back to the left.
    ''' </summary>
    Dim _Desc2 As Double = New Double
    ''' <summary>
    ''' Running total of service reductions from the source visit over every left-to-right move
    ''' while the form is open; FormClosing books it.
    ''' </summary>
    Dim montoDevueltoServicio As Double = 0
    Dim cuentaDevueltaservicioID As Integer = 0
    ''' <summary>
    ''' ID that ctlDet holds right after the target visit's service is recalculated; FormClosing
    ''' applies the returned service to it.
    ''' </summary>
    Dim servicio2id As Integer = 0
    Private ReadOnly ctlVis2 As New ctlVisitas

    ''' <summary>
    ''' Must run before the form is shown, because Load reads the source visit ID to fill the left
    ''' grid.
    ''' </summary>
    Public Sub ini_(ByVal visitaId As Integer, ByVal meseroID As Integer, ByVal tipoMesero As Integer)
        ctlVis.SetID(visitaId)
        _meseroID = meseroID
        _TipoUsuarioID = tipoMesero

    End Sub



    Private Sub frmSepararCuentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvDetalle.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvDetalle2.BackgroundColor = PropiedadesGenerales.ColorFondo

        ' ID and ProductoID stay in the data source for the move handlers but are hidden from the
        ' user.
        dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisitaParaSepara(ctlVis.GetID)
        dgvDetalle.Columns("Cantidad").Width = 50
        dgvDetalle.Columns("Cantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvDetalle.Columns("ID").Visible = False
        dgvDetalle.Columns("ProductoID").Visible = False

        ' Moves stay disabled until a target visit has been chosen.
        butAddOne.Enabled = False
        butRemoveOne.Enabled = False

        Dim ctlma As New ctlMesaAdicionales
        Dim mesaID As Integer = New Integer
        Dim TempVisMesaID As Integer = New Integer
        Dim descuento As Double = New Double
        Dim nombreMA As String = ""
        ' Fills mesaID and TempVisMesaID for the source visit; TempVisMesaID later drives the
        ' discount lookup.
        ctlVis.llenarclase(mesaID, TempVisMesaID, nombreMA)

        ' The first positive ID wins, checked in the order table, take-away, waiting party, extra
        ' table; if none is positive the header keeps its designer text.
        If mesaID > 0 Then
            ctlMes.SetID(mesaID)
            ctlMes.loadMesaPorID()
            txtMesa.Text = ctlMes.GetNombre
        ElseIf ctlVis.GetParaLlevarID > 0 Then
            Dim ctlparall As New ctlParaLLevar
            ctlparall.SetParaLlevarID(ctlVis.GetParaLlevarID)
            Dim cliparall As clsParaLLevar = ctlparall.LlenarClase
            lblMesa.Text = "Para llevar"
            txtMesa.Text = cliparall._Nombre

        ElseIf ctlVis.GetPersonaSinMesaID > 0 Then
            Dim ctlPersona As New ctlPersonasSinMesa
            ctlPersona.SetPersonaSinMesaID(ctlVis.GetPersonaSinMesaID)
            Dim PersonaSinmesa As clsPersonasSinMesa = ctlPersona.LlenarClase
            txtMesa.Text = PersonaSinmesa._NombreFamilia & " / " & PersonaSinmesa._CantidadPersonas
            lblMesa.Text = "Esperando mesa"
        ElseIf ctlVis.GetMesasAdicionales > 0 Then
            ctlma.SetMesaAdicionalID(ctlVis.GetMesasAdicionales)
            Dim ma As clsMesaAdicionales = ctlma.LlenarClase
            txtMesa.Text = ma._Nombre & " / " & ma._Descripcion
            lblMesa.Text = "Mesa Adicional"
        End If


        ctlcli.DevolverDescuento(TempVisMesaID, descuento, 0, 0, "")
        ' A discount of 0 gives a factor of 1, so whole lines moved back keep their price.
        _Desc2 = 1 - (descuento / 100)

        Me.Text = Me.Text & " " & ctlVis.GetID
    End Sub

    ''' <summary>
    ''' Opens the layout or the main bar picker, depending on PropiedadesGenerales._DesdeLayout, and
    ''' reads back the chosen visit as the target; a returned ID of 0 or less disables the move
    ''' buttons.
    ''' </summary>
    Private Sub butSelectCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectCuenta.Click
        Dim visID As Integer = New Integer

        Dim TempVisMesaID As Integer = New Integer
        Dim descuento As Double = New Double

        If PropiedadesGenerales._DesdeLayout Then
            Dim frmA As New frmLayout
            frmA._TipoUsuarioID = _TipoUsuarioID
            frmA._meseroID = _meseroID
            frmA.ini_(False)
            frmA._ParaSeparaCuentas1 = True
            frmA.ShowDialog()
            visID = frmA.devolverVisitaParaSeparaCuentas
        Else
            Dim frmA As New frmBarraPrincipal
            frmA._TipoUsuarioID = _TipoUsuarioID
            frmA._meseroID = _meseroID
            frmA._ParaSeparaCuentas = True
            frmA.ShowDialog()
            visID = frmA.devolverVisitaParaSeparaCuentas
        End If


        ctlVis2.SetID(visID)
        ' The header text for the target is filled by the same first-positive-wins chain used for
        ' the source in Load.
        If ctlVis2.GetID > 0 Then
            butAddOne.Enabled = True
            butRemoveOne.Enabled = True
            Dim ctlma As New ctlMesaAdicionales
            Dim mesaID As Integer = New Integer
            Dim nombreMA As String = ""
            ctlVis2.llenarclase(mesaID, TempVisMesaID, nombreMA)
            If mesaID > 0 Then
                ctlMes.SetID(mesaID)
                ctlMes.loadMesaPorID()
                txtMesa2.Text = ctlMes.GetNombre
            ElseIf ctlVis2.GetParaLlevarID > 0 Then
                Dim ctlparall As New ctlParaLLevar
                ctlparall.SetParaLlevarID(ctlVis2.GetParaLlevarID)
                Dim cliparall As clsParaLLevar = ctlparall.LlenarClase
                lblMesa2.Text = "Para llevar"
                txtMesa2.Text = cliparall._Nombre
            ElseIf ctlVis2.GetPersonaSinMesaID > 0 Then
                Dim ctlPersona As New ctlPersonasSinMesa
                ctlPersona.SetPersonaSinMesaID(ctlVis2.GetPersonaSinMesaID)
                Dim PersonaSinmesa As clsPersonasSinMesa = ctlPersona.LlenarClase
                txtMesa2.Text = PersonaSinmesa._NombreFamilia & " / " & PersonaSinmesa._CantidadPersonas
                lblMesa2.Text = "Esperando mesa"
            ElseIf ctlVis2.GetMesasAdicionales > 0 Then
                ctlma.SetMesaAdicionalID(ctlVis2.GetMesasAdicionales)
                Dim ma As clsMesaAdicionales = ctlma.LlenarClase
                txtMesa2.Text = ma._Nombre & " / " & ma._Descripcion
                lblMesa2.Text = "Mesa Adicional"
            End If

            ' Both visits get their service recalculated before the right grid is loaded, so it
            ' shows the current service line.
            If ConfigRennelor.configuration.gManejaElServicio Then
                If ctlVis.GetParaLlevarID = 0 Then
                    ctlDet.recalcularElServicio(ctlVis.GetID, True, 0, 0)
                End If

                If ctlVis2.GetParaLlevarID = 0 Then
                    ctlDet.recalcularElServicio(ctlVis2.GetID, True, 0, 0)
                End If
            End If

            dgvDetalle2.DataSource = ctlDet.ToReturnDetalleCuentaFromVisitaParaSepara(ctlVis2.GetID)
            dgvDetalle2.Columns("Cantidad").Width = 50
            dgvDetalle2.Columns("Cantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvDetalle2.Columns("ID").Visible = False
            dgvDetalle2.Columns("ProductoID").Visible = False
        Else
            butAddOne.Enabled = False
            butRemoveOne.Enabled = False
        End If

        ' Runs even when no visit was chosen; TempVisMesaID then keeps its initial 0 and that
        ' value is passed to the lookup.
        ctlcli.DevolverDescuento(TempVisMesaID, descuento, 0, 0, "")
        _Desc = 1 - (descuento / 100)
    End Sub

    ''' <summary>
    ''' Moves one unit of the selected left-grid line to the target visit; any exception ends the
    ''' handler without a message.
    ''' </summary>
    Private Sub butAddOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddOne.Click
        Try
            If dgvDetalle.Rows.Count > 0 Then
                If dgvDetalle.CurrentCell Is Nothing Then
                    Exit Sub
                End If
                ' Lines whose ProductoID is 1 are never moved by this button.
                If Not dgvDetalle.Rows(dgvDetalle.CurrentCell.RowIndex).Cells("ProductoID").Value = 1 Then
                    ' With quantity above 1, one unit is split off to the target and no discount
                    ' factor is passed; a line of quantity 1 moves whole with the target's factor
                    ' _Desc.
                    If dgvDetalle.Rows(dgvDetalle.CurrentCell.RowIndex).Cells("Cantidad").Value > 1 Then
                        Dim ctlDe As New ctlDetalleCuenta
                        ctlDe.SetID(dgvDetalle.Rows(dgvDetalle.CurrentCell.RowIndex).Cells("ID").Value)
                        ctlDe.restar1ytraspasar1(ctlVis2.GetID)

                    Else
                        Dim ctlDe As New ctlDetalleCuenta
                        ctlDe.SetID(dgvDetalle.Rows(dgvDetalle.CurrentCell.RowIndex).Cells("ID").Value)
                        ctlDe.traspasarAvisitaId1(ctlVis2.GetID, _Desc)
                    End If

                    ' Logged before the grids are rebound, so the current row still names the
                    ' product that was moved.
                    Dim log As New clsLogg
                    log.Insertar("Separa Cuenta", "De " & txtMesa.Text & "/" & ctlVis.GetID & " a " & txtMesa2.Text & "/" & ctlVis2.GetID & " - " & dgvDetalle.Rows(dgvDetalle.CurrentCell.RowIndex).Cells("Producto").Value, _meseroID)

                    If ConfigRennelor.configuration.gManejaElServicio Then
                        If ctlVis.GetParaLlevarID = 0 Then
                            Dim reducServicio As Double = 0
                            ' Whatever reducServicio holds after this call is added to the running
                            ' total that FormClosing books against the target's service line.
                            ctlDet.recalcularElServicio(ctlVis.GetID, True, reducServicio, cuentaDevueltaservicioID)
                            montoDevueltoServicio = montoDevueltoServicio + reducServicio
                        End If

                        If ctlVis2.GetParaLlevarID = 0 Then
                            ctlDet.recalcularElServicio(ctlVis2.GetID, True, 0, 0)
                            ' Read right after the target's recalculation, so it is the ID ctlDet
                            ' holds at that point.
                            servicio2id = ctlDet.GetID
                        End If
                    End If

                    ' Both grids are rebound from the database after each move, so quantities
                    ' shown always reflect the stored lines.
                    dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisitaParaSepara(ctlVis.GetID)
                    dgvDetalle2.DataSource = ctlDet.ToReturnDetalleCuentaFromVisitaParaSepara(ctlVis2.GetID)

                End If

            End If
        Catch ex As Exception
        End Try
       
    End Sub

    ''' <summary>
    ''' Mirror of butAddOne_Click: moves one unit of the selected right-grid line back to the source
    ''' visit, using _Desc2 when the whole line moves.
    ''' </summary>
    Private Sub butRemoveOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveOne.Click
        Try
            If dgvDetalle2.Rows.Count > 0 Then
                ' Lines whose ProductoID is 1 stay on the target visit.
                If dgvDetalle2.Rows(dgvDetalle2.CurrentCell.RowIndex).Cells("ProductoID").Value = 1 Then
                    Exit Sub
                End If
                ' Moves back do not add to montoDevueltoServicio, so only left-to-right moves
                ' change the amount booked on close.
                If dgvDetalle2.Rows(dgvDetalle2.CurrentCell.RowIndex).Cells("Cantidad").Value > 1 Then
                    Dim ctlDe As New ctlDetalleCuenta
                    ctlDe.SetID(dgvDetalle2.Rows(dgvDetalle2.CurrentCell.RowIndex).Cells("ID").Value)
                    ctlDe.restar1ytraspasar1(ctlVis.GetID)

                Else
                    Dim ctlDe As New ctlDetalleCuenta
                    ctlDe.SetID(dgvDetalle2.Rows(dgvDetalle2.CurrentCell.RowIndex).Cells("ID").Value)
                    ctlDe.traspasarAvisitaId1(ctlVis.GetID, _Desc2)
                End If
                ' Under the VelsaVo style, moves to the left skip service recalculation. Moves to
                ' the right still recalculate.
                If Not (ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.VelsaVo) Then
                    If ConfigRennelor.configuration.gManejaElServicio Then

                        If ctlVis.GetParaLlevarID = 0 Then
                            ctlDet.recalcularElServicio(ctlVis.GetID, True, 0, 0)
                        End If

                        If ctlVis2.GetParaLlevarID = 0 Then
                            ctlDet.recalcularElServicio(ctlVis2.GetID, True, 0, 0)
                        End If

                    End If
                End If


                dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisitaParaSepara(ctlVis.GetID)
                dgvDetalle2.DataSource = ctlDet.ToReturnDetalleCuentaFromVisitaParaSepara(ctlVis2.GetID)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Pages the left grid up by the number of fully visible rows, clamping at the top; with row 12
    ''' first and 10 rows visible it goes to row 2, and from row 5 it goes to row 0.
    ''' </summary>
    Private Sub butUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUp.Click
        Try
            Dim FDsri As Integer = New Integer
            FDsri = dgvDetalle.FirstDisplayedScrollingRowIndex - dgvDetalle.DisplayedRowCount(False)
            If FDsri < 0 Then
                If dgvDetalle.Rows.Count > 0 Then
                    dgvDetalle.FirstDisplayedScrollingRowIndex = 0
                End If
            Else
                dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.FirstDisplayedScrollingRowIndex - dgvDetalle.DisplayedRowCount(False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Pages the left grid down; with row 12 first, 10 rows visible and 20 rows in total, 22 is
    ''' past the end, so the first row becomes 20 - 10 = 10.
    ''' </summary>
    Private Sub butDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDown.Click
        Try
            Dim FDsri As Integer = New Integer
            FDsri = dgvDetalle.FirstDisplayedScrollingRowIndex + dgvDetalle.DisplayedRowCount(False)
            If FDsri >= dgvDetalle.Rows.Count Then
                dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.Rows.Count - dgvDetalle.DisplayedRowCount(False)
            Else
                dgvDetalle.FirstDisplayedScrollingRowIndex = dgvDetalle.FirstDisplayedScrollingRowIndex + dgvDetalle.DisplayedRowCount(False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same paging up as butUp_Click, but for the right grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim rec As Integer = New Integer
            rec = dgvDetalle2.FirstDisplayedScrollingRowIndex - dgvDetalle2.DisplayedRowCount(False)
            If rec < 0 Then
                If dgvDetalle2.Rows.Count > 0 Then
                    dgvDetalle2.FirstDisplayedScrollingRowIndex = 0
                End If
            Else
                dgvDetalle2.FirstDisplayedScrollingRowIndex = dgvDetalle2.FirstDisplayedScrollingRowIndex - dgvDetalle2.DisplayedRowCount(False)

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same paging down as butDown_Click, but for the right grid.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim FDsri As Integer = New Integer
            FDsri = dgvDetalle2.FirstDisplayedScrollingRowIndex + dgvDetalle2.DisplayedRowCount(False)
            ' An empty grid reports first row -1 and 0 visible rows, which sums to -1, so nothing
            ' scrolls.
            If FDsri <> -1 Then
                If FDsri >= dgvDetalle2.Rows.Count Then
                    dgvDetalle2.FirstDisplayedScrollingRowIndex = dgvDetalle2.Rows.Count - dgvDetalle2.DisplayedRowCount(False)
                Else
                    dgvDetalle2.FirstDisplayedScrollingRowIndex = dgvDetalle2.FirstDisplayedScrollingRowIndex + dgvDetalle2.DisplayedRowCount(False)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Books the service amount moved away from the source visit, only when the running total is
    ''' positive, so opening and closing without moves writes nothing.
    ''' </summary>
    Private Sub frmSepararCuentas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If montoDevueltoServicio > 0 Then
            ' Points ctlDet at the target's service line saved during the last left-to-right move
            ' before applying the partial payment.
            ctlDet.SetID(servicio2id)
            ctlDet.PagoParcialCuenta(montoDevueltoServicio, 0, False, "")
            Dim payservicevuelto As New clsPagos
            payservicevuelto._Fecha = Now
            payservicevuelto._MaquinaPago = My.Computer.Name
            payservicevuelto._MontoBs = montoDevueltoServicio
            ' The payment is tied to the line ctlDet points at and to cuentaDevueltaservicioID,
            ' the field passed to the source visit's service recalculation.
            payservicevuelto._DetalleCuentaID = ctlDet.GetID
            payservicevuelto._cuentaID = cuentaDevueltaservicioID
            ' The next grouping ID is read from clsPagos just before inserting, and the waiter
            ' from ini_ is recorded with it.
            Dim agrupID As Integer = payservicevuelto.getMaxAgruparPagoID
            payservicevuelto.Insertar(agrupID, _meseroID)

        End If
    End Sub
End Class
