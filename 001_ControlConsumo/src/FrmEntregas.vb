Imports ControlConsumoLib
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmEntregas
    Public _logeadoID As Integer
    ReadOnly ctlClien As New ctlClientes_NT
    Dim ctlDet As New ctlDetalleCuentas_Paquetes
    Dim ctlRepart As New ctlRepartidores
    Public filterManager As DgvFilterPopup.DgvFilterManager
    Dim dt As DataTable
    Private Sub frmAlumnos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModificarBindingNavigator()
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo
        dgvClientes.BackgroundColor = PropiedadesGenerales.ColorFondo
        Me.Text = "Clientes"
        DateTimePicker1.Value = Today
        'PARA LLEVAR NO APARECE LA HORA -DETALLE
        If ConfigRennelor.configuration.gStyleBoliches1 = toDefine.ParaLlevar Then
            dt = BD.ConsultaVer("  select  DetalleCuenta.ID,ParaLLevar.NIT , ParaLLevar.Nombre as Cliente,ParaLLevar.NombreFactura, ParaLLevar.Telefono  , ParaLLevar.Direccion, ParaLLevar.Notas, DetalleCuenta.Cantidad, Productos.Nombre, cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID   from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID     left join ParaLLevar on visitas.ParaLlevarID =ParaLLevar.ParaLlevarID   where Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and  (ParaLlevar.HoraRecoger  between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ")   order by Cliente,VisitaID ")
        Else
            RellenarComboBox(cboCuadrante, BD.ConsultaVer("distinct Cuadrante,Cuadrante", "Clientes"), True, "Todos")
            RellenarComboBox(cboAnillo, BD.ConsultaVer("distinct Anillo,Anillo", "Clientes"), True, "Todos")
            dt = BD.ConsultaVer(" select  DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoubicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.uv, clientes.cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID  from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and visitas.id>7500 and (Visitas.Observacion between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ")   order by Cliente,VisitaID ")

        End If
        dgvClientes.DataSource = dt
        dgvClientes.Columns("ID").Visible = False

        If ConfigRennelor.configuration.gStyleBoliches1 = toDefine.ParaLlevar Then
            Label1.Visible = False
            Label3.Visible = False
            cboAnillo.Visible = False
            cboCuadrante.Visible = False
            butFactura.Visible = False
            butCuentas.Visible = False
        Else
            dgvClientes.Columns("tipoubicacion").Visible = False
            dgvClientes.Columns("Barrio").Visible = False
            dgvClientes.Columns("Zona").Visible = False
            dgvClientes.Columns("UV").Visible = False
            dgvClientes.Columns("cuadrante").Visible = False
            dgvClientes.Columns("Pago").Visible = False
            dgvClientes.Columns("Debe").Visible = False
        End If

        Dim ctlImpresora As New ctlImpresoras
        If ctlImpresora.DevolverImprimirFacturaFisico = "" Then
            butFactura.Visible = False
        End If
        cargarGrillaPredefinida(dgvGeneral, dgvClientes)

        filterManager = New DgvFilterPopup.DgvFilterManager(dgvClientes)

        With dgvClientes
            For i = 0 To .ColumnCount - 1

                If Not .Columns(i).ValueType Is Nothing Then
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,###.##"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                End If
            Next
        End With

    End Sub

    Public Overrides Sub Guardar()
        Try
            If dgvClientes.Rows.Count > 0 Then

            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub

    Private Sub CuadroDeTexto1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CuadroDeTexto1.TextChanged
        dt.DefaultView.RowFilter = "Nombre like '%" & CuadroDeTexto1.Text.Replace("'", "''") & "%'"
    End Sub

    Private Sub butNada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNada.Click
        For i As Integer = 0 To dgvClientes.Rows.Count - 1
            dgvClientes.Rows(i).Cells("Habilitado").Value = False
        Next
    End Sub

    Private Sub butTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTodo.Click
        For i As Integer = 0 To dgvClientes.Rows.Count - 1
            dgvClientes.Rows(i).Cells("Habilitado").Value = True
        Next
    End Sub

    Private Sub cboRepartidores_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub butImprimirCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butImprimirCuenta.Click
        ImprimirReporte()
    End Sub
    Public Sub ImprimirReporte()
        Dim varaux As String = ""
        For ifila = 0 To dgvClientes.Rows.Count - 1
            If dgvClientes.Rows(ifila).Cells("Habilitado").Value = False Then
                varaux &= dgvClientes.Rows(ifila).Cells("ID").Value & ","
            End If
        Next
        If varaux.Length > 0 Then
            varaux = " and DetalleCuenta.ID not in (" & varaux.Substring(0, varaux.Length - 1) & " )"
        End If

        If varaux.Length > 0 Then
            Dim frm As New FrmInforme
            frm.ReporteEntregasTelmeTor(varaux, DateTimePicker1.Value)
            frm.ShowDialog()
        End If
        For ifila = 0 To dgvClientes.Rows.Count - 1
            ctlClien.ActualizarCambio(dgvClientes.Rows(ifila).Cells("ID").Value, False)
        Next
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If ConfigRennelor.configuration.gStyleBoliches1 = toDefine.ParaLlevar Then
            dgvClientes.DataSource = BD.ConsultaVer("  select  DetalleCuenta.ID,ParaLLevar.NIT , ParaLLevar.Nombre as Cliente,ParaLLevar.NombreFactura, ParaLLevar.Telefono  , ParaLLevar.Direccion, ParaLLevar.Notas, DetalleCuenta.Cantidad, Productos.Nombre, cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID   from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID     left join ParaLLevar on visitas.ParaLlevarID =ParaLLevar.ParaLlevarID   where Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and  (ParaLlevar.HoraRecoger  between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ")   order by Cliente,VisitaID ")

        Else
            If cboCuadrante.SelectedValue = "" Then
                cboCuadrante.SelectedValue = 0
            End If
            If cboAnillo.SelectedValue = "" Then
                cboAnillo.SelectedValue = 0
            End If

            If (VariableGeneral.NZ(cboCuadrante.SelectedValue, 0)) > 0 Then
                If VariableGeneral.NZ(cboAnillo.Text, "Todos") <> "Todos" Then
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoubicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.uv, clientes.cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Clientes.Anillo like '%" & cboAnillo.Text.Replace("'", "''") & "%'  and Clientes.Cuadrante = " & cboCuadrante.SelectedValue & " and Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and  visitas.id>7500 and ( Cast( Visitas.Observacion  as datetime) between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") " & "order by Cliente,VisitaID")
                Else
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoubicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.uv, clientes.cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Clientes.Cuadrante = " & cboCuadrante.SelectedValue & " and Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and  visitas.id>7500 and ( Cast( Visitas.Observacion  as datetime) between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") " & "order by Cliente, VisitaID")
                End If
            Else
                If VariableGeneral.NZ(cboAnillo.Text, "Todos") <> "Todos" Then
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoUbicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.UV, clientes.Cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado,Visitas.id as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Clientes.Anillo like '%" & cboAnillo.Text.Replace("'", "''") & "%'  and Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and  visitas.id>7500 and ( Cast( Visitas.Observacion  as datetime) between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") order by Cliente, VisitaID")
                Else
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoUbicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.UV, clientes.Cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado,Visitas.id as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and  visitas.id>7500 and ( Cast( Visitas.Observacion  as datetime) between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") order by Cliente, VisitaID")
                End If
            End If
        End If

        dgvClientes.Columns("VisitaID").Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub butCopyClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCopyClipboard.Click

        If dgvClientes.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Add the selection to the clipboard.
                Clipboard.Clear()
                dgvClientes.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                dgvClientes.SelectAll()
                Clipboard.SetDataObject(dgvClientes.GetClipboardContent())

                dgvClientes.ClearSelection()

            Catch ex As System.Runtime.InteropServices.ExternalException
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try
        End If
    End Sub

    Private Sub butSaveasImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveasImage.Click
        BD.ExportExcelconXls(dgvClientes)
    End Sub

    Private Sub cboCuadrante_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCuadrante.SelectedValueChanged
        If TypeOf (cboCuadrante.SelectedValue) Is System.Data.DataRowView Then Exit Sub
        If cboCuadrante.SelectedValue Is Nothing Then Exit Sub
        If ConfigRennelor.configuration.gStyleBoliches1 = toDefine.ParaLlevar Then

        Else
            If cboCuadrante.SelectedValue = "" Then
                cboCuadrante.SelectedValue = 0
            End If
            If cboAnillo.SelectedValue = "" Then
                cboAnillo.SelectedValue = 0
            End If
            If VariableGeneral.NZ(cboCuadrante.SelectedValue, 0) > 0 Then
                If VariableGeneral.NZ(cboAnillo.Text, "Todos") <> "Todos" Then
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoubicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.uv, clientes.cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Clientes.Anillo like '%" & cboAnillo.Text.Replace("'", "''") & "%'  and Clientes.Cuadrante = " & cboCuadrante.SelectedValue & " and Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and (Visitas.Observacion between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") " & "order by Cliente, VisitaID")
                Else
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoubicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.uv, clientes.cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Clientes.Cuadrante = " & cboCuadrante.SelectedValue & " and Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and (Visitas.Observacion between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") " & "order by Cliente, VisitaID")
                End If
            Else
                If VariableGeneral.NZ(cboAnillo.Text, "Todos") <> "Todos" Then
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoUbicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.UV, clientes.Cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado,Visitas.id as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Clientes.Anillo like '%" & cboAnillo.Text.Replace("'", "''") & "%'  and Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and (Visitas.Observacion between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") order by Cliente,VisitaID")
                Else
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoUbicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.UV, clientes.Cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado,Visitas.id as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and (Visitas.Observacion between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") order by Cliente, VisitaID")
                End If
            End If
        End If



        dgvClientes.Columns("VisitaID").Visible = False
    End Sub

    Private Sub butFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFactura.Click
        Dim ret As MsgBoxResult = MsgBox("Desa emitir todas las facturas?", MsgBoxStyle.YesNo, " Emitir facturas")

        If ret = MsgBoxResult.Yes Then

        Else
            Exit Sub
        End If



        Dim ImpresoraSeleccionada As String = ""
        Dim ctlImpresora As New ctlImpresoras


        ImpresoraSeleccionada = ctlImpresora.DevolverImprimirFacturaFisico()

        Dim IvaAcum As Double = 0
        Dim cbNumero As Integer = -1

        Dim resaux As Boolean = False
        Dim ClsfactIntermediaria As New ctlDetalleCuentaIntermediaria
        Dim montoUnitario As String = ""
        Dim errores As String = ""
        Dim VisitaId As Integer = 0
        Dim cli As New ctlDetalleCuenta
        For ifila = 0 To dgvClientes.RowCount - 1
            If CType(dgvClientes.Rows(ifila).Cells("Habilitado").Value, Boolean) = True Then
                If VisitaId <> dgvClientes.Rows(ifila).Cells("VisitaID").Value Then
                    VisitaId = dgvClientes.Rows(ifila).Cells("VisitaID").Value
                    Dim ctlFac As New ctlFacturas
                    Dim casafac As Boolean = False
                    Dim idcasafac As Integer
                    Dim existe As Integer = ctlFac.visitatieneFactura(VisitaId, casafac, idcasafac)

                    If existe > 0 Then
                        Dim ret1 As MsgBoxResult = MsgBox("La cuenta de " & dgvClientes.Rows(ifila).Cells("Cliente").Value & "  " & dgvClientes.Rows(ifila).Cells("tipoubicacion").Value & " ya tiene una factura con el nro " & existe & ", desea anularla y crear una nueva?", MsgBoxStyle.YesNo, " con factura ")
                        If ret1 = MsgBoxResult.Yes Then
                            Dim cla As New clsAnularFacturas
                            cla.AnularFactura1(ctlFac.GetFacturaID, True, Now, True, _logeadoID, "Esta cuenta tiene una nueva factura", casafac, 2, idcasafac)
                            '    se creara la nueva ...
                        Else
                            Exit Sub
                        End If
                    End If

                    Dim ctlCliente As New ctlClientes
                    Dim Cuit As String = ""
                    Dim NombreCliente As String = ""
                    Dim nrocontroldoc As String = ""
                    Dim tipovta As Integer = 0
                    ctlCliente.ObtenerDatosClientesFactura(Now, NombreCliente, Cuit, nrocontroldoc, VisitaId, "", "", tipovta)
                    If Cuit.Length = 0 Then
                        Cuit = _sinNit2
                    End If

                    If Cuit = _sinNit2 Then
                        NombreCliente = _SinNombre2
                    End If
                    If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                        If Not ClsfactIntermediaria.SaveFacturaFisicaFSV(Cuit, NombreCliente, cli.ReturnMontoTotalVisita(VisitaId), 0, VisitaId, ImpresoraSeleccionada, Nothing, montoUnitario, 0, 0, _logeadoID) Then
                            montoUnitario = montoUnitario & "ACA  " & montoUnitario
                            errores &= montoUnitario
                        End If
                    Else
                        MsgBox("no esta desarrollado para factura electronica, contactar a Rennelor")
                    End If
                End If
            End If


        Next
        If errores.Length > 0 Then
            MsgBox("Hubo errores: " & errores)
        Else
            MsgBox("Termino")
        End If
    End Sub

    Private Sub cboAnillo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAnillo.SelectedValueChanged
        If TypeOf (cboAnillo.SelectedValue) Is System.Data.DataRowView Then Exit Sub
        If cboAnillo.SelectedValue Is Nothing Then Exit Sub
        If ConfigRennelor.configuration.gStyleBoliches1 = toDefine.ParaLlevar Then

        Else
            If cboCuadrante.SelectedValue = "" Then
                cboCuadrante.SelectedValue = 0
            End If
            If cboAnillo.SelectedValue = "" Then
                cboAnillo.SelectedValue = 0
            End If
            If VariableGeneral.NZ(cboCuadrante.SelectedValue, 0) > 0 Then
                If VariableGeneral.NZ(cboAnillo.Text, "Todos") <> "Todos" Then
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoubicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.uv, clientes.cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Clientes.Anillo like '%" & cboAnillo.Text.Replace("'", "''") & "%'  and Clientes.Cuadrante = " & cboCuadrante.SelectedValue & " and Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and (Visitas.Observacion between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") " & "order by Cliente, VisitaID")
                Else
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoubicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.uv, clientes.cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Clientes.Cuadrante = " & cboCuadrante.SelectedValue & " and Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and (Visitas.Observacion between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") " & "order by Cliente,VisitaID")
                End If
            Else
                If VariableGeneral.NZ(cboAnillo.Text, "Todos") <> "Todos" Then
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoUbicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.UV, clientes.Cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado,Visitas.id as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Clientes.Anillo like '%" & Convert.ToString(cboAnillo.SelectedValue).Replace("'", "''") & "%' and  Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and (Visitas.Observacion between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") " & "order by Cliente, Nombre,VisitaID")
                Else
                    dgvClientes.DataSource = BD.ConsultaVer(" select DetalleCuenta.ID, Clientes.Nombre + ' ' + Apellidos as Cliente,clientes.tipoUbicacion, clientes.Celular ,clientes.Fijo , clientes.Direccion, clientes.Calle, clientes.NroCasa, clientes.Anillo, clientes.Radial, clientes.Barrio, clientes.Zona, clientes.UV, clientes.Cuadrante, DetalleCuenta.Cantidad, Productos.Nombre, Pago, Debe , cast(1 as bit)  as Habilitado,Visitas.id as VisitaID from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID  left join Clientes on Clientes.ID= Visitas.ClienteID  where Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and (Visitas.Observacion between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ") order by Cliente, VisitaID")
                End If
            End If
        End If


        dgvClientes.Columns("VisitaID").Visible = False
    End Sub

    Private Sub butCuentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCuentas.Click
        Try
            Dim cddd As New ctlMesas
            Dim cdss As DataTable = dgvClientes.DataSource
            Dim ctlDetI As New ctlDetalleCuentaIntermediaria
            Dim visitaid As Integer = 0
            For i = 0 To cdss.Rows.Count - 1

                If visitaid <> cdss.Rows(i).Item("VisitaID") Then
                    If Not IsDBNull(cdss.Rows(i).Item("VisitaID")) Then
                        ctlDetI.ImprimirCuenta(cdss.Rows(i).Item("VisitaID"), 1, 0)
                    End If

                End If
                visitaid = cdss.Rows(i).Item("VisitaID")
            Next

            MsgBox("Listo")
        Catch ex As Exception
            MsgBox("Algun error. " & ex.Message)
        End Try

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        dt = BD.ConsultaVer("   select Sum (DetalleCuenta.Cantidad) as cantidad, Productos.Nombre from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID   left join ParaLLevar on visitas.ParaLlevarID =ParaLLevar.ParaLlevarID where Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and   (ParaLlevar.HoraRecoger  between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ")   group by Productos.Nombre ")
        dgvClientes.DataSource = Nothing
        dgvClientes.DataSource = dt
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        dgvClientes.DataSource = Nothing
        dgvClientes.DataSource = BD.ConsultaVer("  select  DetalleCuenta.ID,ParaLLevar.NIT , ParaLLevar.Nombre as Cliente,ParaLLevar.NombreFactura, ParaLLevar.Telefono  , ParaLLevar.Direccion, ParaLLevar.Notas, DetalleCuenta.Cantidad, Productos.Nombre, cast(1 as bit)  as Habilitado ,Visitas.id  as VisitaID   from  visitas inner join DetalleCuenta on Visitas.id=visitaID  inner join Productos on Productos.ID = DetalleCuenta.ProductoID     left join ParaLLevar on visitas.ParaLlevarID =ParaLLevar.ParaLlevarID   where Visitas.ParaLLevarID>0 and DetalleCuenta.Borrada =0 and  (ParaLlevar.HoraRecoger  between " & VariableGeneral.ArmarFecha(DateTimePicker1.Value) & "and" & VariableGeneral.ArmarFecha(DateTimePicker1.Value.AddDays(1)) & ")   order by Cliente,VisitaID ")
    End Sub
End Class
