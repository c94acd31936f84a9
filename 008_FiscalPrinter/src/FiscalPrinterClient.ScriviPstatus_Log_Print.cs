/*
 * Decodes printer status replies into the Pstatus flags, writes timestamped raw-debug log lines,
 * manages the log file, and sends command batches to the printer. The shared Ticket list carries
 * the commands: LoadSingleTicketCommand appends to it, PrintFullTicket sends what is already
 * there, and PrintAllCMD and PrintFileCMD first refill it from a CRLF-separated string or a text
 * file. Dest chooses the transport for every send: serial, UDP, or TCP for any other value, and
 * TCP is reconnected through InitTCP when it is inactive. Each batch send is repeated while
 * ScontrinoAnnullato is true after the pass, and Ticket is cleared only after a pass that
 * succeeds. ScriviLog records each step when raw debug is enabled.
 */
using System;
using System.IO;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {

        /// <summary>
        /// Reads three two-character hex fields at offsets 0, 3 and 6, with one separator character
        /// between fields. cRispo therefore needs at least eight characters, or Substring throws,
        /// and the device and fiscal fields must be valid hex, or Convert.ToInt32 throws a
        /// FormatException.
        /// </summary>
        private void ScriviPstatus(string cRispo, string cRispoFull)
        {
            // elaborazione risposta a comando PrintStatus
            int nValue = 0; // valore addetto all'identificazione singolo bit

            string cDevStatus = cRispo.Substring(0, 2); // primo byte (non utilizzato da protocollo)
            string cDevCode = cRispo.Substring(3, 2); // secondo byte risposta (Stato generale)
            string cFisStatus = cRispo.Substring(6, 2); // terzo byte (Stato fiscale)

            // The full and trimmed replies are stored before decoding, so they are available even
            // if a later conversion throws.
            Pstatus.FullString = cRispoFull;

            Pstatus.ACK = "ACK";
            Pstatus.LastReply = cRispo;

            // Copies the client's current error description, post-action and message code into the
            // reply part of Pstatus, alongside the decoded bits.
            Pstatus.reply.ErrorDescription = PostActionError;
            Pstatus.reply.ErrorPostAction = PostAction.ToString().Trim();
            Pstatus.reply.ErrorNumber = MsgCodice;

            // Azzeramento Struttura
            nValue = Convert.ToInt32(cDevCode, 16);
            Pstatus.Device.StatusCode = cDevCode;
            Pstatus.Device.Cutter = false;
            Pstatus.Device.Fconn = false;
            Pstatus.Device.TMout = false;
            Pstatus.Device.FFull = false;
            Pstatus.Device.Pconn = false;
            Pstatus.Device.BatWarn = false;
            Pstatus.Device.PPEnd = false;
            Pstatus.Device.Fatal = false;
            Pstatus.Device.Busy = false;

            // Bits are tested from the highest down and subtracted once matched, so each ">=" test
            // sees only the lower bits. For example, 0x94 = 148 matches 128 (Cutter on most
            // models) and leaves 20. That matches 16 (Pconn) and leaves 4, which matches 4 (PPEnd)
            // and leaves 0.
            if (nValue >= 128)
            {
                // The model comparison is case-insensitive. On AXONONE, bit 128 is still
                // subtracted but sets no flag.
                if(Model.ToUpper() != "AXONONE") Pstatus.Device.Cutter = true;
                nValue -= 128;
            }

            if (nValue >= 64)
            {
                // Bit 64 has a model-dependent meaning: Fconn on AXONONE, TMout on every other
                // model.
                if (Model.ToUpper() == "AXONONE")
                    Pstatus.Device.Fconn = true;
                else
                    Pstatus.Device.TMout = true;
                nValue -= 64;
            }

            if (nValue >= 32)
            {
                // On AXONONE, bit 32 is consumed without setting FFull.
                if (Model.ToUpper() != "AXONONE") Pstatus.Device.FFull = true;
                nValue -= 32;
            }

            if (nValue >= 16)
            {
                Pstatus.Device.Pconn = true;
                nValue -= 16;
            }

            if (nValue >= 8)
            {
                // Bit 8 also depends on the model: TMout on AXONONE, BatWarn otherwise. TMout can
                // therefore come from bit 64 or bit 8, depending on the model.
                if (Model.ToUpper() == "AXONONE")
                    Pstatus.Device.TMout = true;
                else
                    Pstatus.Device.BatWarn = true;
                nValue -= 8;
            }

            if (nValue >= 4)
            {
                Pstatus.Device.PPEnd = true;
                nValue -= 4;
            }

            if (nValue >= 2)
            {
                Pstatus.Device.Fatal = true;
                nValue -= 2;
            }

            // By now only bit 1 can remain, so testing "== 1" is the same as testing ">= 1".
            if (nValue == 1)
            {
                Pstatus.Device.Busy = true;
            }

            // The fiscal byte is decoded the same way, high bit first, after all its flags are
            // cleared.
            nValue = Convert.ToInt32(cFisStatus, 16);
            Pstatus.Fiscal.FiscalCode = cFisStatus;
            Pstatus.Fiscal.FFull = false;
            Pstatus.Fiscal.EJopen = false;
            Pstatus.Fiscal.COut = false;
            Pstatus.Fiscal.CIN = false;
            Pstatus.Fiscal.PayM = false;
            Pstatus.Fiscal.TROpen = false;
            Pstatus.Fiscal.DayOpen = false;
            Pstatus.Fiscal.Euro = false;
            Pstatus.Fiscal.DRopen = false;

            if (nValue >= 128)
            {
                // Bit 128 means FFull on AXONONE and EJopen on other models. Note that this FFull
                // belongs to the Fiscal part and is separate from Device.FFull.
                if (Model.ToUpper() == "AXONONE")
                    Pstatus.Fiscal.FFull = true;
                else
                    Pstatus.Fiscal.EJopen = true;
                nValue -= 128;
            }

            if (nValue >= 64)
            {
                Pstatus.Fiscal.COut = true;
                nValue -= 64;
            }

            if (nValue >= 32)
            {
                Pstatus.Fiscal.CIN = true;
                nValue -= 32;
            }

            if (nValue >= 16)
            {
                Pstatus.Fiscal.PayM = true;
                nValue -= 16;
            }

            if (nValue >= 8)
            {
                // Bit 8 sets no fiscal flag for any model. It is subtracted only so the tests for
                // 4, 2 and 1 see the lower bits alone.
                nValue -= 8;
            }

            if (nValue >= 4)
            {
                Pstatus.Fiscal.TROpen = true;
                nValue -= 4;
            }

            if (nValue >= 2)
            {
                Pstatus.Fiscal.DayOpen = true;
                nValue -= 2;
            }

            if (nValue == 1)
            {
                // The last bit means Euro on AXONONE and DRopen otherwise. For example, 0x05 sets
                // TROpen from bit 4 and then this flag from bit 1.
                if (Model.ToUpper() == "AXONONE")
                {
                    Pstatus.Fiscal.Euro = true;
                }
                else
                {
                    Pstatus.Fiscal.DRopen = true;
                }
            }
        }

// PROC: ScriviLog ----------------------------------------------------------------------------------
        private void ScriviLog(int nTipo, string cDato, int nTitolo = 0, int nSepa = 0)
        {

            // Server Raw Debug
            if (RawDebugActive == RawDebugActiveType.RawDebug_Off) { return; }

            // Gestione Compact
            if (RawDebugActive == RawDebugActiveType.RawDebugCompact && (nTipo == 2)) { return; }

            // Testata del buffer
           string Intestazione = String.Empty;

           // Execution gets here only when raw debug is on, and in compact mode only for entries
           // other than type 2. The date is formatted as ddMMyyyy and then rearranged by character
           // position into year-month-day: characters 4–7 are the year, 2–3 the month and 0–1 the
           // day.
           DateTime OraLog = DateTime.Today;
           Intestazione = OraLog.ToString("ddMMyyyy");
           Intestazione = Intestazione.Substring(4, 4) + "-" + Intestazione.Substring(2, 2) + "-" + Intestazione.Substring(0, 2);

           // The time parts are read from separate DateTime.Now calls rather than from OraLog,
           // which holds only the date.
           int horas = System.DateTime.Now.Hour;
           int minutos = System.DateTime.Now.Minute;
           int segundos = System.DateTime.Now.Second;
           int milisegundos = System.DateTime.Now.Millisecond;

           // The time parts are zero-padded to two digits, and milliseconds to three, so 5 ms
           // becomes "005" and the header ends as HH.mm.ss.fff.
           string cOre = horas.ToString().Trim().PadLeft(2, '0');
           string cMin = minutos.ToString().Trim().PadLeft(2, '0');
           string cSec = segundos.ToString().Trim().PadLeft(2, '0');
           string cMil = milisegundos.ToString().Trim().PadLeft(3, '0');

           Intestazione = Intestazione + " " + cOre + "." + cMin + "." + cSec + "." + cMil;

           string cSepa = "==============================================================================================================";

           string cRigaTestata = String.Empty;
           string cRigaTitolo = String.Empty;
           // nSepa chooses the separator lines: 1 puts one before the entry, 2 puts one after, 3
           // does both, and any other value adds none.
           if (nSepa == 1 || nSepa == 3)  cRigaTestata = cSepa + "\r\n";

           // nTitolo values 1 to 4 add an extra header line with a fixed title. Any other positive
           // value still adds a header line, but with an empty title after " - ".
           if (nTitolo > 0)
           {
               switch (nTitolo)
               {
                   case 1:
                       cRigaTitolo = "Inizializzazione Porta RS232 / VCOM";
                       break;
                   case 2:
                       cRigaTitolo = "Inizializzazione connessione UDP / TCP";
                       break;
                   case 3:
                       cRigaTitolo = "Chiusura connessione UDP / TCP";
                       break;
                   case 4:
                       cRigaTitolo = "Chiusura Porta RS232 / VCOM";
                       break;
               }
               cRigaTestata = cRigaTestata + Intestazione + " - " + cRigaTitolo + "\r\n";
           }

           // The data line is always written with the same timestamp header. A title and
           // separators only add lines around it.
           cRigaTestata = cRigaTestata + Intestazione + " - " + cDato;
           if (nSepa == 2 || nSepa == 3) cRigaTestata = cRigaTestata + "\r\n" + cSepa;

           // SCRITTURA FILE RAW DEBUG
            try
            {
                // The StreamWriter opens RawDebugFile in append mode, creating it if needed, and
                // the file is opened and released on every call. Any I/O exception is printed to
                // the console and swallowed, so a logging failure never interrupts a print
                // operation.
                using (System.IO.StreamWriter objDebug = new System.IO.StreamWriter(RawDebugFile, true))
                {
                    objDebug.WriteLine(cRigaTestata);
                    objDebug.Close();
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message);
            }

        }

// FUNZ: Cancella LOG ---------------------------------------------------------
        public bool DeleteLOG()
        {

            // Returns true only when the file existed and was deleted. A missing file or a failed
            // delete both return false.
            bool bRetVal = false;

            // Se il file esiste allora prova a cancellarlo
            if (File.Exists(this.RawDebugFile))
            {
                try
                {
                    File.Delete(this.RawDebugFile);
                    bRetVal = true;
                }
                catch { bRetVal = false; }
            }

            return bRetVal;
        }


// FUNZ: Sposta LOG -----------------------------------------------------------
        public bool MoveLOG(string NewPath)
        {

            // Any exception from the checks, the copy or the delete is caught, and the method
            // returns false.
            bool bRetVal = false;

            // Controlla i Path
            try
            {
                // Se la cartella Destinazione esiste ed esiste il file sorgente
                if (Directory.Exists(Path.GetDirectoryName(NewPath)) && File.Exists(this.RawDebugFile))
                {
                    // The log is copied with overwrite and then deleted, so an existing file at
                    // NewPath is replaced. If the delete fails, the copy remains but the method
                    // still reports false.
                    File.Copy(this.RawDebugFile, NewPath, true);
                    File.Delete(this.RawDebugFile);
                    bRetVal = true;
                }
            }
            catch { bRetVal = false; }

            return bRetVal;
        }

// FUNZ: LoadCommand -------------------------------------------------------------
        public long LoadSingleTicketCommand(string CMD)
        {
            // The command is appended without any check and is sent later by PrintFullTicket. The
            // return value is the list size after the add, so the first command loaded into an
            // empty Ticket returns 1.
            int OldCount = Ticket.Count;
            Ticket.Add(CMD);
            int TryCount = OldCount + 1;
            long NewCount = Ticket.Count;
            ScriviLog(1, "LoadSingleTicketCommand: " + CMD, 0, 0);
            return NewCount;
        }
// FUNZ: Invio comando singolo e stampa ------------------------------
        public bool PrintSingleCMD(string CMD, out string Risposta)
        {
            // Sends one command immediately through the transport chosen by Dest, without using
            // Ticket.
            bool bRetVal = false;
            Risposta = String.Empty;
            bool Callable = false;

            // Both fields are reset so that a reply or cancellation left over from an earlier call
            // is not mistaken for this one. The send routines fill RispostaSingleCMD.
            ScontrinoAnnullato = false;
            RispostaSingleCMD = String.Empty;

            ScriviLog(1, "PrintSingleCommand: " + CMD, 0, 1);
            // Seleziona la modalita' di comunicazione
            if (Dest == PortTypeEnum.SerialPort)
            {
                Callable = InviaSingleRS232(CMD);
            }
            else if (Dest == PortTypeEnum.UDP)
            {
                Callable = InviaSingleUDP(CMD);
            }
            else
            {
                Callable = InviaSingleTCP(CMD);
            }

            // When the send succeeds, the reply is returned whole and the method reports true.
            if (Callable)
            {
                bRetVal = true;
                Risposta = RispostaSingleCMD;
                ScriviLog(1, "PrintSingleCommand: OK - Risposta: " + RispostaSingleCMD, 0, 2);
            }
            else
            {
                // If the send fails and Attiva_EccezioniReply is set, some replies are still
                // accepted by their first two characters. Replies starting "53" or "78" count as
                // success and are cut to nine characters (eight in the log). A reply starting "52"
                // counts as success and is kept whole. Any other reply is a failure. These
                // branches read at least two characters, and the 53/78 branch reads nine.
                if (Attiva_EccezioniReply)
                {
                    if (RispostaSingleCMD.Substring(0, 2) == "53" || RispostaSingleCMD.Substring(0, 2) == "78")
                    {
                        ScriviLog(1, "PrintSingleCommand: OK - Risposta: " + RispostaSingleCMD.Substring(0, 8), 0, 2);
                        bRetVal = true;
                        Risposta = RispostaSingleCMD.Substring(0, 9);
                    }
                    else if (RispostaSingleCMD.Substring(0, 2) == "52")
                    {
                        ScriviLog(1, "PrintSingleCommand: OK - Risposta: " + RispostaSingleCMD, 0, 2);
                        bRetVal = true;
                        Risposta = RispostaSingleCMD;
                    }
                    else
                    {
                        ScriviLog(1, "PrintSingleCommand: NON OK - Risposta: " + RispostaSingleCMD, 0, 2);
                        bRetVal = false;
                        Risposta = RispostaSingleCMD;
                    }
                }
                else
                {
                    ScriviLog(1, "PrintSingleCommand: NON OK - Risposta: " + RispostaSingleCMD, 0, 2);
                    bRetVal = false;
                    Risposta = RispostaSingleCMD;
                }
            }

            return bRetVal;
        }

// FUNZ: Stampa comandi in Ticket ---------------------------------------------------
        public bool PrintFullTicket()
        {
            // Sends the commands already in Ticket. Before each pass it rechecks the transport and
            // that Ticket is not empty, and the loop repeats as long as a pass ends with
            // ScontrinoAnnullato true.
            bool bRetVal = false;
            ScriviLog(1, "Avvio PrintFullTicket", 0, 1);

// Variabili Locali           
            bool result = false;

            // Once ContinueFlag is cleared it is never set again, so any failed precondition ends
            // the loop on that pass without sending.
            bool ContinueFlag = true;
            bool EseguiStampa = true;

            // Ciclo Stampa
            while (EseguiStampa)
            {
                // Seleziona la modalita' di comunicazione
                if (Dest == PortTypeEnum.SerialPort)
                {
                    // Controllo porta sia attiva
                    if (!COMattiva)
                    {
                        ContinueFlag = false;
                        bRetVal = false;
                        ScriviLog(1, "Errore in PrintFullTicket: porta RS232 / VCOM non attiva", 0, 2);
                    }

                    // Controllo Comandi in Buffer Ticket
                    if (ContinueFlag && (Ticket.Count == 0))
                    {
                        ContinueFlag = false;
                        bRetVal = false;
                        ScriviLog(1, "Errore in PrintFullTicket: nessun Comando in Ticket", 0, 2);
                    }
                    // Invio comando
                    if (ContinueFlag)
                    {
                        // The flag is cleared right before the send, so a true value afterward can
                        // only come from this pass.
                        ScontrinoAnnullato = false;
                        result = InviaComandiRS232();
                    }
                }
                else if (Dest == PortTypeEnum.UDP)
                {
                    // Controllo porta sia attiva
                    if (!ServizioUDPattivo)
                    {
                        ContinueFlag = false;
                        bRetVal = false;
                        ScriviLog(1, "Errore in PrintFullTicket: comunicazione UDP non attiva", 0, 2);
                    }

                    // Controllo Comandi in Buffer Ticket
                    if (ContinueFlag && (Ticket.Count == 0))
                    {
                        ContinueFlag = false;
                        bRetVal = false;
                        ScriviLog(1, "Errore in PrintFullTicket: nessun Comando in Ticket", 0, 2);
                    }
                    // Invio comando
                    if (ContinueFlag)
                    {
                        ScontrinoAnnullato = false;
                        result = InviaComandiUDP();
                    }
                }
                else
                {
                    // Controllo comunicazione sia attiva
                    if (!ServizioTCPattivo)
                    {
                        // A TCP link that is down gets one reconnection attempt per pass before
                        // the pass is treated as a failure.
                        InitTCP(TCPPort, TCPAddress);

                        if (!ServizioTCPattivo)
                        {
                            ContinueFlag = false;
                            bRetVal = false;
                            ScriviLog(1, "Errore in PrintFullTicket: comunicazione TCP non attiva", 0, 2);
                        }

                    }
                    // Controllo Comandi in Buffer Ticket
                    if (ContinueFlag && (Ticket.Count == 0))
                    {
                        ContinueFlag = false;
                        bRetVal = false;
                        ScriviLog(1, "Errore in PrintFullTicket: nessun Comando in Ticket", 0, 2);
                    }
                    // Invio comando
                    if (ContinueFlag)
                    {
                        ScontrinoAnnullato = false;
                        result = InviaComandiTCP();
                    }
                }

                // Funzione controllo errori lettura buffer
                if (!ContinueFlag)
                {
                    // A failed precondition has already been logged, so here the loop just stops
                    // and returns false.
                    bRetVal = ContinueFlag;
                    EseguiStampa = false;
                }
                else if (!result)
                {
                    // A failed send stops at once, without retrying, and leaves Ticket intact so a
                    // later call can send it again.
                    bRetVal = false;
                    ScriviLog(1, "Fine PrintFullTicket: stampa non eseguita correttamente", 0, 2);
                    EseguiStampa = false;
                }
                else if (ScontrinoAnnullato)
                {
                    // After a cancelled receipt the loop runs again and sends the same Ticket from
                    // the start. There is no limit on the number of passes.
                    ScontrinoAnnullato = false;
                    ScriviLog(1, "PrintFullTicket: scontrino annullato, avvio ristampa scontrino", 0, 0);
                }
                else
                {
                    EseguiStampa = false;
                    // Ticket is cleared only after a complete, uncancelled pass, so the next batch
                    // starts empty.
                    Ticket.Clear();
                    bRetVal = true;
                    ScriviLog(1, "Fine PrintFullTicket: stampa eseguita", 0, 2);
                }
            }

            return bRetVal;

        }
// FUNZ: Stampa Comandi Buffer -------------------------------------------
        public bool PrintAllCMD(string Buffer, bool CheckFormato)
        {
            // Unlike PrintFullTicket, this checks the transport once, before the loop, and builds
            // Ticket from Buffer. Any commands loaded earlier are replaced.
            bool bRetVal = false;
            ScriviLog(1, "Avvio PrintAllCMD", 0, 1);

// Variabili Locali           
            bool result = false;

            bool ContinueFlag = true;
            bool EseguiStampa = false;

            string SingleCommand = String.Empty;
            int Pos = 0;
            string LocalBuffer = String.Empty;

            // Seleziona la modalita' di comunicazione
            if (Dest == PortTypeEnum.SerialPort)
            {
                // Controllo porta sia attiva
                if (!COMattiva)
                {
                    ContinueFlag = false;
                    bRetVal = false;
                    ScriviLog(1, "Errore in PrintAllCMD: porta RS232 / VCOM non attiva", 0, 2);
                }
            }
            else if (Dest == PortTypeEnum.UDP)
            {
                // Controllo porta sia attiva
                if (!ServizioUDPattivo)
                {
                    ContinueFlag = false;
                    bRetVal = false;
                    ScriviLog(1, "Errore in PrintAllCMD: comunicazione UDP non attiva", 0, 2);
                }
            }
            else
            {
                // Controllo comunicazione sia attiva
                if (!ServizioTCPattivo)
                {
                    InitTCP(TCPPort, TCPAddress);

                    if (!ServizioTCPattivo)
                    {
                        ContinueFlag = false;
                        bRetVal = false;
                        ScriviLog(1, "Errore in PrintAllCMD: comunicazione TCP non attiva", 0, 2);
                    }
                }
            }

            // Controllo Utilizzo Buffer
            if (ContinueFlag && (Buffer.Trim().Length == 0))
            {
                ContinueFlag = false;
                bRetVal = false;
                ScriviLog(1, "Errore in PrintAllCMD: buffer comandi vuoto", 0, 2);
            }

            // Trasferisci comandi dal buffer ticket
            if (ContinueFlag)
            {
                // Buffer is split on CRLF, and each piece is trimmed and added. Text after the
                // last CRLF is dropped, so "A\r\nB" loads only "A", while "A\r\nB\r\n" loads "A"
                // and "B". An empty line is added as an empty command.
                LocalBuffer = Buffer;
                Ticket.Clear();
                while (LocalBuffer.Length > 0)
                {
                    Pos = LocalBuffer.IndexOf("\r\n");
                    if (Pos == -1)
                    {
                        LocalBuffer = String.Empty;
                    }
                    else
                    {
                        SingleCommand = LocalBuffer.Substring(0, Pos).Trim();
                        LocalBuffer = LocalBuffer.Substring(Pos + 2);
                        Ticket.Add(SingleCommand);
                    }

                }
                // A buffer with no CRLF at all leaves Ticket empty, and the method returns false
                // without a log line.
                if (Ticket.Count == 0)
                {
                    ContinueFlag = false;
                    bRetVal = false;
                }
            }


            // Controlla il formato dei comandi
            if (ContinueFlag)
            {
                // Setting CheckFormato only writes a type-2 log entry, which is skipped in compact
                // mode. The commands are sent as they are.
                if (CheckFormato) ScriviLog(2, "Funzione CheckFormat rimossa, richiesta ignorata", 0,0);
            }

            // Ciclo Stampa
            if (ContinueFlag)
            {
                EseguiStampa = true;
                while (EseguiStampa)
                {
                    // Each pass resends the whole Ticket. The pass repeats while
                    // ScontrinoAnnullato is true afterward, stops with false on a failed send, and
                    // clears Ticket on success.
                    ScontrinoAnnullato = false;
                    // Seleziona la modalita' di comunicazione
                    if (Dest == PortTypeEnum.SerialPort)
                    {
                        result = InviaComandiRS232();
                    }
                    else if (Dest == PortTypeEnum.UDP)
                    {
                        result = InviaComandiUDP();
                    }
                    else
                    {
                        result = InviaComandiTCP();
                    }

                    // Funzione controllo errori lettura buffer
                    if (!result)
                    {
                        bRetVal = false;
                        EseguiStampa = false;
                        ScriviLog(1, "Fine PrintAllCMD: stampa non eseguita correttamente", 0, 2);
                    }
                    else if (ScontrinoAnnullato)
                    {
                        ScontrinoAnnullato = false;
                        ScriviLog(1, "PrintAllCMD: scontrino annullato, avvio ristampa scontrino", 0, 0);
                    }
                    else
                    {
                        EseguiStampa = false;
                        Ticket.Clear();
                        bRetVal = true;
                        ScriviLog(1, "Fine PrintAllCMD: stampa eseguita", 0, 2);
                    }

                }

            }


            return bRetVal;
        }
// FUNZ: Stampa comandi da file -------------------------------------------
        public bool PrintFileCMD(string FilePathAndName, bool CancellaFile, bool CheckFormato)
        {
            // Loads Ticket from a text file, one trimmed command per line, and sends it with the
            // same retry loop as PrintAllCMD. It can optionally delete the file after a successful
            // print.
            bool bRetVal = false;
            ScriviLog(1, "Avvio PrintFileCMD", 0, 1);

// Variabili Locali           
            bool result = false;

            bool ContinueFlag = true;
            bool EseguiStampa = false;
             string AbsoluteFilePath = String.Empty;
           
            string SingleCommand = String.Empty;
            bool ErrorComandFile = false;
            string LinCont = String.Empty;

// Seleziona la modalita' di comunicazione
            if (Dest == PortTypeEnum.SerialPort)
            {
// Controllo porta sia attiva
                if (!COMattiva)
                {
                    ContinueFlag = false;
                    bRetVal = false;
                    ScriviLog(1, "Errore in PrintFileCMD: porta RS232 / VCOM non attiva", 0, 2);
               }
            }
            else if (Dest == PortTypeEnum.UDP)
            {
// Controllo porta sia attiva
                if (!ServizioUDPattivo)
                {
                    ContinueFlag = false;
                    bRetVal = false;
                    ScriviLog(1, "Errore in PrintFileCMD: comunicazione UDP non attiva", 0, 2);
                }
            }
            else
            {
// Controllo comunicazione sia attiva
                if (!ServizioTCPattivo)
                {
                    InitTCP(TCPPort, TCPAddress);

                    if (!ServizioTCPattivo)
                    {
                        ContinueFlag = false;
                        bRetVal = false;
                        ScriviLog(1, "Errore in PrintFileCMD: comunicazione TCP non attiva", 0, 2);
                    }

                }
            }

// Assegna e controlla Path file
            if (ContinueFlag && (FilePathAndName.Trim().Length == 0))
            {
                ContinueFlag = false;
                bRetVal = false;
                ScriviLog(1, "Errore in PrintFileCMD: Path e Nome File Comandi non presente", 0, 2);
            }
            if (ContinueFlag)
            {
                AbsoluteFilePath = FilePathAndName;
                // File.Exists also returns false for an invalid or inaccessible path, so those
                // cases are reported as a missing file.
                if (!File.Exists(AbsoluteFilePath))
                {
                    ContinueFlag = false;
                    bRetVal = false;
                    ScriviLog(1, "Errore in PrintFileCMD: File Comandi non trovato", 0, 2);
                }
            }

// Legge dal file e lo inserisce nel buffer
            if (ContinueFlag)
            {
                // Ticket is cleared before reading, so commands loaded earlier are replaced by the
                // file's lines.
                Ticket.Clear();
                try
                {
                    using (StreamReader objFileCMD = new StreamReader(AbsoluteFilePath))
                    {
                        while (objFileCMD.Peek() >= 0)
                        {
                            LinCont = objFileCMD.ReadLine();
                            if (LinCont.Trim().Length > 0)
                            {
                                SingleCommand = LinCont.Trim();
                                Ticket.Add(SingleCommand);
                            }
                            else
                            {
                                objFileCMD.Close();
                                ErrorComandFile = true;
                            }
                        }
                    }
                }
                catch
                {
                    ErrorComandFile = true;
                }
                // On a structure error, the lines read before the failure stay in Ticket, but
                // nothing is sent.
                if (ErrorComandFile)
                {
                    ContinueFlag = false;
                    bRetVal = false;
                    ScriviLog(1, "Errore in PrintFileCMD: struttura file comandi errata", 0, 2);
                }
            }

            // An empty file reaches this point with no commands and returns false.
            if (ContinueFlag && (Ticket.Count == 0))
                {
                    ContinueFlag = false;
                    ScriviLog(1, "Errore in PrintFileCMD: nessun Comando in Ticket", 0, 2);
                    bRetVal = false;
                }


// Controlla il formato dei comandi
            if (ContinueFlag)
            {
                if (CheckFormato) ScriviLog(2, "Funzione CheckFormat rimossa, richiesta ignorata", 0,0);
            }

// Ciclo di Stampa
            if (ContinueFlag)
            {
                EseguiStampa = true;
                while (EseguiStampa)
                {
                    // Each pass resends the whole Ticket, and it repeats while ScontrinoAnnullato
                    // is true after the send.
                    ScontrinoAnnullato = false;
// Seleziona la modalita' di comunicazione
                    if (Dest == PortTypeEnum.SerialPort)
                    {
                        result = InviaComandiRS232();
                    }
                    else if (Dest == PortTypeEnum.UDP)
                    {
                        result = InviaComandiUDP();
                    }
                    else
                    {
                        result = InviaComandiTCP();
                    }

// Esegue le funzioni di controllo finali sul ritorno dal buffer
                    if (!result)
                    {
                        bRetVal = false;
                        EseguiStampa = false;
                        ScriviLog(1, "Fine PrintFileCMD: stampa non eseguita correttamente", 0, 2);
                    }
                    else if (ScontrinoAnnullato)
                    {
                        ScontrinoAnnullato = false;
                        ScriviLog(1, "PrintFileCMD: scontrino annullato, avvio ristampa scontrino", 0, 0);
                    }
                    else
                    {
                        Ticket.Clear();
                        bRetVal = true;
                        ScriviLog(1, "Fine PrintFileCMD: stampa eseguita", 0, 2);

                        // The command file is deleted only after a successful print. A delete
                        // error is ignored, and the method still returns true.
                        if (CancellaFile)
                        {
                            try
                            {

                                File.Delete(AbsoluteFilePath);
                            }
                            catch
                            {
                            }
                        }
                        EseguiStampa = false;
                    }

                }

            }

            return bRetVal;
        }
    }
}
