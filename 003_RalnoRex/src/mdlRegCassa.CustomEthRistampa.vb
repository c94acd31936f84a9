' Reprints a stored sale document as a non-fiscal receipt through a clsRegCustomPos printer
' object. One join loads the document header and its item rows. Items with a positive price print
' as sale lines, and items with a negative price are merged into a single discount line. The
' table, user, customer, stored total and recorded payments follow, and then the receipt is
' closed. Any runtime error jumps to ErrRistampa, which shows the error text.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.Script
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Newtonsoft.Json.Linq
Imports System.Drawing.Printing

Partial Module mdlRegCassa

    Public Sub CUSTOM_ETHRistampaScontrino(ByVal id_document As Long)
        Dim prtScontrino As New RalnoRex.clsRegCustomPos(1)

        Dim sSQL As String = String.Empty
        Dim sconto As Decimal = 0
        Dim myScontrino As DataTable = New DataTable
        Dim riga As Integer = 0
        Dim numeroScontrino As String = String.Empty
        Dim TableNum As Long = 0
        Dim data As String = String.Empty
        Dim totale As String = String.Empty
        Dim totaleRighe As Decimal = 0


        On Error GoTo ErrRistampa


        sSQL = "SELECT Documenti_Item.id_art, Documenti.Data, Documenti.Ora, Documenti.id_tav, Documenti.Numero, Documenti.Totale, Documenti_Item.Articolo, Documenti_Item.Quantita, " & _
                " Documenti_Item.Prezzo, Documenti_Item.Importo, Documenti_Item.Variante, Documenti_Item.Note, Documenti_Item.id_rep  " & _
                "FROM Documenti, Documenti_Item " & _
                "WHERE Documenti.id_sys=Documenti_Item.id_rif " & _
                "AND Documenti.id_sys='" & id_document & "'"
        myScontrino = getDataTable(sSQL)


        ' The query is an inner join, so a document with no item rows is also reported as missing.
        If myScontrino.Rows.Count = 0 Then
            MsgBoxExt("Attenzione, il documento da stampare non esiste!")
            Exit Sub
        End If

        prtScontrino.NoFiscalOpen()
        prtScontrino.NoFiscalPrintIntestazioneAzienda()
        prtScontrino.NoFiscalPrintRow(" ", 0)


        For Each r As DataRow In myScontrino.Rows
            Dim quanti As Decimal = 1
            riga = riga + 1
            ' Header columns repeat on every joined row, so the number, date, time, total and
            ' table are taken only from the first row.
            If riga = 1 Then
                numeroScontrino = r("numero").ToString
                data = FormatDateTime(CDate(r("data").ToString), DateFormat.ShortDate) & Chr(32) & r("ora").ToString
                totale = FormatNumber(r("totale").ToString, 2)
                TableNum = CLng(r("id_tav").ToString)
            End If
            ' A quantity that is not numeric keeps the default of 1.
            If IsNumeric(r("quantita").ToString) Then quanti = CDec(r("quantita").ToString)
            Dim desc As String = CUSTOMgetDescrizioneArticolo(r("articolo").ToString, 32)
            Dim prezzo As Decimal = Math.Abs(CDec(r("prezzo").ToString))
            Dim importo As Decimal = Math.Abs(CDec(r("importo").ToString))
            ' Rows whose quantity rounds to 0, or whose price is 0, print nothing. For example, a
            ' row with price -2.50 and importo -2.50 adds 2.50 to sconto instead of printing a
            ' line.
            If Convert.ToInt32(quanti) > 0 And CDec(r("prezzo").ToString) <> 0 Then
                If CDec(r("prezzo").ToString) > 0 Then
                    prtScontrino.NoFiscalPrintRowSell(Convert.ToInt32(quanti), desc, importo, True, 1)
                Else
                    sconto = sconto + Math.Abs(CDec(r("importo").ToString))
                End If
            End If

            totaleRighe += r("importo")

        Next

        ' All negative rows are printed as one line. For example, rows of -1.00 and -2.50 give a
        ' single SCONTO line of -3.50.
        If sconto > 0 Then prtScontrino.NoFiscalPrintRowSell(0, "    SCONTO", CDec(FormatNumber(-sconto, 2)))

        prtScontrino.NoFiscalPrintRow("", 0)

        ' A table id of 0 means the sale had no table, so no table name is printed.
        If TableNum > 0 Then
            prtScontrino.NoFiscalPrintRow(getNomeTavolo(TableNum).ToUpper, 0)
        End If

        prtScontrino.NoFiscalPrintRow(m_Login_User.ToUpper, 0)
        Dim Cliente As String = getClienteByDocument(id_document)
        If Cliente <> String.Empty Then
            prtScontrino.NoFiscalPrintRow("", 0)
            prtScontrino.NoFiscalPrintRow("CLIENTE " & Cliente.ToUpper, 0)
        End If


        '***************** STAMPO I PAGAMENTI PER VERIFICARE IL RESTO

        prtScontrino.NoFiscalPrintRow("", 0)

        ' The total comes from the stored document total, not from the printed lines.
        prtScontrino.NoFiscalPrintRowSell(0, "TOTALE", CDec(FormatNumber(totale, 2)), True, 4)

        ' Only payment types with Tipo 'P' are listed. They are ordered by amount, smallest first,
        ' with id_sys breaking ties.
        Dim myPayments As DataTable = getDataTable("SELECT Documenti_Pagamenti.*,Tipo_Pagamenti.Descrizione FROM Documenti_Pagamenti, Tipo_Pagamenti WHERE Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice AND Tipo_Pagamenti.Tipo='P' " & _
                                                                " AND Documenti_Pagamenti.id_doc='" & id_document & "' ORDER BY Documenti_Pagamenti.Importo, Documenti_Pagamenti.id_sys")
        For Each r As DataRow In myPayments.Rows
            prtScontrino.NoFiscalPrintRowSell(0, r("Descrizione").ToString.ToUpper, CDec(r("Importo")))
        Next

        prtScontrino.NoFiscalPrintRow("", 0)
        ' The footer marks the receipt as a reprint and shows the number and date read from the
        ' first row.
        prtScontrino.NoFiscalPrintRow("RISTAMPA N. " & numeroScontrino & " DEL " & data, 0)


        prtScontrino.NoFiscalClose()
        Exit Sub

ErrRistampa:
        MsgBoxExt(Err.Description)
    End Sub


End Module
