' Draws invoices on printer pages through PrintPage handlers, in two layouts. The 57 mm layout
' prints the business heading, the customer, the order rows, the totals and the VAT table. When
' the rows run out of room it breaks to a new page, and it keeps the next row in m_RigaFattura57
' between calls. The pre-printed layout picks a fixed slice of 17 rows from m_PageStampa, and it
' repeats the totals and the VAT table on every page. Both layouts read order rows from
' mDataTableOrdine, the customer from clienti and the VAT summary from getDataTableIva. Errors are
' collected with On Error Resume Next and shown once at the end. Two helpers draw the linked "M* "
' article rows and push the caller's vertical position down through ByRef, and pRilascia frees the
' fonts and the StringFormat each handler creates.
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class frmClientiFatture
    Inherits System.Windows.Forms.Form

#Region "FATTURA 57MM"

    ' The first order row of the 57 mm page being printed.
    Private m_RigaFattura57 As Integer

    ''' <summary>
    ''' The invoice on 57 mm pages: a long order goes on over the next page, under the same heading.
    ''' </summary>
    Private Sub pStampaFattura57(ByVal sender As System.Object, _
       ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Running vertical position; each block adds its height so the next one lands below it.
        ' Trace: 10, "FATTURA" at 95, the number at 110, the table at 125, the customer block at
        ' 140, the column headings at 220, and the first order row at 235.
        Dim y As Long = 10

        Dim Articolo As String = String.Empty, Intestazione As String = String.Empty
        Dim Indirizzo As String = String.Empty
        Dim DrawFormat As New StringFormat
        Dim sPrezzoUnitarioRIGA As String = String.Empty
        Dim sTotaleRIGA As String = String.Empty
        Dim nQuantita As Decimal = 0
        Dim sVariante As String = String.Empty
        Dim k As Integer = 0

        ' Fonts and the StringFormat are created on every call and are released through pRilascia
        ' on both exit paths.
        Dim FontL18 As New Font("Arial Black", 7)
        Dim FontL22 As New Font("Arial", 7, FontStyle.Bold)
        Dim FontLegge As New Font("Arial", 5, FontStyle.Bold)
        Dim FontL16 As New Font("Arial", 5)
        Dim fontTotale As New Font("Arial", 8)
        Dim FontL28 As New Font("Arial", 10, FontStyle.Bold)
        Dim Cmd As New SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        ' From here a failing statement is skipped and the next one runs, so a bad field or query
        ' does not stop the page. Err keeps the last error, and it is shown in a message box
        ' before the sub returns.
        On Error Resume Next

        ' Both queries share connDB through one command; each reader is closed before the next
        ' ExecuteReader, because a SqlConnection allows only one open reader by default.
        Cmd.Connection = connDB
        'CREO INTESTAZIONE
        Cmd.CommandText = "SELECT * FROM Attività"
        Rs = Cmd.ExecuteReader

        ' Only the first row of Attività is used. The Fax part is added only when that field is
        ' not empty.
        If Rs.Read = True Then
            Intestazione = Rs("ragione").ToString & vbCrLf _
                                 & Rs("indirizzo").ToString & vbCrLf _
                                 & Rs("cap").ToString & " " _
                                 & Rs("citta").ToString _
                                 & " (" & Rs("provincia").ToString & ")" & vbCrLf _
                                 & "Tel. " & Rs("Telefono").ToString
            If Rs("Fax").ToString <> String.Empty Then
                Intestazione &= " Fax " & Rs("Fax").ToString
            End If
            Intestazione &= vbCrLf & "P.Iva " & Rs("PartitaIva").ToString

            DrawFormat.LineAlignment = StringAlignment.Near
            DrawFormat.Alignment = StringAlignment.Center

            ' With Center alignment and a point origin, each heading line is centred around x =
            ' 100, starting at the top of the page.
            e.Graphics.DrawString(Intestazione, FontL18, Brushes.Black, _
            100, 0, DrawFormat)


        End If
        Rs.Close()
        Cmd.Dispose()

        '  STAMPA FATTURA

        y += 85
        e.Graphics.DrawString("FATTURA", FontL22, Brushes.Black, 0, y)
        y += 15
        ' CDate parses txtData.Text with the current culture. If that fails, the whole statement
        ' is skipped and the error is reported at the end.
        e.Graphics.DrawString("N° " & txtNumero.Text & " DEL " & FormatDateTime(CDate(txtData.Text), DateFormat.ShortDate), FontL22, Brushes.Black, 0, y)
        y += 15
        e.Graphics.DrawString("TAVOLO  " & getTavolo(m_ID_Tavolo_Selezionato), FontL22, Brushes.Black, 0, y)

        ' Val turns a non-numeric box into 0, and the result is compared as quoted text against
        ' id_sys.
        Cmd.CommandText = "SELECT *  FROM clienti WHERE  id_sys='" & Val(txtIdCliente.Text) & "'"
        Rs = Cmd.ExecuteReader
        ' Without a matching customer the sub ends here, so no order lines, totals or VAT block
        ' are printed. Any error raised so far is reported before it ends.
        If Rs.Read = False Then
            Rs.Close()
            Cmd.Dispose()
            pRilascia(DrawFormat, FontL18, FontL22, FontLegge, FontL16, fontTotale, FontL28)
            If Err.Number Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
                Err.Clear()
            End If
            Exit Sub
        Else
            Intestazione = "Spett. " & Rs("Cognome").ToString & " " & _
                                    Rs("Nome").ToString & vbCrLf _
                                 & Rs("indirizzo").ToString & vbCrLf _
                                 & Rs("cap").ToString & " " _
                                 & Rs("citta").ToString _
                                 & " (" & Rs("provincia").ToString & ")" & vbCrLf _
                                 & "Partita Iva: " & Rs("PartitaIva").ToString & vbCrLf _
                                  & "Codice Fiscale: " & Rs("CodFiscale").ToString
        End If
        ' Far alignment at x = 205 right-aligns the customer block on the same edge as the Totale
        ' column, the total line and the VAT table.
        DrawFormat.Alignment = StringAlignment.Far
        y = y + 15
        e.Graphics.DrawString(Intestazione, FontL22, Brushes.Black, 205, y, DrawFormat)
        Rs.Close()
        Cmd.Dispose()

        y = y + 80
        e.Graphics.DrawString("Pz", FontL18, Brushes.Black, 0, y)
        e.Graphics.DrawString("Descrizione", FontL18, Brushes.Black, 25, y)
        e.Graphics.DrawString("Prz. U.", FontL18, Brushes.Black, 125, y)
        e.Graphics.DrawString("Totale", FontL18, Brushes.Black, 168, y)

        ' The rows stop where the room the totals and the VAT table take begins. Mono draws a
        ' printer page in points, while it gives the page bounds in hundredths of an inch.
        Dim nFondo As Single = e.MarginBounds.Bottom * If(Type.GetType("Mono.Runtime") Is Nothing, 1, 72 / 100) - 250

        ' Starts at the row saved by the previous page; it is 0 on the first page. Every page
        ' redraws the full heading and customer block before its rows.
        For k = m_RigaFattura57 To mDataTableOrdine.Rows.Count - 1 Step 1
            ' Breaks only after at least one row is on this page. If the heading alone already
            ' pushed y past nFondo, the first row still prints, so the printout can never loop on
            ' empty pages. Example: on the first page, if row 20 finds y beyond nFondo, 20 is
            ' stored and the next page starts with row 20.
            If y > nFondo And k > m_RigaFattura57 Then
                m_RigaFattura57 = k
                e.HasMorePages = True
                ' Jumps past the totals, the VAT table and the legal footer, so these appear only
                ' on the last page. m_RigaFattura57 is left set for the next PrintPage call.
                GoTo FinePagina
            End If
            ' A row with an empty id_art ends the list; rows after it are not printed.
            If mDataTableOrdine.Rows(k)("id_art").ToString = String.Empty Then Exit For

            Articolo = FormatArticolo(mDataTableOrdine.Rows(k)("articolo").ToString, 16, False, True, False)


            ' An empty or zero quantity prints as 1. A non-empty value is converted from text to
            ' Decimal.
            If mDataTableOrdine.Rows(k)("quantita").ToString <> String.Empty Then
                nQuantita = mDataTableOrdine.Rows(k)("quantita").ToString
            Else
                nQuantita = 1
            End If

            If nQuantita = 0 Then nQuantita = 1

            sPrezzoUnitarioRIGA = FormatNumber(mDataTableOrdine.Rows(k)("prezzo").ToString, 2)
            sTotaleRIGA = FormatNumber(mDataTableOrdine.Rows(k)("importo").ToString, 2)

            ' When QntRichiesta is above zero, the price column shows the row amount. Example:
            ' prezzo 12.00 and importo 6.00 print 6.00 in both columns.
            If CDbl(mDataTableOrdine.Rows(k)("QntRichiesta").ToString) > 0 Then sPrezzoUnitarioRIGA = sTotaleRIGA
            y += 15

            DrawFormat.Alignment = StringAlignment.Far

            ' Compares the text of Variante, so only a value reading "False" gets a quantity. Any
            ' other value, including an empty one, is drawn as a variant row without a quantity.
            If mDataTableOrdine.Rows(k)("Variante").ToString = "False" Then

                e.Graphics.DrawString(nQuantita, FontL22, Brushes.Black, 10, y, DrawFormat)
                e.Graphics.DrawString(Articolo, FontL22, Brushes.Black, 25, y)
                e.Graphics.DrawString(sPrezzoUnitarioRIGA, FontL22, Brushes.Black, 160, y, DrawFormat)
                e.Graphics.DrawString(sTotaleRIGA, FontL22, Brushes.Black, 205, y, DrawFormat)

            Else

                ' A variant row with a positive price shows its price and amount; otherwise only
                ' its description is drawn, and the empty DrawString calls leave those columns
                ' blank.
                If CDbl(sPrezzoUnitarioRIGA) > 0 Then

                    e.Graphics.DrawString("", FontL22, Brushes.Black, 10, y, DrawFormat)
                    e.Graphics.DrawString(Articolo, FontL22, Brushes.Black, 25, y)
                    e.Graphics.DrawString(sPrezzoUnitarioRIGA, FontL22, Brushes.Black, 160, y, DrawFormat)
                    e.Graphics.DrawString(sTotaleRIGA, FontL22, Brushes.Black, 205, y, DrawFormat)

                Else

                    e.Graphics.DrawString("", FontL22, Brushes.Black, 10, y, DrawFormat)
                    e.Graphics.DrawString(Articolo, FontL22, Brushes.Black, 25, y)
                    e.Graphics.DrawString("", FontL22, Brushes.Black, 160, y, DrawFormat)
                    e.Graphics.DrawString("", FontL22, Brushes.Black, 205, y, DrawFormat)

                End If

            End If

        Next
        ' Reached only on the last page, since earlier pages jump past it; it makes the next print
        ' job start again from the first row.
        m_RigaFattura57 = 0


        DrawFormat.Alignment = StringAlignment.Far
        y = y + 20
        e.Graphics.DrawLine(Pens.Black, 130, y, 205, y)

        y = y + 5
        ' The total is the text of txtTotale as shown on the form; it is not summed from the
        ' printed rows.
        e.Graphics.DrawString("Totale:    " & txtTotale.Text, FontL28, Brushes.Black, 205, y, DrawFormat)

        ' SCRIVO IVA 
        y = y + 40
        e.Graphics.DrawString("Aliquota", fontTotale, Brushes.Black, 0, y)
        e.Graphics.DrawString("Imponibile", fontTotale, Brushes.Black, 53, y)
        e.Graphics.DrawString("Iva", fontTotale, Brushes.Black, 128, y)
        e.Graphics.DrawString("Corrispett.", fontTotale, Brushes.Black, 151, y)

        Dim Row As DataRow

        DrawFormat.Alignment = StringAlignment.Far

        ' The VAT rows come from the same order table. Each row's aliquota, imponibile, iva and
        ' totale are right-aligned at x = 44, 107, 147 and 205, under the headings above.
        Dim TabellaIvaT As DataTable = getDataTableIva(mDataTableOrdine, 0, True, 0)

        For Each Row In TabellaIvaT.Rows

            y += 15

            e.Graphics.DrawString(FormatNumber(Row("aliquota"), 0) & "%", FontL22, Brushes.Black, 44, _
                                    y, DrawFormat)
            e.Graphics.DrawString(FormatNumber(Row("imponibile"), 2), FontL22, Brushes.Black, 107, _
                                   y, DrawFormat)
            e.Graphics.DrawString(FormatNumber(Row("iva"), 2), FontL22, Brushes.Black, 147, _
                                    y, DrawFormat)
            e.Graphics.DrawString(FormatNumber(Row("totale"), 2), FontL22, Brushes.Black, 205, _
                                    y, DrawFormat)
        Next Row


        y = y + 50
        e.Graphics.DrawLine(Pens.Black, 0, y, 205, y)

        y = y + 5
        e.Graphics.DrawString("CORRISPETTIVO I.V.A. INCLUSA", FontLegge, Brushes.Black, 0, y)
        e.Graphics.DrawString("PAGATO", FontLegge, Brushes.Black, 205, y, DrawFormat)


        DrawFormat.Alignment = StringAlignment.Center
        y += 20
        e.Graphics.DrawString("RICEVUTA FISCALE - FATTURA (Ric. Fisc.)", FontLegge, Brushes.Black, 100, y, DrawFormat)
        y += 10
        e.Graphics.DrawString("D.M. 30/3/92 - Art. 12. comma 6 - Legge 30/12/91 n.413", FontL16, Brushes.Black, 100, y, DrawFormat)
' Every page, complete or broken, comes here, so the per-call fonts are disposed once per
' PrintPage call.
FinePagina:
        pRilascia(DrawFormat, FontL18, FontL22, FontLegge, FontL16, fontTotale, FontL28)

        ' Any error from this page is shown once, and then cleared so the next page starts with a
        ' clean Err.
        If Err.Number Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Err.Clear()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Draws one row in the 57 mm columns for each article linked to id_art, prefixed "M* " and cut
    ''' to 16 characters by FormatArticolo. It uses the caller's Graphics and vertical position.
    ''' </summary>
    Private Sub DRIVER57FatturaScriviMenuGiorno(ByRef e As System.Drawing.Printing.PrintPageEventArgs, _
                                            ByVal id_art As Long, _
                                            ByRef nQuantita As Decimal, ByRef nStep As Long)

        Dim rivenditore As New Data.SqlClient.SqlConnection
        Dim Trovato As New Data.SqlClient.SqlCommand
        Dim adoRs As Data.SqlClient.SqlDataReader

        Dim Articolo As String = String.Empty
        Dim PrezzoUnitario As Decimal = 0
        Dim TotaleRiga As Decimal = 0
        Dim sVariante As String = String.Empty
        Dim DrawFormat As New StringFormat
        Dim FontL22 As New Font("Arial", 7, FontStyle.Bold)

        On Error Resume Next


        ' Runs on its own connection built from m_ConnectionString, so it does not touch connDB;
        ' that connection is disposed at the end.
        rivenditore.ConnectionString = m_ConnectionString
        rivenditore.Open()

        Trovato.Connection = rivenditore

        ' Joins Articoli to Articoli_Legami_Scarico on the linked article and keeps the links
        ' whose id_rif equals id_art. id_art is a Long, so only a number is put into the SQL text.
        Trovato.CommandText = "SELECT Articoli.Articolo, Articoli_Legami_Scarico.Prezzo, " _
                      & " Articoli.Reparto_Fiscale " _
                      & " FROM Articoli, Articoli_Legami_Scarico " _
                      & " WHERE Articoli.id_sys=Articoli_Legami_Scarico.id_art" _
                              & " AND Articoli_Legami_Scarico.id_rif=" & id_art


        adoRs = Trovato.ExecuteReader

        ' If ExecuteReader failed under Resume Next, adoRs stays Nothing and the loop is skipped
        ' instead of raising more errors.
        Do While adoRs IsNot Nothing AndAlso adoRs.Read = True

            Articolo = FormatArticolo("M* " & adoRs("Articolo").ToString, 16, False, True, False)

            ' nQuantita is ByRef, so a zero quantity becomes 1 in the caller's variable as well.
            If nQuantita = 0 Then nQuantita = 1
            PrezzoUnitario = FormatNumber(adoRs("Prezzo").ToString, 2)
            ' The row total is quantity × linked price, both to two decimals. Example: quantity 2
            ' and price 3.50 give 7.00.
            TotaleRiga = FormatNumber(nQuantita * PrezzoUnitario, 2)

            ' nStep is ByRef: each linked row moves the caller's position down by 15, so the
            ' caller keeps drawing below the last one.
            nStep = nStep + 15

            DrawFormat.Alignment = StringAlignment.Far


            e.Graphics.DrawString(nQuantita, FontL22, Brushes.Black, 10, nStep, DrawFormat)
            e.Graphics.DrawString(Articolo, FontL22, Brushes.Black, 25, nStep)
            e.Graphics.DrawString(PrezzoUnitario, FontL22, Brushes.Black, 160, nStep, DrawFormat)
            e.Graphics.DrawString(TotaleRiga, FontL22, Brushes.Black, 205, nStep, DrawFormat)

            Articolo = String.Empty
            PrezzoUnitario = 0
            TotaleRiga = 0

        Loop

        Trovato.Dispose()
        adoRs.Close()
        rivenditore.Dispose()


    End Sub

    ''' <summary>
    ''' Prints one page of the invoice on a pre-printed form. The page takes 17 order rows picked by
    ''' m_PageStampa, then the total, the VAT table at a fixed height and the customer block. The
    ''' sub reads m_PageStampa and m_PageStampaCount but changes neither of them, and it does not
    ''' set HasMorePages.
    ''' </summary>
    Private Sub pStampaFatturaPrestampata(ByVal sender As System.Object, _
                                 ByVal e As System.Drawing.Printing.PrintPageEventArgs)


        Dim y As Long = 10

        Dim Articolo As String = String.Empty, Intestazione As String = String.Empty
        Dim Indirizzo As String = String.Empty
        Dim DrawFormat As New StringFormat
        Dim sPrezzoUnitarioRIGA As String = String.Empty
        Dim sTotaleRIGA As String = String.Empty
        Dim nQuantita As Decimal = 0
        Dim sVariante As String = String.Empty
        Dim k As Integer = 0


        Dim FontIntestazione As New Font("Arial Black", 8)
        Dim FontNRFatturaCliente As New Font("Courier New", 8, FontStyle.Bold)
        Dim FontL8 As New Font("Arial", 6, FontStyle.Bold)
        Dim FontL14 As New Font("Arial", 6)
        Dim fontElenco As New Font("Arial", 9)
        Dim FontREPARTI As New Font("Arial", 10, FontStyle.Bold)
        Dim FontC7 As New Font("Courier New", 7, FontStyle.Bold)
        Dim FontC6 As New Font("Courier New", 6)

        Dim Cmd As New SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader



        On Error Resume Next

        '  STAMPA FATTURA
        y = y + 65

        e.Graphics.DrawString("FATTURA N° " & txtNumero.Text & " DEL " & FormatDateTime(CDate(txtData.Text), DateFormat.ShortDate), FontIntestazione, Brushes.Black, 0, y)
        y = y + 25

        e.Graphics.DrawString("Pezzi", FontIntestazione, Brushes.Black, 0, y)
        e.Graphics.DrawString("Descrizione", FontIntestazione, Brushes.Black, 50, y)
        e.Graphics.DrawString("Prz. Unit.", FontIntestazione, Brushes.Black, 153, y)
        e.Graphics.DrawString("Totale", FontIntestazione, Brushes.Black, 228, y)

        Dim Conta As Integer = 0
        Dim ContaR As Integer = 0

        ' First row of the page. Each of the three fixed cases equals the general formula
        ' (m_PageStampa - 1) * 17. Example: page 3 starts at row 34, and page 5 at row 68.
        If m_PageStampa = 1 Then Conta = 0
        If m_PageStampa = 2 Then Conta = 17
        If m_PageStampa = 3 Then Conta = 34
        If m_PageStampa > 3 Then Conta = (m_PageStampa - 1) * 17

        For k = Conta To mDataTableOrdine.Rows.Count - 1 Step 1
            ' Counted before the id_art check, so the empty row that ends the list also counts
            ' towards the 17.
            ContaR += 1
            If mDataTableOrdine.Rows(k)("id_art").ToString = String.Empty Then Exit For


            Articolo = FormatArticolo(mDataTableOrdine.Rows(k)("articolo").ToString, 18, False, True, False)

            If mDataTableOrdine.Rows(k)("quantita").ToString <> String.Empty Then
                nQuantita = mDataTableOrdine.Rows(k)("quantita").ToString
            Else
                nQuantita = 1
            End If
            If nQuantita = 0 Then nQuantita = 1

            sPrezzoUnitarioRIGA = FormatNumber(mDataTableOrdine.Rows(k)("prezzo").ToString, 2)
            sTotaleRIGA = FormatNumber(mDataTableOrdine.Rows(k)("importo").ToString, 2)

            If CDbl(mDataTableOrdine.Rows(k)("QntRichiesta").ToString) > 0 Then sPrezzoUnitarioRIGA = sTotaleRIGA

            y += 15

            DrawFormat.Alignment = StringAlignment.Far

            If mDataTableOrdine.Rows(k)("Variante").ToString = "False" Then

                e.Graphics.DrawString(nQuantita, FontNRFatturaCliente, Brushes.Black, 25, y, DrawFormat)
                e.Graphics.DrawString(Articolo, FontNRFatturaCliente, Brushes.Black, 50, y)
                e.Graphics.DrawString(sPrezzoUnitarioRIGA, FontNRFatturaCliente, Brushes.Black, 212, y, DrawFormat)
                e.Graphics.DrawString(sTotaleRIGA, FontNRFatturaCliente, Brushes.Black, 272, y, DrawFormat)

            Else

                If CDbl(sPrezzoUnitarioRIGA) > 0 Then

                    e.Graphics.DrawString("", FontNRFatturaCliente, Brushes.Black, 25, y, DrawFormat)
                    e.Graphics.DrawString(Articolo, FontNRFatturaCliente, Brushes.Black, 50, y)
                    e.Graphics.DrawString(sPrezzoUnitarioRIGA, FontNRFatturaCliente, Brushes.Black, 212, y, DrawFormat)
                    e.Graphics.DrawString(sTotaleRIGA, FontNRFatturaCliente, Brushes.Black, 272, y, DrawFormat)

                Else

                    e.Graphics.DrawString("", FontNRFatturaCliente, Brushes.Black, 25, y, DrawFormat)
                    e.Graphics.DrawString(Articolo, FontNRFatturaCliente, Brushes.Black, 50, y)
                    e.Graphics.DrawString("", FontNRFatturaCliente, Brushes.Black, 210, y, DrawFormat)
                    e.Graphics.DrawString("", FontNRFatturaCliente, Brushes.Black, 272, y, DrawFormat)

                End If

            End If

            ' Caps the page at 17 rows. Example: 40 rows give rows 0–16, 17–33 and 34–39 on pages
            ' 1 to 3.
            If ContaR = 17 Then Exit For

        Next

        ' Trace with 17 rows: the headings are at 100, the last row at 355, the line at 375 and
        ' the total at 380, which is above the fixed VAT block at 395.
        DrawFormat.Alignment = StringAlignment.Far
        y = y + 20
        e.Graphics.DrawLine(Pens.Black, 150, y, 272, y)

        y = y + 5
        ' The total and the VAT table are printed on every page of this layout, not only the last.
        e.Graphics.DrawString("Totale:    " & txtTotale.Text, FontREPARTI, Brushes.Black, 272, y, DrawFormat)

        ' Fixed height, so the VAT table sits in the same place on every page, whatever the number
        ' of rows.
        y = 395

        ' SCRIVO IVA 

        e.Graphics.DrawString("Aliquota", fontElenco, Brushes.Black, 1, y)
        e.Graphics.DrawString("Imponibile", fontElenco, Brushes.Black, 73, y)
        e.Graphics.DrawString("Iva", fontElenco, Brushes.Black, 157, y)
        e.Graphics.DrawString("Corrispettivo", fontElenco, Brushes.Black, 199, y)
        Dim Row As DataRow

        DrawFormat.Alignment = StringAlignment.Far

        Dim TabellaIvaT As DataTable = getDataTableIva(mDataTableOrdine, 0, True, 0)

        For Each Row In TabellaIvaT.Rows

            y += 15

            e.Graphics.DrawString(FormatNumber(Row("aliquota"), 0) & "%", FontNRFatturaCliente, Brushes.Black, 50, _
                                  y, DrawFormat)
            e.Graphics.DrawString(FormatNumber(Row("imponibile"), 2), FontNRFatturaCliente, Brushes.Black, 134, _
                                  y, DrawFormat)
            e.Graphics.DrawString(FormatNumber(Row("iva"), 2), FontNRFatturaCliente, Brushes.Black, 178, _
                                    y, DrawFormat)
            e.Graphics.DrawString(FormatNumber(Row("totale"), 2), FontNRFatturaCliente, Brushes.Black, 272, _
                                    y, DrawFormat)

        Next Row

        y += 20

        ' Only pages before m_PageStampaCount get the note; + runs before &, so page 2 shows
        ' "Segue pagina: 3".
        If m_PageStampa = m_PageStampaCount Then

        Else
            e.Graphics.DrawString(">> Segue pagina: " & m_PageStampa + 1, FontREPARTI, Brushes.Black, 272, y, DrawFormat)
        End If

        ' The customer block comes after the VAT table. Example: with two VAT rows, y is 425, then
        ' 445, and the name goes at 490, right-aligned at x = 285.
        Cmd.Connection = connDB

        Cmd.CommandText = "SELECT *  FROM clienti WHERE  id_sys='" & Val(txtIdCliente.Text) & "'"
        Rs = Cmd.ExecuteReader
        ' If no customer matches, only this block is skipped; the rest of the page is already
        ' drawn, unlike in the 57 mm layout, which stops before its rows.
        If Rs.Read = True Then

            DrawFormat.Alignment = StringAlignment.Far

            y = y + 45
            e.Graphics.DrawString(Rs("Cognome").ToString & " " & Rs("Nome").ToString, FontNRFatturaCliente, Brushes.Black, 285, y, DrawFormat)

            y = y + 15
            e.Graphics.DrawString(Rs("indirizzo").ToString, FontNRFatturaCliente, Brushes.Black, 285, y, DrawFormat)
            y = y + 15
            e.Graphics.DrawString(Rs("cap").ToString & " " _
                                        & Rs("citta").ToString _
                                        & " (" & Rs("provincia").ToString & ")", FontNRFatturaCliente, Brushes.Black, 285, y, DrawFormat)

            y = y + 15
            e.Graphics.DrawString("P. Iva: " & Rs("PartitaIva").ToString & "C. Fisc.: " & Rs("CodFiscale").ToString & vbCrLf, FontNRFatturaCliente, Brushes.Black, 285, y, DrawFormat)


        End If
        Rs.Close()
        Cmd.Dispose()
        ' Disposes every font and the StringFormat created above, including those no statement
        ' here draws with.
        pRilascia(DrawFormat, FontIntestazione, FontNRFatturaCliente, FontL8, FontL14, fontElenco, FontREPARTI, FontC7, FontC6)


        If Err.Number Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Err.Clear()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same as the 57 mm helper, but in the pre-printed columns (25, 50, 212, 272) with Courier New
    ''' 8. Descriptions are cut to 18 characters, and nQuantita and nStep are updated through ByRef
    ''' in the same way.
    ''' </summary>
    Private Sub DRIVER80FatturaPrestampataScriviMenuGiorno(ByRef e As System.Drawing.Printing.PrintPageEventArgs, _
                                                ByVal id_art As Long, _
                                                ByRef nQuantita As Decimal, ByRef nStep As Long)

        Dim rivenditore As New Data.SqlClient.SqlConnection
        Dim Trovato As New Data.SqlClient.SqlCommand
        Dim adoRs As Data.SqlClient.SqlDataReader

        Dim Articolo As String = String.Empty
        Dim PrezzoUnitario As Decimal = 0
        Dim TotaleRiga As Decimal = 0
        Dim sVariante As String = String.Empty
        Dim DrawFormat As New StringFormat

        Dim YY_FontL8 As New Font("Courier New", 8)

        On Error Resume Next

        rivenditore.ConnectionString = m_ConnectionString
        rivenditore.Open()

        Trovato.Connection = rivenditore

        Trovato.CommandText = "SELECT Articoli.Articolo, Articoli_Legami_Scarico.Prezzo, " _
                      & " Articoli.Reparto_Fiscale " _
                      & " FROM Articoli, Articoli_Legami_Scarico " _
                      & " WHERE Articoli.id_sys=Articoli_Legami_Scarico.id_art" _
                              & " AND Articoli_Legami_Scarico.id_rif=" & id_art

        ' If this fails, adoRs stays Nothing and the guard below skips the loop.
        adoRs = Trovato.ExecuteReader

        Do While adoRs IsNot Nothing AndAlso adoRs.Read = True

            Articolo = FormatArticolo("M* " & adoRs("Articolo").ToString, 18, False, True, False)

            If nQuantita = 0 Then nQuantita = 1
            PrezzoUnitario = FormatNumber(adoRs("Prezzo").ToString, 2)
            TotaleRiga = FormatNumber(nQuantita * PrezzoUnitario, 2)

            nStep = nStep + 15

            DrawFormat.Alignment = StringAlignment.Far


            e.Graphics.DrawString(nQuantita, YY_FontL8, Brushes.Black, 25, nStep, DrawFormat)
            e.Graphics.DrawString(Articolo, YY_FontL8, Brushes.Black, 50, nStep)
            e.Graphics.DrawString(PrezzoUnitario, YY_FontL8, Brushes.Black, 212, nStep, DrawFormat)
            e.Graphics.DrawString(TotaleRiga, YY_FontL8, Brushes.Black, 272, nStep, DrawFormat)

            Articolo = String.Empty
            PrezzoUnitario = 0
            TotaleRiga = 0

        Loop

        Trovato.Dispose()
        adoRs.Close()
        rivenditore.Dispose()


    End Sub

    ''' <summary>
    ''' Disposes each object passed and skips Nothing entries. ParamArray lets each handler pass its
    ''' own set of fonts and formats in a single call.
    ''' </summary>
    Private Shared Sub pRilascia(ByVal ParamArray Oggetti() As IDisposable)
        For Each o As IDisposable In Oggetti
            If o IsNot Nothing Then o.Dispose()
        Next
    End Sub

#End Region


End Class
