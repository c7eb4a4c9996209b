' Lets a user move the open bill (visit) of one table to another table, or merge it into the bill
' already open on an occupied table. The caller must call ini_ before the form loads, because the
' load handler reads the user type and waiter set there. A click on the button column or a
' double-click on a row passes the row's ID, code, occupied flag and name to cambiarMesa. That
' method asks for confirmation, updates the visit, writes a log entry and prints a notice slip. It
' then stores the chosen table in _mesaId and closes with an OK result.
Imports ControlConsumoLib
Public Class frmCambiarMesa
    ''' <summary>
    ''' Holds the visit being moved; its ID comes from ini_ and is read by every later step,
    ''' including the printing methods.
    ''' </summary>
    Private ReadOnly ctlVis As New ctlVisitas
    Private ReadOnly ctlMEs As New ctlMesas

    ''' <summary>
    ''' Public result fields: _mesaId gets the chosen table, _VisitaDest gets the destination visit
    ''' after a merge, and _Ocupada gets whether the chosen table was occupied.
    ''' </summary>
    Public _mesaId As Integer
    Public _TipoUsuarioID As Integer
    Public _meseroID As Integer
    Public _Ocupada As Boolean
    Public _VisitaDest As Integer
    Public _mesaOrignal As String

    ''' <summary>
    ''' Not read anywhere in this class.
    ''' </summary>
    Dim LastSelectedRow As Integer = 0
    ''' <summary>
    ''' Must run before the form is shown, since frmBarraPrincipal_Load branches on _TipoUsuarioID
    ''' and may filter by _meseroID.
    ''' </summary>
    Public Sub ini_(visitaId As Integer, miMesaId As Integer, meseroID As Integer, tipousuarioID As Integer, mesaOrignal As String)
        ctlVis.SetID(visitaId)
        ctlMEs.SetID(miMesaId)
        _TipoUsuarioID = tipousuarioID
        _meseroID = meseroID
        _mesaOrignal = mesaOrignal
    End Sub

    Private Sub frmBarraPrincipal_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        ' Only with per-waiter visibility, and only for user type 2, is the list filtered to that
        ' waiter's tables; every other case lists all tables that can be switched to.
        If ConfigToptech.gMesasVisibilidad <> ConfigToptech.MesasVisibilidad.POR_MESERO_GUARDADO Then
            dgvGeneral.DataSource = ctlMEs.ToReturnSoloMesasParaCambiar
        Else
            If _TipoUsuarioID = 2 Then
                dgvGeneral.DataSource = ctlMEs.ToReturnSoloMesasParaCambiar(_meseroID)
            Else
                dgvGeneral.DataSource = ctlMEs.ToReturnSoloMesasParaCambiar
            End If
        End If

        ' The ID and Cliente columns are hidden but stay in the grid, because the click handlers
        ' still read the ID cell by name.
        dgvGeneral.Columns.Item("id").Visible = False
        dgvGeneral.Columns.Item("Ocupada").Visible = True
        dgvGeneral.Columns.Item("Cliente").Visible = False

        ' The button column is added after binding, so it appears after the bound columns; its
        ' name, Abrir, is what the CellClick handler matches on.
        Dim btn As New DataGridViewButtonColumn
        btn.Name = "Abrir"
        dgvGeneral.Columns.Add(btn)
        dgvGeneral.Columns.Item("Abrir").HeaderText = " ... "
        dgvGeneral.Columns.Item("Abrir").Width = 80

        dgvGeneral.Columns.Item("Nombre").Width = 200
        dgvGeneral.Columns.Item("Descripcion").Width = 300
        dgvGeneral.Columns.Item("Responsable").HeaderText = "Resp."

    End Sub

    Private Sub dgvClientes_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGeneral.CellClick
        Try
            Dim g As New DataGridView
            g = sender
            Dim columnIndex As Integer = e.ColumnIndex

            ' Clicks on the row-header column have index -1 and are ignored; any exception from
            ' reading the row, such as a header-row click, is caught and shown in a message box.
            If columnIndex > -1 Then
                Dim clickedColumnName As String = g.Columns(e.ColumnIndex).Name
                Select Case clickedColumnName
                    Case "Abrir"
                        Call cambiarMesa(g.Rows(e.RowIndex).Cells("ID").Value, g.Rows(e.RowIndex).Cells("Codigo").Value, g.Rows(e.RowIndex).Cells("Ocupada").Value, g.Rows(e.RowIndex).Cells("Nombre").Value)
                        _Ocupada = g.Rows(e.RowIndex).Cells("Ocupada").Value
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub cambiarMesa(mesaID As Integer, codigoMesa As String, Ocupada As Boolean, mesaTo As String)
        ' Four outcomes: free table with a visit moves the visit, occupied table with a visit
        ' merges the bills, and in both cases with no visit (ID of zero or less) the table is
        ' simply returned without prompting or printing.
        If Not Ocupada Then
            If ctlVis.GetID > 0 Then
                Dim rst As MsgBoxResult
                rst = MsgBox("Desea cambiar la cuenta a esta mesa? ", MsgBoxStyle.YesNo, " Mesa Libre ")
                If rst = MsgBoxResult.Yes Then
                    ctlVis.cambiarMesa(mesaID)

                    Dim l As New clsLogg
                    ' The log text pairs the original table with the visit ID, so the entry can be
                    ' traced back to the moved bill.
                    l.Insertar("Cambiar Cuentas", "Mesa " & _mesaOrignal & "/" & ctlVis.GetID & " se cambio a la mesa " & mesaTo, _meseroID)
                    cambiandoPrint(ctlVis.GetID, _mesaOrignal, mesaTo)

                    ' The TorraTix style also reprints the whole order as comandas headed "CAMBIO
                    ' DE MESA".
                    If ConfigToptech.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.TorraTix Then
                        Dim ctlDet As New ctlDetalleCuenta
                        Dim ctlMe As New ctlMeseros
                        ctlMe.SetMeseroID(_meseroID)
                        Dim dt As DataTable = ctlDet.DevolverPedidoTotal(ctlVis.GetID)
                        ImprimiendoComandas.printComandas(dt, False, 0, "CAMBIO DE MESA", False, ctlMe.devolverNombre(), "Mesa", mesaTo, True, ctlVis.GetID, "", "")
                    End If

                    _mesaId = mesaID
                    Me.Close()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            Else
                _mesaId = mesaID
                Me.Close()
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            If ctlVis.GetID > 0 Then
                Dim rst As MsgBoxResult
                rst = MsgBox("Desea juntar las Cuentas? ", MsgBoxStyle.YesNo, " Juntar Mesas ")
                If rst = MsgBoxResult.Yes Then
                    Dim ctlVisDestino As New ctlVisitas

                    ' Loads into a fresh controller the last active visit on the target table,
                    ' looked up by the table's code rather than its ID.
                    ctlVisDestino.ToReturnLastVisitaActivaByMesaCodigo1(codigoMesa)

                    Dim fecha As DateTime = Now
                    Dim fechaBase As DateTime
                    ' Works out the start of the current shift. With a closing hour of 6 at 03:00
                    ' on day D, the shift began D-1 at 06:00; at 14:00 on day D it began D at
                    ' 06:00.
                    If fecha.Hour < VariableGeneral._horaCierreTurno Then
                        fechaBase = Today
                        fechaBase = fechaBase.AddDays(-1)
                        fechaBase = fechaBase.AddHours(CDbl(VariableGeneral._horaCierreTurno))

                        fecha = Today
                        fecha = fecha.AddHours(CDbl(VariableGeneral._horaCierreTurno))

                    Else
                        fecha = Today
                        fechaBase = fecha.AddHours(CDbl(VariableGeneral._horaCierreTurno))

                        fechaBase = Today
                        fechaBase = fechaBase.AddHours(CDbl(VariableGeneral._horaCierreTurno))

                    End If

                    ' A destination bill opened before the current shift started needs a second
                    ' confirmation; answering No leaves without merging, logging or closing.
                    If ctlVisDestino.GetFecha < fechaBase Then
                        Dim rst2 As MsgBoxResult
                        rst2 = MsgBox("Esa cuenta es de fecha antigua: " & VariableGeneral.ArmarSoloFechaSTR(ctlVisDestino.GetFecha) & ", seguro que desea juntarla?", MsgBoxStyle.YesNo, " Juntar Mesas ")
                        If rst2 = MsgBoxResult.Yes Then
                        Else
                            Exit Sub
                        End If
                    End If

                    ' Merges this visit into the destination visit; the log and slip that follow
                    ' still use this visit's ID.
                    ctlVis.juntarCuentas(ctlVisDestino.GetID)

                    _VisitaDest = ctlVisDestino.GetID
                    Dim l As New clsLogg
                    l.Insertar("Juntar Cuentas", "Mesa " & _mesaOrignal & "/" & ctlVis.GetID & " se junto con  " & mesaTo & "/" & ctlVisDestino.GetID, _meseroID)

                    JuntandoMesa(ctlVis.GetID, _mesaOrignal, mesaTo)

                    _mesaId = mesaID
                    Me.Close()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            Else
                _mesaId = mesaID
                Me.Close()
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub
    ''' <summary>
    ''' Prints one CAMBIO DE MESA slip per distinct printer used by the visit, signed with the
    ''' waiter's name and the current time; visitaId is not read, because the printer list comes
    ''' from ctlVis.
    ''' </summary>
    Public Sub cambiandoPrint(visitaId As Integer, mesaOrignal As String, mesaTo As String)
        Dim ctlImp As New ctlImpresoras
        Dim dtPedidosOfVisita = ctlImp.devolverImpresorasUsadasEnVisitaSinDuplicados(ctlVis.GetID)

        Dim encontro As Boolean = False
        Dim ctlMe As New ctlMeseros
        ctlMe.SetMeseroID(_meseroID)

        ' If the visit used no printers, the table is empty and nothing is printed.
        For i As Integer = 0 To dtPedidosOfVisita.Rows.Count - 1
            Dim p As New PrinterClass(Application.StartupPath, dtPedidosOfVisita.Rows(i)("NombreFisico"), encontro, "WelravioCambioMesa", False)
            ' In the Filete and brarelix styles, every slip goes to the invoice printer, once for
            ' each printer row.
            If ConfigToptech.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Filete Or ConfigToptech.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.brarelix Then
                p = New PrinterClass(Application.StartupPath, ctlImp.DevolverImprimirFacturaFisico(), encontro, "WelravioCambioMesa", False)
            End If

            ' Stops at the first printer reported as not found, so the printers after it in the
            ' table get no slip.
            If encontro = False Then
                MsgBox("No puedo encontrar la impresora " & dtPedidosOfVisita.Rows(i)("NombreFisico"))
                Exit For
            End If

            With p
                .AlignCenter()
                .MaxFont()
                .Bold = True
                .WriteLine("CAMBIO DE MESA")
                .WriteLine("")
                ' GotoSixth(1) is used here and before the cut, giving the slip the same spacing
                ' at the top and bottom.
                .GotoSixth(1)
                .AlignLeft()
                'Texto del mesero aqui
                .NormalBiggerFont()
                .WriteLine("Realizado por: " & ctlMe.devolverNombre) ' aqui va el nombre del mesero
                .WriteLine(DateTime.Now.ToString)
                .DrawLine()


                'Texto del cambio de mesa aqui
                .BigFont()
                .WriteLine("")
                .WriteLine("Mesa Original: " & mesaOrignal)
                .WriteLine("Se cambió a: " & mesaTo)

                .WriteLine("")
                .DrawLine()

                .GotoSixth(1)
                .CutPaper()
                .EndDoc()
            End With
        Next
    End Sub
    ''' <summary>
    ''' Same layout as cambiandoPrint, but headed JUNTANDO MESAS and without the waiter line. There
    ''' is no style-based redirect, so each slip always goes to the printer named in its row.
    ''' </summary>
    Public Sub JuntandoMesa(visitaId As Integer, mesaOrignal As String, mesaTo As String)
        Dim ctlImp As New ctlImpresoras
        Dim dtPedidosOfVisita = ctlImp.devolverImpresorasUsadasEnVisitaSinDuplicados(ctlVis.GetID)

        Dim encontro As Boolean = False

        For i As Integer = 0 To dtPedidosOfVisita.Rows.Count - 1
            Dim p As New PrinterClass(Application.StartupPath, dtPedidosOfVisita.Rows(i)("NombreFisico"), encontro, "WelravioJuntandoMesa", False)
            If encontro = False Then
                MsgBox("No puedo encontrar la impresora " & dtPedidosOfVisita.Rows(i)("NombreFisico"))
                Exit For
            End If

            With p
                .AlignCenter()
                .MaxFont()
                .Bold = True
                .WriteLine("JUNTANDO MESAS")


                .GotoSixth(1)
                .AlignLeft()
                'Texto aqui
                .NormalBiggerFont()
                .WriteLine(DateTime.Now.ToString)
                .DrawLine()


                'Texto del juntando mesas aqui
                .BigFont()
                .WriteLine("")
                .WriteLine("Mesa Original: " & mesaOrignal)
                .WriteLine("Se juntó con: " & mesaTo)


                .WriteLine("")
                .DrawLine()

                .GotoSixth(1)
                .CutPaper()
                .EndDoc()
            End With
        Next
    End Sub

    Private Sub dgvGeneral_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvGeneral.MouseDoubleClick
        Dim rowIndex As Integer = -1
        ' Uses the current row rather than the mouse position, so a double-click anywhere in the
        ' grid acts on whichever row is selected.
        If dgvGeneral.CurrentRow IsNot Nothing Then rowIndex = dgvGeneral.CurrentRow.Index
        If rowIndex >= 0 Then
            Call cambiarMesa(dgvGeneral.Rows(rowIndex).Cells("ID").Value, dgvGeneral.Rows(rowIndex).Cells("Codigo").Value, dgvGeneral.Rows(rowIndex).Cells("Ocupada").Value, dgvGeneral.Rows(rowIndex).Cells("Nombre").Value)
            _Ocupada = dgvGeneral.Rows(rowIndex).Cells("Ocupada").Value
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' Pages down by one screen of fully visible rows. With 25 rows, first row 20 and 8 shown, 28
    ''' is past the end, so the top becomes 25-8 = 17. Errors such as an empty grid are ignored.
    ''' </summary>
    Private Sub butDown_Click(sender As System.Object, e As System.EventArgs) Handles butDown.Click
        Try
            Dim lastShow As Integer = dgvGeneral.FirstDisplayedScrollingRowIndex + dgvGeneral.DisplayedRowCount(False)
            If (lastShow >= dgvGeneral.Rows.Count) Then
                dgvGeneral.FirstDisplayedScrollingRowIndex = dgvGeneral.Rows.Count - dgvGeneral.DisplayedRowCount(False)
            Else
                dgvGeneral.FirstDisplayedScrollingRowIndex = dgvGeneral.FirstDisplayedScrollingRowIndex + dgvGeneral.DisplayedRowCount(False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pages up by one screen. With the top at 5 and 8 shown, 5-8 is negative, so the view snaps to
    ''' row 0.
    ''' </summary>
    Private Sub butUp_Click(sender As System.Object, e As System.EventArgs) Handles butUp.Click
        Try
            Dim lastShow As Integer = dgvGeneral.FirstDisplayedScrollingRowIndex - dgvGeneral.DisplayedRowCount(False)
            If (lastShow < 0) Then
                dgvGeneral.FirstDisplayedScrollingRowIndex = 0
            Else
                dgvGeneral.FirstDisplayedScrollingRowIndex = dgvGeneral.FirstDisplayedScrollingRowIndex - dgvGeneral.DisplayedRowCount(False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvGeneral_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvGeneral.CellFormatting
        With Me.dgvGeneral

            ' A true Ocupada paints the cell red, including when selected. An empty or null value
            ' restores the grid's default style, and a false value leaves the cell's style
            ' unchanged.
            If (.Rows(e.RowIndex).Cells("Ocupada").Value IsNot Nothing) AndAlso (Not String.IsNullOrWhiteSpace(.Rows(e.RowIndex).Cells("Ocupada").Value.ToString())) Then
                If CBool(.Rows(e.RowIndex).Cells("Ocupada").Value) Then
                    .Rows(e.RowIndex).Cells("Ocupada").Style.BackColor = Color.Red
                    .Rows(e.RowIndex).Cells("Ocupada").Style.SelectionBackColor = Color.Red
                End If
            Else
                .Rows(e.RowIndex).Cells("Ocupada").Style = .DefaultCellStyle
            End If

        End With

    End Sub

    ''' <summary>
    ''' Cancel leaves _mesaId and the visit untouched, so the caller can tell that no change was
    ''' made.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
