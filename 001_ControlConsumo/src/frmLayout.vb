' Shows one salon's floor plan as a Syncfusion diagram of table and wall symbols, coloured by
' whether each table is occupied, and lets the user either edit the layout or work with tables.
' Redibujar rebuilds the diagram from the Simbolo rows for _salonId, and it stores each node's
' name in the row's "descripcion" column. Mouse, menu and save handlers then find the row for a
' node by that name in dtSimbolos. In edit mode, Guardar_Cambios copies node geometry back into
' dtSimbolos and writes it with SQL. Otherwise Load asks for a login and checks the shift.
' Clicking a table or typing its code goes through buscar, which opens an order form, creates a
' visit, or finishes a move or merge through CambiarMesa. The caller sets the public mode flags
' and calls ini_ before showing the form.
Imports Syncfusion.Windows.Forms.Diagram
Imports Syncfusion.Windows.Forms.Tools
Imports Syncfusion.Windows.Forms
Imports ControlConsumoLib
Imports ConfigRennelor

Public Class frmLayout
    ''' <summary>
    ''' Palette loaded from Simbolos.edp in Load. Node 0 is cloned for every table ("mesa") and node
    ''' 1 for every wall ("muro"), both in Redibujar and in InsertarItem.
    ''' </summary>
    Private Paleta As Syncfusion.Windows.Forms.Diagram.Controls.PaletteGroupView
    ''' <summary>
    ''' Symbol rows for the current salon, reloaded by each Redibujar. "descripcion" holds the
    ''' diagram node name used to match rows to nodes. "temp_vb" marks rows to delete, and SimboloId
    ''' -1 marks rows not yet inserted.
    ''' </summary>
    Private dtSimbolos As System.Data.DataTable
    ReadOnly ctlSim As New ctlSimbolos

    ''' <summary>
    ''' Load reads this flag, so ini_ must be called before the form is shown to get the
    ''' table-operating mode instead of the layout editor.
    ''' </summary>
    Dim _EditMode As Boolean = True
    ''' <summary>
    ''' Name of the row column whose value becomes a table's main label. Load replaces it from
    ''' Configuraciones, and Redibujar may switch it to "Descripcion".
    ''' </summary>
    Dim LayoutSymbolDescripcion As String = "Codigo"
    ''' <summary>
    ''' Created only when _EditMode is False. The focus calls at the end of Load and the clearing in
    ''' buscar rely on it existing in that mode.
    ''' </summary>
    Dim txtCodigo As System.Windows.Forms.ToolStripTextBox
    ''' <summary>
    ''' Replaced in Load by the first salon returned, and changed afterwards only by the salon radio
    ''' buttons. Redibujar and new inserts use it.
    ''' </summary>
    Private _salonId As Integer = 1
    Private _nuevo As Boolean = False
    ''' <summary>
    ''' Table chosen in this form. Callers read it through getMesaID or
    ''' devolverMesaIDParaCambiarMesa after the dialog closes.
    ''' </summary>
    Dim _mesaID As Integer = 0
    ''' <summary>
    ''' The source table and visit for a move or merge. The two-argument CambiarMesa sets them
    ''' before the form is shown, and the four-argument CambiarMesa reads them.
    ''' </summary>
    Dim _mesaOrignal As String = ""
    Dim _visitaIDoriginal As Integer = 0
    ''' <summary>
    ''' Outputs of the four-argument CambiarMesa: whether the target table was occupied, and the
    ''' visit the accounts were merged into.
    ''' </summary>
    Public _Ocupada As Boolean
    Public _VisitaDest As Integer
    ''' <summary>
    ''' Symbol under the last mouse-up, or -1 when none. Every context-menu handler returns early on
    ''' -1.
    ''' </summary>
    Dim SimboloId As Integer = -1
    ReadOnly ctlMesa1 As ControlConsumoLib.ctlMesas = New ControlConsumoLib.ctlMesas
    ReadOnly ctlVis As ControlConsumoLib.ctlVisitas = New ControlConsumoLib.ctlVisitas
    Public _meseroID As Integer = 0
    Public _TipoUsuarioID As Integer = 0
    Dim _soloMesas As Boolean = True
    ''' <summary>
    ''' Caller-set modes. Splitting accounts and changing tables make buscar return a table or visit
    ''' and close, and they also skip the login in Load. Fast-food mode changes which order form
    ''' opens and skips the re-login after an order.
    ''' </summary>
    Public _ParaSeparaCuentas1 As Boolean = False
    Public _ParaCambiarMesa As Boolean = False
    Public _pedidoComidaRapida As Boolean = False

    Public _pedidoEnEspera As Boolean = False
    ''' <summary>
    ''' Set after Enter so that the next key press first clears whatever is left in the code box
    ''' before a new code is typed.
    ''' </summary>
    Dim terminoLeer As Boolean = False


    Public Function getMesaID() As Integer
        Return _mesaID
    End Function


    ''' <summary>
    ''' Records the source table code and visit. A caller in change-table mode calls this before
    ''' showing the form, because the four-argument overload acts on these values.
    ''' </summary>
    Public Sub CambiarMesa(mesaOri As String, visitaIDori As Integer)
        Me._mesaOrignal = mesaOri
        Me._visitaIDoriginal = visitaIDori
    End Sub


    ''' <summary>
    ''' Must run before Load. Passing False turns off layout editing and turns on login, code entry
    ''' and table actions.
    ''' </summary>
    Public Sub ini_(act As Boolean)
        _EditMode = act
    End Sub

    ''' <summary>
    ''' Load runs in this order: read the label column, build the salon buttons, add code entry in
    ''' non-edit mode, load the palette and colour pickers, then log in and check the shift in
    ''' non-edit mode, and finally draw the plan once.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Rows(0) assumes the configuration row exists. A null value falls back to the "Codigo"
        ' column.
        LayoutSymbolDescripcion = ControlConsumoLib.VariableGeneral.NZ(ControlConsumoLib.BD.ConsultaVer("select LayoutSymbolDescripcion from Configuraciones where idConfiguracion=" & ControlConsumoLib.VariableGeneral.gConfiguracionID).Rows(0).Item(0), "Codigo")
        Dim obj As New ControlConsumoLib.ctlSalones
        Dim dtSalones As DataTable = obj.devolverSalonesPorNombre
        Dim tstSalon As Syncfusion.Windows.Forms.Tools.ToolStripRadioButton
        ' Each salon button keeps its SalonID in Tag. The first salon becomes current and is
        ' checked before the handler is attached, so no redraw happens until the explicit
        ' Redibujar at the end of Load.
        For i = 0 To dtSalones.Rows.Count - 1
            tstSalon = New Syncfusion.Windows.Forms.Tools.ToolStripRadioButton()
            tstSalon.Name = dtSalones.Rows(i)("Nombre")
            tstSalon.Font = New System.Drawing.Font("Microsoft Sans Serif", 13, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            tstSalon.Text = dtSalones.Rows(i)("Nombre")
            tstSalon.Tag = dtSalones.Rows(i)("SalonID")
            If (i = 0) Then
                _salonId = dtSalones.Rows(i)("SalonID")
                tstSalon.Checked = True
            End If
            AddHandler tstSalon.CheckedChanged, AddressOf CheckedChanged
            Me.texSalones.Items.Add(tstSalon)
        Next


        ' In table mode, pressing Enter in the code box and clicking the search button both end in
        ' buscar.
        If _EditMode = False Then
            txtCodigo = New System.Windows.Forms.ToolStripTextBox
            txtCodigo.Name = "CodigoMesa"
            txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            txtCodigo.Text = ""
            txtCodigo.Tag = ""
            txtCodigo.Width = 50
            txtCodigo.Focus()
            AddHandler txtCodigo.KeyPress, AddressOf txtCodigo_KeyPress
            Me.texSalones.Items.Add(txtCodigo)
            Dim btnCodigo As New System.Windows.Forms.ToolStripButton
            btnCodigo.Name = "ButtoMesa"
            btnCodigo.Image = My.Resources.search_icon
            AddHandler btnCodigo.Click, AddressOf ClickButton
            Me.texSalones.Items.Add(btnCodigo)
        End If


        Paleta = New Syncfusion.Windows.Forms.Diagram.Controls.PaletteGroupView()
        Paleta.LoadPalette("Simbolos.edp")

        ' The four colours come from user settings. Each picker shows a swatch drawn by Pintar and
        ' is hosted in ToolStripEx2. Redibujar reads the pickers' SelectedColor, not the settings.
        Dim colorLibres As System.Drawing.Color = My.Settings.SettingMesaLibre
        Dim colorOcupadas As System.Drawing.Color = My.Settings.SettingMesaOcupada
        Dim colorFondo As System.Drawing.Color = My.Settings.SettingFondo
        Dim colorOtros As System.Drawing.Color = My.Settings.SettingOtro

        CPBFondo.Image = Pintar(colorFondo.ToArgb)
        CPBFondo.SelectedColor = colorFondo
        Dim ctlFondo = New ToolStripControlHost(CPBFondo)
        Me.ToolStripEx2.Items.Add(ctlFondo)

        CPBOcupadas.Image = Pintar(colorOcupadas.ToArgb)
        CPBOcupadas.SelectedColor = colorOcupadas
        Dim ctlOcupadas = New ToolStripControlHost(CPBOcupadas)
        Me.ToolStripEx2.Items.Add(ctlOcupadas)

        CPBLibre.Image = Pintar(colorLibres.ToArgb)
        CPBLibre.SelectedColor = colorLibres
        Dim ctlLibres = New ToolStripControlHost(CPBLibre)
        Me.ToolStripEx2.Items.Add(ctlLibres)

        CPBOtros.Image = Pintar(colorOtros.ToArgb)
        CPBOtros.SelectedColor = colorOtros
        Dim ctlOtros = New ToolStripControlHost(CPBOtros)
        Me.ToolStripEx2.Items.Add(ctlOtros)
        Dim mostrarProgramados As Boolean = False
        If _EditMode = False Then
            Me.ToolStripEx1.Visible = False
            Me.ToolStripEx2.Visible = False
            Me.CMSESimbolo.Items("tsmModificar").Visible = False
            Me.CMSESimbolo.Items("tsmEliminar").Visible = False
            ' Picking a target table for splitting accounts or changing tables keeps the caller's
            ' user, so neither login nor shift check happens.
            If _ParaSeparaCuentas1 Or Me._ParaCambiarMesa Then

            Else
                ' The form hides while the password dialog is modal. A _TipoUsuarioID of 0 or less
                ' closes the form. Otherwise the user id, type and name are kept for orders and
                ' the title.
                Me.Hide()
                Dim frm As New frmInputBoxPassword
                frm.ShowDialog()
                Me.Show()
                If (frm._TipoUsuarioID > 0) Then
                    _meseroID = frm._MeseroID
                    _TipoUsuarioID = frm._TipoUsuarioID
                    Me.Text = Me.Text & " - Usuario: " & frm._Nombre
                    _soloMesas = frm._Mesas
                Else
                    Me.Close()
                End If

                ' Shift checks apply only when shifts are managed. A cash-register PC without a
                ' current shift is asked to open one, and declining closes the form. Any other PC
                ' needs a shift open on some PC, or the form closes.
                If ConfigToptech.configuration.gManejaTurnos Then
                    If My.Settings.SettingEsCaja = True Then
                        Dim InicioSiNo As String = ""

                        Dim ctlTur As New ControlConsumoLib.clsTurnos
                        If (ctlTur.getInfoTurnoActual(InicioSiNo) = False) Then
                            Dim rs As MsgBoxResult
                            rs = MsgBox("Necesita abrir el turno", MsgBoxStyle.YesNo, " Turno ")
                            If (rs = MsgBoxResult.Yes) Then
                                Dim frmture As New frmControlCajaTurno
                                ' The shift dialog collects opening amounts, which are converted
                                ' with CDbl and passed to Iniciar. mostrarProgramados starts
                                ' False, so the scheduled-orders prompt appears only if Iniciar
                                ' sets it.
                                frmture.ini_(_meseroID, False, True, _TipoUsuarioID)
                                frmture.ShowDialog()

                                ctlTur.Iniciar(Me._meseroID, Now, CDbl(frmture.txtTotalBs.Text), CDbl(frmture.txtTotalDolares.Text), frmture.rbAM.Checked, mostrarProgramados)

                                If mostrarProgramados = True Then
                                    Dim resCan As MsgBoxResult = MsgBox("Desea ver el detalle de los pedidos programados?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, " Anticipos ")
                                    If resCan = MsgBoxResult.Yes Then
                                        Dim frmped As New frmReportePedidosParaLlevar
                                        frmped.rbRecoger.Checked = True
                                        frmped.Show()


                                    End If
                                End If

                                If (ctlTur.getInfoTurnoActual(InicioSiNo) = True) Then

                                End If

                            Else
                                Me.Close()
                                Return
                            End If
                        Else

                        End If
                    Else

                        Dim ctlTurno As New ControlConsumoLib.clsTurnos
                        If (ctlTurno.getInfoTurnoActualEnCualquierPC() = False) Then
                            MsgBox("El Cajero necesita abrir su turno")
                            Me.Close()
                            Return
                        End If

                    End If

                End If



            End If

        Else
            ' In edit mode the occupy action is hidden from the context menu, and the modify and
            ' delete items stay visible.
            Me.CMSESimbolo.Items("tsmOcuparDesocupar").Visible = False

        End If
        Redibujar()


        ' Focus goes to the code box so keyed or scanned table codes go straight to
        ' txtCodigo_KeyPress.
        If _EditMode = False Then
            txtCodigo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Builds a 32x32 swatch. The fill starts at (1,1), so the top and left pixel rows stay
    ''' unpainted.
    ''' </summary>
    Private Function Pintar(colorARGB As Integer) As System.Drawing.Image
        Dim b As New Bitmap(32, 32)
        Dim g As Graphics = Graphics.FromImage(b)
        g.FillRectangle(New SolidBrush(Color.FromArgb(colorARGB)), New System.Drawing.Rectangle(1, 1, 32, 32))
        Return b
    End Function

    ''' <summary>
    ''' Rebuilds the whole diagram from the database. Any node moves not yet saved through
    ''' Guardar_Cambios are discarded, and so are rows added by InsertarItem but not yet saved,
    ''' because dtSimbolos is reloaded here.
    ''' </summary>
    Private Sub Redibujar()
        Me.Diagram1.Model.Clear()
        Me.Diagram1.Model.BackgroundStyle.Color = Me.CPBFondo.SelectedColor
        Me.Diagram1.View.BackgroundColor = Me.CPBFondo.SelectedColor

        dtSimbolos = ctlSim.devolver(_salonId)
        Try
            Dim id As Integer = 0
            ' Cloning from this collection means palette node 0 must be the table shape and node 1
            ' the wall shape.
            Dim nodos As New Syncfusion.Windows.Forms.Diagram.NodeCollection(Me.Paleta.Palette.Nodes)

            For Each row As DataRow In dtSimbolos.Rows
                Dim item As Group
                Select Case CStr(row("tipo"))
                    Case "mesa"
                        item = CType(nodos(0).Clone(), Group)

                        ' The tag packs four fields separated by "|": Ocupada, MesaID, visitaID
                        ' and ImprimioCuenta, for example "True|12|345|1". Null fields become
                        ' empty strings, so a free table may read "False|12||". Diagram1_MouseUp
                        ' and the occupy handler split this tag.
                        item.Tag = row("Ocupada") & "|" & row("MesaID") & "|" & row("visitaID") & "|" & row("ImprimioCuenta")

                        ' For style values 309, 546 and 343 the label column becomes
                        ' "Descripcion". The field keeps that value for the rest of the form's
                        ' life.
                        If CInt(ConfigToptech.configuration.gStyleBoliches1) = 309 Or CInt(ConfigToptech.configuration.gStyleBoliches1) = 546 Or CInt(ConfigToptech.configuration.gStyleBoliches1) = 343 Then
                            LayoutSymbolDescripcion = "Descripcion"
                        End If
                        Dim label1 As New Syncfusion.Windows.Forms.Diagram.Label(item, ControlConsumoLib.VariableGeneral.NZ(row(LayoutSymbolDescripcion), ""))
                        label1.FontStyle.Size = 11
                        label1.FontStyle.Bold = True
                        item.Labels.Add(label1)

                        ' With style value 252, the waiter's name is shown after six line breaks
                        ' and the client after eleven, stacking them under the main label. Other
                        ' styles show only the client, after six breaks. Empty values add no
                        ' label.
                        If CInt(ConfigToptech.configuration.gStyleBoliches1) = 252 Then
                            If (row("Mesero").ToString.Length > 0) Then
                                Dim label2 As New Syncfusion.Windows.Forms.Diagram.Label(item, vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ControlConsumoLib.VariableGeneral.NZ(row("Mesero"), ""))
                                label2.FontStyle.Size = 10
                                item.Labels.Add(label2)
                            End If

                            If (row("Cliente").ToString.Length > 0) Then
                                Dim label3 As New Syncfusion.Windows.Forms.Diagram.Label(item, vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ControlConsumoLib.VariableGeneral.NZ(row("Cliente"), ""))
                                label3.FontStyle.Size = 8
                                item.Labels.Add(label3)
                            End If
                        Else
                            If (row("Cliente").ToString.Length > 0) Then
                                Dim label3 As New Syncfusion.Windows.Forms.Diagram.Label(item, vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ControlConsumoLib.VariableGeneral.NZ(row("Cliente"), ""))
                                label3.FontStyle.Size = 8
                                item.Labels.Add(label3)
                            End If
                        End If


                    Case "muro"
                        item = CType(nodos(1).Clone(), Group)
                        item.Tag = Nothing
                    ' Rows whose tipo is neither "mesa" nor "muro" are skipped and get no node.
                    Case Else
                        item = Nothing
                End Select

                If item IsNot Nothing Then

                    item.PinPoint = New PointF(row("posicionX"), row("posicionY"))
                    item.Size = New System.Drawing.Size(row("tamanoX"), row("tamanoY"))
                    item.Rotate(row("rotacion"))

                    ' In table mode nodes cannot be dragged, so clicks only select tables.
                    If (_EditMode = False) Then

                        item.EditStyle.AllowMove = False

                    End If
                    If item.Tag IsNot Nothing Then
                        Dim arr As String() = item.Tag.ToString.Trim.Split("|")

                        ' The first tag field depends on how Ocupada comes back: "1", "-1" (VB's
                        ' integer True) and "True" mean occupied. An occupied table with
                        ' ImprimioCuenta above 0 turns yellow. "False" and "0" get the free
                        ' colour, and anything else, such as an empty field, gets the "otros"
                        ' colour.
                        Select Case arr(0)

                            Case "1"
                                If ControlConsumoLib.VariableGeneral.NZ(arr(3), 0) > 0 Then
                                    PintarNodo(item, Color.Yellow)
                                Else
                                    PintarNodo(item, Me.CPBOcupadas.SelectedColor)
                                End If
                            Case "-1"
                                If ControlConsumoLib.VariableGeneral.NZ(arr(3), 0) > 0 Then
                                    PintarNodo(item, Color.Yellow)
                                Else
                                    PintarNodo(item, Me.CPBOcupadas.SelectedColor)
                                End If
                            Case "True"

                                If ControlConsumoLib.VariableGeneral.NZ(arr(3), 0) > 0 Then
                                    PintarNodo(item, Color.Yellow)
                                Else
                                    PintarNodo(item, Me.CPBOcupadas.SelectedColor)
                                End If
                            Case "False"
                                PintarNodo(item, Me.CPBLibre.SelectedColor)
                            Case "0"
                                PintarNodo(item, Me.CPBLibre.SelectedColor)
                            Case Else
                                PintarNodo(item, Me.CPBOtros.SelectedColor)
                        End Select
                        ' Tables are named from the "Nombre" column, while walls keep their
                        ' "descripcion". AppendChild returns the new child index, or -1 when
                        ' nothing was added.
                        item.Name = row("Nombre").ToString.Trim
                        id = Me.Diagram1.Model.AppendChild(item)
                    Else
                        PintarNodo(item, Me.CPBOtros.SelectedColor)
                        item.Name = row("descripcion").ToString.Trim
                        id = Me.Diagram1.Model.AppendChild(item)
                    End If
                    ' Writes back the name the model actually holds. That keeps later
                    ' GetChildByName lookups by "descripcion" matching this row.
                    If id <> (-1) Then
                        row("descripcion") = Me.Diagram1.Model.GetChild(id).Name
                    End If

                End If
            Next
        Catch ex As Exception
            MsgBox("here1 - " & ex.Message)
        End Try
        Me.Diagram1.View.SelectionList.Clear()
        Me.Diagram1.UpdateView()

    End Sub

    ''' <summary>
    ''' Errors from saving are swallowed, so a failed save shows no message.
    ''' </summary>
    Private Sub TSBGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBGuardar.Click
        Try

            Guardar_Cambios(dtSimbolos)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works in two passes. First it copies each node's position, size and rotation from the
    ''' diagram into its dtSimbolos row, matched by "descripcion". Then it writes every row of tabla
    ''' to the database according to "temp_vb" and SimboloId. Every caller here passes dtSimbolos.
    ''' </summary>
    Sub Guardar_Cambios(ByRef tabla As DataTable)
        Dim row As DataRow

        For Each row In dtSimbolos.Rows
            Dim item As Group

            item = Me.Model1.GetChildByName(row("descripcion"))
            If item IsNot Nothing Then
                ' Keeps the text before any comma, so with a comma decimal separator "123,75"
                ' becomes 123. CInt then converts the rest.
                row("posicionX") = CInt(Split(item.PinPoint.X.ToString, ",")(0))
                row("posicionY") = CInt(Split(item.PinPoint.Y.ToString, ",")(0))
                row("tamanoX") = CInt(Split(item.Size.Width.ToString, ",")(0))
                row("tamanoY") = CInt(Split(item.Size.Height.ToString, ",")(0))
                row("rotacion") = CInt(Split(item.RotationAngle.ToString, ",")(0))
            End If
        Next


        ' A row marked "Eliminar" first has its table links set to NULL and is then deleted. Any
        ' other row is updated when it has an id, and inserted when SimboloId is -1.
        Dim sql As String = ""
        For Each row In tabla.Rows
            Select Case row("temp_vb").ToString
                Case "Eliminar"
                    sql = "UPDATE Mesas SET SimboloId = NULL WHERE SimboloId = " & row("SimboloId")
                    ControlConsumoLib.BD.ConsultWithOutAlerts(sql)
                    sql = "DELETE FROM Simbolo WHERE SimboloId = " & row("SimboloId")
                    ControlConsumoLib.BD.ConsultWithOutAlerts(sql)
                Case Else
                    Dim id As Integer = CInt(row("SimboloId"))
                    If id <> (-1) Then
                        ' Single quotes in the description are doubled so the SQL string literal
                        ' stays intact.
                        sql = "UPDATE Simbolo SET posicionX=" & row("posicionX") & ",posicionY=" & row("posicionY") & ",tamanoX=" & row("tamanoX") & "," & " tamanoY=" & row("tamanoY") & ",rotacion= " & row("rotacion") & " ,Descripcion = '" & Replace(row("Descripcion").ToString, "'", "''") & "' " & " WHERE SimboloId = " & id
                        ControlConsumoLib.BD.ConsultWithOutAlerts(sql)
                    Else
                        ' The next id is MAX(SimboloId)+1, or 1 for an empty table. It is written
                        ' explicitly only when the style value is 60 or less. For higher values
                        ' the database assigns the id, and this value is only what is stored back
                        ' in the row.
                        Dim siguiente As Integer = ControlConsumoLib.VariableGeneral.NZ(ControlConsumoLib.BD.ConsultaVer("SELECT MAX(SimboloId) FROM Simbolo").Rows(0).Item(0), 0) + 1
                        If (ConfigToptech.configuration.gStyleBoliches1 <= 60) Then
                            sql = "INSERT INTO Simbolo(SimboloID,posicionX, posicionY, tamanoX, tamanoY, rotacion, tipo, descripcion, salonID) VALUES(" & siguiente & "," & row("posicionX") & ", "
                            sql = sql & row("posicionY") & ", " & row("tamanoX") & ", " & row("tamanoY") & ", " & row("rotacion") & ", '" & row("tipo") & "', '" & Replace(row("descripcion").ToString, "'", "''") & "'," & _salonId & ")"
                        Else
                            sql = "INSERT INTO Simbolo(posicionX, posicionY, tamanoX, tamanoY, rotacion, tipo, descripcion, salonID) VALUES("
                            sql = sql & row("posicionX") & ", " & row("posicionY") & ", " & row("tamanoX") & ", " & row("tamanoY") & ", " & row("rotacion") & ", '" & row("tipo") & "', '" & Replace(row("descripcion").ToString, "'", "''") & "'," & _salonId & ")"
                        End If


                        ControlConsumoLib.BD.ConsultWithOutAlerts(sql)
                        sql = "UPDATE Mesas SET SalonID= " & _salonId & " WHERE SimboloId = " & row("SimboloId")
                        ControlConsumoLib.BD.ConsultWithOutAlerts(sql)
                        ' Storing an id in the row makes later saves in the same session update
                        ' this symbol instead of inserting it again.
                        row("SimboloId") = siguiente
                    End If
            End Select
        Next
    End Sub


    ''' <summary>
    ''' Clones the palette node for tipo, appends it to the diagram and adds a matching dtSimbolos
    ''' row with SimboloId -1, the node's geometry, tipo and name, in the table's column order. Any
    ''' other tipo leaves position at -1, so the clone throws and the function returns False.
    ''' </summary>
    Private Function InsertarItem(ByVal tipo As String) As Boolean
        Try
            Dim position As Integer = -1
            Dim item As Group
            Dim index As Integer = (-1)


            Select Case tipo

                Case "mesa"
                    position = 0
                Case "muro"
                    position = 1
            End Select


            Dim nodos As Syncfusion.Windows.Forms.Diagram.NodeCollection = Me.Paleta.Palette.Nodes
            item = CType(nodos(position).Clone(), Group)

            If tipo = "mesa" Then
                ' New tables start at 75x95. Walls keep the palette size.
                item.Size = New System.Drawing.Size(75, 95)
            End If

            index = Me.Diagram1.Model.AppendChild(item)
            dtSimbolos.Rows.Add(-1, CInt(Me.Diagram1.Model.GetChild(index).PinPoint.X), CInt(Me.Diagram1.Model.GetChild(index).PinPoint.Y), CInt(Me.Diagram1.Model.GetChild(index).Size.Width), CInt(Me.Diagram1.Model.GetChild(index).Size.Height), CInt(Me.Diagram1.Model.GetChild(index).RotationAngle), tipo, "temp_vb", Me.Diagram1.Model.GetChild(index).Name)
            ' Clearing row state is harmless here, because saving decides by SimboloId and
            ' "temp_vb" rather than by RowState.
            dtSimbolos.AcceptChanges()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The wall exists only in the diagram and dtSimbolos until the next save, so a redraw before
    ''' saving loses it.
    ''' </summary>
    Private Sub TSBInsertarMuro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBInsertarMuro.Click
        InsertarItem("muro")
    End Sub

    ''' <summary>
    ''' After the new-table dialog returns OK, the symbol is inserted and saved right away. The
    ''' highest SimboloId is then taken as the new symbol and linked to the chosen table before
    ''' redrawing. This depends on the new row being the one with the largest id.
    ''' </summary>
    Private Sub TSBInsertarMesa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBInsertarMesa.Click

        Dim result = frmNuevaMesa.ShowDialog()
        Select Case result
            Case Windows.Forms.DialogResult.OK
                If InsertarItem("mesa") Then
                    Guardar_Cambios(dtSimbolos)
                    Dim nuevoSimboloId As Integer = ControlConsumoLib.BD.ConsultaVer("SELECT MAX(SimboloId) FROM Simbolo").Rows(0).Item(0)
                    ControlConsumoLib.BD.ConsultWithOutAlerts("UPDATE Mesas SET SimboloId = " & nuevoSimboloId.ToString & " WHERE ID = " & frmNuevaMesa.MesaId.ToString)
                    Redibujar()
                End If

            Case Windows.Forms.DialogResult.Cancel

        End Select
    End Sub

    ''' <summary>
    ''' Resets the selected symbol, then finds the node under the cursor and its row by name. The
    ''' row gives SimboloId and the menu header text. In table mode a click on a table acts at once
    ''' through buscar. In edit mode the context menu opens. A right-click on empty space opens the
    ''' menu with the occupy item hidden.
    ''' </summary>
    Private Sub Diagram1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Diagram1.MouseUp
        Try
            Dim tipo As String = ""
            Me.SimboloId = -1

            Select Case Me.Diagram1.Controller.NodesHit.Count
                Case Is > 0
                    Dim nodes As New Syncfusion.Windows.Forms.Diagram.NodeCollection
                    Dim pp As New PointF(e.X, e.Y)
                    Model1.GetChildrenAtPoint(nodes, pp)
                    If nodes.Count = 0 Then
                        Return
                    End If


                    Dim nodo As Node = nodes(0)
                    Dim dr As DataRow
                    For Each dr In dtSimbolos.Rows

                        If dr("descripcion") = nodo.Name Then
                            tipo = dr("tipo")
                            Me.SimboloId = dr("SimboloId")
                            Me.SIMBOLOToolStripMenuItem.Text = nodo.Name
                            Select Case tipo
                                Case "mesa"

                                    If _EditMode = False Then
                                        Me.tsmOcuparDesocupar.Visible = True
                                        Dim esVisible As Boolean = True

                                        Dim arr As String() = nodo.Tag.ToString.Trim.Split("|")
                                        ' An empty visit field is replaced with 0 before
                                        ' conversion. For example, "False|7||" gives buscar("7",
                                        ' 0), which opens a new visit for table 7.
                                        If arr(2).Length = 0 Then
                                            arr(2) = 0
                                        End If
                                        ' A MesaID of 0 means the symbol has no table linked, so
                                        ' the click does nothing.
                                        If CDbl(arr(1)) > 0 Then
                                            buscar(arr(1), arr(2), False)
                                        End If

                                    End If


                                Case "muro"
                                    Me.tsmOcuparDesocupar.Visible = False
                            End Select
                        End If


                    Next

                    Me.Diagram1.View.SelectionList.Clear()
                    Me.Diagram1.UpdateView()

                    If _EditMode Then
                        Me.CMSESimbolo.Show(Me.Diagram1, New System.Drawing.Point(e.X, e.Y))
                    End If

                Case Else
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        Me.tsmOcuparDesocupar.Visible = False
                        Me.CMSESimbolo.Show(Me.Diagram1, New System.Drawing.Point(e.X, e.Y))
                    End If
            End Select
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Removes the node of the selected symbol, marks its row "Eliminar" and saves at once. The
    ''' save detaches the Mesas rows and deletes the Simbolo row.
    ''' </summary>
    Private Sub EliminarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        If Me.SimboloId = (-1) Then
            Return
        End If
        Dim dr As DataRow

        For Each dr In Me.dtSimbolos.Rows
            If dr("SimboloId") = Me.SimboloId Then
                Dim nodo As Node = Diagram1.Model.GetChildByName(dr("descripcion"))
                If (Diagram1.Model.RemoveChild(nodo)) Then
                    dr("temp_vb") = "Eliminar"

                    Guardar_Cambios(dtSimbolos)
                End If
            End If
        Next
    End Sub

    Private Sub Diagram1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Diagram1.KeyDown
        Try

            e.Handled = True

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Takes Object, so the property calls are late-bound. A Group recurses into its children, and
    ''' the five listed basic shapes get the fill colour. The match is on the exact type name, so
    ''' any other node type, including subclasses, is left unchanged.
    ''' </summary>
    Private Sub PintarNodo(ByVal nodo As Object, ByVal color As Color)
        Try

            Dim i As Integer = 0

            Select Case nodo.GetType.ToString
                Case "Syncfusion.Windows.Forms.Diagram.Group"

                    While i < nodo.ChildCount
                        PintarNodo(nodo.getchild(i), color)
                        i += 1
                    End While
                Case "Syncfusion.Windows.Forms.Diagram.Rectangle", "Syncfusion.Windows.Forms.Diagram.Circle", "Syncfusion.Windows.Forms.Diagram.RoundRect", "Syncfusion.Windows.Forms.Diagram.Ellipse", "Syncfusion.Windows.Forms.Diagram.Polygon"
                    nodo.FillStyle.Color = color
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the selected symbol's node to the diagram selection so it can be moved or resized. The
    ''' change reaches the database only on the next save.
    ''' </summary>
    Private Sub ModificarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        If Me.SimboloId = (-1) Then
            Return
        End If
        Dim dr As DataRow

        For Each dr In Me.dtSimbolos.Rows
            If dr("SimboloId") = Me.SimboloId Then
                Dim nodo As Node = Diagram1.Model.GetChildByName(dr("descripcion"))
                Me.Diagram1.View.SelectionList.Add(nodo)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Each colour handler updates its swatch, saves the colour to user settings and redraws,
    ''' because Redibujar reads the pickers when it paints nodes.
    ''' </summary>
    Private Sub CPBOcupadas_ColorSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CPBOcupadas.ColorSelected
        CPBOcupadas.Image = Pintar(CPBOcupadas.SelectedColor.ToArgb)
        My.Settings.SettingMesaOcupada = Me.CPBOcupadas.SelectedColor
        My.Settings.Save()
        Redibujar()
    End Sub

    Private Sub CPBLibre_ColorSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CPBLibre.ColorSelected
        CPBLibre.Image = Pintar(CPBLibre.SelectedColor.ToArgb)
        My.Settings.SettingMesaLibre = Me.CPBLibre.SelectedColor
        My.Settings.Save()
        Redibujar()
    End Sub

    Private Sub CPBOtros_ColorSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CPBOtros.ColorSelected
        CPBOtros.Image = Pintar(CPBOtros.SelectedColor.ToArgb)
        My.Settings.SettingOtro = Me.CPBOtros.SelectedColor
        My.Settings.Save()
        Redibujar()
    End Sub

    Private Sub CPBFondo_ColorSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CPBFondo.ColorSelected
        CPBFondo.Image = Pintar(CPBFondo.SelectedColor.ToArgb)
        My.Settings.SettingFondo = Me.CPBFondo.SelectedColor
        My.Settings.Save()
        Redibujar()
    End Sub

    ''' <summary>
    ''' Reloads from the database, so unsaved layout changes are lost.
    ''' </summary>
    Private Sub TSBRedibujar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRedibujar.Click
        Redibujar()
    End Sub

    Private Sub OcuparDesocuparToolStripMenuItem_Click_old(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.SimboloId = (-1) Then
            Return
        End If
        Dim dr As DataRow

        For Each dr In Me.dtSimbolos.Rows
            If dr("SimboloId") = Me.SimboloId Then
                Dim nodo As Node = Diagram1.Model.GetChildByName(dr("descripcion"))

                If nodo.Tag IsNot Nothing Then
                    Select Case nodo.Tag.ToString
                        Case "1"
                            PintarNodo(nodo, Me.CPBLibre.SelectedColor)
                        Case "True"
                            PintarNodo(nodo, Me.CPBLibre.SelectedColor)
                        Case "0"
                            PintarNodo(nodo, Me.CPBOcupadas.SelectedColor)
                        Case "False"
                            PintarNodo(nodo, Me.CPBOcupadas.SelectedColor)
                        Case Else
                            PintarNodo(nodo, Me.CPBOtros.SelectedColor)
                    End Select
                Else
                    PintarNodo(nodo, Me.CPBOtros.SelectedColor)
                End If
                dr("Ocupada") = nodo.Tag

            End If
        Next
        Guardar_Cambios(dtSimbolos)
    End Sub

    ''' <summary>
    ''' Reads the table and visit from the selected symbol's tag and hands them to buscar, the same
    ''' as clicking the table in table mode. A node without a tag is only repainted. The plan is
    ''' redrawn afterwards in either case.
    ''' </summary>
    Private Sub OcuparDesocuparToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOcuparDesocupar.Click
        If Me.SimboloId = (-1) Then
            Return
        End If
        Dim dr As DataRow

        For Each dr In Me.dtSimbolos.Rows
            If dr("SimboloId") = Me.SimboloId Then


                Dim nodo As Node = Diagram1.Model.GetChildByName(dr("descripcion"))
                If nodo.Tag IsNot Nothing Then
                    Dim arr As String() = nodo.Tag.ToString.Trim.Split("|")
                    If arr(2).Length = 0 Then
                        arr(2) = 0
                    End If

                    buscar(arr(1), arr(2), False)
                Else
                    PintarNodo(nodo, Me.CPBOtros.SelectedColor)
                End If

            End If
        Next
        Redibujar()
    End Sub

    ''' <summary>
    ''' Returns the visit buscar put into ctlVis before closing in split-accounts mode.
    ''' </summary>
    Public Function devolverVisitaParaSeparaCuentas() As Integer
        Return ctlVis.GetID

    End Function

    Public Function devolverMesaIDParaCambiarMesa() As Integer
        Return Me._mesaID
    End Function

    ''' <summary>
    ''' Routes a table choice. It first refuses a table already opened today for style values 139
    ''' and 150. It then confirms that visitaId is still the table's latest active visit. An
    ''' occupied table opens its order or finishes a split or move. A free table gets a new visit or
    ''' finishes a move or split. Afterwards it may ask for a login again and redraws. Every call in
    ''' this class passes enEspera as False.
    ''' </summary>
    Public Sub buscar(mesaID As String, visitaId As Integer, enEspera As Boolean)
        If CInt(ConfigToptech.configuration.gStyleBoliches1) = 139 Or CInt(ConfigToptech.configuration.gStyleBoliches1) = 150 Then
            If ctlVis.yaAbrioHoy(mesaID) Then
                MsgBox("Esa mesa ya fue ocupada el día de hoy")
                txtCodigo.Text = ""
                Return
            End If
        End If
        If mesaID <> "0" Then
            ctlVis.ToLoadLastVisitaActivaByMesaID(mesaID)

            ' Guards against a stale tag. For example, if the tag says visit 345 but the latest
            ' active visit is now 350, the user is told and the plan is redrawn.
            If ctlVis.GetID <> visitaId Then
                MsgBox("Esta mesa ya tiene otra cuenta, se refrescara el listado, intente de nuevo")
                Redibujar()
                Return
            End If
        Else
            If visitaId > 0 Then
            Else
            End If
        End If

        ' Table 0 with visit 0 has nothing to open, as when a typed code matched no table. The
        ' plan is only refreshed.
        If mesaID = 0 And visitaId = 0 Then
            Redibujar()
            Return
        End If
        Dim meseroID As Integer = _meseroID

        If visitaId > 0 Then

            ' For user type 2, table id 1 is refused with the shown message, and nothing is opened
            ' or redrawn.
            If _TipoUsuarioID = 2 Then
                If mesaID = 1 Then
                    MsgBox("Un mesero no puede meter en la barra")
                    Return
                End If
            End If

            ' meseroID may become a waiter chosen for the table, starting from the table's
            ' responsible waiter. The order form receives both the logged-in user and this waiter.
            If (My.Settings.SettingEscogerMesero = True) Then
                Dim ctlSeleccionar As New frmSeleccionarMesero
                Dim ctlm = New ControlConsumoLib.ctlMesas
                ctlm.SetID(mesaID)
                ctlm.loadMesaPorID()
                ctlSeleccionar.setResponsable(ctlm.GetResponsable)
                ctlSeleccionar.ShowDialog()
                meseroID = ctlSeleccionar._MeseroID
            End If

            If _pedidoComidaRapida Then
                If enEspera Then
                    Dim frmOrd As frmOrdenesPedido
                    frmOrd = New frmOrdenesPedido
                    frmOrd.ini_(False, visitaId, _meseroID, meseroID, _TipoUsuarioID, False, False, enEspera)
                    frmOrd.ShowDialog()
                    frmOrd.Dispose()
                    frmOrd = Nothing
                Else

                    Dim frmOrd As frmOrdenesPedido
                    frmOrd = New frmOrdenesPedido
                    frmOrd.ini_(False, visitaId, _meseroID, meseroID, _TipoUsuarioID, True, False, enEspera)
                    frmOrd.ShowDialog()
                    frmOrd.Dispose()
                    frmOrd = Nothing
                End If
            Else

                ' In normal mode, style value 107 opens the express order form keyed by the
                ' table's code with visit 0. Other styles open the regular order form for the
                ' existing visit.
                If Me._ParaSeparaCuentas1 = False And Me._ParaCambiarMesa = False Then
                    If (ConfigToptech.configuration.gStyleBoliches1 = CType(107, ConfigToptech.configuration.styleBolichesId)) Then
                        Dim ctlMesa As New ControlConsumoLib.ctlMesas
                        Dim codigoMesa As Double


                        ctlMesa.DevolverCodigoMesa(CInt(mesaID), codigoMesa)


                        Dim frmOrd As New frmOrdenesPedidoExpress
                        frmOrd._meseroIDlogged = _meseroID
                        _meseroID = _meseroID
                        frmOrd._CodigoMesa = codigoMesa
                        frmOrd.ini1_(False, 0, _meseroID, _TipoUsuarioID, False, False, False)
                        frmOrd.ShowDialog()
                        frmOrd.Dispose()
                        frmOrd = Nothing
                        Me.Show()


                    Else

                        Dim frmOrd As frmOrdenesPedido
                        frmOrd = New frmOrdenesPedido
                        frmOrd.ini_(False, visitaId, _meseroID, meseroID, _TipoUsuarioID, False, False, False)
                        frmOrd.ShowDialog()
                        frmOrd.Dispose()
                        frmOrd = Nothing
                    End If


                Else
                    ' Change-table mode finishes through CambiarMesa with Ocupada True, because
                    ' this table has a visit. Split mode returns the visit through ctlVis and the
                    ' table through _mesaID.
                    If (Me._ParaCambiarMesa = True) Then
                        Dim ctlMesa As New ControlConsumoLib.ctlMesas
                        ctlMesa.SetID(CInt(mesaID))
                        ctlMesa.loadMesaPorID()
                        Me.CambiarMesa(CInt(mesaID), ctlMesa.getCodigo, visitaId > 0, mesaTo:=ctlMesa.GetNombre)
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        ctlVis.SetID(visitaId)
                        _mesaID = CInt(mesaID)
                        Me.Close()
                    End If

                    ' Leaving here skips the re-login and redraw, because the caller's task is
                    ' finished.
                    Return
                End If

            End If

        Else
            ' Free table. If the id does not load, the user is told the code does not exist and
            ' nothing else happens.
            ctlMesa1.SetID(CInt(mesaID))
            If ctlMesa1.loadMesaPorID Then
                If (ConfigToptech.configuration.gStyleBoliches1 <> CType(107, ConfigToptech.configuration.styleBolichesId)) Then
                    If (My.Settings.SettingEscogerMesero = True) Then
                        Dim ctlSeleccionar As New frmSeleccionarMesero
                        ctlSeleccionar.ShowDialog()
                        meseroID = ctlSeleccionar._MeseroID
                    End If

                    ' Normal mode creates a visit for the table under the logged-in user. The
                    ' order form is then opened on that visit and flagged as new.
                    If Me._ParaSeparaCuentas1 = False And Me._ParaCambiarMesa = False Then
                        ctlVis.SetID(0)
                        ctlVis.Save(Now, ctlMesa1.GetID, 0, 0, 0, "", _meseroID)
                        _nuevo = True


                        Dim frmOrd As frmOrdenesPedido
                        frmOrd = New frmOrdenesPedido
                        frmOrd.ini_(False, ctlVis.GetID, _meseroID, meseroID, _TipoUsuarioID, False, False, False)
                        frmOrd._NuevaVisita = _nuevo
                        frmOrd.ShowDialog()
                        frmOrd.Dispose()
                        frmOrd = Nothing
                    Else

                        ' Moving to a free table goes through CambiarMesa with Ocupada False.
                        ' Split mode instead creates a new visit on this table and returns it.
                        If Me._ParaCambiarMesa = True Then

                            Dim ctlMesta As New ControlConsumoLib.ctlMesas
                            ctlMesta.SetID(CInt(mesaID))
                            ctlMesta.loadMesaPorID()
                            Me.CambiarMesa(CInt(mesaID), ctlMesta.getCodigo, visitaId > 0, mesaTo:=ctlMesta.GetNombre)
                            _mesaID = CInt(mesaID)

                        Else
                            ctlVis.SetID(0)

                            ctlVis.Save(Now, ctlMesa1.GetID, 0, 0, 0, "", _meseroID)
                            _nuevo = True
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        End If
                        Return
                    End If
                Else

                    ' With style value 107 a free table creates no visit here. The express form
                    ' receives only the table code.
                    If (ConfigToptech.configuration.gStyleBoliches1 = CType(107, ConfigToptech.configuration.styleBolichesId)) Then
                        Dim ctlMesa As New ControlConsumoLib.ctlMesas
                        Dim codigoMesa As Double

                        ctlMesa.DevolverCodigoMesa(CInt(mesaID), codigoMesa)


                        Dim frmOrd As New frmOrdenesPedidoExpress
                        frmOrd._meseroIDlogged = _meseroID
                        _meseroID = _meseroID
                        frmOrd._CodigoMesa = codigoMesa
                        frmOrd.ini1_(False, 0, _meseroID, _TipoUsuarioID, False, False, False)
                        frmOrd.ShowDialog()
                        frmOrd.Dispose()
                        frmOrd = Nothing
                        Me.Show()


                    End If


                End If
            Else


                MsgBox("Ese codigo de mesa no existe!")
                Return
            End If

        End If

        ' After an order, fast-food mode goes straight to the redraw. Otherwise, unless the
        ' setting keeps the user logged in, the form hides and asks for a password again. A failed
        ' login closes the form.
        If Me._pedidoComidaRapida Then

        Else
            If My.Settings.SettingMantenerUsuarioLog Then

            Else
                Me.Hide()
                Me.Refresh()
                Dim frm1 As New frmInputBoxPassword
                frm1.ShowDialog()
                If (frm1._TipoUsuarioID > 0) Then
                    _meseroID = frm1._MeseroID
                    _TipoUsuarioID = frm1._TipoUsuarioID
                    Me.Text = "Barra" & " - Usuario: " & frm1._Nombre
                    _soloMesas = frm1._Mesas
                    Me.Show()
                Else

                    Me.Close()
                    Return
                End If
            End If


        End If

        Redibujar()
    End Sub

    ''' <summary>
    ''' ctlVis is pointed at the source visit. For a free target, a source visit is moved there
    ''' after confirmation and logged, and with no source visit the table is just returned. For an
    ''' occupied target, the source is merged into the target's latest active visit after
    ''' confirmation, with an extra check for old accounts. Declining leaves the form open.
    ''' </summary>
    Public Sub CambiarMesa(mesaID As Integer, codigoMesa As String, Ocupada As Boolean, mesaTo As String)

        ctlVis.SetID(Me._visitaIDoriginal)
        Me._Ocupada = Ocupada
        If Ocupada = False Then
            If Me._visitaIDoriginal > 0 Then
                Dim respuesta As MsgBoxResult = MsgBox("Desea cambiar todos los items a esta mesa? ", MsgBoxStyle.YesNo, " Mesa Libre ")
                If respuesta = MsgBoxResult.Yes Then

                    ctlVis.cambiarMesa(mesaID)
                    Dim ctllogg As New ControlConsumoLib.clsLogg
                    ctllogg.Insertar("Cambiar Cuentas", ("Mesa " & _mesaOrignal & "/" & _visitaIDoriginal & " se cambio a la mesa " & mesaTo), _meseroID)
                    _mesaID = mesaID
                    Me.Close()
                    Me.DialogResult = Windows.Forms.DialogResult.OK


                End If
            Else
                _mesaID = mesaID
                Me.Close()
                Me.DialogResult = Windows.Forms.DialogResult.OK

            End If

        Else
            If Me._visitaIDoriginal > 0 Then
                Dim respuesta As MsgBoxResult = MsgBox("Desea juntar las Cuentas? ", MsgBoxStyle.YesNo, " Juntar Mesas ")
                If respuesta = MsgBoxResult.Yes Then
                    Dim ctlv1 = New ControlConsumoLib.ctlVisitas
                    ctlv1.ToReturnLastVisitaActivaByMesaCodigo1(codigoMesa)

                    ' In either branch fechaConsiderada ends as today plus _horaCierreTurno hours.
                    ' For example, with 6 the cutoff is today at 06:00, and a target visit dated
                    ' earlier needs a second confirmation.
                    Dim Hoy As Date = Now
                    Dim fechaConsiderada As Date
                    If Hoy.Hour < ControlConsumoLib.VariableGeneral._horaCierreTurno Then
                        Hoy = Today
                        Hoy = Hoy.AddDays(-1)
                        fechaConsiderada = Hoy.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                        Hoy = Today
                        fechaConsiderada = Hoy.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                    Else
                        Hoy = Today
                        fechaConsiderada = Hoy.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                        Hoy = Today
                        fechaConsiderada = Hoy.AddHours(ControlConsumoLib.VariableGeneral._horaCierreTurno)
                    End If

                    ' Declining the old-account warning returns without merging or closing.
                    If ctlv1.GetFecha < fechaConsiderada Then

                        Dim rsp As MsgBoxResult = MsgBox("Esa cuenta es de fecha antigua: " & ControlConsumoLib.VariableGeneral.ArmarSoloFechaSTR(ctlv1.GetFecha) & ", seguro que desea juntarla?", MsgBoxStyle.YesNo, " Juntar Mesas ")
                        If (rsp = MsgBoxResult.Yes) Then

                        Else
                            Return
                        End If


                    End If
                    ctlVis.juntarCuentas(ctlv1.GetID)
                    _VisitaDest = ctlv1.GetID
                    Dim ctllogg As New ControlConsumoLib.clsLogg
                    ctllogg.Insertar("Juntar Cuentas", "Mesa " & _mesaOrignal & "/" & _visitaIDoriginal & " se junto con  " & mesaTo & "/" & ctlv1.GetID, _meseroID)
                    _mesaID = mesaID
                    Me.Close()
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                End If
            Else
                _mesaID = mesaID
                Me.Close()
                Me.DialogResult = Windows.Forms.DialogResult.OK

            End If


        End If

    End Sub

    ''' <summary>
    ''' Converts the typed code with CDbl. A positive code is looked up as a table, and the latest
    ''' active visit is loaded for the id found, which stays 0 when the code is unknown. A zero or
    ''' negative code sends 0 and 0, which only redraws.
    ''' </summary>
    Private Sub ClickButton(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.txtCodigo.Text <> "" Then
            Dim mesaID As Integer = 0
            Dim visitaID As Integer = 0
            If CDbl(Me.txtCodigo.Text) > 0 Then

                ctlMesa1.SetCodigo(Me.txtCodigo.Text)
                If ctlMesa1.ToreturnMesasPorCodigo Then
                    mesaID = ctlMesa1.GetID
                End If

                ctlVis.ToLoadLastVisitaActivaByMesaID(mesaID)
                visitaID = ctlVis.GetID
            Else

            End If
            buscar(mesaID, visitaID, False)

        End If
        Me.txtCodigo.Focus()

    End Sub

    ''' <summary>
    ''' Enter ends a code. For example, typing "15" and Enter looks up table code 15 and calls
    ''' buscar, then clears the box. The next key press clears any leftover text first. Errors, such
    ''' as non-numeric text in CDbl, are shown in a message box.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If terminoLeer Then
                terminoLeer = False
                txtCodigo.Text = ""
            End If
            If e.KeyChar = ControlChars.Cr Then
                terminoLeer = True
                Dim mesaID As Integer = 0
                Dim visitaID As Integer = 0
                If Me.txtCodigo.Text.Length > 0 Then
                    If CDbl(Me.txtCodigo.Text) > 0 Then
                        ctlMesa1.SetCodigo(Me.txtCodigo.Text)
                        If ctlMesa1.ToreturnMesasPorCodigo Then
                            mesaID = ctlMesa1.GetID
                        End If

                        ctlVis.ToLoadLastVisitaActivaByMesaID(mesaID)
                        visitaID = ctlVis.GetID
                    Else

                    End If

                    buscar(mesaID, visitaID, False)
                    Me.txtCodigo.Text = ""
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button being unchecked and the one being checked. Only the
    ''' checked one switches the salon and redraws, so each switch draws once.
    ''' </summary>
    Private Sub CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim ctlSal As Syncfusion.Windows.Forms.Tools.ToolStripRadioButton = CType(sender, Syncfusion.Windows.Forms.Tools.ToolStripRadioButton)
        If ctlSal.Checked = True Then
            _salonId = CInt(ctlSal.Tag)
            Redibujar()

        End If

    End Sub

    ''' <summary>
    ''' Opens the bar form modally in fast-food mode with the current user and user type.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim frm As New frmBarraPrincipal
        frm._meseroID = _meseroID
        frm._TipoUsuarioID = _TipoUsuarioID

        frm._pedidoComidaRapida1 = True

        frm.ShowDialog()

    End Sub
End Class
