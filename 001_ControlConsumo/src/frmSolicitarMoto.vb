' A dialog that takes a delivery order (customer, phone, address, order and delivery amounts,
' minutes until delivery, GPS point) and sends it through clsCredencialesAPI.crearNuevaCarrera.
' Only when that call succeeds does it write a matching DeliveryApp row through
' BD.ConsultaInsertar3 and close with DialogResult OK. Pasting a map link into txtGoogleMap fills
' txtLat and txtLon. Each longitude change then recomputes a distance label against the
' coordinates stored in CredencialesRestomenu. The caller sets _carrera and _ordenNro before
' showing the form.
Imports ControlConsumoLib

Public Class frmSolicitarMoto
    ''' <summary>
    ''' Both values go to crearNuevaCarrera and into the DeliveryApp row, as ORDER_NO and QT_ID;
    ''' _carrera also appears in the success message.
    ''' </summary>
    Public _carrera As Integer = 0
    Public _ordenNro As Integer = 0
    Private Sub ButtonAdv1_Click(sender As Object, e As EventArgs) Handles ButtonAdv1.Click
        Me.Close()
    End Sub

    Private Sub frmSolicitarMoto_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Me.BackColor = PropiedadesGenerales.ColorFondo
        ' The es-BO culture with comma decimals lets the implicit string-to-number conversions
        ' read comma text, e.g. "-17,78" becomes -17.78 in Distance1 and in AddMinutes.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        gbFactura.Visible = False

    End Sub

    Private Sub butEnviar_Click(sender As Object, e As EventArgs) Handles butEnviar.Click

        Dim api As New clsCredencialesAPI
        Dim errores As String


        ' Empty coordinates become "0"; a latitude of "0" makes the sent address end with "(SIN
        ' GPS)".
        If txtLat.Text.Length = 0 Then txtLat.Text = "0"

        If txtLon.Text.Length = 0 Then txtLon.Text = "0"
        errores = ""
        If api.crearNuevaCarrera(_ordenNro, _carrera, txtPedidoNombre.Text, txtPedidoTelefono.Text, txtDireccion.Text & If(txtLat.Text <> "0", "", "(SIN GPS)"), txtxMontoPEdido.Text, txtMontoDelivery.Text, Now.AddMinutes(txtMinutos.Text),
                          txtLat.Text, txtLon.Text, txtFactura.Text, txtNIT.Text, errores) Then

            Dim accion = "iVoy"

            ' Values follow the column order in camposDetalle: platform 2, the order number, the
            ' current time, the total, checkout method 'iVoy' and order type '3'. Single quotes in
            ' the user text are doubled, and Str formats the amounts and coordinates.
            Dim paramDetalle = If(2 & "," & _ordenNro & "," & VariableGeneral.ArmarFecha(Now) & "," & Str(txtxMontoPEdido.Text) & ",'" & accion & "','3','" & txtPedidoNombre.Text.Replace("'", "''") &
                                               "','" & txtPedidoTelefono.Text.Replace("'", "''") & "','" & txtDireccion.Text.Replace("'", "''") & "','','" & 0 & "','" & txtFactura.Text.Replace("'", "''") & "','',0," & VariableGeneral.ArmarFecha(Now.AddMinutes(txtMinutos.Text)) & "," & Str(txtLat.Text) & "," & Str(txtLon.Text) & "," & VariableGeneral.armarBolean(0) & ",''," & Str(txtMontoDelivery.Text) & "," & _carrera, "")


            Dim camposDetalle As String

            camposDetalle = "DeliveryApp(PLATAFORMA, ORDER_NO, PLACE_TIME, ORDER_TOTAL, CHECKOUT_METHOD, ORDER_TYPE, DELIVERY_NAME, DELIVERY_PHONE," &
                    "DELIVERY_ADDRESS_1,DELIVERY_ADDRESS_2,NIT,BILL_NAME,DELIVERY_NOTES,DISCOUNTS,DELIVERY_TIME,LATY_NUM,LONX_NUM,pin_skipped,ORDER_EMAIL,DELIVERY_TOTAL,QT_ID)"
            Dim idDetalle As Integer = 0
            BD.ConsultaInsertar3(paramDetalle, camposDetalle, idDetalle, "")

            MsgBox("Creada, carrera " & _carrera, vbOKOnly)

            ' OK tells the caller that the ride was created; on failure the form stays open with
            ' the API's error text.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Algo fallo. " & errores, vbOKOnly)
        End If
    End Sub


    Private Sub txtGoogleMap_TextChanged(sender As Object, e As EventArgs) Handles txtGoogleMap.TextChanged

        Try

            ' First attempt: text after the first "@", cut at the first "z", split on commas, e.g.
            ' "@-17.78,-63.18,15z" gives lat "-17,78" and lon "-63,18". Any missing piece throws,
            ' and the catch resets both to "0".
            txtLat.Text = "0"
            txtLon.Text = "0"

            Dim dd = txtGoogleMap.Text.Split("@")
            Dim datos = dd(1).Split("z")
            Dim d = datos(0).Split(",")


            Dim LAT = d(0).Trim
            Dim LON = d(1).Trim
            txtLat.Text = LAT.Replace(".", ",")
            txtLon.Text = LON.Replace(".", ",")


        Catch ex As Exception
            txtLat.Text = "0"
            txtLon.Text = "0"
        End Try

        Try

            ' The second attempt runs only when the first left latitude at "0". It handles
            ' "maps?q=lat%2Clon" by decoding %2C, taking the text after "maps?q=" (7 characters),
            ' cutting at "z" and dropping "&". Rewriting txtGoogleMap.Text here raises this
            ' handler once more.
            If txtLat.Text = "0" Then

                If txtGoogleMap.Text.Contains("maps?q=") Then


                    txtGoogleMap.Text = txtGoogleMap.Text.Replace("%2C", ",")
                    Dim inicio As Integer = (txtGoogleMap.Text.IndexOf("maps?q=") + 7)
                    Dim fin As Integer = txtGoogleMap.Text.Length - inicio
                    Dim txtMapParse = txtGoogleMap.Text.Substring(inicio, fin)
                    Dim datos = txtMapParse.Split("z")
                    Dim d = datos(0).ToString.Replace("&", "").Split(",")

                    Dim LAT = d(0).Trim
                    Dim LON = d(1).Trim
                    txtLat.Text = LAT.Replace(".", ",")
                    txtLon.Text = LON.Replace(".", ",")


                End If

            End If


        Catch ex As Exception
            txtLat.Text = "0"
            txtLon.Text = "0"
        End Try

    End Sub

    Private Sub txtLon_TextChanged(sender As Object, e As EventArgs) Handles txtLon.TextChanged
        lblDistancia.Visible = False
        lblDistancia.Text = "Dist. "
        Try
            ' Only the first row is used; its lat goes through NZ, and the distance is computed
            ' only when that result is true. Any exception leaves the label hidden.
            Dim dt = BD.ConsultaVer("lat,lon", "CredencialesRestomenu")
            If dt.Rows.Count > 0 Then
                If VariableGeneral.NZ(dt.Rows(0)(0), False) Then
                    ' Arguments go in lon, lat order; the miles result times 1.60934 gives
                    ' kilometres.
                    Dim distancia = Distance1(dt.Rows(0)(1), dt.Rows(0)(0), txtLon.Text, txtLat.Text) * 1.60934
                    lblDistancia.Visible = True
                    lblDistancia.Text = "Dist. " & Math.Round(distancia, 1) & " Km."
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Function Distance1(fr_lon As Double, fr_lat As Double, to_lon As Double, to_lat As Double) As Double

        Dim theta As Double = 0
        Dim dist As Double = 0
        Dim rpd As Double = 0.01745329252

        ' Identical points return 0 before the trigonometry runs.
        If (fr_lon = to_lon AndAlso fr_lat = to_lat) Then
            Return 0
        End If

        ' convert degrees to radians
        fr_lat *= rpd
        fr_lon *= rpd
        to_lat *= rpd
        to_lon *= rpd

        ' spherical laws of cosines
        dist = Math.Sin(fr_lat) * Math.Sin(to_lat) + Math.Cos(fr_lat) * Math.Cos(to_lat) * Math.Cos(to_lon - fr_lon)
        ' For dist > 0 the extra term is 0, so theta is the arctangent form of arccos(dist); for
        ' dist < 0 the term adds 3.14.
        theta = Math.Atan(Math.Sqrt(1 - (dist * dist)) / dist) + (3.14 * (dist - Math.Abs(dist)) / (2 * dist))

        theta *= 3963.0   ' miles
        ' With 5 places this computes (theta·100000 + 0.05)/100000, e.g. 2 becomes 2.0000005.
        theta = BCGRound(theta, 5)

        Return theta ' miles
    End Function
    Function BCGRound(vVal As Double, vDecPlaces As Double) As Double

        Dim cvt As Double = 0
        If (vDecPlaces = 0) Then
            Return vVal + 0.05
        End If

        cvt = ((10 ^ vDecPlaces))

        Return ((vVal * cvt) + 0.05) / cvt

    End Function

    Private Sub frmSolicitarMoto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
End Class
