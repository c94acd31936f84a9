' Maps a room type from JSON, with its rate plan both as an id and as a nested RatePlan object.
Imports Newtonsoft.Json
Public Class RoomType
    <JsonProperty("id")> Public Property Id As String

    <JsonProperty("rate_plan_id")> Public Property RatePlanId As String

    <JsonProperty("name")> Public Property Name As String

    <JsonProperty("rate_plan")> Public Property RatePlan As RatePlan

End Class
