<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForeCasting
    Inherits System.Windows.Forms.Form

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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtResults = New System.Windows.Forms.TextBox()
        Me.txtPython = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butFindlocation = New System.Windows.Forms.Button()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(151, 56)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 33)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "CALCULAR"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtResults
        '
        Me.txtResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResults.Location = New System.Drawing.Point(12, 111)
        Me.txtResults.Multiline = True
        Me.txtResults.Name = "txtResults"
        Me.txtResults.Size = New System.Drawing.Size(353, 327)
        Me.txtResults.TabIndex = 2
        '
        'txtPython
        '
        Me.txtPython.Location = New System.Drawing.Point(65, 23)
        Me.txtPython.Name = "txtPython"
        Me.txtPython.Size = New System.Drawing.Size(199, 20)
        Me.txtPython.TabIndex = 3
        Me.txtPython.Text = "C:\anaconda3\python.exe"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Python"
        '
        'butFindlocation
        '
        Me.butFindlocation.Location = New System.Drawing.Point(270, 21)
        Me.butFindlocation.Name = "butFindlocation"
        Me.butFindlocation.Size = New System.Drawing.Size(28, 23)
        Me.butFindlocation.TabIndex = 5
        Me.butFindlocation.Text = "..."
        Me.butFindlocation.UseVisualStyleBackColor = True
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeDate.Location = New System.Drawing.Point(65, 62)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(80, 20)
        Me.dtpDesdeDate.TabIndex = 44
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "Hasta"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(290, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 33)
        Me.Button1.TabIndex = 46
        Me.Button1.Text = "Reporte"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmForeCasting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 450)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.butFindlocation)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPython)
        Me.Controls.Add(Me.txtResults)
        Me.Controls.Add(Me.Button2)
        Me.Name = "frmForeCasting"
        Me.Text = "ForeCasting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button2 As Button
    Friend WithEvents txtResults As TextBox
    Friend WithEvents txtPython As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents butFindlocation As Button
    Friend WithEvents dtpDesdeDate As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
End Class
