' Entry window for one client that inherits FrmAHeredarEnt2. Its load routine sets up layout and
' colours and, when the title starts with "Ver", locks most inputs for viewing. CargarDatos1
' fetches the client's row through ctlClient, replaces database nulls with defaults, passes ten
' values to CargarDatos, then stores the package name and works out the age. CargarRdb turns a
' stored integer into one of three radio choices.
Partial Public Class frmEntParaClientes_NT
    Inherits FrmAHeredarEnt2

    Private Sub frmEntClientes_NT_Load(sender As Object, e As EventArgs)
        Me.CenterToScreen()
        AutoScroll = True
        ' The calendar drop-down gets its own font, separate from the picker's text font.
        NacimientoDateTimePicker.CalendarFont = New System.Drawing.Font("Courier New", 10.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' Calls the base window's ModifyBindingNavigator through the public wrapper in
        ' FrmAHeredarEnt2.
        ModificarBindingNavigator()
        AddDirtyEvent(Me)
        Me.BackColor = PropiedadesGenerales.ColorFondo

        Me.dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
        ' View mode is detected from the first three characters of the title, so the title must
        ' have at least three characters or Substring throws.
        If Me.Text.Substring(0, 3) = "Ver" Then
            Button1.Enabled = False
            ' In view mode, the nutrition button stays enabled and Button1 is turned off.
            btnNutricion.Enabled = True
            NombreCuadroDeTexto.Enabled = False
            NacimientoDateTimePicker.Enabled = False
            ApellidosCuadroDeTexto.Enabled = False
            grpSexo.Enabled = False
            CelCuadroDeTexto.Enabled = False
            cboReferencia.Enabled = False
            CorreoCuadroDeTexto.Enabled = False
            ObservacionCuadroDeTexto.Enabled = False
            rbtDietasAntSi.Enabled = False
            rbtDietasAntNo.Enabled = False
            RbtCateringNo.Enabled = False
            RbtCateringSi.Enabled = False
            RbtPastillasNo.Enabled = False
            RbtPastillasSi.Enabled = False
            ' The three satisfaction radio buttons are set enabled, not disabled, so they stay
            ' editable in view mode.
            rbtSaisfaccionMasMenos.Enabled = True
            rbtSaisfaccionSi.Enabled = True
            rbtSaisfaccionNo.Enabled = True
            ComplicacionesCuadroDeTexto.Enabled = False
            rbtPesoInicialSI.Enabled = False
            rbtPesoInicialNO.Enabled = False
            MotivoCuadroDeTexto.Enabled = False
            grpUltimoCheck.Enabled = False
            PersonalesCuadroDeTexto.Enabled = False
            FamiliaresCuadroDeTexto.Enabled = False
            AcidezCuadroDeTexto.Enabled = False
            IntestinoCuadroDeTexto.Enabled = False
            MedicacionCuadroDeTexto.Enabled = False
            HabilitadoCheckbox.Enabled = False
            DesayunoCheckbox.Enabled = False
            HDesayuno.Enabled = False
            LugarDesayunoCuadroDeTexto.Enabled = False
            DesayunoCuadroDeTexto.Enabled = False
            BebidasCuadroDeTexto.Enabled = False
            AlmuerzoCheckbox.Enabled = False
            HAlmuerzo.Enabled = False
            LugarAlmuerzoCuadroDeTexto.Enabled = False
            AlmuerzoCuadroDeTexto.Enabled = False
            RefrescoscCuadroDeTexto.Enabled = False
            PostreAlmuerzoCuadroDeTexto.Enabled = False
            CenaCheckbox.Enabled = False
            HCena.Enabled = False
            LugarCenaCuadroDeTexto.Enabled = False
            CenaCuadroDeTexto.Enabled = False
            RefrescoCenaCuadroDeTexto.Enabled = False
            PostreCenaCuadroDeTexto.Enabled = False
            ColacionesCuadroDeTexto.Enabled = False
            rbtBebidasSi.Enabled = False
            rbtFumaSi.Enabled = False
            RbtBebidasNo.Enabled = False
            RbtFumaNo.Enabled = False
            FavoritosCuadroDeTexto.Enabled = False
            cboAnsiedad.Enabled = False
            rbtRepiteSi.Enabled = False
            rbtRepiteNo.Enabled = False
            ObservacionAdicionalCuadroDeTexto.Enabled = False
            rbtActividadSi.Enabled = False
            RbtActividadNo.Enabled = False
            cboTEjercicio.Enabled = False
            cboFrecuencia.Enabled = False
            TEjercicioCuadroDeTexto.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' 0 selects rdbMenos and 1 selects rdbEntre. Any other value, including negatives, selects
    ''' rdbMas; for example, 5 checks rdbMas.
    ''' </summary>
    Public Sub CargarRdb(ByVal valor As Integer)
        If valor = 0 Then
            rdbMenos.Checked = True
        ElseIf valor = 1 Then
            rdbEntre.Checked = True
        Else
            rdbMas.Checked = True
        End If
    End Sub
    Public Sub CargarDatos1(ByVal ClienteID As Integer, ByVal Paquete As String)
        ctlClient.setClienteID(ClienteID)
        ' Only the first row is read, so the table must hold at least one row or Rows(0) throws.
        Dim dtClienteEspecifico As DataTable = ctlClient.DevolverInfoClienteEspecifico

        ' Null columns fall back to defaults: 0 for the first value and 1 for column 8. The two
        ' dates fall back to the pickers' current values, and text columns become "". Column 6
        ' defaults to False, which CStr turns into the string "False".
        CargarDatos(
        CInt(If(IsDBNull(dtClienteEspecifico.Rows(0)(0)), 0, dtClienteEspecifico.Rows(0)(0))),
        CDate(If(IsDBNull(dtClienteEspecifico.Rows(0)(1)), ConsultaDateTimePicker.Value, dtClienteEspecifico.Rows(0)(1))),
        CStr(If(IsDBNull(dtClienteEspecifico.Rows(0)(2)), "", dtClienteEspecifico.Rows(0)(2))),
        CStr(If(IsDBNull(dtClienteEspecifico.Rows(0)(3)), "", dtClienteEspecifico.Rows(0)(3))),
        CDate(If(IsDBNull(dtClienteEspecifico.Rows(0)(4)), NacimientoDateTimePicker.Value, dtClienteEspecifico.Rows(0)(4))),
        CStr(If(IsDBNull(dtClienteEspecifico.Rows(0)(5)), "", dtClienteEspecifico.Rows(0)(5))),
        CStr(If(IsDBNull(dtClienteEspecifico.Rows(0)(6)), False, dtClienteEspecifico.Rows(0)(6))),
        CStr(If(IsDBNull(dtClienteEspecifico.Rows(0)(7)), "", dtClienteEspecifico.Rows(0)(7))),
        CInt(If(IsDBNull(dtClienteEspecifico.Rows(0)(8)), 1, dtClienteEspecifico.Rows(0)(8))),
        CBool(If(IsDBNull(dtClienteEspecifico.Rows(0)(9)), False, dtClienteEspecifico.Rows(0)(9))))
        NombrePaquete = Paquete
        ' Age is whole years from days divided by 365 and truncated. For example, 10000 days gives
        ' 27.39, so 27. This reads the picker after CargarDatos has run.
        EdadCuadroDeTexto.Text = Int(DateDiff(DateInterval.Day, Me.NacimientoDateTimePicker.Value, Now) / 365)
    End Sub

End Class
