' rfMain opens the administration forms from its buttons, each one non-modal, through Show. ini_
' must run first: it passes the waiter ID and user type to the base form and keeps copies of them.
' Most handlers hand those copies to the form they open. Reports, warehouse reports and the lists
' at the end get less or nothing.
Namespace RibbonControlMerging

    ''' <summary>
    ''' The full administration window (user types 1 and 13 of the full edition): the menu of
    ''' frmAdministrativosLite, with its backup (export), plus the purchases, suppliers, production,
    ''' warehouses, full reports and the lists no other window opens. The status strip names the user.
    ''' </summary>
    Public Class rfMain

        ''' <summary>
        ''' Both IDs stay 0 until ini_ runs, and the handlers pass them on as they are.
        ''' </summary>
        Private _MeseroID As Integer
        Private _TipoUsuarioID As Integer

        ''' <summary>
        ''' Shadows hides the base ini_ rather than overriding it. A call made through a base-type
        ''' reference reaches only the base version, and these fields then stay 0.
        ''' </summary>
        Public Shadows Sub ini_(ByVal MeseroID As Integer, ByVal TipoUsuarioID As Integer)
            MyBase.ini_(MeseroID, TipoUsuarioID)
            _MeseroID = MeseroID
            _TipoUsuarioID = TipoUsuarioID
        End Sub

        ''' <summary>
        ''' The main reports get both the user type and the personal ID.
        ''' </summary>
        Private Sub butReportesMain1_Click(sender As Object, e As EventArgs) Handles butReportesMain1.Click
            Dim frm As New frmReportesMain1
            frm._tipoUsuarioId = _TipoUsuarioID
            frm._PersonalID = _MeseroID
            frm.Show()
        End Sub

        Private Sub butReportesAlmacen_Click(sender As Object, e As EventArgs) Handles butReportesAlmacen.Click
            ' The warehouse reports get the user type only.
            Dim frm As New frmReportesMainAlmacen
            frm._tipoUsuarioId = _TipoUsuarioID
            frm.Show()
        End Sub

        Private Sub butCompras_Click(sender As Object, e As EventArgs) Handles butCompras.Click
            ' From here through frmTiposProductosPY, each form gets both IDs before Show.
            Dim frm As New frmCompras
            frm._MeseroID = _MeseroID
            frm._TipoUsuarioID = _TipoUsuarioID
            frm.Show()
        End Sub

        Private Sub butProveedores_Click(sender As Object, e As EventArgs) Handles butProveedores.Click
            Dim frm As New frmProveedores
            frm._MeseroID = _MeseroID
            frm._TipoUsuarioID = _TipoUsuarioID
            frm.Show()
        End Sub

        Private Sub butProduccion_Click(sender As Object, e As EventArgs) Handles butProduccion.Click
            Dim frm As New frmProduccion
            frm._MeseroID = _MeseroID
            frm._TipoUsuarioID = _TipoUsuarioID
            frm.Show()
        End Sub

        Private Sub butAlmacenes_Click(sender As Object, e As EventArgs) Handles butAlmacenes.Click
            Dim frm As New frmAlmacenes
            frm._MeseroID = _MeseroID
            frm._TipoUsuarioID = _TipoUsuarioID
            frm.Show()
        End Sub

        Private Sub butObservacionesCocina_Click(sender As Object, e As EventArgs) Handles butObservacionesCocina.Click
            Dim frm As New frmObservacionesCocina
            frm._MeseroID = _MeseroID
            frm._TipoUsuarioID = _TipoUsuarioID
            frm.Show()
        End Sub

        Private Sub butTiposProductosPY_Click(sender As Object, e As EventArgs) Handles butTiposProductosPY.Click
            Dim frm As New frmTiposProductosPY
            frm._MeseroID = _MeseroID
            frm._TipoUsuarioID = _TipoUsuarioID
            frm.Show()
        End Sub

        Private Sub butTiposErrores_Click(sender As Object, e As EventArgs) Handles butTiposErrores.Click
            ' From here to the end, the forms open with no user context at all.
            Dim frm As New frmTiposErrores
            frm.Show()
        End Sub

        Private Sub butFormularios_Click(sender As Object, e As EventArgs) Handles butFormularios.Click
            Dim frm As New frmFormularios
            frm.Show()
        End Sub

        Private Sub butContingencias_Click(sender As Object, e As EventArgs) Handles butContingencias.Click
            Dim frm As New frmVerContingencias
            frm.Show()
        End Sub

        Private Sub butDeudasClientes_Click(sender As Object, e As EventArgs) Handles butDeudasClientes.Click
            Dim frm As New frmReporteDeudasClientes
            frm.Show()
        End Sub

        Private Sub butPendientes_Click(sender As Object, e As EventArgs) Handles butPendientes.Click
            Dim frm As New frmReportesPendientes
            frm.Show()
        End Sub

        Private Sub butProgramacion_Click(sender As Object, e As EventArgs) Handles butProgramacion.Click
            ' Each click creates a new instance, so repeated clicks open several copies.
            Dim frm As New frmProgramacion
            frm.Show()
        End Sub

    End Class

End Namespace
