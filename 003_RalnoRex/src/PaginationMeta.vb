' Maps the paging details of a JSON list response, with the page links held as MetaLink objects.
Imports Newtonsoft.Json
Public Class PaginationMeta
    <JsonProperty("current_page")> Public Property CurrentPage As Integer

    ''' <summary>
    ''' From and To are nullable, so a JSON null becomes Nothing.
    ''' </summary>
    <JsonProperty("from")> Public Property From As Integer?

    <JsonProperty("last_page")> Public Property LastPage As Integer

    <JsonProperty("links")> Public Property Links As List(Of MetaLink)

    <JsonProperty("path")> Public Property Path As String

    <JsonProperty("per_page")> Public Property PerPage As Integer

    <JsonProperty("to")> Public Property [To] As Integer?

    <JsonProperty("total")> Public Property Total As Integer

End Class
