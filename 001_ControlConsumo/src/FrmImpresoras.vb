''' <summary>
''' Lists printers in a grid and passes insert, edit, view and delete actions to an entry dialog or
''' the printers library object, reloading the grid afterwards. loadGrid fetches the printers and
''' updates the row count label. Modificar and Eliminar record the current row and column before
''' reloading so they can put the cursor back. A checkbox saves the grouping-by-physical-name
''' setting, and _loading keeps the value set during Load from being written back.
''' </summary>
Public Class FrmImpresoras
    ReadOnly ctlImp As New ControlConsumoLib.ctlImpresoras
    ''' <summary>
    ''' Stays True until Load has set the checkbox from the stored configuration, so the
    ''' CheckedChanged handler skips saving that first assignment.
    ''' </summary>
    Private _loading As Boolean = True


    Private Sub frmImpresora_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Impresoras"
        CargarGrillaPredefinida(Me.dgvGeneral, Me.dgvGrilla1)
        loadGrid()
        dgvGrilla1.ReadOnly = True
        dgvGrilla1.Columns("ImpresoraID").Visible = False
        dgvGrilla1.Columns("ImpresoraID").HeaderText = "ImpresoraID"
        dgvGrilla1.Columns("Nombre").Visible = True
        dgvGrilla1.Columns("Nombre").HeaderText = "Nombre"
        dgvGrilla1.Columns("NombreFisico").Visible = True
        dgvGrilla1.Columns("NombreFisico").HeaderText = "Nombre Fisico"
        dgvGrilla1.Columns("AbrirCaja").HeaderText = "Abrir Caja"
        ' Called again after column visibility and headers are set, with the same two grids as
        ' before.
        CargarGrillaPredefinida(Me.dgvGeneral, Me.dgvGrilla1)

        Dim ctlConf As New ControlConsumoLib.ctlConfiguraciones()
        chbAgruparPorNombreFisico.Checked = ctlConf.devolverAgruparImpresionNombreFisico()
        _loading = False
    End Sub

    Private Sub chbDobleCuenta_CheckedChanged(sender As Object, e As EventArgs) Handles chbAgruparPorNombreFisico.CheckedChanged
        ' Only changes made after loading are saved.
        If (Not _loading) Then
            Dim ctlConf As New ControlConsumoLib.ctlConfiguraciones()
            ctlConf.GuardarAgruparImpresionNombreFisico(chbAgruparPorNombreFisico.Checked)
        End If
    End Sub

    Public Overrides Sub loadGrid()
        Dim dt As DataTable
        ' Both filter arguments are empty. The result may be Nothing, which is shown as a zero
        ' count below.
        dt = ctlImp.devolverImpresoras("", "")
        Me.filterManager.ActivateAllFilters(False)
        Me.dgvGrilla1.DataSource = dt

        If dt Is Nothing Then
            Me.BindingNavigatorCountItem.Text = " # 0"

        Else
            Me.BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
        End If

    End Sub

    Public Overrides Sub Insertar()
        Dim frmEntImpresoras As New FrmEntImpresoras
        frmEntImpresoras.Text = "Insertar Impresora"
        ' Passes 0 as the ID for a new record, whereas Modificar and Ver pass the selected row's
        ' ImpresoraID.
        frmEntImpresoras.CargarDato(0)
        frmEntImpresoras.ShowDialog()
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()

        Dim f As Integer
        Dim c As Integer
        f = Me.dgvGrilla1.CurrentRow.Index
        ' The column index is kept so the same cell can be reselected once the grid is rebound.
        c = Me.dgvGrilla1.CurrentCell.ColumnIndex

        If f >= 0 Then
            Dim frmEntImpresoras As New FrmEntImpresoras
            frmEntImpresoras.Text = "Modificar Impresora"
            frmEntImpresoras.CargarDato(dgvGrilla1.Rows(f).Cells("ImpresoraID").Value)
            frmEntImpresoras.ShowDialog()
            loadGrid()
            ' Uses the saved row and column indexes against the reloaded grid, so whatever row now
            ' sits at index f gets the cursor.
            Me.dgvGrilla1.CurrentCell = Me.dgvGrilla1.Rows(f).Cells(c)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Ver()
        Dim fila As Integer

        fila = Me.dgvGrilla1.CurrentRow.Index
        If fila >= 0 Then
            Dim frmEntImpresoras As New FrmEntImpresoras
            frmEntImpresoras.Text = "Ver Impresoras"
            frmEntImpresoras.CargarDato(dgvGrilla1.Rows(fila).Cells("ImpresoraID").Value)
            frmEntImpresoras.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()

        Dim f As Integer
        Dim c As Integer
        f = Me.dgvGrilla1.CurrentRow.Index
        c = Me.dgvGrilla1.CurrentCell.ColumnIndex
        If f >= 0 Then
            Dim valor As Microsoft.VisualBasic.MsgBoxResult
            valor = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If valor = MsgBoxResult.Yes Then
                ' The printer is identified by the first column's value, and SetImpresora has to
                ' run before EliminarImpresoras.
                ctlImp.SetImpresora(dgvGrilla1.Rows(f).Cells(0).Value)
                ctlImp.EliminarImpresoras()
                loadGrid()
                ' Moves the cursor to the row above the deleted one, so deleting row 3 selects row
                ' 2. Deleting row 0 leaves the grid's default current cell.
                If f > 0 Then
                    Me.dgvGrilla1.CurrentCell = Me.dgvGrilla1.Rows(f - 1).Cells(c)
                Else
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If

    End Sub
    Private Sub dgvGrilla1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla1.MouseDoubleClick
        ' A double-click opens the edit dialog if the edit button is visible, otherwise the
        ' read-only view if that button is visible, and otherwise does nothing.
        If butModificar.Visible = True Then
            Modificar()
        ElseIf butVer.Visible = True Then
            Ver()
        End If
    End Sub

    Private Sub FrmImpresoras_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub
End Class
