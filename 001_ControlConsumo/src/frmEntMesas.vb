' Edits one table (Mesa) record, with the mode taken from the form caption's prefix: "Ver",
' "Insert"/"Insertar" or "Modi". LoadInformation must run before the form is shown. It stores the
' record ID in ctlMes, reads the symbol ID and fills the fields and combos. The Load handler then
' either binds all tables for browsing or proposes the next code. Save sends the fields, plus the
' symbol ID read earlier, to ctlMes.Save and closes.
Imports ControlConsumoLib
Public Class frmEntMesas
    Inherits FrmAHeredarEnt

    ''' <summary>
    ''' Filled only in "Ver" mode, as the data behind GeneralBindingSource.
    ''' </summary>
    Dim dtsMes As New dtsMesas.Mesa1DataTable
    ReadOnly ctlMes As New ctlMesas

    ''' <summary>
    ''' Read from ctlMes after SetID and passed back unchanged on every save.
    ''' </summary>
    Dim _simboloId As Integer

#Region "Save"
    Public Overrides Sub Save()
        Try
            is_Dirty = False
            If Me.Text.Substring(0, 6) = "Insert" Then
                ' Commas in the code become dots, so "1,5" is stored as "1.5".
                ctlMes.Save(Me.CodigoCuadroDeTexto.Text.Replace(",", "."), Me.NombreCuadroDeTexto.Text, Me.DescripcionCuadroDeTexto.Text, Me.cboMeseros.SelectedValue, Me.cboSalon.SelectedValue, _simboloId, Me.ChbActivo.Checked)
                Me.Close()
            End If

            If Me.Text.Substring(0, 4) = "Modi" Then
                ctlMes.Save(Me.CodigoCuadroDeTexto.Text.Replace(",", "."), Me.NombreCuadroDeTexto.Text, Me.DescripcionCuadroDeTexto.Text, Me.cboMeseros.SelectedValue, Me.cboSalon.SelectedValue, _simboloId, Me.ChbActivo.Checked)
                Me.Close()
            End If

            ' Reached after either branch. On an exception the message is shown and DialogResult
            ' is left unset.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region

#Region "Load"
    Private Sub frmEntMesas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo

        Me.ModifyBindingNavigator()

        If Me.Text.Substring(0, 3) = "Ver" Then
            ctlMes.ToReturnSoloMesas(dtsMes)
            Me.GeneralBindingSource.DataSource = dtsMes
            ' Posicion comes from LoadInformation, so the browser opens on the record that was
            ' passed in.
            Me.GeneralBindingSource.Position = Me.Posicion
        ElseIf Me.Text.Substring(0, 8) = "Insertar" Then
            Me.CodigoCuadroDeTexto.Text = ctlMes.proximoCodigo()
        End If
        ' Hooked last, after the fields have been filled.
        Me.AddDirtyEvent(Me)
    End Sub
#End Region 'Asocia los datos al formulario. Modifica el binding navigator.

#Region "LoadInformation"
    Public Sub LoadInformation(ByVal Pos As Integer, ByVal ID As Integer, ByVal Codigo As String, ByVal Nombre As String, ByVal Descripcion As String, ByVal respon As String, ByVal salonId As String, ByVal activo As Boolean)
        Posicion = Pos
        ctlMes.SetID(ID)

        _simboloId = ctlMes.getSimboloID
        ' An ID of 1 switches the caption to "Ver", so the Load handler opens this record
        ' read-only in browse mode.
        If ID = 1 Then
            Me.Text = "Ver"
        End If
        Me.CodigoCuadroDeTexto.Text = Codigo
        Me.CodigoCuadroDeTexto.EsUnicoID = ID
        Me.NombreCuadroDeTexto.Text = Nombre
        Me.NombreCuadroDeTexto.EsUnicoID = ID
        Me.DescripcionCuadroDeTexto.Text = Descripcion

        Me.ChbActivo.Checked = activo

        ' In Resto style the description box accepts only numbers and is relabelled as a price.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Resto Then
            DescripcionCuadroDeTexto.Numerico_EsNumerico = True
            Me.lblDescripcion.Text = "Precio:"
        End If

        If ConfigRennelor.configuration.gCodigosMesasNumericos Then
            Me.CodigoCuadroDeTexto.Numerico_EsNumerico = True
        End If

        Dim ctlmeser As New ctlMeseros
        PropiedadesGenerales.RellenarComboBox(Me.cboMeseros, ctlmeser.devolverMeserosActivosPorNombre, True, "")
        ' The combo is filled first, then selected by matching the passed name text.
        Me.cboMeseros.Text = respon


        Dim ctlsalon As New ctlSalones
        PropiedadesGenerales.RellenarComboBox(Me.cboSalon, ctlsalon.devolverSalonesPorNombre, False, "")
        Me.cboSalon.Text = salonId


    End Sub
#End Region

    ''' <summary>
    ''' Si se desactiva el mesero que no lo ponga más
    ''' </summary>
    Private Sub ChbActivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChbActivo.CheckedChanged
        If Me.ChbActivo.Checked Then

        Else
            ' Unchecking Activo clears the waiter selection.
            Me.cboMeseros.SelectedValue = 0
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Try
            ' A record with no ID has no symbol to unlink.
            If ctlMes.GetID = 0 Then Return


            ' NZ turns a null SimboloID into 0. The table's reference is cleared before the
            ' Simbolo row is deleted. Errors are silently ignored.
            Dim idSimbolo As Integer = NZ(BD.ConsultaVer("select SimboloID from Mesas where ID=" & ctlMes.GetID).Rows(0).Item(0), 0)
            BD.ConsultaModificar("Mesas", "SimboloID=NULL", "id=" & ctlMes.GetID)
            BD.ConsultaEliminar("Simbolo", "SimboloID=" & idSimbolo)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub butProveedores_Click(sender As Object, e As EventArgs) Handles butProveedores.Click
        Dim f As New frmEntMeseros
        f.Text = "Insertar Personal"
        f.CargarDatos(0, 0)
        f.ShowDialog()
        Dim ctlmeser As New ControlConsumoLib.ctlMeseros
        ' Refilled after the dialog closes, so a newly added staff member appears in the list.
        PropiedadesGenerales.RellenarComboBox(Me.cboMeseros, ctlmeser.devolverMeserosActivosPorNombre, True, "")
    End Sub
End Class
