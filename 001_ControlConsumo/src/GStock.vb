' Pulls visit sales for a date range from the local database, reshapes them into ticket objects
' and uploads them as a JSON file to the GStock API. procesar drives the flow: it calls
' AuthenticateAsync, which returns a bearer token and stores the center number in a field, and
' then runs the sales query. It groups the rows into one sale per visit, filling each line's combo
' contents through GetSubitems, and hands the list to PostSalesDataAsync. The HTTP client and the
' center number are shared by all calls, so authentication must finish before sales are built and
' posted.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Text
Imports System.IO

Public Class GStock
    Private ClientId As String = "YOUR_CLIENT_ID"
    Private ClientSecret As String = "YOUR_CLIENT_SECRET"

    ''' <summary>
    ''' Set only by a successful AuthenticateAsync; until then sales are built with center 0.
    ''' </summary>
    Private centerReference As Integer = 0 ' Store the center reference here
    ''' <summary>
    ''' One client is reused for every request; PostSalesDataAsync sets its default headers and
    ''' clears them all in its Finally block.
    ''' </summary>
    Private ReadOnly client As New HttpClient()
    Private Const BaseUrl As String = "https://interface-test.g-stock.net/external/api"
    ''' <summary>
    ''' Turns a comma-separated list of product IDs into subitems looked up in Productos, skipping
    ''' deleted products; an empty or null input gives an empty list.
    ''' </summary>
    Private Function GetSubitems(subItemIds As String) As List(Of Subitem)
        Dim lista As New List(Of Subitem)
        If Not String.IsNullOrEmpty(subItemIds) Then
            ' For example "3, x,12" gives the ids 3 and 12, because "x" fails TryParse and is
            ' dropped; only parsed integers reach the SQL text.
            Dim subItemList() As String = subItemIds.Split(","c)
            Dim ids As New List(Of String)
            For Each part As String In subItemList
                Dim id As Integer
                If Integer.TryParse(part.Trim(), id) Then ids.Add(id.ToString())
            Next
            ' If every part failed to parse, return before querying, since an empty IN () list
            ' would not be valid SQL.
            If ids.Count = 0 Then Return lista
            Dim dt As DataTable = ControlConsumoLib.BD.ConsultaVer("SELECT Familias.Descripcion AS Familia, TiposProductos.Descripcion as TipoProducto, Productos.Codigo, Productos.Nombre 
                                        FROM Productos INNER JOIN
                                         TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID INNER JOIN
                                         Familias ON TiposProductos.FamiliaId = Familias.FamiliaID
                                         WHERE ID IN (" & String.Join(",", ids) & ") AND Borrado = " & ControlConsumoLib.VariableGeneral.armarBolean(0))

            ' Each subitem counts as one unit with zero price and tax; the rows come back in
            ' database order, not in the input order.
            For Each row As DataRow In dt.Rows
                lista.Add(New Subitem With {.PLU = row("Codigo").ToString(),
                                .name = row("Nombre").ToString(),
                                .quantity = "1",
                                .category = row("Familia").ToString(),
                                .subcategory = row("TipoProducto").ToString(),
                                .pricePLUnet = 0,
                                .tax = 0})
            Next
        End If
        Return lista
    End Function

    ''' <summary>
    ''' Async Sub, so callers cannot await it; every outcome is reported to the user through message
    ''' boxes.
    ''' </summary>
    Public Async Sub procesar(fechaINi As Date, fechaFin As Date)
        Try
            ' Authenticate first
            Dim Token As String = Await AuthenticateAsync(ClientId, ClientSecret)

            ' AuthenticateAsync throws rather than returning an empty token, so this branch is a
            ' guard only.
            If String.IsNullOrEmpty(Token) Then
                MessageBox.Show("Please authenticate first.")
                Exit Sub
            End If

            ' Prepare and post sales data
            Dim b_gstyle As String = ""
            ' When the configuration value is 398, the product types VARIOS and PRODS are filtered
            ' out by prefixing this condition to the WHERE clause; otherwise the prefix is empty.
            If 398 = ConfigRennelor.configuration.gStyleBoliches1 Then
                b_gstyle = "TiposProductos.Descripcion not in ('VARIOS','PRODS') and "
            End If
            ' Because ProductosCombos is an inner join, only detail lines with at least one combo
            ' row are returned; STRING_AGG folds their product IDs into one comma list per grouped
            ' line. Products with ID 3 or lower are excluded.
            Dim dv As DataTable = ControlConsumoLib.BD.ConsultaVer("SELECT Visitas.ID, Visitas.Fecha, Productos.Codigo, TiposProductos.Descripcion as TipoProducto, Productos.Nombre, DetalleCuenta.Cantidad, Familias.Descripcion AS Familia, DetalleCuenta.PrecioUnit,
                STRING_AGG(ProductosCombos.ProductoID, ',') as SubItems
                FROM            Visitas INNER JOIN
                                         DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID INNER JOIN
                                         Productos ON DetalleCuenta.ProductoID = Productos.ID INNER JOIN
                                         ProductosCombos ON DetalleCuenta.ID = ProductosCombos.DetalleCuentaID INNER JOIN
                                         TiposProductos ON Productos.TipoProductoID = TiposProductos.TipoProductoID INNER JOIN
                                         Familias ON TiposProductos.FamiliaId = Familias.FamiliaID
                WHERE       " & b_gstyle & " Productos.Borrado = " & ControlConsumoLib.VariableGeneral.armarBolean(0) & " and Productos.ID>3 and Visitas.fecha between " & ControlConsumoLib.VariableGeneral.ArmarFecha(fechaINi) & " and " & ControlConsumoLib.VariableGeneral.ArmarFecha(fechaFin) & "
                group by     Visitas.ID, Visitas.Fecha, Productos.Codigo, TiposProductos.Descripcion, Productos.Nombre, DetalleCuenta.Cantidad, Familias.Descripcion, DetalleCuenta.PrecioUnit")
            ' Consolidate records into tickets
            Dim allSales As New List(Of gStockSale)
            ' All rows of a visit share the same ID and Fecha, so the first row of a group
            ' supplies the ticket's date and time.
            Dim groupedTickets = dv.AsEnumerable().GroupBy(Function(row) row("ID").ToString())
            For Each ticketGroup In groupedTickets
                ' Terminal values are fixed; codeCenter reads the field that AuthenticateAsync
                ' filled a few steps earlier.
                Dim sale As New gStockSale With {
                     .terminal = "Terminal1",
                     .codeTerminal = "T001",
                        .codeCenter = centerReference
                    }

                ' The cash amount is the sum of price times quantity over the visit's rows, e.g.
                ' 2.5 x 2 plus 4 x 1 gives 9. The -04:00 offset in dateBusiness is literal text,
                ' not taken from the value.
                Dim ticket As New Ticket With {
                    .numberTicket = ticketGroup.Key,
                    .date = CDate(ticketGroup.First()("Fecha")).ToString("yyyy-MM-dd"),
                    .hour = CDate(ticketGroup.First()("Fecha")).ToString("HH:mm"),
                    .dateBusiness = CDate(ticketGroup.First()("Fecha")).ToString("yyyy-MM-ddTHH:mm:ss-04:00"),
                    .numberDiners = 1,
                    .department = "Dining",
                    .codeDepartment = "DEP001",
                    .discount = 0,
                    .paymentMethods = New List(Of PaymentMethod) From {
                        New PaymentMethod With {.method = "Cash", .amount = ticketGroup.Sum(Function(r) CDbl(r("PrecioUnit")) * CInt(r("Cantidad")))}
                    },
                    .items = New List(Of Item)()
                }
                ' Each sale carries exactly one ticket, so items are later added through
                ' tickets(0).
                sale.tickets = New List(Of Ticket) From {ticket}
                For Each row In ticketGroup
                    ' Quantity is sent as text, and totalLine repeats the per-row product used in
                    ' the payment total.
                    Dim item As New Item With {
                    .PLU = row("Codigo").ToString(),
                    .type = row("TipoProducto").ToString(),
                    .name = row("Nombre").ToString(),
                    .quantity = row("Cantidad").ToString(),
                    .category = row("Familia").ToString(),
                    .subcategory = row("TipoProducto").ToString(),
                    .pricePLUNet = CDbl(row("PrecioUnit")),
                    .tax = 0,
                    .totalLine = CDbl(row("PrecioUnit")) * CInt(row("Cantidad")),
                    .subitems = GetSubitems(row("SubItems").ToString())
                }
                    sale.tickets(0).items.Add(item)
                Next
                allSales.Add(sale)
            Next

            ' Post the consolidated sales data
            Dim response As String = Await PostSalesDataAsync(Token, allSales, centerReference)
            ' The API response is not inspected; reaching this point means the post returned a
            ' success status.
            MsgBox("Done")
        Catch ex As Exception
            ' Any exception from authentication, the query or the upload ends here, all under the
            ' same message prefix.
            MessageBox.Show("Authentication failed: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Posts client-credentials JSON to the auth endpoint and returns the access token; as a side
    ''' effect it stores the returned center number for later sales.
    ''' </summary>
    Public Async Function AuthenticateAsync(clientId As String, clientSecret As String) As Task(Of String)
        Try
            ' Step 1: Prepare the payload
            Dim payload = New With {.client_id = clientId, .client_secret = clientSecret, .grant_type = "client_credentials"}
            Dim json = JsonConvert.SerializeObject(payload)
            Dim content = New StringContent(json, Encoding.UTF8, "application/json")

            ' Step 2: Make the POST request
            Dim response As HttpResponseMessage = Await client.PostAsync($"{BaseUrl}/auth", content)

            ' Step 3: Ensure the response is successful
            response.EnsureSuccessStatusCode()

            ' Step 4: Read and process the response
            Dim responseBody = Await response.Content.ReadAsStringAsync()
            ' The body must match gStockAuthResponse; a token-less response leads to the exception
            ' below.
            Dim result = JsonConvert.DeserializeObject(Of gStockAuthResponse)(responseBody)

            ' Step 5: Store the center reference and return the access token
            If Not String.IsNullOrEmpty(result.access_token) Then
                ' Saved before returning so that procesar can stamp codeCenter on every sale.
                centerReference = result.center
                Return result.access_token
            Else
                Throw New Exception("Authentication failed: Access token not found in response.")
            End If

        Catch ex As JsonReaderException
            ' Every failure is rethrown as a plain Exception with a prefix; the "token not found"
            ' exception above falls into the final Catch and gains the "Authentication error"
            ' prefix as well.
            Throw New Exception("Failed to parse authentication response: " & ex.Message)

        Catch ex As HttpRequestException
            Throw New Exception("Authentication request failed: " & ex.Message)

        Catch ex As Exception
            Throw New Exception("Authentication error: " & ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Sends the sales list as a multipart upload of one JSON file under the form field "file" and
    ''' returns the response body text. The bearer and center headers are added to the shared client
    ''' and cleared in Finally, so each call starts with no default headers.
    ''' </summary>
    Public Async Function PostSalesDataAsync(token As String, salesData As List(Of gStockSale), centerReference As Integer) As Task(Of String)
        Try
            ' Set the authorization header
            If Not String.IsNullOrEmpty(token) Then
                client.DefaultRequestHeaders.Authorization = New Headers.AuthenticationHeaderValue("Bearer", token)
            End If

            ' Add the center reference to the headers
            If Not String.IsNullOrEmpty(centerReference) Then
                client.DefaultRequestHeaders.Add("X-Center-Reference-Logged", centerReference)
            End If

            ' Serialize the sales data to JSON
            Dim json = JsonConvert.SerializeObject(salesData)

            ' Create a temporary file to store the JSON data
            Dim filePath = Path.GetTempFileName()
            ' The JSON goes to a temporary file and is streamed back as the file part of the
            ' upload.
            File.WriteAllText(filePath, json)

            ' Create the MultipartFormDataContent
            Using content = New MultipartFormDataContent()
                Dim response As Object
                ' The stream is closed when this Using ends, which must happen before the temp
                ' file can be deleted below.
                Using fileStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
                    content.Add(New StreamContent(fileStream), "file", "sales_data.json")

                    ' Send the request
                    response = Await client.PostAsync($"{BaseUrl}/v1/pos/loader/sales/json", content)
                End Using

                ' Clean up the temporary file
                File.Delete(filePath)

                ' Read the response content
                If Not response.IsSuccessStatusCode Then
                    Dim errorContent = Await response.Content.ReadAsStringAsync()
                    File.WriteAllText("error_response.json", errorContent) ' Save the error response for debugging
                    Throw New Exception($"Request failed with status {response.StatusCode}: {errorContent}")
                End If
                Dim responseContent As Object
                responseContent = Await response.Content.ReadAsStringAsync()

                ' Return the response content
                Return responseContent
            End Using
        Catch ex As HttpRequestException
            Throw New Exception("Sales data post failed: " & ex.Message)
        Catch ex As Exception
            ' This also rewraps the failure-status exception thrown above, giving it the "Sales
            ' data post error" prefix.
            Throw New Exception("Sales data post error: " & ex.Message)
        Finally
            ' Clear the authorization header
            client.DefaultRequestHeaders.Clear()
        End Try
    End Function

End Class
