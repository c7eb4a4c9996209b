''' <summary>
''' Lets the user pick an existing preparation from a grid and copies its option rows onto the
''' preparation whose ID the caller placed in _preparacionID. Load fills the grid with one row per
''' option, joined with product and category names. A double-click on a row first clears the
''' target's options, then copies the source's options, stores that row's Concepto in _glosa and
''' closes. The caller must set _preparacionID before showing the form, because the handler uses it
''' as the copy target.
''' </summary>
Public Class frmImportarPreparaciones
    Public _preparacionID As Integer
    Public _glosa As String

    Private Sub frmImportarPreparaciones_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The left joins keep preparations that have no product or category. Because the Borrado
        ' test sits inside the join condition, a deleted product shows a blank name instead of
        ' dropping the row. A preparation with three options yields three rows that share one
        ' PreparacionID.
        DataGridView1.DataSource = ControlConsumoLib.BD.ConsultaVer("SELECT Preparaciones.PreparacionID, TiposProductos.Descripcion as Categoria, Productos.Nombre as Producto, Preparaciones.Concepto, Preparaciones.Cantidad, Productos_1.Nombre AS Opcion, PreparacionesComodines.Precio, PreparacionesComodines.ModificaPrecio, PreparacionesComodines.ModificaProductoID   FROM (((PreparacionesComodines INNER JOIN  Preparaciones ON PreparacionesComodines.PreparacionID = Preparaciones.PreparacionID) left JOIN  Productos ON (Preparaciones.ParaProductoID = Productos.ID and Productos.Borrado=" + ControlConsumoLib.VariableGeneral.armarBolean(0) + " )) left JOIN  Productos AS Productos_1 ON (PreparacionesComodines.DeProductoID = Productos_1.ID and Productos_1.Borrado=" + ControlConsumoLib.VariableGeneral.armarBolean(0) + ")) left join TiposProductos on TiposProductos.TipoProductoID=Preparaciones.ParaCategoriaID   ORDER BY TiposProductos.Descripcion ,Productos.Nombre, Preparaciones.Concepto, PreparacionesComodines.PreparacionComodinID")
        ' These columns are hidden but still hold values, so the double-click handler can read
        ' PreparacionID from the clicked row.
        DataGridView1.Columns("PreparacionID").Visible = False
        DataGridView1.Columns("ModificaProductoID").Visible = False

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A negative RowIndex means the header was clicked, so there is no source row to copy.
        If e.RowIndex < 0 Then Return
        Try
            Dim mDt As New DataGridView
            mDt = CType(sender, DataGridView)
            Dim _preparacionIDBase As Integer = CInt(mDt.Rows(e.RowIndex).Cells("PreparacionID").Value)
            Dim mPreparacionesComodines As New ControlConsumoLib.ctlPreparacionesComodines
            ' The target's existing options are cleared first, so the copy replaces them instead
            ' of adding to them.
            ControlConsumoLib.BD.ConsultaEliminar("PreparacionesComodines", "PreparacionID=" & _preparacionID)
            Dim i As Integer
            ' At or below 42, each option is saved one at a time through
            ' ctlPreparacionesComodines. Above 42, a single INSERT ... SELECT copies them all.
            If CInt(ConfigToptech.configuration.gStyleBoliches1) <= 42 Then
                ' The target ID is selected as a literal column. Ordering by PreparacionComodinID
                ' keeps the copies in the source's order.
                Dim mProductosPrep As DataTable = ControlConsumoLib.BD.ConsultaVer(" select  DeProductoID, " & _preparacionID & ", Precio, ModificaPrecio, ModificaProductoID  from PreparacionesComodines where PreparacionID = " & _preparacionIDBase & " order by PreparacionComodinID")
                For i = 0 To mProductosPrep.Rows.Count - 1
                    Dim nProductoPrep As New ControlConsumoLib.ctlPreparacionesComodines
                    ' NZ turns null flags into 0, so a missing ModificaPrecio becomes False and
                    ' ModificaProductoID becomes 0.
                    nProductoPrep.GuardarPreparacionComodin(
                                  CInt(mProductosPrep.Rows(i)("DeProductoID")), _preparacionID,
                                  CDbl(mProductosPrep.Rows(i)("Precio")),
                                  CBool(ControlConsumoLib.VariableGeneral.NZ(mProductosPrep.Rows(i)("ModificaPrecio"), 0)),
                                  CInt(ControlConsumoLib.VariableGeneral.NZ(mProductosPrep.Rows(i)("ModificaProductoID"), 0)),
                                  Nothing)
                Next
            Else
                ControlConsumoLib.BD.ConsultWithOutAlerts("insert into PreparacionesComodines(DeProductoID, PreparacionID, Precio, ModificaPrecio,ModificaProductoID  ) select DeProductoID, " & _preparacionID & ", Precio, ModificaPrecio,ModificaProductoID  from PreparacionesComodines where PreparacionID = " & _preparacionIDBase & " order by PreparacionComodinID")
            End If

            ' This is only reached when the copy succeeds. After any exception, the form stays
            ' open and _glosa is left unchanged.
            _glosa = CStr(mDt.Rows(e.RowIndex).Cells("Concepto").Value)

            Me.Close()
        Catch ex As Exception
        End Try
    End Sub
End Class
