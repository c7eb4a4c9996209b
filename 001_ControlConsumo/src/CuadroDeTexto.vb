' Extends a WinForms TextBox with two input modes chosen by Numerico_EsNumerico, with per-field
' validation rules set as designer properties. In numeric mode, key presses are filtered to
' digits, comma and a leading minus, and the text is reformatted with the es-BO number format when
' focus leaves or when the text is changed from code while the box is unfocused. In text mode,
' brackets and braces are blocked and quote marks become backticks. The band flag ties focus
' handling to OnTextChanged so nothing is reformatted while the user is typing. OnValidating runs
' the required, length, uniqueness and range checks and cancels focus loss if any fail.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Globalization
Public Class CuadroDeTexto
    Inherits System.Windows.Forms.TextBox

    ''' <summary>
    ''' In both modes Enter is turned into a Tab keystroke, and any other accepted key sets
    ''' Local_Modificado, which marks a change made by the user.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Local_Numerico Then
            Dim iAsc As Integer
            iAsc = Asc(e.KeyChar)


            ' Ctrl+V arrives as character 22 and reaches this empty branch, so pasted text is not
            ' filtered here. OnLostFocus later normalises it.
            If iAsc = 22 And Control.ModifierKeys = Keys.Control Then
                Dim ds As Integer = 0
            Else
                If e.KeyChar = ControlChars.Cr Then 'カーソル移動
                    SendKeys.Send("{TAB}")
                Else
                    Local_Modificado = True 'Esta modificado

                End If
                ' A '.' keystroke queues a ',' and then fails the digit test below, so it is
                ' dropped. Typing "3.5" therefore enters "3,5".
                If iAsc = 46 Then SendKeys.Send(",")
                If (iAsc = 44 And InStr(Text, ",") = 1) Then 'Solo podemos poner uno(una) coma
                    e.Handled = True
                ElseIf (iAsc = 45 And Len(Text) > 0) Then ' solo esta permitido el signo menos 
                    'en la primera posicion.
                    e.Handled = True
                ElseIf ((iAsc < 48 Or iAsc > 57) And (Not iAsc = 45) And (Not iAsc = 44) And Not iAsc = 8) Then
                    ' Here a Cr that was already turned into a Tab is also marked handled, because
                    ' 13 is outside 48–57.
                    e.Handled = True
                Else
                End If
            End If
        Else

            If e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "{" Or e.KeyChar = "}" Then
                e.Handled = True
            Else
                ' The original quote is suppressed and a backtick keystroke is queued. That
                ' backtick comes back through this method as an ordinary character and is
                ' accepted.
                If e.KeyChar = "'" Or e.KeyChar = """" Then 'Comillas dobles "
                    SendKeys.Send("`")
                    e.Handled = True
                Else
                    If e.KeyChar = ControlChars.Cr Then 'カーソル移動
                        SendKeys.Send("{TAB}")
                    Else
                        Local_Modificado = True
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only set by user keystrokes or by EsModificado and Modificado. Assigning Text from code does
    ''' not set it. OnValidating copies it into Modified.
    ''' </summary>
    Private Local_Modificado As Boolean = False 'Si el texto fue modificado por el cliente(es decir no por programacion)

    ''' <summary>
    ''' A zero or empty value in these defaults turns off the matching check in OnValidating.
    ''' </summary>
    Public Sub New()
        Me.TextAlign = HorizontalAlignment.Left
        Local_Obligatorio = False
        Local_Minimo = 0
        Local_EsUnicoCampo = ""
        Local_EsUnicoCampoID = ""
        Local_EsUnicoID = 0
        Local_EsUnicoTabla = ""
        Local_ParametroID = 0
        Local_ValorMaximo = 0.0
        Local_ValorMinimo = 0.0
        Local_Numerico = False
        Local_cantDecimales = 0
        Local_Numerico_SeparadorMiles = False

    End Sub
    Public Sub EsModificado(ByVal valor As Boolean)
        Local_Modificado = valor
    End Sub

    ''' <summary>
    ''' When band is True, a text change may be reformatted. OnGotFocus clears it and OnLostFocus
    ''' restores it, so typing is never reformatted. It is also cleared around the Text assignments
    ''' below, so the TextChanged they raise again only forwards to the base.
    ''' </summary>
    Dim band As Boolean = True
    Dim bandera As Boolean = False 'Initialized with the value False.
    Dim bandera2 As Boolean = False 'Initialized with the value False.
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        'Ajustaremos el Texto que se esta ingresando con los cambios que en el momento se le realizen
        'para el caso especial del Separador de Miles
        Try


            If band Then
                band = False
                If Local_Numerico Then
                    ' Dots are stripped as thousands separators before parsing. Double.Parse uses
                    ' the current culture, while the output uses es-BO. For example, with 2
                    ' decimals, "1.234,5" becomes "1234,5" and is shown as "1.234,50" when the
                    ' current culture also uses a decimal comma.
                    Dim provider As NumberFormatInfo = New CultureInfo("es-BO", False).NumberFormat

                    If Text <> "" Then
                        Text = Text.Replace(".", "")
                        ' If the parse throws, the catch below shows the message. It skips both
                        ' the base TextChanged and the reset of band, so band stays False until
                        ' the next OnLostFocus.
                        Dim val As Double = Double.Parse(Text)
                        Dim formato As String = "N" + Local_cantDecimales.ToString.Trim

                        If Local_Numerico_SeparadorMiles Then
                            ' When the thousands separator is off, the text is left with its dots
                            ' stripped but not reformatted.
                            Text = val.ToString(formato, provider)
                        End If

                    End If

                End If

                MyBase.OnTextChanged(e)

                band = True
            Else
                MyBase.OnTextChanged(e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing band first means that the Text = "" below, and all typing, skip reformatting. A
    ''' value that parses to zero, such as "0", is emptied so the user can type straight away.
    ''' Unparseable text is left as it is.
    ''' </summary>
    Protected Overrides Sub Ongotfocus(ByVal e As System.EventArgs)
        Dim DCampo As Double
        band = False

        Dim ColorObtiene As String
        ColorObtiene = "Yellow"                                               'elegir el color de fondo
        If Local_Numerico Then
            Try
                If Me.Text.Length = 0 Then
                Else
                    DCampo = Double.Parse(Me.Text)
                    If DCampo = 0 Then
                        Text = ""
                    End If
                End If

            Catch ex As Exception
            End Try
        End If

        Me.BackColor = System.Drawing.Color.FromName(ColorObtiene)         'cambiarle
        MyBase.Ongotfocus(e)

    End Sub

    ''' <summary>
    ''' band is still False from OnGotFocus, so these Text assignments are not reformatted a second
    ''' time by OnTextChanged. They also leave Local_Modificado unchanged.
    ''' </summary>
    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)

        If Local_Numerico Then
            Dim DCampo As Double
            Dim provider As NumberFormatInfo = New CultureInfo("es-BO", False).NumberFormat
            If Text <> "" Then
                Text = Text.Replace(".", "")
                Try
                    DCampo = Double.Parse(Text)
                Catch ex As Exception
                    ' Unparseable text, such as a pasted word, becomes 0 instead of raising an
                    ' error.
                    DCampo = 0
                End Try

                Dim formato As String = "N" + Local_cantDecimales.ToString.Trim
                If Local_Numerico_SeparadorMiles Then
                    Text = DCampo.ToString(formato, provider)
                Else
                    ' Without the separator, CStr uses the current culture and applies no fixed
                    ' decimal count.
                    Text = CStr(DCampo)
                End If

            Else
                ' An empty numeric field is always stored as "0". This is why the uniqueness check
                ' treats "0" like empty.
                Text = "0"

            End If
        Else
            ' Quote marks that bypassed the key filter, for example by paste, are replaced here
            ' too.
            Text = Text.Replace("'", "`")
            Text = Text.Replace(Chr(34), "`")
        End If
        Const ColorAnterior As String = "White"       'puede ser ToolStripControlHost.Backcolor
        Me.BackColor = System.Drawing.Color.FromName(ColorAnterior)

        MyBase.OnLostFocus(e)
        band = True

    End Sub

    ''' <summary>
    ''' Each failing check adds its text to mensaje and sets Cancel, which keeps focus in the box.
    ''' All failures are reported together in one message box.
    ''' </summary>
    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        bandera = False
        Dim mensaje As String = ""
        If Local_Obligatorio Then
            If Me.Text = "" Then
                mensaje = "No deje este campo vacio"
                e.Cancel = True
            End If
        End If
        If Local_Minimo <> 0 Then
            ' The check uses the displayed text length. For numeric fields, that length includes
            ' separators and decimals.
            If Me.TextLength < Minimo Then
                mensaje = mensaje & " El minimo es de " + Local_Minimo.ToString + " caracteres."
                e.Cancel = True
            End If
        End If
        ' The uniqueness lookup is skipped entirely when this configuration value is 537.
        ' Otherwise it needs all three of the column, ID column and table names.
        If CInt(ConfigToptech.configuration.gStyleBoliches1) <> 537 Then 'BOLICHES
            If Local_EsUnicoCampo <> "" And Local_EsUnicoCampoID <> "" And Local_EsUnicoTabla <> "" Then
                ' Optional fields skip the database lookup when the value is empty or "0".
                ' Required fields always query.
                If Local_Obligatorio = False Then
                    If (Me.Text = "0" Or Me.Text = "") Then
                    Else
                        Dim ctlRef As New ControlConsumoLib.ctlCuadroDeTexto
                        ' Single quotes are swapped for double quotes before the value is passed.
                        ' A True result from Validar is treated as the value already being in use.
                        If ctlRef.Validar(Local_EsUnicoID, Local_EsUnicoCampo, Me.Text.Replace("'", """"), Local_EsUnicoCampoID, Local_EsUnicoTabla) Then
                            mensaje = mensaje & "Este campo debe ser unico y ya esta en uso en la BD."
                            e.Cancel = True
                        End If
                    End If
                Else
                    Dim ctlRef As New ControlConsumoLib.ctlCuadroDeTexto
                    If ctlRef.Validar(Local_EsUnicoID, Local_EsUnicoCampo, Me.Text.Replace("'", """"), Local_EsUnicoCampoID, Local_EsUnicoTabla) Then
                        mensaje = mensaje & "Este campo debe ser unico y ya esta en uso en la BD."
                        e.Cancel = True
                    End If
                End If
            End If
        End If

        If Local_ValorMinimo <> 0.0 Then
            If Me.Text = "" Then
                e.Cancel = True
                mensaje = mensaje & " Este campo solo permite un valor minimo de  " & CStr(Local_ValorMinimo) & ", y no puede ser vacio"
            Else
                ' CDbl converts the displayed text, so the comparison relies on the text being
                ' numeric in the current culture.
                If CDbl(Me.Text) < Local_ValorMinimo Then
                    e.Cancel = True
                    mensaje = mensaje & " Este campo solo permite un valor minimo de " & CStr(Local_ValorMinimo) & "."
                End If
            End If
        End If

        If Local_ValorMaximo <> 0.0 Then
            If Me.Text = "" Then
                ' An empty field becomes "0" and is cancelled without adding any message. If no
                ' other check failed, no box appears.
                Me.Text = "0"
                e.Cancel = True
            Else
                If CDbl(Me.Text) > Local_ValorMaximo Then
                    e.Cancel = True
                    mensaje = mensaje & " Este campo solo permite un valor maximo de " & CStr(Local_ValorMaximo) & "."
                End If
            End If
        End If

        ' Modified is copied only when no message was built, even when Cancel was set by the
        ' ValorMaximo case above.
        If mensaje <> "" Then
            MsgBox(mensaje)
        Else
            Me.Modified = Local_Modificado
        End If

        MyBase.OnValidating(e)
    End Sub

    Public Property Modificado() As Boolean
        Get
            Return Local_Modificado
        End Get
        Set(ByVal value As Boolean)
            Local_Modificado = value
        End Set
    End Property



    Private Local_Obligatorio As Boolean
    Private Local_Minimo As Integer
    Private Local_EsUnicoCampo As String
    Private Local_EsUnicoCampoID As String
    Private Local_EsUnicoID As Integer
    Private Local_EsUnicoTabla As String
    Private Local_ParametroID As Integer
    Private Local_ValorMaximo As Double
    Private Local_ValorMinimo As Double
    Private Local_Numerico As Boolean
    Private Local_cantDecimales As Integer
    Private Local_Numerico_SeparadorMiles As Boolean
    ''' <summary>
    ''' These properties appear in the designer under the SYBEMEX category and only store values.
    ''' OnKeyPress, the focus handlers and OnValidating read them.
    ''' </summary>
    <System.ComponentModel.Description("Indica si es obligatorio o no"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property Obligatorio() As Boolean
        Get
            Return Local_Obligatorio
        End Get
        Set(ByVal value As Boolean)
            Local_Obligatorio = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica si tiene minimo o no"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property Minimo() As Integer
        Get
            Return Local_Minimo
        End Get
        Set(ByVal value As Integer)
            Local_Minimo = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica si en este campo se verificara si es unico o no"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property EsUnicoCampo() As String
        Get
            Return Local_EsUnicoCampo
        End Get
        Set(ByVal value As String)
            Local_EsUnicoCampo = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica el nombre del Campo Identificador"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property EsUnicoCampoID() As String
        Get
            Return Local_EsUnicoCampoID
        End Get
        Set(ByVal value As String)
            Local_EsUnicoCampoID = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica el ID"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property EsUnicoID() As Integer
        Get
            Return Local_EsUnicoID
        End Get
        Set(ByVal value As Integer)
            Local_EsUnicoID = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica si en esta tabla se verificara el campo"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property EsUnicoTabla() As String
        Get
            Return Local_EsUnicoTabla
        End Get
        Set(ByVal value As String)
            Local_EsUnicoTabla = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica si tendra un posible valor Maximo"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property ValorMaximo() As Double
        Get
            Return Local_ValorMaximo
        End Get
        Set(ByVal value As Double)
            Local_ValorMaximo = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica si tendra un posible valor Minimo"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property ValorMinimo() As Double
        Get
            Return Local_ValorMinimo
        End Get
        Set(ByVal value As Double)
            Local_ValorMinimo = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica si es un parametro, y cual es su ID"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property ParametroID() As Integer
        Get
            Return Local_ParametroID
        End Get
        Set(ByVal value As Integer)
            Local_ParametroID = value
        End Set
    End Property
    ''' <summary>
    ''' The count is appended to "N", so 2 gives format "N2" with two decimals.
    ''' </summary>
    <System.ComponentModel.Description("Selecciona numero de decimales a mostrar en los campos numericos"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property Numerico_NumeroDecimales() As Integer
        Get
            Return Local_cantDecimales
        End Get
        Set(ByVal value As Integer)
            Local_cantDecimales = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica si se pondra separador de miles o no"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property Numerico_SeparadorMiles() As Boolean
        Get
            Return Local_Numerico_SeparadorMiles
        End Get
        Set(ByVal value As Boolean)
            Local_Numerico_SeparadorMiles = value
        End Set
    End Property
    <System.ComponentModel.Description("Indica si el campo es numerico o no"), System.ComponentModel.Category("SYBEMEX")> _
    Public Property Numerico_EsNumerico() As Boolean
        Get
            Return Local_Numerico
        End Get
        Set(ByVal value As Boolean)
            ' Setting this also changes alignment: right for numbers, left for text.
            Local_Numerico = value
            If Local_Numerico Then
                Me.TextAlign = HorizontalAlignment.Right
            Else
                Me.TextAlign = HorizontalAlignment.Left
            End If


        End Set
    End Property

End Class
