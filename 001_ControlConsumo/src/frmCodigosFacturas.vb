' Lists invoice authorization codes in a read-only grid and opens the frmEntCodigosFacturas entry
' form to insert, edit or view a code. Edits, views and deletions act on the grid's current row.
' Before an edit, ctlFacturas is asked whether invoices already use the code. If they do, the edit
' form opens in its invoiced mode only after a password prompt; otherwise it opens as a view.
' loadGrid refreshes the data and the record counter after each change.
Imports ControlConsumoLib

Public Class frmCodigosFacturas
    Private ReadOnly ctlCod As New ctlCodigosFacturas
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    Private Sub frmCodigosFacturas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Codigos Facturacion"

        ' The predefined grid layout is applied before loadGrid binds data and again after the
        ' column headers are set.
        Me.cargarGrillaPredefinida(Me.dgvGeneral, dgvGrilla)     '20120308
        Me.loadGrid()
        Me.dgvGrilla.ReadOnly = True

        Me.dgvGrilla.Columns("CodigoID").Visible = False
        Me.dgvGrilla.Columns("CodigoID").HeaderText = "CodigoID"

        Me.dgvGrilla.Columns("FechaDesde").Visible = True
        Me.dgvGrilla.Columns("FechaDesde").HeaderText = "Fecha Desde"

        Me.dgvGrilla.Columns("FechaHasta").Visible = True
        Me.dgvGrilla.Columns("FechaHasta").HeaderText = "Fecha Hasta"

        Me.dgvGrilla.Columns("Llave").Visible = True
        Me.dgvGrilla.Columns("Llave").HeaderText = "Llave"


        Me.cargarGrillaPredefinida(Me.dgvGeneral, dgvGrilla)     '20120308

        ' The certification button stays hidden unless PropiedadesGenerales reports a match for
        ' this machine.
        If PropiedadesGenerales.SoyComputadoraRennelor() Then
            butCertificacion.Visible = True
        End If

    End Sub

    Public Overrides Sub loadGrid()
        Dim toLoad As DataTable
        '20120302
        toLoad = ctlCod.devolverCodigosFacturas("", "")

        ' Filters are switched off before the new table is bound, so the grid shows the full
        ' reloaded set.
        filterManager.ActivateAllFilters(False)
        dgvGrilla.DataSource = toLoad

        ' A missing table is shown as a count of zero rather than failing on Rows.
        If toLoad Is Nothing Then
            Me.BindingNavigatorCountItem.Text = " # 0"
        Else
            Me.BindingNavigatorCountItem.Text = "# " & toLoad.Rows.Count
        End If


    End Sub

    Public Overrides Sub Insertar()
        Dim itm As New frmEntCodigosFacturas
        itm.Text = "Insertar Codigos Facturas"
        ' Id 0 loads the form empty for a new code; the grid is reloaded even if the dialog was
        ' cancelled.
        itm.CargarDatos(0)
        itm.ShowDialog()
        loadGrid()
    End Sub

    Public Overrides Sub Modificar()
        Dim row As Integer
        Dim column As Integer
        If Me.dgvGrilla.CurrentRow Is Nothing Then
            row = -1
        Else
            row = Me.dgvGrilla.CurrentRow.Index
            column = Me.dgvGrilla.CurrentCell.ColumnIndex
        End If
        If row >= 0 Then
            ' A nonzero result means invoices already use this code, so it goes down the
            ' restricted path below.
            If VerificarCodigo(CInt(Me.dgvGrilla.Rows(row).Cells("CodigoID").Value)) = 0 Then
                Dim itm As New frmEntCodigosFacturas
                itm.Text = "Modificar Codigos Facturas"
                
                ' _facturada(False) opens the editor in its normal mode; the other branch passes
                ' True.
                itm._facturada(False)
                itm.CargarDatos(CInt(Me.dgvGrilla.Rows(row).Cells("CodigoID").Value))
                itm.ShowDialog()
                If itm.DialogResult = Windows.Forms.DialogResult.OK Then
                    loadGrid()
                End If
                ' Reselects the same row and column after the dialog; this expects the reload to
                ' have left at least as many rows.
                Me.dgvGrilla.CurrentCell = Me.dgvGrilla.Rows(row).Cells(column)
            Else
                MsgBox("Ya hay facturas creadas con este codigo de autorizacion")
                ' A matching entry opens the editor in its invoiced mode. Any other entry,
                ' including cancelling the prompt, opens the code titled as a view, without
                ' _facturada and without a reload.
                Dim Password As String = InputBox("Introduzca la contraseña para poder hacer cambios", "Password")
                If Password = "factura" & Today.Day Then
                    Dim itm As New frmEntCodigosFacturas
                    itm.Text = "Modificar Codigos Facturas"
                    itm._facturada(True)
                    itm.CargarDatos(CInt(Me.dgvGrilla.Rows(row).Cells("CodigoID").Value))
                    itm.ShowDialog()
                    If itm.DialogResult = Windows.Forms.DialogResult.OK Then
                        loadGrid()
                    End If
                    Me.dgvGrilla.CurrentCell = Me.dgvGrilla.Rows(row).Cells(column)
                Else
                    Dim itm As New frmEntCodigosFacturas
                    itm.Text = "Ver Codigos Facturas"
                    itm.CargarDatos(CInt(Me.dgvGrilla.Rows(row).Cells("CodigoID").Value))
                    itm.ShowDialog()
                End If


            End If


        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Function VerificarCodigo(ByVal id As Integer) As Integer
        Dim ctlFac As New ctlFacturas
        Return ctlFac.VerificarCodigo(id)
    End Function

    Public Overrides Sub Ver()
        Dim row As Integer
        If Me.dgvGrilla.CurrentRow Is Nothing Then
            row = -1
        Else
            row = Me.dgvGrilla.CurrentRow.Index
        End If
        If row >= 0 Then
            Dim itm As New frmEntCodigosFacturas
            itm.Text = "Ver Codigos Facturas"
            itm.CargarDatos(CInt(Me.dgvGrilla.Rows(row).Cells("CodigoID").Value))
            itm.ShowDialog()
        Else
            MsgBox("Seleccione alguna celda")
        End If


    End Sub

    Public Overrides Sub Eliminar()
        Dim row As Integer
        Dim column As Integer
        If Me.dgvGrilla.CurrentRow Is Nothing Then
            row = -1
        Else
            row = Me.dgvGrilla.CurrentRow.Index
            column = Me.dgvGrilla.CurrentCell.ColumnIndex
        End If
        If row >= 0 Then
            Dim SiOno As MsgBoxResult
            SiOno = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
            If SiOno = MsgBoxResult.Yes Then
                ' Reads the id from column 0 rather than by name, so CodigoID must stay the first
                ' column.
                ctlCod.SetCodigoID(CInt(Me.dgvGrilla.Rows(row).Cells(0).Value))
                ctlCod.EliminarCodigo()
                loadGrid()
                ' After the reload, the row above the deleted one is selected; deleting the first
                ' row keeps the grid's default selection.
                If row > 0 Then
                    Me.dgvGrilla.CurrentCell = Me.dgvGrilla.Rows(row - 1).Cells(column)
                Else
                    'no pasa nada porque es la primera
                End If
            End If
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub
    
    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' A double-click edits when the modify button is visible, otherwise views when the view
        ' button is visible, and else does nothing.
        If Me.butModificar.Visible Then
            Me.Modificar()
        ElseIf Me.butVer.Visible Then
            Me.Ver()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCertificacion.Click

        Dim frm As New frmCertificacion
        frm.ShowDialog()

    End Sub

    Private Sub butListanegra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butListanegra.Click
        Dim frm As New frmBlackList
        ' The form's _MeseroID and _TipoUsuarioID are passed unchanged to the black-list form
        ' before it opens.
        frm._MeseroID = _MeseroID
        frm._TipoUsuarioID = _TipoUsuarioID
        frm.ShowDialog()
    End Sub
End Class
