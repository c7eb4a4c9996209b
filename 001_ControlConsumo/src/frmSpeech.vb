Imports System.Globalization
Imports System.Speech.Recognition
Imports ControlConsumoLib

Public Class frmSpeech

    Private _recognizer As SpeechRecognitionEngine = Nothing

    ''' <summary>
    ''' Grammars and handlers are set up before input and recognition start, so the first utterance
    ''' already reaches both handlers.
    ''' </summary>
    Private Sub RecognizeSpeechAndWriteToConsole()

        Dim myCultureInfoEs As New CultureInfo("es-ES")

        Dim installedRecognizers As List(Of RecognizerInfo) =
            SpeechRecognitionEngine _
                .InstalledRecognizers _
                .ToList()

        ' Throws if no speech recognizer for es-ES is installed, so the form fails to load on
        ' machines without Spanish speech support.
        _recognizer = New SpeechRecognitionEngine(myCultureInfoEs)

        ' ** Crea un generador de gramáticas que solo puede iniciarse con un valor de cultura
        Dim gb As New GrammarBuilder
        gb.Culture = myCultureInfoEs
        ' ** Crea una colección de opciones y las agrega al generador de gramáticas
        Dim ch As New Choices
        ch.Add(New String() {"un", "dos", "tres", "cuatro",
                             "cinco", "seis", "siete", "ocho",
                             "nueve", "diez"})

        gb.Append(ch)

        ' ** Crea la gramática con el generador de gramáticas y carga la gramática con el motor de reconocimiento de voz.
        _recognizer.LoadGrammar(New Grammar(gb))


        'Lleno el choice con los nombres de los productos
        Dim oCtlProductos As New ctlProductos
        Dim otable As DataTable = oCtlProductos.ToReturnProductosActivos()

        Dim cont As Integer = otable.Rows.Count - 1

        ' One grammar is loaded per active product, so any product name or number is accepted.
        ' With no rows, cont is -1 and only the number grammar is loaded.
        For i As Integer = 0 To cont
            ' Trim keeps surrounding spaces in the stored name out of the spoken phrase.
            Dim pNombre As String = otable.Rows(i).Item("Nombre").ToString().Trim

            ' ** Crea un generador de gramáticas que solo puede iniciarse con un valor de cultura
            Dim gb2 As New GrammarBuilder
            gb2.Culture = myCultureInfoEs
            ' ** Crea una colección de opciones y las agrega al generador de gramáticas
            Dim ch2 As New Choices
            ch2.Add(New String() {pNombre})

            gb2.Append(ch2)

            ' ** Crea la gramática con el generador de gramáticas y carga la gramática con el motor de reconocimiento de voz.
            _recognizer.LoadGrammar(New Grammar(gb2))
        Next

        ' ** Cuando hable, se ejecutará el controlador de eventos _recognizeSpeechAndWriteToConsole_SpeechRecognized
        AddHandler _recognizer.SpeechRecognized, AddressOf _recognizeSpeechAndWriteToConsole_SpeechRecognized

        ' ** Si no se entiende, se ejecuta el controlador de eventos _recognizeSpeechAndWriteToConsole_SpeechRecognitionRejected
        AddHandler _recognizer.SpeechRecognitionRejected, AddressOf _recognizeSpeechAndWriteToConsole_SpeechRecognitionRejected

        ' ** Establece la fuente de entrada en el dispositivo de audio predeterminado
        _recognizer.SetInputToDefaultAudioDevice()

        ' ** Asincrónicamente haga que el motor de reconocimiento de voz realice un reconocimiento incrementativo hasta que se cancele
        _recognizer.RecognizeAsync(RecognizeMode.Multiple)

    End Sub

    Private Sub _recognizeSpeechAndWriteToConsole_SpeechRecognized(ByVal sender As Object, ByVal e As SpeechRecognizedEventArgs)
        Label1.Text = e.Result.Text
    End Sub

    Private Sub _recognizeSpeechAndWriteToConsole_SpeechRecognitionRejected(ByVal sender As Object, ByVal e As SpeechRecognitionRejectedEventArgs)
        Console.WriteLine("Speech rejected. Did you mean:")
        ' With no alternates only the header line is written.
        For Each phrase In e.Result.Alternates
            Console.WriteLine("    " + phrase.Text)
        Next
    End Sub


    ''' <summary>
    ''' Listening starts with the form and runs until cancelled.
    ''' </summary>
    Private Sub frmSpeech_Load(sender As Object, e As EventArgs) Handles Me.Load

        RecognizeSpeechAndWriteToConsole()

    End Sub


End Class
