<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalendarioVisitas
    Inherits System.Windows.Forms.Form

    'Descartar invalidaciones de formularios generado por " el Diseñador de Windows Forms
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalendarioVisitas))
        Me.ScheduleControl1 = New Syncfusion.Windows.Forms.Schedule.ScheduleControl()
        Me.butClose = New System.Windows.Forms.Button()
        Me.dgvGeneral = New System.Windows.Forms.DataGridView()
        Me.cboMeseroID = New System.Windows.Forms.ComboBox()
        Me.butNEw = New System.Windows.Forms.Button()
        Me.butMes = New System.Windows.Forms.Button()
        Me.butDia = New System.Windows.Forms.Button()
        Me.butRefresh = New System.Windows.Forms.Button()
        Me.butSemana = New System.Windows.Forms.Button()
        CType(Me.dgvGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScheduleControl1
        '
        Me.ScheduleControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ScheduleControl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.ScheduleControl1.Culture = New System.Globalization.CultureInfo("es-BO")
        Me.ScheduleControl1.DataSource = Nothing
        Me.ScheduleControl1.EnableAlerts = True
        Me.ScheduleControl1.ISO8601CalenderFormat = False
        Me.ScheduleControl1.Location = New System.Drawing.Point(-6, 27)
        Me.ScheduleControl1.Name = "ScheduleControl1"
        Me.ScheduleControl1.NavigationPanelPosition = Syncfusion.Schedule.CalendarNavigationPanelPosition.Right
        Me.ScheduleControl1.ShowRoundedCorners = True
        Me.ScheduleControl1.Size = New System.Drawing.Size(970, 612)
        Me.ScheduleControl1.TabIndex = 4
        '
        'butClose
        '
        Me.butClose.Image = My.Resources.Resources.Salir
        Me.butClose.Location = New System.Drawing.Point(525, -1)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(38, 28)
        Me.butClose.TabIndex = 17
        Me.butClose.UseVisualStyleBackColor = True
        '
        'dgvGeneral
        '
        Me.dgvGeneral.AllowUserToAddRows = False
        Me.dgvGeneral.AllowUserToDeleteRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGeneral.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvGeneral.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGeneral.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvGeneral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGeneral.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvGeneral.Location = New System.Drawing.Point(860, 5)
        Me.dgvGeneral.Name = "dgvGeneral"
        Me.dgvGeneral.ReadOnly = True
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGeneral.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvGeneral.RowHeadersWidth = 15
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.NullValue = Nothing
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGeneral.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvGeneral.RowTemplate.Height = 18
        Me.dgvGeneral.Size = New System.Drawing.Size(16, 16)
        Me.dgvGeneral.TabIndex = 18
        Me.dgvGeneral.Visible = False
        '
        'cboMeseroID
        '
        Me.cboMeseroID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMeseroID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMeseroID.FormattingEnabled = True
        Me.cboMeseroID.Location = New System.Drawing.Point(2, 2)
        Me.cboMeseroID.Name = "cboMeseroID"
        Me.cboMeseroID.Size = New System.Drawing.Size(200, 24)
        Me.cboMeseroID.TabIndex = 1000000014
        '
        'butNEw
        '
        Me.butNEw.Image = My.Resources.Resources.Insertar
        Me.butNEw.Location = New System.Drawing.Point(480, -1)
        Me.butNEw.Name = "butNEw"
        Me.butNEw.Size = New System.Drawing.Size(35, 28)
        Me.butNEw.TabIndex = 1000000016
        Me.butNEw.UseVisualStyleBackColor = True
        '
        'butMes
        '
        Me.butMes.Location = New System.Drawing.Point(664, 2)
        Me.butMes.Name = "butMes"
        Me.butMes.Size = New System.Drawing.Size(40, 23)
        Me.butMes.TabIndex = 1000000018
        Me.butMes.Text = "Mes"
        Me.butMes.UseVisualStyleBackColor = True
        '
        'butDia
        '
        Me.butDia.Location = New System.Drawing.Point(759, 2)
        Me.butDia.Name = "butDia"
        Me.butDia.Size = New System.Drawing.Size(40, 23)
        Me.butDia.TabIndex = 1000000019
        Me.butDia.Text = "Dia"
        Me.butDia.UseVisualStyleBackColor = True
        '
        'butRefresh
        '
        Me.butRefresh.Image = CType(resources.GetObject("butRefresh.Image"), System.Drawing.Image)
        Me.butRefresh.Location = New System.Drawing.Point(938, -1)
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Size = New System.Drawing.Size(35, 28)
        Me.butRefresh.TabIndex = 1000000021
        Me.butRefresh.UseVisualStyleBackColor = True
        '
        'butSemana
        '
        Me.butSemana.Location = New System.Drawing.Point(713, 2)
        Me.butSemana.Name = "butSemana"
        Me.butSemana.Size = New System.Drawing.Size(40, 23)
        Me.butSemana.TabIndex = 1000000023
        Me.butSemana.Text = "Semana"
        Me.butSemana.UseVisualStyleBackColor = True
        '
        'frmCalendarioVisitas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(976, 638)
        Me.ControlBox = False
        Me.Controls.Add(Me.butSemana)
        Me.Controls.Add(Me.butRefresh)
        Me.Controls.Add(Me.butDia)
        Me.Controls.Add(Me.butMes)
        Me.Controls.Add(Me.butNEw)
        Me.Controls.Add(Me.cboMeseroID)
        Me.Controls.Add(Me.dgvGeneral)
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.ScheduleControl1)
        Me.Name = "frmCalendarioVisitas"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calendario"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgvGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ScheduleControl1 As Syncfusion.Windows.Forms.Schedule.ScheduleControl
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents dgvGeneral As System.Windows.Forms.DataGridView
    Friend WithEvents cboMeseroID As System.Windows.Forms.ComboBox
    Friend WithEvents butNEw As System.Windows.Forms.Button
    Friend WithEvents butMes As System.Windows.Forms.Button
    Friend WithEvents butDia As System.Windows.Forms.Button
    Friend WithEvents butRefresh As System.Windows.Forms.Button
    Friend WithEvents butSemana As System.Windows.Forms.Button
End Class
