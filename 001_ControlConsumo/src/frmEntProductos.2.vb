' Loads a product into the entry form, sets the form's mode from its caption when the form opens,
' and saves the product. CargarDatos fills the lookup lists, asks ctlPro for the product by its ID
' and copies each property into its control. It also keeps the loaded name, price, enabled flag
' and useful days in fields. The Load handler reads the caption to enable or lock the controls,
' binds the extra-price grid and loads the preparations. Guardar stops a product loaded as
' DELIVERY from being renamed, then hands off to guardarBoton.
Imports ControlConsumoLib
Imports CrystalDecisions.ReportSource

Partial Public Class frmEntProductos
    Inherits FrmAHeredarEnt2

	Public Overrides Sub Guardar()
        ' The check ignores case, so "Delivery" also counts. On a rename the original name is put
        ' back, and the save still goes ahead with that name.
        If (_nombreInicial.ToUpper = "DELIVERY" And txtNombre.Text.ToUpper <> "DELIVERY") Then
            MsgBox("No Puede cambiar el nombre de delivery")
            txtNombre.Text = _nombreInicial
        End If
		' Runs whether or not the name was restored above.
		guardarBoton(True)
	End Sub

    ''' <summary>
    ''' Fills the lists and the fields of the product (defaults when ProductoID is 0). Callers may
    ''' set the caption before or after, so nothing here depends on the mode.
    ''' </summary>
    Public Sub CargarDatos(ByVal ProductoID As Integer, ByVal consolidarSucursales As Boolean)
        _ConsolidarSuc = consolidarSucursales
        ' All lists are filled before the product's values are selected further down, because
        ' SelectedValue can only pick an item already in a list.
        PropiedadesGenerales.RellenarComboBox(cbotipoProducto, ctlPro.devolverTipoProductosPorDescripcion(), True, "")
        PropiedadesGenerales.RellenarComboBox(cboCatProd, ctlPro.devolverCategoriaProduccionPorDescripcion1(), True, "Ninguna")
        ' Both extra lists come from the same call, which is given this product's ID.
        PropiedadesGenerales.RellenarComboBox(cboExtraEnMesa, ctlPro.ToReturnProductosTodosMenosYo(ProductoID), True, "Ninguno")
        PropiedadesGenerales.RellenarComboBox(cboExtraLlevar, ctlPro.ToReturnProductosTodosMenosYo(ProductoID), True, "Ninguno")
        Dim ctlUnidades As New ctlFactElectUnidadesMedidas
        Dim ctlActividades As New ctlFactElectSyncActividades
        PropiedadesGenerales.RellenarComboBox(cboUnidadSIN, ctlUnidades.Devolver(), True, "")
        PropiedadesGenerales.RellenarComboBox(cboActividad, ctlActividades.Devolver(), True, "")

        ' The ID must be set on ctlPro before LlenarClase, which builds the product from it.
        ctlPro.SetProductoID(ProductoID)
        Dim prod As clsProductos = ctlPro.LlenarClase()
        txtCodigo.EsUnicoID = ProductoID
        txtCodigoPY.EsUnicoID = ProductoID
        txtCodigo.Text = prod._codigo
        txtNombre.Text = prod._Nombre
        ' The name as loaded, which Guardar compares against when a DELIVERY product is renamed.
        _nombreInicial = prod._Nombre
        DescripcionCuadroDeTexto.Text = prod._Descripcion
        PrecioCuadroDeTexto.Text = prod._Precio
        ' lastPrice, lastHabilitado and lastDiasUtiles keep the loaded values alongside the
        ' editable controls.
        lastPrice = prod._Precio
        FechaModificacionPrecioDateTimePicker.Value = prod._FechaModificacionPrecio
        txtCosto.Text = prod._Costo
        txtCostoBruto.Text = prod._CostoBruto
        txtCantidadStock.Text = prod._Stock
        txtCantMl.Text = prod._CantidadML
        chbTienePreparacion.Checked = prod._tienePreparacion
        chbHabilitado.Checked = prod._Habilitado
        lastHabilitado = prod._Habilitado
        cbotipoProducto.SelectedValue = prod._TipoProductoID
        chbRecipiente.Checked = prod._ConRecipienteLlevar
        chbEsCombo.Checked = prod._esCombo
        chbPorPeso.Checked = prod._esPorPeso
        cboCatProd.SelectedValue = prod._CategoriaProduccionID
        chbEscogePersonal.Checked = prod._EscogePersonal
        txtCantPaquetes.Text = prod._CantidadPaquete
        txtDiasUtiles.Text = prod._DiasUtiles
        lastDiasUtiles = prod._DiasUtiles
        CantidadMinimaCuadroDeTexto.Text = prod._CantidadMinima
        CantidadMaximaCuadroDeTexto.Text = prod._CantidadMaxima
        ComisionCuadroDeTexto.Text = prod._Comision
        cboPresentacion.Text = prod._Presentacion
        cboUnidades.Text = prod._UnidadContenido
        cboGrupo.Text = prod._Grupo
        CantGrupotxt.Text = prod._GrupoCantidad
        chbBorrado.Checked = prod._Borrado
        txtOrden.Text = prod._Orden
        txtCodigoPY.Text = prod._codigoPY
        txtTiempoPrep.Text = prod._Tiempo
        txtICEFijo.Text = prod._ICE_Fijo
        txtICEporcent.Text = prod._ICE_Porcentual
        ' With no stored photo, the picture box keeps whatever background it already had.
        If prod._Foto IsNot Nothing Then
            PictureBox1.BackgroundImage = Image.FromStream(New IO.MemoryStream(prod._Foto))
        End If
        txtLinkFoto.Text = prod._LinkFoto
        chbHabilitadoPY.Checked = prod._HabilitadoPY
        cboExtraEnMesa.SelectedValue = prod._ExtraEnMesaID
        cboExtraLlevar.SelectedValue = prod._ExtraParaLlevarID
        ' The activity refills the code list (cboActividad_SelectedValueChanged), so it goes first.
        cboActividad.SelectedValue = prod._ActividadSIN1
        CboCodigoSIN.SelectedValue = prod._CodigoSIN1
        cboUnidadSIN.SelectedValue = prod._UnidadSIN
        chbManejaSerie.Checked = prod._manejaSerie
        chbManejaImei.Checked = prod._manejaImei
    End Sub

    ''' <summary>
    ''' The mode comes from the caption: "Insert..." offers the next code, "Ver" leaves the
    ''' preparations read-only.
    ''' </summary>
    Private Sub frmEntProductos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        dgvPreparaciones.BackgroundColor = PropiedadesGenerales.ColorFondo
        ' The caption must have at least six characters or Substring throws. For example, "Ver
        ' producto" gives "Ver pr", which is not "Insert", and then "Ver", so the form opens in
        ' view mode.
        If Text.Substring(0, 6) = "Insert" Then
            HabilitarNiveles(True)
            ' In supermarket configuration no next code is written into the code field.
            If Not ConfigRennelor.configuration.gSupermercado Then
                txtCodigo.Text = ctlPro.proximoCodigo
            End If
        ElseIf Text.Substring(0, 3) = "Ver" Then
            HabilitarNiveles(False)
            ' The grid stays enabled but read-only, so rows can be browsed but not edited.
            dgvPreparaciones.Enabled = True
            dgvPreparaciones.ReadOnly = True
        Else
            HabilitarNiveles(True)
        End If
        ' Preparation can be toggled in every mode except Ver.
        chbTienePreparacion.Enabled = Text.Substring(0, 3) <> "Ver"
        dgvPrecioExtra.DataSource = ctlPro.devolverPreciosExtraTipoEnvio()
        ' The shipping type ID column is hidden and its name column is locked.
        dgvPrecioExtra.Columns("TipoEnvioID").Visible = False
        dgvPrecioExtra.Columns("TipoEnvio").ReadOnly = True
        ' These run last, once the mode has been applied.
        CargarPreparaciones()
        HabilitarBotonesNivel1()
    End Sub

End Class
