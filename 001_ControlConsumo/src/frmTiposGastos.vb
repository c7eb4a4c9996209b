' Lists expense types in a grid and drives their insert, modify, view and delete actions. The grid
' is filled from the ctlTiposGastos controller, and its columns are then hidden or renamed.
' Insert, modify and view each open a frmEntTiposGastos dialog through CargarDatos. Insert and
' modify reload the grid after the dialog closes; view does not. Delete asks for confirmation,
' hands the row's ID to the controller, reloads the grid and moves the selection.
Imports System.Data.SqlClient
Imports Syncfusion.GridExcelConverter
Imports Syncfusion.XlsIO
Imports ControlConsumoLib
Imports System.Web
Imports System.Security.Cryptography

Public Class frmTiposGastos
#Region "Atributos, Constructores"
    ''' <summary>
    ''' The controller is shared by every action here; for deletion, SetTipoGastoID must be called
    ''' before EliminarTipoGasto because the ID is passed in as state, not as an argument.
    ''' </summary>
    Private ReadOnly ctlTip As New ControlConsumoLib.ctlTiposGastos
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
#End Region
#Region "Metodos cargar, actualizar, insertar, modificar, ver, eliminar , buscar"
    Private Sub frmTiposGastos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Tipos Gastos"
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
        loadGrid()
        dgvGrilla.ReadOnly = True
        ' The ID column stays in the grid although hidden, because Modificar and Ver read it by
        ' name and Eliminar reads it as cell index 0.
        dgvGrilla.Columns("TipoGastoID").Visible = False
        dgvGrilla.Columns("TipoGastoID").DefaultCellStyle = PropiedadesGenerales.ColumnaMiles.DefaultCellStyle
        dgvGrilla.Columns("Descripcion").Visible = True
        dgvGrilla.Columns("Descripcion").HeaderText = "Subcategoria"
        dgvGrilla.Columns("SubTipo").Visible = True
        dgvGrilla.Columns("Activo").Visible = True
        dgvGrilla.Columns("SubTipo").HeaderText = "Categoria"
        dgvGrilla.Columns("FamiliaGasto").HeaderText = "Familia"
        dgvGrilla.Columns("FamiliaGasto").Visible = True
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
    End Sub
    Public Overrides Sub loadGrid()
        Dim myDataTable As DataTable
        myDataTable = ctlTip.devolverTiposGastos()
        ' Filters are switched off before rebinding, so the count shown below is the full row
        ' count of the returned table.
        filterManager.ActivateAllFilters(False)
        dgvGrilla.DataSource = myDataTable
        Me.BindingNavigatorCountItem.Text = "# " & myDataTable.Rows.Count
    End Sub

    Public Overrides Sub Insertar()

        Dim frmInsert As New frmEntTiposGastos
        With frmInsert
            .Text = "Insertar Tipos de Gastos"
            ' A new record starts with row 0, ID 0, empty texts and Activo set to True.
            .CargarDatos(0, 0, "", "", True, "")
            .ShowDialog()
        End With
        Me.loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        Dim Fila As Integer
        Dim filaColumna As Integer
        ' -1 marks "no current row", which the check below turns into a message instead of an
        ' index error.
        Fila = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        ' The column index is kept so the same cell can be selected again after the reload.
        filaColumna = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)
        If Fila >= 0 Then
            Dim frmModif As New frmEntTiposGastos
            ' A value of 1 in the first cell only changes the dialog title to "Ver"; the same
            ' CargarDatos call follows in both cases.
            If dgvGrilla.Rows(Fila).Cells(0).Value = 1 Then
                frmModif.Text = "Ver Tipos de Gastos"
            Else
                frmModif.Text = "Modificar Tipos de Gastos"
            End If
            frmModif.CargarDatos(Fila, CInt(dgvGrilla.Rows(Fila).Cells("TipoGastoID").Value), CStr(dgvGrilla.Rows(Fila).Cells("Descripcion").Value), CStr(dgvGrilla.Rows(Fila).Cells("SubTipo").Value), CBool(dgvGrilla.Rows(Fila).Cells("Activo").Value), CStr(dgvGrilla.Rows(Fila).Cells("FamiliaGasto").Value))
            frmModif.ShowDialog()
            Me.loadGrid()
            ' The reload replaces the data source, so the selection is set again by row position
            ' and column index.
            dgvGrilla.CurrentCell = dgvGrilla.Rows(Fila).Cells(filaColumna)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Ver()
        Dim Fila As Integer
        Fila = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        If Fila >= 0 Then
            Dim frmModif As New frmEntTiposGastos
            frmModif.Text = "Ver Tipos de Gastos"
            frmModif.CargarDatos(Fila, CInt(dgvGrilla.Rows(Fila).Cells("TipoGastoID").Value), CStr(dgvGrilla.Rows(Fila).Cells("Descripcion").Value), CStr(dgvGrilla.Rows(Fila).Cells("SubTipo").Value), CBool(dgvGrilla.Rows(Fila).Cells("Activo").Value), CStr(dgvGrilla.Rows(Fila).Cells("FamiliaGasto").Value))
            frmModif.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Public Overrides Sub Eliminar()
        Dim Fila As Integer
        Dim filaColumna As Integer
        Fila = If(dgvGrilla.CurrentRow Is Nothing, -1, dgvGrilla.CurrentRow.Index)
        filaColumna = If(dgvGrilla.CurrentCell Is Nothing, 0, dgvGrilla.CurrentCell.ColumnIndex)
        If Fila >= 0 Then
            Dim Prioridad As MsgBoxResult
            Prioridad = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If (Prioridad = MsgBoxResult.Yes) Then
                ctlTip.SetTipoGastoID(CInt(dgvGrilla.Rows(Fila).Cells(0).Value))
                ctlTip.EliminarTipoGasto()
                Me.loadGrid()
                ' The selection moves to the row above the deleted one. Deleting row 3 selects row
                ' 2, deleting row 0 selects the new row 0, and an empty grid leaves nothing
                ' selected.
                If dgvGrilla.Rows.Count > 0 Then
                    If Fila > 0 Then
                        dgvGrilla.CurrentCell = dgvGrilla.Rows(Fila - 1).Cells(filaColumna)
                    Else
                        dgvGrilla.CurrentCell = dgvGrilla.Rows(0).Cells(filaColumna)
                    End If
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
#End Region
#Region "Metodos accesorios"
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' Modify wins when both buttons are visible; if neither is visible, a double-click does
        ' nothing.
        If butModificar.Visible = True Then
            Me.Modificar()
        ElseIf butVer.Visible = True Then
            Me.Ver()
        End If
    End Sub

#End Region

End Class
