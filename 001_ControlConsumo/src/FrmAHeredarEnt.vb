''' <summary>
''' Base of the entry windows: the toolbar of the list windows with only save and exit. Each window
''' overrides Save; the caption's first word ("Insertar", "Modificar", "Ver") is the mode, and "Ver"
''' has no save. is_Dirty marks unsaved edits (AddDirtyEvent watches the controls), and closing
''' with unsaved edits asks first. dgvGeneral is the hidden model grid for cargarGrillaPredefinida.
''' </summary>
Public Class FrmAHeredarEnt
    Inherits FrmAheredar

    Public is_Dirty As Boolean = False
    Friend WithEvents txtTodoCorrecto As New TextBox With {.Name = "txtTodoCorrecto", .Location = New Point(-15, 33), .Size = New Size(13, 24)}

    Public Sub New()
        MyBase.New()
        Me.Controls.Add(txtTodoCorrecto)
        dgvGeneral.Visible = False
        For Each item As ToolStripItem In {butNuevo, butModificar, ToolStripSeparator1, butVer, ToolStripSeparator2, butEliminar, ToolStripSeparator3, butImprimir, ToolStripSeparator4}
            item.Visible = False
        Next
    End Sub

    Public Overridable Sub Save()

    End Sub

    Public Overrides Sub Guardar()
        Save()
    End Sub

    Public Overridable Sub Salir()
        Me.Close()
    End Sub

    Public Sub ModifyBindingNavigator()
        butGuardar.Visible = Not Me.Text.StartsWith("Ver")
    End Sub

    Public Sub AddDirtyEvent(ByVal contenedor As Control)
        For Each c As Control In contenedor.Controls
            If TypeOf c Is TextBoxBase Then AddHandler c.TextChanged, AddressOf MarcarDirty
            If TypeOf c Is CheckBox Then AddHandler CType(c, CheckBox).CheckedChanged, AddressOf MarcarDirty
            If TypeOf c Is ComboBox Then AddHandler CType(c, ComboBox).SelectedIndexChanged, AddressOf MarcarDirty
            If TypeOf c Is DateTimePicker Then AddHandler CType(c, DateTimePicker).ValueChanged, AddressOf MarcarDirty
            AddDirtyEvent(c)
        Next
    End Sub

    Private Sub MarcarDirty(sender As Object, e As EventArgs)
        is_Dirty = True
    End Sub

    Private Sub FrmAHeredarEnt_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If is_Dirty AndAlso MsgBox("Hay cambios sin guardar. Desea salir sin guardar?", MsgBoxStyle.YesNo, " Salir ") = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

End Class
