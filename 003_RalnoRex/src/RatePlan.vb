' Maps a rate plan's id and name from JSON; RoomType nests it.
Imports Newtonsoft.Json
Public Class RatePlan
    <JsonProperty("id")> Public Property Id As String

    <JsonProperty("name")> Public Property Name As String

End Class
