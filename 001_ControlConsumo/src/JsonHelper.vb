Imports Newtonsoft.Json

''' <summary>
''' Thin wrappers over Newtonsoft.Json's JsonConvert.
''' </summary>
Public Module JsonHelper

    ''' <summary>
    ''' Серелизация объекта в JSON строку
    ''' </summary>
    ''' <typeparam name="T">Тип сереализуемого объекта</typeparam>
    ''' <param name="data">Сериализуемая сущность</param>
    ''' <param name="isEmptyToNull">Проверка на пустоту строки</param>
    ''' <param name="jsonSettings">Параметры сериализации</param>
    ''' <returns>JSON строка</returns>
    Public Function FromClass(Of T)(data As T, Optional isEmptyToNull As Boolean = False, Optional jsonSettings As JsonSerializerSettings = Nothing) As String
        Dim result = String.Empty
        ' Nothing, or the default of a value type (0 for Integer), gives String.Empty rather than
        ' "null".
        If Not EqualityComparer(Of T).Default.Equals(data, Nothing) Then result = JsonConvert.SerializeObject(data, jsonSettings)
        ' isEmptyToNull only turns "{}" into "null". An empty result stays empty.
        Return If(isEmptyToNull, If(result = "{}", "null", result), result)
    End Function

    ''' <summary>
    ''' Десереализация объекта Json
    ''' </summary>
    ''' <typeparam name="T">Тип который нужно получить</typeparam>
    ''' <param name="data">Json строка</param>
    ''' <param name="jsonSettings">Настройки Json</param>
    ''' <returns>Объект</returns>
    Public Function ToClass(Of T)(data As String, Optional jsonSettings As JsonSerializerSettings = Nothing) As T
        Dim result = Nothing
        ' A null or empty string returns Nothing without calling the deserializer.
        If Not String.IsNullOrEmpty(data) Then result = If(jsonSettings Is Nothing, JsonConvert.DeserializeObject(Of T)(data), JsonConvert.DeserializeObject(Of T)(data, jsonSettings))
        Return result
    End Function

End Module
