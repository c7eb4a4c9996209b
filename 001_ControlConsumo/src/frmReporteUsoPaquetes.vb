' Shows package uses in a Syncfusion grouping grid, plus a second view with each client's latest
' purchase and latest package expiration. On load, the date and time pickers get a default window
' bounded by the shift closing hour, the shift and client combos are filled, and the usage query
' runs once. Button1 reruns the usage query with the current pickers and client, and Button2 swaps
' in the per-client summary. The es_cartera flag records which of the two tables is bound, and the
' QueryCellStyleInfo handlers read it to choose the row coloring, so it must change together with
' the data source.
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.GridHelperClasses
Imports ControlConsumoLib
Public Class frmReporteUsoPaquetes
    Inherits ControlConsumo.frmAHeredarReporte
    Dim filter As GridOffice2007Filter
    ''' <summary>
    ''' False while the package usage table is bound and True while the per-client summary from
    ''' Button2 is bound; the second style handler picks its coloring rule from this flag.
    ''' </summary>
    Dim es_cartera As Boolean = False

    Private Sub frmReporteUsoPaquetes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        filter = New Syncfusion.GridHelperClasses.GridOffice2007Filter()
        Try
            ' With a closing hour H, before H the window runs from yesterday at H to today at H;
            ' from H on it runs from today at H to tomorrow at H. For example, with H = 6 at 03:00
            ' on the 10th, the window is the 9th 06:00 to the 10th 06:00, and at 14:00 it is the
            ' 10th 06:00 to the 11th 06:00.
            If Now.Hour < VariableGeneral._horaCierreTurno Then
                dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                ' The time pickers get the same value in both branches; the queries take only
                ' armarSoloLaHora of them, and the date part comes from the date pickers.
                dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Else
                dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
            End If

            Dim ctl As New ControlConsumoLib.clsTurnos
            RellenarComboBox(Me.cboTurnos, ctl.DevolverTurnos(), True)
            Dim ctlc As New ControlConsumoLib.ctlClientes
            RellenarComboBox(Me.cboCliente, ctlc.DevolverCliente(), True, "Todos")
            Dim dtCumple As DataTable
            ' A selected client value above zero adds a Visitas.ClienteID filter; otherwise the
            ' same columns come back for every client. Each bound is built from armarSoloLaFecha
            ' of a date picker, a space and armarSoloLaHora of a time picker, wrapped on both
            ' sides in CaracterFecha.
            If Me.cboCliente.SelectedValue > 0 Then
                ' Ultimo_Paquete_Adquirido is the latest FechaExpiracion among all packages bought
                ' in any of the row's client's visits, not only the package that was used. The
                ' second style handler compares it with the used package's expiration.
                dtCumple = BD.ConsultaVer("select Clientes.Nombre + ' ' + Clientes.Apellidos as Cliente, UsoPaquetes.FechaUso, DetalleCuentas_Paquetes.FechaExpiracion as Expiracion_Paquete_Usado,(select  max(FechaExpiracion) from  Visitas  INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID   where   Clientes.ID=Visitas.clienteID )  as Ultimo_Paquete_Adquirido, Productos.Nombre as Paquete  from (((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN UsoPaquetes ON DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID = UsoPaquetes.DetalleCuenta_PaqueteID) inner join Productos on DetalleCuenta.ProductoID=Productos.ID    where Visitas.ClienteID=" & CInt(Me.cboCliente.SelectedValue) & " and  (UsoPaquetes.FechaUso between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(Me.dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(Me.dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " )   order by UsoPaquetes.FechaUso")
            Else
                dtCumple = BD.ConsultaVer("select Clientes.Nombre + ' ' + Clientes.Apellidos as Cliente, UsoPaquetes.FechaUso, DetalleCuentas_Paquetes.FechaExpiracion as Expiracion_Paquete_Usado,(select  max(FechaExpiracion) from  Visitas  INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID   where   Clientes.ID=Visitas.clienteID )  as Ultimo_Paquete_Adquirido, Productos.Nombre as Paquete  from (((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN UsoPaquetes ON DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID = UsoPaquetes.DetalleCuenta_PaqueteID) inner join Productos on DetalleCuenta.ProductoID=Productos.ID    where UsoPaquetes.FechaUso between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(Me.dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(Me.dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "    order by UsoPaquetes.FechaUso")
            End If
            dtCumple.TableName = Me.Text
            Me.GridGroupingControl2.DataSource = dtCumple
            Me.GridGroupingControl2.Appearance.AnyCell.AutoSize = True
            Dim i As GridColumnDescriptorCollectionEnumerator = Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
            ' Enables filtering on every column of the freshly bound table. The enumeration must
            ' run after DataSource is set, because the column descriptors come from the bound
            ' table.
            While i.MoveNext

                Dim col As GridColumnDescriptor = i.Current

                col.AllowFilter = True

            End While
            ' Group captions get the record cell background, a standard top border, static cells
            ' and the record row height, so they look like ordinary rows.
            Me.GridGroupingControl2.Appearance.GroupCaptionCell.BackColor = Me.GridGroupingControl2.Appearance.RecordFieldCell.BackColor
            Me.GridGroupingControl2.Appearance.GroupCaptionCell.Borders.Top = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Standard)
            Me.GridGroupingControl2.Appearance.GroupCaptionCell.CellType = "Static"
            Me.GridGroupingControl2.TableOptions.CaptionRowHeight = Me.GridGroupingControl2.TableOptions.RecordRowHeight
            Me.GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
            ' Grid lines are drawn thin and solid in the light blue-gray RGB(208, 215, 229).
            Me.GridGroupingControl2.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid, System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer)), Syncfusion.Windows.Forms.Grid.GridBorderWeight.Thin)
            Me.GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
            Me.GridGroupingControl2.TopLevelGroupOptions.ShowCaption = False
        Catch ex As Exception
            ' Any failure while filling the combos, querying or configuring the grid is only shown
            ' in a message box, and the form stays open with whatever was set before the failure.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub cboTurnos_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTurnos.SelectedValueChanged
        ' While the combo's list is still being bound, SelectedValue can be the DataRowView itself
        ' instead of a key, and comparing it to zero would fail, so those notifications are
        ' ignored.
        If TypeOf Me.cboTurnos.SelectedValue Is System.Data.DataRowView Then Exit Sub
        ' A positive value is a specific shift, and its ID and the four picker values are handed
        ' to returnFechasXturno. Any other value falls back to the same default window that Load
        ' sets.
        If Me.cboTurnos.SelectedValue > 0 Then
            Dim ctl As New clsTurnos
            ctl.TurnoID = Me.cboTurnos.SelectedValue
            ctl.returnFechasXturno(Me.dtpDesdeDate.Value, Me.dtpDesdeTime.Value, Me.dtpHastaDate.Value, Me.dtpHastaTime.Value)
        Else
            'periodo historico
            If Now.Hour < VariableGeneral._horaCierreTurno Then
                dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
            Else
                dtpDesdeTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaTime.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
                dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The flag is cleared before rebinding so the style handlers apply the usage coloring to
        ' the new rows.
        es_cartera = False

        Dim dtCumple As DataTable
        ' Same two queries as in Load, run with whatever client and picker values are current.
        ' Unlike Load, a failure here is not caught.
        If Me.cboCliente.SelectedValue > 0 Then
            dtCumple = BD.ConsultaVer("select Clientes.Nombre + ' ' + Clientes.Apellidos as Cliente, UsoPaquetes.FechaUso, DetalleCuentas_Paquetes.FechaExpiracion as Expiracion_Paquete_Usado,(select  max(FechaExpiracion) from  Visitas  INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID   where   Clientes.ID=Visitas.clienteID )  as Ultimo_Paquete_Adquirido, Productos.Nombre as Paquete  from (((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN UsoPaquetes ON DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID = UsoPaquetes.DetalleCuenta_PaqueteID) inner join Productos on DetalleCuenta.ProductoID=Productos.ID    where Visitas.ClienteID=" & CInt(Me.cboCliente.SelectedValue) & " and  (UsoPaquetes.FechaUso between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(Me.dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(Me.dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & " )   order by UsoPaquetes.FechaUso")
        Else
            dtCumple = BD.ConsultaVer("select Clientes.Nombre + ' ' + Clientes.Apellidos as Cliente, UsoPaquetes.FechaUso, DetalleCuentas_Paquetes.FechaExpiracion as Expiracion_Paquete_Usado,(select  max(FechaExpiracion) from  Visitas  INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID   where   Clientes.ID=Visitas.clienteID )  as Ultimo_Paquete_Adquirido, Productos.Nombre as Paquete  from (((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN UsoPaquetes ON DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID = UsoPaquetes.DetalleCuenta_PaqueteID) inner join Productos on DetalleCuenta.ProductoID=Productos.ID    where UsoPaquetes.FechaUso between " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Me.dtpDesdeDate.Value) & " " & VariableGeneral.armarSoloLaHora(Me.dtpDesdeTime.Value) & ConfigRennelor.configuration.CaracterFecha & " and " & ConfigRennelor.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Me.dtpHastaDate.Value) & " " & VariableGeneral.armarSoloLaHora(Me.dtpHastaTime.Value) & ConfigRennelor.configuration.CaracterFecha & "    order by UsoPaquetes.FechaUso")
        End If

        dtCumple.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dtCumple

        Dim i As GridColumnDescriptorCollectionEnumerator = Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        While i.MoveNext

            Dim col As GridColumnDescriptor = i.Current

            col.AllowFilter = True

        End While
        ' Turns off cell and row selection on the table after each rebind.
        GridGroupingControl2.TableModel.Options.AllowSelection = GridSelectionFlags.None
        GridGroupingControl2.TableModel.Options.ListBoxSelectionMode = SelectionMode.None

    End Sub

    Private Sub gridGroupingControl1_QueryCellStyleInfo(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        ' Only data cells are affected: they become static, non-editable text, and date columns of
        ' both report layouts are shown as day/month/year without time.
        If e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = "Static"
            If e.TableCellIdentity.Column.MappingName = "Expiracion_Paquete_Usado" Or e.TableCellIdentity.Column.MappingName = "Ultimo_Paquete_Adquirido" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
            If e.TableCellIdentity.Column.MappingName = "Expiracion_Paquete_Usado" Or e.TableCellIdentity.Column.MappingName = "Ultimo_Paquete_Adquirido" Then
                e.Style.Format = "dd/MM/yyyy"
            End If

            ' These two column names exist only in the per-client summary bound by Button2.
            If e.TableCellIdentity.Column.MappingName = "UltimaExpiracion" Or e.TableCellIdentity.Column.MappingName = "UltimaCompra" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If


    End Sub

    ''' <summary>
    ''' Fires for every cell, so the background chosen here colors whole rows. Only display elements
    ''' that are GridRecordRow and carry a DataRowView are examined, which skips headers, captions
    ''' and filter rows.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo2(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Grid.Grouping.GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo


        ' In summary mode, a row turns light coral when the client's latest package expiration is
        ' before today, for example UltimaExpiracion on the 9th viewed on the 10th. This branch
        ' has no Try, so it depends on the bound table having UltimaExpiracion.
        If es_cartera Then
            If e.TableCellIdentity.RowIndex <> -1 Then
                ' IIf evaluates both of its branches, so DisplayElements is read twice; a
                ' non-record element yields Nothing.
                Dim row As GridRecordRow = IIf(TypeOf _
                    (Me.GridGroupingControl2.Table.DisplayElements(e.TableCellIdentity.RowIndex)) _
                    Is GridRecordRow, Me.GridGroupingControl2.Table.DisplayElements( _
                    e.TableCellIdentity.RowIndex), Nothing)
                If (Not row Is Nothing) Then

                    Dim v As DataRowView = IIf(TypeOf CType(row, Syncfusion.Grouping.Element).GetData() Is DataRowView, CType(row, Syncfusion.Grouping.Element).GetData(), Nothing)

                    'si esta cartera y la fecha de expiracion ya expiro, mostrar en rojo.
                    If Not v Is Nothing Then
                        If v.Item("UltimaExpiracion") < Today Then
                            e.Style.BackColor = Color.LightCoral
                        End If
                    End If
                End If
            End If
        Else

            Try
                'Validar si es si y sino, y determinar si sera una linea roja, con el del uso
                ''roja =Expiracion_Paquete_Usado es expirado y expiracion igual ultimo paquete adquirido.
                'sentido =Expiracion_Paquete_Usado es menor que la fecha de uso y el ultimo paquete adquirido
                ' amarillo =Si es un paquete antes y despues de tiempo.

                If e.TableCellIdentity.RowIndex <> -1 Then
                    Dim row As GridRecordRow = IIf(TypeOf _
                        (Me.GridGroupingControl2.Table.DisplayElements(e.TableCellIdentity.RowIndex)) _
                        Is GridRecordRow, Me.GridGroupingControl2.Table.DisplayElements( _
                        e.TableCellIdentity.RowIndex), Nothing)
                    If (Not row Is Nothing) Then

                        Dim v As DataRowView = IIf(TypeOf CType(row, Syncfusion.Grouping.Element).GetData() Is DataRowView, CType(row, Syncfusion.Grouping.Element).GetData(), Nothing)

                        ' Light coral means the used package had already expired at the moment of
                        ' use and no package with a later expiration exists. For example, a
                        ' package expiring on the 10th, used on the 15th, with a latest expiration
                        ' also on the 10th, is coral.
                        If v IsNot Nothing AndAlso (v("Expiracion_Paquete_Usado") < v("FechaUso") And v("Expiracion_Paquete_Usado") = v("Ultimo_Paquete_Adquirido")) Then
                            e.Style.BackColor = Color.LightCoral
                        End If
                        ' Yellow means the package was used after its expiration while the client
                        ' holds a later-expiring package. For example, expiring on the 10th, used
                        ' on the 15th, with a latest expiration on the 30th, is yellow. The
                        ' equality and less-than tests exclude each other, so at most one color
                        ' applies.
                        If v IsNot Nothing AndAlso (v("Expiracion_Paquete_Usado") < v("FechaUso") And v("Expiracion_Paquete_Usado") < v("Ultimo_Paquete_Adquirido")) Then
                            e.Style.BackColor = Color.Yellow
                        End If

                    End If
                End If

            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' The usage table is detached before es_cartera becomes True. Otherwise a repaint of the
        ' old rows would run the summary rule, which reads an UltimaExpiracion column that table
        ' lacks.
        Me.GridGroupingControl2.DataSource = Nothing
        es_cartera = True
        Dim dtCumple As DataTable
        ' Inner joins keep only clients with at least one account detail linked to a package. Rows
        ' are grouped by first and last name, giving the latest DetalleCuenta.Hora as UltimaCompra
        ' and the latest package expiration as UltimaExpiracion.
        dtCumple = BD.ConsultaVer("SELECT Clientes.Nombre, Clientes.Apellidos,max(DetalleCuenta.Hora)  as UltimaCompra, Max(DetalleCuentas_Paquetes.FechaExpiracion) AS UltimaExpiracion  FROM (Clientes inner JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID  GROUP BY Clientes.Nombre, Clientes.Apellidos")

        dtCumple.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = dtCumple


        ' Filtering is re-enabled because the new table brings a new set of column descriptors.
        Dim i As GridColumnDescriptorCollectionEnumerator = Me.GridGroupingControl2.TableDescriptor.Columns.GetEnumerator
        While i.MoveNext

            Dim col As GridColumnDescriptor = i.Current

            col.AllowFilter = True

        End While
        GridGroupingControl2.TableModel.Options.AllowSelection = GridSelectionFlags.None
        GridGroupingControl2.TableModel.Options.ListBoxSelectionMode = SelectionMode.None

    End Sub
End Class
