Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmKitchenDisplay4x4
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    ''' Windows Forms timers raise Tick on the UI thread. Their handlers can update the labels
    ''' directly, but a slow handler freezes the whole screen.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TimerReloj As System.Windows.Forms.Timer
    Friend WithEvents MenuSettings As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents butfont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTotal As System.Windows.Forms.Label

    ''' <summary>
    ''' This defaults to False, so the 4x4 layout applies unless a caller sets it.
    ''' </summary>
    Public _Modo3x3 As Boolean
    ''' <summary>
    ''' This is declared without bounds, so it is Nothing until it is allocated. Indexing it before
    ''' then throws.
    ''' </summary>
    Private ColaKDS() As KDS

    ''' <summary>
    ''' GetWindowLong with this index returns the window's style flags. WS_VSCROLL and WS_HSCROLL
    ''' are single bits of that value, so a scroll bar is shown when (style And flag) &lt;&gt; 0.
    ''' </summary>
    Public Const GWL_STYLE As Integer = -16
    Public Const WS_VSCROLL As Integer = &H200000
    Public Const WS_HSCROLL As Integer = &H100000

    ''' <summary>
    ''' This is Nothing until it is loaded, so reading rows before then throws.
    ''' </summary>
    Private dtConfi As System.Data.DataTable
    ''' <summary>
    ''' Both stay Nothing until a browser session is started. The service runs a separate
    ''' chromedriver process, which keeps running until the driver is quit or the service is
    ''' disposed, even after the form closes.
    ''' </summary>
    Private driver As IWebDriver
    Private DriverService As ChromeDriverService
    Private clsSendWhat As clsSendWhatsapp

    ''' <summary>
    ''' This starts at 0 when the form is created.
    ''' </summary>
    Private _PedidoCant As Integer

    ''' <summary>
    ''' The ANSI entry point returns a 32-bit Integer. That is wide enough for the style flags, but
    ''' not for values that hold pointers on 64-bit Windows.
    ''' </summary>
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' Returns the system measure chosen by nIndex, such as the width of a scroll bar, in pixels.
    ''' </summary>
    Public Declare Function GetSystemMetrics Lib "user32.dll" (ByVal nIndex As Integer) As Integer

End Class
