' Maps one JSON link entry: a URL, its label and an active flag.
Imports Newtonsoft.Json
Public Class MetaLink
    <JsonProperty("url")> Public Property Url As String

    <JsonProperty("label")> Public Property Label As String

    <JsonProperty("active")> Public Property Active As Boolean

End Class
