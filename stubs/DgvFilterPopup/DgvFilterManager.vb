' Stand-in for DgvFilterPopup (DgvFilterManager): filters the rows of a DataGridView by column value.
' A right click on a column header lists the values shown in that column; picking one keeps only the
' rows holding it, "(Todos)" drops that column's filter. The filters hold across reloads of the grid.
Namespace DgvFilterPopup

    Public Class DgvFilterManager

        Private WithEvents _grilla As DataGridView
        Private ReadOnly _filtros As New Dictionary(Of Integer, String)
        Private _activos As Boolean = True
        Private _aplicando As Boolean

        Public Sub New(grilla As DataGridView)
            _grilla = grilla
        End Sub

        ''' <summary>False shows every row and keeps the chosen values; True applies them again.</summary>
        Public Sub ActivateAllFilters(activar As Boolean)
            _activos = activar
            Aplicar()
        End Sub

        Private Sub _grilla_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _grilla.ColumnHeaderMouseClick
            If e.Button <> MouseButtons.Right Then Return
            Dim columna As Integer = e.ColumnIndex
            Dim menu As New ContextMenuStrip
            menu.Items.Add("(Todos)", Nothing, Sub() Filtrar(columna, Nothing))
            For Each valor In _grilla.Rows.Cast(Of DataGridViewRow).Where(Function(f) Not f.IsNewRow).
                    Select(Function(f) Texto(f, columna)).Distinct().OrderBy(Function(v) v)
                menu.Items.Add(valor, Nothing, Sub() Filtrar(columna, valor))
            Next
            menu.Show(_grilla, _grilla.PointToClient(Cursor.Position))
        End Sub

        Private Sub _grilla_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles _grilla.DataBindingComplete
            Aplicar()
        End Sub

        Private Sub Filtrar(columna As Integer, valor As String)
            If valor Is Nothing Then _filtros.Remove(columna) Else _filtros(columna) = valor
            _activos = True
            Aplicar()
        End Sub

        Private Sub Aplicar()
            If _aplicando Then Return
            _aplicando = True
            Dim enlace As CurrencyManager = Nothing
            If _grilla.DataSource IsNot Nothing AndAlso _grilla.BindingContext IsNot Nothing Then
                enlace = TryCast(_grilla.BindingContext(_grilla.DataSource, _grilla.DataMember), CurrencyManager)
            End If
            enlace?.SuspendBinding()
            For Each fila As DataGridViewRow In _grilla.Rows
                If Not fila.IsNewRow Then
                    fila.Visible = Not _activos OrElse _filtros.All(Function(f) f.Key >= _grilla.Columns.Count OrElse Texto(fila, f.Key) = f.Value)
                End If
            Next
            enlace?.ResumeBinding()
            _aplicando = False
        End Sub

        Private Shared Function Texto(fila As DataGridViewRow, columna As Integer) As String
            Return Convert.ToString(fila.Cells(columna).FormattedValue)
        End Function

    End Class

End Namespace
