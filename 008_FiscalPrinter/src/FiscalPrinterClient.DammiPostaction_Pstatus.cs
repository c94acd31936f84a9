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
            long b = Convert.ToInt32(cNum, 16);
            // Follow-up action code. In both tables 0 is used only for success and 1 only for
            // "busy, resend the command". Most rejected commands give 2, and hardware or journal
            // faults mostly give 9. AXONONE uses 4 for paper out and cover open. The other table
            // uses 4 and 3 as well.
            int iA = 0;
            string cE = String.Empty;

            // The comparison ignores case because of ToUpper, so "AxonOne" also selects this
            // table. A null Model throws here.
            if (Model.ToUpper() == "AXONONE")
            {
                switch (b)
                {
                    // 000 is just zero. It is the only code that reports success.
                    case 000:

                        cE = "Comando Elaborato correttamente";
                        iA = 0;
                        break;
                    case 0x01:

                        cE = "Campi del comando insufficienti";
                        iA = 2;
                        break;
                    case 0x02:

                        cE = "Presente campo/i comando in eccesso";
                        iA = 2;
                        break;
                    case 0x03:

                        cE = "Un campo del comando e' troppo corto";
                        iA = 2;
                        break;
                    case 0x04:

                        cE = "Controllare i campi del comando";
                        iA = 2;
                        break;
                    case 0x05:

                        cE = "Controllare i campi del comando";
                        iA = 2;
                        break;
                    case 0x06:

                        cE = "Comando non supportato";
                        iA = 2;
                        break;
                    case 0x07:

                        cE = "Il PLU non esiste";
                        iA = 2;
                        break;
                    case 0x08:

                        cE = "Il reparto non esiste";
                        iA = 2;
                        break;
                    case 0x09:

                        cE = "Aliquota IVA errata";
                        iA = 2;
                        break;
                    case 0x0A:

                        cE = "Numero operatore inesistente";
                        iA = 2;
                        break;
                    case 0x0B:

                        cE = "Password operatore errata";
                        iA = 2;
                        break;
                    case 0x0C:

                        cE = "Pagamento inesistente";
                        iA = 2;
                        break;
                    case 0x0D:

                        cE = "The requested Fiscal record doesn’t exist";
                        iA = 2;
                        break;
                    case 0x0E:

                        cE = "The requested Fiscal record type doesn’t exist";
                        iA = 2;
                        break;
                    case 0x0F:

                        cE = "Printing type error";
                        iA = 2;
                        break;
                    case 0x10:

                        cE = "Giornata aperta, effettuare azzeramento Z1";
                        iA = 2;
                        break;
                    case 0x11:

                        cE = "Disconnect Jumpers first";
                        iA = 2;
                        break;
                    case 0x12:

                        cE = "Data-Ora errata";
                        iA = 2;
                        break;
                    case 0x13:

                        cE = "CAN NOT PERFORM SALES";
                        iA = 2;
                        break;
                    case 0x14:

                        cE = "Scontrino fiscale aperto";
                        iA = 2;
                        break;
                    case 0x15:

                        cE = "Pagamento non valido";
                        iA = 2;
                        break;
                    case 0x16:

                        cE = "Entrate - Prelievi in corso";
                        iA = 2;
                        break;
                    case 0x17:

                        cE = "Aliquota IVA errata, controllare corrispondenza IVA-Reparto";
                        iA = 2;
                        break;
                    case 0x18:

                        cE = "Errore prezzo";
                        iA = 2;
                        break;
                    case 0x19:

                        cE = "Protocollo ONLINE attivo";
                        iA = 2;
                        break;
                    case 0x1A:

                        cE = "Stampante Busy, reinviare il comando";
                        // This is the only AXONONE code with action 1, meaning the same command
                        // can be sent again.
                        iA = 1;
                        break;
                    case 0x1B:

                        cE = "Operazione di vendita non valida";
                        iA = 2;
                        break;
                    case 0x1C:

                        cE = "Sconto - Aumento non valido";
                        iA = 2;
                        break;
                    case 0x1D:

                        cE = "Raggiunto limite massimo Intestazioni scontrino";
                        // A full header table gives action 9 here, not 2.
                        iA = 9;
                        break;
                    case 0x1E:

                        cE = "A user’s report is open";
                        iA = 2;
                        break;
                    case 0x1F:

                        cE = "A user’s report is open";
                        iA = 2;
                        break;
                    case 0x20:

                        cE = "The Fiscal Memory has no transactions";
                        iA = 2;
                        break;
                    case 0x21:

                        cE = "Numero Sconto - Aumento non valido";
                        iA = 2;
                        break;
                    case 0x22:

                        cE = "Raggiunto limite massimo PLU registrabili";
                        iA = 2;
                        break;
                    case 0x23:

                        cE = "Errore nell'invio dei dati BMP";
                        iA = 2;
                        break;
                    case 0x24:

                        cE = "The BMP index number doesn’t exist";
                        iA = 2;
                        break;
                    case 0x25:

                        cE = "Numero categoria inesistente";
                        iA = 2;
                        break;
                    case 0x26:

                        cE = "Printer ID index error";
                        iA = 2;
                        break;
                    case 0x27:

                        cE = "Error printing type";
                        iA = 2;
                        break;
                    case 0x28:

                        cE = "Unit ID index error";
                        iA = 2;
                        break;
                    case 0x29:

                        cE = "Impossibile effettuare ulteriori vendite";
                        iA = 2;
                        break;
                    case 0x2A:

                        cE = "Errore tastiera - Tastiera scollegata";
                        iA = 9;
                        break;
                    case 0x2B:

                        cE = "Raggiunto limite massimo aliquote IVA programmabili";
                        iA = 9;
                        break;
                    case 0x2C:

                        cE = "Errore Giornale elettronico";
                        iA = 9;
                        break;
                    case 0x2D:

                        cE = "giornale elettronico scollegato";
                        iA = 9;
                        break;
                    case 0x2E:

                        cE = "Giornale elettronico non formattato";
                        iA = 9;
                        break;
                    case 0x2F:

                        cE = "Compact Flash Serial Number mismatch error";
                        iA = 9;
                        break;
                    case 0x30:

                        cE = "Compact Flash Index Number mismatch error";
                        iA = 9;
                        break;
                    case 0x31:

                        cE = "Carta finita";
                        // Paper out and an open roll cover share action 4, so the caller can tell
                        // them apart from command errors.
                        iA = 4;
                        break;
                    case 0x32:

                        cE = "Portello rotolo aperto";
                        iA = 4;
                        break;
                    case 0x33:

                        cE = "There is a printer’s timeout";
                        iA = 2;
                        break;
                    case 0x34:

                        cE = "Stampante scollegata";
                        iA = 9;
                        break;
                    case 0x35:

                        cE = "Errore taglierina";
                        iA = 9;
                        break;
                    case 0x36:

                        cE = "Memoria fiscale scollegata";
                        iA = 9;
                        break;
                    case 0x37:

                        cE = "Fatal error";
                        iA = 9;
                        break;
                    case 0x38:

                        cE = "Posizionare la chiave in EMISSIONE RICEVUTA";
                        iA = 2;
                        break;
                    case 0x39:

                        cE = "Problema batteria tampone";
                        iA = 9;
                        break;
                    case 0x3A:
                        cE = "Jumpers ancora inseriti. Rimuovere jumpers";
                        iA = 9;
                        break;
                    case 0x3B:

                        cE = "Errore giornale elettronico";
                        iA = 9;
                        break;
                    case 0x3C:

                        cE = "Giornale elettronico pieno";
                        iA = 9;
                        break;
                    case 0x3D:

                        cE = "Data - ora errate";
                        iA = 9;
                        break;
                    case 0x3E:

                        cE = "Barcode errato";
                        iA = 2;
                        break;
                    case 0x3F:

                        cE = "Bonus index error (>20)";
                        iA = 2;
                        break;
                    case 0x40:

                        cE = "Client can not have credit and balance amount";
                        iA = 2;
                        break;
                    case 0x41:

                        cE = "Invalid add/delete parameter";
                        iA = 2;
                        break;
                    case 0x42:

                        cE = "Cliente non trovato";
                        iA = 2;
                        break;
                    case 0x43:

                        cE = "Database clienti pieno";
                        iA = 2;
                        break;
                    case 0x44:

                        cE = "Errore database clienti";
                        iA = 2;
                        break;
                    case 0x45:

                        cE = "Cliente rimosso";
                        iA = 2;
                        break;
                    case 0x46:

                        cE = "Tastiera errata";
                        iA = 2;
                        break;
                    case 0x47:

                        cE = "Stampante surriscaldata";
                        iA = 9;
                        break;
                    // The AXONONE table jumps from 0x47 to 0x50, and then from 0x50 to 0x64. Codes
                    // in those gaps fall to the unknown-code fallback.
                    case 0x50:

                        cE = "Parola (TOTALE) non ammessa";
                        iA = 2;
                        break;
                    case 0x64:

                        cE = "Quantità superiore al consentito";
                        iA = 2;
                        break;
                    case 0x65:

                        cE = "Importo superiore al consentito";
                        iA = 2;
                        break;
                    case 0x66:

                        cE = "PLU inesistente";
                        iA = 2;
                        break;
                    case 0x67:

                        cE = "Reparto inesistente";
                        iA = 2;
                        break;
                    case 0x68:

                        cE = "Scontrino aperto";
                        iA = 2;
                        break;
                    case 0x69:

                        cE = "Entrata di cassa in corso";
                        iA = 2;
                        break;
                    case 0x6A:

                        cE = "Prelievo di cassa in corso";
                        iA = 2;
                        break;
                    case 0x6B:

                        cE = "Importo IVA negativo";
                        iA = 2;
                        break;
                    case 0x6C:

                        cE = "Nessuno scontrino aperto";
                        iA = 2;
                        break;
                    case 0x6D:

                        cE = "No transactions in the receipt .";
                        iA = 2;
                        break;
                    case 0x6E:

                        cE = "Action is not allowed";
                        iA = 2;
                        break;
                    case 0x6F:

                        cE = "The total payment amount must be inserted first";
                        iA = 2;
                        break;
                    case 0x70:

                        cE = "Totale negativo non permesso";
                        iA = 2;
                        break;
                    case 0x71:

                        cE = "Richiesto SUBTOTALE prima";
                        iA = 2;
                        break;
                    case 0x72:

                        cE = "Modifica non consentita";
                        iA = 2;
                        break;
                    case 0x73:

                        cE = "Scontrino aperto";
                        iA = 2;
                        break;
                    case 0x74:

                        cE = "There is an open CASH IN/OUT.";
                        iA = 2;
                        break;
                    case 0x75:

                        cE = "There is not an open CASH IN.";
                        iA = 2;
                        break;
                    case 0x76:

                        cE = "There is not an open CASH OUT.";
                        iA = 2;
                        break;
                    case 0x77:

                        cE = "Codice pagamento errato";
                        iA = 2;
                        break;
                    case 0x78:

                        cE = "Codice reparto errato";
                        iA = 2;
                        break;
                    case 0x79:

                        cE = "Ticket’s decimal quantity is not allowed.";
                        iA = 2;
                        break;
                    case 0x7A:

                        cE = "Sconto - aumento a zero non consentito";
                        iA = 2;
                        break;
                    case 0x7B:

                        cE = "Raggiunto limite sconto - aumento";
                        iA = 2;
                        break;
                    case 0x7C:

                        cE = "Vendita con importo zero non permessa";
                        iA = 2;
                        break;
                    case 0x7D:

                        cE = "Reparto - PLU non attivi";
                        iA = 2;
                        break;
                    case 0x7E:

                        cE = "Raggiunto l'importo massimo per totale scontrino";
                        iA = 2;
                        break;
                    case 0x7F:

                        cE = "Raggiunto l'importo massimo";
                        iA = 2;
                        break;
                    case 0x80:

                        cE = "Coupon discount in subtotal is not allowed.";
                        iA = 2;
                        break;
                    // Blanking the message here lets the check below catch every code without a
                    // case.
                    default:

                        cE = "";
                        break;
                }
                // Any code not listed becomes "Codice non riconosciuto" with action 2, so an
                // unknown code is treated like a rejected command and not like a fatal fault.
                if (cE.Length == 0)
                {
                    cE = "Codice non riconosciuto";
                    iA = 2;
                }

            }
            else
            {
                // This table is used for every model other than AXONONE, including an empty model
                // name.
                switch (b)
                {
                    case 000:

                        cE = "Comando Elaborato correttamente";
                        iA = 0;
                        break;
                    case 0x01:

                        cE = "Campi del comando insufficienti";
                        iA = 2;
                        break;
                    case 0x02:

                        cE = "Presente campo/i comando in eccesso o troppo lungo";
                        iA = 2;
                        break;
                    case 0x03:

                        cE = "Un campo del comando e' troppo corto";
                        iA = 2;
                        break;
                    case 0x04:

                        cE = "Controllare i campi del comando";
                        iA = 2;
                        break;
                    case 0x05:

                        cE = "Controllare i campi del comando";
                        iA = 2;
                        break;
                    case 0x06:

                        cE = "Comando non supportato";
                        iA = 2;
                        break;
                    case 0x07:

                        cE = "Il PLU non esiste";
                        iA = 2;
                        break;
                    case 0x08:

                        cE = "Il reparto non esiste";
                        iA = 2;
                        break;
                    case 0x09:

                        cE = "Aliquota IVA errata, controllare corrispondenza IVA-Reparto";
                        iA = 2;
                        break;
                    case 0x0A:

                        cE = "Numero operatore inesistente";
                        iA = 2;
                        break;
                    case 0x0B:

                        cE = "Password operatore errata";
                        iA = 2;
                        break;
                    case 0x0C:

                        cE = "Pagamento inesistente";
                        iA = 2;
                        break;
                    case 0x0D:

                        cE = "The requested Fiscal record doesn’t exist";
                        iA = 2;
                        break;
                    case 0x0E:

                        cE = "The requested Fiscal record type doesn’t exist";
                        iA = 2;
                        break;
                    case 0x0F:

                        cE = "Printing type error";
                        iA = 2;
                        break;
                    case 0x10:

                        cE = "Giornata aperta, effettuare azzeramento Z1";
                        iA = 2;
                        break;
                    case 0x11:

                        cE = "Disconnect Jumpers first";
                        iA = 2;
                        break;
                    case 0x12:

                        cE = "Data-Ora errata";
                        iA = 2;
                        break;
                    case 0x13:

                        cE = "CAN NOT PERFORM SALES";
                        iA = 2;
                        break;
                    case 0x14:

                        cE = "Scontrino fiscale aperto, chiudere scontrino.";
                        iA = 2;
                        break;
                    case 0x15:

                        cE = "Pagamento non valido";
                        iA = 2;
                        break;
                    case 0x16:

                        cE = "Entrate - Prelievi in corso";
                        iA = 2;
                        break;
                    case 0x17:

                        cE = "Aliquota IVA errata, controllare corrispondenza IVA-Reparto";
                        iA = 2;
                        break;
                    case 0x18:

                        cE = "Errore prezzo";
                        iA = 2;
                        break;
                    case 0x19:

                        cE = "Protocollo ONLINE attivo";
                        iA = 2;
                        break;
                    case 0x1A:

                        cE = "Stampante Busy, reinviare il comando";
                        // As in the AXONONE table, 1 is reserved for busy.
                        iA = 1;
                        break;
                    case 0x1B:

                        cE = "Operazione di vendita non valida";
                        iA = 2;
                        break;
                    case 0x1C:

                        cE = "Sconto - Aumento non valido";
                        iA = 2;
                        break;
                    case 0x1D:

                        cE = "Raggiunto limite massimo Programmazione Intestazioni scontrino";
                        iA = 9;
                        break;
                    case 0x1E:

                        cE = "Un report utente e' aperto";
                        iA = 2;
                        break;
                    case 0x1F:

                        cE = "Un report utente e' aperto";
                        iA = 2;
                        break;
                    case 0x20:

                        cE = "The Fiscal Memory has no transactions";
                        iA = 2;
                        break;
                    case 0x21:

                        cE = "Numero Sconto-Aumento non valido";
                        iA = 2;
                        break;
                    case 0x22:

                        cE = "Raggiunto limite massimo PLU registrabili";
                        iA = 2;
                        break;
                    case 0x23:

                        cE = "Errore nell'invio dei dati BMP";
                        iA = 2;
                        break;
                    case 0x24:

                        cE = "The BMP index number doesn’t exist";
                        iA = 2;
                        break;
                    case 0x25:

                        cE = "Numero categoria inesistente";
                        iA = 2;
                        break;
                    case 0x26:

                        cE = "Printer ID index error";
                        iA = 2;
                        break;
                    case 0x27:

                        cE = "Error printing type";
                        iA = 2;
                        break;
                    case 0x28:

                        cE = "Unit ID index error";
                        iA = 2;
                        break;
                    case 0x29:

                        cE = "Impossibile effettuare ulteriori vendite";
                        iA = 2;
                        break;
                    case 0x2A:

                        cE = "Errore tastiera - Tastiera scollegata";
                        iA = 9;
                        break;
                    case 0x2B:

                        cE = "Problema batteria tampone";
                        iA = 9;
                        break;
                    case 0x2C:

                        // Paper out is 0x2C in this table, while AXONONE reports it as 0x31.
                        cE = "Carta finita";
                        iA = 4;
                        break;
                    case 0x2D:

                        cE = "Errore taglierina";
                        iA = 9;
                        break;
                    case 0x2E:

                        cE = "Stampante scollegata";
                        iA = 9;
                        break;
                    case 0x2F:

                        cE = "Stampante surriscaldata";
                        iA = 9;
                        break;
                    case 0x30:

                        cE = "Memoria fiscale scollegata";
                        iA = 9;
                        break;
                    case 0x31:

                        cE = "Fatal error";
                        iA = 9;
                        break;
                    // 50 is the same value as 0x32, so the table runs on without a gap. The
                    // decimal labels further down (58, 59, 60, 70, 80, 90, 100, 110, 120) are
                    // likewise 0x3A, 0x3B, 0x3C, 0x46, 0x50, 0x5A, 0x64, 0x6E and 0x78. Keep this
                    // in mind when adding a case, or you may create a duplicate label, which does
                    // not compile.
                    case 50:

                        cE = "Jumpers ancora inseriti. Rimuovere jumpers";
                        iA = 9;
                        break;
                    case 0x33:

                        cE = "Portello rotolo aperto";
                        iA = 4;
                        break;
                    case 0x34:

                        cE = "Raggiunto limite massimo aliquote IVA programmabili";
                        iA = 9;
                        break;
                    case 0x35:

                        cE = "No More Lines";
                        iA = 2;
                        break;
                    case 0x36:

                        cE = "Into menu - premere CL su tastiera";
                        iA = 2;
                        break;
                    case 0x37:

                        cE = "No Ticket Discount";
                        iA = 2;
                        break;
                    case 0x38:

                        cE = "Not Supported";
                        iA = 2;
                        break;
                    case 0x39:

                        cE = "Access not allowed for current clerk";
                        iA = 2;
                        break;
                    case 58:

                        cE = "Wrong Baud Rate";
                        iA = 2;
                        break;
                    case 59:

                        cE = "PLU Inattivo";
                        iA = 2;
                        break;
                    case 60:

                        cE = "Giornale elettronico pieno";
                        iA = 9;
                        break;
                    case 0x3D:

                        cE = "Valore troppo grande";
                        iA = 2;
                        break;
                    case 0x3E:

                        cE = "Invalid add/delete parameter";
                        iA = 2;
                        break;
                    case 0x3F:

                        cE = "Dipartimento Inattivo";
                        iA = 2;
                        break;
                    case 0x40:

                        cE = "Cannot open Drawer.";
                        iA = 2;
                        break;
                    case 0x41:

                        cE = "There is not an open receipt.";
                        iA = 2;
                        break;
                    case 0x42:

                        cE = "Error in SD reports.";
                        iA = 2;
                        break;
                    case 0x43:

                        cE = "Discount/Markup limit is exceeded.";
                        iA = 2;
                        break;
                    case 0x44:

                        cE = "Zero Discount/Markup.";
                        iA = 2;
                        break;
                    case 0x45:

                        cE = "Description is blank.";
                        iA = 2;
                        break;
                    case 70:

                        cE = "Wrong Key code.";
                        iA = 2;
                        break;
                    case 0x47:

                        cE = "Client index error";
                        iA = 2;
                        break;
                    case 0x48:

                        cE = "Wrong Client code.";
                        iA = 2;
                        break;
                    case 0x49:

                        cE = "Out of limits bonus.";
                        iA = 2;
                        break;
                    case 0x4A:

                        cE = "Wrong Promotion link index.";
                        iA = 2;
                        break;
                    case 0x4B:

                        cE = "WORD NOT ALLOWED (TOTALE)";
                        iA = 2;
                        break;
                    case 0x4C:

                        cE = "Error in barcode data.";
                        iA = 2;
                        break;
                    case 0x4D:

                        cE = "Change is not allowed for this Payment type.";
                        iA = 2;
                        break;
                    case 0x4E:

                        cE = "Must insert the payment amount.";
                        iA = 2;
                        break;
                    case 0x4F:

                        cE = "Same Header lines.";
                        iA = 2;
                        break;
                    case 80:

                        cE = "In Error Message.";
                        iA = 2;
                        break;
                    case 0x51:

                        cE = "Not found SD data.";
                        iA = 2;
                        break;
                    case 0x52:

                        cE = "There is no more data to read from SD.";
                        iA = 2;
                        break;
                    case 0x53:

                        cE = "Set the limit to read SD data.";
                        iA = 2;
                        break;
                    case 0x54:

                        cE = "Negative Receipt total.";
                        iA = 2;
                        break;
                    case 0x55:

                        cE = "Receipt sales amount exceeded.";
                        iA = 2;
                        break;
                    case 0x56:

                        cE = "Daily sales amount exceeded.";
                        iA = 2;
                        break;
                    case 0x57:

                        cE = "The SD is full.";
                        iA = 9;
                        break;
                    case 0x58:

                        cE = "The SD is old.";
                        iA = 9;
                        break;
                    case 0x59:

                        cE = "Out of SD limit.";
                        iA = 9;
                        break;
                    case 90:

                        cE = "Fiscal COmm. problem";
                        iA = 9;
                        break;
                    case 0x5B:

                        cE = "Cannot send email at the moment";
                        iA = 4;
                        break;
                    case 0x5C:

                        cE = "Already running an EJ report";
                        iA = 4;
                        break;
                    case 0x5D:

                        cE = "already running a Fiscal memory report";
                        iA = 4;
                        break;
                    case 0x5E:

                        cE = "Scontrino aperto da tastiera";
                        iA = 4;
                        break;
                    case 0x5F:

                        cE = "In trasferimento Elctronick Journa";
                        iA = 4;
                        break;
                    case 0x60:

                        cE = "Non è possibile trasferire pagamento";
                        // This is the only code in either table with action 3.
                        iA = 3;
                        break;
                    case 0x61:

                        cE = "Display Disconnesso";
                        iA = 4;
                        break;
                    case 0x62:

                        cE = "Disconnessione DGFE";
                        iA = 4;
                        break;
                    case 0x63:

                        cE = "Errore Batteria";
                        iA = 4;
                        break;
                    case 100:

                        cE = "Totale scontrino a zero";
                        iA = 4;
                        break;
                    case 0x65:

                        cE = "In esecuzione comando FTP";
                        iA = 4;
                        break;
                    case 0x66:

                        cE = "Tipo di pagamento del credito";
                        iA = 2;
                        break;
                    case 0x67:

                        cE = "Errore Numero di Indice del Bonus";
                        iA = 2;
                        break;
                    case 0x68:

                        cE = "Nessun altro Cliente";
                        iA = 2;
                        break;
                    case 0x69:

                        cE = "Cliente in black list";
                        iA = 2;
                        break;
                    case 0x6A:

                        cE = "Selezionare prima il Cliente";
                        iA = 2;
                        break;
                    case 0x6B:

                        cE = "Credito non consentito per il Cliente selezionato";
                        iA = 2;
                        break;
                    case 0x6C:

                        cE = "Impossibile aprire Annullamento";
                        iA = 2;
                        break;
                    case 0x6D:

                        cE = "Impossibile aprire Reso Merce";
                        iA = 2;
                        break;
                    case 110:

                        cE = "ECR NON ATTIVATA";
                        iA = 9;
                        break;
                    case 0x6F:

                        cE = "CERTIFICATO DISPOSITIVO scaduto";
                        iA = 9;
                        break;
                    // The table jumps from 0x6F to 0x73, skips 0x77, and goes from 0x78 to 0x7A.
                    // Those codes get the unknown-code fallback.
                    case 0x73:

                        cE = "Vendita non permessa, RT stato = Ceduto";
                        iA = 9;
                        break;
                    case 0x74:

                        cE = "Reso Merce/Annullo non possibile per il check nel DFGE";
                        iA = 2;
                        break;
                    case 0x75:

                        cE = "Data inserita precedente alla data di attivazione RT";
                        iA = 2;
                        break;
                    case 0x76:

                        cE = "Operazione non possibile. NON CENSITO o NON ATTIVATO";
                        iA = 9;
                        break;
                    case 120:

                        cE = "Risposta stato RT PERIODO  INATTIVO";
                        iA = 9;
                        break;
                    case 0x7A:

                        cE = "Reso Merce - Matricola non valida";
                        iA = 2;
                        break;
                    case 0x7B:

                        cE = "Scontrino già in Reso Merce o già Annullato";
                        iA = 2;
                        break;
                    case 0x7C:

                        cE = "Scontrino non presente nel Giornale Elettronico";
                        iA = 2;
                        break;
                    case 0x7D:

                        cE = "Il totale Reso Merce supera il max consentito";
                        iA = 2;
                        break;
                    case 0x7E:

                        cE = "Reso Merce/Annullamento importo errato";
                        iA = 2;
                        break;
                    case 0x7F:

                        cE = "File Indice del DFGE inaccessibile per procedere a Reso Merce/Annullo";
                        iA = 2;
                        break;
                    case 0x80:

                        cE = "Data non valida per scontrino richiesto (numero Z o numero scontrino o data)";
                        iA = 2;
                        break;
                    default:

                        cE = "";
                        break;
                }
                // This is the same fallback as the AXONONE branch: an unlisted code gives "Codice
                // non riconosciuto" with action 2.
                if (cE.Length == 0)
                {
                    cE = "Codice non riconosciuto";
                    iA = 2;
                }

            }

            // These are written only after a table has filled both cE and iA, so a caller always
            // sees a matching message and action.
            PostAction = iA;
            PostActionError = cE;
            // MsgCodice holds the decimal value, not the hex text received. For example, "1A" is
            // stored as "26".
            MsgCodice = b.ToString().Trim();
            // The description and PostActionError always hold the same text.
            MsgDescrizione = cE;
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

            PS.ACK = string.Empty;
            PS.CmdSent = string.Empty;
            PS.FullString = string.Empty;
            PS.LastReply = string.Empty;

            PS.reply.ErrorNumber = string.Empty;
            PS.reply.ErrorDescription = string.Empty;
            PS.reply.ErrorPostAction = string.Empty;

            PS.Device.StatusCode = string.Empty;
            PS.Device.Fconn = false;
            PS.Device.Pconn = false;
            PS.Device.TMout = false;
            PS.Device.PPEnd = false;
            PS.Device.Fatal = false;
            PS.Device.Busy = false;
            PS.Device.Cutter = false;
            PS.Device.BatWarn = false;
            PS.Device.FFull = false;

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
            string cP = string.Empty;

            switch (Attrib)
            {
                case PSAttributeEnum.Ps_Ack:
                    cP = this.Pstatus.ACK;
                    break;
                case PSAttributeEnum.PS_CmdSent:
                    cP = this.Pstatus.CmdSent;
                    break;
                case PSAttributeEnum.PS_LastReply:
                    cP = this.Pstatus.LastReply;
                    break;
                case PSAttributeEnum.PS_FullReply:
                    cP = this.Pstatus.FullString;
                    break;
                case PSAttributeEnum.PS_Reply_ErrorDescription:
                    cP = this.Pstatus.reply.ErrorDescription;
                    break;
                case PSAttributeEnum.PS_Reply_ErrorNumber:
                    cP = this.Pstatus.reply.ErrorNumber;
                    break;
                case PSAttributeEnum.PS_Reply_ErrorPostAction:
                    cP = this.Pstatus.reply.ErrorPostAction;
                    break;
                case PSAttributeEnum.PS_Device_Busy:
                    cP = Convert.ToString(this.Pstatus.Device.Busy);
                    break;
                case PSAttributeEnum.PS_Device_Fatal:
                    cP = Convert.ToString(this.Pstatus.Device.Fatal);
                    break;
                case PSAttributeEnum.PS_Device_Fconn:
                    cP = Convert.ToString(this.Pstatus.Device.Fconn);
                    break;
                case PSAttributeEnum.PS_Device_Pconn:
                    cP = Convert.ToString(this.Pstatus.Device.Pconn);
                    break;
                case PSAttributeEnum.PS_Device_PPEnd:
                    cP = Convert.ToString(this.Pstatus.Device.PPEnd);
                    break;
                case PSAttributeEnum.PS_Device_StatusCode:
                    cP = this.Pstatus.Device.StatusCode;
                    break;
                case PSAttributeEnum.PS_Device_TMout:
                    cP = Convert.ToString(this.Pstatus.Device.TMout);
                    break;
                case PSAttributeEnum.PS_Device_BatWarn:
                    cP = Convert.ToString(this.Pstatus.Device.BatWarn);
                    break;
                case PSAttributeEnum.PS_Device_FFull:
                    cP = Convert.ToString(this.Pstatus.Device.FFull);
                    break;
                case PSAttributeEnum.PS_Device_Cutter:
                    cP = Convert.ToString(this.Pstatus.Device.Cutter);
                    break;
                case PSAttributeEnum.PS_Fiscal_CIN:
                    cP = Convert.ToString(this.Pstatus.Fiscal.CIN);
                    break;
                case PSAttributeEnum.PS_Fiscal_COut:
                    cP = Convert.ToString(this.Pstatus.Fiscal.COut);
                    break;
                case PSAttributeEnum.PS_Fiscal_DayOpen:
                    cP = Convert.ToString(this.Pstatus.Fiscal.DayOpen);
                    break;
                case PSAttributeEnum.PS_Fiscal_Euro:
                    cP = Convert.ToString(this.Pstatus.Fiscal.Euro);
                    break;
                case PSAttributeEnum.PS_Fiscal_FFull:
                    cP = Convert.ToString(this.Pstatus.Fiscal.FFull);
                    break;
                case PSAttributeEnum.PS_Fiscal_FiscalCode:
                    cP = this.Pstatus.Fiscal.FiscalCode;
                    break;
                case PSAttributeEnum.PS_Fiscal_PayM:
                    cP = Convert.ToString(this.Pstatus.Fiscal.PayM);
                    break;
                case PSAttributeEnum.PS_Fiscal_TROpen:
                    cP = Convert.ToString(this.Pstatus.Fiscal.TROpen);
                    break;
                case PSAttributeEnum.PS_Fiscal_EJopen:
                    cP = Convert.ToString(this.Pstatus.Fiscal.EJopen);
                    break;
                case PSAttributeEnum.PS_Fiscal_DRopen:
                    cP = Convert.ToString(this.Pstatus.Fiscal.DRopen);
                    break;
                // A value cast into PSAttributeEnum that has no case gives "N/A", not an
                // exception.
                default:
                    cP = "N/A";
                    break;
            }
            return cP;
        }
    }
}
