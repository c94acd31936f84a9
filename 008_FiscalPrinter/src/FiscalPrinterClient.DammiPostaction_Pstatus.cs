/*
 * Turns a hexadecimal reply code from a fiscal printer into a message and a numeric follow-up
 * action, and also resets and reads a printer status record. DammiPostaction parses the code and
 * picks one of two code tables by Model. An unmatched code falls back to an unknown-code message,
 * and only then does the method write PostAction, PostActionError, MsgCodice and MsgDescrizione.
 * ClearPstatus fills a PrinterStatus through its out parameter with empty strings and false flags.
 * ReadPstatus reads one field of the Pstatus member at a time and hands it back as text, chosen by
 * an enum value.
 */
using System;
using System.IO.Ports;
using System.Timers;
using Microsoft.VisualBasic;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        /// <summary>
        /// Translates a reply code from the printer into a message and a follow-up action. The
        /// results go to PostAction, PostActionError, MsgCodice and MsgDescrizione. There are two
        /// code tables: one when Model is "AXONONE" and one for every other model. The same code
        /// can mean different things in the two tables. For example, 0x2C is an electronic journal
        /// error on AXONONE but "Carta finita" in the other table. Keep each table in step with its
        /// own model.
        /// </summary>
        private void DammiPostaction(string cNum)
        {
            // cNum is read as hexadecimal, so "1A" becomes 26 (printer busy) and "0" becomes 0
            // (success). A string that is not valid hex throws instead of reaching the
            // unknown-code fallback. An eight-digit value such as "FFFFFFFF" comes back as a
            // negative int, and no case matches it.
            long nCodice = Convert.ToInt32(cNum, 16);
            // Follow-up action code. In both tables 0 is used only for success and 1 only for
            // "busy, resend the command". Most rejected commands give 2, and hardware or journal
            // faults mostly give 9. AXONONE uses 4 for paper out and cover open. The other table
            // uses 4 and 3 as well.
            int iAzione = 0;
            // cDescrizione also serves as the "found" marker: the code after each switch treats an
            // empty message as an unmatched code. A new case that set an action but left the
            // message empty would have its action replaced by 2 and its text by the unknown-code
            // message.
            string cDescrizione = String.Empty;

            // The comparison ignores case because of ToUpper, so "AxonOne" also selects this
            // table. A null Model throws here.
            if (Model.ToUpper() == "AXONONE")
            {
                // The switch compares a long with int case labels, which are widened to long. So
                // the reply "31" (49) reaches case 0x31, "Carta finita", in this table, while the
                // same reply reaches "Fatal error" in the other table. Each case sets both outputs
                // before its break.
                switch (nCodice)
                {
                    // 000 is just zero. It is the only code that reports success.
                    case 000:

                        // All-zero hex text such as "0", "00" or "0000" parses to 0 and lands
                        // here. Leading zeros likewise make no difference for any other code:
                        // "001A" still parses to 26.
                        cDescrizione = "Comando Elaborato correttamente";
                        iAzione = 0;
                        break;
                    // Codes 0x01 to 0x05 reject the layout of the command's fields, and all of
                    // them give action 2. 0x04 and 0x05 share one message, so only MsgCodice ("4"
                    // or "5") tells them apart.
                    case 0x01:

                        cDescrizione = "Campi del comando insufficienti";
                        iAzione = 2;
                        break;
                    case 0x02:

                        cDescrizione = "Presente campo/i comando in eccesso";
                        iAzione = 2;
                        break;
                    case 0x03:

                        cDescrizione = "Un campo del comando e' troppo corto";
                        iAzione = 2;
                        break;
                    case 0x04:

                        cDescrizione = "Controllare i campi del comando";
                        iAzione = 2;
                        break;
                    case 0x05:

                        cDescrizione = "Controllare i campi del comando";
                        iAzione = 2;
                        break;
                    // An unsupported command gets action 2, the same as a malformed field. The
                    // action value alone therefore cannot separate the two cases; MsgCodice can.
                    case 0x06:

                        cDescrizione = "Comando non supportato";
                        iAzione = 2;
                        break;
                    case 0x07:

                        cDescrizione = "Il PLU non esiste";
                        iAzione = 2;
                        break;
                    case 0x08:

                        cDescrizione = "Il reparto non esiste";
                        iAzione = 2;
                        break;
                    // In this table 0x09 has a short VAT-rate message, and the longer text about
                    // matching VAT to department appears only at 0x17. The other table uses the
                    // longer text for both codes.
                    case 0x09:

                        cDescrizione = "Aliquota IVA errata";
                        iAzione = 2;
                        break;
                    case 0x0A:

                        cDescrizione = "Numero operatore inesistente";
                        iAzione = 2;
                        break;
                    case 0x0B:

                        cDescrizione = "Password operatore errata";
                        iAzione = 2;
                        break;
                    case 0x0C:

                        cDescrizione = "Pagamento inesistente";
                        iAzione = 2;
                        break;
                    // 0x0D to 0x0F, like several later codes, carry English text while most others
                    // are Italian. The string reaches PostActionError and MsgDescrizione
                    // unchanged, including the typographic apostrophe in doesn’t.
                    case 0x0D:

                        cDescrizione = "The requested Fiscal record doesn’t exist";
                        iAzione = 2;
                        break;
                    case 0x0E:

                        cDescrizione = "The requested Fiscal record type doesn’t exist";
                        iAzione = 2;
                        break;
                    case 0x0F:

                        cDescrizione = "Printing type error";
                        iAzione = 2;
                        break;
                    // The message tells the operator to run a Z1 reset, yet the action is the
                    // ordinary 2. Nothing in this method acts on the instruction; it reaches
                    // callers only as text.
                    case 0x10:

                        cDescrizione = "Giornata aperta, effettuare azzeramento Z1";
                        iAzione = 2;
                        break;
                    case 0x11:

                        cDescrizione = "Disconnect Jumpers first";
                        iAzione = 2;
                        break;
                    // A wrong date and time here gives action 2. 0x3D, also a date-time error,
                    // gives action 9, so the two codes are handled at different severity.
                    case 0x12:

                        cDescrizione = "Data-Ora errata";
                        iAzione = 2;
                        break;
                    case 0x13:

                        cDescrizione = "CAN NOT PERFORM SALES";
                        iAzione = 2;
                        break;
                    // 0x14, 0x68 and 0x73 all report an open receipt with action 2. 0x68 and 0x73
                    // even share the exact same text.
                    case 0x14:

                        cDescrizione = "Scontrino fiscale aperto";
                        iAzione = 2;
                        break;
                    case 0x15:

                        cDescrizione = "Pagamento non valido";
                        iAzione = 2;
                        break;
                    case 0x16:

                        cDescrizione = "Entrate - Prelievi in corso";
                        iAzione = 2;
                        break;
                    case 0x17:

                        cDescrizione = "Aliquota IVA errata, controllare corrispondenza IVA-Reparto";
                        iAzione = 2;
                        break;
                    case 0x18:

                        cDescrizione = "Errore prezzo";
                        iAzione = 2;
                        break;
                    case 0x19:

                        cDescrizione = "Protocollo ONLINE attivo";
                        iAzione = 2;
                        break;
                    case 0x1A:

                        cDescrizione = "Stampante Busy, reinviare il comando";
                        // This is the only AXONONE code with action 1, meaning the same command
                        // can be sent again.
                        iAzione = 1;
                        break;
                    case 0x1B:

                        cDescrizione = "Operazione di vendita non valida";
                        iAzione = 2;
                        break;
                    case 0x1C:

                        cDescrizione = "Sconto - Aumento non valido";
                        iAzione = 2;
                        break;
                    case 0x1D:

                        cDescrizione = "Raggiunto limite massimo Intestazioni scontrino";
                        // A full header table gives action 9 here, not 2.
                        iAzione = 9;
                        break;
                    case 0x1E:

                        cDescrizione = "A user’s report is open";
                        iAzione = 2;
                        break;
                    // 0x1E and 0x1F produce an identical message and action. Only MsgCodice
                    // differs, "30" against "31".
                    case 0x1F:

                        cDescrizione = "A user’s report is open";
                        iAzione = 2;
                        break;
                    case 0x20:

                        cDescrizione = "The Fiscal Memory has no transactions";
                        iAzione = 2;
                        break;
                    case 0x21:

                        cDescrizione = "Numero Sconto - Aumento non valido";
                        iAzione = 2;
                        break;
                    case 0x22:

                        cDescrizione = "Raggiunto limite massimo PLU registrabili";
                        iAzione = 2;
                        break;
                    case 0x23:

                        cDescrizione = "Errore nell'invio dei dati BMP";
                        iAzione = 2;
                        break;
                    case 0x24:

                        cDescrizione = "The BMP index number doesn’t exist";
                        iAzione = 2;
                        break;
                    case 0x25:

                        cDescrizione = "Numero categoria inesistente";
                        iAzione = 2;
                        break;
                    case 0x26:

                        cDescrizione = "Printer ID index error";
                        iAzione = 2;
                        break;
                    case 0x27:

                        cDescrizione = "Error printing type";
                        iAzione = 2;
                        break;
                    case 0x28:

                        cDescrizione = "Unit ID index error";
                        iAzione = 2;
                        break;
                    case 0x29:

                        cDescrizione = "Impossibile effettuare ulteriori vendite";
                        iAzione = 2;
                        break;
                    // From 0x2A through 0x30 every code gives action 9, covering keyboard,
                    // VAT-table limit, electronic journal and Compact Flash faults. A full VAT
                    // table is 9 here, but a full PLU table at 0x22 is 2.
                    case 0x2A:

                        cDescrizione = "Errore tastiera - Tastiera scollegata";
                        iAzione = 9;
                        break;
                    case 0x2B:

                        cDescrizione = "Raggiunto limite massimo aliquote IVA programmabili";
                        iAzione = 9;
                        break;
                    case 0x2C:

                        cDescrizione = "Errore Giornale elettronico";
                        iAzione = 9;
                        break;
                    case 0x2D:

                        cDescrizione = "giornale elettronico scollegato";
                        iAzione = 9;
                        break;
                    case 0x2E:

                        cDescrizione = "Giornale elettronico non formattato";
                        iAzione = 9;
                        break;
                    case 0x2F:

                        cDescrizione = "Compact Flash Serial Number mismatch error";
                        iAzione = 9;
                        break;
                    case 0x30:

                        cDescrizione = "Compact Flash Index Number mismatch error";
                        iAzione = 9;
                        break;
                    case 0x31:

                        cDescrizione = "Carta finita";
                        // Paper out and an open roll cover share action 4, so the caller can tell
                        // them apart from command errors.
                        iAzione = 4;
                        break;
                    case 0x32:

                        cDescrizione = "Portello rotolo aperto";
                        iAzione = 4;
                        break;
                    // A printer timeout gives action 2, the same as a rejected command. A
                    // disconnected printer at 0x34 gives 9.
                    case 0x33:

                        cDescrizione = "There is a printer’s timeout";
                        iAzione = 2;
                        break;
                    case 0x34:

                        cDescrizione = "Stampante scollegata";
                        iAzione = 9;
                        break;
                    case 0x35:

                        cDescrizione = "Errore taglierina";
                        iAzione = 9;
                        break;
                    case 0x36:

                        cDescrizione = "Memoria fiscale scollegata";
                        iAzione = 9;
                        break;
                    case 0x37:

                        cDescrizione = "Fatal error";
                        iAzione = 9;
                        break;
                    // 0x38 asks for the key to be turned and gives action 2. It breaks the run of
                    // 9s that goes from 0x34 to 0x3D.
                    case 0x38:

                        cDescrizione = "Posizionare la chiave in EMISSIONE RICEVUTA";
                        iAzione = 2;
                        break;
                    case 0x39:

                        cDescrizione = "Problema batteria tampone";
                        iAzione = 9;
                        break;
                    case 0x3A:
                        cDescrizione = "Jumpers ancora inseriti. Rimuovere jumpers";
                        iAzione = 9;
                        break;
                    // 0x3B repeats the journal-error text of 0x2C, except for a lower-case g. Code
                    // that compares message strings must ignore case or rely on MsgCodice.
                    case 0x3B:

                        cDescrizione = "Errore giornale elettronico";
                        iAzione = 9;
                        break;
                    case 0x3C:

                        cDescrizione = "Giornale elettronico pieno";
                        iAzione = 9;
                        break;
                    // 0x3C is 60. The other table lists the same number as decimal 60, with the
                    // same full-journal message and action 9.
                    case 0x3D:

                        cDescrizione = "Data - ora errate";
                        iAzione = 9;
                        break;
                    // From 0x3E to 0x46 every code returns to action 2, covering barcode, bonus
                    // and client-database problems.
                    case 0x3E:

                        cDescrizione = "Barcode errato";
                        iAzione = 2;
                        break;
                    case 0x3F:

                        cDescrizione = "Bonus index error (>20)";
                        iAzione = 2;
                        break;
                    case 0x40:

                        cDescrizione = "Client can not have credit and balance amount";
                        iAzione = 2;
                        break;
                    case 0x41:

                        cDescrizione = "Invalid add/delete parameter";
                        iAzione = 2;
                        break;
                    case 0x42:

                        cDescrizione = "Cliente non trovato";
                        iAzione = 2;
                        break;
                    case 0x43:

                        cDescrizione = "Database clienti pieno";
                        iAzione = 2;
                        break;
                    case 0x44:

                        cDescrizione = "Errore database clienti";
                        iAzione = 2;
                        break;
                    case 0x45:

                        cDescrizione = "Cliente rimosso";
                        iAzione = 2;
                        break;
                    case 0x46:

                        cDescrizione = "Tastiera errata";
                        iAzione = 2;
                        break;
                    // Overheating is the last code before the gap and gives action 9. The other
                    // table reports overheating at 0x2F.
                    case 0x47:

                        cDescrizione = "Stampante surriscaldata";
                        iAzione = 9;
                        break;
                    // The AXONONE table jumps from 0x47 to 0x50, and then from 0x50 to 0x64. Codes
                    // in those gaps fall to the unknown-code fallback.
                    case 0x50:

                        cDescrizione = "Parola (TOTALE) non ammessa";
                        iAzione = 2;
                        break;
                    // From 0x64 to 0x80 the labels are contiguous and every code gives action 2.
                    // They reject sale, payment, discount or cash operations.
                    case 0x64:

                        cDescrizione = "Quantità superiore al consentito";
                        iAzione = 2;
                        break;
                    case 0x65:

                        cDescrizione = "Importo superiore al consentito";
                        iAzione = 2;
                        break;
                    case 0x66:

                        cDescrizione = "PLU inesistente";
                        iAzione = 2;
                        break;
                    case 0x67:

                        cDescrizione = "Reparto inesistente";
                        iAzione = 2;
                        break;
                    case 0x68:

                        cDescrizione = "Scontrino aperto";
                        iAzione = 2;
                        break;
                    case 0x69:

                        cDescrizione = "Entrata di cassa in corso";
                        iAzione = 2;
                        break;
                    case 0x6A:

                        cDescrizione = "Prelievo di cassa in corso";
                        iAzione = 2;
                        break;
                    case 0x6B:

                        cDescrizione = "Importo IVA negativo";
                        iAzione = 2;
                        break;
                    case 0x6C:

                        cDescrizione = "Nessuno scontrino aperto";
                        iAzione = 2;
                        break;
                    case 0x6D:

                        cDescrizione = "No transactions in the receipt .";
                        iAzione = 2;
                        break;
                    case 0x6E:

                        cDescrizione = "Action is not allowed";
                        iAzione = 2;
                        break;
                    case 0x6F:

                        cDescrizione = "The total payment amount must be inserted first";
                        iAzione = 2;
                        break;
                    case 0x70:

                        cDescrizione = "Totale negativo non permesso";
                        iAzione = 2;
                        break;
                    case 0x71:

                        cDescrizione = "Richiesto SUBTOTALE prima";
                        iAzione = 2;
                        break;
                    case 0x72:

                        cDescrizione = "Modifica non consentita";
                        iAzione = 2;
                        break;
                    case 0x73:

                        cDescrizione = "Scontrino aperto";
                        iAzione = 2;
                        break;
                    case 0x74:

                        cDescrizione = "There is an open CASH IN/OUT.";
                        iAzione = 2;
                        break;
                    case 0x75:

                        cDescrizione = "There is not an open CASH IN.";
                        iAzione = 2;
                        break;
                    case 0x76:

                        cDescrizione = "There is not an open CASH OUT.";
                        iAzione = 2;
                        break;
                    case 0x77:

                        cDescrizione = "Codice pagamento errato";
                        iAzione = 2;
                        break;
                    case 0x78:

                        cDescrizione = "Codice reparto errato";
                        iAzione = 2;
                        break;
                    case 0x79:

                        cDescrizione = "Ticket’s decimal quantity is not allowed.";
                        iAzione = 2;
                        break;
                    case 0x7A:

                        cDescrizione = "Sconto - aumento a zero non consentito";
                        iAzione = 2;
                        break;
                    case 0x7B:

                        cDescrizione = "Raggiunto limite sconto - aumento";
                        iAzione = 2;
                        break;
                    case 0x7C:

                        cDescrizione = "Vendita con importo zero non permessa";
                        iAzione = 2;
                        break;
                    case 0x7D:

                        cDescrizione = "Reparto - PLU non attivi";
                        iAzione = 2;
                        break;
                    case 0x7E:

                        cDescrizione = "Raggiunto l'importo massimo per totale scontrino";
                        iAzione = 2;
                        break;
                    case 0x7F:

                        cDescrizione = "Raggiunto l'importo massimo";
                        iAzione = 2;
                        break;
                    // 0x80 (128) is the highest code in this table. Anything larger takes the
                    // fallback, including a two-byte value such as "100" hex (256).
                    case 0x80:

                        cDescrizione = "Coupon discount in subtotal is not allowed.";
                        iAzione = 2;
                        break;
                    // Blanking the message here lets the check below catch every code without a
                    // case.
                    default:

                        cDescrizione = "";
                        break;
                }
                // Any code not listed becomes "Codice non riconosciuto" with action 2, so an
                // unknown code is treated like a rejected command and not like a fatal fault.
                if (cDescrizione.Length == 0)
                {
                    cDescrizione = "Codice non riconosciuto";
                    // Setting 2 here also replaces the 0 that iAzione got at the start, so an
                    // unmatched code never reaches PostAction as success.
                    iAzione = 2;
                }

            }
            else
            {
                // This table is used for every model other than AXONONE, including an empty model
                // name.
                switch (nCodice)
                {
                    case 000:

                        cDescrizione = "Comando Elaborato correttamente";
                        iAzione = 0;
                        break;
                    case 0x01:

                        cDescrizione = "Campi del comando insufficienti";
                        iAzione = 2;
                        break;
                    // Here 0x02 also covers a field that is too long, which the AXONONE text does
                    // not mention. The action stays 2.
                    case 0x02:

                        cDescrizione = "Presente campo/i comando in eccesso o troppo lungo";
                        iAzione = 2;
                        break;
                    case 0x03:

                        cDescrizione = "Un campo del comando e' troppo corto";
                        iAzione = 2;
                        break;
                    case 0x04:

                        cDescrizione = "Controllare i campi del comando";
                        iAzione = 2;
                        break;
                    case 0x05:

                        cDescrizione = "Controllare i campi del comando";
                        iAzione = 2;
                        break;
                    case 0x06:

                        cDescrizione = "Comando non supportato";
                        iAzione = 2;
                        break;
                    case 0x07:

                        cDescrizione = "Il PLU non esiste";
                        iAzione = 2;
                        break;
                    case 0x08:

                        cDescrizione = "Il reparto non esiste";
                        iAzione = 2;
                        break;
                    case 0x09:

                        cDescrizione = "Aliquota IVA errata, controllare corrispondenza IVA-Reparto";
                        iAzione = 2;
                        break;
                    case 0x0A:

                        cDescrizione = "Numero operatore inesistente";
                        iAzione = 2;
                        break;
                    case 0x0B:

                        cDescrizione = "Password operatore errata";
                        iAzione = 2;
                        break;
                    case 0x0C:

                        cDescrizione = "Pagamento inesistente";
                        iAzione = 2;
                        break;
                    case 0x0D:

                        cDescrizione = "The requested Fiscal record doesn’t exist";
                        iAzione = 2;
                        break;
                    case 0x0E:

                        cDescrizione = "The requested Fiscal record type doesn’t exist";
                        iAzione = 2;
                        break;
                    case 0x0F:

                        cDescrizione = "Printing type error";
                        iAzione = 2;
                        break;
                    case 0x10:

                        cDescrizione = "Giornata aperta, effettuare azzeramento Z1";
                        iAzione = 2;
                        break;
                    case 0x11:

                        cDescrizione = "Disconnect Jumpers first";
                        iAzione = 2;
                        break;
                    case 0x12:

                        cDescrizione = "Data-Ora errata";
                        iAzione = 2;
                        break;
                    case 0x13:

                        cDescrizione = "CAN NOT PERFORM SALES";
                        iAzione = 2;
                        break;
                    // In this table the 0x14 text adds an instruction to close the receipt. The
                    // action is still 2.
                    case 0x14:

                        cDescrizione = "Scontrino fiscale aperto, chiudere scontrino.";
                        iAzione = 2;
                        break;
                    case 0x15:

                        cDescrizione = "Pagamento non valido";
                        iAzione = 2;
                        break;
                    case 0x16:

                        cDescrizione = "Entrate - Prelievi in corso";
                        iAzione = 2;
                        break;
                    case 0x17:

                        cDescrizione = "Aliquota IVA errata, controllare corrispondenza IVA-Reparto";
                        iAzione = 2;
                        break;
                    case 0x18:

                        cDescrizione = "Errore prezzo";
                        iAzione = 2;
                        break;
                    case 0x19:

                        cDescrizione = "Protocollo ONLINE attivo";
                        iAzione = 2;
                        break;
                    case 0x1A:

                        cDescrizione = "Stampante Busy, reinviare il comando";
                        // As in the AXONONE table, 1 is reserved for busy.
                        iAzione = 1;
                        break;
                    case 0x1B:

                        cDescrizione = "Operazione di vendita non valida";
                        iAzione = 2;
                        break;
                    case 0x1C:

                        cDescrizione = "Sconto - Aumento non valido";
                        iAzione = 2;
                        break;
                    case 0x1D:

                        cDescrizione = "Raggiunto limite massimo Programmazione Intestazioni scontrino";
                        iAzione = 9;
                        break;
                    // Both tables give 0x1E and 0x1F the same meaning. This one phrases it in
                    // Italian, while AXONONE uses English.
                    case 0x1E:

                        cDescrizione = "Un report utente e' aperto";
                        iAzione = 2;
                        break;
                    case 0x1F:

                        cDescrizione = "Un report utente e' aperto";
                        iAzione = 2;
                        break;
                    case 0x20:

                        cDescrizione = "The Fiscal Memory has no transactions";
                        iAzione = 2;
                        break;
                    case 0x21:

                        cDescrizione = "Numero Sconto-Aumento non valido";
                        iAzione = 2;
                        break;
                    case 0x22:

                        cDescrizione = "Raggiunto limite massimo PLU registrabili";
                        iAzione = 2;
                        break;
                    case 0x23:

                        cDescrizione = "Errore nell'invio dei dati BMP";
                        iAzione = 2;
                        break;
                    case 0x24:

                        cDescrizione = "The BMP index number doesn’t exist";
                        iAzione = 2;
                        break;
                    case 0x25:

                        cDescrizione = "Numero categoria inesistente";
                        iAzione = 2;
                        break;
                    case 0x26:

                        cDescrizione = "Printer ID index error";
                        iAzione = 2;
                        break;
                    case 0x27:

                        cDescrizione = "Error printing type";
                        iAzione = 2;
                        break;
                    case 0x28:

                        cDescrizione = "Unit ID index error";
                        iAzione = 2;
                        break;
                    case 0x29:

                        cDescrizione = "Impossibile effettuare ulteriori vendite";
                        iAzione = 2;
                        break;
                    // From 0x00 to 0x2A both tables give the same action for each code and differ
                    // at most in wording.
                    case 0x2A:

                        cDescrizione = "Errore tastiera - Tastiera scollegata";
                        iAzione = 9;
                        break;
                    // From 0x2B the two tables diverge. Here 0x2B is a backup battery problem,
                    // while in AXONONE it is a full VAT-rate table; both give action 9. This table
                    // reports the VAT-table limit at 0x34.
                    case 0x2B:

                        cDescrizione = "Problema batteria tampone";
                        iAzione = 9;
                        break;
                    case 0x2C:

                        // Paper out is 0x2C in this table, while AXONONE reports it as 0x31.
                        cDescrizione = "Carta finita";
                        iAzione = 4;
                        break;
                    // Cutter error is 0x2D here and 0x35 in AXONONE. In this table 0x35 is "No
                    // More Lines", with action 2.
                    case 0x2D:

                        cDescrizione = "Errore taglierina";
                        iAzione = 9;
                        break;
                    // Printer disconnected is 0x2E here and 0x34 in AXONONE.
                    case 0x2E:

                        cDescrizione = "Stampante scollegata";
                        iAzione = 9;
                        break;
                    case 0x2F:

                        cDescrizione = "Stampante surriscaldata";
                        iAzione = 9;
                        break;
                    case 0x30:

                        cDescrizione = "Memoria fiscale scollegata";
                        iAzione = 9;
                        break;
                    // 0x31 is "Fatal error" with action 9 in this table, but paper out with action
                    // 4 in AXONONE. A Model value that selects the wrong table therefore reports a
                    // paper stop as a fatal fault.
                    case 0x31:

                        cDescrizione = "Fatal error";
                        iAzione = 9;
                        break;
                    // 50 is the same value as 0x32, so the table runs on without a gap. The
                    // decimal labels further down (58, 59, 60, 70, 80, 90, 100, 110, 120) are
                    // likewise 0x3A, 0x3B, 0x3C, 0x46, 0x50, 0x5A, 0x64, 0x6E and 0x78. Keep this
                    // in mind when adding a case, or you may create a duplicate label, which does
                    // not compile.
                    case 50:

                        cDescrizione = "Jumpers ancora inseriti. Rimuovere jumpers";
                        iAzione = 9;
                        break;
                    // The roll cover is 0x33 here and 0x32 in AXONONE. Below 0x5B, this code and
                    // 0x2C are the only ones in this table that use action 4.
                    case 0x33:

                        cDescrizione = "Portello rotolo aperto";
                        iAzione = 4;
                        break;
                    case 0x34:

                        cDescrizione = "Raggiunto limite massimo aliquote IVA programmabili";
                        iAzione = 9;
                        break;
                    case 0x35:

                        cDescrizione = "No More Lines";
                        iAzione = 2;
                        break;
                    case 0x36:

                        cDescrizione = "Into menu - premere CL su tastiera";
                        iAzione = 2;
                        break;
                    case 0x37:

                        cDescrizione = "No Ticket Discount";
                        iAzione = 2;
                        break;
                    case 0x38:

                        cDescrizione = "Not Supported";
                        iAzione = 2;
                        break;
                    case 0x39:

                        cDescrizione = "Access not allowed for current clerk";
                        iAzione = 2;
                        break;
                    case 58:

                        cDescrizione = "Wrong Baud Rate";
                        iAzione = 2;
                        break;
                    case 59:

                        cDescrizione = "PLU Inattivo";
                        iAzione = 2;
                        break;
                    case 60:

                        cDescrizione = "Giornale elettronico pieno";
                        iAzione = 9;
                        break;
                    case 0x3D:

                        cDescrizione = "Valore troppo grande";
                        iAzione = 2;
                        break;
                    case 0x3E:

                        cDescrizione = "Invalid add/delete parameter";
                        iAzione = 2;
                        break;
                    case 0x3F:

                        cDescrizione = "Dipartimento Inattivo";
                        iAzione = 2;
                        break;
                    case 0x40:

                        cDescrizione = "Cannot open Drawer.";
                        iAzione = 2;
                        break;
                    case 0x41:

                        cDescrizione = "There is not an open receipt.";
                        iAzione = 2;
                        break;
                    case 0x42:

                        cDescrizione = "Error in SD reports.";
                        iAzione = 2;
                        break;
                    case 0x43:

                        cDescrizione = "Discount/Markup limit is exceeded.";
                        iAzione = 2;
                        break;
                    case 0x44:

                        cDescrizione = "Zero Discount/Markup.";
                        iAzione = 2;
                        break;
                    case 0x45:

                        cDescrizione = "Description is blank.";
                        iAzione = 2;
                        break;
                    case 70:

                        cDescrizione = "Wrong Key code.";
                        iAzione = 2;
                        break;
                    case 0x47:

                        cDescrizione = "Client index error";
                        iAzione = 2;
                        break;
                    case 0x48:

                        cDescrizione = "Wrong Client code.";
                        iAzione = 2;
                        break;
                    case 0x49:

                        cDescrizione = "Out of limits bonus.";
                        iAzione = 2;
                        break;
                    case 0x4A:

                        cDescrizione = "Wrong Promotion link index.";
                        iAzione = 2;
                        break;
                    // 0x4B carries the word-not-allowed message that AXONONE sends as 0x50. In
                    // this table 0x50 is written as decimal 80 and has a different message.
                    case 0x4B:

                        cDescrizione = "WORD NOT ALLOWED (TOTALE)";
                        iAzione = 2;
                        break;
                    case 0x4C:

                        cDescrizione = "Error in barcode data.";
                        iAzione = 2;
                        break;
                    case 0x4D:

                        cDescrizione = "Change is not allowed for this Payment type.";
                        iAzione = 2;
                        break;
                    case 0x4E:

                        cDescrizione = "Must insert the payment amount.";
                        iAzione = 2;
                        break;
                    case 0x4F:

                        cDescrizione = "Same Header lines.";
                        iAzione = 2;
                        break;
                    case 80:

                        cDescrizione = "In Error Message.";
                        iAzione = 2;
                        break;
                    case 0x51:

                        cDescrizione = "Not found SD data.";
                        iAzione = 2;
                        break;
                    case 0x52:

                        cDescrizione = "There is no more data to read from SD.";
                        iAzione = 2;
                        break;
                    case 0x53:

                        cDescrizione = "Set the limit to read SD data.";
                        iAzione = 2;
                        break;
                    case 0x54:

                        cDescrizione = "Negative Receipt total.";
                        iAzione = 2;
                        break;
                    case 0x55:

                        cDescrizione = "Receipt sales amount exceeded.";
                        iAzione = 2;
                        break;
                    case 0x56:

                        cDescrizione = "Daily sales amount exceeded.";
                        iAzione = 2;
                        break;
                    // 0x57 through 0x5A (the last written as decimal 90) are SD and fiscal
                    // communication faults, all with action 9.
                    case 0x57:

                        cDescrizione = "The SD is full.";
                        iAzione = 9;
                        break;
                    case 0x58:

                        cDescrizione = "The SD is old.";
                        iAzione = 9;
                        break;
                    case 0x59:

                        cDescrizione = "Out of SD limit.";
                        iAzione = 9;
                        break;
                    case 90:

                        cDescrizione = "Fiscal COmm. problem";
                        iAzione = 9;
                        break;
                    // From 0x5B to 0x65 every code gives action 4, except 0x60, which gives 3.
                    // Here action 4 covers tasks already running, a receipt opened from the
                    // keyboard, a zero receipt total, and display, journal or battery faults, not
                    // only paper and cover as in AXONONE.
                    case 0x5B:

                        cDescrizione = "Cannot send email at the moment";
                        iAzione = 4;
                        break;
                    case 0x5C:

                        cDescrizione = "Already running an EJ report";
                        iAzione = 4;
                        break;
                    case 0x5D:

                        cDescrizione = "already running a Fiscal memory report";
                        iAzione = 4;
                        break;
                    case 0x5E:

                        cDescrizione = "Scontrino aperto da tastiera";
                        iAzione = 4;
                        break;
                    case 0x5F:

                        cDescrizione = "In trasferimento Elctronick Journa";
                        iAzione = 4;
                        break;
                    case 0x60:

                        cDescrizione = "Non è possibile trasferire pagamento";
                        // This is the only code in either table with action 3.
                        iAzione = 3;
                        break;
                    case 0x61:

                        cDescrizione = "Display Disconnesso";
                        iAzione = 4;
                        break;
                    case 0x62:

                        cDescrizione = "Disconnessione DGFE";
                        iAzione = 4;
                        break;
                    case 0x63:

                        cDescrizione = "Errore Batteria";
                        iAzione = 4;
                        break;
                    case 100:

                        cDescrizione = "Totale scontrino a zero";
                        iAzione = 4;
                        break;
                    case 0x65:

                        cDescrizione = "In esecuzione comando FTP";
                        iAzione = 4;
                        break;
                    // Action returns to 2 from 0x66 through 0x6D, for client, credit, void and
                    // return problems.
                    case 0x66:

                        cDescrizione = "Tipo di pagamento del credito";
                        iAzione = 2;
                        break;
                    case 0x67:

                        cDescrizione = "Errore Numero di Indice del Bonus";
                        iAzione = 2;
                        break;
                    case 0x68:

                        cDescrizione = "Nessun altro Cliente";
                        iAzione = 2;
                        break;
                    case 0x69:

                        cDescrizione = "Cliente in black list";
                        iAzione = 2;
                        break;
                    case 0x6A:

                        cDescrizione = "Selezionare prima il Cliente";
                        iAzione = 2;
                        break;
                    case 0x6B:

                        cDescrizione = "Credito non consentito per il Cliente selezionato";
                        iAzione = 2;
                        break;
                    case 0x6C:

                        cDescrizione = "Impossibile aprire Annullamento";
                        iAzione = 2;
                        break;
                    case 0x6D:

                        cDescrizione = "Impossibile aprire Reso Merce";
                        iAzione = 2;
                        break;
                    // Decimal 110 is 0x6E. This code and 0x6F report activation or certificate
                    // states, both with action 9.
                    case 110:

                        cDescrizione = "ECR NON ATTIVATA";
                        iAzione = 9;
                        break;
                    case 0x6F:

                        cDescrizione = "CERTIFICATO DISPOSITIVO scaduto";
                        iAzione = 9;
                        break;
                    // The table jumps from 0x6F to 0x73, skips 0x77, and goes from 0x78 to 0x7A.
                    // Those codes get the unknown-code fallback.
                    case 0x73:

                        // 0x73, 0x76 and 0x78 (decimal 120) block operations outright and give
                        // action 9. 0x74 and 0x75, between them, give 2.
                        cDescrizione = "Vendita non permessa, RT stato = Ceduto";
                        iAzione = 9;
                        break;
                    case 0x74:

                        cDescrizione = "Reso Merce/Annullo non possibile per il check nel DFGE";
                        iAzione = 2;
                        break;
                    case 0x75:

                        cDescrizione = "Data inserita precedente alla data di attivazione RT";
                        iAzione = 2;
                        break;
                    case 0x76:

                        cDescrizione = "Operazione non possibile. NON CENSITO o NON ATTIVATO";
                        iAzione = 9;
                        break;
                    case 120:

                        cDescrizione = "Risposta stato RT PERIODO  INATTIVO";
                        iAzione = 9;
                        break;
                    // 0x7A to 0x80 mostly concern returns and voids checked against the journal,
                    // and all of them give action 2.
                    case 0x7A:

                        cDescrizione = "Reso Merce - Matricola non valida";
                        iAzione = 2;
                        break;
                    case 0x7B:

                        cDescrizione = "Scontrino già in Reso Merce o già Annullato";
                        iAzione = 2;
                        break;
                    case 0x7C:

                        cDescrizione = "Scontrino non presente nel Giornale Elettronico";
                        iAzione = 2;
                        break;
                    case 0x7D:

                        cDescrizione = "Il totale Reso Merce supera il max consentito";
                        iAzione = 2;
                        break;
                    case 0x7E:

                        cDescrizione = "Reso Merce/Annullamento importo errato";
                        iAzione = 2;
                        break;
                    case 0x7F:

                        cDescrizione = "File Indice del DFGE inaccessibile per procedere a Reso Merce/Annullo";
                        iAzione = 2;
                        break;
                    // As in AXONONE, 0x80 is the highest listed code, so any value above 128 takes
                    // the fallback below.
                    case 0x80:

                        cDescrizione = "Data non valida per scontrino richiesto (numero Z o numero scontrino o data)";
                        iAzione = 2;
                        break;
                    default:

                        cDescrizione = "";
                        break;
                }
                // This is the same fallback as the AXONONE branch: an unlisted code gives "Codice
                // non riconosciuto" with action 2.
                if (cDescrizione.Length == 0)
                {
                    cDescrizione = "Codice non riconosciuto";
                    iAzione = 2;
                }

            }

            // These are written only after a table has filled both cDescrizione and iAzione, so a caller always
            // sees a matching message and action.
            PostAction = iAzione;
            // If parsing or the Model check threw earlier, none of the four members is touched,
            // and the previous call's results remain. Otherwise each call overwrites all four, so
            // callers must read them before the next call.
            PostActionError = cDescrizione;
            // MsgCodice holds the decimal value, not the hex text received. For example, "1A" is
            // stored as "26".
            MsgCodice = nCodice.ToString().Trim();
            // The description and PostActionError always hold the same text.
            MsgDescrizione = cDescrizione;
        }

        /// <summary>
        /// Resets every field of a status value to empty or false, and always returns true.
        /// PrinterStatus is a value type here: its fields are assigned through the out parameter
        /// before any full assignment. The compiler needs every field, including those of reply,
        /// Device and Fiscal, to be assigned before return. A field added to any of these must be
        /// cleared here too, or the code will not compile.
        /// </summary>
        private bool ClearPstatus(out PrinterStatus PS)
        {

            // The four top-level strings start empty rather than null. After a reset, ReadPstatus
            // therefore returns "" for them.
            PS.ACK = string.Empty;
            PS.CmdSent = string.Empty;
            PS.FullString = string.Empty;
            PS.LastReply = string.Empty;

            // The reply sub-record is cleared separately. DammiPostaction writes PostAction and
            // the Msg members, not these fields, so clearing them leaves those members as they
            // were.
            PS.reply.ErrorNumber = string.Empty;
            PS.reply.ErrorDescription = string.Empty;
            PS.reply.ErrorPostAction = string.Empty;

            // The device group has one text field, StatusCode, and nine flags. After this reset
            // ReadPstatus reports each flag as "False".
            PS.Device.StatusCode = string.Empty;
            PS.Device.Fconn = false;
            PS.Device.Pconn = false;
            PS.Device.TMout = false;
            PS.Device.PPEnd = false;
            PS.Device.Fatal = false;
            PS.Device.Busy = false;
            PS.Device.Cutter = false;
            PS.Device.BatWarn = false;
            // Device.FFull and Fiscal.FFull are two distinct fields with the same name, and each
            // must be cleared in its own group.
            PS.Device.FFull = false;

            // The fiscal group also has one text field, FiscalCode, and nine flags, all cleared
            // the same way.
            PS.Fiscal.FiscalCode = string.Empty;
            PS.Fiscal.CIN = false;
            PS.Fiscal.COut = false;
            PS.Fiscal.DayOpen = false;
            PS.Fiscal.Euro = false;
            PS.Fiscal.FFull = false;
            PS.Fiscal.TROpen = false;
            PS.Fiscal.PayM = false;
            PS.Fiscal.EJopen = false;
            PS.Fiscal.DRopen = false;

            return true;
        }

        /// <summary>
        /// Returns one stored status field as a string. Boolean flags come back as "True" or
        /// "False" from Convert.ToString. Text fields are returned as stored. An enum value without
        /// a case gives "N/A".
        /// </summary>
        public String ReadPstatus(PSAttributeEnum Attrib)
        {
            // Every listed case and the default assign cValore, so this empty start value is never
            // returned as such. An empty result comes only from a text field that is empty, for
            // example after ClearPstatus.
            string cValore = string.Empty;

            // Each case reads this.Pstatus at the moment of the call, so the result reflects
            // whatever was last stored there. This method never changes it.
            switch (Attrib)
            {
                case PSAttributeEnum.Ps_Ack:
                    cValore = this.Pstatus.ACK;
                    break;
                case PSAttributeEnum.PS_CmdSent:
                    cValore = this.Pstatus.CmdSent;
                    break;
                case PSAttributeEnum.PS_LastReply:
                    cValore = this.Pstatus.LastReply;
                    break;
                // PS_FullReply returns the field named FullString; no field called FullReply is
                // read here.
                case PSAttributeEnum.PS_FullReply:
                    cValore = this.Pstatus.FullString;
                    break;
                case PSAttributeEnum.PS_Reply_ErrorDescription:
                    cValore = this.Pstatus.reply.ErrorDescription;
                    break;
                case PSAttributeEnum.PS_Reply_ErrorNumber:
                    cValore = this.Pstatus.reply.ErrorNumber;
                    break;
                case PSAttributeEnum.PS_Reply_ErrorPostAction:
                    cValore = this.Pstatus.reply.ErrorPostAction;
                    break;
                // Boolean strings from Convert.ToString do not depend on the current culture, so
                // callers can compare the result with "True" directly.
                case PSAttributeEnum.PS_Device_Busy:
                    cValore = Convert.ToString(this.Pstatus.Device.Busy);
                    break;
                case PSAttributeEnum.PS_Device_Fatal:
                    cValore = Convert.ToString(this.Pstatus.Device.Fatal);
                    break;
                case PSAttributeEnum.PS_Device_Fconn:
                    cValore = Convert.ToString(this.Pstatus.Device.Fconn);
                    break;
                case PSAttributeEnum.PS_Device_Pconn:
                    cValore = Convert.ToString(this.Pstatus.Device.Pconn);
                    break;
                case PSAttributeEnum.PS_Device_PPEnd:
                    cValore = Convert.ToString(this.Pstatus.Device.PPEnd);
                    break;
                // StatusCode is the one device value returned as stored text rather than converted
                // from a flag.
                case PSAttributeEnum.PS_Device_StatusCode:
                    cValore = this.Pstatus.Device.StatusCode;
                    break;
                case PSAttributeEnum.PS_Device_TMout:
                    cValore = Convert.ToString(this.Pstatus.Device.TMout);
                    break;
                case PSAttributeEnum.PS_Device_BatWarn:
                    cValore = Convert.ToString(this.Pstatus.Device.BatWarn);
                    break;
                // PS_Device_FFull reads the device flag, and PS_Fiscal_FFull further down reads
                // the separate fiscal flag.
                case PSAttributeEnum.PS_Device_FFull:
                    cValore = Convert.ToString(this.Pstatus.Device.FFull);
                    break;
                case PSAttributeEnum.PS_Device_Cutter:
                    cValore = Convert.ToString(this.Pstatus.Device.Cutter);
                    break;
                case PSAttributeEnum.PS_Fiscal_CIN:
                    cValore = Convert.ToString(this.Pstatus.Fiscal.CIN);
                    break;
                case PSAttributeEnum.PS_Fiscal_COut:
                    cValore = Convert.ToString(this.Pstatus.Fiscal.COut);
                    break;
                case PSAttributeEnum.PS_Fiscal_DayOpen:
                    cValore = Convert.ToString(this.Pstatus.Fiscal.DayOpen);
                    break;
                case PSAttributeEnum.PS_Fiscal_Euro:
                    cValore = Convert.ToString(this.Pstatus.Fiscal.Euro);
                    break;
                case PSAttributeEnum.PS_Fiscal_FFull:
                    cValore = Convert.ToString(this.Pstatus.Fiscal.FFull);
                    break;
                // FiscalCode, like the reply fields, is returned as the stored string without
                // conversion.
                case PSAttributeEnum.PS_Fiscal_FiscalCode:
                    cValore = this.Pstatus.Fiscal.FiscalCode;
                    break;
                case PSAttributeEnum.PS_Fiscal_PayM:
                    cValore = Convert.ToString(this.Pstatus.Fiscal.PayM);
                    break;
                case PSAttributeEnum.PS_Fiscal_TROpen:
                    cValore = Convert.ToString(this.Pstatus.Fiscal.TROpen);
                    break;
                case PSAttributeEnum.PS_Fiscal_EJopen:
                    cValore = Convert.ToString(this.Pstatus.Fiscal.EJopen);
                    break;
                case PSAttributeEnum.PS_Fiscal_DRopen:
                    cValore = Convert.ToString(this.Pstatus.Fiscal.DRopen);
                    break;
                // A value cast into PSAttributeEnum that has no case gives "N/A", not an
                // exception.
                default:
                    cValore = "N/A";
                    break;
            }
            // The default case and the flag cases never give null. A null result can come only
            // from a text field that holds null, and ClearPstatus never sets one.
            return cValore;
        }
    }
}
