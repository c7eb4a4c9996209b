' Lists clients whose reminder date for re-ordering the selected product falls on today, and lets
' the user change the product and run the query again. Load fills and presets the product combo,
' then runs the query and binds the grid. Button1 reruns the same SQL with the current combo
' value, and butBuscar picks a product by name through a search form. The product ID is read from
' cboProductoID.SelectedValue when each query string is built, so the combo must be filled before
' the first query.
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports ControlConsumoLib
Imports Syncfusion.Grouping
Imports Syncfusion.SummaryRow
Imports Syncfusion.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System

Public Class frmReporteProximasEntregas
    ''' <summary>
    ''' Product source used to fill the combo; it is created once and kept for the form's lifetime.
    ''' </summary>
    Private ReadOnly ctlPro As New ctlProductos

    Private Sub frmReporteDeudas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        PropiedadesGenerales.RellenarComboBox(cboProductoID, ctlPro.ToReturnProductos, True, "Todos")
        cboProductoID.SelectedValue = 11

        ' The innermost query takes, for each client and account detail, the greatest
        ' Visitas.Observacion as fecha, and it replaces a zero or null PersonasConsumidoras with 1
        ' so the division cannot be by zero. The middle query computes dias as
        ' ((Cantidad*20)/2)/PersonasConsumidoras and Recordatorio as fecha plus dias minus one.
        ' For Cantidad 3 and 2 people that is 60/2/2 = 15 days, so a fecha on the 1st gives a
        ' reminder on the 15th. The outer filter compares both dates as style-103 dd/mm/yyyy text,
        ' which keeps today's reminders and ignores the time of day.
        Dim ds As DataTable = BD.ConsultaVer("select tab1.Cliente ,Tab1.Celular, " & _
                                             "tab1.Fijo, tab1.fecha as fechaUltipoPedido,  " & _
                                             "CONVERT (char(10),tab1.recordatorio,103) as recordatorio  " & _
                                             "from (select tab.ClienteID,tab.fecha, Clientes.Nombre + ' ' + Apellidos as Cliente, " & _
                                             "Clientes.celular,Clientes.fijo, (((tab.Cantidad*20)/2)/ tab.PersonasConsumidoras ) as dias, " & _
                                             "DATEADD (dd,(((tab.Cantidad*20)/2)/tab.PersonasConsumidoras)-1, tab.fecha) as Recordatorio   " & _
                                             "from (select Clientes.ID as ClienteID, DetalleCuenta.ID as detalleID, max(Visitas.Observacion) as fecha, DetalleCuenta.Cantidad, DetalleCuenta.ProductoID,  " & _
                                             "(case when Clientes.PersonasConsumidoras=0 then 1 else (case when Clientes.PersonasConsumidoras is null then 1 else Clientes.PersonasConsumidoras end) end) " & _
                                             "as PersonasConsumidoras from visitas left join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID " & _
                                             "left join clientes on Clientes.ID =Visitas.ClienteID " & _
                                             "where  visitas.id>7500  group  by clientes.ID, DetalleCuenta.ID, DetalleCuenta.Cantidad, DetalleCuenta.ProductoID, Clientes.PersonasConsumidoras  ) as tab left join Clientes on tab.ClienteID =Clientes.ID  where clientes.ID is not null and tab.productoID= " & cboProductoID.SelectedValue & " ) as tab1 " & _
                                             " where  convert (char(10),  tab1.recordatorio , 103) = convert (char(10),  GETDATE () , 103)")
        ' Naming the table after the form title also sets the name of the grid's table descriptor.
        ds.TableName = Me.Text
        Me.GridGroupingControl2.DataSource = ds


        For Each col As GridColumnDescriptor In GridGroupingControl2.TableDescriptor.Columns
            col.AllowFilter = True
        Next col
        GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"
        GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"

    End Sub

    ''' <summary>
    ''' Formats data cells only. The Pago, Debe and Hora formats take effect only in columns with
    ''' those mapping names, and with #0.#0 a value of 0.5 shows as 0.50.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCellStyleInfo(sender As Object, e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo

        If e.TableCellIdentity.TableCellType = GridTableCellType.RecordFieldCell OrElse e.TableCellIdentity.TableCellType = GridTableCellType.AlternateRecordFieldCell Then
            e.Style.CellType = "Static"

            If e.TableCellIdentity.Column.MappingName = "Pago" Or e.TableCellIdentity.Column.MappingName = "Debe" Then
                e.Style.Format = "#0.#0"
            End If

            If e.TableCellIdentity.Column.MappingName = "Hora" Then
                e.Style.Format = "dd/MM/yyyy"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the product search without preparation items and, on OK, writes the chosen product
    ''' name into the combo text. The grid is not refreshed until Button1 is clicked.
    ''' </summary>
    Private Sub butBuscar_Click(sender As System.Object, e As System.EventArgs) Handles butBuscar.Click
        Dim frm As New FormBuscarProductos
        frm._desdeVentas = False
        frm._SinPreparacion = True

        If frm.ShowDialog() = DialogResult.OK Then
            Me.cboProductoID.Text = frm.resultadoNombre
        End If
    End Sub

    ''' <summary>
    ''' Builds the same query as Load with the combo's current SelectedValue and rebinds the grid,
    ''' which replaces the previous rows.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim ds As DataTable = BD.ConsultaVer("select tab1.Cliente ,Tab1.Celular, " & _
                                             "tab1.Fijo, tab1.fecha as fechaUltipoPedido, " & _
                                             "CONVERT (char(10),tab1.recordatorio,103) as recordatorio  " & _
                                             " from (select tab.ClienteID,tab.fecha, Clientes.Nombre + ' ' + Apellidos as Cliente, " & _
                                             "Clientes.celular,Clientes.fijo, (((tab.Cantidad*20)/2)/ tab.PersonasConsumidoras ) as dias, " & _
                                             "DATEADD (dd,(((tab.Cantidad*20)/2)/tab.PersonasConsumidoras)-1, tab.fecha) as Recordatorio   " & _
                                             "from (select Clientes.ID as ClienteID, DetalleCuenta.ID as detalleID, max(Visitas.Observacion) as fecha, DetalleCuenta.Cantidad, DetalleCuenta.ProductoID,  " & _
                                             "(case when Clientes.PersonasConsumidoras=0 then 1 else (case when Clientes.PersonasConsumidoras is null then 1 else Clientes.PersonasConsumidoras end) end) " & _
                                             "as PersonasConsumidoras from visitas left join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID " & _
                                             "left join clientes on Clientes.ID =Visitas.ClienteID " & _
                                             "where  visitas.id>7500  group  by clientes.ID, DetalleCuenta.ID, DetalleCuenta.Cantidad, DetalleCuenta.ProductoID, Clientes.PersonasConsumidoras  ) as tab left join Clientes on tab.ClienteID =Clientes.ID  where clientes.ID is not null and tab.productoID= " & cboProductoID.SelectedValue & " ) as tab1 " & _
                                             " where  convert (char(10),  tab1.recordatorio , 103) = convert (char(10),  GETDATE () , 103)")
        Me.GridGroupingControl2.DataSource = ds
    End Sub
End Class
