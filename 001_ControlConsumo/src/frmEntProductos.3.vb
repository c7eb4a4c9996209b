' Validates the product entry form, saves it through ctlPro, and then writes the per-delivery-type
' extra prices to the local database and, when _ConsolidarSuc is set, to each external warehouse
' database. guardarBoton runs a chain of checks; each failed check shows a message and exits
' early. Only after all checks pass does the form caption decide whether the product is updated
' ("Modif…") or inserted ("Insert…"). Updates log price, enabled-state and useful-days changes
' against the last* values held by the form, and may clear stock for recipe or combo products.
' After an insert, the caption switches to modify mode so a later call updates instead of
' inserting again.
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration
Imports System.Data.SqlClient
Partial Public Class frmEntProductos
    Inherits FrmAHeredarEnt2

#Disable Warning IDE1006 ' Estilos de nombres
    ''' <summary>
    ''' desdeBoton set to True closes the form with DialogResult OK after a successful save. Set to
    ''' False, the form stays open for further edits.
    ''' </summary>
    Public Sub guardarBoton(desdeBoton As Boolean)
#Enable Warning IDE1006 ' Estilos de nombres
        Try
            ' A SelectedValue of 0 counts as no product type chosen.
            If cbotipoProducto.SelectedValue = 0 Then MsgBox("Escoja el tipo de producto") : Exit Sub
            ' The trimmed code in cod is what gets saved and later matched in branches, not the
            ' raw textbox text.
            Dim cod As String = txtCodigo.Text.ToString.Trim
            If cod.Length = 0 Then
                MsgBox("Por favor especifique el codigo")
                txtCodigo.Focus()
                Exit Sub
            End If
            ' An empty or "0" second code defaults to the main code, so both codes are filled
            ' before saving.
            If txtCodigoPY.Text.Length = 0 Or txtCodigoPY.Text = "0" Then
                txtCodigoPY.Text = txtCodigo.Text
            End If
            txtNombre.Text = txtNombre.Text.Trim
            ' The empty check guards the Substring calls below, where Length - 1 would be -1 for
            ' an empty name.
            If txtNombre.Text <> "" Then
                Dim qw As String = txtNombre.Text
                ' Each of the two passes drops one trailing CR or LF character.
                If qw.Substring(qw.Length - 1, 1) = Chr(10) Or qw.Substring(qw.Length - 1, 1) = Chr(13) Or qw.Substring(qw.Length - 1, 1) = Chr(13) + Chr(10) Then
                    txtNombre.Text = qw.Substring(0, qw.Length - 1)
                End If
                qw = txtNombre.Text
                If qw.Substring(qw.Length - 1, 1) = Chr(10) Or qw.Substring(qw.Length - 1, 1) = Chr(13) Or qw.Substring(qw.Length - 1, 1) = Chr(13) + Chr(10) Then
                    txtNombre.Text = qw.Substring(0, qw.Length - 1)
                End If
            End If
            Dim prTemp As New ctlProductos
            ' A positive id that differs from the product being edited means another product
            ' already has this name, so saving stops. A match on the same id is the product itself
            ' and is allowed.
            Dim idprod As Integer = prTemp.ToReturnIdbyName(txtNombre.Text, Nothing)
            If idprod > 0 Then
                If idprod <> ctlPro.GetProductoID Then
                    MsgBox("Ya existe ese producto")
                    txtNombre.Focus()
                    Exit Sub
                End If
            End If

            ' A production category combined with the preparation flag prompts the user. Answering
            ' No keeps the flag and continues.
            If cboCatProd.SelectedValue > 0 And chbTienePreparacion.Checked Then
                Dim result = MsgBox("Si maneja produccion no deberia tener check la preparacion para que maneje su propio inventario, desea sacarlo? ", MsgBoxStyle.YesNo, " Preparacion ")
                If result = MsgBoxResult.Yes Then
                    chbTienePreparacion.Checked = False
                Else
                End If
            End If
            ' When gTipoFacturacion is 2 and a physical invoice printer is configured (or
            ' gStyleBoliches1 has the listed value), activity, unit and SIN code must all be
            ' selected. Nothing is tested first. The later tests reject 0 and negative values, so
            ' only all-positive selections pass.
            If gTipoFacturacion = 2 Then
                Dim impresoraTemp As New ctlImpresoras
                If impresoraTemp.DevolverImprimirFacturaFisico.Length > 0 Or gStyleBoliches1 = 382 Then

                    If cboActividad.SelectedValue Is Nothing Or cboUnidadSIN.SelectedValue Is Nothing Or CboCodigoSIN.SelectedValue Is Nothing Then
                        MsgBox("La facturación en linea exige que tenga especificada la actividad, codigo y unidad")
                        cboActividad.Focus()
                        Exit Sub
                    End If

                    If cboActividad.SelectedValue = 0 Or cboUnidadSIN.SelectedValue = 0 Or CboCodigoSIN.SelectedValue = 0 Then
                        MsgBox("La facturación en linea exige que tenga especificada la actividad, codigo y unidad")
                        cboActividad.Focus()
                        Exit Sub
                    End If

                    If cboActividad.SelectedValue > 0 And cboUnidadSIN.SelectedValue > 0 And CboCodigoSIN.SelectedValue > 0 Then
                    Else
                        MsgBox("La facturación en linea exige que tenga especificada la Actividad, Codigo y Unidad")
                        cboActividad.Focus()
                        Exit Sub
                    End If
                End If
            End If
            ' teniaPreparacion captures the flag after the user may have cleared it in the prompt
            ' above.
            teniaPreparacion = chbTienePreparacion.Checked
            If chbTienePreparacion.Checked = True Then
                ' Every preparation row needs a positive Cantidad. Rows with zero or negative
                ' quantity are only accepted for combos.
                For i = 0 To dgvPreparaciones.Rows.Count - 1
                    If dgvPreparaciones.Rows(i).Cells("Cantidad").Value <= 0 Then
                        MsgBox("No puede haber productos opcionales en una preparacion, solo es para los combos")
                        Exit Sub
                    End If
                Next
            End If

            ' Rows in the preparation grid require the product to be a preparation, a combo, or in
            ' a production category.
            If chbTienePreparacion.Checked = False And chbEsCombo.Checked = False And cboCatProd.SelectedValue = 0 And dgvPreparaciones.Rows.Count > 0 Then
                MsgBox("No puede tener preparación y no ser ni Receta ni Combo ni para Cat. Produccion")
                Exit Sub
            End If

            If chbTienePreparacion.Checked = True And chbEsCombo.Checked = True Then
                MsgBox("No puede tener preparacion y ser combo al mismo tiempo")
                Exit Sub
            End If

            ' Preparation products get their costs zeroed, and an ml quantity of "0" becomes "1".
            If teniaPreparacion Then
                txtCosto.Text = "0"
                txtCostoBruto.Text = "0"
                If txtCantMl.Text = "0" Then
                    txtCantMl.Text = "1"
                End If
            End If


            If Convert.ToDouble(txtICEFijo.Text) > 0 Then
                If Convert.ToDouble(txtCantMl.Text) <= 1 Then
                    MsgBox("Los productos que llevan ICE deben especificar su cantidad de contenido en Ml")
                    Exit Sub
                End If
            End If

            ' is_Dirty is cleared once validation has passed, before either save path runs.
            is_Dirty = False
            ' The caption prefix selects the update path. The insert path is tested separately
            ' below.
            If Me.Text.Substring(0, 5) = "Modif" Then
                ' A price that differs from lastPrice refreshes the price-change date to now and
                ' logs the old and new values under _MeseroId.
                If Not PrecioCuadroDeTexto.Text = lastPrice Then
                    FechaModificacionPrecioDateTimePicker.Value = Now
                    Dim qwe As New clsLogg
                    qwe.Insertar("Producto", "Modifico precio del producto " & txtNombre.Text & ", se cambio de " & lastPrice & " a " & PrecioCuadroDeTexto.Text, _MeseroId)

                End If
                ' Enabled-state changes are logged only for the listed gStyleBoliches1 values.
                If gStyleBoliches1 = 186 Or gStyleBoliches1 = 406 Or gStyleBoliches1 = 398 Or gStyleBoliches1 = 497 Or gStyleBoliches1 = 485 Or gStyleBoliches1 = 503 Then
                    If Not chbHabilitado.Checked = lastHabilitado Then
                        Dim habilitaTexto As String
                        Dim deshabilitado As String
                        If chbHabilitado.Checked Then
                            habilitaTexto = "habilitado"
                        Else
                            habilitaTexto = "deshabilitado"
                        End If
                        If lastHabilitado Then
                            deshabilitado = "habilitado"
                        Else
                            deshabilitado = "deshabilitado"
                        End If
                        Dim qwe As New clsLogg
                        qwe.Insertar("Producto", "Modifico estado del producto " & txtNombre.Text & ", se cambio de " & deshabilitado & " a " & habilitaTexto, _MeseroId)
                    End If
                End If

                ' NZ turns an empty useful-days box into 0 before the comparison with
                ' lastDiasUtiles.
                If Not CInt(NZ(txtDiasUtiles.Text, 0)) = lastDiasUtiles Then
                    Dim qwe As New clsLogg
                    qwe.Insertar("Producto", "Modifico dias utiles del producto " & txtNombre.Text & ", se cambio de " & lastDiasUtiles & " a " & txtDiasUtiles.Text, _MeseroId)

                End If

                ' Hidden extra combos are forced to 0, so a selection the user cannot see is not
                ' saved.
                If cboExtraEnMesa.Visible = False Then
                    cboExtraEnMesa.SelectedValue = 0
                End If
                If cboExtraLlevar.Visible = False Then
                    cboExtraLlevar.SelectedValue = 0
                End If
                ' When syncing to branches without preparation changes, the user is asked.
                ' Answering Yes sets _modificoPreparacionItems, which is passed to Save.
                If _ConsolidarSuc And _modificoPreparacionItems = False Then
                    Dim result = MsgBox("Desea actualizar la preparacion/combos en las sucursales? sino las preparaciones en las sucursales se quedaran como estan", MsgBoxStyle.YesNo, " Actualizar ")
                    If result = MsgBoxResult.Yes Then
                        _modificoPreparacionItems = True
                    End If
                End If
                ' The argument order must match ctlPro.Save. Here CantidadMaxima is passed as raw
                ' text, while the insert call wraps it in NZ.
                ctlPro.Save _
            (txtNombre.Text, DescripcionCuadroDeTexto.Text, PrecioCuadroDeTexto.Text, _
             FechaModificacionPrecioDateTimePicker.Value, txtCosto.Text, _
             txtCantidadStock.Text, _txtCantMl.Text, chbTienePreparacion.Checked, chbHabilitado.Checked, cbotipoProducto.SelectedValue, _
             chbRecipiente.Checked, chbEsCombo.Checked, chbPorPeso.Checked, cboCatProd.SelectedValue, cod, chbEscogePersonal.Checked, _
             txtCantPaquetes.Text, txtDiasUtiles.Text, CantidadMinimaCuadroDeTexto.Text, ComisionCuadroDeTexto.Text, _
             cboPresentacion.Text, cboUnidades.Text, cboGrupo.Text, CantGrupotxt.Text, chbBorrado.Checked, txtOrden.Text, txtCostoBruto.Text, CantidadMaximaCuadroDeTexto.Text, txtCodigoPY.Text, txtTiempoPrep.Text, txtICEFijo.Text, txtICEporcent.Text, PictureBox1.BackgroundImage, txtLinkFoto.Text, chbHabilitadoPY.Checked, cboExtraEnMesa.SelectedValue, cboExtraLlevar.SelectedValue, CboCodigoSIN.SelectedValue, cboUnidadSIN.SelectedValue, cboActividad.SelectedValue, _ConsolidarSuc, _nombreInicial, _modificoPreparacionItems, chbManejaSerie.Checked, chbManejaImei.Checked)
                ' After saving, a preparation product outside a production category with non-zero
                ' stock text has its stock cleared through limpiarStockProductosConPreparacion.
                ' The change is logged, and the cost boxes are reset on the form only, after the
                ' save has already used them.
                If cboCatProd.SelectedValue = 0 And chbTienePreparacion.Checked And Not txtCantidadStock.Text = "0" Then
                    Dim qw As New clsLogg
                    qw.Insertar("Poner Receta", "Producto  " & txtNombre.Text & " se cambio el stock a 0 de " & txtCantidadStock.Text, _MeseroId)

                    Dim prod As New ctlProductos
                    prod.limpiarStockProductosConPreparacion(ctlPro.GetProductoID)
                    txtCosto.Text = "0"
                    txtCostoBruto.Text = "0"
                    MsgBox("Si maneja preparacion no deberia tener stock, limpiandolo")
                End If
                ' This is the same cleanup for combos. It never runs together with the block
                ' above, because preparation plus combo is rejected earlier.
                If cboCatProd.SelectedValue = 0 And chbEsCombo.Checked And Not txtCantidadStock.Text = "0" Then
                    Dim qw As New clsLogg
                    qw.Insertar("Poner Receta", "Producto  " & txtNombre.Text & " se cambio el stock a 0 de " & txtCantidadStock.Text, _MeseroId)

                    Dim prod As New ctlProductos
                    prod.limpiarStockProductosConPreparacion(ctlPro.GetProductoID)
                    txtCosto.Text = "0"
                    txtCostoBruto.Text = "0"
                    MsgBox("Si es Combo no deberia tener stock, limpiandolo")
                End If

                ' The caption still starts with "Modif" here, so the insert block below is skipped
                ' either way.
                If desdeBoton Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If

            ' On insert, the price-change date is always set to now.
            If Me.Text.Substring(0, 6) = "Insert" Then
                FechaModificacionPrecioDateTimePicker.Value = Now
                ctlPro.Save _
           (txtNombre.Text, DescripcionCuadroDeTexto.Text, PrecioCuadroDeTexto.Text, _
            FechaModificacionPrecioDateTimePicker.Value, txtCosto.Text, _
            txtCantidadStock.Text, _txtCantMl.Text, chbTienePreparacion.Checked, chbHabilitado.Checked, cbotipoProducto.SelectedValue, _
            chbRecipiente.Checked, chbEsCombo.Checked, chbPorPeso.Checked, cboCatProd.SelectedValue, cod, chbEscogePersonal.Checked, _
            txtCantPaquetes.Text, txtDiasUtiles.Text, CantidadMinimaCuadroDeTexto.Text, ComisionCuadroDeTexto.Text, _
            cboPresentacion.Text, cboUnidades.Text, cboGrupo.Text, CantGrupotxt.Text, chbBorrado.Checked, txtOrden.Text, txtCostoBruto.Text, NZ(CantidadMaximaCuadroDeTexto.Text, 0), txtCodigoPY.Text, txtTiempoPrep.Text, txtICEFijo.Text, txtICEporcent.Text, PictureBox1.BackgroundImage, txtLinkFoto.Text, chbHabilitadoPY.Checked, cboExtraEnMesa.SelectedValue, cboExtraLlevar.SelectedValue, CboCodigoSIN.SelectedValue, cboUnidadSIN.SelectedValue, cboActividad.SelectedValue, _ConsolidarSuc, _nombreInicial, _modificoPreparacionItems, chbManejaSerie.Checked, chbManejaImei.Checked)

                ' Both code boxes receive the new product's id in EsUnicoID.
                txtCodigo.EsUnicoID = ctlPro.GetProductoID
                txtCodigoPY.EsUnicoID = ctlPro.GetProductoID
                If gStyleBoliches1 = 302 Or gStyleBoliches1 = 372 Or gStyleBoliches1 = 406 Or gStyleBoliches1 = 319 Or gStyleBoliches1 = 398 Or gStyleBoliches1 = 497 Or gStyleBoliches1 = 485 Or gStyleBoliches1 = 503 Then
                    Dim qwe As New clsLogg
                    qwe.Insertar("Producto", "Se creo el producto  " & txtNombre.Text, _MeseroId)

                End If

                If desdeBoton Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    ' Renaming the caption makes the next call to this method take the update
                    ' path.
                    Me.Text = "Modificar Productos"
                End If
            End If
            ' Without the extra-price tab, no per-delivery prices are written and no branch sync
            ' happens.
            If tabPagePrecioExtra Is Nothing Then
                Exit Sub
            End If
            ' Each row writes column PrecioExtraTipoEnvio plus its TipoEnvioID on the local
            ' product by id. For example, TipoEnvioID 3 with price 12.5 gives
            ' "PrecioExtraTipoEnvio3= 12.5", because Str adds a leading space for positive numbers
            ' and always uses a period as the decimal separator.
            For i = 0 To dgvPrecioExtra.Rows.Count - 1
                BD.ConsultaModificar("Productos", "PrecioExtraTipoEnvio" & dgvPrecioExtra.Rows(i).Cells("TipoEnvioID").Value & "=" & Str(NZ(dgvPrecioExtra.Rows(i).Cells("PrecioExtra").Value, 0)), "id=" & ctlPro.GetProductoID)
            Next
            If _ConsolidarSuc Then
                Dim msgerrok As String = ""
                Dim msgerrother As String = ""
                Dim ctlAlm As New ctlAlmacenes
                Dim dtalm As DataTable = ctlAlm.DevolverTodosAlmacenesExternosConConexion()
                For k = 0 To dtalm.Rows.Count - 1
                    Dim bdSuc As New BD_SQL
                    ' SetAlmacenID must come before devolverSQLs and getnombre, so the connection
                    ' data and name belong to this warehouse.
                    ctlAlm.SetAlmacenID(dtalm.Rows(k).Item(0))
                    bdSuc.setSQLs(ctlAlm.devolverSQLs)
                    Dim prd As New ctlProductos

                    If bdSuc.testConectar("") Then
                        ' Delivery type ids can differ per branch, so types are matched by name,
                        ' ignoring case. The product is matched by code, with single quotes
                        ' doubled.
                        Dim dtdlve As DataTable = bdSuc.ConsultaVer("TipoEnvioID,Nombre as TipoEnvio", "TipoEnvios")
                        For j = 0 To dgvPrecioExtra.Rows.Count - 1
                            Dim tipoenvioid As Integer = 0
                            For Each rowdlve In dtdlve.Rows
                                If rowdlve("TipoEnvio").ToString.ToUpper = dgvPrecioExtra.Rows(j).Cells("TipoEnvio").Value.ToString.ToUpper Then
                                    tipoenvioid = rowdlve("tipoEnvioId")
                                    Exit For
                                End If
                            Next
                            ' A tipoenvioid of 0 means the branch has no delivery type with that
                            ' name. The miss is collected rather than stopping the sync.
                            If tipoenvioid > 0 Then
                                bdSuc.ConsultaModificar("Productos", "PrecioExtraTipoEnvio" & tipoenvioid & "=" & Str(NZ(dgvPrecioExtra.Rows(j).Cells("PrecioExtra").Value, 0)), "codigo='" & txtCodigo.Text.Replace("'", "''") & "'")
                            Else
                                msgerrok &= ("En la suc " & ctlAlm.getnombre & " no se encontro el delivery " & dgvPrecioExtra.Rows(j).Cells("TipoEnvio").Value & ",")
                            End If

                        Next
                    Else
                        ' Unreachable branches are collected too. Both lists are shown at the end
                        ' as separate messages.
                        msgerrother &= ("No se pudo conectar con " & dtalm.Rows(k).Item(1) & ",")
                    End If

                Next
                If msgerrok.Length > 0 Then MsgBox(msgerrok)
                If msgerrother.Length > 0 Then MsgBox(msgerrother)

            End If
        Catch ex As Exception
            ' An exception from validation, conversion, saving or branch sync shows its message.
            ' Saves made before the exception are not undone.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
