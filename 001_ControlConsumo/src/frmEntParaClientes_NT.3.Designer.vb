Partial Class frmEntParaClientes_NT
    Inherits ControlConsumo.FrmAHeredarEnt2

    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtSaisfaccionMasMenos As System.Windows.Forms.RadioButton
    Friend WithEvents rbtSaisfaccionNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtSaisfaccionSi As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtPesoInicialNO As System.Windows.Forms.RadioButton
    Friend WithEvents rbtPesoInicialSI As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtDietasAntNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDietasAntSi As System.Windows.Forms.RadioButton

#Region "CONTROLES SEGUIMIENTO DE CLIENTES"
    Friend WithEvents IntestinoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents AcidezCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents PastillasCuadroDeTexto As ControlConsumo.CuadroDeTexto

    Friend WithEvents CateringCuadroDeTexto As ControlConsumo.CuadroDeTexto

    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtActividadNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtActividadSi As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtRepiteNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRepiteSi As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtFumaNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtFumaSi As System.Windows.Forms.RadioButton
    Friend WithEvents FavoritosCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BebidasCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtBebidasNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtBebidasSi As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button2 As System.Windows.Forms.Button
#End Region

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents LugarCenaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents LugarMeriendaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents LugarAlmuerzoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents LugarMediaMananaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents LugarDesayunoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents HCena As ControlConsumo.CuadroDeTexto
    Friend WithEvents HMerienda As ControlConsumo.CuadroDeTexto
    Friend WithEvents HAlmuerzo As ControlConsumo.CuadroDeTexto
    Friend WithEvents HMañana As ControlConsumo.CuadroDeTexto
    Friend WithEvents HDesayuno As ControlConsumo.CuadroDeTexto
    Friend WithEvents PostreCenaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents RefrescoCenaCuadroDeTexto As ControlConsumo.CuadroDeTexto
End Class
