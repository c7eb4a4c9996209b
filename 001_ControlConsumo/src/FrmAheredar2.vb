' Base form for list-and-maintain screens; derived forms fill in the data work. Buttons and keys
' call overridable hooks: new, modify, view, delete, print, save and grid reload. Each hook is
' empty here, so a button does nothing until a derived form overrides it. Permisos shows or hides
' the toolbar buttons for a user type. cargarGrillaPredefinida copies the look and behaviour of a
' template grid onto a working grid and attaches the filter popup manager to it.
Imports DgvFilterPopup

Public Class FrmAheredar2

    ''' <summary>
    ''' Shows or hides each toolbar action for the given user type. The form's Text is passed as the
    ''' screen key. The four flags start False, and whatever values they hold after cargarPermisos
    ''' returns decide which buttons are visible.
    ''' </summary>
    Public Sub Permisos(TipoUsuarioID As Integer)
        Dim ctlPermisos As New ctlPermisos
        Dim cargarBit As Boolean, modificarBit As Boolean, eliminarBit As Boolean, verBit As Boolean
        ctlPermisos.cargarPermisos(Me.Text, TipoUsuarioID, cargarBit, modificarBit, True, eliminarBit, verBit)

        butNuevo.Visible = cargarBit
        butModificar.Visible = modificarBit
        butEliminar.Visible = eliminarBit
        butVer.Visible = verBit

        ' Separator 1 stays visible if at least one of new or modify is allowed, so it only
        ' disappears when both buttons next to it are hidden.
        If cargarBit = False And modificarBit = False Then
            ToolStripSeparator1.Visible = False
        End If

        If verBit = False Then
            ToolStripSeparator2.Visible = False
        End If
        If eliminarBit = False Then
            ToolStripSeparator3.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Makes grilla look and behave like grillaRef, property by property, and creates a new filter
    ''' manager bound to grilla. The new manager replaces the one in filterManager, so filters from
    ''' an earlier grid no longer apply to it.
    ''' </summary>
    Public Sub cargarGrillaPredefinida(ByVal grillaRef As DataGridView, ByRef grilla As DataGridView)
        With grilla
            Me.filterManager = New DgvFilterManager(grilla)
            .AccessibleDescription = grillaRef.AccessibleDescription
            .AllowUserToAddRows = grillaRef.AllowUserToAddRows
            .AllowUserToDeleteRows = grillaRef.AllowUserToDeleteRows
            .AllowUserToOrderColumns = grillaRef.AllowUserToOrderColumns
            .AllowUserToResizeColumns = grillaRef.AllowUserToResizeColumns
            .AllowUserToResizeRows = grillaRef.AllowUserToResizeRows
            .AlternatingRowsDefaultCellStyle = grillaRef.AlternatingRowsDefaultCellStyle
            .Anchor = grillaRef.Anchor
            .AutoGenerateColumns = grillaRef.AutoGenerateColumns
            .AutoSize = grillaRef.AutoSize
            .AutoSizeColumnsMode = grillaRef.AutoSizeColumnsMode
            .AutoSizeRowsMode = grillaRef.AutoSizeRowsMode
            .BackgroundColor = grillaRef.BackgroundColor
            .BorderStyle = grillaRef.BorderStyle
            .CellBorderStyle = grillaRef.CellBorderStyle
            .ClipboardCopyMode = grillaRef.ClipboardCopyMode
            .ColumnHeadersBorderStyle = grillaRef.ColumnHeadersBorderStyle
            .ColumnHeadersDefaultCellStyle = grillaRef.ColumnHeadersDefaultCellStyle
            ' This runs after the header style is taken from the template, so headers are always
            ' centred whatever alignment the template had.
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeight = grillaRef.ColumnHeadersHeight
            .ColumnHeadersHeightSizeMode = grillaRef.ColumnHeadersHeightSizeMode
            .ColumnHeadersVisible = grillaRef.ColumnHeadersVisible
            .ContextMenuStrip = grillaRef.ContextMenuStrip
            .Cursor = grillaRef.Cursor
            .DefaultCellStyle = grillaRef.DefaultCellStyle
            .Dock = .Dock
            .EditMode = grillaRef.EditMode
            .Enabled = grillaRef.Enabled
            ' FirstDisplayedCell is copied only when the template has one, because a template grid
            ' with no visible cells reports Nothing.
            If grillaRef.FirstDisplayedCell IsNot Nothing Then .FirstDisplayedCell = grillaRef.FirstDisplayedCell
            .Font = grillaRef.Font
            .ForeColor = grillaRef.ForeColor
            .GridColor = grillaRef.GridColor
            .HorizontalScrollingOffset = grillaRef.HorizontalScrollingOffset
            .MaximumSize = grillaRef.MaximumSize
            .MinimumSize = grillaRef.MinimumSize
            .MultiSelect = grillaRef.MultiSelect
            ' Taking the template's Parent puts grilla in the same container as the template, so
            ' the Anchor copied above applies to the same container.
            .Parent = grillaRef.Parent
            .ReadOnly = grillaRef.ReadOnly
            .Region = grillaRef.Region
            .RowHeadersBorderStyle = grillaRef.RowHeadersBorderStyle
            .RowHeadersDefaultCellStyle = grillaRef.RowHeadersDefaultCellStyle
            .RowsDefaultCellStyle = grillaRef.RowsDefaultCellStyle
            .ScrollBars = grillaRef.ScrollBars
            .ShowCellErrors = grillaRef.ShowCellErrors
            .ShowCellToolTips = grillaRef.ShowCellToolTips
            .ShowEditingIcon = grillaRef.ShowEditingIcon
            .ShowRowErrors = grillaRef.ShowRowErrors
            .StandardTab = grillaRef.StandardTab
            .TabIndex = grillaRef.TabIndex
            .TabStop = grillaRef.TabStop
            .TopLeftHeaderCell = grillaRef.TopLeftHeaderCell
            .VirtualMode = grillaRef.VirtualMode
            ' The row header width is fixed at 14 instead of being copied from the template, which
            ' keeps a narrow row selector on every grid built this way.
            .RowHeadersWidth = 14
            .RowsDefaultCellStyle = grillaRef.RowsDefaultCellStyle
        End With
    End Sub

    ''' <summary>
    ''' Called by the New button. Insertar, Modificar, Ver, Eliminar, Imprimir and Guardar are empty
    ''' hooks, so each button does nothing until a derived form overrides the matching method.
    ''' </summary>
    Public Overridable Sub Insertar()

    End Sub
    Public Overridable Sub Modificar()

    End Sub
    Public Overridable Sub Ver()

    End Sub
    Public Overridable Sub Eliminar()

    End Sub
    Public Overridable Sub Imprimir()

    End Sub
    Public Overridable Sub Guardar()

    End Sub
    ''' <summary>
    ''' Reload hook for the grid, called by the search button and by Enter in the name box.
    ''' </summary>
    Public Overridable Sub loadGrid()

    End Sub
    ''' <summary>
    ''' Set by cargarGrillaPredefinida. It stays Nothing until that method has run once.
    ''' </summary>
    Public filterManager As DgvFilterPopup.DgvFilterManager
    Private Sub butNuevo_Click(sender As Object, e As EventArgs) Handles butNuevo.Click
        Insertar()
    End Sub

    Private Sub butModificar_Click(sender As Object, e As EventArgs) Handles butModificar.Click
        Modificar()
    End Sub

    Private Sub butVer_Click(sender As Object, e As EventArgs) Handles butVer.Click
        Ver()
    End Sub

    Private Sub butEliminar_Click(sender As Object, e As EventArgs) Handles butEliminar.Click
        Eliminar()
    End Sub

    Private Sub butImprimir_Click(sender As Object, e As EventArgs) Handles butImprimir.Click
        Imprimir()
    End Sub

    Private Sub butSalir_Click(sender As Object, e As EventArgs) Handles butSalir.Click
        Close()
    End Sub

    Private Sub butGuardar_Click(sender As Object, e As EventArgs) Handles butGuardar.Click
        Guardar()
    End Sub

    Private Sub butBuscar_Click(sender As Object, e As EventArgs)
        loadGrid()
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim tecla As Short = CShort(Asc(e.KeyChar))
        ' Key code 13 is Enter, so pressing Enter in the name box runs the same reload as the
        ' search button.
        If tecla = 13 Then
            loadGrid()
        End If
    End Sub

    Private Sub FrmAheredar2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PropiedadesGenerales.setIcon(Icon)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo

        ' The culture is set once the form loads and is then adjusted by hand. Dates use
        ' dd/MM/yyyy, decimals use a comma and thousands use a dot, so 1234.5 displays as 1.234,5.
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-BO")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        ' KeyPreview lets the form's KeyDown see keys before the focused control does, so Escape
        ' works from any field.
        Me.KeyPreview = True
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Key value 27 is Escape. It is marked handled after FuncKeysModule closes the form. Every
        ' other key is left unhandled so the focused control still receives it.
        If e.KeyValue = 27 Then
            FuncKeysModule(CType(e.KeyValue, Keys))
            e.Handled = True
            Exit Sub
        End If
        e.Handled = False
    End Sub

    Public Sub FuncKeysModule(ByVal value As Keys)
        Select Case value
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

End Class
