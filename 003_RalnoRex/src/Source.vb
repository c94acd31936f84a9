' Maps a source from JSON to an id and two name strings, name and human_name.
Imports Newtonsoft.Json
Public Class Source
    <JsonProperty("id")> Public Property Id As String

    <JsonProperty("name")> Public Property Name As String

    <JsonProperty("human_name")> Public Property HumanName As String

End Class
