Imports Newtonsoft.Json

''' <summary>
''' Helpers for turning objects into JSON text and back with Newtonsoft.Json.
''' </summary>
Public Module JsonHelper

    ''' <summary>
    ''' Convierte una clase con datos a una cadena .json.
    ''' </summary>
    ''' <param name="data">Tipo de dato entre &lt; &gt;. Dato a convertir.</param>
    ''' <param name="isEmptyToNull">Valor por defecto: false. El resultado de la conversión a json será comparada con "{}", 
    ''' para el caso del valor true, regresará null si dicha comparación es correcta (es nula).</param>
    ''' <param name="jsonSettings">Valor por defecto: nulo. Propiedades que permiten configurar el comportamiento de cómo se
    ''' realiza la conversión a json.</param>
    ''' <returns>Cadena de texto en formato .json con la información convertida. Si data es nulo, retornará una cadena vacía.</returns>
    Public Function FromClass(Of T)(data As T, Optional isEmptyToNull As Boolean = False, Optional jsonSettings As JsonSerializerSettings = Nothing) As String
        Dim result As String = String.Empty

        ' For value types, Nothing is the type's default value. So FromClass(0) returns "" rather
        ' than "0".
        If Not EqualityComparer(Of T).Default.Equals(data, Nothing) Then
            result = JsonConvert.SerializeObject(data, jsonSettings)
        End If

        ' Only a "{}" result becomes "null". An empty result from Nothing stays "".
        If isEmptyToNull Then Return If(result = "{}", "null", result)

        Return result
    End Function

    ''' <summary>
    ''' Convierte una cadena de texto en formato .json a una clase a partir de una clase especificada.
    ''' </summary>
    ''' <typeparam name="T">Entre &lt; &gt;. Clase a la cual se convertirá el .json.</typeparam>
    ''' <param name="data">Cadena de texto en formato .json. Datos a convertir.</param>
    ''' <param name="jsonSettings">Valor por defecto: nulo. Propiedades que permiten configurar el comportamiento de cómo se
    ''' realiza la conversión del .json a la clase.</param>
    ''' <returns>Clase a la cual se hará la conversión. Si data es nulo, regresará entonces una clase no instanciada.</returns>
    Public Function ToClass(Of T)(data As String, Optional jsonSettings As JsonSerializerSettings = Nothing) As T
        ' With null or empty input, the result is Nothing, which gives the default of T for value
        ' types.
        Dim result = Nothing

        If Not String.IsNullOrEmpty(data) Then
            ' Custom settings are passed only when they are supplied.
            result = If(jsonSettings Is Nothing, JsonConvert.DeserializeObject(Of T)(data), JsonConvert.DeserializeObject(Of T)(data, jsonSettings))
        End If

        Return result
    End Function

End Module
