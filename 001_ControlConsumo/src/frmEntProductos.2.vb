Imports ControlConsumoLib
Imports CrystalDecisions.ReportSource

Partial Public Class frmEntProductos
    Inherits FrmAHeredarEnt2

	Public Overrides Sub Guardar()
        ' Both sides are upper-cased, so changing only the letter case of delivery still passes.
        If (_nombreInicial.ToUpper = "DELIVERY" And txtNombre.Text.ToUpper <> "DELIVERY") Then
            MsgBox("No Puede cambiar el nombre de delivery")
            ' The name is reverted instead of returning early, so the save below still runs and
            ' keeps the other edited fields.
            txtNombre.Text = _nombreInicial
        End If
		guardarBoton(True)
	End Sub

End Class
