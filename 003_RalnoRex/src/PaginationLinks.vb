' Maps four page-navigation URLs from JSON as plain strings.
Imports Newtonsoft.Json
Public Class PaginationLinks
    <JsonProperty("first")> Public Property First As String

    <JsonProperty("last")> Public Property Last As String

    <JsonProperty("prev")> Public Property Prev As String

    ''' <summary>
    ''' The brackets escape the Next keyword.
    ''' </summary>
    <JsonProperty("next")> Public Property [Next] As String

End Class
