' A form for entering or editing a rule that ties a product to a day of the week and a time
' window. The caller first runs CargarDatos, which gives the rule ID to ctlReg, fills the product
' and day combos and decides whether the several-days option is offered. The user then picks one
' day in the combo or checks several day boxes. Guardar checks the input and passes each chosen
' day to ctlReg.GuardarReglas.
Imports ControlConsumoLib
Public Class frmEntReglas
    Inherits ControlConsumo.FrmAHeredarEnt2

    Private ReadOnly ctlReg As New ctlReglas
    Private ReadOnly ctlPro As New ctlProductos
    ''' <summary>
    ''' Holds day codes from 1 for Sunday to 7 for Saturday. CrearListaDias rebuilds it, and the
    ''' several-days save reads it.
    ''' </summary>
    Private ReadOnly ListaDias As New List(Of Byte)

    Private Sub frmEntReglas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
    End Sub

    ''' <summary>
    ''' The list is cleared first, so it only ever holds the current boxes. Codes go in Monday-first
    ''' order, so Monday and Sunday checked gives {2, 1}.
    ''' </summary>
    Private Sub CrearListaDias()
        ListaDias.Clear()
        If chbLunes.Checked Then
            ListaDias.Add(2)
        End If
        If chbMartes.Checked Then
            ListaDias.Add(3)
        End If
        If chbMiercoles.Checked Then
            ListaDias.Add(4)
        End If
        If chbJueves.Checked Then
            ListaDias.Add(5)
        End If
        If chbViernes.Checked Then
            ListaDias.Add(6)
        End If
        If chbSabado.Checked Then
            ListaDias.Add(7)
        End If
        If chbDomingo.Checked Then
            ListaDias.Add(1)
        End If
    End Sub

    ''' <summary>
    ''' Checks the same seven boxes as CrearListaDias, so the count returned here equals
    ''' ListaDias.Count once the list is rebuilt.
    ''' </summary>
    Private Function RevisarDiasSeleccionados() As Integer
        Dim cantDias As Integer = 0
        If chbLunes.Checked Then
            cantDias += 1
        End If
        If chbMartes.Checked Then
            cantDias += 1
        End If
        If chbMiercoles.Checked Then
            cantDias += 1
        End If
        If chbJueves.Checked Then
            cantDias += 1
        End If
        If chbViernes.Checked Then
            cantDias += 1
        End If
        If chbSabado.Checked Then
            cantDias += 1
        End If
        If chbDomingo.Checked Then
            cantDias += 1
        End If
        Return cantDias
    End Function

    Public Overrides Sub Guardar()
        Try
            If rbDiaEspecifico.Checked Then
                If DiaComboSYBEMEX.SelectedValue = 0 Then
                    MsgBox("Debe seleccionar un día de la semana")
                    Exit Sub
                End If
            Else
                ' Several-days mode needs at least two boxes checked, so one box alone is
                ' rejected. A single day has to be picked through the day combo.
                If RevisarDiasSeleccionados() < 2 Then
                    MsgBox("Debe seleccionar minimo 2 días de la semana")
                    Exit Sub
                Else
                    CrearListaDias()
                End If
            End If

            If ProductoComboSYBEMEX.SelectedValue = 0 Then
                MsgBox("Debe seleccionar el producto")
                Exit Sub
            End If

            ' Set before any save runs, so it stays False even if a GuardarReglas call throws and
            ' the error is shown by the Catch.
            is_Dirty = False
            If rbDiaEspecifico.Checked Then
                ctlReg.GuardarReglas(CInt(DiaComboSYBEMEX.SelectedValue), dtpDesdeTime.Value, dtpHastaTime.Value, CInt(ProductoComboSYBEMEX.SelectedValue), checkActivo.Checked)
            Else
                ' With Tuesday and Thursday checked, ListaDias is {3, 5}. That gives two
                ' GuardarReglas calls with the same times, product and active flag.
                For i As Integer = 0 To ListaDias.Count - 1
                    ' The rule ID is set back to 0 before each day's call, so every day in the
                    ' loop goes in with ID 0.
                    ctlReg.SetReglaID(0)
                    ctlReg.GuardarReglas(ListaDias.Item(i), dtpDesdeTime.Value, dtpHastaTime.Value, CInt(ProductoComboSYBEMEX.SelectedValue), checkActivo.Checked)
                Next
            End If

            Me.Close()
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Must run before the form is used, because it fills both combos that Guardar reads.
    ''' </summary>
    Public Sub CargarDatos(ReglaID As Integer, Dia As Integer, horaIni As DateTime, horaFin As DateTime, ProductoId As Integer, Activo As Boolean)
        ctlReg.SetReglaID(ReglaID)
        'cargo combo Productos
        PropiedadesGenerales.RellenarComboBox(ProductoComboSYBEMEX, ctlPro.ToReturnProductos(), False, "")
        'Cargo combo Dia
        PropiedadesGenerales.RellenarComboBox(DiaComboSYBEMEX, ctlReg.devolverDias(), False, "")
        DiaComboSYBEMEX.SelectedValue = Dia
        ' A positive ID loads the given times and hides the several-days controls. With 0 the time
        ' pickers keep their current values.
        If ReglaID > 0 Then
            dtpDesdeTime.Value = horaIni
            dtpHastaTime.Value = horaFin
            rbVariosDias.Visible = False
            gbDias.Visible = False
        Else
            rbVariosDias.Visible = True
            gbDias.Visible = True
        End If

        ProductoComboSYBEMEX.SelectedValue = ProductoId
        checkActivo.Checked = Activo
    End Sub

    Private Sub butBuscar_Click(sender As Object, e As EventArgs) Handles butBuscar.Click
        Dim f As New FormBuscarProductos
        f._desdeVentas = False
        f._SinPreparacion = False
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The search result comes back by name only, so the product is chosen by setting the
            ' combo's text.
            ProductoComboSYBEMEX.Text = f.resultadoNombre
        End If
    End Sub

    Private Sub rbDiaEspecifico_CheckedChanged(sender As Object, e As EventArgs) Handles rbDiaEspecifico.CheckedChanged
        Try
            ' Only one day input is active at a time: the combo for a specific day, or the box
            ' group for several days.
            If rbDiaEspecifico.Checked Then
                gbDias.Enabled = False
                DiaComboSYBEMEX.Enabled = True
            Else
                gbDias.Enabled = True
                DiaComboSYBEMEX.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
