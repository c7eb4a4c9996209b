' Lays out the main menu window as a Syncfusion MetroForm that opens maximized and centered.
' InitializeComponent puts large image buttons in a group box and small buttons anchored to the
' bottom corners. It also adds red alert labels for minimum stock and scheduled payments, which
' start hidden. Layout is suspended while the controls are configured and resumed once at the end.
Imports Syncfusion.Windows.Forms.Tools
Imports ControlConsumoLib.Controllers
Imports ControlConsumoLib.Classes
Imports ControlConsumoLib


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits Syncfusion.Windows.Forms.MetroForm

    Private ReadOnly ctlConf As New ControlConsumoLib.ctlConfiguraciones()

    Dim _MeseroID As Int32 = 0
    Dim _TipoUsuarioID As Int32 = 0
    ''' <summary>
    ''' System.Threading.Timer callbacks run on a thread-pool thread, so any form control touched
    ''' from them must be marshalled back with Invoke.
    ''' </summary>
    Private timerQR2 As System.Threading.Timer
    Private PrimerTickQr As Boolean = True
    Private versionUnregister As Boolean = False
    Public gCobrosQRincluirDelivery As Boolean = False
    Public gCobrosPagaTodoincluirDelivery As Boolean = False

    Private myFormSplash As Form
    Private pedidoId As Integer = 22

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, where managed components
            ' must not be touched.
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StockMinimoLabel = New System.Windows.Forms.Label()
        Me.LblVentas = New System.Windows.Forms.Label()
        Me.LblClientes = New System.Windows.Forms.Label()
        Me.LblAmin = New System.Windows.Forms.Label()
        Me.LblSalir = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.butRestoMenu = New System.Windows.Forms.Button()
        Me.butAdmin = New System.Windows.Forms.Button()
        Me.butClientes = New System.Windows.Forms.Button()
        Me.butSalir = New System.Windows.Forms.Button()
        Me.butVentas = New System.Windows.Forms.Button()
        Me.butLayout = New System.Windows.Forms.Button()
        Me.butKaraoke = New System.Windows.Forms.Button()
        Me.pbwelravio = New System.Windows.Forms.PictureBox()
        Me.pbMain = New System.Windows.Forms.PictureBox()
        Me.ButImpresos = New System.Windows.Forms.Button()
        Me.butPensionados = New System.Windows.Forms.Button()
        Me.butKDS = New System.Windows.Forms.Button()
        Me.butTest = New System.Windows.Forms.Button()
        Me.lblPagosProgramados = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbwelravio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'StockMinimoLabel
        '
        Me.StockMinimoLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StockMinimoLabel.AutoSize = True
        Me.StockMinimoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StockMinimoLabel.ForeColor = System.Drawing.Color.Red
        Me.StockMinimoLabel.Location = New System.Drawing.Point(880, 453)
        Me.StockMinimoLabel.Name = "StockMinimoLabel"
        Me.StockMinimoLabel.Size = New System.Drawing.Size(116, 20)
        Me.StockMinimoLabel.TabIndex = 8
        Me.StockMinimoLabel.Text = "Stock Minimo"
        Me.StockMinimoLabel.Visible = False
        '
        'LblVentas
        '
        Me.LblVentas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVentas.ForeColor = System.Drawing.Color.Indigo
        Me.LblVentas.Location = New System.Drawing.Point(321, 138)
        Me.LblVentas.Name = "LblVentas"
        Me.LblVentas.Size = New System.Drawing.Size(130, 21)
        Me.LblVentas.TabIndex = 165
        Me.LblVentas.Text = "VENTAS"
        Me.LblVentas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblVentas.Visible = False
        '
        'LblClientes
        '
        Me.LblClientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblClientes.ForeColor = System.Drawing.Color.Indigo
        Me.LblClientes.Location = New System.Drawing.Point(468, 137)
        Me.LblClientes.Name = "LblClientes"
        Me.LblClientes.Size = New System.Drawing.Size(130, 21)
        Me.LblClientes.TabIndex = 166
        Me.LblClientes.Text = "CLIENTES"
        Me.LblClientes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblClientes.Visible = False
        '
        'LblAmin
        '
        Me.LblAmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAmin.ForeColor = System.Drawing.Color.Indigo
        Me.LblAmin.Location = New System.Drawing.Point(616, 137)
        Me.LblAmin.Name = "LblAmin"
        Me.LblAmin.Size = New System.Drawing.Size(130, 21)
        Me.LblAmin.TabIndex = 167
        Me.LblAmin.Text = "ADMIN"
        Me.LblAmin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblAmin.Visible = False
        '
        'LblSalir
        '
        Me.LblSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSalir.ForeColor = System.Drawing.Color.Indigo
        Me.LblSalir.Location = New System.Drawing.Point(763, 136)
        Me.LblSalir.Name = "LblSalir"
        Me.LblSalir.Size = New System.Drawing.Size(128, 21)
        Me.LblSalir.TabIndex = 168
        Me.LblSalir.Text = "SALIR"
        Me.LblSalir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblSalir.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.butRestoMenu)
        Me.GroupBox1.Controls.Add(Me.LblSalir)
        Me.GroupBox1.Controls.Add(Me.LblAmin)
        Me.GroupBox1.Controls.Add(Me.butAdmin)
        Me.GroupBox1.Controls.Add(Me.LblClientes)
        Me.GroupBox1.Controls.Add(Me.butClientes)
        Me.GroupBox1.Controls.Add(Me.LblVentas)
        Me.GroupBox1.Controls.Add(Me.butSalir)
        Me.GroupBox1.Controls.Add(Me.butVentas)
        Me.GroupBox1.Controls.Add(Me.butLayout)
        Me.GroupBox1.Controls.Add(Me.butKaraoke)
        Me.GroupBox1.Location = New System.Drawing.Point(29, 273)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(909, 176)
        Me.GroupBox1.TabIndex = 169
        Me.GroupBox1.TabStop = False
        '
        'butRestoMenu
        '
        Me.butRestoMenu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butRestoMenu.Enabled = False
        Me.butRestoMenu.Image = My.Resources.Resources.Restomenu_Icon
        Me.butRestoMenu.Location = New System.Drawing.Point(171, 18)
        Me.butRestoMenu.Name = "butRestoMenu"
        Me.butRestoMenu.Size = New System.Drawing.Size(139, 146)
        Me.butRestoMenu.TabIndex = 169
        Me.butRestoMenu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butRestoMenu.UseVisualStyleBackColor = False
        '
        'butAdmin
        '
        Me.butAdmin.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butAdmin.Image = My.Resources.Resources.Admin
        Me.butAdmin.Location = New System.Drawing.Point(613, 17)
        Me.butAdmin.Name = "butAdmin"
        Me.butAdmin.Size = New System.Drawing.Size(135, 146)
        Me.butAdmin.TabIndex = 3
        Me.butAdmin.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butAdmin.UseVisualStyleBackColor = False
        '
        'butClientes
        '
        Me.butClientes.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butClientes.Image = My.Resources.Resources.Clientes
        Me.butClientes.Location = New System.Drawing.Point(466, 17)
        Me.butClientes.Name = "butClientes"
        Me.butClientes.Size = New System.Drawing.Size(135, 146)
        Me.butClientes.TabIndex = 2
        Me.butClientes.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butClientes.UseVisualStyleBackColor = False
        '
        'butSalir
        '
        Me.butSalir.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butSalir.Image = My.Resources.Resources.Salir1
        Me.butSalir.Location = New System.Drawing.Point(760, 16)
        Me.butSalir.Name = "butSalir"
        Me.butSalir.Size = New System.Drawing.Size(133, 146)
        Me.butSalir.TabIndex = 4
        Me.butSalir.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butSalir.UseVisualStyleBackColor = False
        '
        'butVentas
        '
        Me.butVentas.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butVentas.Image = My.Resources.Resources.Mesas
        Me.butVentas.Location = New System.Drawing.Point(319, 18)
        Me.butVentas.Name = "butVentas"
        Me.butVentas.Size = New System.Drawing.Size(135, 146)
        Me.butVentas.TabIndex = 1
        Me.butVentas.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butVentas.UseVisualStyleBackColor = False
        '
        'butLayout
        '
        Me.butLayout.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butLayout.Image = My.Resources.Resources.pos_feat_table_300x300
        Me.butLayout.Location = New System.Drawing.Point(30, 19)
        Me.butLayout.Name = "butLayout"
        Me.butLayout.Size = New System.Drawing.Size(135, 144)
        Me.butLayout.TabIndex = 6
        Me.butLayout.Text = "Layout"
        Me.butLayout.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butLayout.UseVisualStyleBackColor = False
        '
        'butKaraoke
        '
        Me.butKaraoke.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.butKaraoke.Image = CType(resources.GetObject("butKaraoke.Image"), System.Drawing.Image)
        Me.butKaraoke.Location = New System.Drawing.Point(30, 18)
        Me.butKaraoke.Name = "butKaraoke"
        Me.butKaraoke.Size = New System.Drawing.Size(135, 146)
        Me.butKaraoke.TabIndex = 5
        Me.butKaraoke.Text = "Karaoke"
        Me.butKaraoke.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butKaraoke.UseVisualStyleBackColor = False
        '
        'pbwelravio
        '
        Me.pbwelravio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbwelravio.BackgroundImage = My.Resources.Resources.Welravio
        Me.pbwelravio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbwelravio.Location = New System.Drawing.Point(338, 494)
        Me.pbwelravio.Name = "pbwelravio"
        Me.pbwelravio.Size = New System.Drawing.Size(341, 233)
        Me.pbwelravio.TabIndex = 156
        Me.pbwelravio.TabStop = False
        '
        'pbMain
        '
        Me.pbMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMain.BackgroundImage = My.Resources.Resources.Logo_Transparente
        Me.pbMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbMain.Location = New System.Drawing.Point(159, 12)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(702, 244)
        Me.pbMain.TabIndex = 5
        Me.pbMain.TabStop = False
        '
        'ButImpresos
        '
        Me.ButImpresos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButImpresos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ButImpresos.Location = New System.Drawing.Point(2, 617)
        Me.ButImpresos.Name = "ButImpresos"
        Me.ButImpresos.Size = New System.Drawing.Size(114, 32)
        Me.ButImpresos.TabIndex = 1000000027
        Me.ButImpresos.Text = "&Entregas"
        Me.ButImpresos.UseVisualStyleBackColor = True
        '
        'butPensionados
        '
        Me.butPensionados.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butPensionados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPensionados.Location = New System.Drawing.Point(2, 655)
        Me.butPensionados.Name = "butPensionados"
        Me.butPensionados.Size = New System.Drawing.Size(114, 34)
        Me.butPensionados.TabIndex = 1000000028
        Me.butPensionados.Text = "Pensionados"
        Me.butPensionados.UseVisualStyleBackColor = True
        Me.butPensionados.Visible = False
        '
        'butKDS
        '
        Me.butKDS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butKDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butKDS.Location = New System.Drawing.Point(2, 694)
        Me.butKDS.Name = "butKDS"
        Me.butKDS.Size = New System.Drawing.Size(114, 34)
        Me.butKDS.TabIndex = 1000000029
        Me.butKDS.Text = "Kitchen Display"
        Me.butKDS.UseVisualStyleBackColor = True
        Me.butKDS.Visible = False
        '
        'butTest
        '
        Me.butTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTest.Location = New System.Drawing.Point(935, 693)
        Me.butTest.Name = "butTest"
        Me.butTest.Size = New System.Drawing.Size(73, 34)
        Me.butTest.TabIndex = 1000000030
        Me.butTest.Text = "Tests"
        Me.butTest.UseVisualStyleBackColor = True
        '
        'lblPagosProgramados
        '
        Me.lblPagosProgramados.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPagosProgramados.AutoSize = True
        Me.lblPagosProgramados.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagosProgramados.ForeColor = System.Drawing.Color.Red
        Me.lblPagosProgramados.Location = New System.Drawing.Point(828, 474)
        Me.lblPagosProgramados.Name = "lblPagosProgramados"
        Me.lblPagosProgramados.Size = New System.Drawing.Size(170, 20)
        Me.lblPagosProgramados.TabIndex = 1000000031
        Me.lblPagosProgramados.Text = "Pagos Programados"
        Me.lblPagosProgramados.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BorderThickness = 3
        Me.CaptionBarColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.CaptionFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionForeColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.lblPagosProgramados)
        Me.Controls.Add(Me.butTest)
        Me.Controls.Add(Me.butKDS)
        Me.Controls.Add(Me.butPensionados)
        Me.Controls.Add(Me.ButImpresos)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pbwelravio)
        Me.Controls.Add(Me.StockMinimoLabel)
        Me.Controls.Add(Me.pbMain)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.pbwelravio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butAdmin As Button
    Friend WithEvents butClientes As Button
    Friend WithEvents butSalir As Button
    Friend WithEvents pbMain As PictureBox
    Friend WithEvents butVentas As Button
    Friend WithEvents butKaraoke As Button
    Friend WithEvents butLayout As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents StockMinimoLabel As Label
    Friend WithEvents pbwelravio As PictureBox
    Friend WithEvents LblVentas As Label
    Friend WithEvents LblClientes As Label
    Friend WithEvents LblAmin As Label
    Friend WithEvents LblSalir As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents butRestoMenu As Button
    Friend WithEvents ButImpresos As Button
    Friend WithEvents butPensionados As Button
    Friend WithEvents butKDS As Button
    Friend WithEvents butTest As Button
    Friend WithEvents lblPagosProgramados As Label
End Class
