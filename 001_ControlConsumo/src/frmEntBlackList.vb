''' <summary>
''' An entry form that loads one record with CargarDatos and saves it with Guardar through its own
''' controller. The ID passed to CargarDatos decides whether saving inserts or updates. The caller
''' sets the form title, which selects the save mode.
''' </summary>
Public Class frmEntBlackList
    Inherits FrmAHeredarEnt2
    Private ReadOnly ctlPro As New ctlBlackList

    Public Overrides Sub Guardar()
        Try
            is_Dirty = False
            ' The mode comes from the title prefix, "Modificar" (9 characters) or "Insertar" (8
            ' characters). A "Ver" title matches neither, so nothing is saved.
            If Me.Text.Substring(0, 9) = "Modificar" Then
                ctlPro.GuardarBlackList(ObservacionCuadroDeTexto.Text, txtNit.Text)

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
            If Me.Text.Substring(0, 8) = "Insertar" Then

                ctlPro.GuardarBlackList(ObservacionCuadroDeTexto.Text, txtNit.Text)

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub CargarDatos(ByVal ID As Integer)
        Dim clsPro As clsBlackList
        ' The ID is set before loading. With 0 no row is found, so the fields stay empty.
        ctlPro.setBlackList(ID)
        clsPro = ctlPro.LlenarClaseBlackList

        ObservacionCuadroDeTexto.Text = clsPro._Observacion
        txtNit.Text = clsPro._NIT

    End Sub

    Private Sub butCategoriasLlantas_Click_1(sender As Object, e As EventArgs)

    End Sub
    Public Sub deshabilitarComponete()
        ObservacionCuadroDeTexto.Enabled = False
    End Sub

    Private Sub frmEntBlackLista_Load_1(sender As Object, e As EventArgs) Handles Me.Load
        ModificarBindingNavigator()

    End Sub
End Class
