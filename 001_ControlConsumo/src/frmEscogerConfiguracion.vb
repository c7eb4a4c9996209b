' Lets the user pick one entry from a single combo box, in a mode chosen by the public flags
' before the form loads. In configuration mode, Load fills the combo with configurations, and
' confirming writes the chosen ID to a global. In warehouse mode, Load fills it with external
' warehouses, and confirming leaves the warehouse's IP in _AlmacenIP for the caller to read. Both
' the save button and Enter confirm, then close the form.
Imports ControlConsumoLib
Public Class frmEscogerConfiguracion

    ''' <summary>
    ''' Set these flags before showing the form, because Load reads them. If both are True,
    ''' configuration mode wins in Load and in confirmation.
    ''' </summary>
    Public _esConfiguracion As Boolean = True 'Sino, es Almacen
    Public _esAlmacen As Boolean = False 'cuando es para pedir almacen
    ''' <summary>
    ''' Stays "" when nothing or 0 is chosen, or when the chosen warehouse has no IP.
    ''' </summary>
    Public _AlmacenIP As String = ""
    Private Sub butsave_Click(sender As System.Object, e As System.EventArgs) Handles butsave.Click
        ' If both flags are False, confirming only closes the form.
        If _esConfiguracion Then
            ControlConsumoLib.VariableGeneral.gConfiguracionID = ComboSYBEMEX1.SelectedValue
        Else
            If _esAlmacen Then
                ' A selected value of 0 clears the IP instead of looking up a warehouse.
                If ComboSYBEMEX1.SelectedValue = 0 Then
                    _AlmacenIP = ""
                Else
                    Dim almacen As New ctlAlmacenes
                    almacen.SetAlmacenID(ComboSYBEMEX1.SelectedValue)
                    ' With no IP, _AlmacenIP keeps whatever value it had before.
                    If almacen.TieneIP(ComboSYBEMEX1.SelectedValue) Then
                        _AlmacenIP = almacen.getIP
                    End If
                End If

              
            End If
        End If
        Me.Close()
    End Sub
    Private Sub frmEscogerConfiguracion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        BackColor = ControlConsumo.PropiedadesGenerales.ColorFondo

        If _esConfiguracion Then
            Me.Text = "Escoger Configuración"
            Dim logicaConfiguraciones As New ctlConfiguraciones()
            ControlConsumo.PropiedadesGenerales.RellenarComboBox(ComboSYBEMEX1, logicaConfiguraciones.devolverConfiguraciones)
        ElseIf _esAlmacen Then
            Me.Text = "Escoger Sucursal"
            Dim configuraciones As New ctlConfiguraciones
            Dim almacenes As New ctlAlmacenes
            Dim nombreAlmacen As String = configuraciones.devolverDescripcion()
            ' An empty configuration description is shown as "BASE" in the combo.
            If nombreAlmacen = "" Then nombreAlmacen = "BASE"
            ControlConsumo.PropiedadesGenerales.RellenarComboBox(ComboSYBEMEX1, almacenes.DevolverTodosAlmacenesExternosConConexion, True, nombreAlmacen)
        End If

    End Sub


    ''' <summary>
    ''' Repeats the save button's logic for the Enter key, so changes to one handler must be copied
    ''' to the other.
    ''' </summary>
    Private Sub ComboSYBEMEX1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboSYBEMEX1.KeyPress
        Dim key As Short = Asc(e.KeyChar)
        If (key = Keys.Enter) Then

            If _esConfiguracion Then
                ControlConsumoLib.VariableGeneral.gConfiguracionID = ComboSYBEMEX1.SelectedValue
            Else
                If _esAlmacen Then
                    If ComboSYBEMEX1.SelectedValue = 0 Then
                        _AlmacenIP = ""
                    Else
                        Dim almacen As New ctlAlmacenes
                        almacen.SetAlmacenID(ComboSYBEMEX1.SelectedValue)
                        If almacen.TieneIP(ComboSYBEMEX1.SelectedValue) Then
                            _AlmacenIP = almacen.getIP
                        End If
                    End If


                End If
            End If
            Me.Close()
        End If
    End Sub

End Class
