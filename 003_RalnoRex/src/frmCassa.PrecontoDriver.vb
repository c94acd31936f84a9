' Builds and prints the pre-bill receipt for the selected table on an 80 mm printer, reading the
' bill lines from the form's dtRighePreconto table and many form-level fields. DRIVERPreconto
' picks either a local Windows printer or a network ESC/POS printer, then adds content to one
' clsPrint80mm object in this order: header, item rows, totals, table name, notes, delivery data,
' loyalty balance, per-person split, advance payments and footer texts. At the end it sends the
' object in one call. Before calling, sTotalePreconto, m_ID_Tavolo_Selezionato, bolPreconto and
' the payment combo must already be set. It also adds up its own total from the rows and warns the
' user if that sum differs from sTotalePreconto.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ApplicationServices
Imports Newtonsoft
Imports Newtonsoft.Json
Imports SF20_NET
Imports NetSON
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports ExtensionMethods
Imports UTILITY = SF20_NET.Utility

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True when the receipt was sent, and also when the pre-bill setting matches neither
    ''' printer option, in which case nothing is printed. It returns False on a runtime error or a
    ''' bad printer status. sTag is printed near the bottom of the receipt, and a tag containing
    ''' ZERO forces the printed total to 0.
    ''' </summary>
    Private Function DRIVERPreconto(Optional ByVal sNomeStampante As String = "", Optional ByVal sLanguage As String = "IT", Optional sTag As String = "") As Boolean
        Dim funzionato As Boolean = True


        Dim goprint As New clsPrint80mm
        Dim selezionata As String
        Dim rowcounter As Integer = 0
        Dim quantita As Decimal = 0
        Dim totPersone As Integer = 0
        Dim rowtext As String = ""
        Dim noteCucina As String = ""
        Dim importoTotale As Decimal = 0
        Dim mydt_row As oDocumento

        Dim remotePrint As Boolean = False
        Dim remoteIP As String = ""

        Dim copie As Integer = 1


        ' Any runtime error in the body jumps to stampaerrore, which discards the receipt being
        ' built and returns False.
        On Error GoTo stampaerrore

        ' sLanguage defaults to "IT", so only an explicit empty string is replaced with the
        ' language from getLanguageName.
        If sLanguage = String.Empty Then sLanguage = getLanguageName()


        selezionata = My.Settings.StampaPreconto


        ' Only these two setting values produce any output; every printing step below is inside
        ' this block.
        If selezionata = "Driver Windows 80mm" Or selezionata = "Stampante di Reparto" Then

            ' controllo se la stampante esiste stessa chiamata anche in frmcassa primo print
            ' carico le impostazioni...
            If My.Settings.StampantePreconto <> "Stampante Predefinita" Then
                goprint.m_printer_name = My.Settings.StampantePreconto
            End If

            ' if selezionata = "stampante reparto" then... vedi stessa funzione in frmcassa primo print
            If selezionata = "Stampante di Reparto" Then
                ' getDriverStampante resolves the configured department printer. A valid IP
                ' address switches to network printing. Any other value is used as a local printer
                ' name and replaces whatever sNomeStampante the caller passed.
                Dim sStampanteReparto = getDriverStampante(My.Settings.StampantePreconto)
                If getIpIsValid(sStampanteReparto) Then
                    remotePrint = True
                    remoteIP = sStampanteReparto
                Else
                    remotePrint = False
                    sNomeStampante = sStampanteReparto
                End If
            End If


            ' This runs after the settings-based assignment, so a non-empty name from the caller
            ' or from the department lookup takes priority over StampantePreconto.
            If sNomeStampante <> String.Empty Then
                goprint.m_printer_name = sNomeStampante
            End If


            ' When GestionePreconti is 10, the company header is left out.
            If My.Settings.GestionePreconti <> 10 Then
                goprint.PrintIntestazioneAzienda(1, 9, False, 0, False)
            End If

            goprint.PrintRow("", 0, 10)


            Dim testoProgressivo As String
            ' With StampaProgressivo = 1 the daily order number goes at the top. With 0, the
            ' footer prints m_ProgressivoGiornaliero instead, and that field keeps whatever value
            ' it already held on the form.
            If My.Settings.StampaProgressivo = 1 And m_ID_Tavolo_Selezionato > 0 Then

                testoProgressivo = "PROGRESSIVO"
                ' For one specific VAT number, the label reads ORDINE instead of PROGRESSIVO.
                If m_Attivita_Piva = "12345678901" Then
                    testoProgressivo = "ORDINE"
                End If

                m_ProgressivoGiornaliero = getProgressivoOrdineGiornaliero(m_ID_Tavolo_Selezionato)

                If m_ProgressivoGiornaliero > 0 Then
                    goprint.PrintRow(testoProgressivo & " #" & CStr(m_ProgressivoGiornaliero), 1, 14, True, 10)
                    goprint.PrintRow("", 0, 10)
                End If

            End If

            Select Case sLanguage
                Case "DE"
                    goprint.PrintColumn("N.", "BESCHREIBUNG", "PREIS", "TOTAL", 0, 9, True, 4)
                Case "ES"
                    goprint.PrintColumn("N.", "Description", "Precio", "Importe", 0, 9, True, 4)
                Case Else
                    goprint.PrintColumn("Pz", "Descrizione", "Prezzo", "Importo", 0, 9, True, 4)
            End Select

            ' Each row is processed in turn: count covers, pick the quantity, translate, print or
            ' collect as a note, then add to the running sum.
            For rowcounter = 0 To dtRighePreconto.Rows.Count - 1

                ' Rows whose name contains COPERT or PANE E SERVIZIO add their quantity to the
                ' person count; for example, COPERTO with quantity 3 adds 3. This count drives the
                ' per-person total further down.
                If dtRighePreconto.Rows(rowcounter)("articolo").ToString.ToUpper.Contains("COPERT") Or dtRighePreconto.Rows(rowcounter)("articolo").ToString.ToUpper.Contains("PANE E SERVIZIO") Then
                    totPersone += dtRighePreconto.Rows(rowcounter)("quantita").ToString
                End If

                ' metto una variabile perchè in caso di prezzo 0 non deve mettere 1 ma mettere la quantità sotto
                If dtRighePreconto.Rows(rowcounter)("id_art").ToString > 0 Then

                    quantita = dtRighePreconto.Rows(rowcounter)("quantita").ToString

                Else

                    ' A row with no article id and zero price counts as quantity 1. Because its
                    ' price is 0, it still adds 0 to the running sum.
                    If dtRighePreconto.Rows(rowcounter)("prezzo").ToString = 0 Then

                        quantita = 1

                    Else

                        quantita = dtRighePreconto.Rows(rowcounter)("quantita").ToString


                    End If

                End If

                rowtext = dtRighePreconto.Rows(rowcounter)("articolo").ToString

                ' Only catalog articles (id_art > 0) are translated, and only when the language is
                ' not IT; free-text rows keep their original text.
                If sLanguage <> "IT" And dtRighePreconto.Rows(rowcounter)("id_art").ToString > 0 Then
                    rowtext = getArticoloTraslate(dtRighePreconto.Rows(rowcounter)("id_art").ToString, sLanguage)
                End If

                'MODIFICA Solo per PIZZERIA
                If My.Settings.GestionePreconti = 11 Then

                    ' When GestionePreconti is 11, a running subtotal is printed before any
                    ' negative-price row or a row named SERVIZIO. The current row is not included
                    ' yet, because importoTotale is updated at the end of the loop. For example,
                    ' rows of 8.00 and 4.50 followed by a -2.00 discount print SUBTOTALE 12,50.
                    If dtRighePreconto.Rows(rowcounter)("prezzo").ToString < 0 Or rowtext.ToUpper = "SERVIZIO" Then

                        goprint.PrintRow("SUBTOTALE " & FormatNumber(importoTotale, 2), 2, 11, True, 15, False, "font_b")

                    End If

                End If
                'FINE MODIFICA

                ' GESTIONE NOTE DELL'ESERCENTE ###, @@@@ puo' solo essere ad un carattere
                If dtRighePreconto.Rows(rowcounter)("prezzo").ToString = 0 And dtRighePreconto.Rows(rowcounter)("importo").ToString = 0 Then
                    ' Rows with zero price and zero amount behave as follows. Catalog articles
                    ' print only when StampaPrecontoPrezziZero is 1 or 2. Free-text rows print
                    ' when it is 1; otherwise, those containing #, @ or PAG. are collected in
                    ' noteCucina, and all other free-text rows are dropped.
                    If dtRighePreconto.Rows(rowcounter)("id_art").ToString > 0 Then
                        If My.Settings.StampaPrecontoPrezziZero = 1 Or My.Settings.StampaPrecontoPrezziZero = 2 Then
                            ' *** CONTROLLO SE STAMPARE ARTICOLI A PREZZO ZERO ***
                            goprint.PrintRowVendita(quantita, rowtext, dtRighePreconto.Rows(rowcounter)("prezzo").ToString, dtRighePreconto.Rows(rowcounter)("importo").ToString, 0, 9, False, True, 20, 4)
                        End If

                    Else

                        ' Modifica multipla ( prezzo 0 - importo 0 -  non id_art > 0 vuol dire che è una nota )
                        If My.Settings.StampaPrecontoPrezziZero = 1 Then
                            goprint.PrintRowVendita(quantita, rowtext, dtRighePreconto.Rows(rowcounter)("prezzo").ToString, dtRighePreconto.Rows(rowcounter)("importo").ToString, 0, 9, False, True, 20, 4)
                        ElseIf rowtext.Contains("#") Or rowtext.Contains("@") Or rowtext.Contains("PAG.") Then
                            ' Collected notes are printed together after the table name, one per
                            ' line, not in the item list.
                            noteCucina = noteCucina & rowtext & vbNewLine
                        End If

                    End If

                Else
                    ' Any row with a non-zero price or amount is always printed.
                    goprint.PrintRowVendita(quantita, rowtext, dtRighePreconto.Rows(rowcounter)("prezzo").ToString, dtRighePreconto.Rows(rowcounter)("importo").ToString, 0, 9, False, True, 20, 4)


                End If


                ' MODIFICA MULTIPLA
                If IsNumeric(dtRighePreconto.Rows(rowcounter)("prezzo").ToString) Then

                    ' The check total uses quantity times unit price, not the row's importo
                    ' column. For example, 2 × 3.50 adds 7.00. This sum is compared with
                    ' sTotalePreconto after the total is printed.
                    importoTotale += quantita * CDbl(dtRighePreconto.Rows(rowcounter)("prezzo").ToString)

                End If

            Next
            'MODIFICA CONTROLLO SU RESTO BUONO PASTO
            mydt_row = ControllaRestoBuoniPasto(m_dtTicket, m_id_document, sTotalePreconto)
            ' When ControllaRestoBuoniPasto returns a non-zero tRientroID, a framed block shows
            ' the meal-voucher credit amount and its code.
            If mydt_row.tRientroID > 0 Then
                goprint.PrintRow("******************************", 1, 10)
                goprint.PrintRow("CREDITO TICKET " & FormatNumber(mydt_row.tRientroImporto, 2), 1, 10)
                goprint.PrintRow(mydt_row.tRientroCodice, 1, 10)
                goprint.PrintRow("******************************", 1, 10)
            End If


            ' Modifica multipla ( ZERO = SCARICO MAGAZZINO DAL TAVOLO )
            If sTag.Contains("ZERO") Then sTotalePreconto = "0"

            'totale
            Dim totaleStampa As String = String.Empty
            Select Case sLanguage
                Case "DE"
                    totaleStampa = "TOTAL"
                Case "ES"
                    totaleStampa = "TOTAL"
                Case Else
                    totaleStampa = "TOTALE"
            End Select

            goprint.PrintRow("__________________________", 2, 10, False, -5, False, "")

            ' When m_TipoStampaNonFiscale is "T", the total line gets a TR prefix. The value
            ' printed is sTotalePreconto, which was set to "0" above for tags containing ZERO.
            If m_TipoStampaNonFiscale = "T" Then
                goprint.PrintRow("TR " & totaleStampa & " " & FormatNumber(sTotalePreconto, 2), 2, 14, True, 5, False, "font_b")
            Else
                goprint.PrintRow(totaleStampa & " " & FormatNumber(sTotalePreconto, 2), 2, 14, True, 5, False, "font_b")
            End If

            ' MODIFICA
            If importoTotale <> CDec(sTotalePreconto) And Not sTag.ToUpper.Contains("SCARICO ZERO") Then

                ' The warning appears while the receipt is being built, but printing still goes
                ' ahead afterwards. Tags containing SCARICO ZERO skip this check, because their
                ' printed total was forced to 0.
                MsgBoxExt("Attenzione, controllare il totale del preconto! " & vbNewLine & vbNewLine & "Errore nel calcolo totale delle righe." & vbNewLine & vbNewLine & "Si consiglia di aggiornare la pagina e ristampare il preconto.",, False, False, Color.FromArgb(192, 0, 0))


            End If

            ' STAMPO IL TAVOLO....
            If m_SalaAsporto = False Then

                ' The table name block is printed only for rooms that are not takeaway.
                goprint.PrintRow(" ", 0, 10)
                goprint.PrintRow(" ", 0, 10)
                goprint.PrintRow(" ", 0, 10)

                ' inserisco il tavolo...anche se my.settings.gestionepreconti = 4 (asporto)
                If InStr(m_Attivita_Nome.ToUpper, "FILIBERTO") > 0 And m_ID_Tavolo_Selezionato > 0 Then
                    ' For a business whose name contains a specific word, the table name comes
                    ' from getNomeTavolo instead of the label on the form.
                    goprint.PrintRow(getNomeTavolo(m_ID_Tavolo_Selezionato), 0, 12, True, 5, False, "font_b")
                Else
                    goprint.PrintRow(lblTavolo.Text.ToUpper, 0, 12, True, 5, False, "font_b")
                End If

                goprint.PrintRow(" ", 0, 10)

            End If

            'stampo note
            If noteCucina <> String.Empty Then
                ' The notes collected in the loop (#, @ or PAG. lines) are printed here as one
                ' block.
                goprint.PrintRow(noteCucina, 0, 10, True)
                goprint.PrintRow(" ", 0, 10)
            End If

            ' INDIRIZZO CONSEGNA...
            Dim IndirizzoConsegna As String = getDatiPrenotazione(m_ID_Tavolo_Selezionato)
            If IndirizzoConsegna <> String.Empty Then
                goprint.PrintRow(" ", 0, 10)
                goprint.PrintRow(" ", 0, 10)
                goprint.PrintRow(IndirizzoConsegna, 0, 9, True, 40)
                ' Delivery data comes from getDatiPrenotazione. When the text contains CONSEGNA, a
                ' QR code is added. One specific VAT number uses the link variant; others use
                ' getQrPrenotazione. An empty result means no QR code is printed.
                If IndirizzoConsegna.ToUpper.Contains("CONSEGNA") Then
                    Dim qrCode As String = String.Empty
                    If m_Attivita_Piva = "23456789012" Then
                        qrCode = getQrPrenotazioneLink(m_ID_Tavolo_Selezionato)
                    Else
                        qrCode = getQrPrenotazione(m_ID_Tavolo_Selezionato)
                    End If
                    If qrCode <> String.Empty Then
                        goprint.PrintQRCode(qrCode)
                    End If
                End If

            End If

            ' MODIFICA STAMPA SALDO
            If m_FidelityCardSaldoPrint <> String.Empty Then
                'MODIFICA SALDO INIZIALE*************************
                If m_FidelityCreditoPrecedente <> String.Empty Then
                    ' The starting loyalty balance is printed only when a balance line is also
                    ' present and the previous credit is not empty.
                    goprint.PrintRow("SALDO INIZIALE " & m_FidelityCreditoPrecedente, 1, 10)
                End If
                goprint.PrintRow(m_FidelityCardSaldoPrint, 1, 10)
                goprint.PrintRow(String.Empty, 0, 10)
            End If


            ' stampo TOTALE DIVISO NUMERO PERSONE.....
            If totPersone > 1 And My.Settings.GestionePreconti <> 3 Then

                ' The per-person split is printed only when there is more than one cover and
                ' GestionePreconti is not 3. For example, a total of 45.00 with 3 covers prints
                ' 15,00.
                Dim testo = String.Empty
                Select Case sLanguage
                    Case "DE"
                        testo = "INSGESAMT PRO PERSON"
                    Case "ES"
                        testo = "TOTALES POR PERSONA"
                    Case Else
                        testo = "TOTALE A PERSONA"
                End Select

                goprint.PrintRow(testo & " " & FormatNumber(CDbl(sTotalePreconto) / totPersone, 2), 0, 10, False, 10)

            End If
            'MODIFICA
            Dim dttable As DataTable
            If m_ID_Tavolo_Selezionato > 0 Then
                Dim importoPagato As Decimal = 0
                ' Advance payments already recorded for the table are read from tavoli_pagamenti.
                ' Each one is printed with its payment type, and the amounts are added up.
                dttable = getDataTable("SELECT * FROM tavoli_pagamenti WHERE id_tav=" & m_ID_Tavolo_Selezionato, "Table")

                If dttable.Rows.Count > 0 Then
                    goprint.PrintRow("*** ACCONTI PAGATI ***", 1, 10, True, 10)
                End If

                For Each dt_row As DataRow In dttable.Rows
                    'se acconti parziali ci scrivo sullo scontrino gli acconti ....
                    goprint.PrintRow(dt_row("tipo_pagamento").ToString.ToUpper & " " & FormatNumber(dt_row("importo").ToString, 2), 0, 10, False, 10)
                    importoPagato += dt_row("importo").ToString
                Next
                'stampo il tatale pagato e il tatale da pagare
                If importoPagato > 0 Then

                    goprint.PrintRow("TOTALE PAGATO " & FormatNumber(importoPagato, 2), 2, 10, True, 10)
                    ' The amount due is the bill total minus the advances; for example, 60.00 with
                    ' 20.00 already paid prints DA  PAGARE 40,00. This line appears only when
                    ' something has been paid.
                    goprint.PrintRow("DA  PAGARE " & FormatNumber(CDec(sTotalePreconto) - importoPagato, 2), 2, 10, True, 10)


                End If


                goprint.PrintRow(String.Empty, 0, 10)

                'Chiudo la tabella tavoli pagamenti
                dttable.Dispose()

            End If


            'MODIFICA
            If bolPreconto Then

                ' For a pre-bill the operator login is printed; otherwise a bill number from
                ' getNumeroTicket is printed.
                goprint.PrintRow("#" & m_Login_Name.ToUpper, 0, 10)

            Else

                goprint.PrintRow("CONTO #N" & getNumeroTicket(connDB), 0, 10)

            End If

            ' The current date and time are printed as separate values on one line.
            goprint.PrintRow(Today & "  " & TimeOfDay, 2, 10, False, -15, False, "")

            ' When the payment type text contains SOSPES, the customer's total outstanding debt
            ' from getClienteTotaleSospeso is printed.
            If InStr(cmbTipoPagamento.Text.ToUpper, "SOSPES") > 0 Then
                goprint.PrintRow("", 0, 10)

                goprint.PrintRow("** SOSPESO CLIENTE - TOT. DEBITO € " & FormatNumber(getClienteTotaleSospeso(m_FidelityClienteID), 2) & " **", 1, 8, True)
            End If

            'Verifico se è un cliente fidelity
            If m_FidelityClienteID > 0 Then
                goprint.PrintRow("", 0, 10)
                ' For a loyalty customer, the text returned by getClienteAll is printed.
                goprint.PrintRow(getClienteAll(m_FidelityClienteID), 2, 8, True)
            End If


            'MODIFICA PROGRESSIVO GIORNALIERO
            If m_ProgressivoGiornaliero > 0 And My.Settings.StampaProgressivo = 0 Then

                Dim txtProgressivo = "PROGRESSIVO"
                If m_Attivita_Piva = "12345678901" Then
                    txtProgressivo = "ORDINE"
                End If

                ' This bottom copy of the order number appears only when it was not already
                ' printed at the top.
                goprint.PrintRow(txtProgressivo & " #" & CStr(m_ProgressivoGiornaliero), 0, 10)

            End If

            goprint.PrintRow(String.Empty, 0, 10)

            ' For one specific VAT number, a tips-not-included note is added.
            If m_Attivita_Piva = "34567890123" Then
                goprint.PrintRow("*TIPS Not INCLUDED*", 1, 9)
            End If

            If My.Settings.GestionePreconti = 5 Or My.Settings.GestionePreconti = 8 Or My.Settings.GestionePreconti = 10 Then
                'MEWS
                goprint.PrintRow(String.Empty, 0, 10)
                ' GestionePreconti values 5, 8 and 10 add a notice that the fiscal document must
                ' be collected at the till.
                goprint.PrintRow("*RITIRARE DOCUMENTO FISCALE In CASSA*", 1, 9)
                goprint.PrintRow(".", 0, 10)
            End If


            If sTag <> String.Empty Then
                goprint.PrintRow(String.Empty, 0, 10)
                ' A non-empty tag is printed in upper case between blank lines.
                goprint.PrintRow(sTag.ToUpper, 0, 10, True)
                goprint.PrintRow(String.Empty, 0, 10)
            End If

            If My.Settings.GestionePreconti = 6 Then
                'MEWS
                goprint.PrintRow(String.Empty, 0, 10)
                ' GestionePreconti 6 adds a signature line.
                goprint.PrintRow("FIRMA_________________________", 0, 10)
                goprint.PrintRow(String.Empty, 0, 10)
                goprint.PrintRow("______________________________", 0, 10)
                goprint.PrintRow(String.Empty, 0, 10)
            End If

            If My.Settings.GestionePreconti = 7 Then
                'MEWS
                goprint.PrintRow(String.Empty, 0, 10)
                ' GestionePreconti 7 adds room, name and signature lines to fill in.
                goprint.PrintRow("ROOM_________________________", 0, 10)
                goprint.PrintRow(String.Empty, 0, 10)
                goprint.PrintRow("NAME_________________________", 0, 10)
                goprint.PrintRow(String.Empty, 0, 10)
                goprint.PrintRow("SIGNATURE_________________________", 0, 10)
                goprint.PrintRow(String.Empty, 0, 10)
            End If

            If My.Settings.NotePreconto <> String.Empty Then
                goprint.PrintRow(String.Empty, 0, 10)
                ' Free footer text from the NotePreconto setting is printed last.
                goprint.PrintRow(My.Settings.NotePreconto, 0, 10, True)
            End If


            If cmbTipoPagamento.Text.ToUpper = "MEWS" Then
                ' When the payment combo text equals this value, two copies are printed instead of
                ' one.
                copie = 2
            End If

            ' Local printing first asks getStatusPrint about the printer; any non-empty status
            ' text returns False and nothing is sent.
            If Not remotePrint Then
                ' PRINT NORMALE

                If getStatusPrint(goprint.m_printer_name) <> String.Empty Then Return False

                goprint.Print(copie)

            Else
                'PRINT REMOTO
                goprint.m_esc_pos_ip = remoteIP

                ' Network printing sets the IP address first and returns False if
                ' escposSendGetStatus reports failure; otherwise it sends through PrintEscPos.
                If Not goprint.escposSendGetStatus Then Return False

                goprint.PrintEscPos(copie, True)

            End If

        End If


        ' This is the normal end, reached after sending or when neither printer option is
        ' configured.
        goprint = Nothing
        Return funzionato

        'GESTIONE ERRORE RITORNO FALSE
stampaerrore:
        ' The error target: the receipt object is released and False is returned to the caller.
        goprint = Nothing
        funzionato = False
        Return funzionato

    End Function


End Class
