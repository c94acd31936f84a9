' Maps a JSON object that carries only an id and a name.
Imports Newtonsoft.Json
Public Class PropertyInfoReservation
    <JsonProperty("id")> Public Property Id As String

    <JsonProperty("name")> Public Property Name As String

End Class
