/*
 * Sends one command to a printer over the TCP stream held in netstream and client1, and runs the
 * retry dialogue that the printer's reply calls for. A second, separate helper wraps a command in
 * an STX/ETX frame with a two-digit checksum. InviaSingleTCP calls InitTCP when ServizioTCPattivo
 * is false. It then writes the command with a trailing slash, polls netstream until a reply
 * arrives or TimeOut runs out, and branches on the reply's first two characters. Busy, paper-end,
 * door and display codes, the 75/74 codes for '-/' commands, and PostAction each decide what
 * happens next: resend the original, send a '?/' check first, send '@/1/1//1/1///0/', or stop.
 * Outcome text goes to RispostaSingleCMD, the condition flags are rewritten on every reply, and
 * the result is true only when the caller's command is answered with '00'.
 */
using System;
using System.IO;
using System.Net.Sockets;
using System.Threading;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        /// <summary>
        /// Returns true only when the printer answers '00' to the caller's command, possibly after
        /// checks and retries. Every other outcome returns false, and most of them put a reason in
        /// RispostaSingleCMD. The command may be passed with or without its trailing '/'. While
        /// MaxRetrySingle is 0, retryable replies have no upper bound, so the call keeps going for
        /// as long as the printer keeps sending such codes.
        /// </summary>
        private bool InviaSingleTCP(string cComando)
        {
            // This local flag shadows the method name and is the value returned at the end. Each
            // failure branch below sets it back to false.
            bool InviaSingleTCP = false;
            bool TCPfail = false;

            // InitTCP is tried once. The flag is read again right after it, so the reconnect only
            // counts if ServizioTCPattivo is true afterwards; otherwise the failure branch runs
            // and nothing is sent.
            if (!ServizioTCPattivo)
            {
                InitTCP(TCPPort, TCPAddress);
            }

            if (ServizioTCPattivo)
            {
                // Building a BinaryWriter and a BinaryReader over netstream acts as a check on the
                // stream. Their constructors throw if the stream is null, not writable or not
                // readable, and the catch turns that into TCPfail. The two objects are not used
                // afterwards.
                try
                {
                    BinaryWriter writer = new BinaryWriter(netstream);
                    BinaryReader reader = new BinaryReader(netstream);
                }
                catch
                {
                    TCPfail = true;
                }
            }
            else
            {
                TCPfail = true;
            }

            // Errors from closing are swallowed, because netstream or client1 may already be
            // closed or null at this point. The send loop is then skipped and the method returns
            // false.
            if (TCPfail)
            {
                InviaSingleTCP = false;

                try
                {
                    netstream.Close();
                    client1.Close();
                }
                catch
                {
                }

                InviaSingleTCP = false;
            }
            else
            {
                InviaSingleTCP = true;
            }

            if (InviaSingleTCP)
            {
                // Loop state. doMess_1A asks the next pass to send the '?/' check instead of the
                // command. doCarteMessage marks a reply as the answer to that check. COMget marks
                // a receive timeout, and doRcv marks that a reply was read. cCOMlett keeps the
                // caller's command so any retry can restore it after cComando has been replaced.
                bool TimeOutError = false;
                bool COMget = false;
                bool doCarteMessage = false;
                bool doMess_1A = false;
                bool SerialConnected = false;
                int retryCount = 0;
                long timeOutCont = 0;
                int MaxRetrySingle = 0;
                bool doLoop = false;
                bool doRcv = false;
                string cMessage = "";
                string LastMess = "";
                string cCOMlett = cComando;
                // This is the single receive buffer. Each reply comes from one Read call, so at
                // most 1024 bytes of whatever is available at that moment form the message.
                byte[] datianviare = new byte[1024];

                // A TimeoutReply of 0 is replaced in the field itself, so later calls also see
                // 15000. The polling below counts this value in 10 ms steps, which makes it
                // milliseconds.
                if (TimeoutReply == 0)
                {
                    TimeoutReply = 15000;
                }

                // TimeOut is a local copy so the RESO sequence can lower it to 7000 without
                // touching TimeoutReply. Once lowered, it stays at 7000 for every later pass of
                // this call.
                long TimeOut = TimeoutReply;

                // MaxRetrySingle is local, so the 75 branch can set it to 0 (no limit) for this
                // call without changing MaxRetryCMD.
                MaxRetrySingle = MaxRetryCMD;
                retryCount = 0;

                // Clearing the memo on entry means the '00' branch cannot replay a RESO command
                // stored by an earlier call.
                MemoComandoReso = "";

                // acquisicto i primi due caratteri, per poter identificare un eventuale comando di reso (-/)
                string command = "";
                // Commands shorter than two characters leave command empty, so the 75 and 74
                // branches can never match for them.
                if (cComando.Length > 1)
                {
                    command = cComando.Substring(0, 2);
                }

                // loop di invio, con eventuali ridichiarazioni dell'ultimo comando
                doLoop = true;
                // Each pass sends one command and handles one reply. That command is the caller's,
                // '?/', '@/1/1//1/1///0/' or the stored RESO command. Only terminal outcomes clear
                // doLoop, so a retryable code simply leads to another pass.
                while (doLoop)
                {
                    // A pending doMess_1A is consumed here. '?/' replaces cComando, and
                    // doCarteMessage is set so that a '00' to the check restores cCOMlett instead
                    // of ending the call.
                    if (!doMess_1A)
                    {
                        doCarteMessage = false;
                        ScriviLog(2, "Elaboro comando <" + cComando + ">", 0, 0);
                    }
                    else
                    {
                        doMess_1A = false;
                        doCarteMessage = true;
                        cComando = @"?/";
                        ScriviLog(2, "Invio Comando di Check '?/'", 0, 0);
                    }

                    
                    // Only the caller's own command can be empty, because later passes use
                    // cCOMlett or fixed strings. An empty command therefore ends the call on the
                    // first pass with 'Comando vuoto'.
                    if (cComando.Length > 0)
                    {
                        // Every sent command ends with '/'. For example, "ABC" becomes "ABC/",
                        // while "?/" and "@/1/1//1/1///0/" go out unchanged.
                        if (cComando.Substring(cComando.Length - 1, 1) != "/")
                        {
                            cComando = cComando + "/";
                        }

                        // These per-pass resets give each send, retries included, the full TimeOut
                        // and an empty receive text.
                        COMget = false;
                        timeOutCont = 0;
                        TCPfail = false;
                        doRcv = false;
                        LastMess = "";
                        cMessage = "";

                        try
                        {
                            if (netstream.CanWrite)
                            {
                                // The text is encoded with Encoding.Default, whose code page
                                // depends on the runtime and system. It is written raw, without
                                // the STX, checksum and ETX framing that CompletaSF20 builds.
                                byte[] sendBytes = System.Text.Encoding.Default.GetBytes(cComando);
                                var writer = new BinaryWriter(netstream);
                                writer.Write(sendBytes, 0, sendBytes.Length);
                            }
                            else
                            {
                                // If the stream cannot be written, the call ends at the else
                                // branch below, which logs 'Comando abbandonato'.
                                TCPfail = true;
                            }

                            if (!TCPfail)
                            {
                                if (netstream.CanRead)
                                {
                                    // Every 10 ms the loop checks DataAvailable and adds 10 to
                                    // timeOutCont. It stops after the first non-empty read (doRcv)
                                    // or once timeOutCont reaches TimeOut (COMget); with 15000
                                    // that is at most 1500 polls. The sleep and the count also run
                                    // on the pass that reads data. A reply that arrives on the
                                    // last step therefore sets both flags and is handled as a
                                    // timeout.
                                    while (!COMget && !doRcv)
                                    {
                                        if (netstream.DataAvailable)
                                        {
                                            var reader = new BinaryReader(netstream);
                                            int numberOfBytesRead = reader.Read(datianviare, 0, datianviare.Length);

                                            // A zero-byte read is treated as the peer closing the
                                            // connection. The service flag is cleared, the stream
                                            // and socket are closed, and TimeOutError keeps this
                                            // pass from parsing any reply.
                                            if (numberOfBytesRead == 0)
                                            {
                                                TimeOutError = true;
                                                InviaSingleTCP = false;
                                                ServizioTCPattivo = false;

                                                doRcv = true;

                                                try
                                                {
                                                    netstream.Close();
                                                    client1.Close();
                                                }
                                                catch
                                                {
                                                }
                                            }
                                            else
                                            {
                                                // Polling stops after this single read, so cMessage
                                                // and LastMess both hold exactly this chunk.
                                                cMessage = cMessage + System.Text.Encoding.Default.GetString(datianviare, 0, numberOfBytesRead);
                                                LastMess = cMessage;
                                                doRcv = true;
                                            }
                                        }

                                        Thread.Sleep(10);
                                        timeOutCont = timeOutCont + 10;

                                        if (timeOutCont >= TimeOut)
                                        {
                                            COMget = true;
                                        }
                                    }

                                    // A timeout ends the call at once, whatever retries
                                    // MaxRetrySingle would still allow.
                                    if (COMget)
                                    {
                                        COMget = false;
                                        RispostaSingleCMD = "Timeout su invio comando";
                                        ScriviLog(2, "Timeout in ricezione risposta a invio Comando", 0, 0);
                                        doLoop = false;
                                        InviaSingleTCP = false;
                                    }
                                    else
                                    {
                                        // The first two characters of the reply are the status
                                        // code used for branching, and the first eight go to
                                        // ScriviPstatus. A reply shorter than eight characters
                                        // makes Substring throw. The catch below then ends the
                                        // call with false.
                                        if (!TimeOutError)
                                        {
                                            ScriviLog(2, "Ricevuto messaggio :" + LastMess, 0, 0);
                                            string cPostionError = LastMess.Substring(0, 2);
                                            string cDesc = "";
                                            string cDescB = "";
                                            // DammiPostaction is called with the two-character
                                            // code before any branch runs. The final else branch
                                            // then reads PostAction and PostActionError.
                                            DammiPostaction(cPostionError);
                                            ScriviPstatus(LastMess.Substring(0, 8), LastMess);

                                            // All four flags are cleared on every reply, and only
                                            // the matching branch sets its own flag back to true.
                                            // After the call they describe the last reply only;
                                            // for example, a paper-end reply followed by '00'
                                            // leaves FineCarta false.
                                            FineCarta = false;
                                            SportelloAperto = false;
                                            DisplayDisconnesso = false;
                                            StatoNonOK = false;

                                            // What '00' means depends on what was just sent. It
                                            // may close the RESO recovery, answer a '?/' check, or
                                            // confirm the caller's command.
                                            if (cPostionError == "00")
                                            {
                                                // This is the last step of the RESO recovery.
                                                // '@/1/1//1/1///0/' was accepted, so the stored
                                                // command is resent with a 7000 ms timeout and the
                                                // memo is cleared. Trace: '-/…' gets 75, which
                                                // stores it and resends it. That gets 74, which
                                                // sends '@/1/1//1/1///0/'. The '00' to that reaches
                                                // this branch and resends '-/…', and a final '00'
                                                // returns true.
                                                if (MemoComandoReso.Length > 0 && cComando == @"@/1/1//1/1///0/")
                                                {
                                                    ScriviLog(2, "Reinvio del comando di RESO: " + MemoComandoReso + " dopo invio del comando @/1/1//1/1///0/ OK", 0, 0);
                                                    doMess_1A = false;
                                                    doCarteMessage = false;
                                                    cComando = MemoComandoReso;
                                                    MemoComandoReso = "";
                                                    TimeOut = 7000;
                                                }
                                                else
                                                {
                                                    ScriviLog(2, "Condizione stampante : OK", 0, 0);
                                                    // A '00' to a real command is the only exit that
                                                    // keeps the result true. A '00' to '?/' only shows
                                                    // the printer is ready again, so the caller's
                                                    // command is restored for the next pass.
                                                    if (!doCarteMessage)
                                                    {
                                                        RispostaSingleCMD = LastMess;
                                                        doLoop = false;
                                                    }
                                                    else
                                                    {
                                                        doMess_1A = false;
                                                        doCarteMessage = false;
                                                        cComando = cCOMlett;
                                                    }
                                                }
                                            }
                                            else if (cPostionError == "1A")
                                            {
                                                // On busy, the caller's command is resent after 50
                                                // ms without a '?/' check. retryCount is shared by
                                                // every retryable code in this call and is compared
                                                // before it is incremented. With MaxRetrySingle 3,
                                                // the fourth retryable reply ends the call.
                                                ScriviLog(2, "Condizione stampante : STAMPANTE BUSY", 0, 0);
                                                if (MaxRetrySingle > 0)
                                                {
                                                    if (retryCount == MaxRetrySingle)
                                                    {
                                                        RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando su BUSY";
                                                        ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando su BUSY", 0, 0);
                                                        doLoop = false;
                                                        InviaSingleTCP = false;
                                                    }
                                                    else
                                                    {
                                                        retryCount = retryCount + 1;
                                                        Thread.Sleep(50);
                                                        doMess_1A = false;
                                                        doCarteMessage = false;
                                                        cComando = cCOMlett;
                                                    }
                                                }
                                                else
                                                {
                                                    // With MaxRetrySingle at 0, busy retries are
                                                    // unlimited and retryCount is not advanced.
                                                    Thread.Sleep(50);
                                                    doMess_1A = false;
                                                    doCarteMessage = false;
                                                    cComando = cCOMlett;
                                                }
                                            }
                                            else if (cPostionError == cPaperEnd)
                                            {
                                                // Paper end sets FineCarta and StatoNonOK and counts
                                                // as a retry like busy. The difference is that
                                                // doMess_1A makes the next pass send '?/' first. The
                                                // caller's command is resent only after that check
                                                // answers '00'; another paper-end reply to the check
                                                // counts as a further retry.
                                                ScriviLog(2, "Condizione stampante : CARTA FINITA", 0, 0);
                                                FineCarta = true;
                                                StatoNonOK = true;
                                                if (MaxRetrySingle > 0)
                                                {
                                                    if (retryCount == MaxRetrySingle)
                                                    {
                                                        RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando su FINE CARTA";
                                                        ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando su FINE CARTA", 0, 0);
                                                        doLoop = false;
                                                        InviaSingleTCP = false;
                                                    }
                                                    else
                                                    {
                                                        retryCount = retryCount + 1;
                                                        Thread.Sleep(50);
                                                        doMess_1A = true;
                                                        doCarteMessage = false;
                                                        cComando = cCOMlett;
                                                    }
                                                }
                                                else
                                                {
                                                    Thread.Sleep(50);
                                                    doMess_1A = true;
                                                    doCarteMessage = false;
                                                    cComando = cCOMlett;
                                                }
                                            }
                                            else if (cPostionError == cSpoOpen)
                                            {
                                                // This uses the same retry-through-check handling as
                                                // the paper-end branch, but flags SportelloAperto.
                                                ScriviLog(2, "Condizione stampante : SPORTELLO APERTO", 0, 0);
                                                SportelloAperto = true;
                                                StatoNonOK = true;
                                                if (MaxRetrySingle > 0)
                                                {
                                                    if (retryCount == MaxRetrySingle)
                                                    {
                                                        RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando su SPORTELLO APERTO";
                                                        ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando su SPORTELLO APERTO", 0, 0);
                                                        doLoop = false;
                                                        InviaSingleTCP = false;
                                                    }
                                                    else
                                                    {
                                                        retryCount = retryCount + 1;
                                                        Thread.Sleep(50);
                                                        doMess_1A = true;
                                                        doCarteMessage = false;
                                                        cComando = cCOMlett;
                                                    }
                                                }
                                                else
                                                {
                                                    Thread.Sleep(50);
                                                    doMess_1A = true;
                                                    doCarteMessage = false;
                                                    cComando = cCOMlett;
                                                }
                                            }
                                            else if (cPostionError == cDispNok)
                                            {
                                                // This uses the same retry-through-check handling
                                                // again, but flags DisplayDisconnesso.
                                                ScriviLog(2, "Condizione stampante : DISPLAY NON CONNESSO", 0, 0);
                                                DisplayDisconnesso = true;
                                                StatoNonOK = true;
                                                if (MaxRetrySingle > 0)
                                                {
                                                    if (retryCount == MaxRetrySingle)
                                                    {
                                                        RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando su DISPLAY NON CONNESSO";
                                                        ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando su DYSPLAY NON CONNESSO", 0, 0);
                                                        doLoop = false;
                                                        InviaSingleTCP = false;
                                                    }
                                                    else
                                                    {
                                                        retryCount = retryCount + 1;
                                                        Thread.Sleep(50);
                                                        doMess_1A = true;
                                                        doCarteMessage = false;
                                                        cComando = cCOMlett;
                                                    }
                                                }
                                                else
                                                {
                                                    Thread.Sleep(50);
                                                    doMess_1A = true;
                                                    doCarteMessage = false;
                                                    cComando = cCOMlett;
                                                }
                                            }
                                            //gestione RESO, avvenuto il reso, nella reply type esadecimale la 1^ cifra è sempre 7: 75 o 74.

                                            // 75 segnala che non è stato possibile eseguire la reso, si ritenta con lo stesso comando, dopo aver inviato il comando @/1/1//1/1///0/
                                            // ATTENZIONE QUESTA RISPOSTA DEVE ESSERE GESTITA SOLO IN PRESENZA DI UN COMANDO -/ perchè su comandi differenti si può avere un problema di loop,
                                            // dovuto al fatto che con il comando @/1/1//1/1///0/ potrebbe persistere la situazione 75 e si andrebbe in loop senza la gestione di "-/"
                                            else if (cPostionError == "75" && command == "-/")
                                            {
                                                // On the first 75 to a '-/' command, the command is
                                                // stored in MemoComandoReso and resent.
                                                // MaxRetrySingle is set to 0, which removes the
                                                // retry limit for every retryable code for the rest
                                                // of this call.
                                                if (MemoComandoReso == "")
                                                {
                                                    ScriviLog(2, "Condizione stampante : Reply Code 75 esadecimale su Comando di RESO - reinvio stesso comando per verifica risposta", 0, 0);
                                                    Thread.Sleep(50);
                                                    doMess_1A = false;
                                                    doCarteMessage = false;
                                                    cComando = cCOMlett;
                                                    MemoComandoReso = cCOMlett;
                                                    MaxRetrySingle = 0;
                                                }
                                                else
                                                {
                                                    // A 75 while a command is already stored is
                                                    // terminal.
                                                    RispostaSingleCMD = "Comando non eseguito. Verificare ErrorDescription";
                                                    ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription", 0, 0);
                                                    doLoop = false;
                                                    InviaSingleTCP = false;
                                                }
                                            }
                                            // 74 => la reso non era stata abilitata, va inviato il comando @/1/1//1/1///0/ e quindi va riproposto il comando di reso, precedentemente memorizzato.
                                            // ATTENZIONE QUESTA RISPOSTA DEVE ESSERE GESTITA SOLO IN PRESENZA DI UN COMANDO -/ perchè su comandi differenti si può avere un problema di loop,
                                            // dovuto al fatto che con il comando @/1/1//1/1///0/ potrebbe persistere la situazione 74 e si andrebbe in loop senza la gestione di "-/"
                                            else if (cPostionError == "74" && command == "-/")
                                            {
                                                // A 74 with nothing stored, such as the first reply
                                                // to the '-/' command, is terminal. The recovery
                                                // only starts after a 75 has stored the command.
                                                if (MemoComandoReso == "")
                                                {
                                                    RispostaSingleCMD = "Comando non eseguito. Verificare ErrorDescription";
                                                    ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription", 0, 0);
                                                    doLoop = false;
                                                    InviaSingleTCP = false;
                                                }
                                                else
                                                {
                                                    // This string already ends in '/', so it is sent
                                                    // unchanged and still equals the literal that the
                                                    // '00' branch tests. doMess_1A is false, so the next
                                                    // pass sends it instead of '?/'.
                                                    TimeOut = 7000;
                                                    cComando = @"@/1/1//1/1///0/";
                                                    ScriviLog(2, "Condizione stampante : Reply Code 74 esadecimale su ritentativo di Comando di RESO - invio comando @/1/1//1/1///0/", 0, 0);
                                                    Thread.Sleep(50);
                                                    doMess_1A = false;
                                                    doCarteMessage = false;
                                                }
                                            }

                                            else if (cPostionError == cRTinatt)
                                            {                                               
                                                // This ends the call with false. Unlike the error
                                                // branches, it returns the printer's raw reply in
                                                // RispostaSingleCMD and leaves StatoNonOK false.
                                                ScriviLog(2, "Condizione stampante : RT PERIODO INATTIVO (" + LastMess + ")", 0, 0);
                                                StatoNonOK = false;
                                                InviaSingleTCP = false;
                                                RispostaSingleCMD = LastMess;
                                                doLoop = false;

                                            }
                                       
                                            else if (cPostionError == cRispok)
                                            {
                                                // cRispok and cRispoAst are terminal. The first
                                                // returns the whole reply; the second returns the
                                                // first eight characters followed by fixed error
                                                // text.
                                                RispostaSingleCMD = LastMess;
                                                ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription", 0, 0);
                                                doLoop = false;
                                                InviaSingleTCP = false;
                                            }
                                            else if (cPostionError == cRispoAst)
                                            {
                                                RispostaSingleCMD = LastMess.Substring(0, 8) + " Comando non eseguito. Verificare ErrorDescription";
                                                ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription", 0, 0);
                                                doLoop = false;
                                                InviaSingleTCP = false;
                                            }
                                            else
                                            {
                                                // Any other code is handled by PostAction. Values 9
                                                // and 2 end the call, 1 resends after 50 ms, 3 and 4
                                                // go through a '?/' check, and 5 resends without
                                                // pausing; 1, 3, 4 and 5 share the retry limit. For
                                                // any other PostAction value, doLoop and cComando
                                                // stay as they are. The command just sent then goes
                                                // out again with no delay and no retry count.
                                                ScriviLog(2, "Condizione stampante : " + PostActionError + " - Post Action: " + PostAction.ToString().Trim(), 0, 0);
                                                if (PostAction == 9)
                                                {
                                                    InviaSingleTCP = false;
                                                    RispostaSingleCMD = "Errore Grave. Necessario intervento tecnico";
                                                    ScriviLog(2, "Errore Grave. Necessario intervento tecnico", 0, 0);
                                                    doLoop = false;
                                                }
                                                else if (PostAction == 1)
                                                {
                                                    if (MaxRetrySingle > 0)
                                                    {
                                                        if (retryCount == MaxRetrySingle)
                                                        {
                                                            RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando";
                                                            ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando", 0, 0);
                                                            doLoop = false;
                                                            InviaSingleTCP = false;
                                                        }
                                                        else
                                                        {
                                                            retryCount = retryCount + 1;
                                                            Thread.Sleep(50);
                                                            doMess_1A = false;
                                                            doCarteMessage = false;
                                                            cComando = cCOMlett;
                                                        }
                                                    }
                                                    else
                                                    {
                                                        Thread.Sleep(50);
                                                        doMess_1A = false;
                                                        doCarteMessage = false;
                                                        cComando = cCOMlett;
                                                    }
                                                }
                                                else if (PostAction == 2)
                                                {
                                                    RispostaSingleCMD = "Comando non eseguito. Verificare ErrorDescription";
                                                    ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription", 0, 0);
                                                    doLoop = false;
                                                    InviaSingleTCP = false;
                                                }
                                                else if (PostAction == 3)
                                                {
                                                    if (MaxRetrySingle > 0)
                                                    {
                                                        if (retryCount == MaxRetrySingle)
                                                        {
                                                            RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando";
                                                            ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando", 0, 0);
                                                            doLoop = false;
                                                            InviaSingleTCP = false;
                                                        }
                                                        else
                                                        {
                                                            retryCount = retryCount + 1;
                                                            Thread.Sleep(50);
                                                            // cComando is not restored here because the next
                                                            // pass replaces it with '?/'. The '00' to that check
                                                            // then restores cCOMlett.
                                                            doMess_1A = true;
                                                            doCarteMessage = false;
                                                        }
                                                    }
                                                    else
                                                    {
                                                        Thread.Sleep(50);
                                                        doMess_1A = true;
                                                        doCarteMessage = false;
                                                    }
                                                }
                                                else if (PostAction == 4)
                                                {
                                                    if (MaxRetrySingle > 0)
                                                    {
                                                        if (retryCount == MaxRetrySingle)
                                                        {
                                                            RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando";
                                                            ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando", 0, 0);
                                                            doLoop = false;
                                                            InviaSingleTCP = false;
                                                        }
                                                        else
                                                        {
                                                            retryCount = retryCount + 1;
                                                            Thread.Sleep(50);
                                                            doMess_1A = true;
                                                            doCarteMessage = false;
                                                        }
                                                    }
                                                    else
                                                    {
                                                        Thread.Sleep(50);
                                                        doMess_1A = true;
                                                        doCarteMessage = false;
                                                    }
                                                }
                                                else if (PostAction == 5)
                                                {
                                                    if (MaxRetrySingle > 0)
                                                    {
                                                        if (retryCount == MaxRetrySingle)
                                                        {
                                                            RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando";
                                                            ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetrySingle.ToString().Trim() + ") di invio Comando", 0, 0);
                                                            doLoop = false;
                                                            InviaSingleTCP = false;
                                                        }
                                                        else
                                                        {
                                                            // Unlike the other retry branches, this one resends
                                                            // with no 50 ms pause.
                                                            retryCount = retryCount + 1;
                                                            doMess_1A = false;
                                                            doCarteMessage = false;
                                                            cComando = cCOMlett;
                                                        }
                                                    }
                                                    else
                                                    {
                                                        doMess_1A = false;
                                                        doCarteMessage = false;
                                                        cComando = cCOMlett;
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }

                            }
                            else
                            {
                                // This is reached when CanWrite was false, and RispostaSingleCMD
                                // is left as it was.
                                InviaSingleTCP = false;
                                ScriviLog(2, "Errore su invio comando. Comando abbandonato.", 0, 0);
                                doLoop = false;
                            }
                        }
                        catch (Exception err)
                        {
                            // Any exception in the pass ends the call, including a short reply
                            // rejected by Substring. If RispostaSingleCMD already holds text, it
                            // is kept and only quoted in the log.
                            InviaSingleTCP = false;
                            if (RispostaSingleCMD.Trim().Length == 0)
                            {
                                RispostaSingleCMD = "Errore in invio Comando";
                                ScriviLog(2, "Errore in invio Comando: " + err.ToString(), 0, 0);
                            }
                            else
                            {
                                ScriviLog(2, "Errore in invio Comando: " + err.ToString() + " (" + RispostaSingleCMD + ")", 0, 0);
                            }

                            doLoop = false;
                        }
                    }
                    else
                    {
                        RispostaSingleCMD = "Comando vuoto";
                        InviaSingleTCP = false;
                        doLoop = false;
                    }
                }
            }

            // This is logged at level 1 on every path, including the early TCP failure.
            ScriviLog(1, "Fine Elaborazione Comando", 0, 0);
            return InviaSingleTCP;
        }


        /// <summary>
        /// Stores the framed command in ComandoSF20: character 2 (STX), the command, a two-digit
        /// checksum, then character 3 (ETX). The checksum text also goes to CKbyte. The control
        /// characters survive Trim because String.Trim removes only whitespace.
        /// </summary>
        private void CompletaSF20(string cCom)
        {
            ComandoSF20 = Convert.ToChar(2).ToString().Trim() + cCom;
            
            int sommabyte = 0;

            // The checksum sums the character codes of cCom only, not the STX. The sum is reduced
            // modulo 256, then modulo 100, and zero-padded to two digits. For "de": 100+101=201,
            // 201 mod 256=201, 201 mod 100=1, so CKbyte is "01" and the frame is STX, "de01", ETX.
            // An empty cCom gives "00".
            for (int t = 0; t < cCom.Length; t++)
            {
                // char.Parse of a one-character substring yields that character, which is added as
                // its numeric code. Reducing modulo 256 at every step gives the same value as
                // reducing the total once, and keeps the sum small.
                sommabyte = sommabyte + char.Parse(cCom.Substring(t, 1));
                sommabyte = sommabyte % 256;
            }

            // This folds sums of 100 to 255 onto 0 to 55 so the value fits two decimal digits. For
            // example, sums of 31, 131 and 231 all give "31".
            sommabyte = sommabyte % 100;
            CKbyte = sommabyte.ToString().Trim().PadLeft(2, '0');

            ComandoSF20 = ComandoSF20 + CKbyte + Convert.ToChar(3).ToString().Trim();
        }
    }
}
