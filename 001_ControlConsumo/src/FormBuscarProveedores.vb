' A modal supplier search dialog: the Nit and name boxes are passed as filters to
' ctlProveedores.BuscarProveedores, and the returned DataTable is bound to dgvResultado. Leaving
' either box with text in it runs the search again. Double-clicking a row, or pressing Enter on
' it, copies that row's ID, Nit and name into the public result fields through ObtenerProveedor,
' sets DialogResult to OK and closes the form. Salir clears the outputs and closes with Cancel, so
' callers should read the results only after an OK.
Imports System.Data.SqlClient
Imports ControlConsumoLib

Public Class FormBuscarProveedores
    Inherits FrmAHeredarEnt2
    ''' <summary>
    ''' Supplier data access object; BuscarProveedores receives the raw text of both search boxes.
    ''' </summary>
    Private ctlProd As New ctlProveedores
    Private ProveedorID As Integer
    Private Nit As String
    Private NombreEmpresa As String

    ''' <summary>
    ''' Fields the caller reads after the dialog closes with OK; ObtenerProveedor fills them when a
    ''' row is chosen.
    ''' </summary>
    Public resultadoNit As String
    Public resultadoNombreEmpresa As String
    Public resultadoProveedorID As String
    Public ID As Integer


    ' VARIABLES DE SALIDA
    '----------------------------------------------------------------------
    Public Property _Nit() As String
        Get
            Return Nit
        End Get
        Set(ByVal Value As String)
            Nit = Value
        End Set
    End Property
    Public Property _NombreEmpresa() As String
        Get
            Return NombreEmpresa
        End Get
        Set(ByVal Value As String)
            NombreEmpresa = Value
        End Set
    End Property
    Public Property _ProveedorID() As Integer
        Get
            Return ProveedorID
        End Get
        Set(ByVal Value As Integer)
            ProveedorID = Value
        End Set
    End Property
    '-----------------------------------------------------------------------------
    Public Overrides Sub Salir()
        _ProveedorID = 0
        _Nit = ""
        _NombreEmpresa = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        CargarDatos()
    End Sub

    Sub CargarDatos()
        Try

            ' Unbinding first drops the previous result, so if the query throws, the grid stays
            ' empty instead of showing stale rows.
            dgvResultado.DataSource = Nothing
            'Cargo la grilla de resultados.

            Dim dt As DataTable = ctlProd.BuscarProveedores(NitCuadroDeTexto.Text, NombreCuadroDeTexto.Text)
            dgvResultado.DataSource = dt

            ' The returned table must contain ProveedorID, Nit and NombreEmpresa; a missing column
            ' throws here and is reported by the catch below. The ID column stays hidden but is
            ' still read when a row is selected.
            dgvResultado.Columns("ProveedorID").Visible = False
            dgvResultado.Columns("ProveedorID").HeaderText = "ID "
            dgvResultado.Columns("ProveedorID").ReadOnly = True

            dgvResultado.Columns("Nit").Visible = True
            dgvResultado.Columns("Nit").HeaderText = "Codigos "

            dgvResultado.Columns("Nit").ReadOnly = True

            cargarGrillaPredefinida(dgvGeneral, dgvResultado)

            ' With rows, the first name cell becomes current and the grid takes focus, so Enter
            ' selects at once; with none, focus goes back to the name box for another try.
            If dt.Rows.Count > 0 Then
                dgvResultado.CurrentCell = dgvResultado.Rows(0).Cells("NombreEmpresa")
                dgvResultado.Focus()
            Else
                NombreCuadroDeTexto.Focus()
            End If
        Catch ex As Exception
            ' Every failure, whether from the query or from the column setup, is only shown to the
            ' user; nothing is rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only reads Codigo and Nombre, although they are ByRef. The ID is stored both as the Integer
    ''' property and as text in resultadoProveedorID, so 15 becomes "15".
    ''' </summary>
    Public Sub ObtenerProveedor(ByVal ProveedorID As Integer, ByRef Codigo As String, ByRef Nombre As String)
        _ProveedorID = ProveedorID
        resultadoNit = Codigo
        resultadoNombreEmpresa = Nombre
        resultadoProveedorID = ProveedorID
    End Sub

    Private Sub CodigoClienteCuadroDeTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If NombreCuadroDeTexto.Text.Length > 0 Then
            CargarDatos()
        End If
    End Sub

    Private Sub NombrePacienteCuadroDeTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' A blank name box skips the search, so tabbing through empty fields never queries.
    ''' </summary>
    Private Sub ApellidoCuadroDeTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NombreCuadroDeTexto.Leave
        If NombreCuadroDeTexto.Text.Length > 0 Then
            CargarDatos()
        End If
    End Sub

    Private Sub DireccionCuadroDeTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CICuadroDeTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If NombreCuadroDeTexto.Text.Length > 0 Then
            CargarDatos()
        End If
    End Sub

    Private Sub TelefonoCuadroDeTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub dgvGrilla_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvResultado.MouseDoubleClick

        ' After a double click, the current row is the row that was clicked. A DBNull ProveedorID
        ' becomes 0, so a null ID reaches ObtenerProveedor as 0.
        Dim curr As Integer = Me.dgvResultado.CurrentRow.Index
        Me.resultadoNit = IIf(IsDBNull(dgvResultado.Rows(curr).Cells("ProveedorID").Value) = True, 0, dgvResultado.Rows(curr).Cells("ProveedorID").Value)
        Dim idProveedor As Integer = IIf(IsDBNull(dgvResultado.Rows(curr).Cells("ProveedorID").Value) = True, 0, dgvResultado.Rows(curr).Cells("ProveedorID").Value)
        Dim codigo As String = IIf(IsDBNull(dgvResultado.Rows(curr).Cells("Nit").Value) = True, 0, dgvResultado.Rows(curr).Cells("Nit").Value)
        Dim nombre As String = IIf(IsDBNull(dgvResultado.Rows(curr).Cells("NombreEmpresa").Value) = True, 0, dgvResultado.Rows(curr).Cells("NombreEmpresa").Value)

        ObtenerProveedor(idProveedor, codigo, nombre)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub FormBuscarProveedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        aux = 0
        butGuardar.Visible = False
    End Sub
    Dim aux As Int32
    'FUnciona como un doble click
    Private Sub dgvResultado_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvResultado.KeyDown

        ' Enter runs the same selection as a double click; other keys fall through to the grid's
        ' normal handling.
        If Keys.Enter = e.KeyCode Then
            Dim curr As Integer = Me.dgvResultado.CurrentRow.Index
            Me.resultadoNit = IIf(IsDBNull(dgvResultado.Rows(curr).Cells("ProveedorID").Value) = True, 0, dgvResultado.Rows(curr).Cells("ProveedorID").Value)
            Dim idProveedor As Integer = IIf(IsDBNull(dgvResultado.Rows(curr).Cells("ProveedorID").Value) = True, 0, dgvResultado.Rows(curr).Cells("ProveedorID").Value)
            Dim codigo As String = IIf(IsDBNull(dgvResultado.Rows(curr).Cells("Nit").Value) = True, 0, dgvResultado.Rows(curr).Cells("Nit").Value)
            Dim nombre As String = IIf(IsDBNull(dgvResultado.Rows(curr).Cells("NombreEmpresa").Value) = True, 0, dgvResultado.Rows(curr).Cells("NombreEmpresa").Value)

            ObtenerProveedor(idProveedor, codigo, nombre)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub NitCuadroDeTexto_LocationChanged(sender As Object, e As EventArgs) Handles NitCuadroDeTexto.LocationChanged
        If NitCuadroDeTexto.Text.Length > 0 Then
            CargarDatos()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the Nit box with text searches with the current text of both boxes, not just the
    ''' Nit.
    ''' </summary>
    Private Sub NitCuadroDeTexto_Leave(sender As Object, e As EventArgs) Handles NitCuadroDeTexto.Leave
        If NitCuadroDeTexto.Text.Length > 0 Then
            CargarDatos()
        End If
    End Sub
End Class
