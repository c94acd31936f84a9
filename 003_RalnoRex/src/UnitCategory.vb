' Maps a unit category's id and name; Unit nests it.
Imports Newtonsoft.Json
Public Class UnitCategory
    <JsonProperty("id")> Public Property Id As String

    <JsonProperty("name")> Public Property Name As String

End Class
