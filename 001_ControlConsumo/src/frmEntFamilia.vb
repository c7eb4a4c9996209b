' Edit dialog for a single family that loads its fields through ctlProductos and saves them back.
' CargarDatos must run first, because it stores the family ID in the shared ctlPro that the later
' save relies on. Guardar chooses insert or modify from the caption prefix set by FrmFamilias, and
' "Ver Familias " matches neither, so nothing is saved in view mode.
Imports ControlConsumoLib

Public Class frmEntFamilia
    Dim ctlPro As New ControlConsumoLib.ctlProductos

    Public Overrides Sub Guardar()
        Try

            is_Dirty = False

            ' Both branches make the same call, and the difference between them lies in the ID
            ' that CargarDatos stored earlier, which is 0 for a new family.
            If Text.Substring(0, 9) = "Modificar" Then
                ctlPro.GuardarFamilia(
                DescripcionCuadroDeTexto.Text,
                CodigoCuadroDeTexto.Text)

                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If

            If Text.Substring(0, 8) = "Insertar" Then
                ctlPro.GuardarFamilia(
                    DescripcionCuadroDeTexto.Text,
                    CodigoCuadroDeTexto.Text)

                Me.DialogResult = DialogResult.OK
                Me.Close()

            End If

            ' Close does not leave the method, so this line still runs after a save and picks up
            ' the ID that ctlPro now holds.
            CodigoCuadroDeTexto.EsUnicoID = ctlPro.GetFamiliaID

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub CargarDatos(ByVal familiaID As Integer)
        Dim Familia As clsFamilia
        ctlPro.SetFamiliaID(familiaID)
        Familia = ctlPro.LlenarClaseFamilias()

        ' An ID of 0 fills the boxes with whatever the loaded object holds for no record.
        DescripcionCuadroDeTexto.Text = Familia._Descripcion
        CodigoCuadroDeTexto.Text = Familia._Codigo
        CodigoCuadroDeTexto.EsUnicoID = familiaID
    End Sub


    Public Sub deshabilitarComponete()
        DescripcionCuadroDeTexto.Enabled = False
    End Sub


    Private Sub frmEntFamilia_Load_1(sender As Object, e As EventArgs) Handles Me.Load
        ModificarBindingNavigator()
    End Sub
End Class
