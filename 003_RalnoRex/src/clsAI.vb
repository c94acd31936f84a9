Imports Newtonsoft.Json.Linq

''' <summary>
''' Client of the AI assistant service: sends a prompt to the address in the UrlAI setting
''' (POST {"prompt": ...}) and returns the "response" text of the reply, or the error met.
''' </summary>
Public Class clsAI

    Public Function aiPrompt(sPrompt As String) As String
        Try
            Using wc As New Net.WebClient
                wc.Encoding = System.Text.Encoding.UTF8
                wc.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
                Dim oRichiesta As New JObject(New JProperty("prompt", sPrompt))
                Dim sRisposta As String = wc.UploadString(My.Settings.UrlAI, "POST", oRichiesta.ToString)
                Return JObject.Parse(sRisposta)("response").ToString
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

End Class
