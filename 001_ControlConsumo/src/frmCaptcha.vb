' Shows a captcha image fetched as JSON, lets the user type its value, and posts that value with
' the captcha token and the NIT to a taxpayer verification service. ShowCaptchaImageAsync stores
' the reply in obj, and PostNitAsync reads obj.token, so a captcha must have loaded before Enter
' or BtnBuscar is used. On success the public fields get the name, state and date, and the form
' closes with OK. On failure the label shows the reason. Callers set _nit before showing the form
' and read the fields afterwards.
Imports System.IO
Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json

Public Class frmCaptcha
    Public _nit As String = "" ' con esta propiedad pasamos el nit para la consulta
    Public _RazonSocial As String
    ''' <summary>
    ''' Set to ERROR when the lookup reply is not ok.
    ''' </summary>
    Public _estado As String
    Public _FechaUltimoEstado As Date
    Public _mensaje As String

    ''' <summary>
    ''' Latest captcha reply. Its token pairs the typed value with the image shown. It is replaced
    ''' on each reload and is Nothing until a load succeeds.
    ''' </summary>
    Dim obj As CaptchaResponse


    ''' <summary>
    ''' Shape of the captcha JSON. image64 holds the picture as Base64.
    ''' </summary>
    Public Class CaptchaResponse
        Public Property token As String
        Public Property type As String
        Public Property image64 As String
    End Class
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The returned task is not awaited, so the form appears before the image arrives.
        Dim ok = ShowCaptchaImageAsync()
    End Sub

    Private Sub captchaValTxb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles captchaValTxb.KeyPress
        Dim kCode As Int16 = CShort(Asc(e.KeyChar))
        ' Enter (code 13) submits the same way as BtnBuscar.
        If kCode = 13 Then
            ResultLbl.Text = ""
            Dim estado = PostNitAsync(obj.token, captchaValTxb.Text, _nit)
        End If

    End Sub


    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        ResultLbl.Text = ""
        Dim estado = PostNitAsync(obj.token, captchaValTxb.Text, _nit)
    End Sub

    ''' <summary>
    ''' Any network, JSON or Base64 error is caught and ignored, which leaves obj and the picture
    ''' from the previous load in place.
    ''' </summary>
    Private Async Function ShowCaptchaImageAsync() As Task
        Try
            Try
                Dim client = New HttpClient()
                Dim jsonResponse As String = ""
                Dim response = Await client.GetAsync("https://pbdw.impuestos.gob.bo:8080/gob.sin.utiles.captcha.web/captcha.json")

                jsonResponse = Await response.Content.ReadAsStringAsync()


                obj = JsonConvert.DeserializeObject(Of CaptchaResponse)(jsonResponse)

                Using ms = New MemoryStream(Convert.FromBase64String(obj.image64))
                    PictureBox1.Image = Image.FromStream(ms)
                End Using

            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Loads a new captcha on request.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim ok = ShowCaptchaImageAsync()
    End Sub
    Private Sub butClose_Click(sender As Object, e As EventArgs) Handles butClose.Click
        ' Cancelling clears _RazonSocial, so a caller reading it gets an empty name.
        _RazonSocial = ""
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shape of the verification reply. Its Object-typed fields are assigned to the String and Date
    ''' fields by implicit conversion.
    ''' </summary>
    Public Class clsNombreXnit
        Public Property ok As Boolean
        Public Property mensajes As MensajeNombreXnit()
        Public Property nit As Object
        Public Property razonSocial As Object
        Public Property estado As Object
        Public Property fechaUltimoEstado As Object
    End Class

    Public Class MensajeNombreXnit
        Public Property codigo As Object
        Public Property descripcion As String
        Public Property tipo As String
    End Class


    Private Async Function PostNitAsync(token As String, captchaValue As String, NIT As String) As Task
        Dim client = New HttpClient()
        Try
            ' tramite and transicion are fixed values. Only the NIT varies between requests.
            Dim json As String = "{""nit"":""" & NIT & """,""tramite"":""0"",""transicion"":""verificar""}"
            Dim content = New StringContent(json, Encoding.UTF8, "application/json")
            ' StringContent adds a charset parameter by default. Re-adding the header sends plain
            ' application/json.
            content.Headers.Remove("content-type")
            content.Headers.Add("Content-Type", "application/json")
            ' The captcha token and the typed value travel as content headers, not in the body.
            content.Headers.Add("Captcha-Token", token)
            content.Headers.Add("Captcha-Value", captchaValue)
            Dim result = ""
            Try
                Dim response = Await client.PostAsync("https://pbdw.impuestos.gob.bo:8080/gob.sin.padron.servicio.web/consulta/verificarContribuyente", content)
                result = Await response.Content.ReadAsStringAsync()
            Catch ex As Exception
            End Try
            Dim Retorno As clsNombreXnit = JsonHelper.ToClass(Of clsNombreXnit)(result, Nothing)
            If Retorno.ok Then
                'Devolvemos Objeto
                _RazonSocial = Retorno.razonSocial
                _estado = Retorno.estado
                _FechaUltimoEstado = Retorno.fechaUltimoEstado
                ResultLbl.Text = _RazonSocial
                PropiedadesGenerales.Delay(1)
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                _RazonSocial = ""
                _estado = "ERROR"
                ResultLbl.Text = "error"
                ' With no messages, a fresh captcha is loaded and the box is cleared for another
                ' try.
                If Retorno.mensajes Is Nothing Then
                    ' A reply containing the invalid-captcha text shows a short label. Any other
                    ' reply is shown raw.
                    If result.Contains("El valor captcha no es valido") Then
                        ResultLbl.Text = "Captcha invalido"
                    Else
                        ResultLbl.Text = result
                    End If
                    Dim ok = ShowCaptchaImageAsync()
                    Me.captchaValTxb.Text = ""
                    Me.captchaValTxb.Focus()
                Else
                    ' Only the first message is shown, and the captcha is not reloaded on this
                    ' path.
                    If Retorno.mensajes.Length > 0 Then
                        _mensaje = Retorno.mensajes(0).descripcion
                        ResultLbl.Text = _mensaje
                    End If

                End If
            End If
        Catch ex As Exception
        End Try

    End Function

End Class
