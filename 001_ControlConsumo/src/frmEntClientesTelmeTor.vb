''' <summary>
''' Client entry form that loads a Clientes row into its controls and writes them back with one
''' UPDATE, matching each control to a column through its Tag. A Tag starting with "#" marks a
''' numeric column, written unquoted; any other Tag is a quoted text column. The caption picks the
''' mode: "Insertar" sets defaults, any other caption loads the row. On save, an "Insert" caption
''' first inserts the name, then the same control walk builds the UPDATE. LoadInformation must run
''' before the form loads so ClienteID and the discount combo are ready.
''' </summary>
Public Class frmEntClientesTelmeTor
    Private dtsCli As New ControlConsumoLib.dtsClientes.ClientesDataTable
    Private ctlCli As New ControlConsumoLib.ctlClientes
    Private ctlDetal As New ctlDetalleCuentas_Paquetes
    Private ctlAntic As New ControlConsumoLib.ctlAnticipos
    Private ReadOnly ctlDesc As New ControlConsumoLib.ctlDescuentos

    Private ClienteID As Integer
    Private _tipoUsuarioID As Integer = 0
    Private _MeseroID As Integer = 0

    ''' <summary>
    ''' Keeps the user type and waiter id passed in by the caller.
    ''' </summary>
    Public Sub ini_(ByVal tipoUsuario As Integer, ByVal meseroID As Integer)
        _tipoUsuarioID = tipoUsuario
        _MeseroID = meseroID
    End Sub

    Public Overrides Sub Save()

        Try

            is_Dirty = False
            ' In insert mode only the name column is inserted first; the UPDATE below then fills
            ' every other column for the row that ClienteID identifies. Quotes are doubled, so
            ' O'Brien becomes 'O''Brien'.
            If Text.Substring(0, 6) = "Insert" Then
                Dim campo As String = "'" & Replace(NombreCuadroDeTexto.Text, "'", "''") & "'"
                ControlConsumoLib.BD.ConsultaInsertar3(campo, "Clientes(nombre)", ClienteID, "")
            End If
            Dim ctrl As Object


            Dim Consultcli As String = ""
            Consultcli = "Update Clientes Set "
            ' Visits direct children and the controls one level inside each GroupBox, nothing
            ' deeper. Each setData call appends "column=value, ", so the list always ends in a
            ' comma.
            For Each ctrl In Me.Controls
                If TypeName(ctrl) = "GroupBox" Then
                    For Each ctl In ctrl.Controls
                        setData(Consultcli, ctl)
                    Next
                Else
                    setData(Consultcli, ctrl)
                End If
            Next
            ' This fixed tail absorbs that trailing comma. It copies the id into Codigo and sets
            ' credit invoicing on and MaxDeuda to 0 on every save.
            Consultcli = Consultcli & " Codigo=ID,FacturaCredito=" & ControlConsumoLib.VariableGeneral.armarBolean(1) & ", MaxDeuda=0 "

            Consultcli = Consultcli & " Where id=" & ClienteID

            ControlConsumoLib.BD.ConsultWithOutAlerts(Consultcli)
            Close()
            DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' VB treats an empty string as equal to Nothing, so both "" and Nothing return Def.
    ''' </summary>
    Public Function Isnothing(ByVal S, ByVal Def)
        If S = Nothing Then
            Isnothing = Def
        Else
            Isnothing = S
        End If
    End Function
    'Inserta en caso de ser necesario o Actualiza ... la consulta que genera
    Public Function setData(ByRef Update_Str As String, ByVal cntl As Object) As Boolean
        Try
            If TypeOf cntl Is ComboSYBEMEX Then
                Dim ctl1 As ComboSYBEMEX = CType(cntl, ComboSYBEMEX)
                ' A "#" combo writes SelectedValue unquoted, or 0 when nothing is selected. Other
                ' combos write their displayed text as quoted text.
                If Strings.Left(ctl1.Tag, 1) = "#" Then
                    Update_Str = Update_Str & Strings.Right(cntl.Tag, Len(cntl.Tag) - 1) & "=" & Isnothing(ctl1.SelectedValue, 0) & ", "
                Else
                    Update_Str = Update_Str & ctl1.Tag & "='" & Replace(ctl1.Text, "'", "''") & "', "
                End If
            ElseIf TypeOf cntl Is TextBox Then
                ' A text box with an empty Tag adds nothing, so its value is never saved.
                If cntl.Tag <> "" Then
                    If Strings.Left(cntl.Tag, 1) = "#" Then
                        Update_Str = Update_Str & Strings.Right(cntl.Tag, Len(cntl.Tag) - 1) & "=" & Str(IIf(IsDBNull(cntl.Text) Or cntl.Text.trim = "", 0, cntl.Text)) & ", "
                    Else
                        Update_Str = Update_Str & cntl.Tag & "='" & Replace(cntl.Text, "'", "''") & "', "
                    End If
                End If
            ElseIf TypeOf cntl Is CheckBox Then
                Dim ctl1 As CheckBox = CType(cntl, CheckBox)
                ' Checkboxes always write 1 or 0 under their Tag, with no empty-Tag check.
                If ctl1.CheckState = CheckState.Checked Then
                    Update_Str = Update_Str & ctl1.Tag & "=1" & ", "
                Else
                    Update_Str = Update_Str & ctl1.Tag & "=0" & ", "
                End If
            ElseIf TypeOf cntl Is RadioButton Then
                Dim ctl1 As RadioButton = CType(cntl, RadioButton)
                If ctl1.Tag <> "" Then
                    If ctl1.Tag.ToString.Substring(0, 1) <> "" Then Return False
                    If ctl1.Checked Then
                        Update_Str = Update_Str & ctl1.Tag & "=1" & ", "
                    Else
                        Update_Str = Update_Str & ctl1.Tag & "=0" & ", "
                    End If
                End If
            End If
            setData = True
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & "In the field: " & cntl.tag)
            setData = False
        End Try
    End Function
    Private Sub frmEntClientesTelmeTor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The location-type choices are the distinct TipoUbicacion values already stored in
        ' Clientes.
        RellenarComboBox(cboTipoUbicacion, ControlConsumoLib.BD.ConsultaVer("distinct TipoUbicacion,TipoUbicacion", "Clientes"), False, "")
        'Enviar el boton guardar y otro a la barra de navegacion.
        ModifyBindingNavigator()
        'Llenado del formulario sino es insertar
        If Me.Text.Substring(0, 3) = "Ver" Then
            Fill_Form()
        End If

        ' Reading eight characters means the caption must be at least eight long. Insert mode
        ' leaves the row unread and checks Activo by default.
        If Text.Substring(0, 8) = "Insertar" Then
            chbActivo.Checked = 1
            CuadroDeTexto11.Text = "1"
        Else
            Fill_Form()

        End If
        AddDirtyEvent(Me)
    End Sub

    ''' <summary>
    ''' Holds the row read by Fill_Form. getData reads columns from it, so Fill_Form must set it
    ''' first.
    ''' </summary>
    Dim dr As DataRow

    'Llena el formulario en caso de una edicion de datos
    Private Sub Fill_Form()
        ' Rows(0) requires a Clientes row with this id to exist.
        dr = ControlConsumoLib.BD.ConsultaVer("*", "Clientes", "id=" & ClienteID).Rows(0)
        For Each ctrl In Me.Controls
            If TypeName(ctrl) = "GroupBox" Then
                For Each ctl In ctrl.Controls
                    getData(ctl)
                Next
            Else
                getData(ctrl)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirrors setData for loading. Example: a CuadroDeTexto tagged "#Saldo" holding 1234.6 shows
    ''' "1,235" in an en-US culture, because N0 rounds and adds group separators.
    ''' </summary>
    Public Sub getData(ByVal cntl As Control) 'Evalua el tipo de control y lo carga apartir del datareader.
        Try
            If cntl Is Nothing Then Exit Sub
            If TypeOf cntl Is ComboSYBEMEX Then
                Dim ctl1 As ComboSYBEMEX = CType(cntl, ComboSYBEMEX)
                If Strings.Left(cntl.Tag, 1) = "#" Then
                    If ctl1.Tag <> "" Then
                        ctl1.SelectedValue = IIf(IsDBNull(dr(Strings.Right(cntl.Tag, Len(cntl.Tag) - 1))), 0, dr(Strings.Right(cntl.Tag, Len(cntl.Tag) - 1)))
                    End If
                Else
                    If ctl1.Tag <> "" Then
                        ctl1.Text = IIf(IsDBNull(dr(CType(ctl1, ComboSYBEMEX).Tag)), "", dr(CType(ctl1, ComboSYBEMEX).Tag))
                    End If
                End If
            ElseIf TypeOf cntl Is CuadroDeTexto Then
                ' A bare "#" Tag names no column, so it is skipped.
                If cntl.Tag <> "" And cntl.Tag <> "#" Then
                    If Strings.Left(cntl.Tag, 1) = "#" Then
                        Dim cad As Double
                        cad = Double.Parse(ControlConsumoLib.VariableGeneral.NZ(dr(Strings.Right(cntl.Tag, Len(cntl.Tag) - 1)), 0))
                        cntl.Text = cad.ToString("N0", System.Globalization.CultureInfo.CurrentCulture.NumberFormat)
                    Else
                        cntl.Text = ControlConsumoLib.VariableGeneral.NZ(dr(cntl.Tag), "")
                    End If
                End If
            ElseIf TypeOf cntl Is CheckBox Then
                Dim ctl1 As CheckBox = CType(cntl, CheckBox)
                ' The NZ result is used as a Boolean: a null or zero value unchecks the box, and
                ' any other value checks it.
                If ControlConsumoLib.VariableGeneral.NZ(dr(ctl1.Tag), 0) Then
                    ctl1.CheckState = CheckState.Checked
                Else
                    ctl1.CheckState = CheckState.Unchecked
                End If
            ElseIf TypeOf cntl Is RadioButton Then
                Dim ctl1 As RadioButton = CType(cntl, RadioButton)
                If ctl1.Tag <> "" Then
                    ' Radio buttons whose Tag starts with "*" are left unchanged on load.
                    If ctl1.Tag.ToString.Substring(0, 1) = "*" Then Exit Sub
                    If ControlConsumoLib.VariableGeneral.NZ(dr(ctl1.Tag), 0) Then
                        ctl1.Checked = True
                    Else
                        ctl1.Checked = False
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message & cntl.Tag)
        End Try
    End Sub
    ''' <summary>
    ''' The id stored here is the one Fill_Form reads and Save updates.
    ''' </summary>
    Public Sub LoadInformation(ByVal ID As Integer)
        RellenarComboBox(cboDescuento, ctlDesc.DevolverDescuentosCombo, True, "")
        ClienteID = ID
    End Sub
End Class
