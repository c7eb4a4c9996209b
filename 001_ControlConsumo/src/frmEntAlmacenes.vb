Imports ControlConsumoLib

''' <summary>
''' A warehouse: name, description, the connection of a remote one (IP, instance, user,
''' password), whether it is internal, whether it shares prices, and who is in charge. The mode
''' comes from the title: "Insertar..." or "Modificar...".
''' </summary>
Public Class frmEntAlmacenes
    Inherits ControlConsumo.FrmAHeredarEnt2

    Private _almacenID As Integer
    Private _responsableID As Integer

    Public Sub CargarDatos(ByVal AlmacenID As Integer, ByVal Nombre As String, ByVal Descripcion As String, ByVal IP As String, ByVal Instancia As String, ByVal Usuario As String, ByVal Pass As String, ByVal Interno As Boolean, ByVal UnificaPrecio As Boolean, ByVal ResponsableID As Integer)
        _almacenID = AlmacenID
        _responsableID = ResponsableID
        NombreCuadroDeTexto.Text = Nombre
        NombreCuadroDeTexto.EsUnicoID = AlmacenID
        txtDescripcion.Text = Descripcion
        txtIP.Text = IP
        txtInstancia.Text = Instancia
        txtUsuario.Text = Usuario
        txtPass.Text = Pass
        chbInterno.Checked = Interno
        chbUnificaPrecio.Checked = UnificaPrecio
    End Sub

    Private Sub frmEntAlmacenes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim responsables As DataTable = BD.ConsultaVer("SELECT MeseroID, Nombre FROM Meseros ORDER BY Nombre")
        responsables.Rows.InsertAt(responsables.NewRow, 0)
        responsables.Rows(0)("MeseroID") = 0
        responsables.Rows(0)("Nombre") = ""
        cboResponsable.DataSource = responsables
        cboResponsable.DisplayMember = "Nombre"
        cboResponsable.ValueMember = "MeseroID"
        cboResponsable.SelectedValue = _responsableID
    End Sub

    Public Overrides Sub Guardar()
        Try
            Me.is_Dirty = False
            Dim valores As New Dictionary(Of String, Object) From {
                {"@n", NombreCuadroDeTexto.Text}, {"@d", txtDescripcion.Text}, {"@ip", txtIP.Text}, {"@i", txtInstancia.Text},
                {"@u", txtUsuario.Text}, {"@p", txtPass.Text}, {"@in", If(chbInterno.Checked, 1, 0)}, {"@up", If(chbUnificaPrecio.Checked, 1, 0)},
                {"@r", VariableGeneral.NZ(cboResponsable.SelectedValue, 0)}, {"@id", _almacenID}}
            If Me.Text.Substring(0, 8) = "Insertar" Then
                BD.ConsultWithOutAlerts("INSERT INTO Almacenes(Nombre,Descripcion,IP,Instancia,Usuario,Pass,Interno,UnificaPrecio,ResponsableID) VALUES (@n,@d,@ip,@i,@u,@p,@in,@up,@r)", valores)
            ElseIf Me.Text.Substring(0, 9) = "Modificar" Then
                BD.ConsultWithOutAlerts("UPDATE Almacenes SET Nombre=@n,Descripcion=@d,IP=@ip,Instancia=@i,Usuario=@u,Pass=@p,Interno=@in,UnificaPrecio=@up,ResponsableID=@r WHERE AlmacenID=@id", valores)
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
