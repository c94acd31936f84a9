' Maps a unit from JSON, with its category both as an id and as a nested UnitCategory.
Imports Newtonsoft.Json
Public Class Unit
    ''' <summary>
    ''' Unlike the other ids, this one is a Long, so the JSON value must be numeric.
    ''' </summary>
    <JsonProperty("id")> Public Property Id As Long

    <JsonProperty("unit_category_id")> Public Property UnitCategoryId As String

    <JsonProperty("name")> Public Property Name As String

    <JsonProperty("unit_category")> Public Property UnitCategory As UnitCategory

End Class
