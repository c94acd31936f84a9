Imports Newtonsoft.Json.Linq

''' <summary>
''' Client of the WhatsApp marketing gateway at the address in the UrlWhatsApp setting: the QR code
''' that links the account of a key (GET qr?key=), and whether that account is linked
''' (GET status?key=).
''' </summary>
Public Class clsWaRalveRix

    ''' <summary>
    ''' The pairing code the gateway gives for the account of the WAKey3 setting, drawn as a QR
    ''' code; Nothing when the gateway does not answer.
    ''' </summary>
    Public Function getQrCode() As Image
        Try
            Dim sCodice As String = Chiama("qr", My.Settings.WAKey3)("qr").ToString
            Dim oWriter As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.QR_CODE}
            oWriter.Options = New ZXing.Common.EncodingOptions With {.Width = 300, .Height = 300}
            Return oWriter.Write(sCodice)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function getStatus(sKey As String) As Boolean
        Try
            Return CBool(Chiama("status", sKey)("connected"))
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Chiama(sMetodo As String, sKey As String) As JObject
        Using wc As New Net.WebClient
            Return JObject.Parse(wc.DownloadString(My.Settings.UrlWhatsApp.TrimEnd("/"c) & "/" & sMetodo & "?key=" & Uri.EscapeDataString(sKey)))
        End Using
    End Function

End Class
