' Loads students into a grid, charges the selected product to each student marked active, and
' sends the active students' names, grouped by course code, to comanda printing. Load fills the
' shared table dt and the grid from one of two queries, depending on whether gStyleBoliches1
' equals 323, and configures columns for that query's shape. The search box, the select-all and
' clear buttons and the reload button all act on that grid. Guardar reads the Activo, ID,
' Comentarios and NombreCompleto columns, which only the non-323 branch of Load sets up.
Imports DgvFilterPopup
Imports System.Windows.Forms
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration
Imports System.Drawing.Printing
Public Class frmPreImpresos
    Private ReadOnly ctlAlum As New ctlClientes
    Private ReadOnly ctlPro As New ctlProductos
#Region "FiltroPopup"
    Public filterManager As DgvFilterPopup.DgvFilterManager
#End Region
    ''' <summary>
    ''' Table bound to dgvAlumnos in Load; the search box filters its DefaultView, so it must be
    ''' assigned before any text is typed.
    ''' </summary>
    Private dt As DataTable
    Private Sub frmAlumnos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        ' Defaults to tomorrow; in the 323 mode this date is passed to DevolverPensionados here
        ' and again on reload.
        DateTimePicker1.Value = Today.AddDays(1)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvAlumnos.BackgroundColor = PropiedadesGenerales.ColorFondo
        Me.Text = "Alumnos"

        PropiedadesGenerales.RellenarComboBox(cboProductoID, ctlPro.ToReturnProductosActivos())
        ' Preselects the product saved in the user settings; if that value is not among the active
        ' products, the combo keeps whatever selection RellenarComboBox left.
        cboProductoID.SelectedValue = My.Settings.SettingProductoLector

        ' Two grid layouts: when gStyleBoliches1 is 323 the pensioner list for the chosen date is
        ' shown read-only except Ticket, and product choice and the select-all and clear buttons
        ' are hidden; otherwise the active-student list is shown with an editable Activo column.
        If gStyleBoliches1 = 323 Then
            cboProductoID.Visible = False
            Label1.Visible = False
            butNada.Visible = False
            butTodo.Visible = False
            DateTimePicker1.Enabled = True
            dt = ctlAlum.DevolverPensionados(DateTimePicker1.Value)
            dgvAlumnos.DataSource = dt

            dgvAlumnos.Columns("ID").Visible = False
            dgvAlumnos.Columns("ID").HeaderText = "ID"
            dgvAlumnos.Columns("ID").ReadOnly = True

            dgvAlumnos.Columns("Nombre").Visible = True
            dgvAlumnos.Columns("Nombre").HeaderText = "Alumno"
            dgvAlumnos.Columns("Nombre").ReadOnly = True

            dgvAlumnos.Columns("Curso").Visible = True
            dgvAlumnos.Columns("Curso").HeaderText = "Curso"
            dgvAlumnos.Columns("Curso").ReadOnly = True

            dgvAlumnos.Columns("Almuerzos").Visible = True
            dgvAlumnos.Columns("Almuerzos").HeaderText = "Almuerzos"
            dgvAlumnos.Columns("Almuerzos").ReadOnly = True

            dgvAlumnos.Columns("ticket").Visible = True
            dgvAlumnos.Columns("ticket").HeaderText = "Ticket"
            dgvAlumnos.Columns("ticket").ReadOnly = False

            ' Totals the Almuerzos column across all rows; for rows with 2, 1 and 0 lunches Label3
            ' shows 3 and Label6 shows the row count 3.
            Dim almu As Integer = 0
            For i = 0 To dt.Rows.Count - 1
                almu += CDbl(dt.Rows(i).Item("Almuerzos").ToString)
            Next

            Label3.Text = almu
            Label6.Text = dt.Rows.Count
        Else
            dt = ctlAlum.DevolverAlumnosActivosPreimpresos()
            dgvAlumnos.DataSource = dt

            dgvAlumnos.Columns("ID").Visible = False
            dgvAlumnos.Columns("ID").HeaderText = "ID"
            dgvAlumnos.Columns("ID").ReadOnly = True

            dgvAlumnos.Columns("NombreCompleto").Visible = True
            dgvAlumnos.Columns("NombreCompleto").HeaderText = "Alumno"
            dgvAlumnos.Columns("NombreCompleto").ReadOnly = True

            dgvAlumnos.Columns("Comentarios").Visible = True
            dgvAlumnos.Columns("Comentarios").HeaderText = "Curso"
            dgvAlumnos.Columns("Comentarios").ReadOnly = True

            dgvAlumnos.Columns("Saldo").Visible = True
            dgvAlumnos.Columns("Saldo").HeaderText = "Saldo a favor"
            dgvAlumnos.Columns("Saldo").ReadOnly = True

            dgvAlumnos.Columns("Deuda").Visible = True
            dgvAlumnos.Columns("Deuda").HeaderText = "Deuda"
            dgvAlumnos.Columns("Deuda").ReadOnly = True

            dgvAlumnos.Columns("Activo").Visible = True
            dgvAlumnos.Columns("Activo").HeaderText = "Activo"
            dgvAlumnos.Columns("Activo").ReadOnly = False
        End If
        cargarGrillaPredefinida(dgvGeneral, dgvAlumnos)

        ' The filter popup is attached after the columns are configured.
        filterManager = New DgvFilterManager(dgvAlumnos)
        With dgvAlumnos
            For factor = 0 To .ColumnCount - 1
                If IsNothing(.Columns(factor).ValueType) = False Then
                    ' Matching on "Int" in the type name covers Int16, Int32 and Int64; 1234567 is
                    ' shown as 1,234,567 in the current culture, and a zero shows as an empty cell
                    ' because every digit placeholder is optional.
                    If .Columns(factor).ValueType.Name.ToString.Contains("Int") = True Then
                        .Columns(factor).DefaultCellStyle.Format = "###,###,###"
                        .Columns(factor).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Double and Decimal columns keep up to two decimals, so 1234.5 shows as
                    ' 1,234.5.
                    ElseIf .Columns(factor).ValueType.Name = "Double" Or .Columns(factor).ValueType.Name = "Decimal" Then
                        .Columns(factor).DefaultCellStyle.Format = "###,###,###.##"
                        .Columns(factor).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        End With
    End Sub
    Public Overrides Sub Guardar()
        Dim i1 As Integer
        Try
            ' With no product selected nothing is charged and the method returns without a
            ' message; otherwise the user must confirm the product.
            If cboProductoID.SelectedIndex > -1 Then
                Dim opcion As MsgBoxResult = MsgBox("Esta correcto el producto? ", MsgBoxStyle.YesNo, " Guardar ")
                If opcion = MsgBoxResult.No Then Exit Sub
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            ' Moving the current cell through every row makes the grid leave edit mode on the
            ' previous cell, so a just-clicked Activo checkbox is committed before the loop below
            ' reads it; Cells(1) needs at least two columns.
            While i1 < dgvAlumnos.RowCount
                dgvAlumnos.CurrentCell = dgvAlumnos.Rows(i1).Cells(1)
                i1 += 1
            End While

            If dgvAlumnos.RowCount <> 0 Then
                dgvAlumnos.CurrentCell = dgvAlumnos.Rows(0).Cells(1)
            End If

            Dim i As Integer = 0

            Dim modulo As New ctlProductos

            Dim IndicaImprimir As Boolean = False
            Dim Impresoras As String = ""
            Dim PrecioLista As Double = 0

            ' PrecioLista, Impresoras and IndicaImprimir start at defaults and are read afterward,
            ' for the charge amounts, the detail record and the one-row print table.
            Dim Producto = modulo.ToReturnProductosPriceImpresoraByID1(1, cboProductoID.SelectedValue, PrecioLista, Impresoras, IndicaImprimir, False, False, False, False, 0, 0, 0)

            Dim Vta As New ctlVisitas
            Dim AuxAOB_1_M As String = ""
            Dim AuxAOB_1_VI As String = ""
            Dim AuxAOB_1_VII As String = ""
            Dim AuxAOA_2_M As String = ""
            Dim AuxAOA_2_VI As String = ""
            Dim AuxAOA_2_VII As String = ""
            Dim AuxAOC_3_M As String = ""
            Dim AuxAOC_3_VI As String = ""
            Dim AuxAOC_3_VII As String = ""

            ' Only rows whose Activo cell converts to True are charged and listed; unchecked rows
            ' are skipped entirely.
            For i = 0 To dgvAlumnos.Rows.Count - 1
                If CBool(dgvAlumnos.Rows(i).Cells("Activo").Value) = True Then
                    Dim auxPersonaID As Integer
                    auxPersonaID = dgvAlumnos.Rows(i).Cells("ID").Value
                    ' The ID is reset to 0 before each Save, so every active student gets their
                    ' own Save call, and Vta.GetID is read afterward for that student's detail
                    ' line.
                    Vta.SetID(0)
                    Vta.Save(Now, 1, 0, 0, 0, "", 0)
                    Vta.responsabilizar(auxPersonaID)

                    Dim auxAnticipoAplicado As Boolean = False
                    Dim auxSaldoAnticpos As Double = 0
                    Dim auxAnticipo As New ctlAnticipos
                    Dim snunca As Double = 0
                    Dim snunca1 As Double = PrecioLista
                    ' The price is split between the student's advance balance and the remainder;
                    ' with price 500 and balance 300, snunca is 300 and snunca1 is 200; with
                    ' balance 800, snunca is 500 and snunca1 is 0; with balance 0 or less, the
                    ' whole 500 goes to snunca1.
                    auxSaldoAnticpos = auxAnticipo.devolverSaldo(auxPersonaID)
                    If auxSaldoAnticpos > 0 Then
                        If PrecioLista <= auxSaldoAnticpos Then
                            snunca = PrecioLista
                            snunca1 = 0
                        Else
                            snunca = auxSaldoAnticpos
                            snunca1 = PrecioLista - auxSaldoAnticpos
                        End If
                    Else
                        snunca1 = PrecioLista
                    End If

                    Dim Det As New ctlDetalleCuenta
                    'el accion y el saldo se pasan como referencia asi se refrescan los valores
                    Det.Save1(1, Now, Vta.GetID, cboProductoID.SelectedValue, PrecioLista,
                                  snunca, snunca1, False, 0, IndicaImprimir, "", False, 0, 0, "", auxPersonaID,
                                  True, 0, 0, 0, 0, False, 0, 0)

                    ' Each active student's name is appended, ending with a carriage return, to
                    ' one of nine lists keyed by the exact Comentarios code; a student whose code
                    ' matches none of the nine is still charged but appears on no printed list.
                    If dgvAlumnos.Rows(i).Cells("Comentarios").Value = "1BR" Then
                        AuxAOB_1_M &= dgvAlumnos.Rows(i).Cells("NombreCompleto").Value & Chr(13)
                    ElseIf dgvAlumnos.Rows(i).Cells("Comentarios").Value = "1BVI" Then
                        AuxAOB_1_VI &= dgvAlumnos.Rows(i).Cells("NombreCompleto").Value & Chr(13)
                    ElseIf dgvAlumnos.Rows(i).Cells("Comentarios").Value = "1BVII" Then
                        AuxAOB_1_VII &= dgvAlumnos.Rows(i).Cells("NombreCompleto").Value & Chr(13)
                    ElseIf dgvAlumnos.Rows(i).Cells("Comentarios").Value = "2BR" Then
                        AuxAOA_2_M &= dgvAlumnos.Rows(i).Cells("NombreCompleto").Value & Chr(13)
                    ElseIf dgvAlumnos.Rows(i).Cells("Comentarios").Value = "2BVI" Then
                        AuxAOA_2_VI &= dgvAlumnos.Rows(i).Cells("NombreCompleto").Value & Chr(13)
                    ElseIf dgvAlumnos.Rows(i).Cells("Comentarios").Value = "2BVII" Then
                        AuxAOA_2_VII &= dgvAlumnos.Rows(i).Cells("NombreCompleto").Value & Chr(13)
                    ElseIf dgvAlumnos.Rows(i).Cells("Comentarios").Value = "3BR" Then
                        AuxAOC_3_M &= dgvAlumnos.Rows(i).Cells("NombreCompleto").Value & Chr(13)
                    ElseIf dgvAlumnos.Rows(i).Cells("Comentarios").Value = "3BVI" Then
                        AuxAOC_3_VI &= dgvAlumnos.Rows(i).Cells("NombreCompleto").Value & Chr(13)
                    ElseIf dgvAlumnos.Rows(i).Cells("Comentarios").Value = "3BVII" Then
                        AuxAOC_3_VII &= dgvAlumnos.Rows(i).Cells("NombreCompleto").Value & Chr(13)
                    End If

                End If
            Next
            ' Builds a one-row table shaped like an order line for the printer, with single quotes
            ' in the product name and printer list doubled so the literal SQL stays valid.
            Dim dt1 As DataTable = BD.ConsultaVer("select 0 as id, 1 as cantidad,0 as VisitaID," & cboProductoID.SelectedValue.ToString & " as ProductoID,'' as Observaciones,0 as MeserosId1,0 as pedidoID, 1 as MesaId,'" & Replace(Producto, "'", "''") & "' as Producto," & armarBolean(IndicaImprimir) & "," & PrecioLista & ",'" & Replace(Impresoras, "'", "''") & "' as Impresora,'' as ProductosCombo,0 as MeseroID")

            ' Each non-empty course list goes to printComandas1 twice with identical arguments,
            ' using the course code as PersonaQueRecoge and the names as txtMesa; Vta.GetID here
            ' is the ID left by the last student saved in the loop.
            If AuxAOB_1_M.Length > 0 Then
                printComandas1(dt1, False, 0, "1BR", False, "Mesero", "", AuxAOB_1_M, True, Vta.GetID, "")
                printComandas1(dt1, False, 0, "1BR", False, "Mesero", "", AuxAOB_1_M, True, Vta.GetID, "")
            End If
            If AuxAOB_1_VI.Length > 0 Then
                printComandas1(dt1, False, 0, "1BVI", False, "Mesero", "", AuxAOB_1_VI, True, Vta.GetID, "")
                printComandas1(dt1, False, 0, "1BVI", False, "Mesero", "", AuxAOB_1_VI, True, Vta.GetID, "")
            End If
            If AuxAOB_1_VII.Length > 0 Then
                printComandas1(dt1, False, 0, "1BVII", False, "Mesero", "", AuxAOB_1_VII, True, Vta.GetID, "")
                printComandas1(dt1, False, 0, "1BVII", False, "Mesero", "", AuxAOB_1_VII, True, Vta.GetID, "")
            End If
            If AuxAOA_2_M.Length > 0 Then
                printComandas1(dt1, False, 0, "2BR", False, "Mesero", "", AuxAOA_2_M, True, Vta.GetID, "")
                printComandas1(dt1, False, 0, "2BR", False, "Mesero", "", AuxAOA_2_M, True, Vta.GetID, "")
            End If
            If AuxAOA_2_VI.Length > 0 Then
                printComandas1(dt1, False, 0, "2BVI", False, "Mesero", "", AuxAOA_2_VI, True, Vta.GetID, "")
                printComandas1(dt1, False, 0, "2BVI", False, "Mesero", "", AuxAOA_2_VI, True, Vta.GetID, "")
            End If
            If AuxAOA_2_VII.Length > 0 Then
                printComandas1(dt1, False, 0, "2BVII", False, "Mesero", "", AuxAOA_2_VII, True, Vta.GetID, "")
                printComandas1(dt1, False, 0, "2BVII", False, "Mesero", "", AuxAOA_2_VII, True, Vta.GetID, "")
            End If
            If AuxAOC_3_M.Length > 0 Then
                printComandas1(dt1, False, 0, "3BR", False, "Mesero", "", AuxAOC_3_M, True, Vta.GetID, "")
                printComandas1(dt1, False, 0, "3BR", False, "Mesero", "", AuxAOC_3_M, True, Vta.GetID, "")
            End If
            If AuxAOC_3_VI.Length > 0 Then
                printComandas1(dt1, False, 0, "3BVI", False, "Mesero", "", AuxAOC_3_VI, True, Vta.GetID, "")
                printComandas1(dt1, False, 0, "3BVI", False, "Mesero", "", AuxAOC_3_VI, True, Vta.GetID, "")
            End If
            If AuxAOC_3_VII.Length > 0 Then
                printComandas1(dt1, False, 0, "3BVII", False, "Mesero", "", AuxAOC_3_VII, True, Vta.GetID, "")
                printComandas1(dt1, False, 0, "3BVII", False, "Mesero", "", AuxAOC_3_VII, True, Vta.GetID, "")
            End If
            ' On success the form closes with DialogResult OK; any exception in the charging or
            ' printing steps is shown as a message box and the form stays open.
            Me.Cursor = Cursors.Default
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards everything to ImprimiendoComandas.printComandas and returns its result, always
    ''' passing an empty string as the last argument.
    ''' </summary>
    Public Function printComandas1(ByVal dgvPedido As DataTable, ByVal aumentoEnCuenta As Boolean, ByVal NroOrden As Integer, ByVal PersonaQueRecoge As String, ByVal paraLlevar As Boolean, ByVal NombreMesero As String, ByVal lblMesa As String, ByVal txtMesa As String, ByVal imprimir As Boolean, ByVal VisitaId As Integer, ByVal Direccion As String, Optional ByRef error1 As String = "") As Boolean
        Return ImprimiendoComandas.printComandas(dgvPedido, aumentoEnCuenta, NroOrden, PersonaQueRecoge, paraLlevar, NombreMesero, lblMesa, txtMesa, imprimir, VisitaId, Direccion, "")
    End Function

    ''' <summary>
    ''' Filters by a substring of the name column that the current mode loads, Nombre or
    ''' NombreCompleto; quotes are doubled so typing O'Neil yields like '%O''Neil%'.
    ''' </summary>
    Private Sub CuadroDeTexto1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuadroDeTexto1.TextChanged
        If gStyleBoliches1 = 323 Then
            dt.DefaultView.RowFilter = "Nombre like '%" & Replace(CuadroDeTexto1.Text, "'", "''") & "%'"
        Else
            dt.DefaultView.RowFilter = "NombreCompleto like '%" & Replace(CuadroDeTexto1.Text, "'", "''") & "%'"
        End If
    End Sub

    ''' <summary>
    ''' Clears Activo on every row so no one is charged by Guardar; this button is hidden in the 323
    ''' mode.
    ''' </summary>
    Private Sub butNada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNada.Click
        Dim i As Integer = 0
        While i < dgvAlumnos.Rows.Count
            dgvAlumnos.Rows(i).Cells("Activo").Value = False
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' Checks Activo on every row, making every listed student a candidate for charging and
    ''' printing.
    ''' </summary>
    Private Sub butTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTodo.Click
        Dim i As Integer = 0
        While i < dgvAlumnos.Rows.Count
            dgvAlumnos.Rows(i).Cells("Activo").Value = True
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh query result using the current date picker value in the 323
    ''' mode.
    ''' </summary>
    Private Sub ButCargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCargar.Click
        If gStyleBoliches1 = 323 Then
            dgvAlumnos.DataSource = ctlAlum.DevolverPensionados(DateTimePicker1.Value)
        Else
            dgvAlumnos.DataSource = ctlAlum.DevolverAlumnosActivosPreimpresos()
        End If

    End Sub
End Class
