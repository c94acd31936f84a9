' Prints an invoice on a narrow page from the form's fields, the order table mDataTableOrdine and
' two database reads: the first business record and the selected customer. One PrintPage handler
' draws, top to bottom, the business header, the invoice number, the customer block, the item
' rows, the discount, the total, the VAT breakdown, the payment and a footer. m_RigaFattura80
' carries state between calls for one print job. On overflow the handler stores the next row
' index, sets HasMorePages and returns, and the framework calls it again. After the last row it
' resets the field to 0, so the next print starts from the first row.
Imports System.Data.SqlClient

Partial Public Class frmClientiFatture
    Inherits System.Windows.Forms.Form

    ' The first order row of the page being printed.
    Private m_RigaFattura80 As Integer

    ''' <summary>
    ''' PrintPage handler that draws the invoice top to bottom, with iY as the running vertical
    ''' position. A page that fills up goes on with the next rows on a new page, under the same
    ''' heading; the totals and the VAT table follow the last row.
    ''' </summary>
    Private Sub pStampaFattura(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)


        ' The header text is drawn at y=0, so iY is first used only after the +85 below, giving 95
        ' for the invoice line.
        Dim iY As Long = 10
        Dim strLine As String = String.Empty
        Dim strIntestazione As String = String.Empty
        Dim strCliente As String = String.Empty
        Dim strFormat As System.Drawing.StringFormat = New StringFormat()
        Dim strPrezzo As String = String.Empty
        Dim strImporto As String = String.Empty
        Dim curQuantita As Decimal = Nothing
        Dim descArt As String = String.Empty
        Dim cliNominativo As String = String.Empty
        Dim i As Int32 = 0
        Dim mfontPiccolo As New System.Drawing.Font("Arial", 9)
        Dim mfontMedioPiccolo As New System.Drawing.Font("Arial", 8)
        Dim mfontMedioPiccoloGrassetto As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        Dim mfontPiccoloGrassetto As New System.Drawing.Font("Arial", 6, FontStyle.Bold)
        Dim mfontGrassetto As New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        Dim mfontMedioIntestazione As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        Dim mfontMiniGrassetto As New System.Drawing.Font("Arial", 11, FontStyle.Bold)
        Dim cmdAtt As New SqlCommand

        'Stampa Intestazione
        ' -------------------
        On Error Resume Next

        ' Under On Error Resume Next, a failing statement is skipped and drawing goes on; the last
        ' error surfaces only once, at FinePagina.
        cmdAtt.Connection = connDB
        ' Only the first row returned is used, because the block below runs on a single Read.
        cmdAtt.CommandText = "SELECT * FROM Attività"
        Dim drAtt = cmdAtt.ExecuteReader

        If drAtt.Read Then
            strIntestazione = drAtt("IntestazioneStampa").ToString.ToUpper + ControlChars.NewLine +
                drAtt("intestatario").ToString + ControlChars.NewLine +
                drAtt("indirizzo").ToString + " " + drAtt("cap").ToString + " " + drAtt("citta").ToString + " (" + drAtt("provincia").ToString + ")"

            ' The VAT label depends on language and city. With "IT" and SAN MARINO it is COE; with
            ' "IT" and any other city it is P. IVA; with any other language it is MWST. An empty
            ' PartitaIva adds no line.
            If m_Language_System = "IT" Then
                If drAtt("citta").ToString.ToUpper = "SAN MARINO" Then

                    If drAtt("PartitaIva").ToString <> String.Empty Then
                        strIntestazione = strIntestazione + ControlChars.NewLine + "COE " + drAtt("PartitaIva").ToString
                    End If
                Else
                    If drAtt("PartitaIva").ToString <> String.Empty Then
                        strIntestazione = strIntestazione + ControlChars.NewLine + "P. IVA " + drAtt("PartitaIva").ToString
                    End If

                End If
            Else
                If drAtt("PartitaIva").ToString <> String.Empty Then
                    strIntestazione = strIntestazione + ControlChars.NewLine + "MWST " + drAtt("PartitaIva").ToString
                End If

            End If


            If drAtt("CodFiscale").ToString <> String.Empty Then
                ' The fiscal code gets its own line only when it is not empty and differs from the
                ' VAT number, so a code equal to the VAT number is printed once.
                If drAtt("CodFiscale").ToString <> drAtt("PartitaIva").ToString Then
                    strIntestazione = strIntestazione + ControlChars.NewLine + "C.FISCALE " + drAtt("CodFiscale").ToString
                End If
            End If

            If drAtt("Telefono").ToString <> String.Empty Then
                strIntestazione = strIntestazione + ControlChars.NewLine + "Tel. " + drAtt("Telefono").ToString
            End If


            strFormat.LineAlignment = StringAlignment.Near
            strFormat.Alignment = StringAlignment.Center
            ' With Alignment Center, every header line is centred about x=142. The whole text is
            ' uppercased at draw time.
            e.Graphics.DrawString(strIntestazione.ToUpper, mfontPiccolo, System.Drawing.Brushes.Black, 142, 0, strFormat)

        End If
        ' The reader is closed before the command runs a second query, since a SqlConnection
        ' without MARS allows only one open reader.
        drAtt.Close()
        cmdAtt.Dispose()

        iY = iY + 85

        'Stampa Data Fattura
        ' -----------------------------------------------------------------
        e.Graphics.DrawString("FATTURA: N. " + txtNumero.Text + cmbRegistro.Text + " DEL " + FormatDateTime(txtData.Text, DateFormat.ShortDate), mfontMiniGrassetto, Brushes.Black, 0, iY)

        iY = iY + 20
        e.Graphics.DrawString("OPERATORE: " + m_Login_User.ToUpper, mfontMedioPiccolo, Brushes.Black, 0, iY)

        iY = iY + 20
        ' The selected table ID wins over m_TavoloID. Either one adds 30 to iY, 15 before and 15
        ' after its line; with neither, nothing is added.
        If m_ID_Tavolo_Selezionato > 0 Then
            iY = iY + 15
            e.Graphics.DrawString("TAVOLO: " + getTavolo(m_ID_Tavolo_Selezionato), mfontMedioPiccoloGrassetto, Brushes.Black, 0, iY)
            iY = iY + 15
        ElseIf m_TavoloID > 0 Then
            iY = iY + 15
            e.Graphics.DrawString("TAVOLO: " + getTavolo(m_TavoloID), mfontMedioPiccoloGrassetto, Brushes.Black, 0, iY)
            iY = iY + 15
        End If


        'Stampa Cliente Fattura
        ' ---------------------------------------------------------------
        cmdAtt.CommandText = "SELECT *  FROM clienti WHERE  id_sys='" & Val(txtIdCliente.Text) & "'"
        ' Val turns the customer ID text into a number, so "12abc" gives 12 and empty text gives
        ' 0. With no matching row the block is skipped and its 15 is not added to iY.
        drAtt = cmdAtt.ExecuteReader

        If Not drAtt.Read Then
            drAtt.Close()
            cmdAtt.Dispose()
        Else
            ' A surname over 36 characters, with a first name present, puts the first name on its
            ' own line; otherwise both are joined by a space.
            If drAtt("Cognome").ToString.Length > 36 And drAtt("Nome").ToString <> String.Empty Then
                cliNominativo = drAtt("Cognome").ToString + ControlChars.NewLine +
                        drAtt("Nome").ToString
            Else
                cliNominativo = drAtt("Cognome").ToString + " " +
                        drAtt("Nome").ToString
            End If

            strCliente = cliNominativo + ControlChars.NewLine +
                    drAtt("indirizzo").ToString + ControlChars.NewLine +
                    drAtt("cap").ToString + " " + drAtt("citta").ToString + " (" + drAtt("provincia").ToString + ")"

            If drAtt("PartitaIva").ToString <> String.Empty Then
                strCliente = strCliente + ControlChars.NewLine +
                "P. Iva: " + drAtt("PartitaIva").ToString
            End If

            If drAtt("CodFiscale").ToString <> String.Empty Then
                strCliente = strCliente + ControlChars.NewLine +
                "C. Fiscale: " + drAtt("CodFiscale").ToString
            End If

            ' The SDI line is always added, even when CodiceUfficio is empty.
            strCliente = strCliente + ControlChars.NewLine + "Codice SDI: " + drAtt("CodiceUfficio").ToString.ToUpper

            If drAtt("Email").ToString <> String.Empty Then
                strCliente = strCliente + ControlChars.NewLine +
                    drAtt("email").ToString.ToLower
            End If

            strFormat.Alignment = StringAlignment.Far
            iY = iY + 15
            ' With Alignment Far, each line of the customer block ends at x=280.
            e.Graphics.DrawString(strCliente.ToUpper, mfontMedioIntestazione, Brushes.Black, 280, iY, strFormat)

            drAtt.Close()
            cmdAtt.Dispose()
        End If


        ' The column heads sit a fixed 100 below the customer block's top, whatever its line
        ' count.
        iY = iY + 100
        e.Graphics.DrawString("PZ", mfontGrassetto, Brushes.Black, 0, iY)
        e.Graphics.DrawString("DESCRIZIONE", mfontGrassetto, Brushes.Black, 25, iY)
        e.Graphics.DrawString("PREZZO", mfontGrassetto, Brushes.Black, 170, iY)
        e.Graphics.DrawString("IMPORTO", mfontGrassetto, Brushes.Black, 225, iY)

        ' The rows stop where the room the totals and the VAT table take begins. Mono draws a
        ' printer page in points, while it gives the page bounds in hundredths of an inch.
        Dim nFondo As Single = e.MarginBounds.Bottom * If(Type.GetType("Mono.Runtime") Is Nothing, 1, 72 / 100) - 250

        ' The loop starts at 0 on the first page and at the saved row index on each later page.
        For i = m_RigaFattura80 To mDataTableOrdine.Rows.Count - 1

            ' The break test runs before row i is drawn, and never for the page's first row. Each
            ' page therefore prints at least one row, even when the heading alone passes nFondo.
            ' Example: a page starting at row 12 that passes nFondo before row 20 stores 20, and
            ' the next page begins with row 20.
            If iY > nFondo And i > m_RigaFattura80 Then
                m_RigaFattura80 = i
                e.HasMorePages = True
                ' The jump skips the reset, the totals and the VAT table, which only the last page
                ' prints, and lands at the error report and the font disposal.
                GoTo FinePagina
            End If

            ' A row with an empty id_art ends the item list; later rows are ignored.
            If mDataTableOrdine.Rows(i).Item("id_art").ToString = String.Empty Then
                Exit For
            End If

            descArt = String.Empty
            curQuantita = Nothing
            strPrezzo = String.Empty
            strImporto = String.Empty

            descArt = FormatArticolo(mDataTableOrdine.Rows(i).Item("articolo").ToString, 22, True, True, False)

            ' The quantity text is converted to Decimal. Empty text, and 0 in the check below,
            ' both become 1.
            If mDataTableOrdine.Rows(i).Item("quantita").ToString <> String.Empty Then
                curQuantita = mDataTableOrdine.Rows(i).Item("quantita").ToString

            Else
                curQuantita = 1
            End If

            If curQuantita = 0 Then
                curQuantita = 1
            End If

            strPrezzo = FormatNumber(mDataTableOrdine.Rows(i).Item("prezzo").ToString, 2)

            strImporto = FormatNumber(mDataTableOrdine.Rows(i).Item("importo").ToString, 2)

            ' When QntRichiesta is above 0, the price column shows the row amount instead of the
            ' unit price.
            If mDataTableOrdine.Rows(i).Item("QntRichiesta").ToString > 0 Then
                strPrezzo = strImporto
            End If

            strFormat.Alignment = StringAlignment.Far

            ' Rows whose Variante text is "False" show the quantity; variant rows leave that
            ' column blank.
            If mDataTableOrdine.Rows(i).Item("Variante").ToString = "False" Then
                ' A zero-price row is printed only when StampaPrecontoPrezziZero is 1. A skipped
                ' row does not move iY.
                If strPrezzo <> 0 Or My.Settings.StampaPrecontoPrezziZero = 1 Then
                    iY = iY + 15
                    ' Quantity, price and amount are right-aligned, ending at x=20, 225 and 285;
                    ' the description starts left-aligned at x=25.
                    e.Graphics.DrawString(curQuantita, mfontMedioPiccolo, System.Drawing.Brushes.Black, 20, iY, strFormat)
                    e.Graphics.DrawString(descArt.ToUpper, mfontMedioPiccolo, System.Drawing.Brushes.Black, 25, iY)
                    e.Graphics.DrawString(strPrezzo, mfontMedioPiccolo, System.Drawing.Brushes.Black, 225, iY, strFormat)
                    e.Graphics.DrawString(strImporto, mfontMedioPiccolo, System.Drawing.Brushes.Black, 285, iY, strFormat)
                End If
            Else
                If strPrezzo <> 0 Or My.Settings.StampaPrecontoPrezziZero = 1 Then
                    iY = iY + 15
                    e.Graphics.DrawString("", mfontMedioPiccolo, System.Drawing.Brushes.Black, 20, iY, strFormat)
                    e.Graphics.DrawString(descArt.ToUpper, mfontMedioPiccolo, System.Drawing.Brushes.Black, 25, iY)
                    e.Graphics.DrawString(strPrezzo, mfontMedioPiccolo, System.Drawing.Brushes.Black, 225, iY, strFormat)
                    e.Graphics.DrawString(strImporto, mfontMedioPiccolo, System.Drawing.Brushes.Black, 285, iY, strFormat)
                End If
            End If

            ' A description containing # or @ is drawn a second time, 30 lower, from x=0. This
            ' happens even when the priced line above was skipped.
            If descArt.Contains("#") Or descArt.Contains("@") Then
                iY = iY + 30
                e.Graphics.DrawString(descArt.ToUpper, mfontMedioPiccolo, System.Drawing.Brushes.Black, 0, iY)
                e.Graphics.DrawString("", mfontMedioPiccolo, System.Drawing.Brushes.Black, 25, iY)
                e.Graphics.DrawString("", mfontMedioPiccolo, System.Drawing.Brushes.Black, 225, iY)
                e.Graphics.DrawString("", mfontMedioPiccolo, System.Drawing.Brushes.Black, 285, iY)
            End If

        Next

        ' Reached only when the rows run out, so the next print job starts again from row 0.
        m_RigaFattura80 = 0

        ' The notes are printed only when they contain # or @.
        If txtNote.Text.Contains("#") Or txtNote.Text.Contains("@") Then
            iY = iY + 30
            e.Graphics.DrawString(txtNote.Text.ToUpper, mfontMedioPiccolo, System.Drawing.Brushes.Black, 0, iY)
            e.Graphics.DrawString("", mfontMedioPiccolo, System.Drawing.Brushes.Black, 25, iY)
            e.Graphics.DrawString("", mfontMedioPiccolo, System.Drawing.Brushes.Black, 225, iY)
            e.Graphics.DrawString("", mfontMedioPiccolo, System.Drawing.Brushes.Black, 285, iY)
        End If

        strFormat.Alignment = StringAlignment.Far

        Dim s As Decimal = Nothing

        ' A discount is printed only when the text is numeric and above 0. It shows as a one-piece
        ' row with a negative price and amount, so "5" appears as -5 with two decimals.
        If IsNumeric(txtSconto.Text) Then
            s = CDec(txtSconto.Text)
            If s > 0 Then
                iY = iY + 15
                e.Graphics.DrawString("1", mfontMedioPiccolo, System.Drawing.Brushes.Black, 20, iY, strFormat)
                e.Graphics.DrawString("SCONTO", mfontMedioPiccolo, System.Drawing.Brushes.Black, 25, iY)
                e.Graphics.DrawString(FormatNumber(-Math.Abs(s), 2), mfontMedioPiccolo, System.Drawing.Brushes.Black, 225, iY, strFormat)
                e.Graphics.DrawString(FormatNumber(-Math.Abs(s), 2), mfontMedioPiccolo, System.Drawing.Brushes.Black, 285, iY, strFormat)
            End If
        End If

        iY = iY + 20

        ' The rule spans x=140 to 285, above the right-aligned total.
        e.Graphics.DrawLine(Pens.Black, 140, iY, 285, iY)

        iY = iY + 5

        ' The total comes from txtTotale as entered and is not summed from the printed rows.
        e.Graphics.DrawString("TOTALE " + FormatCurrency(txtTotale.Text, 2), mfontMiniGrassetto, Brushes.Black, 285, iY, strFormat)

        iY = iY + 40
        e.Graphics.DrawString("Aliquota", mfontMedioPiccolo, Brushes.Black, 0, iY)
        e.Graphics.DrawString("Imponibile", mfontMedioPiccolo, Brushes.Black, 80, iY)
        e.Graphics.DrawString("Iva", mfontMedioPiccolo, Brushes.Black, 175, iY)
        e.Graphics.DrawString("Corrispettivo", mfontMedioPiccolo, Brushes.Black, 215, iY)

        strFormat.Alignment = StringAlignment.Far

        ' Each row returned by getDataTableIva for the order table and the selected invoice type
        ' gives one line of the VAT table, 15 below the last.
        Dim dtIva As DataTable = getDataTableIva(mDataTableOrdine, 0, True, cmbTipoFattura.SelectedIndex)
        For Each rowDet As DataRow In dtIva.Rows
            iY = iY + 15
            ' The rate is shown with no decimals, so 22 prints as "22%". The other three columns
            ' use two decimals and are right-aligned.
            e.Graphics.DrawString(FormatNumber(rowDet("aliquota"), 0) + "%", mfontMedioPiccolo, Brushes.Black, 35, iY, strFormat)
            e.Graphics.DrawString(FormatNumber(rowDet("imponibile"), 2), mfontMedioPiccolo, Brushes.Black, 125, iY, strFormat)
            e.Graphics.DrawString(FormatNumber(rowDet("iva"), 2), mfontMedioPiccolo, Brushes.Black, 200, iY, strFormat)
            e.Graphics.DrawString(FormatNumber(rowDet("totale"), 2), mfontMedioPiccolo, Brushes.Black, 270, iY, strFormat)
        Next


        'SPLIT PAYMENT
        If cmbSplitPayment.Text = "SI" Then
            ' The split payment notice is three lines tall. The 30 added after it leaves room
            ' before the payment block.
            iY = iY + 30
            e.Graphics.DrawString("OPERAZIONE ASSOGGETTATA A SPLIT PAYMENT" + ControlChars.NewLine +
                                  "CON IVA NON INCASSATA AI SENSI DELL'ART.17" + ControlChars.NewLine +
                                  "TER DEL DPR 633/1972", mfontMedioIntestazione, System.Drawing.Brushes.Black, 0, iY)
            iY = iY + 30

        End If


        ' "NO" in any case prints the unpaid notice. Otherwise the payment detail label, when
        ' filled, replaces the payment type and starts on its own line.
        If cmbPagato.Text.ToUpper = "NO" Then
            iY = iY + 40
            e.Graphics.DrawString("CORRISPETTIVO NON PAGATO", mfontMiniGrassetto, Brushes.Black, 250, iY, strFormat)
        Else
            iY = iY + 30
            If lblDettaglioPagamento.Text = String.Empty Then
                e.Graphics.DrawString("PAGAMENTO: " + txtTipoPagamento.Text.ToUpper, mfontMedioPiccoloGrassetto, Brushes.Black, 0, iY)
            Else
                e.Graphics.DrawString("PAGAMENTO: " + ControlChars.NewLine + lblDettaglioPagamento.Text.ToUpper, mfontMedioPiccoloGrassetto, Brushes.Black, 0, iY)
            End If
            ' A payment type containing BONIFICO adds the business IBAN line from getIbanAttivita.
            If txtTipoPagamento.Text.ToUpper.Contains("BONIFICO") Then
                iY = iY + 30
                e.Graphics.DrawString("IBAN: " + getIbanAttivita(False), mfontMedioPiccoloGrassetto, Brushes.Black, 0, iY)
            End If
        End If

        iY = iY + 30
        strFormat.Alignment = StringAlignment.Center
        e.Graphics.DrawString("* SEGUE FATTURA ELETTRONICA *", mfontMedioIntestazione, Brushes.Black, 145, iY, strFormat)

        iY = iY + 20

        e.Graphics.DrawLine(Pens.Black, 0, iY, 280, iY)

        iY = iY + 5

        strFormat.Alignment = StringAlignment.Center
        ' The footer is drawn without strFormat, so it starts left-aligned at x=5, with the
        ' current date and time.
        e.Graphics.DrawString("CORRISPETTIVO IVA INCLUSA - ORA STAMPA " & Now, mfontPiccoloGrassetto, Brushes.Black, 5, iY)

FinePagina:
        ' Both the page break and the normal end arrive here. Err holds the last error swallowed
        ' since On Error Resume Next; it is shown once, then cleared.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Err.Clear()
        End If

        ' Fonts and the format are created on every call, so each page disposes of its own.
        mfontPiccolo.Dispose()
        mfontMedioPiccolo.Dispose()
        mfontMedioPiccoloGrassetto.Dispose()
        mfontPiccoloGrassetto.Dispose()
        mfontGrassetto.Dispose()
        mfontMedioIntestazione.Dispose()
        mfontMiniGrassetto.Dispose()
        strFormat.Dispose()

    End Sub
End Class
