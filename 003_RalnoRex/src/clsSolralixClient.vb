Public Class clsSolralixClient
    Dim m_end_point As String = "https://pos-receipts.example/wp-json/tb-pos/v1/receipt"
    Dim m_apiKey As String = "YOUR_API_KEY"
    Dim m_store_id As String = "STORE_01"

    Function fc_SendReceipt(ByRef document_id_sys As Integer, ByRef document_number As Integer, ByRef document_date As DateTime) As String
        Dim bRet As Boolean = False

        ' The item query runs outside the Try, so a failure here reaches the caller instead of
        ' setting bRet to False.
        Dim dtItem As DataTable = getDataTable("SELECT * FROM Documenti_Item WHERE Documenti_Item.id_rif = " & document_id_sys, "Table", Nothing, True)

        Try
            Dim json As String = fc_BuildReceipt(document_number, document_date, dtItem)

            'invio tramite webCliente
            Dim wc As New Net.WebClient
            wc.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
            wc.Headers("X-API-KEY") = m_apiKey

            ' UploadData posts the UTF-8 bytes of the JSON. An HTTP error status throws a
            ' WebException, which the Catch below turns into bRet = False.
            Dim response = wc.UploadData(m_end_point, "POST", System.Text.Encoding.UTF8.GetBytes(json))

            Dim sResponse As String = System.Text.Encoding.UTF8.GetString(response)

            ' Any response containing "ok" as a whole word in any letter case counts as accepted. Otherwise the
            ' document stays unmarked and can be sent again.
            If System.Text.RegularExpressions.Regex.IsMatch(sResponse, "\bok\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase) = True Then
                Dim dNow As DateTime = Now
                ' The marker written to GuidCloud is the current local time formatted with the
                ' current culture. Any non-empty value there records that the document was
                ' accepted.
                Dim GuidCloud As String = dNow.ToString
                ExecuteQuery("UPDATE Documenti SET GuidCloud='" & GuidCloud & "' WHERE id_sys=" & document_id_sys, True, Nothing)
                bRet = True
            Else
                bRet = False
            End If
            '\invio tramite webCliente

        Catch ex As Exception
            bRet = False
        End Try

        ' Disposing after the Try covers both the accepted and the failed paths.
        dtItem.Dispose()

        Return bRet
    End Function

    Private Function fc_BuildReceipt(ByRef document_number As Integer, ByRef document_date As DateTime, ByRef dtItems As DataTable) As String
        Dim total As Decimal = 0D
        Dim totalDiscount As Decimal = 0D
        Dim itemsData As New List(Of Object)
        Dim idx As Integer = 0


        ' When non-empty, this value replaces m_store_id in upper case. The change stays in the
        ' field for later calls on the same instance.
        If m_Attivita_KeyCodiceAttivita <> String.Empty Then
            m_store_id = m_Attivita_KeyCodiceAttivita.ToUpper
        End If

        For j As Integer = 0 To dtItems.Rows.Count - 1
            ' Line numbers in the payload start at 1 and follow the row order of the table.
            idx = idx + 1

            Dim row As DataRow = dtItems.Rows(j)
            ' Convert.ToDecimal throws on a DBNull amount or discount. The caller's Catch then
            ' reports failure and nothing is marked.
            Dim amt As Decimal = Convert.ToDecimal(row.Item("importo"))
            Dim discount As Decimal = Convert.ToDecimal(row.Item("sconto"))
            Dim categoryCode As String = getIDCategoriaArticoli(row.Item("id_art").ToString)
            Dim categoryName As String = getSottoCategoriaArticoli(row.Item("id_art").ToString)

            total = total + amt
            totalDiscount = totalDiscount + discount

            itemsData.Add(New With {
                .line = idx,
                .item_code = row.Item("id_art").ToString,
                .item_name = row.Item("articolo").ToString,
                .amount = amt,
                .category_code = categoryCode,
                .category_name = categoryName,
                .discount = discount
            })
        Next


        ' With a 10.00 row discounted by 1.00 and a 5.00 row with no discount, total_gross is
        ' 15.00, total_discount is 1.00 and total_paid is 14.00.
        Dim json = New With {
            .schema_version = "1.0",
            .store_id = m_store_id,
            .receipt = New With {
                .number = document_number.ToString,
                .datetime = document_date.ToString("yyyy-MM-ddTHH:mm:sszzz"),
                .totals = New With {
                    .total_gross = total,
                    .total_discount = totalDiscount,
                    .total_paid = total - totalDiscount
                },
                .items = itemsData.ToArray
            }
        }

        ' The anonymous-type property names become the JSON keys exactly as spelled, so renaming
        ' one changes the payload.
        Return Newtonsoft.Json.JsonConvert.SerializeObject(json, Newtonsoft.Json.Formatting.Indented)
    End Function
End Class
