' Drives WhatsApp Web in Chrome through Selenium to send text and up to four file attachments to a
' phone number. A caller gets a browser from ini1, then calls send for each recipient. send opens
' the chat, finds the message box, sends text before or after the attachments, and returns 1, 0,
' -2 or -1. Several selectors given to the constructor may list alternatives separated by '|'.
' send tries them in order and overwrites the field with the first one that works, so later calls
' on the same instance use only that one. PegarMensaje pastes text through a script event,
' escribirMensaje types it key by key, and the FindElementBySpan helpers do the waiting.
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Interactions
Imports OpenQA.Selenium.Support.UI
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Each instance keeps its own selector set, and send narrows it as matches are found. The choices
''' learned on one page therefore carry over to the next send call on the same instance.
''' </summary>
Public Class clsSendWhatsapp
    ''' <summary>
    ''' Stores the selectors as given. The new-chat, find-contact, message-box and contact-list
    ''' values are used as XPath. The clip, file-input and send-file values are used as CSS
    ''' selectors. New chat, clip, find contact, message box and send file are split on '|' before
    ''' use. The file-input value is used whole.
    ''' </summary>
    Public Sub New(ByVal Css_Clip As String,
                    ByVal Css_search As String,
                    ByVal Css_Find_Contact As String,
                    ByVal Css_Cerrar_Find As String,
                    ByVal Css_Mensaje As String,
                    ByVal Css_Archivo As String,
                    ByVal Css_MAndar_Archivo As String,
                    ByVal Css_Is_Contact As String,
                    ByVal Css_NewChat As String)
        _Css_Clip = Css_Clip
        _Css_search = Css_search
        _Css_Find_Contact = Css_Find_Contact
        _Css_Cerrar_Find = Css_Cerrar_Find
        _Css_Mensaje = Css_Mensaje
        _Css_Archivo = Css_Archivo
        _Css_MAndar_Archivo = Css_MAndar_Archivo
        _Css_Is_Contact = Css_Is_Contact
        _Css_NewChat = Css_NewChat
    End Sub
    ''' <summary>
    ''' CSS of the attach button. After a successful probe in send it holds the single alternative
    ''' that matched, and every attachment click uses it.
    ''' </summary>
    Private _Css_Clip As String
    Private _Css_search As String
    Private _Css_Find_Contact As String
    ''' <summary>
    ''' The contact-search branch overwrites this with fixed XPath text before reading it.
    ''' </summary>
    Private _Css_Is_Contact As String
    Private _Css_Cerrar_Find As String
    Private _Css_Mensaje As String
    Private _Css_Archivo As String
    ''' <summary>
    ''' CSS of the send button in the attachment preview. It is narrowed to one alternative during
    ''' the first attachment, and only while it still contains '|'.
    ''' </summary>
    Private _Css_MAndar_Archivo As String
    ''' <summary>
    ''' XPath of the new-chat button. It is overwritten with the alternative that was clicked.
    ''' </summary>
    Private _Css_NewChat As String
    ''' <summary>
    ''' Opens a new Chrome window on WhatsApp Web and hands the driver back through the ByRef
    ''' argument. send works on that driver.
    ''' </summary>
    Public Sub ini1(ByRef driver As IWebDriver)
        driver = New ChromeDriver()
        driver.Navigate().GoToUrl("https://web.whatsapp.com")
    End Sub
    ''' <summary>
    ''' Returns 1 when every step ran. Returns 0 when the chat, attach button or message box could
    ''' not be reached. Returns -2 when the page reports no match or an invalid number, and -1 when
    ''' any exception escapes. prefijo is put in front of numbers written without '+'.
    ''' segundosDespuesDeAdjunto is the pause in seconds around each attachment. The Boolean flags
    ''' choose the order and splitting of text and attachments. An empty path means no attachment
    ''' for that slot.
    ''' </summary>
    Public Function send(ByVal prefijo As String,
                          ByVal desdeContacto As Boolean,
                          ByVal reintentarWeb As Boolean,
                          ByRef driver As IWebDriver,
                          ByVal telefono As String,
                          ByVal mensaje As String,
                          ByVal fileDir1 As String,
                          ByVal fileDir2 As String,
                          ByVal fileDir3 As String,
                          ByVal fileDir4 As String,
                          ByVal UnSoloMensaje As Boolean,
                          ByVal AnahdirPie As Boolean,
                          ByVal segundosDespuesDeAdjunto As Integer,
                          ByVal MensajePrimero As Boolean,
                          ByVal textoEnAdjunto As Boolean,
                          ByVal esperarSiEsHttp As Boolean) As Integer
        Dim resultado As Integer
        Try
            Dim usarNuevoChat As Boolean = True
            If usarNuevoChat = True Then
                ' Numbers written with '+' count as international and only lose '+', parentheses,
                ' dashes and spaces, so '+51 (987) 654-321' becomes '51987654321'. Other numbers
                ' get prefijo in front unless they already start with it, so prefijo '51' turns
                ' '987654321' into '51987654321'. A number shorter than prefijo makes Substring
                ' throw, and send returns -1.
                If telefono.Contains("+") = True Then
                    telefono = telefono.Replace("+", "").Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")
                Else
                    telefono = telefono.Replace("+", "")
                    If telefono.ToString.Substring(0, prefijo.Length) = prefijo Then
                    Else
                        telefono = prefijo + telefono
                    End If
                End If
                Dim fact = New Actions(driver)
                fact.SendKeys(Keys.Escape).Build().Perform()
                fact.SendKeys(Keys.Escape).Build().Perform()
                Dim useFL As Boolean = False
                Dim cssNW = _Css_NewChat.Split("|")
                Dim cssNWGood As String = ""
                ' Tries each '|' alternative of the new-chat XPath. An exception before the Exit
                ' For, such as the button not being found, moves on to the next alternative. The
                ' first alternative that clicks is saved into _Css_NewChat.
                For cs = 0 To cssNW.Length - 1
                    Try
                        cssNWGood = cssNW(cs)
                        Dim nwChat As Object = driver.FindElement(By.XPath(cssNWGood))
                        nwChat.Click()
                        Threading.Thread.Sleep(1000)
                        _Css_NewChat = cssNWGood
                        ' After the click, the focused element is taken as the search box. The
                        ' trimmed number is typed with its last digit sent separately after 40 ms,
                        ' and the results then get 2 s to appear.
                        Dim actFind = driver.SwitchTo.ActiveElement
                        telefono = telefono.Trim
                        actFind.SendKeys(telefono.Substring(0, telefono.Length - 1))
                        Threading.Thread.Sleep(40)
                        actFind.SendKeys(telefono.Substring(telefono.Length - 1, 1))
                        Threading.Thread.Sleep(2000)
                        ' Up to 19 passes press Enter and read the focused element's text. While
                        ' it still equals the number, a second Enter is tried. If that changes
                        ' nothing, any English or Spanish 'no results' span found for the number
                        ' ends the call with -2 after two Escapes. Otherwise the loop ends on its
                        ' 20th pass, which clears useFL, or when reading the element throws, which
                        ' sets useFL.
                        Dim intento As Integer = 0
                        While True
                            intento = intento + 1
                            If intento >= 20 Then
                                useFL = False
                                Exit While
                            End If
                            Threading.Thread.Sleep(500)
                            actFind.SendKeys(Keys.Enter)
                            Threading.Thread.Sleep(500)
                            Try
                                If actFind.Text = telefono Then
                                    'no debe ir, solo verificar si existe en lista de busqueda
                                    Threading.Thread.Sleep(500)
                                    actFind.SendKeys(Keys.Enter)
                                    Threading.Thread.Sleep(500)
                                    If actFind.Text = telefono Then
                                        useFL = False
                                        Dim Css_span_results = "//span[text()=""No results found for '" + telefono + "'"" or text()=""No se encontraron resultados para '" + telefono + "'""]"
                                        Dim Lista = driver.FindElements(By.XPath(Css_span_results))
                                        For Each v In Lista
                                            If v.Text.ToString = "No results found for '" + telefono + "'" _
                                                Or v.Text.ToString = "No se encontraron resultados para '" + telefono + "'" _
                                                Or v.Text.ToString.Contains("") Then
                                                'no existe
                                                fact.SendKeys(Keys.Escape).Build().Perform()
                                                fact.SendKeys(Keys.Escape).Build().Perform()
                                                Return -2
                                            End If
                                        Next
                                    End If

                                Else
                                    useFL = True
                                End If
                            Catch ex As Exception
                                useFL = True
                                Exit While
                            End Try
                        End While
                        ' When the loop gave up, up to two more Enter presses are tried with
                        ' longer pauses. useFL becomes True only if the first read no longer
                        ' matches the number, or if reading throws.
                        Try
                            If useFL = False Then
                                actFind.SendKeys(Keys.Enter)
                                Threading.Thread.Sleep(1300)
                                If actFind.Text = telefono Then
                                    Threading.Thread.Sleep(1700)
                                    actFind.SendKeys(Keys.Enter)
                                    Threading.Thread.Sleep(1300)
                                    If actFind.Text = telefono Then
                                        useFL = False
                                    End If
                                Else
                                    useFL = True
                                End If
                            End If

                        Catch ex As Exception
                            useFL = True
                        End Try
                        ' Only the first alternative that reached this point is used; the
                        ' remaining ones are skipped.
                        Exit For
                    Catch ex As Exception

                    End Try
                Next
                ' useFL True means the chat is taken as open. The attach button is then probed
                ' with up to 10 s per alternative, and the match is saved into _Css_Clip.
                ' Otherwise Escape is pressed and 0 is returned.
                If useFL = True Then
                    Dim css1 = _Css_Clip.Split("|")
                    Dim css1Good As String = ""
                    Dim beFind1 As Boolean = True
                    For cs1 = 0 To css1.Length - 1
                        Try
                            css1Good = css1(cs1)
                            If FindElementBySpanOneTime(driver, By.CssSelector(css1Good), 10) = True Then
                                _Css_Clip = css1Good
                                beFind1 = True
                                Exit For
                            End If
                        Catch ex As Exception
                            css1Good = ""
                        End Try
                    Next
                    If beFind1 = False Then
                        Return 0
                    End If
                Else
                    fact.SendKeys(Keys.Escape).Build().Perform()
                    Return 0
                End If
            ElseIf desdeContacto = False Then
                'add code 30/12/2021
                If telefono.Contains("+") = True Then
                    ' Same number clean-up as in the new-chat route above.
                    telefono = telefono.Replace("+", "").Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")
                Else
                    telefono = telefono.Replace("+", "")
                    If telefono.ToString.Substring(0, prefijo.Length) = prefijo Then
                    Else
                        telefono = prefijo + telefono
                    End If
                End If
                ' Opens the chat through the send?phone= address, with a 15 s implicit wait for
                ' element lookups. An alert raised by the navigation is accepted after 2 s, and
                ' its absence is ignored.
                driver.Manage().Timeouts().ImplicitWait = TimeSpan.FromSeconds(15)
                driver.Navigate.GoToUrl("https://web.whatsapp.com/send?phone=" + telefono) : '<- Go To URL
                Try
                    Threading.Thread.Sleep(2000)
                    driver.SwitchTo.Alert.Accept
                Catch ex As Exception

                End Try
                Threading.Thread.Sleep(3000)
                Dim websites = ""
                Dim css1 = _Css_Clip.Split("|")
                Dim css1Good As String = ""
                Dim beFind1 As Boolean = False
                Dim iwl As Integer = 0
                ' Polls for the 'Starting chat' notice in English or Spanish, spending 2 s per
                ' lookup plus a 1 s sleep. It leaves as soon as the notice is gone, or after 25
                ' passes.
                While True
                    iwl = iwl + 1
                    websites = "//div[text()=""Starting chat"" or text()=""Iniciando chat""]"
                    If FindElementBySpanOneTime(driver, By.XPath(websites), 2) = True Then

                    Else
                        'ok no hay span contiene starting chat , puede saltar el loop
                        Exit While
                    End If
                    If iwl = 25 Then
                        Exit While
                    End If
                    Threading.Thread.Sleep(1000)
                End While
                For cs1 = 0 To css1.Length - 1
                    Try
                        css1Good = css1(cs1)
                        If FindElementBySpanOneTime(driver, By.CssSelector(css1Good), 10) = True Then
                            _Css_Clip = css1Good
                            beFind1 = True
                            Exit For
                        End If
                    Catch ex As Exception
                        css1Good = ""
                    End Try
                Next
                ' With no attach button, the page is checked for the invalid-number notice in
                ' either language. Any element matching that XPath returns -2 after two Escapes.
                ' Otherwise each clip alternative gets one more 10 s probe before 0 is returned.
                If beFind1 = False Then
                    Dim urlinvalid As Boolean = False
                    'buscar si el número de teléfono es invalido, por si hay chromium antiguo y no redirecciona bien
                    Dim Css_span_results = "//div[text()=""El número de teléfono compartido a través de la dirección URL no es válido."" or text()=""Phone number shared via url is invalid.""]"
                    Dim Lista = driver.FindElements(By.XPath(Css_span_results))
                    For Each v In Lista
                        If v.Text.ToString = "El número de teléfono compartido a través de la dirección URL no es válido." _
                            Or v.Text.ToString = "Phone number shared via url is invalid." _
                            Or v.Text.ToString.Contains("") Then
                            'Url Invalido
                            urlinvalid = True
                        End If
                    Next
                    Dim fact = New Actions(driver)
                    fact.SendKeys(Keys.Escape).Build().Perform()
                    fact.SendKeys(Keys.Escape).Build().Perform()
                    If urlinvalid = True Then
                        Return -2
                    End If
                    'end verificar numero invalido
                    css1 = _Css_Clip.Split("|")
                    css1Good = ""
                    For cs1 = 0 To css1.Length - 1
                        Try
                            css1Good = css1(cs1)
                            If FindElementBySpanOneTime(driver, By.CssSelector(css1Good), 10) = True Then
                                _Css_Clip = css1Good
                                beFind1 = True
                                Exit For
                            End If
                        Catch ex As Exception
                            css1Good = ""
                        End Try
                    Next
                    If beFind1 = False Then
                        Return 0
                    End If
                End If
            Else
                ' Searches the contact list instead. Each find-contact XPath is clicked and given
                ' the number, with 3 s for results, and the first one that accepts input is kept.
                Try
                    Dim fact = New Actions(driver)
                    fact.SendKeys(Keys.Escape).Build().Perform()
                    Dim encontrado As Boolean = False
                    Dim cssFC = _Css_Find_Contact.Split("|")
                    Dim cssFCGood As String = ""
                    Dim findContact As Object = Nothing
                    For fc = 0 To cssFC.Length - 1
                        Try
                            cssFCGood = cssFC(fc)
                            findContact = driver.FindElement(By.XPath(cssFCGood))
                            findContact.Click()
                            findContact.SendKeys(telefono)
                            Threading.Thread.Sleep(3000)
                            encontrado = True
                            Exit For
                        Catch ex As Exception

                        End Try
                    Next
                    If encontrado = True Then
                        ' The search counts as a hit when a 'Chats' div is present. Failing that,
                        ' it counts when a 'Contactos' or 'Contacts' div's text contains the
                        ' upper-case word. Lookup errors leave it as no hit.
                        Dim esContacto As Boolean = False
                        Try
                            _Css_Is_Contact = "//div[text()=""Chats""]"
                            Dim ListaChats = driver.FindElements(By.XPath(_Css_Is_Contact))
                            For Each v In ListaChats
                                If v.Text.ToString = "CHATS" Or v.Text.ToString.Contains("") Then
                                    esContacto = True
                                    Exit For
                                End If
                            Next
                            If esContacto = False Then
                                _Css_Is_Contact = "//div[text()=""Contactos"" or text()=""Contacts""]"
                                Dim ListaContactos = driver.FindElements(By.XPath(_Css_Is_Contact))
                                For Each v In ListaContactos
                                    If v.Text.ToString.Contains("CONTACTOS") Or v.Text.ToString.Contains("CONTACTS") Then
                                        esContacto = True
                                        Exit For
                                    End If
                                Next
                            End If
                        Catch ex As Exception

                        End Try
                        ' On a hit, Enter opens the first result. If the focused element still
                        ' shows the number, Enter is sent to the search box up to two more times.
                        If esContacto = True Then
                            findContact.SendKeys(Keys.Enter)
                            Threading.Thread.Sleep(1300)
                            Try
                                Dim actFind = driver.SwitchTo.ActiveElement
                                If actFind.Text = telefono Then
                                    Threading.Thread.Sleep(1700)
                                    driver.FindElement(By.XPath(cssFCGood)).SendKeys(Keys.Enter)
                                    Threading.Thread.Sleep(1300)
                                    actFind = driver.SwitchTo.ActiveElement
                                    If actFind.Text = telefono Then
                                        Threading.Thread.Sleep(1700)
                                        driver.FindElement(By.XPath(cssFCGood)).SendKeys(Keys.Enter)
                                        Threading.Thread.Sleep(1300)
                                    End If
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                        ' If focus still shows the number, the search text is erased with
                        ' telefono.Length + 1 Backspaces and closed with two Escapes. With
                        ' reintentarWeb set, send is repeated once with desdeContacto and
                        ' reintentarWeb both False, so this branch cannot call it again. Otherwise
                        ' 0 is returned.
                        Dim activo = driver.SwitchTo.ActiveElement
                        If activo.Text = telefono Then
                            For b = 0 To telefono.Length
                                driver.FindElement(By.XPath(_Css_Find_Contact)).SendKeys(Keys.Backspace)
                            Next
                            driver.FindElement(By.XPath(_Css_Find_Contact)).SendKeys(Keys.Escape)
                            driver.FindElement(By.XPath(_Css_Find_Contact)).SendKeys(Keys.Escape)
                            If reintentarWeb = True Then
                                Return send(prefijo, False, False, driver, telefono, mensaje, fileDir1, fileDir2, fileDir3, fileDir4, UnSoloMensaje, AnahdirPie, segundosDespuesDeAdjunto, MensajePrimero, textoEnAdjunto, esperarSiEsHttp)
                            End If
                            Return 0
                        End If
                        ' A 0.5 s probe for the attach button confirms the chat opened. Only after
                        ' that is the working find-contact XPath saved.
                        Dim beFind2 As Boolean = False
                        Dim css2 = _Css_Clip.Split("|")
                        Dim css2Good As String = ""
                        For cs2 = 0 To css2.Length - 1
                            Try
                                css2Good = css2(cs2)
                                If FindElementBySpanOneTime(driver, By.CssSelector(css2Good), 0.5) = True Then
                                    _Css_Clip = css2Good
                                    beFind2 = True
                                    Exit For
                                End If
                            Catch ex As Exception
                                css2Good = ""
                            End Try
                        Next
                        If beFind2 = False Then
                            Return 0
                        End If
                        _Css_Find_Contact = cssFCGood
                    Else
                        ' No search box matched, so the number gets prefijo if needed and the chat
                        ' opens through the send?phone= address. The attach button then gets up to
                        ' 15 s, tried at most twice.
                        If telefono.ToString.Substring(0, prefijo.Length) = prefijo Then
                        Else
                            telefono = prefijo + telefono
                        End If
                        driver.Manage().Timeouts().ImplicitWait = TimeSpan.FromSeconds(10)
                        driver.Navigate.GoToUrl("https://web.whatsapp.com/send?phone=" + telefono)
                        Threading.Thread.Sleep(3000)
                        If FindElementBySpan(driver, By.CssSelector(_Css_Clip), 15) = True Then
                        Else
                            Return 0
                        End If
                    End If
                Catch ex As Exception
                    ' Any error in the contact route falls back to the same address-based opening.
                    If telefono.ToString.Substring(0, prefijo.Length) = prefijo Then
                    Else
                        telefono = prefijo + telefono
                    End If
                    driver.Manage().Timeouts().ImplicitWait = TimeSpan.FromSeconds(10)
                    driver.Navigate.GoToUrl("https://web.whatsapp.com/send?phone=" + telefono)
                    Threading.Thread.Sleep(3000)
                    If FindElementBySpan(driver, By.CssSelector(_Css_Clip), 15) = True Then
                    Else
                        Return 0
                    End If
                End Try
            End If

            ' Finds the message box by looking up each XPath alternative and sending it an empty
            ' string. Any exception moves on to the next alternative. 0 is returned when none of
            ' them works.
            Dim Css_Archivo_Ok1 = ""
            Dim Css_Mens = _Css_Mensaje.Split("|")
            Dim ClickMensaje As Object = Nothing
            For sm = 0 To Css_Mens.Length - 1
                Try
                    Css_Archivo_Ok1 = Css_Mens(sm)
                    ClickMensaje = driver.FindElement(By.XPath(Css_Archivo_Ok1.ToString))
                    ClickMensaje.SendKeys("")
                    Exit For
                Catch ex As Exception
                    ClickMensaje = Nothing
                    Css_Archivo_Ok1 = ""
                End Try
            Next
            If ClickMensaje Is Nothing Then
                Return 0
            End If
            ' Text goes before the attachments only when MensajePrimero is set and the text is not
            ' meant as a caption. With both flags set, the text travels only as an attachment
            ' caption.
            If MensajePrimero And textoEnAdjunto = False Then
                If UnSoloMensaje = True Then
                    If AnahdirPie = True Then
                        ' The footer is 'No.' plus the time as hhmmss on a 12-hour clock, so
                        ' 3:05:09 PM gives 'No.030509'.
                        mensaje = mensaje + Environment.NewLine + "No." + Now.ToString("hhmmss")
                    End If
                    ' Single bubble: the whole text is pasted at once and sent with one Enter.
                    ' When esperarSiEsHttp is set, text containing 'http' waits 3 s before the
                    ' Enter.
                    If PegarMensaje(mensaje, driver, ClickMensaje) = True Then
                        If mensaje.Contains("http") And esperarSiEsHttp = True Then
                            Threading.Thread.Sleep(3000)
                        End If
                        ClickMensaje.SendKeys(Keys.Enter)
                    Else
                        ' If pasting failed, the text is typed line by line. Shift+Enter between
                        ' lines breaks the line without sending, so the lines still form one
                        ' message. The footer is typed as its own last line before the final
                        ' Enter.
                        Dim newLine As String
                        Dim Mensarray = mensaje.Split(Environment.NewLine)
                        For Each mPie In Mensarray
                            ' Each piece has CR+LF and LF removed and tabs turned into four spaces
                            ' before typing.
                            newLine = mPie.Replace(Environment.NewLine, "").Replace(vbLf, "")
                            newLine = newLine.Replace(Chr(9), "    ")
                            escribirMensaje(newLine, driver, ClickMensaje)
                            If newLine.Contains("http") And esperarSiEsHttp = True Then
                                Threading.Thread.Sleep(3000)
                            End If
                            Dim actFind = New Actions(driver)
                            actFind.KeyDown(Keys.Shift).SendKeys(Keys.Enter).KeyUp(Keys.Shift).Perform()
                        Next
                        'despues de enviar el mensaje, enviar el pie
                        If AnahdirPie = True Then
                            newLine = If(AnahdirPie, "No." + Now.ToString("hhmmss"), "")
                            escribirMensaje(newLine, driver, ClickMensaje)
                        End If
                        'end despues
                        ClickMensaje.SendKeys(Keys.Enter)
                    End If
                Else
                    ' Several bubbles: the footer is added as its own line, then each line is
                    ' pasted and sent with its own Enter. A line whose paste fails is only typed,
                    ' without Enter, so it goes out with the next line that is sent.
                    If AnahdirPie = True Then
                        mensaje = mensaje + Environment.NewLine + "No." + Now.ToString("hhmmss")
                    End If
                    Dim MensArray = mensaje.Split(Environment.NewLine)
                    For Each msg In MensArray
                        If PegarMensaje(msg, driver, ClickMensaje) = True Then
                            ClickMensaje.SendKeys(Keys.Enter)
                        Else
                            escribirMensaje(msg, driver, ClickMensaje)
                        End If
                    Next
                End If
                ' The message-box XPath that worked is saved, so later calls skip the other
                ' alternatives.
                _Css_Mensaje = Css_Archivo_Ok1
            End If

            If fileDir1.Length > 0 Then
                driver.FindElement(By.CssSelector(_Css_Clip)).Click()
                Dim newCSS As String = ""
                Dim FileExt = Path.GetExtension(fileDir1)
                If FileExt = ".png" Or FileExt = ".jpg" Or FileExt = ".jpeg" Or FileExt = ".gif" Or FileExt = ".bmp" Or FileExt = ".mp4" Then
                    newCSS = _Css_Archivo & "[accept*='image/*']"
                Else
                    newCSS = _Css_Archivo
                End If
                driver.FindElement(By.CssSelector(newCSS)).SendKeys(fileDir1)
                ' Waits segundosDespuesDeAdjunto seconds after the upload; a value of 0 skips the
                ' pause.
                Threading.Thread.Sleep(segundosDespuesDeAdjunto * 1000)
                ' The caption is pasted into the focused element only on the last attachment,
                ' recognised by the next path being empty. The flag is then cleared so no later
                ' slot adds it again. Here the footer is joined with CR+LF.
                If textoEnAdjunto = True And fileDir2.Length = 0 Then
                    textoEnAdjunto = False
                    Dim actFind = driver.SwitchTo.ActiveElement
                    If AnahdirPie = True Then
                        mensaje = mensaje + Chr(13) + vbLf + "No." + Now.ToString("hhmmss")
                    End If
                    PegarMensaje(mensaje, driver, actFind)
                End If
                ' The send button is narrowed to one alternative, with a 0.5 s probe each, only
                ' while the field still lists several. Later attachments reuse the saved one.
                If _Css_MAndar_Archivo.Contains("|") Then
                    Dim ArrMA = _Css_MAndar_Archivo.Split("|")
                    Dim gao1 As String = ""
                    For ga1 = 0 To ArrMA.Length - 1
                        Try
                            gao1 = ArrMA(ga1)
                            If FindElementBySpanOneTime(driver, By.CssSelector(gao1), 0.5) Then
                                _Css_MAndar_Archivo = gao1
                                Exit For
                            End If
                        Catch ex As Exception
                            gao1 = ""
                        End Try
                    Next
                End If
                driver.FindElement(By.CssSelector(_Css_MAndar_Archivo)).Click()
            End If

            ' Attachments 2 to 4 repeat the same steps. Each one is preceded by a pause of
            ' segundosDespuesDeAdjunto seconds after the previous send click.
            If fileDir2.Length > 0 Then
                Threading.Thread.Sleep(segundosDespuesDeAdjunto * 1000)
                driver.FindElement(By.CssSelector(_Css_Clip)).Click()
                Dim newCSS As String = ""
                Dim FileExt = Path.GetExtension(fileDir2)
                If FileExt = ".png" Or FileExt = ".jpg" Or FileExt = ".jpeg" Or FileExt = ".gif" Or FileExt = ".bmp" Or FileExt = ".mp4" Then
                    newCSS = _Css_Archivo & "[accept*='image/*']"
                Else
                    newCSS = _Css_Archivo
                End If
                driver.FindElement(By.CssSelector(newCSS)).SendKeys(fileDir2)
                Threading.Thread.Sleep(segundosDespuesDeAdjunto * 1000)
                If textoEnAdjunto = True And fileDir3.Length = 0 Then
                    textoEnAdjunto = False
                    Dim actFind = driver.SwitchTo.ActiveElement
                    If AnahdirPie = True Then
                        mensaje = mensaje + Chr(13) + vbLf + "No." + Now.ToString("hhmmss")
                    End If
                    PegarMensaje(mensaje, driver, actFind)
                End If
                driver.FindElement(By.CssSelector(_Css_MAndar_Archivo)).Click()
            End If

            If fileDir3.Length > 0 Then
                Threading.Thread.Sleep(segundosDespuesDeAdjunto * 1000)
                driver.FindElement(By.CssSelector(_Css_Clip)).Click()
                Dim newCSS As String = ""
                Dim FileExt = Path.GetExtension(fileDir3)
                If FileExt = ".png" Or FileExt = ".jpg" Or FileExt = ".jpeg" Or FileExt = ".gif" Or FileExt = ".bmp" Or FileExt = ".mp4" Then
                    newCSS = _Css_Archivo & "[accept*='image/*']"
                Else
                    newCSS = _Css_Archivo
                End If
                driver.FindElement(By.CssSelector(newCSS)).SendKeys(fileDir3)
                Threading.Thread.Sleep(segundosDespuesDeAdjunto * 1000)
                If textoEnAdjunto = True And fileDir4.Length = 0 Then
                    textoEnAdjunto = False
                    Dim actFind = driver.SwitchTo.ActiveElement
                    If AnahdirPie = True Then
                        mensaje = mensaje + Chr(13) + vbLf + "No." + Now.ToString("hhmmss")
                    End If
                    PegarMensaje(mensaje, driver, actFind)
                End If
                driver.FindElement(By.CssSelector(_Css_MAndar_Archivo)).Click()
            End If

            If fileDir4.Length > 0 Then
                Threading.Thread.Sleep(segundosDespuesDeAdjunto * 1000)
                driver.FindElement(By.CssSelector(_Css_Clip)).Click()
                Dim newCSS As String = ""
                Dim FileExt = Path.GetExtension(fileDir4)
                If FileExt = ".png" Or FileExt = ".jpg" Or FileExt = ".jpeg" Or FileExt = ".gif" Or FileExt = ".bmp" Or FileExt = ".mp4" Then
                    newCSS = _Css_Archivo & "[accept*='image/*']"
                Else
                    newCSS = _Css_Archivo
                End If
                driver.FindElement(By.CssSelector(newCSS)).SendKeys(fileDir4)
                Threading.Thread.Sleep(segundosDespuesDeAdjunto * 1000)
                ' As the last slot, fileDir4 takes the caption whenever textoEnAdjunto is still
                ' set.
                If textoEnAdjunto = True Then
                    Dim actFind = driver.SwitchTo.ActiveElement
                    If AnahdirPie = True Then
                        mensaje = mensaje + Chr(13) + vbLf + "No." + Now.ToString("hhmmss")
                    End If
                    PegarMensaje(mensaje, driver, actFind)
                End If
                driver.FindElement(By.CssSelector(_Css_MAndar_Archivo)).Click()

            End If
            ' Text after the attachments mirrors the earlier block, with two differences. The
            ' single-bubble footer uses CR+LF, and a failed paste there is not followed by typing.
            If Not MensajePrimero Then
                Threading.Thread.Sleep(segundosDespuesDeAdjunto * 1000)
                If UnSoloMensaje = True Then
                    If AnahdirPie = True Then
                        mensaje = mensaje + Chr(13) + vbLf + "No." + Now.ToString("hhmmss")
                    End If
                    PegarMensaje(mensaje, driver, ClickMensaje)
                    If mensaje.Contains("http") And esperarSiEsHttp = True Then
                        Threading.Thread.Sleep(3000)
                    End If
                    ClickMensaje.SendKeys(Keys.Enter)

                Else
                    If AnahdirPie = True Then
                        mensaje = mensaje + Environment.NewLine + "No." + Now.ToString("hhmmss")
                    End If
                    Dim MensArray = mensaje.Split(Environment.NewLine)
                    For Each msg In MensArray
                        If PegarMensaje(msg, driver, ClickMensaje) = True Then
                            ClickMensaje.SendKeys(Keys.Enter)
                        Else
                            escribirMensaje(msg, driver, ClickMensaje)
                        End If
                    Next
                End If
                ' Saves the working message-box XPath, as in the earlier block.
                _Css_Mensaje = Css_Archivo_Ok1
            End If

            ' Reaching this line means every step ran without an exception. Anything thrown above,
            ' such as a Nothing path or a missing element, gives -1.
            resultado = 1
        Catch ex As Exception
            resultado = -1
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Puts text into element by dispatching a script-built paste event whose DataTransfer carries
    ''' the text. Returns True when all chunks were dispatched or the text is empty, and False on
    ''' any exception. Whether the page took the paste is not checked.
    ''' </summary>
    Public Function PegarMensaje(ByVal mensaje As String, ByVal driver As IWebDriver, ByVal element As IWebElement) As Boolean
        Dim result As Boolean

        Try
            If mensaje.Length > 0 Then
                Dim tamanoFragmento As Integer = 500 ' Tamaño de cada fragmento, ajusta según sea necesario
                Dim fragmentos As New List(Of String)

                ' The text is cut into 500-character chunks. 1200 characters give i = 0, 500 and
                ' 1000, with chunks of 500, 500 and 200. A length that is an exact multiple of 500
                ' also yields a final empty chunk.
                For i As Integer = 0 To mensaje.Length Step tamanoFragmento
                    If i + tamanoFragmento <= mensaje.Length Then
                        fragmentos.Add(mensaje.Substring(i, tamanoFragmento))
                    Else
                        fragmentos.Add(mensaje.Substring(i))
                    End If
                Next

                For Each fragmento As String In fragmentos
                    ' arguments[0] is the element and arguments[1] the chunk, matching the order
                    ' passed to ExecuteScript. bubbles lets listeners on ancestors of the element
                    ' receive the event.
                    Dim text As String = "const text = arguments[1];" _
                                        & "const dataTransfer = new DataTransfer();" _
                                        & "dataTransfer.setData('text', text);" _
                                        & "const event = new ClipboardEvent('paste', {" _
                                        & "clipboardData: dataTransfer," _
                                        & "bubbles: true" _
                                        & "});" _
                                        & "arguments[0].dispatchEvent(event);"
                    CType(driver, IJavaScriptExecutor).ExecuteScript(text, element, fragmento)
                Next
            End If
            result = True
        Catch ex As Exception
            result = False
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Types text with SendKeys and turns each bracketed token into a ':' search. For example,
    ''' '[smile-2]' types ':smile', waits 700 ms, presses Right twice and then Tab. A token without
    ''' '-N' gets Tab alone. Nothing happens when text_box is Nothing, and every exception is caught
    ''' and ignored.
    ''' </summary>
    Public Sub escribirMensaje(ByVal mensaje As String, driver As IWebDriver, ByVal text_box As Object)
        Try
            If text_box Is Nothing Then
                Return
            End If
            If mensaje.Contains("[") And mensaje.Contains("]") Then
                Dim str As String = mensaje
                ' Each match, brackets included, is replaced by a placeholder '\0', '\1' and so
                ' on, in match order. The index is later read as a single digit, so only 0 to 9
                ' resolve.
                Dim regex As New Regex("\[([^\]]*)\]")
                Dim appt
                If regex.IsMatch(str) Then
                    appt = regex.Matches(str)
                    Dim ic As Integer = 0
                    For Each s In appt
                        mensaje = mensaje.Replace(s.value, "\" + CStr(ic))
                        ic = ic + 1
                    Next
                End If

                ' Scans character by character, growing nuevaCadena until its last two characters
                ' are '\' and a digit. Example: 'Hola [smile-2] amigo' becomes 'Hola \0 amigo'. At
                ' '\0' the buffer 'Hola ' is typed and the token runs; ' amigo' is typed after the
                ' loop.
                Dim nuevaCadena = mensaje.Substring(0, 1)
                Dim nd = ""
                For F = 1 To mensaje.Length - 1 Step 1
                    nd = mensaje.Substring(F, 1)
                    nuevaCadena = nuevaCadena + nd
                    If Not nuevaCadena.Length < 2 Then
                        Dim twnum = nuevaCadena.Substring(nuevaCadena.Length - 2, 2)
                        If twnum.Substring(0, 1) = "\" Then
                            If IsNumeric(twnum.Substring(1, 1)) Then
                                nuevaCadena = nuevaCadena.Substring(0, nuevaCadena.Length - 2)
                                If nuevaCadena.Length = 0 Then

                                Else
                                    ' Text before a token always ends with a space before the ':'
                                    ' is typed; one is added when missing.
                                    If nuevaCadena.Substring(nuevaCadena.Length - 1, 1) = " " Then
                                        text_box.SendKeys(nuevaCadena)
                                    Else
                                        text_box.SendKeys(nuevaCadena + " ")
                                    End If
                                End If

                                nuevaCadena = ""
                                ' The digit indexes the regex matches. The brackets are stripped
                                ' and '-' splits the name from the count.
                                Dim newt As String = appt(twnum.Substring(1, 1)).Value.ToString
                                newt = newt.Replace("[", "").Replace("]", "")
                                Dim msgHolder As String() = newt.Split("-")
                                If msgHolder.Length = 2 Then
                                    Dim actionchangeline = New Actions(driver)

                                    text_box.SendKeys(":" + msgHolder(0))
                                    Threading.Thread.Sleep(700)
                                    ' The count must be numeric; otherwise only ':name' is typed,
                                    ' with no Right or Tab.
                                    If IsNumeric(msgHolder(1)) Then
                                        Dim idE As Integer = CInt(msgHolder(1))
                                        For h = 0 To idE - 1 Step 1
                                            actionchangeline.SendKeys(Keys.Right).Perform()
                                            Threading.Thread.Sleep(100)
                                        Next
                                        actionchangeline.SendKeys(Keys.Tab).Perform()
                                        Threading.Thread.Sleep(300)
                                    End If
                                Else
                                    ' Tokens with no '-' or with more than one land here, and only
                                    ' the part before the first '-' is typed.
                                    text_box.SendKeys(":" + msgHolder(0))
                                    Threading.Thread.Sleep(700)
                                    Dim actionchangeline = New Actions(driver)
                                    actionchangeline.SendKeys(Keys.Tab).Perform()
                                End If
                            End If
                        End If
                    End If
                Next

                ' Whatever follows the last token is typed as it is.
                If nuevaCadena.Length > 0 Then
                    text_box.SendKeys(nuevaCadena)
                End If
            Else
                ' Text without both '[' and ']' is typed in one SendKeys; empty text types
                ' nothing.
                If mensaje.Length > 0 Then
                    text_box.SendKeys(mensaje)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Waits up to timeoutInSeconds for by to match. On timeout it waits one more full period, so a
    ''' miss costs about twice the timeout. Each lookup inside the wait also honours the driver's
    ''' implicit wait. A timeout of zero or less returns False without looking.
    ''' </summary>
    Public Function FindElementBySpan(ByVal driver As IWebDriver, ByVal [by] As By, ByVal timeoutInSeconds As Integer) As Boolean
        Try
            If timeoutInSeconds > 0 Then
                Dim wait = New WebDriverWait(driver, TimeSpan.FromSeconds(timeoutInSeconds))
                wait.Until(Function(drv) drv.FindElement([by]))
                Return True
            End If
        Catch ex As Exception
            Try
                If timeoutInSeconds > 0 Then
                    Dim wait = New WebDriverWait(driver, TimeSpan.FromSeconds(timeoutInSeconds))
                    wait.Until(Function(drv) drv.FindElement([by]))
                    Return True
                End If
            Catch ex1 As Exception
                Return False
            End Try
            Return False
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Works like FindElementBySpan without the second try, but also sets the driver's implicit
    ''' wait to the same timeout. That setting stays after return, so every later FindElement on
    ''' this driver waits up to that long. After a 0.5 s probe, lookups in send fail fast; after a
    ''' 10 s probe, they can block for 10 s.
    ''' </summary>
    Public Function FindElementBySpanOneTime(ByVal driver As IWebDriver, ByVal [by] As By, ByVal timeoutInSeconds As Double) As Boolean
        Try
            If timeoutInSeconds > 0 Then
                driver.Manage().Timeouts().ImplicitWait = TimeSpan.FromSeconds(timeoutInSeconds)
                Dim wait = New WebDriverWait(driver, TimeSpan.FromSeconds(timeoutInSeconds))
                wait.Until(Function(drv) drv.FindElement([by]))
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function


End Class
