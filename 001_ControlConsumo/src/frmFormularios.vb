''' <summary>
''' Lists the records of the Formularios table in a grid and lets the user insert, modify or view
''' one through an entry dialog, or delete one after confirming. On load the controller fills a
''' typed table, which a binding source passes to the grid. Each action takes the selected index
''' from the binding source position and uses it on the grid rows. After a dialog or a deletion, the
''' controller refills the same table and a row is selected again. A double click runs Modify if its
''' button is shown, otherwise View if that button is shown.
''' </summary>
Public Class frmFormularios
    Private ReadOnly ctlFor As New ctlFormularios
    ''' <summary>
    ''' Every refill writes into this one table instance, so the binding source and grid stay
    ''' attached to it.
    ''' </summary>
    Dim dtsFor As New dtsFormularios.FormulariosDataTable
    Private Sub frmFormularios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ctlFor.mostrarTodosFormularios(dtsFor)
        GeneralBindingSource.DataMember = "Formularios"
        GeneralBindingSource.DataSource = dtsFor


        dgvFormularios.DataSource = GeneralBindingSource
        ' Column 0 holds the integer key that Modify, View and Delete read from the selected row.
        dgvFormularios.Columns(0).Visible = False

        dgvFormularios.Columns(1).ReadOnly = True
        Me.cargarGrillaPredefinida(Me.dgvGeneral, dgvFormularios)
    End Sub
#Region "Metodos de Actualizacion"


    Public Overrides Sub Insert()
        Dim frm As New frmEntFormularios
        frm.Text = "Insertar Formulario"
        frm.CargarDatos(0, 0, "", "")
        frm.ShowDialog()
        ctlFor.mostrarTodosFormularios(dtsFor)
        ' Moving to 1 and back forces a position change, even when the target row was already
        ' current.
        GeneralBindingSource.Position = 1
        GeneralBindingSource.Position = 0
    End Sub

    Public Overrides Sub Modify()
        Dim pos As Integer
        pos = GeneralBindingSource.Position
        If pos >= 0 Then
            If pos >= 0 Then
                Dim frm As New frmEntFormularios
                frm.Text = "Modificar Formulario"
                ' The dialog receives the row index, the key, and the text of columns 1 and 2.
                frm.CargarDatos(pos, CInt(Me.dgvFormularios.Rows(pos).Cells(0).Value), CStr(Me.dgvFormularios.Rows(pos).Cells(1).Value), CStr(Me.dgvFormularios.Rows(pos).Cells(2).Value))
                frm.ShowDialog()
                ctlFor.mostrarTodosFormularios(dtsFor)
                GeneralBindingSource.Position = 1
                GeneralBindingSource.Position = pos
            End If
        Else
            MsgBox("Seleccionar alguna celda")
        End If
    End Sub

    Public Overrides Sub View()
        Dim pos As Integer
        pos = GeneralBindingSource.Position
        If pos >= 0 Then
            If pos >= 0 Then
                Dim frm As New frmEntFormularios
                frm.Text = "Ver Formulario"
                frm.CargarDatos(pos, CInt(Me.dgvFormularios.Rows(pos).Cells(0).Value), CStr(Me.dgvFormularios.Rows(pos).Cells(1).Value), CStr(Me.dgvFormularios.Rows(pos).Cells(2).Value))
                frm.ShowDialog()
            End If
        Else
            MsgBox("Seleccionar alguna celda")
        End If

    End Sub

    Public Overrides Sub Delete()
        Dim pos As Integer
        pos = Me.GeneralBindingSource.Position
        If pos >= 0 Then
            If pos >= 0 Then
                Dim resp As MsgBoxResult
                resp = MsgBox(" ¿Realmente desea eliminar este registro? ", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, " Eliminar ")
                If resp = MsgBoxResult.Yes Then
                    ctlFor.EliminarFormulario(CInt(Me.dgvFormularios.Rows(pos).Cells(0).Value))
                    ctlFor.mostrarTodosFormularios(dtsFor)
                    If pos >= 0 Then
                        ' Selects the row above the deleted one; deleting row 3 leaves row 2
                        ' current.
                        GeneralBindingSource.Position = pos - 1
                    Else
                        GeneralBindingSource.Position = 0
                    End If
                End If
            End If
        Else
            MsgBox("Seleccionar alguna celda")
        End If
    End Sub


#End Region

    Private Sub dgvFormularios_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvFormularios.MouseDoubleClick
        If butModificar.Visible = True Then
            Modify()
        ElseIf butVer.Visible = True Then
            View()
        End If
    End Sub


End Class
