''' <summary>
''' Form for entering or editing an invoice code record: a date range, a key, an authorization
''' number, a starting invoice number, a NIT and an active flag. The mode comes from the caption
''' prefix, "Modificar" or "Insertar". For editing, CargarDatos fills the fields through ctlCod, and
''' _facturada must be called before Load so that it can decide whether the starting number is
''' editable. Guardar validates the NIT, saves through ctlCod.GuardarCodigo and closes the form with
''' OK.
''' </summary>
Public Class frmEntCodigosFacturas

    Private ReadOnly ctlCod As New ControlConsumoLib.ctlCodigosFacturas
    ''' <summary>
    ''' Read only by Load in "Modificar" mode, where False makes the starting invoice number
    ''' read-only.
    ''' </summary>
    Private facturadas As Boolean = False

    Sub _facturada(ByVal aux As Boolean)
        facturadas = aux
    End Sub

    Public Overrides Sub Guardar()

        ' A NIT of "0" or one with fewer than 4 characters is rejected before saving, so "123"
        ' fails and "1234" passes.
        If txtNIT.Text = "0" Then
            MsgBox("No puede dejar el NIT en 0")
            Exit Sub
        End If

        If txtNIT.Text.Length < 4 Then
            MsgBox("El nit esta mal")
            Exit Sub
        End If

        Try

            is_Dirty = False

            If Me.Text.Substring(0, 9) = "Modificar" Then
                ' If the authorization or starting-number text is not numeric, CType throws, the
                ' Catch shows the message, and the form stays open.
                Me.ctlCod.GuardarCodigo(FechaDesdeDateTimePicker.Value, _
                FechaHastaDateTimePicker.Value, _
                LlaveCuadroDeTexto.Text, _
                CType(txtAutorizacion.Text, Long), _
                CType(txtNroInicial.Text, Integer), _
                txtNIT.Text, _
                chbActivo.Checked)

                Me.DialogResult = DialogResult.OK

                Me.Close()
            End If

            If Me.Text.Substring(0, 8) = "Insertar" Then

                ' si el nit se ingreso diferente, se válida que se quiera ingresar una dosificación nueva del otro nit
                If txtNIT.Text <> ctlCod.DevolverUltimoNIT Then
                    ' Answering No leaves the method without saving, while the form stays open.
                    Dim v As MsgBoxResult = MsgBox("El ultimo NIT es diferente al que esta introduciendo, desea continuar?", MsgBoxStyle.YesNo, " VERIFICAR NIT")
                    If v = MsgBoxResult.Yes Then
                        'nada
                    Else
                        Exit Sub
                    End If
                End If

                Me.ctlCod.GuardarCodigo(FechaDesdeDateTimePicker.Value, _
                FechaHastaDateTimePicker.Value, _
                LlaveCuadroDeTexto.Text, _
                CType(txtAutorizacion.Text, Long), _
                CType(txtNroInicial.Text, Integer), _
                txtNIT.Text, _
                chbActivo.Checked)

                Me.DialogResult = DialogResult.OK

                Me.Close()
            End If


        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub frmEntCodigosFacturas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ModificarBindingNavigator()
        AddDirtyEvent(Me)

        ' The caption prefix decides the mode here too, and the starting number is locked only
        ' when editing a record that _facturada did not flag.
        If Me.Text.Substring(0, 9) = "Modificar" Then
            If Not facturadas Then
                txtNroInicial.ReadOnly = True
            Else
                txtNroInicial.ReadOnly = False
            End If
        End If
    End Sub

    Public Sub CargarDatos(ByVal CodigoID As Integer)
        Me.ctlCod.SetCodigoID(CodigoID)

        ' LlenarClase reads the record for the ID just passed to SetCodigoID, so that call must
        ' come first.
        With Me.ctlCod.LlenarClase
            Me.FechaDesdeDateTimePicker.Value = ._FechaDesde
            Me.LlaveCuadroDeTexto.Text = ._Llave
            ' FechaHasta is set after FechaDesde because setting FechaDesde triggers its
            ' ValueChanged handler, which overwrites FechaHasta, and the loaded value must win.
            Me.FechaHastaDateTimePicker.Value = ._FechaHasta
            Me.txtAutorizacion.Text = ._autorizacion
            Me.txtNroInicial.Text = ._NroFactura
            Me.txtNIT.Text = ._NIT
            Me.chbActivo.Checked = ._Activo
        End With
    End Sub

    Private Sub FechaDesdeDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FechaDesdeDateTimePicker.ValueChanged
        ' Each change to the start date, including one made by CargarDatos, moves the end date to
        ' 180 days later, so 1 January becomes 30 June in a non-leap year.
        FechaHastaDateTimePicker.Value = FechaDesdeDateTimePicker.Value.AddDays(180)
    End Sub

    Private Sub txtAutorizacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAutorizacion.Leave
        ' Only a warning on leaving the field; Guardar does not check this length.
        If txtAutorizacion.Text.Length <> 15 Then
            MsgBox("Verifique que esta bien escrito, normalmente son 15 digitos" & Chr(13) & "Usted escribió: " & txtAutorizacion.Text.Length)
        End If
    End Sub

    Private Sub LlaveCuadroDeTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LlaveCuadroDeTexto.Leave
        ' Like the authorization check, this length of 64 is only advisory and does not block
        ' saving.
        If LlaveCuadroDeTexto.Text.Length <> 64 Then
            MsgBox("Verifique que esta bien escrita, normalmente son 64 caracteres" & Chr(13) & "Usted escribió: " & LlaveCuadroDeTexto.Text.Length)
        End If
    End Sub
End Class
