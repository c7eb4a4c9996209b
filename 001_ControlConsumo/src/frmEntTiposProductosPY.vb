''' <summary>
''' Edit form for one product type's SKU, name and order. CargarDatos fills the boxes and gives the
''' controller the record's id, and Guardar sends the edited values back through that same
''' controller.
''' </summary>
Public Class frmEntTiposProductosPY

    Private ReadOnly ctlTip As New ControlConsumoLib.ctlTiposProductosPY

    Public Overrides Sub Guardar()
        Try
            is_Dirty = False
            ' CInt throws on a non-numeric order. The Catch then shows the message, and the form
            ' stays open without closing.
            ctlTip.GuardarTiposProductosPY(SKUTxt.Text, NombreTxt.Text, CInt(OrdenTxt.Text))
            Close()
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmEntTiposProductosPY_Load(sender As Object, e As EventArgs) Handles Me.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
    End Sub

    Public Sub CargarDatos(ByVal Pos As Integer, ByVal TipoProductoPYid As Integer, ByVal SKU As String, ByVal Nombre As String, ByVal Orden As Integer)
        ' The later save applies to this id. Insertar passes 0 here for a new record.
        ctlTip.SetTipoProductoPYid(TipoProductoPYid)
        OrdenTxt.Text = CStr(Orden)
        SKUTxt.Text = SKU
        NombreTxt.Text = Nombre
    End Sub

End Class
