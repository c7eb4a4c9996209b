' Keeps a read-only grid of the Mesas records and opens frmEntMesas to insert, modify or view one
' row, reloading the shared dtsMes through ctlMes after each change. Modify, View and Delete all
' take the binding source position as the row index and read cells by column position, so column 0
' must stay the ID and columns 0 to 6 must match what LoadInformation expects. A separate button
' clears ResponsableId on every record once the user types the confirmation word.
Imports ControlConsumoLib
Imports ConfigRennelor

Public Class frmMesas
    ''' <summary>
    ''' Fills dtsMes on every reload; the same instance serves all handlers, so the grid binding set
    ''' at load stays valid.
    ''' </summary>
    Private ReadOnly ctlMes As New ctlMesas
    Private dtsMes As New dtsMesas.Mesa1DataTable
    ''' <summary>
    ''' These values are only passed on to frmSalones in Button1_Click.
    ''' </summary>
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer

    Private Sub frmMesas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Mesas"


        ' Se usa para el DgvPopup, es necesario dejarlo
        Dim Manager As New DgvFilterPopup.DgvFilterManager(dgvMesas)
        butVer.Visible = False
        'Inicializacion de dataset
        ctlMes.ToReturnSoloMesas(dtsMes)
        GeneralBindingSource.DataMember = "Mesas"
        GeneralBindingSource.DataSource = dtsMes
        dgvMesas.DataSource = GeneralBindingSource
        '
        'Inicializar controles
        dgvMesas.ReadOnly = True
        ' The ID column is hidden but stays at index 0, which Modify, View and Delete read as
        ' Cells(0).
        dgvMesas.Columns("ID").Visible = False
        dgvMesas.Columns("ID").DefaultCellStyle = ColumnaMiles.DefaultCellStyle


        dgvMesas.Columns("Codigo").Visible = True
        dgvMesas.Columns("Nombre").Visible = True
        dgvMesas.Columns("Descripcion").Visible = True
        dgvMesas.Columns("SalonId").Visible = True
        dgvMesas.Columns("SalonId").HeaderText = "Salon"
        dgvMesas.Columns("Activo").Visible = True

        cargarGrillaPredefinida(dgvGeneral, dgvMesas)
    End Sub

    Public Overrides Sub Insert()
        Dim frmEntMesas_ As New frmEntMesas
        frmEntMesas_.Text = "Insertar Mesas"
        ' Passes index 0, ID 0, empty texts, 1 and True as the starting values for a new record.
        frmEntMesas_.LoadInformation(0, 0, "", "", "", "", 1, True)
        frmEntMesas_.ShowDialog()
        ' Reloads after the dialog closes, whether or not anything was saved.
        ctlMes.ToReturnSoloMesas(dtsMes)
        'Re Establecer Grilla
        GeneralBindingSource.Position = 1  'necesario para refrescar el position, por "culpa" del manejoGrillas
        GeneralBindingSource.Position = 0
    End Sub

    Public Overrides Sub Modify()
        Dim indice As Integer
        'Posicion del bindingSource

        indice = GeneralBindingSource.Position
        ' Position is -1 when the binding source has no rows, so this guards against an empty
        ' grid.
        If indice >= 0 Then
            'Se crea una instancia del formulario frmEntMesas, se carga la 
            'informacion actual de esa posicion en la grilla
            'Luego se muestra el formulario 
            Dim frmEntMesas_ As New frmEntMesas
            frmEntMesas_.Text = "Modificar Mesas"

            ' The same index selects both the record passed to the dialog and the grid row; for
            ' example, with position 3 the dialog gets row 3's seven cells in column order.
            frmEntMesas_.LoadInformation(indice,
                                            dgvMesas.Rows(indice).Cells(0).Value,
                                            dgvMesas.Rows(indice).Cells(1).Value,
                                            dgvMesas.Rows(indice).Cells(2).Value,
                                            dgvMesas.Rows(indice).Cells(3).Value,
                                            dgvMesas.Rows(indice).Cells(4).Value,
                                            dgvMesas.Rows(indice).Cells(5).Value,
                                            dgvMesas.Rows(indice).Cells(6).Value)
            frmEntMesas_.ShowDialog()
            ctlMes.ToReturnSoloMesas(dtsMes)
            'Re Establecer Grilla
            GeneralBindingSource.Position = 1  'necesario para refrescar el position, por "culpa" del manejoGrillas
            ' Returns the selection to the row that was just edited.
            GeneralBindingSource.Position = indice
        Else
            MsgBox("Seleccione una celda")
        End If
    End Sub

    Public Overrides Sub View()


        Dim indice As Integer
        'Posicion del bindingSource
        indice = GeneralBindingSource.Position
        If indice >= 0 Then

            'Se crea una instancia del formulario frmEntMesas, se carga la 
            'informacion actual de esa posicion en la grilla
            'Luego se muestra el formulario 
            Dim frmEntMesas_ As New frmEntMesas
            frmEntMesas_.Text = "Ver Mesas"
            ' Nothing is reloaded afterwards, because viewing does not change data.
            frmEntMesas_.LoadInformation(indice,
                                            dgvMesas.Rows(indice).Cells(0).Value,
                                            dgvMesas.Rows(indice).Cells(1).Value,
                                            dgvMesas.Rows(indice).Cells(2).Value,
                                            dgvMesas.Rows(indice).Cells(3).Value,
                                            dgvMesas.Rows(indice).Cells(4).Value,
                                            dgvMesas.Rows(indice).Cells(5).Value,
                                            dgvMesas.Rows(indice).Cells(6).Value)


            frmEntMesas_.ShowDialog()
        Else
            MsgBox("Seleccione una celda")
        End If
    End Sub

    Public Overrides Sub Delete()
        Dim indice As Integer
        indice = GeneralBindingSource.Position
        If indice >= 0 Then
            'Se guarda la respuesta de msgbox
            Dim Resp As MsgBoxResult
            Resp = MsgBox(" Desea eliminar esta mesa ? ", MsgBoxStyle.YesNo, " Eliminar ")
            'Si la respuesta es yes se procede a eliminar la fila seleccionada
            'Y re establecer la grilla
            If (Resp = MsgBoxResult.Yes) Then
                ' The ID must be set before Delete is called, since Delete takes no argument.
                ctlMes.SetID(dgvMesas.Rows(indice).Cells(0).Value)
                ctlMes.Delete()
                ctlMes.ToReturnSoloMesas(dtsMes)
                'Re Establecer Grilla
                If indice > 0 Then
                    ' Moves the selection to the previous row; deleting row 4 selects row 3, and
                    ' deleting row 0 stays at row 0.
                    GeneralBindingSource.Position = indice - 1
                Else : GeneralBindingSource.Position = 0
                End If
            End If
        Else
            MsgBox("Select a Cell")
        End If
    End Sub

    Private Sub dgvMesas_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvMesas.MouseDoubleClick
        ' Modify is preferred when its button is shown; butVer is hidden at load, so a double
        ' click does nothing unless one of the two buttons is visible.
        If butModificar.Visible = True Then
            Modify()
        ElseIf butVer.Visible = True Then
            View()
        End If
    End Sub

    Private Sub butLayout_Click(sender As Object, e As EventArgs) Handles butLayout.Click
        Dim frm As New frmLayout
        frm.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frmSalones
        frm._MeseroID = _MeseroID
        frm._TipoUsuarioID = _TipoUsuarioID
        frm.ShowDialog()
        ' Reloads the grid after the salons dialog closes.
        ctlMes.ToReturnSoloMesas(dtsMes)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim msg As String = ""
        ' The warning adds that waiters lose sight of the tables when visibility is assigned by
        ' waiter.
        If configuration.gMesasVisibilidad = configuration.MesasVisibilidad.Meseros Then
            msg = InputBox("Seguro que desea limpiar los responsables de las mesas, los meseros no veran las mesas hasta que los vuelva a asignar" & vbNewLine & "Escriba:  limpiar", "Limpiar")
        Else
            msg = InputBox("Seguro que desea limpiar los responsables de las mesas" & vbNewLine & "Escriba:  limpiar", "Limpiar")

        End If

        ' Only the exact lowercase word proceeds; any other input, including cancelling the box,
        ' shows Cancelado.
        If msg = "limpiar" Then
            ' The condition 1=1 matches every row, so all records lose their responsible user at
            ' once.
            BD.ConsultaModificar("Mesas", "ResponsableId=NULL", "1=1")
            ctlMes.ToReturnSoloMesas(dtsMes)

            MsgBox("Listo")
        Else
            MsgBox("Cancelado")
        End If
    End Sub
End Class
