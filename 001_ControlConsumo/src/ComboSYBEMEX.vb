''' <summary>
''' ComboBox that turns yellow while focused and moves focus on Enter as Tab would.
''' </summary>
Public Class ComboSYBEMEX
    Inherits ComboBox

    '  #############################################################
    '  ## COMPORTAMIENTOS
    '  ## Color de Fondo Cuando Obtiene el Foco                      GotFocus
    '  ## Color de Fondo Cuando Pierde el Foco                       LostFocus
    '  ## El Enter no produce enters                                 KeyPress que emule evento Enter
    '  #############################################################

    '
    '      COLOR DE FONDO CUANDO OBTIENE EL FOCO - INICIO
    '
    '      Aquí usted puede ver que ColorObtiene se activa en
    '      el evento GOTFOCUS del control.

    Protected Overrides Sub Ongotfocus(ByVal e As System.EventArgs)

        Dim ColorObtiene As String
        ColorObtiene = "Yellow"                                               'elegir el color de fondo
        Me.BackColor = System.Drawing.Color.FromName(ColorObtiene)         'cambiarle
        MyBase.Ongotfocus(e)

    End Sub

    '
    '      COLOR DE FONDO CUANDO OBTIENE EL FOCO - TERMINO
    '
    '
    '      COLOR DE FONDO CUANDO PIERDE EL FOCO - INICIO
    '
    '      Aquí usted puede ver que ColorAnterior se activa
    '      en el evento LOSTFOCUS del control.

    Protected Overrides Sub Onlostfocus(ByVal e As System.EventArgs)

        ' The box always returns to white, not to the BackColor it had before getting focus.
        Const ColorAnterior As String = "White"       'puede ser ToolStripControlHost.Backcolor

        Me.BackColor = System.Drawing.Color.FromName(ColorAnterior)
        MyBase.Onlostfocus(e)

    End Sub

    '
    '      COLOR DE FONDO CUANDO PIERDE EL FOCO - TERMINO
    '
    '
    '      EL ENTER NO PRODUCE ENTERS  - INICIO
    '
    '      Aquí es reemplazado el Enter Normal por un
    '      Tab.

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Base OnKeyPress is not called, so KeyPress handlers on this combo never run; Enter is
        ' not marked handled either.
        If e.KeyChar = ControlChars.Cr Then 'カーソル移動
            SendKeys.Send("{TAB}")
        End If
    End Sub

    '      EL ENTER NO PRODUCE ENTERS  - TERMINO

End Class
