' Shows a full-height, read-only board of messages taken from the public DataTable _dtMensajes,
' which the caller must fill before the form loads. On Load the form sizes itself, builds one HTML
' page in MostrarMensajes and gives it to WebBrowser1, then starts cerrarTimer. The timer closes
' the form after 21 seconds, and the page's JavaScript progress bar is timed to fill over that
' same span.
Imports ControlConsumoLib

Public Class frmPizarra
    Public _dtMensajes As DataTable  'Datatable de Encuesta 
    Private WithEvents cerrarTimer As New Timer()

    ''' <summary>
    ''' Stretches the form to the primary screen's working-area height, pinned to the top edge,
    ''' while keeping the designer width.
    ''' </summary>
    Private Sub frmPizzarra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height
        Me.Top = 0
        WebBrowser1.ScriptErrorsSuppressed = True 'No muestra el mensaje de error en JavaScript
        ' Cargar los mensajes
        MostrarMensajes()
        'Iniciar el temporizador para cerrar después de 21 segundos
        cerrarTimer.Interval = 21000
        cerrarTimer.Start()
    End Sub

    ''' <summary>
    ''' Stops the timer before closing so the tick cannot run a second time while the form is being
    ''' disposed.
    ''' </summary>
    Private Sub cerrarTimer_Tick(sender As Object, e As EventArgs) Handles cerrarTimer.Tick
        cerrarTimer.Stop()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the whole page as one string, ending with a closing body tag on every path. The
    ''' styles and the progress bar come first, then one card per row. Any failure while reading the
    ''' rows appends an error box instead of throwing.
    ''' </summary>
    Private Sub MostrarMensajes()
        ' Converts the configured background color to an HTML color string for the CSS body rule.
        Dim colorFondoHex As String = System.Drawing.ColorTranslator.ToHtml(PropiedadesGenerales.ColorFondo)

        ' Empezar a construir el HTML
        Dim html As String = "<html><head><meta http-equiv='X-UA-Compatible' content='IE=edge'>" &
                          "<style>body { font-family: Arial; padding: 20px; background-color: " & colorFondoHex & "; }" &
                          ".mensaje { background-color: #e0f7fa; border: 2px solid #b0bec5; padding: 20px; margin-bottom: 20px; border-radius: 20px; " &
                          "box-shadow: 0 4px 8px rgba(0,0,0,0.1); }" &
                          ".titulo { color: #00796b; font-size: 20px; font-weight: bold; margin-bottom: 10px; }" &
                          ".contenido { color: #333; font-size: 14px; margin-top: 10px; }" &
                          ".fecha { color: #666; font-size: 12px; margin-top: 10px; font-style: italic; }" &
                          ".imagen { margin-top: 15px; text-align: center; }" &
                          "img { max-width: 100%; height: auto; border-radius: 10px; }" &
                          ".progress-container { width: 100%; height: 20px; background-color: #f0f0f0; border-radius: 5px; margin-bottom: 20px; }" &
                          "#barra { height: 100%; background-color: #00796b; border-radius: 5px; width: 0%; }</style></head><body>"

        ' Barra de progreso
        Dim barraProgreso As String = "<div class='progress-container'><div id='barra'></div></div>" &
                                  "<script type='text/javascript'>" &
                                  "function animateProgressBar() {" &
                                  "    var progress = 0;" &
                                  "    var barra = document.getElementById('barra');" &
                                  "    var interval = setInterval(function() {" &
                                  "        if (progress <= 100) {" &
                                  "            barra.style.width = progress + '%';" &
                                  "            progress += 5;" &
                                  "        } else {" &
                                  "            clearInterval(interval);" &
                                  "        }" &
                                  "    }, 1000);" &
                                  "}" &
                                  "window.onload = animateProgressBar;" &
                                  "</script>"

        ' Insertar la barra de progreso antes de mostrar los mensajes
        html &= barraProgreso


        ' If _dtMensajes is Nothing, the exception is caught below and the page shows the error
        ' text.
        Try 'Recorre el Datatable
            ' With no rows, a notice is added and Close is called while Load is still running.
            If _dtMensajes.Rows.Count = 0 Then
                html &= "<div>No hay mensajes disponibles.</div>"
                Me.Close()
            Else
                For Each row In _dtMensajes.Rows
                    ' Datos de cada mensaje
                    Dim titulo As String = row("Titulo").ToString()
                    ' Mensaje is inserted without encoding, so HTML inside it is rendered as
                    ' markup, while Titulo is encoded and shows as plain text.
                    Dim mensaje As String = row("Mensaje").ToString()
                    ' A DBNull date makes Convert.ToDateTime throw InvalidCastException. Cards
                    ' built before that row stay on the page, followed by the error box.
                    Dim fechaDesde As DateTime = Convert.ToDateTime(row("FechaDesde"))
                    Dim fechaHasta As DateTime = Convert.ToDateTime(row("FechaHasta"))
                    'El mensaje tiene imagen?
                    Dim imagenURL As String = NZ(row("ImagenURL"), "").ToString().Trim()

                    html &= "<div class='mensaje'>" &
                            "<div class='titulo'>" & System.Web.HttpUtility.HtmlEncode(titulo) & "</div>" &
                            "<div class='contenido'>" & mensaje & "</div>"

                    ' Si hay imagen, se muestra (Tamaño automatico)
                    If Not String.IsNullOrEmpty(imagenURL) Then
                        ' A value that is only whitespace is empty after Trim, so no image block
                        ' is written for it.
                        html &= "<div style='margin-top:10px; text-align:center;'>" &
                                "<img src='" & System.Web.HttpUtility.HtmlAttributeEncode(imagenURL) & "' style='max-width:100%; height:auto; border-radius:8px;' />" &
                                "</div>"
                    End If

                    ' Datos que se muestran
                    html &= "<div class='fecha'>Desde: " & fechaDesde.ToString("dd/MM/yyyy") & " Hasta: " & fechaHasta.ToString("dd/MM/yyyy") & "</div>" &
                            "</div>" 'Cierra el rectangulo sombreado
                Next
            End If
        Catch ex As Exception
            html &= "<div>Error al cargar mensajes: " & System.Web.HttpUtility.HtmlEncode(ex.Message) & "</div>"
        End Try

        html &= "</body></html>"

        ' Asignar el HTML generado al WebBrowser
        WebBrowser1.DocumentText = html

    End Sub

End Class
