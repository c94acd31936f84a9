/*
 * Exports documents and corrispettivi XML from an RT fiscal printer using the command protocol of
 * FiscalPrinterClient. SaveDoc checks a text-file target and a document type from 1 to 13, then
 * hands off to one save helper per type. ReadXMLcorrispetticoPerZ and ChangeXMLstatusPerZ both
 * start by querying a Z number with the "z/" command and checking the number that comes back. The
 * first then reads a buffer ending in "<<ENDE>>" over TCP or UDP and splits it into BufXMLcorr and
 * BufXMLesitoAdE; the second switches the Z status and records the outcome in StatXML. The private
 * UDP helpers share RXUdpClient, RXbufferUDP and RispostaUDP, and poll them against elapsed-time
 * limits.
 */
using System;
using System.Linq;
using System.Text;
using System.IO.Ports;
using System.Net.Sockets;
using Microsoft.VisualBasic;
using System.Threading;
using System.IO;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        #region PublicFunctions
        /// <summary>
        /// Checks run in a fixed order: target directory, then .TXT extension, then Tipo range, and
        /// only then the per-type checks. A bad path is therefore reported even when Tipo is also
        /// wrong. Each case checks only the arguments its helper uses and ignores the rest, e.g.
        /// Tipo 1 ignores all numbers and dates. Returns true only when the chosen helper returns
        /// true, and every failure ends with a "NON ESEGUITA" log line.
        /// </summary>
        public bool SaveDoc(string PathNome, int Tipo, int NumeroDocumento, int NumeroZ, string DataInizio, string DataFine)
        {   
            ScriviLog(1, "Ricevuta funzione SaveDoc: SaveDoc(" + PathNome + ", " + Tipo.ToString() + ", " + NumeroDocumento.ToString() +  ", " + NumeroZ.ToString() + ", " + DataInizio + ", " + DataFine + ")", 0, 1);
            // The directory is not created here: for a path such as C:\out\doc.txt, the folder
            // C:\out must already exist, otherwise the call stops.
            if (!Directory.Exists(Path.GetDirectoryName(PathNome)))     //Verifico se la directory esiste
            {
                ScriviLog(1, "    Cartella di salvataggio NON ESISTENTE: " + PathNome + "!", 0, 0);
                ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return(false);
            }
            // The comparison is case-insensitive through ToUpper, so "doc.Txt" passes while
            // "doc.csv" or a name with no extension fails.
            if (!Path.GetExtension(PathNome).ToUpper().Equals(".TXT"))  //Verifico se le estensione sia .TXT
            {
                ScriviLog(1, "    Nome File TXT di salvataggio NON CORRETTO: " + PathNome + "!", 0, 0);
                ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return(false);
            }
            // Bounds are inclusive: 1 and 13 are accepted, 0 and 14 are rejected, so the switch
            // below only receives values that have their own case.
            if(Tipo <= 0 || Tipo > 13)
            {
                ScriviLog(1, "    Campo Tipo SaveDoc ERRATO: " + Tipo.ToString() + " - Valori OK: da 1 a 13", 0, 0);
                ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return (false);
            }
            switch (Tipo)
            {
                // Types 1 and 2 take no further arguments; only PathNome is forwarded.
                case 1:
                    if(salvaUltimoScontrino(PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 2:
                    if (salvaUltimaFattura(PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 3:
                    // Only here is NumeroDocumento a count of receipts rather than a document
                    // number. It must be from 1 to 10, and e.g. 3 is passed on as is to
                    // salvaUltimiXScontrini together with the path.
                    if(NumeroDocumento < 1 || NumeroDocumento > 10)
                    {
                        ScriviLog(1, "    Campo NumeroDocumento SaveDoc ERRATO (numero Scontrini da salvare su TXT): " + NumeroDocumento.ToString() + " - Valori OK: da 1 a 10", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaUltimiXScontrini(NumeroDocumento, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 4:
                    if (NumeroDocumento <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroDocumento SaveDoc ERRATO: " + NumeroDocumento.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    // Only the length is checked, matching the GGMMAA format in the log text: any
                    // six characters pass, while a four- or eight-character value fails. The
                    // content is left for the helper to handle.
                    if (DataInizio.Length != 6)
                    {
                        ScriviLog(1, "    Campo DataInizio SaveDoc ERRATO (Data Documento): " + DataInizio + " - Valori OK: GGMMAA (6 cifre)", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaScontrinoInData(NumeroDocumento, DataInizio, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 5:
                    // Types 5, 7 and 9 pair a document number with a Z number, and both must be
                    // above zero before the helper is called.
                    if (NumeroDocumento <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroDocumento SaveDoc ERRATO: " + NumeroDocumento.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (NumeroZ <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroZ SaveDoc ERRATO (numero azzeramento): " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaScontrinoInZ(NumeroDocumento, NumeroZ, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 6:
                    if (NumeroDocumento <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroDocumento SaveDoc ERRATO: " + NumeroDocumento.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (DataInizio.Length != 6)
                    {
                        ScriviLog(1, "    Campo DataInizio SaveDoc ERRATO (Data Documento): " + DataInizio + " - Valori OK: GGMMAA (6 cifre)", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaFatturaInData(NumeroDocumento, DataInizio, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 7:
                    if (NumeroDocumento <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroDocumento SaveDoc ERRATO: " + NumeroDocumento.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (NumeroZ <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroZ SaveDoc ERRATO (numero azzeramento): " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaFatturaInZ(NumeroDocumento, NumeroZ, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 8:
                    if (NumeroDocumento <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroDocumento SaveDoc ERRATO: " + NumeroDocumento.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (DataInizio.Length != 6)
                    {
                        ScriviLog(1, "    Campo DataInizio SaveDoc ERRATO (Data Documento): " + DataInizio + " - Valori OK: GGMMAA (6 cifre)", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaResoInData(NumeroDocumento, DataInizio, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 9:
                    if (NumeroDocumento <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroDocumento SaveDoc ERRATO: " + NumeroDocumento.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (NumeroZ <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroZ SaveDoc ERRATO (numero azzeramento): " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaResoInZ(NumeroDocumento, NumeroZ, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 10:
                    // Types 10 and 12 take a range: DataInizio and DataFine must both be six
                    // characters long, while NumeroDocumento and NumeroZ are ignored.
                    if (DataInizio.Length != 6 || DataFine.Length != 6)
                    {
                        ScriviLog(1, "    Campo DataInizio o DataFine SaveDoc ERRATO, Data Inizio: " + DataInizio + ", DataFine:" + DataFine + " - Valori OK: GGMMAA (6 cifre)", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaFattureTraDate(DataInizio, DataFine, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 11:
                    // Types 11 and 13 select by Z number only, which must be above zero.
                    if (NumeroZ <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroZ SaveDoc ERRATO (numero azzeramento): " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaFattureInZ(NumeroZ, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 12:
                    if (DataInizio.Length != 6 || DataFine.Length != 6)
                    {
                        ScriviLog(1, "    Campo DataInizio o DataFine SaveDoc ERRATO, Data Inizio: " + DataInizio + ", DataFine:" + DataFine + " - Valori OK: GGMMAA (6 cifre)", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaDocumentiTraDate(DataInizio, DataFine, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                case 13:
                    if (NumeroZ <= 0)
                    {
                        ScriviLog(1, "    Campo NumeroZ SaveDoc ERRATO (numero azzeramento): " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0);
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                    if (salvaDocumentiInZ(NumeroZ, PathNome) == true)
                    {
                        return (true);
                    }
                    else
                    {
                        ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                        return (false);
                    }
                default:
                    return (true);
            }
            
        }

      
        //Funzione ReadXMLcorrispettivoPerZ
        //Funzione valida solo su SF20RTCE
        public bool ReadXMLcorrispetticoPerZ(int NumeroZ)
        {
            // Runs five gates before reading: a model name containing "RT", a non-serial
            // connection, NumeroZ above zero, a "z/" query that succeeds with ErrorNumber "0", and
            // an echoed Z equal to NumeroZ. Only then is the XML requested. The raw buffer is cut
            // into one corrispettivi document in BufXMLcorr and, for statuses other than "1" and
            // "2", one esito document in BufXMLesitoAdE. Callers read the two buffers after a true
            // result.
            ScriviLog(1, "Ricevuta funzione ReadXMLcorrispettivoPerZ: ReadXMLcorrispettivoPerZ(" + NumeroZ.ToString() + ")", 0, 1);
            // The test is a substring match on the upper-cased model, so any model name containing
            // "rt" in any letter case passes.
            if (!Model.ToUpper().Contains("RT"))
            {
                ScriviLog(1, "    Funzione disponibile solo su stampanti RT!", 0, 0);
                ScriviLog(1, "Funzione ReadXMLcorrispettivoPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            // Serial is refused here even though inviaLeggiXMLCorrispettivi would route it to the
            // TCP path.
            if (Dest == PortTypeEnum.SerialPort)
            {
                ScriviLog(1, "    FUNZIONE DISPONIBILE SOLO PER CONNESSIONE ETHERNET (UDP o TCP)!", 0, 0);
                ScriviLog(1, "Funzione ReadXMLcorrispetticoPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            if (NumeroZ <= 0)
            {
                ScriviLog(1, "    ERRORE nel Numero di Azzeramento: " + NumeroZ.ToString() + " - il numero deve essere maggiore di 0!", 0, 0);
                ScriviLog(1, "Funzione ReadXMLcorrispetticoPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            // The || short-circuits, so ErrorNumber is only checked once the send itself has
            // succeeded. The reply text is logged whichever part failed.
            if (!InviaSinglecommand("z/" + NumeroZ.ToString() + "//3/") || !Pstatus.reply.ErrorNumber.Equals("0")) //Verifico che l'azzeramento esiste
            {
                ScriviLog(1, "    Errore in invio comando z/ per verifica stato dell'azzeramento " + NumeroZ.ToString() + " - Comando: z/" + NumeroZ.ToString() + "//3/, Risposta: " + RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione ReadXMLcorrispetticoPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            // Skips the first nine characters of the reply and splits the rest on '/'. Field 0
            // must hold the Z number and field 2 the status read below, so the reply needs at
            // least two slashes after that point.
            string[] Parametri = RispostaSingleCMD.Substring(9).Split('/');  //Rimuovo i primi byte inutili
            int ChkZ = 0;
            if (int.TryParse(Parametri[0], out ChkZ) == false) //Converto da stringa a Int
            {
                ScriviLog(1, "    Impossibile eseguire il parsing di: " + Parametri[0], 0, 0);
                ScriviLog(1, "Funzione ReadXMLcorrispetticoPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            // Guards against the printer answering for a different Z than the one asked for; e.g.
            // asking for 120 and receiving 119 stops here.
            if (ChkZ != NumeroZ) //Confronto i valori di Azzeramento
            {
                ScriviLog(1, "    Errore in invio comando z/ per l'azzeramento " + NumeroZ.ToString() + " - Azzeramento NON TROVATO!", 0, 0);
                ScriviLog(1, "Funzione ReadXMLcorrispetticoPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            // The status is trimmed here, so padding around the field does not affect the "1"/"2"
            // test below.
            string StatusAzzeramento = Parametri[2].Trim();
            bool buffercompleto = false;
            // Both buffers are reset before each read. On success, the transport helper fills
            // BufXMLcorr with the raw data, including the "<<ENDE>>" marker.
            BufXMLcorr = "";
            BufXMLesitoAdE = "";
            // The command carries NumeroZ in two fields with 0 in the last field;
            // ChangeXMLstatusPerZ sends the same form with 1 in that last field.
            if (!inviaLeggiXMLCorrispettivi("1/98/3/" + NumeroZ.ToString() + "/" + NumeroZ.ToString() + "/0/", out buffercompleto)) //Leggo XML Corrispettivi
            {
                ScriviLog(1, "    Errore lettura dell'XML dei corrispettivi dell'azzeramento " + NumeroZ.ToString() + "!", 0, 0);
                ScriviLog(1, "Funzione ReadXMLcorrispettivoPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            // The flag is checked separately from the return value, so a read that reports success
            // without the end marker is still rejected.
            if (!buffercompleto)
            {
                ScriviLog(1, "    Errore lettura dell'XML dei corrispettivi dell'azzeramento " + NumeroZ.ToString() + "! BUFFER NON COMPLETO!", 0, 0);
                ScriviLog(1, "Funzione ReadXMLcorrispettivoPerZ NON ESEGUITA!", 0, 2);
                return (false); ;
            }
            // A buffer holding only the marker means the printer sent no XML for this Z.
            if (BufXMLcorr.Equals("<<ENDE>>") || BufXMLcorr.Length == 0)
            {
                ScriviLog(1, "    Errore lettura dell'XML dei corrispettivi dell'azzeramento " + NumeroZ.ToString() + "! BUFFER SENZA DATI!", 0, 0);
                ScriviLog(1, "Funzione ReadXMLcorrispettivoPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            // Everything before the XML declaration is dropped; if no declaration is found, the
            // buffer is left as it is.
            int indchk = BufXMLcorr.IndexOf("<?xml version=");  //Rimuovo i primi byte prima di inizio XML
            if (indchk > -1)
            {
                BufXMLcorr = BufXMLcorr.Substring(indchk);
            }
            // For status "1" or "2" the buffer holds only the corrispettivi document. It is cut
            // right after its closing tag, so trailing marker bytes are dropped and BufXMLesitoAdE
            // stays empty.
            if (StatusAzzeramento == "1" || StatusAzzeramento == "2") //Se status Azzeramento è TEST o DEMO I buffer sono completi (vuoto)
            {
                //Rimuovo le scritte <<ENDE>> e ACK finali
                indchk = BufXMLcorr.IndexOf("</p:DatiCorrispettivi>");
                // Adding 22, the length of "</p:DatiCorrispettivi>", keeps the closing tag: a tag
                // found at index 500 gives a substring of 522 characters ending with '>'.
                BufXMLcorr = BufXMLcorr.Substring(0, indchk + 22);
            }
            else                                        //Se status Azzeramento è OK occorre vedere il buffer dell'Esito AdE
            {
                // Any other status means two XML documents share the buffer, in either order.
                // Comparing the positions of the two closing tags decides which one comes first.
                string TempBuffer = BufXMLcorr;
                int Chkins = TempBuffer.IndexOf("</p:DatiCorrispettivi>");
                int Chkesito = TempBuffer.IndexOf("</ns3:EsitoOperazione>");
                // Both closing tags, "</p:DatiCorrispettivi>" and "</ns3:EsitoOperazione>", are 22
                // characters long, which is why the same offset is used for both.
                if (Chkins < Chkesito) //Se il primo elemento è quello che si riferisce al corrispettivo
                {
                    indchk = TempBuffer.IndexOf("</p:DatiCorrispettivi>");
                    BufXMLcorr = TempBuffer.Substring(0, indchk + 22);
                    // The remainder after the first document is searched again for its own XML
                    // declaration, so any bytes between the two documents are skipped.
                    TempBuffer = TempBuffer.Substring(indchk + 22);
                    indchk = TempBuffer.IndexOf("<?xml version=");
                    Chkesito = TempBuffer.IndexOf("</ns3:EsitoOperazione>");
                    // The length is end minus start. With the declaration at 3 and the closing tag
                    // at 100 in TempBuffer, 100 + 22 - 3 = 119 characters are taken, covering
                    // indices 3 to 121 and ending on the tag's '>'.
                    BufXMLesitoAdE = TempBuffer.Substring(indchk, Chkesito + 22 - indchk);
                }
                else //Se il primo elemento è quello che si riferisce all'esito dell'operazione AdE
                {
                    // Mirrors the branch above for the case where the esito document comes first;
                    // the corrispettivi document is then taken from the remainder in the same way.
                    indchk = TempBuffer.IndexOf("</ns3:EsitoOperazione>");
                    BufXMLesitoAdE = TempBuffer.Substring(0, indchk + 22);
                    TempBuffer = TempBuffer.Substring(indchk + 22);
                    indchk = TempBuffer.IndexOf("<?xml version=");
                    Chkins = TempBuffer.IndexOf("</p:DatiCorrispettivi>");
                    BufXMLcorr = TempBuffer.Substring(indchk, Chkins + 22 - indchk);
                }
            }
            ScriviLog(1, "    Eseguita Lettura e salvataggio in BufferXML dell'XML dei corrispettivi dell'azzeramento " + NumeroZ.ToString() + "!", 0, 0);
            ScriviLog(1, "Funzione ReadXMLcorrispettivoPerZ ESEGUITA CON SUCCESSO!", 0, 2);
            return (true);
        }

        //Funzione ChangeXMLstatusPerZ
        //Funzione valida solo su SF20RTCE
        public bool ChangeXMLstatusPerZ(int NumeroZ)
        {
            // Runs the same five gates as ReadXMLcorrispetticoPerZ. It then refuses the change
            // when the Z status is "0" or "2", and otherwise sends the status-change command.
            // StatXML is written on the status branches and by the change command; the earlier
            // gates leave it untouched.
            ScriviLog(1, "Ricevuta funzione ChangeXMLstatusPerZ: ChangeXMLstatusPerZ(" + NumeroZ.ToString() + ")", 0, 1);
            if (!Model.ToUpper().Contains("RT"))
            {
                ScriviLog(1, "    Funzione disponibile solo su stampanti RT!", 0, 0);
                ScriviLog(1, "Funzione ChangeXMLstatusPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            if (Dest == PortTypeEnum.SerialPort)
            {
                ScriviLog(1, "    FUNZIONE DISPONIBILE SOLO PER CONNESSIONE ETHERNET (UDP o TCP)!", 0, 0);
                ScriviLog(1, "Funzione ChangeXMLstatusPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            if (NumeroZ <= 0)
            {
                ScriviLog(1, "    ERRORE nel Numero di Azzeramento: " + NumeroZ.ToString() + " - il numero deve essere maggiore di 0!", 0, 0);
                ScriviLog(1, "Funzione ChangeXMLstatusPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            if (!InviaSinglecommand("z/" + NumeroZ.ToString() + "//3/") || !Pstatus.reply.ErrorNumber.Equals("0")) //Verifico che l'azzeramento esiste
            {
                ScriviLog(1, "    Errore in invio comando z/ per verifica stato dell'azzeramento " + NumeroZ.ToString() + " - Comando: z/" + NumeroZ.ToString() + "//3/, Risposta: " + RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione ChangeXMLstatusPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            string[] Parametri = RispostaSingleCMD.Substring(9).Split('/');  //Rimuovo i primi byte inutili
            int ChkZ = 0;
            if (int.TryParse(Parametri[0],out ChkZ) == false) //Converto da stringa a Int
            {
                ScriviLog(1, "    Impossibile eseguire il parsing di: " + Parametri[0], 0, 0);
                ScriviLog(1, "Funzione ChangeXMLstatusPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            if (ChkZ != NumeroZ) //Confronto i valori di Azzeramento
            {
                ScriviLog(1, "    Errore in invio comando z/ per l'azzeramento " + NumeroZ.ToString() + " - Azzeramento NON TROVATO!", 0, 0);
                ScriviLog(1, "Funzione ChangeXMLstatusPerZ NON ESEGUITA!", 0, 2);
                return (false);
            }
            // Unlike in ReadXMLcorrispetticoPerZ, this value is not trimmed, so a status with
            // surrounding spaces falls into the default branch and goes on to the change command.
            string StatusAzzeramento = Parametri[2];
            // Only "0" and "2" block the change; any other status, "1" included, proceeds to the
            // command below.
            switch (StatusAzzeramento)
            {
                case "0":   //Transmission OK
                    ScriviLog(1, "    Cambio Stato azzeramento non possibile! Lo stato dell'azzeramento " + NumeroZ.ToString() + " è TRASMISSIONE OK!", 0, 0);
                    ScriviLog(1, "Funzione ChangeXMLstatusPerZ NON ESEGUITA!", 0, 2);
                    StatXML = "TRASMESSO OK";
                    return (false);
                case "2":  //EXPORTED
                    ScriviLog(1, "    Cambio Stato azzeramento non possibile! Lo stato dell'azzeramento " + NumeroZ.ToString() + " è già in ESPORTATO!", 0, 0);
                    ScriviLog(1, "Funzione ChangeXMLstatusPerZ NON ESEGUITA!", 0, 2);
                    StatXML = "ESPORTATO";
                    return (false);
                default:
                    break;
            }
            // Uses the same form as the read command in ReadXMLcorrispetticoPerZ but with 1 in the
            // last field. ErrorNumber must be "0" for the change to count as done.
            if (!InviaSinglecommand("1/98/3/" + NumeroZ.ToString() + "/" + NumeroZ.ToString() + "/1/") || !Pstatus.reply.ErrorNumber.Equals("0")) //Cambio da NON TRASMESSO a ESPORTATO
            {
                ScriviLog(1, "    Errore nel cambio di stato da NON TRASMESSO a ESPORTATO dell'Azzeramento " + NumeroZ.ToString() + "! Risposta: " + RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione ChangeXMLstatusPerZ NON ESEGUITA!", 0, 2);
                // On failure, StatXML is set to "NON TRASMESSO", matching the state the log
                // message says the Z remains in.
                StatXML = "NON TRASMESSO";
                return (false);
            }
            ScriviLog(1, "    Cambiato lo stato dell'Azzeramento " + NumeroZ.ToString() + " in ESPORTATO!", 0, 0);
            ScriviLog(1, "Funzione ChangeXMLstatusPerZ ESEGUITA CON SUCCESSO!", 0, 2);
            StatXML = "ESPORTATO";
            return (true);
        }

        #endregion



        #region PrivateFunctions
        //Funzione per Inviare comandi e leggere eventuali buffer dei Corrispettivi
        //Funzione valida solo per SF20RT
        private bool inviaLeggiXMLCorrispettivi(string command, out bool buffercompleto)
        {
            // Only a Dest of UDP takes the UDP helper; every other value, serial included, goes to
            // the TCP helper, which uses netstream. Either way, buffercompleto and BufXMLcorr are
            // what the caller inspects.
            if (Dest == PortTypeEnum.UDP)   //Invio comando tramite UDP
            {
                return (inviaLeggiXMLCorrispettiviUDP(command, out buffercompleto));
            }
            else                            //Invio Comando tramite TCP o su Porta Seriale
            {
                return (inviaLeggiXMLCorrispettiviTCP(command, out buffercompleto));
            }
        }

        //Funzione per Inviare comandi e leggere eventuali buffer dei Corrispettivi
        //Funzione valida solo per SF20RT
        //Funzione utilizzata per Connessione TCP
        private bool inviaLeggiXMLCorrispettiviTCP(string command, out bool buffercompleto)
        {
            // Set to false first, so every early return reports an incomplete buffer; only the
            // "<<ENDE>>" branch sets it to true.
            buffercompleto = false;
            
            // Makes one reconnection attempt through InitTCP. If ServizioTCPattivo is still false,
            // the stream and client are closed and the call fails, with any exception from closing
            // swallowed.
            if (!ServizioTCPattivo) //Verifico che sia avviata la connessione TCP
            {
                // RIPROVO UN'ALTRA VOLTA A CONNETTERMI
                InitTCP(TCPPort, TCPAddress); // INIZIALIZZO LA CONNESSIONE TCP
                if (!ServizioTCPattivo) //VERIFICO CHE ORA SIA CONNESSO                
                {
					//Qua è il caso che non ha connessione
                    try
                    {
                        netstream.Close();
                        client1.Close();
                        RispostaSingleCMD = "";
                        return (false);
                    }
                    catch (Exception)
                    {
                        RispostaSingleCMD = "";
                        return (false);
                    }
                }
            }
            
            // The writer and reader wrap the shared netstream for this call only. A failure while
            // building them marks the TCP service inactive, so the next call tries InitTCP again.
            BinaryWriter bw;
            BinaryReader br;
            try
            {
                bw = new BinaryWriter(netstream); //Apro la stream di scrittura e lettura binaria
                br = new BinaryReader(netstream);
            }
            catch
            {
                ServizioTCPattivo = false;
                netstream.Close();
                client1.Close();
                
                RispostaSingleCMD = "";
                return (false);
            }
            // A "?/" status command is sent first, and its ErrorNumber must be "0" before the XML
            // command is written.
            if (!InviaSingleTCP("?/") || !Pstatus.reply.ErrorNumber.Equals("0"))
            {
                RispostaSingleCMD = "";
                return (false);
            }

            try
            {
                if (!netstream.CanWrite)
                {
                    RispostaSingleCMD = "";
                    return (false);
                }
                // Encoding.Default turns the command into bytes, and replies are decoded with the
                // same encoding. rec_buffer holds up to 8192 bytes per read, so larger replies
                // arrive over several reads.
                byte[] send_buffer = Encoding.Default.GetBytes(command);
                byte[] rec_buffer = new byte[8192];
                bool time_elapsed = false;
                bool checkifdataarrived = false;
                int bytes_read = 0;
                string CmdDescr = "";
                string LocalBuffer = "";

                bw.Write(send_buffer, 0, send_buffer.Length); //Invio il comando

                if (netstream.CanRead)  //Se la connessione accetta lettura delle risposte
                {
                    // elapsed only counts the 10 ms sleeps, so 45000 is about 4500 loop turns;
                    // real waiting can run longer when reads take time.
                    int timeout_limit = 45000;
                    int elapsed = 0;
                    // Waits for the first reply only; a single read that brings at least 8
                    // characters ends this loop.
                    while (time_elapsed == false && checkifdataarrived == false)
                    {
                        if (netstream.DataAvailable) //Controllo se c'è la risposta in arrivo
                        {

                            bytes_read = br.Read(rec_buffer, 0, rec_buffer.Length); //Leggo la risposta

                            // A read of zero bytes means the remote side closed the stream, so the
                            // call fails at once.
                            if (bytes_read == 0)    //Se non ci sono byte leggo
                            {
                                RispostaSingleCMD = "";
                                return (false);
                            }
                            LocalBuffer += Encoding.Default.GetString(rec_buffer, 0, bytes_read);
                            CmdDescr = LocalBuffer;
                            // The first read must already hold 8 characters; a shorter first chunk
                            // fails rather than waiting for more data.
                            if (CmdDescr.Length < 8)    //Se non ci sono abbastanza byte per decodificare errore
                            {
                                RispostaSingleCMD = "";
                                return (false);
                            }
                            checkifdataarrived = true;
                        }

                        // The sleep runs on every turn, even after data has arrived, and the loop
                        // then exits at the next condition check.
                        Thread.Sleep(10);   //Timeout
                        elapsed += 10;
                        if (elapsed >= timeout_limit)
                        {
                            time_elapsed = true;
                        }
                    }

                    if (time_elapsed)
                    {
                        time_elapsed = false;
                        RispostaSingleCMD = "";
                        return (false); //Timeout modulo non risponde
                    }

                    // The first two characters are the result code. "00" continues to the XML
                    // stream, and any other code is handed back in RispostaSingleCMD.
                    string comando = CmdDescr.Substring(0, 2);
                    switch (comando)
                    {
                        case "00":                                                      //Il Comando è andato a buon fine, leggiamo i buffer
                            timeout_limit = 45000;
                            elapsed = 0;
                            time_elapsed = false;
                            // LocalBuffer is emptied, so BufXMLcorr holds only data from reads
                            // after the first reply; the 45000 ms budget also restarts.
                            LocalBuffer = "";
                            checkifdataarrived = false;
                            while (!time_elapsed)
                            {
                                if (netstream.DataAvailable)            //Se il buffer in arrivo è disponibile
                                {
                                    bytes_read = br.Read(rec_buffer, 0, rec_buffer.Length);
                                    if (bytes_read == 0)    //Se non ci sono byte leggo
                                    {
                                        RispostaSingleCMD = "";
                                        return (false);
                                    }
                                    LocalBuffer += Encoding.Default.GetString(rec_buffer, 0, bytes_read);
                                    CmdDescr = LocalBuffer;
                                    // The running buffer must reach 8 characters on its first read
                                    // in this phase, otherwise the read fails.
                                    if (CmdDescr.Length < 8)    //Se non ci sono abbastanza byte per decodificare errore
                                    {
                                        RispostaSingleCMD = "";
                                        buffercompleto = false;
                                        return (false);
                                    }
                                    // The marker can arrive in any read. Once it appears, the
                                    // whole accumulated text, marker included, goes to BufXMLcorr
                                    // and the call succeeds.
                                    if (LocalBuffer.IndexOf("<<ENDE>>") > -1)
                                    {
                                        buffercompleto = true;
                                        BufXMLcorr = LocalBuffer;
						  			    return (true);
                                    }
                                }

                                Thread.Sleep(10);
                                elapsed += 10;
                                // On timeout, buffercompleto stays false and nothing is written to
                                // BufXMLcorr, so the caller sees the value it reset before the
                                // call.
                                if (elapsed >= timeout_limit)
                                {
                                    time_elapsed = false;
                                    RispostaSingleCMD = "";
                                    buffercompleto = false;
                                    return (false); //Timeout modulo non risponde
                                }
                            }
                            break;

                        default:
                            // Handing back the two-character code lets the caller see which result
                            // the printer gave.
                            RispostaSingleCMD = comando;
                            return (false);

                    }
                }
                else
                {
                    RispostaSingleCMD = "";
                    return (false);
                }

            }
            catch
            {
                RispostaSingleCMD = "";
                return (false);
            }

            // Reached only if the switch exits without returning, and treated as a failure.
            RispostaSingleCMD = "";
            return (false);
        }

        //Funzione per l'invio dell'ENQ (5H)
        //Funzione utilizzata per Connessione UDP
        private bool sendENQUDP()
        {
            // Sends a single ENQ byte (0x05) and waits for a one-byte answer. The loop runs
            // MaxRetryENQ + 1 times, e.g. 4 attempts when MaxRetryENQ is 3.
            byte[] ENQ = new byte[] { 0x5 };
            // The 1000 ms limit applies per attempt, measured from that attempt's DataIn.
            int timeout = 1000;

            for (int retry = 0; retry <= this.MaxRetryENQ; retry++)
            {
                WaitRispostaUDP = true;
                RXbufferUDP = "";
                DateTime DataIn = DateTime.Now;
                RXUdpClient.Send(ENQ, ENQ.Length);

                while (WaitRispostaUDP)
                {
                    if (RXUdpClient.Available > 0)
                    {
                        byte[] RXBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
                        RXbufferUDP = Encoding.Default.GetString(RXBytes);

                        // A one-byte datagram decodes to a one-character string; any longer
                        // datagram counts as ERR.
                        if (RXbufferUDP.Length == 1)
                        {
                            switch (RXBytes[0])
                            {
                                case 0x06:  //Il comando è riuscito ad arrivare e ad essere Processato
                                    RispostaUDP = "ACK";
                                    break;

                                // A NAK and an unexpected byte both wait 50 ms, then fall through
                                // to a retry if time remains.
                                case 0x15:  //Il comando è riuscito ad arrivare (non-ACK) - Occorre richiederlo
                                    RispostaUDP = "NACK";
                                    Thread.Sleep(50);
                                    break;

                                default:     //Il comando è riuscito ad arrivare (ma la risposta non è attesa) - Occorre richiederlo
                                    RispostaUDP = "ERR";
                                    Thread.Sleep(50);
                                    break;
                            }
                            WaitRispostaUDP = false;
                        }
                        else
                        {
                            RispostaUDP = "ERR";    //Il comando è riuscito ad arrivare (ma la risposta non è attesa) - Occorre richiederlo
                            WaitRispostaUDP = false;
                        }

                    }
                    else if (isTimeout(DataIn, timeout))
                    {
                        // If no data arrives within 1000 ms of this attempt, the method gives up
                        // without further retries.
                        return (false);
                    }
                }
                if (RispostaUDP.Equals("ACK")) //Trasmissione riuscita - Esce dalla funzione
                {
                    return (true);
                }
                // The 50 ms pause counts toward the attempt's time. A NAK at 980 ms plus the pause
                // ends the method instead of retrying, while a NAK at 20 ms leaves room for
                // another attempt.
                TimeSpan TimeElapsed = DateTime.Now - DataIn;
                if (TimeElapsed.TotalMilliseconds >= timeout)
                {
                    return (false);
                }
                //Se non ho come risposta è andata perduta nell'arrivo, occorre quindi il retry (fino a MaxTentativi)
                //Quindi non faccio nulla e vado avanti
            }
            //Ho finito i retry e non sono riuscito a comunicare
            return (false);
        }

        //Funzione per inviare il comando di chiedere lo stato e chiedere lo status
        //Funzione utilizzata per Connessione UDP
        private bool askStatusUDP(DateTime DataIn, int MaxTimeout)
        {

            // Builds the "?/" status command through CompletaSF20, which leaves the bytes to send
            // in ComandoSF20.
            string LocalBuffer = "?/";

            CompletaSF20(LocalBuffer);
            LocalBuffer = ComandoSF20;

            byte[] sendbytecmd = Encoding.Default.GetBytes(LocalBuffer);

            // The ENQ must be acknowledged before the command is sent. sendENQUDP runs on its own
            // 1000 ms clock, while the rest of this method counts from the caller's DataIn.
            if (!sendENQUDP())
            {
                System.Console.WriteLine("Timeout ENQ");
                return (false);    //Se l'ENQ restituisce timeout errore
            }

            bool keepwaitingfor = true;
            RXbufferUDP = "";
            while (keepwaitingfor)
            {
                // The command is resent on every outer turn, which happens when the reply code is
                // not "00".
                RXUdpClient.Send(sendbytecmd, sendbytecmd.Length);
                bool firstrun = true;

                byte[] RXBytes;
                while (firstrun)
                {
                    if (RXUdpClient.Available > 0)
                    {
                        RXBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
                        RXbufferUDP += Encoding.Default.GetString(RXBytes);

                        // A reply ending with 0x03 is complete. A datagram that only starts with
                        // ACK is kept, and more data is appended until this end byte arrives.
                        if (RXbufferUDP.Substring(RXbufferUDP.Length - 1, 1).Equals(Strings.Chr(0x03).ToString()))   //Se fine comando ho ricevuto sia ACK che Risposta comando
                        {
                            if (RXbufferUDP.Substring(0, 1).Equals(Strings.Chr(0x06).ToString()))  //Se ACK
                            {
                                RispostaUDP = "ACK";
                                firstrun = false;
                                RXbufferUDP = RXbufferUDP.Substring(1);
                            }

                            // The first character and the last three are removed, so a
                            // 12-character reply becomes 8 characters. When the buffer began with
                            // ACK, that byte was already removed just above, so one more leading
                            // character goes here.
                            RispostaComandoUDP = RXbufferUDP;
                            RispostaComandoUDP = RispostaComandoUDP.Substring(1);
                            RispostaComandoUDP = RispostaComandoUDP.Substring(0, RispostaComandoUDP.Length - 3);  //Tolgo primo e ultimi 3 byte
                            RXbufferUDP = "";


                            RispostaUDP = "";
                            firstrun = false;
                            WaitRispostaComandoUDP = false;
                        }
                        else if (RXbufferUDP.Substring(0, 1).Equals(Strings.Chr(0x06).ToString()))    //Primo byte è solo l'ACK
                        {
                            // An ACK on its own ends the inner loop; any bytes after it stay in
                            // RXbufferUDP for the next turn.
                            RispostaUDP = "ACK";
                            firstrun = false;
                            if (RXbufferUDP.Length == 1)
                            {
                                RXbufferUDP = "";
                            }
                            else
                            {
                                RXbufferUDP = RXbufferUDP.Substring(1);
                            }

                        }
                        else if (RXbufferUDP.Substring(0, 1).Equals(Strings.Chr(0x15).ToString()))    //Primo byte è il NAK o comando non processato
                        {
                            RispostaUDP = "NAK";
                            firstrun = false;
                            WaitRispostaComandoUDP = false;
                            RXbufferUDP = "";
                        }
                    }
                    else if (isTimeout(DataIn, MaxTimeout))
                    {
                        return (false);
                    }
                }
                // Only NAK or ERR stop here. After a complete reply, RispostaUDP was reset to an
                // empty string, so that case goes on.
                if (RispostaUDP.Equals("NAK") || RispostaUDP.Equals("ERR"))       //Ho ricevuto NAK
                {
                    return (false);
                }

                // The printer's reply is acknowledged with 0x06 before its result code is judged.
                byte[] ACK = new byte[] { 0x6 };            //Se non c'è NAK o comando non processato invio ACK per chiudere
                RXUdpClient.Send(ACK, ACK.Length);
                
                // "00" means success. Any other code waits 50 ms and resends the command until
                // MaxTimeout, counted from DataIn, runs out.
                string localbuffer = RispostaComandoUDP.Substring(0, 2);
                switch (localbuffer)
                {
                    case "00":  //Risposta OK
                        return (true);

                    default:    //In attesa che si chiuda la rete
                        Thread.Sleep(50);

                        if (isTimeout(DataIn, MaxTimeout)) {    //Controllo condizioni di timeout
                            return (false);
                        }
                        break;
                }
            }
            //Se per qualche motivo non ho risposte finisco in timeout
            return (false);
        }

        //Funzione per valutare se è scaduto il timeout
        //Funzione utilizzata per Connessione UDP
        private bool isTimeout(DateTime DataIn, int MaxTimeout)
        {
            // Compares with >=, so a limit of 1000 ms counts as reached when exactly 1000 ms have
            // passed.
            TimeSpan TimeElapsed = DateTime.Now - DataIn;
            if (TimeElapsed.TotalMilliseconds >= MaxTimeout)
            {
                return (true);
            }
            return (false);
        }

        //Funzione per attendere il Buffer XML dei Corrispettivi
        //Funzione utilizzata per Connessione UDP
        private bool catturaXML(out bool buffercompleto)
        {
            // Polls RXUdpClient without sleeping and collects datagrams until "<<ENDE>>" appears
            // or 12000 ms have passed since this call began.
            buffercompleto = false;
            bool keepwaitingfor = true;
            RXbufferUDP = "";
            DateTime DataIn = DateTime.Now;
            int defaulttimeout = 12000;         //12000ms


            //Leggo il Buffer XML
            byte[] RXBytes;
            while (keepwaitingfor)
            {
                if (RXUdpClient.Available > 0)
                {
                    RXBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
                    RXbufferUDP += Encoding.Default.GetString(RXBytes);
                    // The search runs over the whole accumulated text, so a marker split across
                    // two datagrams is still found.
                    if (RXbufferUDP.IndexOf("<<ENDE>>") > -1)    //Se Buffer Scrittura completa
                    {
                        buffercompleto = true;
                        // The full buffer, including the marker and any bytes before the XML, goes
                        // to BufXMLcorr; ReadXMLcorrispetticoPerZ trims it afterwards.
                        BufXMLcorr = RXbufferUDP;
                        return (true);
                    }
                }
                if (isTimeout(DataIn, defaulttimeout)) {
                    return (false);
                }
            }
            // Reached only if the loop ends without returning; it returns success but leaves
            // buffercompleto false.
            return (true);  //Questo non dovrebbe mai avvenire
        }
        #endregion
    }
}
