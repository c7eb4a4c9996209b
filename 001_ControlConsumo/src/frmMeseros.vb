' Lists staff records in a read-only grid and opens the staff entry form to insert, edit or view
' them, reloading the grid whenever that dialog returns OK. The Habilitados checkbox chooses
' whether the active or inactive list is loaded. When gQuestTag is non-empty, inserts and edits
' are followed by a sync that fetches carriers from a remote web service and writes each carrier
' id into qtID on the staff row whose email matches. Configuration flags decide which buttons show
' and which enum turns column 2 into a readable label.
Imports Newtonsoft.Json.Linq

Public Class frmMeseros
    Inherits FrmAheredar2

    Private ReadOnly ctlMes As New ControlConsumoLib.ctlMeseros
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    Private Sub frmMeseros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Personal"
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
        Call loadGrid()
        Me.dgvGrilla.ReadOnly = True
        dgvGrilla.Columns("MeseroID").Visible = False
        dgvGrilla.Columns("MeseroID").HeaderText = "MeseroID"

        dgvGrilla.Columns("Nombre").Visible = True
        dgvGrilla.Columns("Nombre").HeaderText = "Nombre"
        dgvGrilla.Columns("TipoUsuarioID").Visible = True
        dgvGrilla.Columns("TipoUsuarioID").HeaderText = "Tipo Usuario"
        dgvGrilla.Columns("Telefono").Visible = True
        dgvGrilla.Columns("Telefono").HeaderText = "Telefono"
        dgvGrilla.Columns("CI").Visible = True
        dgvGrilla.Columns("CI").HeaderText = "CI"
        dgvGrilla.Columns("Activo").Visible = True
        dgvGrilla.Columns("Activo").HeaderText = "Activo"
        ' The same gQuestTag test gates the remote sync, so DeliveryID is only shown when that
        ' sync can fill it.
        If ControlConsumoLib.VariableGeneral.gQuestTag.Length = 0 Then
            dgvGrilla.Columns("DeliveryID").Visible = False
        Else
            dgvGrilla.Columns("DeliveryID").HeaderText = "# Deliv"

        End If
        cargarGrillaPredefinida(dgvGeneral, dgvGrilla)
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Repartidor_ZenbeVel Then
            butRepartidores.Visible = True
        End If
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.Sin_Tipos_de_Usuarios Then
            butPermisos.Visible = False
        End If

    End Sub

    Public Overrides Sub loadGrid()

        Dim dt As DataTable
        If chbHabilitados.Checked Then
            dt = ctlMes.devolverMeserosActivos
        Else
            dt = ctlMes.devolverMeserosInactivos
        End If
        dgvGrilla.DataSource = dt
        ' With no table the counter reads " # 0"; otherwise, for 5 rows, it reads "# 5".
        If dt Is Nothing Then
            BindingNavigatorCountItem.Text = " # 0"
        Else
            BindingNavigatorCountItem.Text = "# " & dt.Rows.Count
        End If

    End Sub

    Public Overrides Sub Insertar()
        Dim frm As New frmEntMeseros
        frm.Text = "Insertar Personal"
        ' A first argument of 0 opens the entry form for a new record, where Modificar and Ver
        ' pass the selected row's MeseroID.
        frm.CargarDatos(0, _MeseroID)
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then loadGrid()

        ' Runs after the dialog whatever its result, so carrier ids are matched again even if
        ' nothing was saved.
        buscarQuestTagID()
    End Sub

    Public Sub buscarQuestTagID()

        If ControlConsumoLib.VariableGeneral.gQuestTag.Length > 0 Then
            Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create("https://api.shipday.com/carriers"), System.Net.HttpWebRequest)
            request.Headers.Add("Authorization: Basic " + ControlConsumoLib.VariableGeneral.gQuestTag)
            request.Method = "GET"
            ' Every row's qtID is cleared before the fetch, so rows whose email matches no
            ' returned carrier end up NULL.
            ControlConsumoLib.BD.ConsultaModificar("Meseros", "qtID=NULL", "1=1")
            Using response As System.Net.WebResponse = request.GetResponse()
                Using reader As New System.IO.StreamReader(response.GetResponseStream())
                    Dim responseString As String = reader.ReadToEnd()
                    ' The response is wrapped in an object so it can be parsed as a JObject; for
                    ' example "[{...}]" becomes {"registros":[{...}]}, and the array is read back
                    ' under that name.
                    responseString = "{" & Chr(34) & "registros" & Chr(34) & ":" & responseString & "}"
                    Dim jo As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(responseString)
                    For Each jp As Newtonsoft.Json.Linq.JProperty In jo.Children().ToList()
                        jp.CreateReader()
                        Select Case jp.Name
                            Case "registros"
                                For Each result As Newtonsoft.Json.Linq.JObject In jp.Values

                                    ' The id text converts implicitly to Integer, so "42" becomes
                                    ' 42 and is written back as "qtID=42".
                                    Dim j As Integer = result("id").ToString
                                    Dim phon As String = result("phoneNumber").ToString.Replace("+591", "")
                                    Dim emai As String = result("email").ToString
                                    ' Single quotes in the email are doubled for the SQL literal,
                                    ' so o'neil is matched as 'o''neil'.
                                    ControlConsumoLib.BD.ConsultaModificar("Meseros", "qtID=" & CStr(j), "email = '" & emai.Replace("'", "''") & "'")
                                Next
                        End Select
                    Next
                End Using
            End Using
        End If

    End Sub

    Public Overrides Sub Modificar()
        ' The column is kept so the same cell can be selected again after the grid is reloaded.
        Dim fila As Integer = dgvGrilla.CurrentRow.Index
        Dim columna As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If fila < 0 Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim frm As New frmEntMeseros
        frm.Text = "Modificar Personal"
        frm.CargarDatos(dgvGrilla.Rows(fila).Cells("MeseroID").Value, _MeseroID)
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then loadGrid()
        ' The old position is restored only if that row index still exists after the reload.
        If fila < dgvGrilla.RowCount Then dgvGrilla.CurrentCell = dgvGrilla.Rows(fila).Cells(columna)
        buscarQuestTagID()
    End Sub

    Public Overrides Sub Ver()
        Dim fila As Integer = dgvGrilla.CurrentRow.Index
        If fila < 0 Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim frm As New frmEntMeseros
        frm.Text = "Ver Personal"
        frm.CargarDatos(dgvGrilla.Rows(fila).Cells("MeseroID").Value, _MeseroID)
        frm.ShowDialog()
    End Sub
    Public Overrides Sub Eliminar()
        Dim fila As Integer = dgvGrilla.CurrentRow.Index
        Dim columna As Integer = dgvGrilla.CurrentCell.ColumnIndex
        If fila < 0 Then
            MsgBox("Seleccione alguna celda")
            Exit Sub
        End If
        Dim respuesta As MsgBoxResult
        respuesta = MsgBox(" Realmente desea eliminar este registro ? ", MsgBoxStyle.YesNo, " Eliminar ")
        If respuesta = vbYes Then
            ' The id is taken from the first cell of the row rather than by column name, so the
            ' MeseroID column must stay first in the bound table.
            ctlMes.SetMeseroID(dgvGrilla.Rows(fila).Cells(0).Value)
            ctlMes.EliminarMesero()
            Call loadGrid()
            ' After the delete the row above is selected; when the first row is deleted, the grid
            ' keeps its default selection.
            If fila > 0 Then
                dgvGrilla.CurrentCell = dgvGrilla.Rows(fila - 1).Cells(columna)
            End If
        End If
    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgvGrilla.MouseDoubleClick
        ' The double-click opens editing if the Modify button is visible, the read-only view if
        ' only View is visible, and does nothing otherwise.
        If butModificar.Visible = True Then
            Call Modificar()
        ElseIf butVer.Visible Then
            Call Ver()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butRepartidores.Click
        Dim frm As New frmRepartidores
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggling the box switches between the active and inactive lists.
    ''' </summary>
    Private Sub chbHabilitados_CheckedChanged(sender As Object, e As EventArgs) Handles chbHabilitados.CheckedChanged
        Call loadGrid()
    End Sub

    Private Sub dgvGrilla_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvGrilla.CellFormatting
        ' Flags are tested in order (Peluqueria, then any of the three invoicing flags, then Para
        ' Llevar), and the first true one picks the enum; if the value does not parse as that
        ' enum, the raw value is shown.
        If e.ColumnIndex = 2 Then
            If ConfigToptech.configuration.gPeluqueria Then
                Dim TipoUsuario As ControlConsumoLib.ctlMeseros.TipoUsuarioPeluqueriaID
                If [Enum].TryParse(e.Value.ToString(), TipoUsuario) Then
                    e.Value = ControlConsumoLib.TipoUsuarioIDExtensions.TipoUsuarioPeluqueriaIDToFriendlyString(TipoUsuario)
                End If
            ElseIf ConfigToptech.configuration.gSupermercado Or ConfigToptech.configuration.gSoloFacturacionGrande Or ConfigToptech.configuration.gFormatoFacturaGrande Then
                Dim TipoUsuario As ControlConsumoLib.ctlMeseros.TipoUsuarioOtrosID
                If [Enum].TryParse(e.Value.ToString(), TipoUsuario) Then
                    e.Value = ControlConsumoLib.TipoUsuarioIDExtensions.TipoUsuarioOtrosIDToFriendlyString(TipoUsuario)
                End If
            ElseIf ConfigToptech.configuration.gConPedidoParaLlevar Then
                Dim TipoUsuario As ControlConsumoLib.ctlMeseros.TipoUsuarioLlevarID
                If [Enum].TryParse(e.Value.ToString(), TipoUsuario) Then
                    e.Value = ControlConsumoLib.TipoUsuarioIDExtensions.TipoUsuarioLlevarIDToFriendlyString(TipoUsuario)
                End If
            Else
                Dim TipoUsuario As ControlConsumoLib.ctlMeseros.TipoUsuarioID
                If [Enum].TryParse(e.Value.ToString(), TipoUsuario) Then
                    e.Value = ControlConsumoLib.TipoUsuarioIDExtensions.TipoUsuarioIDToFriendlyString(TipoUsuario)
                End If
            End If

        End If
    End Sub

    Private Sub butPermisos_Click(sender As Object, e As EventArgs) Handles butPermisos.Click
        Dim frm As New FrmTiposUsuarios
        frm.ShowDialog()
    End Sub
End Class
