<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreImpresos_NT
    Inherits FrmAHeredarEnt2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreImpresos_NT))
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.dgvClientes = New System.Windows.Forms.DataGridView()
        Me.CuadroDeTexto1 = New CuadroDeTexto()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butTodo = New System.Windows.Forms.Button()
        Me.butNada = New System.Windows.Forms.Button()
        Me.cboRepartidores = New ComboSYBEMEX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butImprimirCuenta = New System.Windows.Forms.Button()
        CType(Me.dgvClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(91, 55)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(134, 22)
        Me.DateTimePicker1.TabIndex = 1000000004
        '
        'dgvClientes
        '
        Me.dgvClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvClientes.Location = New System.Drawing.Point(5, 118)
        Me.dgvClientes.Name = "dgvClientes"
        Me.dgvClientes.Size = New System.Drawing.Size(1011, 377)
        Me.dgvClientes.TabIndex = 1000000005
        '
        'CuadroDeTexto1
        '
        Me.CuadroDeTexto1.EsUnicoCampo = ""
        Me.CuadroDeTexto1.EsUnicoCampoID = ""
        Me.CuadroDeTexto1.EsUnicoID = 0
        Me.CuadroDeTexto1.EsUnicoTabla = ""
        Me.CuadroDeTexto1.Location = New System.Drawing.Point(12, 92)
        Me.CuadroDeTexto1.Minimo = 0
        Me.CuadroDeTexto1.Modificado = False
        Me.CuadroDeTexto1.Name = "CuadroDeTexto1"
        Me.CuadroDeTexto1.Numerico_EsNumerico = False
        Me.CuadroDeTexto1.Numerico_NumeroDecimales = 0
        Me.CuadroDeTexto1.Numerico_SeparadorMiles = False
        Me.CuadroDeTexto1.Obligatorio = False
        Me.CuadroDeTexto1.ParametroID = 0
        Me.CuadroDeTexto1.Size = New System.Drawing.Size(133, 20)
        Me.CuadroDeTexto1.TabIndex = 1000000038
        Me.CuadroDeTexto1.ValorMaximo = 0.0R
        Me.CuadroDeTexto1.ValorMinimo = 0.0R
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(31, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 1000000039
        Me.Label2.Text = "Fecha:"
        '
        'butTodo
        '
        Me.butTodo.Location = New System.Drawing.Point(407, 92)
        Me.butTodo.Name = "butTodo"
        Me.butTodo.Size = New System.Drawing.Size(47, 23)
        Me.butTodo.TabIndex = 1000000040
        Me.butTodo.Text = "Todo"
        Me.butTodo.UseVisualStyleBackColor = True
        '
        'butNada
        '
        Me.butNada.Location = New System.Drawing.Point(460, 92)
        Me.butNada.Name = "butNada"
        Me.butNada.Size = New System.Drawing.Size(47, 23)
        Me.butNada.TabIndex = 1000000041
        Me.butNada.Text = "Nada"
        Me.butNada.UseVisualStyleBackColor = True
        '
        'cboRepartidores
        '
        Me.cboRepartidores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRepartidores.FormattingEnabled = True
        Me.cboRepartidores.Location = New System.Drawing.Point(371, 53)
        Me.cboRepartidores.Name = "cboRepartidores"
        Me.cboRepartidores.Size = New System.Drawing.Size(192, 24)
        Me.cboRepartidores.TabIndex = 1000000042
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(293, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 1000000043
        Me.Label1.Text = "Repartidor:"
        '
        'butImprimirCuenta
        '
        Me.butImprimirCuenta.BackgroundImage = CType(resources.GetObject("butImprimirCuenta.BackgroundImage"), System.Drawing.Image)
        Me.butImprimirCuenta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butImprimirCuenta.Location = New System.Drawing.Point(90, 3)
        Me.butImprimirCuenta.Name = "butImprimirCuenta"
        Me.butImprimirCuenta.Size = New System.Drawing.Size(41, 36)
        Me.butImprimirCuenta.TabIndex = 1000000044
        Me.butImprimirCuenta.UseVisualStyleBackColor = True
        '
        'frmPreImpresos_NT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1019, 499)
        Me.Controls.Add(Me.butImprimirCuenta)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboRepartidores)
        Me.Controls.Add(Me.butNada)
        Me.Controls.Add(Me.butTodo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CuadroDeTexto1)
        Me.Controls.Add(Me.dgvClientes)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.KeyPreview = True
        Me.Name = "frmPreImpresos_NT"
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.DateTimePicker1, 0)
        Me.Controls.SetChildIndex(Me.dgvClientes, 0)
        Me.Controls.SetChildIndex(Me.CuadroDeTexto1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.butTodo, 0)
        Me.Controls.SetChildIndex(Me.butNada, 0)
        Me.Controls.SetChildIndex(Me.cboRepartidores, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.butImprimirCuenta, 0)
        CType(Me.dgvClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgvClientes As System.Windows.Forms.DataGridView
    Friend WithEvents CuadroDeTexto1 As CuadroDeTexto
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents butTodo As System.Windows.Forms.Button
    Friend WithEvents butNada As System.Windows.Forms.Button
    Friend WithEvents cboRepartidores As ComboSYBEMEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butImprimirCuenta As System.Windows.Forms.Button
End Class
