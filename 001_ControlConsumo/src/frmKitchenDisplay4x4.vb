' Declares a kitchen display form that lays out sixteen order slots in a four-by-four grid of
' nested split containers. Each slot pairs a fixed-width group of labels and a button with a
' read-only text area. Two timers and a right-click menu are created with the form, and a total
' label sits in the bottom-right corner over the grid.
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmKitchenDisplay4x4
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' In each slot, the lblHora, lblMesero and lblMesa labels and the butOrden button stack inside
    ''' a GroupBox 105 pixels wide, docked left. The read-only TextBox fills the rest of the panel.
    ''' Slot n lands in row (n-1)\4 and column (n-1) Mod 4, counted from zero, so slot 10 is the
    ''' third row, second column.
    ''' </summary>
    Friend WithEvents lblMesero10 As System.Windows.Forms.Label
    Friend WithEvents lblMesa10 As System.Windows.Forms.Label
    Friend WithEvents butOrden10 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents TextBox10 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora11 As System.Windows.Forms.Label
    Friend WithEvents lblMesero11 As System.Windows.Forms.Label
    Friend WithEvents lblMesa11 As System.Windows.Forms.Label
    Friend WithEvents butOrden11 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents TextBox11 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora12 As System.Windows.Forms.Label
    Friend WithEvents lblMesero12 As System.Windows.Forms.Label
    Friend WithEvents lblMesa12 As System.Windows.Forms.Label
    Friend WithEvents butOrden12 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents TextBox12 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora13 As System.Windows.Forms.Label
    Friend WithEvents lblMesero13 As System.Windows.Forms.Label
    Friend WithEvents lblMesa13 As System.Windows.Forms.Label
    Friend WithEvents butOrden13 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents TextBox13 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora14 As System.Windows.Forms.Label
    Friend WithEvents lblMesero14 As System.Windows.Forms.Label
    Friend WithEvents lblMesa14 As System.Windows.Forms.Label
    Friend WithEvents butOrden14 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents TextBox14 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora15 As System.Windows.Forms.Label
    Friend WithEvents lblMesero15 As System.Windows.Forms.Label
    Friend WithEvents lblMesa15 As System.Windows.Forms.Label
    Friend WithEvents butOrden15 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents TextBox15 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHora16 As System.Windows.Forms.Label
    Friend WithEvents lblMesero16 As System.Windows.Forms.Label
    Friend WithEvents lblMesa16 As System.Windows.Forms.Label
    Friend WithEvents butOrden16 As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents TextBox16 As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Both timers start as soon as the form is built. Timer1 fires every 15000 ms and TimerReloj
    ''' every 1000 ms.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TimerReloj As System.Windows.Forms.Timer
    ''' <summary>
    ''' Assigned as the form's own ContextMenuStrip, so right-clicking the form shows its single
    ''' butfont item.
    ''' </summary>
    Friend WithEvents MenuSettings As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents butfont As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Placed at (981, 740) from the 1024x768 design size and anchored bottom-right, so it stays in
    ''' the corner when maximized. It is added before SplitContainer9, which puts it in front of the
    ''' grid.
    ''' </summary>
    Friend WithEvents lblTotal As System.Windows.Forms.Label

    Public _Modo3x3 As Boolean
    Private ColaKDS() As KDS

    ''' <summary>
    ''' WS_VSCROLL and WS_HSCROLL are bit flags that can be tested against the style value
    ''' GetWindowLong returns for index GWL_STYLE.
    ''' </summary>
    Public Const GWL_STYLE As Integer = -16
    Public Const WS_VSCROLL As Integer = &H200000
    Public Const WS_HSCROLL As Integer = &H100000

    Private dtConfi As System.Data.DataTable
    Private driver As IWebDriver
    Private DriverService As ChromeDriverService
    Private clsSendWhat As clsSendWhatsapp

    Private _PedidoCant As Integer

    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer) As Integer
    Public Declare Function GetSystemMetrics Lib "user32.dll" (ByVal nIndex As Integer) As Integer

    ' Sixteen order slots, four rows of four: each row splits into its first slot and the rest, and
    ' so on; the fourth column of rows 1-3 sits in SplitContainer3/5/7 and row 4 in
    ' SplitContainer9.Panel2, which OcultarUltimaFilaColumna collapses for the 3x3 view.
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        GroupBox1 = New GroupBox : lblHora1 = New Label : lblMesero1 = New Label : lblMesa1 = New Label : butOrden1 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox1 = New RichTextBox
        GroupBox2 = New GroupBox : lblHora2 = New Label : lblMesero2 = New Label : lblMesa2 = New Label : butOrden2 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox2 = New RichTextBox
        GroupBox3 = New GroupBox : lblHora3 = New Label : lblMesero3 = New Label : lblMesa3 = New Label : butOrden3 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox3 = New RichTextBox
        GroupBox4 = New GroupBox : lblHora4 = New Label : lblMesero4 = New Label : lblMesa4 = New Label : butOrden4 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox4 = New RichTextBox
        GroupBox5 = New GroupBox : lblHora5 = New Label : lblMesero5 = New Label : lblMesa5 = New Label : butOrden5 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox5 = New RichTextBox
        GroupBox6 = New GroupBox : lblHora6 = New Label : lblMesero6 = New Label : lblMesa6 = New Label : butOrden6 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox6 = New RichTextBox
        GroupBox7 = New GroupBox : lblHora7 = New Label : lblMesero7 = New Label : lblMesa7 = New Label : butOrden7 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox7 = New RichTextBox
        GroupBox8 = New GroupBox : lblHora8 = New Label : lblMesero8 = New Label : lblMesa8 = New Label : butOrden8 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox8 = New RichTextBox
        GroupBox9 = New GroupBox : lblHora9 = New Label : lblMesero9 = New Label : lblMesa9 = New Label : butOrden9 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox9 = New RichTextBox
        GroupBox10 = New GroupBox : lblHora10 = New Label : lblMesero10 = New Label : lblMesa10 = New Label : butOrden10 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox10 = New RichTextBox
        GroupBox11 = New GroupBox : lblHora11 = New Label : lblMesero11 = New Label : lblMesa11 = New Label : butOrden11 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox11 = New RichTextBox
        GroupBox12 = New GroupBox : lblHora12 = New Label : lblMesero12 = New Label : lblMesa12 = New Label : butOrden12 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox12 = New RichTextBox
        GroupBox13 = New GroupBox : lblHora13 = New Label : lblMesero13 = New Label : lblMesa13 = New Label : butOrden13 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox13 = New RichTextBox
        GroupBox14 = New GroupBox : lblHora14 = New Label : lblMesero14 = New Label : lblMesa14 = New Label : butOrden14 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox14 = New RichTextBox
        GroupBox15 = New GroupBox : lblHora15 = New Label : lblMesero15 = New Label : lblMesa15 = New Label : butOrden15 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox15 = New RichTextBox
        GroupBox16 = New GroupBox : lblHora16 = New Label : lblMesero16 = New Label : lblMesa16 = New Label : butOrden16 = New Syncfusion.Windows.Forms.ButtonAdv : TextBox16 = New RichTextBox
        SplitContainer1 = New SplitContainer : SplitContainer2 = New SplitContainer : SplitContainer3 = New SplitContainer : SplitContainer4 = New SplitContainer
        SplitContainer5 = New SplitContainer : SplitContainer6 = New SplitContainer : SplitContainer7 = New SplitContainer : SplitContainer8 = New SplitContainer
        SplitContainer9 = New SplitContainer : SplitContainer10 = New SplitContainer : SplitContainer11 = New SplitContainer
        SplitContainerRow1 = New SplitContainer : SplitContainerRow2 = New SplitContainer : SplitContainerRow3 = New SplitContainer : SplitContainerRow4 = New SplitContainer
        Timer1 = New Timer(components) With {.Interval = 15000, .Enabled = True}
        TimerReloj = New Timer(components) With {.Interval = 1000, .Enabled = True}
        butfont = New ToolStripMenuItem With {.Name = "butfont", .Text = "Font detalle"}
        MenuSettings = New ContextMenuStrip(components) With {.ShowImageMargin = False}
        MenuSettings.Items.Add(butfont)
        lblTotal = New Label With {.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .BackColor = Color.DodgerBlue, .Font = New Font("Microsoft Sans Serif", 15.75!, FontStyle.Bold),
                                   .Size = New Size(43, 28), .Text = "XX", .TextAlign = ContentAlignment.TopCenter}

        Dim grupos() As GroupBox = {GroupBox1, GroupBox2, GroupBox3, GroupBox4, GroupBox5, GroupBox6, GroupBox7, GroupBox8, GroupBox9, GroupBox10, GroupBox11, GroupBox12, GroupBox13, GroupBox14, GroupBox15, GroupBox16}
        Dim horas() As Label = {lblHora1, lblHora2, lblHora3, lblHora4, lblHora5, lblHora6, lblHora7, lblHora8, lblHora9, lblHora10, lblHora11, lblHora12, lblHora13, lblHora14, lblHora15, lblHora16}
        Dim meseros() As Label = {lblMesero1, lblMesero2, lblMesero3, lblMesero4, lblMesero5, lblMesero6, lblMesero7, lblMesero8, lblMesero9, lblMesero10, lblMesero11, lblMesero12, lblMesero13, lblMesero14, lblMesero15, lblMesero16}
        Dim mesas() As Label = {lblMesa1, lblMesa2, lblMesa3, lblMesa4, lblMesa5, lblMesa6, lblMesa7, lblMesa8, lblMesa9, lblMesa10, lblMesa11, lblMesa12, lblMesa13, lblMesa14, lblMesa15, lblMesa16}
        Dim ordenes() As Syncfusion.Windows.Forms.ButtonAdv = {butOrden1, butOrden2, butOrden3, butOrden4, butOrden5, butOrden6, butOrden7, butOrden8, butOrden9, butOrden10, butOrden11, butOrden12, butOrden13, butOrden14, butOrden15, butOrden16}
        Dim textos() As RichTextBox = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TextBox13, TextBox14, TextBox15, TextBox16}
        Dim paneles(15) As Control
        Dim filas() As SplitContainer = {SplitContainerRow1, SplitContainerRow2, SplitContainerRow3, SplitContainerRow4}
        Dim medios() As SplitContainer = {SplitContainer2, SplitContainer4, SplitContainer6, SplitContainer8}
        Dim finales() As SplitContainer = {SplitContainer3, SplitContainer5, SplitContainer7, SplitContainer1}
        For f As Integer = 0 To 3
            filas(f).Panel2.Controls.Add(medios(f))
            medios(f).Panel2.Controls.Add(finales(f))
            paneles(f * 4) = filas(f).Panel1 : paneles(f * 4 + 1) = medios(f).Panel1
            paneles(f * 4 + 2) = finales(f).Panel1 : paneles(f * 4 + 3) = finales(f).Panel2
        Next
        For i As Integer = 0 To 15
            Dim k As String = (i + 1).ToString
            textos(i).Name = "TextBox" & k : textos(i).Dock = DockStyle.Fill : textos(i).ReadOnly = True : textos(i).DetectUrls = False
            textos(i).ScrollBars = RichTextBoxScrollBars.Vertical : textos(i).Font = New Font("Microsoft Sans Serif", 12.75!)
            ordenes(i).Name = "butOrden" & k : ordenes(i).Dock = DockStyle.Top : ordenes(i).Height = 35 : ordenes(i).Text = "123"
            ordenes(i).Font = New Font("Microsoft Sans Serif", 15.75!, FontStyle.Bold)
            For Each l As Label In {mesas(i), meseros(i), horas(i)}
                l.Dock = DockStyle.Top : l.Height = 25
            Next
            mesas(i).Name = "lblMesa" & k : meseros(i).Name = "lblMesero" & k : horas(i).Name = "lblHora" & k
            grupos(i).Name = "GroupBox" & k : grupos(i).Dock = DockStyle.Left : grupos(i).Width = 105 : grupos(i).BackColor = Color.LightSkyBlue
            grupos(i).Controls.AddRange(New Control() {horas(i), meseros(i), mesas(i), ordenes(i)})
            paneles(i).Controls.Add(textos(i))
            paneles(i).Controls.Add(grupos(i))
        Next
        SplitContainer11.Orientation = Orientation.Horizontal
        SplitContainer11.Panel1.Controls.Add(SplitContainerRow2) : SplitContainer11.Panel2.Controls.Add(SplitContainerRow3)
        SplitContainer10.Orientation = Orientation.Horizontal
        SplitContainer10.Panel1.Controls.Add(SplitContainerRow1) : SplitContainer10.Panel2.Controls.Add(SplitContainer11)
        SplitContainer9.Orientation = Orientation.Horizontal
        SplitContainer9.Panel1.Controls.Add(SplitContainer10) : SplitContainer9.Panel2.Controls.Add(SplitContainerRow4)
        For Each sc As SplitContainer In {SplitContainer1, SplitContainer2, SplitContainer3, SplitContainer4, SplitContainer5, SplitContainer6, SplitContainer7, SplitContainer8,
                                         SplitContainer9, SplitContainer10, SplitContainer11, SplitContainerRow1, SplitContainerRow2, SplitContainerRow3, SplitContainerRow4}
            sc.Dock = DockStyle.Fill
        Next

        ClientSize = New Size(1024, 768)
        lblTotal.Location = New Point(ClientSize.Width - lblTotal.Width, ClientSize.Height - lblTotal.Height)
        Controls.Add(lblTotal)
        Controls.Add(SplitContainer9)
        ContextMenuStrip = MenuSettings
        Name = "frmKitchenDisplay"
        Text = "WELRAVIO - Kitchen Display"
        WindowState = FormWindowState.Maximized
    End Sub
End Class
