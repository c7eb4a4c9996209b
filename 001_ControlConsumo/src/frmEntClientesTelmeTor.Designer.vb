Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEntClientesTelmeTor
    Inherits ControlConsumo.FrmAHeredarEnt

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim NombreLabel As System.Windows.Forms.Label
        Dim ApellidosLabel As System.Windows.Forms.Label
        Dim SexoLabel As System.Windows.Forms.Label
        Dim lblCodigo As System.Windows.Forms.Label
        Me.DtsClientes = New ControlConsumoLib.dtsClientes()
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.ApellidosCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.CelularCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.CICuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.ComentariosCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.txtCorreo = New ControlConsumo.CuadroDeTexto()
        Me.lblComentarios = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chbActivo = New System.Windows.Forms.CheckBox()
        Me.DireccionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.LblProov = New System.Windows.Forms.Label()
        Me.CILabel = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboDescuento = New ControlConsumo.ComboSYBEMEX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboTipoUbicacion = New ControlConsumo.ComboSYBEMEX()
        Me.CuadroDeTexto1 = New ControlConsumo.CuadroDeTexto()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto2 = New ControlConsumo.CuadroDeTexto()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto3 = New ControlConsumo.CuadroDeTexto()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto4 = New ControlConsumo.CuadroDeTexto()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto5 = New ControlConsumo.CuadroDeTexto()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto6 = New ControlConsumo.CuadroDeTexto()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto7 = New ControlConsumo.CuadroDeTexto()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto8 = New ControlConsumo.CuadroDeTexto()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto9 = New ControlConsumo.CuadroDeTexto()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CuadroDeTexto10 = New ControlConsumo.CuadroDeTexto()
        Me.CuadroDeTexto11 = New ControlConsumo.CuadroDeTexto()
        NombreLabel = New System.Windows.Forms.Label()
        ApellidosLabel = New System.Windows.Forms.Label()
        SexoLabel = New System.Windows.Forms.Label()
        lblCodigo = New System.Windows.Forms.Label()
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtsClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GeneralBindingSource
        '
        Me.GeneralBindingSource.DataMember = "Clientes"
        Me.GeneralBindingSource.DataSource = Me.DtsClientes
        '
        'NombreLabel
        '
        NombreLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NombreLabel.Location = New System.Drawing.Point(18, 69)
        NombreLabel.Name = "NombreLabel"
        NombreLabel.Size = New System.Drawing.Size(171, 18)
        NombreLabel.TabIndex = 1000000002
        NombreLabel.Text = "Nombre:"
        NombreLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ApellidosLabel
        '
        ApellidosLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ApellidosLabel.Location = New System.Drawing.Point(18, 102)
        ApellidosLabel.Name = "ApellidosLabel"
        ApellidosLabel.Size = New System.Drawing.Size(171, 18)
        ApellidosLabel.TabIndex = 1000000004
        ApellidosLabel.Text = "Apellidos:"
        ApellidosLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SexoLabel
        '
        SexoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SexoLabel.Location = New System.Drawing.Point(320, 168)
        SexoLabel.Name = "SexoLabel"
        SexoLabel.Size = New System.Drawing.Size(84, 18)
        SexoLabel.TabIndex = 1000000008
        SexoLabel.Text = "Telf Fijo:"
        SexoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCodigo
        '
        lblCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCodigo.Location = New System.Drawing.Point(18, 134)
        lblCodigo.Name = "lblCodigo"
        lblCodigo.Size = New System.Drawing.Size(171, 18)
        lblCodigo.TabIndex = 1000000054
        lblCodigo.Text = "Tipo Ubicacion:"
        lblCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtsClientes
        '
        Me.DtsClientes.DataSetName = "dtsClientes"
        Me.DtsClientes.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.BackColor = System.Drawing.Color.White
        Me.NombreCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nombre", True))
        Me.NombreCuadroDeTexto.EsUnicoCampo = ""
        Me.NombreCuadroDeTexto.EsUnicoCampoID = ""
        Me.NombreCuadroDeTexto.EsUnicoID = 0
        Me.NombreCuadroDeTexto.EsUnicoTabla = ""
        Me.NombreCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(193, 66)
        Me.NombreCuadroDeTexto.MaxLength = 200
        Me.NombreCuadroDeTexto.Minimo = 0
        Me.NombreCuadroDeTexto.Modificado = False
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Numerico_EsNumerico = False
        Me.NombreCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NombreCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NombreCuadroDeTexto.Obligatorio = True
        Me.NombreCuadroDeTexto.ParametroID = 0
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(336, 26)
        Me.NombreCuadroDeTexto.TabIndex = 1
        Me.NombreCuadroDeTexto.Tag = "Nombre"
        Me.NombreCuadroDeTexto.ValorMaximo = 0R
        Me.NombreCuadroDeTexto.ValorMinimo = 0R
        '
        'ApellidosCuadroDeTexto
        '
        Me.ApellidosCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Apellidos", True))
        Me.ApellidosCuadroDeTexto.EsUnicoCampo = ""
        Me.ApellidosCuadroDeTexto.EsUnicoCampoID = ""
        Me.ApellidosCuadroDeTexto.EsUnicoID = 0
        Me.ApellidosCuadroDeTexto.EsUnicoTabla = ""
        Me.ApellidosCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApellidosCuadroDeTexto.Location = New System.Drawing.Point(193, 99)
        Me.ApellidosCuadroDeTexto.MaxLength = 200
        Me.ApellidosCuadroDeTexto.Minimo = 0
        Me.ApellidosCuadroDeTexto.Modificado = False
        Me.ApellidosCuadroDeTexto.Name = "ApellidosCuadroDeTexto"
        Me.ApellidosCuadroDeTexto.Numerico_EsNumerico = False
        Me.ApellidosCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ApellidosCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ApellidosCuadroDeTexto.Obligatorio = False
        Me.ApellidosCuadroDeTexto.ParametroID = 0
        Me.ApellidosCuadroDeTexto.Size = New System.Drawing.Size(336, 26)
        Me.ApellidosCuadroDeTexto.TabIndex = 2
        Me.ApellidosCuadroDeTexto.Tag = "Apellidos"
        Me.ApellidosCuadroDeTexto.ValorMaximo = 0R
        Me.ApellidosCuadroDeTexto.ValorMinimo = 0R
        '
        'CelularCuadroDeTexto
        '
        Me.CelularCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Celular", True))
        Me.CelularCuadroDeTexto.EsUnicoCampo = ""
        Me.CelularCuadroDeTexto.EsUnicoCampoID = ""
        Me.CelularCuadroDeTexto.EsUnicoID = 0
        Me.CelularCuadroDeTexto.EsUnicoTabla = ""
        Me.CelularCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CelularCuadroDeTexto.Location = New System.Drawing.Point(193, 163)
        Me.CelularCuadroDeTexto.Minimo = 0
        Me.CelularCuadroDeTexto.Modificado = False
        Me.CelularCuadroDeTexto.Name = "CelularCuadroDeTexto"
        Me.CelularCuadroDeTexto.Numerico_EsNumerico = True
        Me.CelularCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CelularCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CelularCuadroDeTexto.Obligatorio = False
        Me.CelularCuadroDeTexto.ParametroID = 0
        Me.CelularCuadroDeTexto.Size = New System.Drawing.Size(121, 26)
        Me.CelularCuadroDeTexto.TabIndex = 4
        Me.CelularCuadroDeTexto.Tag = "#Celular"
        Me.CelularCuadroDeTexto.Text = "0"
        Me.CelularCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CelularCuadroDeTexto.ValorMaximo = 0R
        Me.CelularCuadroDeTexto.ValorMinimo = 0R
        '
        'CICuadroDeTexto
        '
        Me.CICuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "CI", True))
        Me.CICuadroDeTexto.EsUnicoCampo = ""
        Me.CICuadroDeTexto.EsUnicoCampoID = ""
        Me.CICuadroDeTexto.EsUnicoID = 0
        Me.CICuadroDeTexto.EsUnicoTabla = ""
        Me.CICuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CICuadroDeTexto.Location = New System.Drawing.Point(193, 212)
        Me.CICuadroDeTexto.MaxLength = 50
        Me.CICuadroDeTexto.Minimo = 0
        Me.CICuadroDeTexto.Modificado = False
        Me.CICuadroDeTexto.Name = "CICuadroDeTexto"
        Me.CICuadroDeTexto.Numerico_EsNumerico = True
        Me.CICuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.CICuadroDeTexto.Numerico_SeparadorMiles = False
        Me.CICuadroDeTexto.Obligatorio = False
        Me.CICuadroDeTexto.ParametroID = 0
        Me.CICuadroDeTexto.Size = New System.Drawing.Size(121, 26)
        Me.CICuadroDeTexto.TabIndex = 6
        Me.CICuadroDeTexto.Tag = "CI"
        Me.CICuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CICuadroDeTexto.ValorMaximo = 0R
        Me.CICuadroDeTexto.ValorMinimo = 0R
        '
        'ComentariosCuadroDeTexto
        '
        Me.ComentariosCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.ComentariosCuadroDeTexto.EsUnicoCampo = ""
        Me.ComentariosCuadroDeTexto.EsUnicoCampoID = ""
        Me.ComentariosCuadroDeTexto.EsUnicoID = 0
        Me.ComentariosCuadroDeTexto.EsUnicoTabla = ""
        Me.ComentariosCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComentariosCuadroDeTexto.Location = New System.Drawing.Point(193, 619)
        Me.ComentariosCuadroDeTexto.MaxLength = 200
        Me.ComentariosCuadroDeTexto.Minimo = 0
        Me.ComentariosCuadroDeTexto.Modificado = False
        Me.ComentariosCuadroDeTexto.Multiline = True
        Me.ComentariosCuadroDeTexto.Name = "ComentariosCuadroDeTexto"
        Me.ComentariosCuadroDeTexto.Numerico_EsNumerico = False
        Me.ComentariosCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ComentariosCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ComentariosCuadroDeTexto.Obligatorio = False
        Me.ComentariosCuadroDeTexto.ParametroID = 0
        Me.ComentariosCuadroDeTexto.Size = New System.Drawing.Size(427, 52)
        Me.ComentariosCuadroDeTexto.TabIndex = 19
        Me.ComentariosCuadroDeTexto.Tag = "Comentarios"
        Me.ComentariosCuadroDeTexto.ValorMaximo = 0R
        Me.ComentariosCuadroDeTexto.ValorMinimo = 0R
        '
        'txtCorreo
        '
        Me.txtCorreo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Apellidos", True))
        Me.txtCorreo.EsUnicoCampo = ""
        Me.txtCorreo.EsUnicoCampoID = ""
        Me.txtCorreo.EsUnicoID = 0
        Me.txtCorreo.EsUnicoTabla = ""
        Me.txtCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorreo.Location = New System.Drawing.Point(193, 242)
        Me.txtCorreo.MaxLength = 70
        Me.txtCorreo.Minimo = 0
        Me.txtCorreo.Modificado = False
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Numerico_EsNumerico = False
        Me.txtCorreo.Numerico_NumeroDecimales = 0
        Me.txtCorreo.Numerico_SeparadorMiles = False
        Me.txtCorreo.Obligatorio = False
        Me.txtCorreo.ParametroID = 0
        Me.txtCorreo.Size = New System.Drawing.Size(288, 26)
        Me.txtCorreo.TabIndex = 7
        Me.txtCorreo.Tag = "NombreFactura"
        Me.txtCorreo.ValorMaximo = 0R
        Me.txtCorreo.ValorMinimo = 0R
        '
        'lblComentarios
        '
        Me.lblComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentarios.Location = New System.Drawing.Point(18, 623)
        Me.lblComentarios.Name = "lblComentarios"
        Me.lblComentarios.Size = New System.Drawing.Size(171, 18)
        Me.lblComentarios.TabIndex = 1000000021
        Me.lblComentarios.Text = "Comentarios:"
        Me.lblComentarios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 682)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 18)
        Me.Label4.TabIndex = 1000000035
        Me.Label4.Text = "Descuento:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chbActivo
        '
        Me.chbActivo.AutoSize = True
        Me.chbActivo.Checked = True
        Me.chbActivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbActivo.Location = New System.Drawing.Point(193, 43)
        Me.chbActivo.Name = "chbActivo"
        Me.chbActivo.Size = New System.Drawing.Size(56, 17)
        Me.chbActivo.TabIndex = 21
        Me.chbActivo.Tag = "Activo"
        Me.chbActivo.Text = "Activo"
        Me.chbActivo.UseVisualStyleBackColor = True
        '
        'DireccionCuadroDeTexto
        '
        Me.DireccionCuadroDeTexto.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.DireccionCuadroDeTexto.EsUnicoCampo = ""
        Me.DireccionCuadroDeTexto.EsUnicoCampoID = ""
        Me.DireccionCuadroDeTexto.EsUnicoID = 0
        Me.DireccionCuadroDeTexto.EsUnicoTabla = ""
        Me.DireccionCuadroDeTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DireccionCuadroDeTexto.Location = New System.Drawing.Point(193, 287)
        Me.DireccionCuadroDeTexto.MaxLength = 200
        Me.DireccionCuadroDeTexto.Minimo = 0
        Me.DireccionCuadroDeTexto.Modificado = False
        Me.DireccionCuadroDeTexto.Multiline = True
        Me.DireccionCuadroDeTexto.Name = "DireccionCuadroDeTexto"
        Me.DireccionCuadroDeTexto.Numerico_EsNumerico = False
        Me.DireccionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.DireccionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.DireccionCuadroDeTexto.Obligatorio = False
        Me.DireccionCuadroDeTexto.ParametroID = 0
        Me.DireccionCuadroDeTexto.Size = New System.Drawing.Size(429, 52)
        Me.DireccionCuadroDeTexto.TabIndex = 8
        Me.DireccionCuadroDeTexto.Tag = "Direccion"
        Me.DireccionCuadroDeTexto.ValorMaximo = 0R
        Me.DireccionCuadroDeTexto.ValorMinimo = 0R
        '
        'LblProov
        '
        Me.LblProov.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProov.Location = New System.Drawing.Point(18, 623)
        Me.LblProov.Name = "LblProov"
        Me.LblProov.Size = New System.Drawing.Size(171, 18)
        Me.LblProov.TabIndex = 1000000045
        Me.LblProov.Text = "Num. Proveedor:"
        Me.LblProov.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblProov.Visible = False
        '
        'CILabel
        '
        Me.CILabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.CILabel.Location = New System.Drawing.Point(18, 215)
        Me.CILabel.Name = "CILabel"
        Me.CILabel.Size = New System.Drawing.Size(171, 18)
        Me.CILabel.TabIndex = 1000000046
        Me.CILabel.Text = "NIT :"
        Me.CILabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1, 588)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(188, 18)
        Me.Label8.TabIndex = 1000000049
        Me.Label8.Text = "Personas Consumidoras:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 243)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 18)
        Me.Label1.TabIndex = 1000000050
        Me.Label1.Text = "Nombre Factura:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 287)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(185, 18)
        Me.Label7.TabIndex = 1000000051
        Me.Label7.Text = "Direccion:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDescuento
        '
        Me.cboDescuento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDescuento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDescuento.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nacionalidad", True))
        Me.cboDescuento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDescuento.FormattingEnabled = True
        Me.cboDescuento.Location = New System.Drawing.Point(193, 677)
        Me.cboDescuento.Name = "cboDescuento"
        Me.cboDescuento.Size = New System.Drawing.Size(156, 24)
        Me.cboDescuento.TabIndex = 20
        Me.cboDescuento.Tag = "#Descuento"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!)
        Me.Label2.Location = New System.Drawing.Point(25, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 23)
        Me.Label2.TabIndex = 1000000058
        Me.Label2.Text = "Celular:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboTipoUbicacion
        '
        Me.cboTipoUbicacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipoUbicacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoUbicacion.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Nacionalidad", True))
        Me.cboTipoUbicacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoUbicacion.FormattingEnabled = True
        Me.cboTipoUbicacion.Location = New System.Drawing.Point(193, 130)
        Me.cboTipoUbicacion.Name = "cboTipoUbicacion"
        Me.cboTipoUbicacion.Size = New System.Drawing.Size(336, 28)
        Me.cboTipoUbicacion.TabIndex = 3
        Me.cboTipoUbicacion.Tag = "TipoUbicacion"
        '
        'CuadroDeTexto1
        '
        Me.CuadroDeTexto1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Celular", True))
        Me.CuadroDeTexto1.EsUnicoCampo = ""
        Me.CuadroDeTexto1.EsUnicoCampoID = ""
        Me.CuadroDeTexto1.EsUnicoID = 0
        Me.CuadroDeTexto1.EsUnicoTabla = ""
        Me.CuadroDeTexto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto1.Location = New System.Drawing.Point(408, 164)
        Me.CuadroDeTexto1.Minimo = 0
        Me.CuadroDeTexto1.Modificado = False
        Me.CuadroDeTexto1.Name = "CuadroDeTexto1"
        Me.CuadroDeTexto1.Numerico_EsNumerico = True
        Me.CuadroDeTexto1.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto1.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto1.Obligatorio = False
        Me.CuadroDeTexto1.ParametroID = 0
        Me.CuadroDeTexto1.Size = New System.Drawing.Size(121, 26)
        Me.CuadroDeTexto1.TabIndex = 5
        Me.CuadroDeTexto1.Tag = "#Fijo"
        Me.CuadroDeTexto1.Text = "0"
        Me.CuadroDeTexto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CuadroDeTexto1.ValorMaximo = 0R
        Me.CuadroDeTexto1.ValorMinimo = 0R
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 346)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(185, 18)
        Me.Label5.TabIndex = 1000000062
        Me.Label5.Text = "Calle:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CuadroDeTexto2
        '
        Me.CuadroDeTexto2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto2.EsUnicoCampo = ""
        Me.CuadroDeTexto2.EsUnicoCampoID = ""
        Me.CuadroDeTexto2.EsUnicoID = 0
        Me.CuadroDeTexto2.EsUnicoTabla = ""
        Me.CuadroDeTexto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto2.Location = New System.Drawing.Point(193, 343)
        Me.CuadroDeTexto2.MaxLength = 200
        Me.CuadroDeTexto2.Minimo = 0
        Me.CuadroDeTexto2.Modificado = False
        Me.CuadroDeTexto2.Name = "CuadroDeTexto2"
        Me.CuadroDeTexto2.Numerico_EsNumerico = False
        Me.CuadroDeTexto2.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto2.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto2.Obligatorio = False
        Me.CuadroDeTexto2.ParametroID = 0
        Me.CuadroDeTexto2.Size = New System.Drawing.Size(429, 26)
        Me.CuadroDeTexto2.TabIndex = 9
        Me.CuadroDeTexto2.Tag = "Calle"
        Me.CuadroDeTexto2.ValorMaximo = 0R
        Me.CuadroDeTexto2.ValorMinimo = 0R
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 378)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(185, 18)
        Me.Label9.TabIndex = 1000000064
        Me.Label9.Text = "Nro casa:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CuadroDeTexto3
        '
        Me.CuadroDeTexto3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto3.EsUnicoCampo = ""
        Me.CuadroDeTexto3.EsUnicoCampoID = ""
        Me.CuadroDeTexto3.EsUnicoID = 0
        Me.CuadroDeTexto3.EsUnicoTabla = ""
        Me.CuadroDeTexto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto3.Location = New System.Drawing.Point(193, 374)
        Me.CuadroDeTexto3.MaxLength = 200
        Me.CuadroDeTexto3.Minimo = 0
        Me.CuadroDeTexto3.Modificado = False
        Me.CuadroDeTexto3.Name = "CuadroDeTexto3"
        Me.CuadroDeTexto3.Numerico_EsNumerico = False
        Me.CuadroDeTexto3.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto3.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto3.Obligatorio = False
        Me.CuadroDeTexto3.ParametroID = 0
        Me.CuadroDeTexto3.Size = New System.Drawing.Size(91, 26)
        Me.CuadroDeTexto3.TabIndex = 10
        Me.CuadroDeTexto3.Tag = "NroCasa"
        Me.CuadroDeTexto3.ValorMaximo = 0R
        Me.CuadroDeTexto3.ValorMinimo = 0R
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(299, 378)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 18)
        Me.Label10.TabIndex = 1000000066
        Me.Label10.Text = "Color casa:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CuadroDeTexto4
        '
        Me.CuadroDeTexto4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto4.EsUnicoCampo = ""
        Me.CuadroDeTexto4.EsUnicoCampoID = ""
        Me.CuadroDeTexto4.EsUnicoID = 0
        Me.CuadroDeTexto4.EsUnicoTabla = ""
        Me.CuadroDeTexto4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto4.Location = New System.Drawing.Point(386, 374)
        Me.CuadroDeTexto4.MaxLength = 200
        Me.CuadroDeTexto4.Minimo = 0
        Me.CuadroDeTexto4.Modificado = False
        Me.CuadroDeTexto4.Name = "CuadroDeTexto4"
        Me.CuadroDeTexto4.Numerico_EsNumerico = False
        Me.CuadroDeTexto4.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto4.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto4.Obligatorio = False
        Me.CuadroDeTexto4.ParametroID = 0
        Me.CuadroDeTexto4.Size = New System.Drawing.Size(236, 26)
        Me.CuadroDeTexto4.TabIndex = 11
        Me.CuadroDeTexto4.Tag = "ColorCasa"
        Me.CuadroDeTexto4.ValorMaximo = 0R
        Me.CuadroDeTexto4.ValorMinimo = 0R
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(140, 443)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 18)
        Me.Label11.TabIndex = 1000000070
        Me.Label11.Text = "Radial:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CuadroDeTexto5
        '
        Me.CuadroDeTexto5.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto5.EsUnicoCampo = ""
        Me.CuadroDeTexto5.EsUnicoCampoID = ""
        Me.CuadroDeTexto5.EsUnicoID = 0
        Me.CuadroDeTexto5.EsUnicoTabla = ""
        Me.CuadroDeTexto5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto5.Location = New System.Drawing.Point(193, 442)
        Me.CuadroDeTexto5.MaxLength = 200
        Me.CuadroDeTexto5.Minimo = 0
        Me.CuadroDeTexto5.Modificado = False
        Me.CuadroDeTexto5.Name = "CuadroDeTexto5"
        Me.CuadroDeTexto5.Numerico_EsNumerico = False
        Me.CuadroDeTexto5.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto5.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto5.Obligatorio = False
        Me.CuadroDeTexto5.ParametroID = 0
        Me.CuadroDeTexto5.Size = New System.Drawing.Size(426, 26)
        Me.CuadroDeTexto5.TabIndex = 13
        Me.CuadroDeTexto5.Tag = "Radial"
        Me.CuadroDeTexto5.ValorMaximo = 0R
        Me.CuadroDeTexto5.ValorMinimo = 0R
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 414)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(185, 18)
        Me.Label12.TabIndex = 1000000068
        Me.Label12.Text = "Anillo:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CuadroDeTexto6
        '
        Me.CuadroDeTexto6.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto6.EsUnicoCampo = ""
        Me.CuadroDeTexto6.EsUnicoCampoID = ""
        Me.CuadroDeTexto6.EsUnicoID = 0
        Me.CuadroDeTexto6.EsUnicoTabla = ""
        Me.CuadroDeTexto6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto6.Location = New System.Drawing.Point(193, 410)
        Me.CuadroDeTexto6.MaxLength = 200
        Me.CuadroDeTexto6.Minimo = 0
        Me.CuadroDeTexto6.Modificado = False
        Me.CuadroDeTexto6.Name = "CuadroDeTexto6"
        Me.CuadroDeTexto6.Numerico_EsNumerico = False
        Me.CuadroDeTexto6.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto6.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto6.Obligatorio = False
        Me.CuadroDeTexto6.ParametroID = 0
        Me.CuadroDeTexto6.Size = New System.Drawing.Size(427, 26)
        Me.CuadroDeTexto6.TabIndex = 12
        Me.CuadroDeTexto6.Tag = "Anillo"
        Me.CuadroDeTexto6.ValorMaximo = 0R
        Me.CuadroDeTexto6.ValorMinimo = 0R
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(142, 512)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 18)
        Me.Label13.TabIndex = 1000000072
        Me.Label13.Text = "Zona:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CuadroDeTexto7
        '
        Me.CuadroDeTexto7.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto7.EsUnicoCampo = ""
        Me.CuadroDeTexto7.EsUnicoCampoID = ""
        Me.CuadroDeTexto7.EsUnicoID = 0
        Me.CuadroDeTexto7.EsUnicoTabla = ""
        Me.CuadroDeTexto7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto7.Location = New System.Drawing.Point(193, 508)
        Me.CuadroDeTexto7.MaxLength = 200
        Me.CuadroDeTexto7.Minimo = 0
        Me.CuadroDeTexto7.Modificado = False
        Me.CuadroDeTexto7.Name = "CuadroDeTexto7"
        Me.CuadroDeTexto7.Numerico_EsNumerico = False
        Me.CuadroDeTexto7.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto7.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto7.Obligatorio = False
        Me.CuadroDeTexto7.ParametroID = 0
        Me.CuadroDeTexto7.Size = New System.Drawing.Size(426, 26)
        Me.CuadroDeTexto7.TabIndex = 15
        Me.CuadroDeTexto7.Tag = "Zona"
        Me.CuadroDeTexto7.ValorMaximo = 0R
        Me.CuadroDeTexto7.ValorMinimo = 0R
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(152, 547)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 18)
        Me.Label14.TabIndex = 1000000074
        Me.Label14.Text = "UV:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CuadroDeTexto8
        '
        Me.CuadroDeTexto8.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto8.EsUnicoCampo = ""
        Me.CuadroDeTexto8.EsUnicoCampoID = ""
        Me.CuadroDeTexto8.EsUnicoID = 0
        Me.CuadroDeTexto8.EsUnicoTabla = ""
        Me.CuadroDeTexto8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto8.Location = New System.Drawing.Point(193, 544)
        Me.CuadroDeTexto8.MaxLength = 200
        Me.CuadroDeTexto8.Minimo = 0
        Me.CuadroDeTexto8.Modificado = False
        Me.CuadroDeTexto8.Name = "CuadroDeTexto8"
        Me.CuadroDeTexto8.Numerico_EsNumerico = False
        Me.CuadroDeTexto8.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto8.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto8.Obligatorio = False
        Me.CuadroDeTexto8.ParametroID = 0
        Me.CuadroDeTexto8.Size = New System.Drawing.Size(90, 26)
        Me.CuadroDeTexto8.TabIndex = 16
        Me.CuadroDeTexto8.Tag = "UV"
        Me.CuadroDeTexto8.ValorMaximo = 0R
        Me.CuadroDeTexto8.ValorMinimo = 0R
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(305, 548)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 18)
        Me.Label15.TabIndex = 1000000076
        Me.Label15.Text = "Cuadrante:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CuadroDeTexto9
        '
        Me.CuadroDeTexto9.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto9.EsUnicoCampo = ""
        Me.CuadroDeTexto9.EsUnicoCampoID = ""
        Me.CuadroDeTexto9.EsUnicoID = 0
        Me.CuadroDeTexto9.EsUnicoTabla = ""
        Me.CuadroDeTexto9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto9.Location = New System.Drawing.Point(391, 544)
        Me.CuadroDeTexto9.MaxLength = 200
        Me.CuadroDeTexto9.Minimo = 0
        Me.CuadroDeTexto9.Modificado = False
        Me.CuadroDeTexto9.Name = "CuadroDeTexto9"
        Me.CuadroDeTexto9.Numerico_EsNumerico = False
        Me.CuadroDeTexto9.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto9.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto9.Obligatorio = False
        Me.CuadroDeTexto9.ParametroID = 0
        Me.CuadroDeTexto9.Size = New System.Drawing.Size(90, 26)
        Me.CuadroDeTexto9.TabIndex = 17
        Me.CuadroDeTexto9.Tag = "Cuadrante"
        Me.CuadroDeTexto9.ValorMaximo = 0R
        Me.CuadroDeTexto9.ValorMinimo = 0R
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(141, 478)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 18)
        Me.Label16.TabIndex = 1000000078
        Me.Label16.Text = "Barrio:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CuadroDeTexto10
        '
        Me.CuadroDeTexto10.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto10.EsUnicoCampo = ""
        Me.CuadroDeTexto10.EsUnicoCampoID = ""
        Me.CuadroDeTexto10.EsUnicoID = 0
        Me.CuadroDeTexto10.EsUnicoTabla = ""
        Me.CuadroDeTexto10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto10.Location = New System.Drawing.Point(193, 474)
        Me.CuadroDeTexto10.MaxLength = 200
        Me.CuadroDeTexto10.Minimo = 0
        Me.CuadroDeTexto10.Modificado = False
        Me.CuadroDeTexto10.Name = "CuadroDeTexto10"
        Me.CuadroDeTexto10.Numerico_EsNumerico = False
        Me.CuadroDeTexto10.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto10.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto10.Obligatorio = False
        Me.CuadroDeTexto10.ParametroID = 0
        Me.CuadroDeTexto10.Size = New System.Drawing.Size(426, 26)
        Me.CuadroDeTexto10.TabIndex = 14
        Me.CuadroDeTexto10.Tag = "Barrio"
        Me.CuadroDeTexto10.ValorMaximo = 0R
        Me.CuadroDeTexto10.ValorMinimo = 0R
        '
        'CuadroDeTexto11
        '
        Me.CuadroDeTexto11.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GeneralBindingSource, "Comentarios", True))
        Me.CuadroDeTexto11.EsUnicoCampo = ""
        Me.CuadroDeTexto11.EsUnicoCampoID = ""
        Me.CuadroDeTexto11.EsUnicoID = 0
        Me.CuadroDeTexto11.EsUnicoTabla = ""
        Me.CuadroDeTexto11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuadroDeTexto11.Location = New System.Drawing.Point(193, 584)
        Me.CuadroDeTexto11.MaxLength = 200
        Me.CuadroDeTexto11.Minimo = 0
        Me.CuadroDeTexto11.Modificado = False
        Me.CuadroDeTexto11.Name = "CuadroDeTexto11"
        Me.CuadroDeTexto11.Numerico_EsNumerico = False
        Me.CuadroDeTexto11.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto11.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto11.Obligatorio = False
        Me.CuadroDeTexto11.ParametroID = 0
        Me.CuadroDeTexto11.Size = New System.Drawing.Size(91, 26)
        Me.CuadroDeTexto11.TabIndex = 18
        Me.CuadroDeTexto11.Tag = "#PersonasConsumidoras"
        Me.CuadroDeTexto11.Text = "1"
        Me.CuadroDeTexto11.ValorMaximo = 0R
        Me.CuadroDeTexto11.ValorMinimo = 0R
        '
        'frmEntClientesTelmeTor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(654, 717)
        Me.Controls.Add(Me.CuadroDeTexto11)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CuadroDeTexto10)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.CuadroDeTexto9)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.CuadroDeTexto8)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CuadroDeTexto7)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CuadroDeTexto5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CuadroDeTexto6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CuadroDeTexto4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CuadroDeTexto3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CuadroDeTexto2)
        Me.Controls.Add(Me.CuadroDeTexto1)
        Me.Controls.Add(Me.cboTipoUbicacion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(lblCodigo)
        Me.Controls.Add(Me.cboDescuento)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CILabel)
        Me.Controls.Add(Me.DireccionCuadroDeTexto)
        Me.Controls.Add(Me.chbActivo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblComentarios)
        Me.Controls.Add(Me.txtCorreo)
        Me.Controls.Add(NombreLabel)
        Me.Controls.Add(Me.NombreCuadroDeTexto)
        Me.Controls.Add(ApellidosLabel)
        Me.Controls.Add(Me.ApellidosCuadroDeTexto)
        Me.Controls.Add(Me.CelularCuadroDeTexto)
        Me.Controls.Add(SexoLabel)
        Me.Controls.Add(Me.CICuadroDeTexto)
        Me.Controls.Add(Me.ComentariosCuadroDeTexto)
        Me.Controls.Add(Me.LblProov)
        Me.KeyPreview = True
        Me.Name = "frmEntClientesTelmeTor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.LblProov, 0)
        Me.Controls.SetChildIndex(Me.ComentariosCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.CICuadroDeTexto, 0)
        Me.Controls.SetChildIndex(SexoLabel, 0)
        Me.Controls.SetChildIndex(Me.CelularCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.ApellidosCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(ApellidosLabel, 0)
        Me.Controls.SetChildIndex(Me.NombreCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(NombreLabel, 0)
        Me.Controls.SetChildIndex(Me.txtCorreo, 0)
        Me.Controls.SetChildIndex(Me.lblComentarios, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.chbActivo, 0)
        Me.Controls.SetChildIndex(Me.DireccionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.CILabel, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.cboDescuento, 0)
        Me.Controls.SetChildIndex(lblCodigo, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.cboTipoUbicacion, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto1, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto2, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto3, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto4, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto6, 0)
        Me.Controls.SetChildIndex(Me.Label12, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto5, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto7, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto8, 0)
        Me.Controls.SetChildIndex(Me.Label14, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto9, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto10, 0)
        Me.Controls.SetChildIndex(Me.Label16, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto11, 0)
        CType(Me.GeneralBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtsClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DtsClientes As ControlConsumoLib.dtsClientes
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents ApellidosCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents CelularCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents CICuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents ComentariosCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents txtCorreo As ControlConsumo.CuadroDeTexto
    Friend WithEvents lblComentarios As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chbActivo As System.Windows.Forms.CheckBox
    Friend WithEvents DireccionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents LblProov As System.Windows.Forms.Label
    Friend WithEvents CILabel As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboDescuento As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboTipoUbicacion As ControlConsumo.ComboSYBEMEX
    Friend WithEvents CuadroDeTexto1 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto2 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto3 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto4 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto5 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto6 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto7 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto8 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto9 As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CuadroDeTexto10 As ControlConsumo.CuadroDeTexto
    Friend WithEvents CuadroDeTexto11 As ControlConsumo.CuadroDeTexto

End Class
