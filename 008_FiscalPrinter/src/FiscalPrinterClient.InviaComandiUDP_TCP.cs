/*
 * Sends the lines of Ticket one at a time to a printer, either over UDP with an ENQ/ACK handshake
 * or over a TCP stream. The two-character code at the start of each reply decides the next step:
 * move on, resend the line, send a "?/" check, send a "+/" cancel or stop. Both methods run a for
 * loop whose index i is moved by the reply handling: i-- makes the next pass reuse an index, and i
 * = Ticket.Count ends the run after the current pass. The locals ctrlStatusPrinter, fAnnulloScon
 * and StepScontrino carry a decision from one pass to the next. Replies also update shared
 * instance state: Pstatus, FineCarta, SportelloAperto, DisplayDisconnesso, StatoNonOK, ReplyExt
 * and ScontrinoAnnullato.
 */
using System;
using System.Text;
using System.IO.Ports;
using System.IO;

// interoperabilitÓ
using System.Net.Sockets;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        #region Invio Comandi
        /// <summary>
        /// Runs the whole Ticket over UDP and returns the final SendOk. It is false after ENQ or
        /// command timeouts, an exception, the cRTinatt code or PostAction 9. Each pass sends ENQ
        /// and waits for a one-byte ACK, then sends the command and waits for an ACK and an
        /// ETX-terminated text. It then answers with ACK and parses the text.
        /// </summary>
        private bool InviaComandiUDP()
        {
            // Holds what this pass sends: a trimmed Ticket line, the "?/" check or the "+/"
            // cancel. After a "/" is added it is replaced by the ComandoSF20 result.
            string ComandoCorrente = string.Empty;
            // Keeps the ENQ loop and the command loop below running; each is left only by setting
            // it to false.
            bool Retry = false;
            // True only while the command in flight is the "?/" status check, or the "+/" cancel
            // that follows it, not a Ticket line. Reply handling uses it to decide whether to step
            // i back.
            bool fAnnulloScon = false;
            // Set by either wait loop when the elapsed time reaches the limit, and read right
            // after that loop to pick the timeout branch.
            bool TimerOutBloccante = false;
            // Starts true, so a Ticket with no lines, or with only blank lines, returns true; each
            // abandon path sets it to false.
            bool SendOk = true;

            // Counts send attempts across passes. Each command timeout takes one, and every parsed
            // reply puts it back to 3, so the limit applies to consecutive timeouts rather than to
            // the whole run.
            int RetryFirstSend = 3;

            // Tracks cancelling an open receipt after paper end. 0 means nothing to do, 1 means
            // paper end was seen with the open flag set, 2 means send "+/" on the next pass, and 3
            // means "+/" was sent. A "00" reply while it is 3 ends the run, and a final value of 3
            // sets ScontrinoAnnullato.
            int StepScontrino = 0;

            // One-byte frames sent as the handshake request and as the confirmation after a full
            // reply.
            byte[] BufferENQ = { 0x05 };
            byte[] BufferACK = { 0x06 };

            // Send time of the last ENQ or command; both timeouts are measured from it, not from
            // the start of the pass.
            DateTime TimeSendCommand;
            DateTime TimeReceiveCommand;

            // TimeOut su ricezione Reply
            Int64 vTimeOutReceive;
            // TimeOut su ricezione Comando
            Int64 vTimeOutCommand;

            // Counts ENQ timeouts within one pass. It is reset at the top of each pass, so only
            // two timeouts in a row for the same pass abandon the run.
            int RetryMaxCheckStatus = 0;
            // When true, the next pass sends "?/" instead of a Ticket line; reply handling sets it
            // after error codes or short replies.
            bool ctrlStatusPrinter = false;
            // True while the command just sent has timed out and is being repeated or skipped. It
            // keeps the ACK and the reply parsing below from running on that pass.
            bool TimeOutBlockingSend = false;

            // TimeOut normale in caso di timeout assegnato
            if (TimeoutReply == 0)
                TimeoutReply = 15000;
            // Both waits use the same limit in milliseconds. With TimeoutReply left at 0, the
            // field itself becomes 15000, so each wait gives up after 15 s.
            vTimeOutReceive = TimeoutReply;
            vTimeOutCommand = TimeoutReply;

            ScriviLog(1, "Inizio elaborazione file, numero record " + Ticket.Count.ToString().Trim(), 0, 1);
            // Reply handling moves i inside the body. i-- cancels the coming increment, so i = 3
            // becomes 2 and then 3 again and the same index runs once more. i = Ticket.Count, or
            // Count + 1, fails the condition and ends the loop after this pass.
            for (int i = 0; i < Ticket.Count; i++)
            {
                RetryMaxCheckStatus = 0;
                // A cancel scheduled by a successful check after paper end (state 2) takes this
                // pass. It steps i back so the current index is not consumed, and state 3 marks
                // "+/" as sent.
                if (StepScontrino == 2)
                {
                    // comando di annullo per timeout
                    i--;
                    ComandoCorrente = "+/";
                    ScriviLog(2, "Invio Comando di Annullo Scontrino '+/", 0, 0);
                    StepScontrino = 3;
                }
                else
                {
                    if (!ctrlStatusPrinter)
                    {
                        // comando normale
                        ComandoCorrente = Ticket[i].ToString().Trim();
                        // Marks a Ticket line, so the error branches below step i back to resend
                        // it.
                        fAnnulloScon = false;
                        ScriviLog(2, "Elaboro comando <" + ComandoCorrente + "> - Riga: " + (i + 1).ToString().Trim(), 0, 0);
                    }
                    else
                    {
                        // comando di check stato stampante
                        i--;
                        // Cleared here so each request yields one check; reply handling sets it
                        // again if another check is needed.
                        ctrlStatusPrinter = false;
                        fAnnulloScon = true;
                        ComandoCorrente = "?/";
                        ScriviLog(2, "Invio Comando di Check '?/'", 0, 0);
                    }
                }
                // Both wait flags start false each pass; the loops below set them true right
                // before sending.
                WaitRispostaUDP = false;
                WaitRispostaComandoUDP = false;


                // A blank Ticket line trims to empty and is skipped with nothing sent.
                if (ComandoCorrente.Length > 0)
                {
                    // Every command must end with "/": for example "abc" becomes "abc/", while
                    // "abc/" is kept as it is.
                    if (ComandoCorrente.Substring(ComandoCorrente.Length - 1, 1) != "/")
                        ComandoCorrente = ComandoCorrente + "/";
                    //rimuovo attributi di stampa non validi per il protocollo USP
                    CompletaSF20(ComandoCorrente);
                    // CompletaSF20 leaves its result in ComandoSF20, so the call must come before
                    // this read; the bytes sent come from that result.
                    ComandoCorrente = ComandoSF20;
                    byte[] sendBytes = null;
                    // Encoded once per pass with Encoding.Default and reused by every resend in
                    // the command loop.
                    sendBytes = Encoding.Default.GetBytes(ComandoCorrente);
                    try
                    {
                        // Sets the default remote host and port for the Send calls below, which
                        // pass no endpoint. Errors from connecting or sending go to the catch at
                        // the end of the pass.
                        RXUdpClient.Connect(TCPAddress, TCPPort);

                        // invio ENQ
                        Retry = true;
                        // Repeats ENQ until a one-byte ACK arrives or the second timeout abandons
                        // the run.
                        while (Retry)
                        {
                            SendOk = true;
                            TimerOutBloccante = false;
                            WaitRispostaUDP = true;

                            // inizializzazioni
                            RXbufferUDP = string.Empty;
                            // Pstatus is reset and tagged "ENQ" before each attempt, so it
                            // describes only the exchange in progress.
                            ClearPstatus(out Pstatus);
                            Pstatus.CmdSent = "ENQ";

                            // invio e lettura ENQ
                            TimeSendCommand = DateTime.Now;
                            RXUdpClient.Send(BufferENQ, 1);
                            // Busy-polls Available without sleeping; the loop ends when any
                            // datagram arrives or the timeout fires.
                            while (WaitRispostaUDP)
                            {
                                if (RXUdpClient.Available > 0)
                                {
                                    Byte[] receiveBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
                                    RXbufferUDP = Encoding.Default.GetString(receiveBytes);

                                    // Only a one-byte datagram can be ACK or NAK. Any other length
                                    // or byte counts as "ERR", and both NAK and ERR lead to
                                    // another ENQ.
                                    if (RXbufferUDP.Length == 1)
                                    {
                                        if (RXbufferUDP.Substring(0, 1) == '\x15'.ToString())  //NAK
                                        {
                                            RispostaUDP = "NAK";
                                            WaitRispostaUDP = false;
                                        }
                                        else if (RXbufferUDP.Substring(0, 1) == '\x06'.ToString())   // ACK
                                        {
                                            RispostaUDP = "ACK";
                                            WaitRispostaUDP = false;
                                        }
                                        else
                                        {
                                            RispostaUDP = "ERR";
                                            WaitRispostaUDP = false;
                                        }
                                    }
                                    else
                                    {
                                        RispostaUDP = "ERR";
                                        WaitRispostaUDP = false;
                                    }
                                }

                                // A negative TimeoutReply makes this limit non-positive, and the
                                // loop then waits for a reply indefinitely.
                                if (vTimeOutReceive > 0)
                                {
                                    TimeReceiveCommand = DateTime.Now;
                                    var span = TimeReceiveCommand.Subtract(TimeSendCommand);
                                    // Elapsed milliseconds built from the minute, second and
                                    // millisecond parts: for 1 min 2.5 s that is 60000 + 2000 +
                                    // 500 = 62500.
                                    if ((span.Minutes * 60 * 1000) + (span.Seconds * 1000) + span.Milliseconds >= vTimeOutReceive)
                                    {
                                        // Clearing RispostaUDP stops the branch below from reading
                                        // a stale ACK or NAK, so it takes the timeout path.
                                        WaitRispostaUDP = false;
                                        WaitRispostaComandoUDP = false;
                                        RispostaUDP = string.Empty;
                                        TimerOutBloccante = true;
                                    }
                                }
                            }

                            // NAK and ERR are retried after 50 ms with no limit; only timeouts
                            // count toward abandoning.
                            if ((RispostaUDP == "NAK") || (RispostaUDP == "ERR"))
                            {
                                // ritorno a inviare ENQ
                                ScriviLog(2, "Risposta NAK o ERR a ENQ! Ritorno a Invio ENQ", 0, 0);

                                System.Threading.Thread.Sleep(50);
                            }
                            else if (TimerOutBloccante)
                            {
                                TimerOutBloccante = false;
                                //try again
                                RetryMaxCheckStatus++;
                                // With the default 15000 ms, the run is abandoned after about 30 s
                                // without an answer to ENQ in this pass.
                                if (RetryMaxCheckStatus == 2)
                                {
                                    ScriviLog(2, "Abbandono per Timeout su invio ENQ", 0, 0);
                                    SendOk = false;
                                    ReplyExt = "Timeout risposta a ENQ.";
                                    // Ends the for loop after this pass; SendOk false also skips
                                    // the command loop below.
                                    i = Ticket.Count; // forza uscita
                                    Retry = false;
                                }
                                else
                                {
                                    ScriviLog(2, "Timeout Risposta a ENQ! Ritorno a Invio ENQ", 0, 0);
                                    RispostaUDP = string.Empty;
                                }
                            }
                            else
                            {
                                // cassa collegata. Invio comando
                                Retry = false;
                                // Reaching this branch means the reply was ACK, since NAK, ERR and
                                // timeouts are handled above.
                                SendOk = true;
                                ScriviLog(2, "Cassa collegata OK, invio comando", 0, 0);
                            }
                        }
                        // The command is sent only after its ENQ was acknowledged.
                        if (SendOk)
                        {
                            // invio comando
                            Retry = true;
                            // Repeats the send while the printer answers NAK; a timeout or a
                            // complete reply leaves the loop.
                            while (Retry)
                            {
                                WaitRispostaUDP = true;
                                WaitRispostaComandoUDP = true;

                                // inizializzazioni
                                RXbufferUDP = string.Empty;
                                // Pstatus now records the command text instead of "ENQ".
                                ClearPstatus(out Pstatus);
                                Pstatus.CmdSent = ComandoCorrente;

                                // invio e lettura comando
                                TimeSendCommand = DateTime.Now;
                                // Every resend within this loop uses the same bytes, with no new
                                // ENQ.
                                RXUdpClient.Send(sendBytes, sendBytes.Length);
                                TimerOutBloccante = false;
                                // Waits until both the ACK and the reply text have been seen, or
                                // until a NAK or a timeout clears both flags.
                                while (WaitRispostaUDP || WaitRispostaComandoUDP)
                                {
                                    if (RXUdpClient.Available > 0)
                                    {
                                        Byte[] receiveBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
                                        // Appended because one reply can arrive over several
                                        // datagrams; the frame is complete only once its last
                                        // character is ETX (0x03).
                                        RXbufferUDP += Encoding.Default.GetString(receiveBytes);

                                        // Trace with c as one leading character and t1 t2 as two
                                        // trailing ones: "<ACK>cDATAt1t2<ETX>" loses the ACK, then
                                        // c and the last three characters, leaving "DATA" in
                                        // RispostaComandoUDP. A frame with fewer than four
                                        // characters after the ACK makes Substring throw, and the
                                        // catch then abandons the run.
                                        if (RXbufferUDP.Substring(RXbufferUDP.Length - 1, 1) == '\x03'.ToString().Trim())   //ETX
                                        {
                                            // controllo se arriva risposta al comando
                                            if (RXbufferUDP.Substring(0, 1) == '\x06'.ToString().Trim())   //ACK
                                            {
                                                RispostaUDP = "ACK";
                                                WaitRispostaUDP = false;
                                                // remuovo testo se ancora a 0
                                                RXbufferUDP = RXbufferUDP.Substring(1);
                                            }
                                            RispostaComandoUDP = RXbufferUDP;
                                            RispostaComandoUDP = RispostaComandoUDP.Substring(1);
                                            RispostaComandoUDP = RispostaComandoUDP.Substring(0, RispostaComandoUDP.Length - 3);
                                            RXbufferUDP = string.Empty;
                                            RispostaUDP = string.Empty;
                                            WaitRispostaUDP = false;
                                            WaitRispostaComandoUDP = false;
                                        }
                                        else if (RXbufferUDP.Substring(0, 1) == '\x06'.ToString().Trim())   //ACK
                                        {
                                            // An ACK with no ETX yet clears only the ACK wait. The
                                            // text keeps arriving in later datagrams and is
                                            // completed by the ETX branch.
                                            RispostaUDP = "ACK";
                                            WaitRispostaUDP = false;

                                            if (RXbufferUDP.Length == 1)
                                            {
                                                // remuovo testo
                                                RXbufferUDP = string.Empty;
                                            }
                                            else
                                            {
                                                // remuovo testo se ancora a 0
                                                RXbufferUDP = RXbufferUDP.Substring(1);
                                            }
                                        }
                                        else if (RXbufferUDP.Substring(0, 1) == '\x15'.ToString().Trim())   //NAK
                                        {
                                            // A NAK clears both waits and the buffer, so the loop
                                            // resends the command.
                                            RispostaUDP = "NAK";
                                            WaitRispostaUDP = false;
                                            WaitRispostaComandoUDP = false;

                                            // remuovo testo
                                            RXbufferUDP = string.Empty;
                                        }
                                    }

                                    // Same limit and same arithmetic as the ENQ wait, measured
                                    // from this send.
                                    if (vTimeOutCommand > 0)
                                    {
                                        TimeReceiveCommand = DateTime.Now;
                                        var span = TimeReceiveCommand.Subtract(TimeSendCommand);
                                        if ((span.Minutes * 60 * 1000) + (span.Seconds * 1000) + span.Milliseconds >= vTimeOutCommand)
                                        {
                                            WaitRispostaUDP = false;
                                            WaitRispostaComandoUDP = false;
                                            RXbufferUDP = string.Empty;
                                            TimerOutBloccante = true;
                                        }
                                    }
                                }

                                // A NAK resends the command in the same pass with no retry limit,
                                // because Retry stays true.
                                if ((RispostaUDP == "NAK") || (RispostaUDP == "ERR"))
                                {
                                    // ritorno a inviare comando
                                    ScriviLog(2, "Risposta NAK o ERR a Comando! Ritorno a Invio Comando", 0, 0);
                                    RispostaUDP = string.Empty;
                                }
                                else if (TimerOutBloccante)
                                {
                                    // Cleared here and set again only when a resend is scheduled
                                    // below.
                                    TimeOutBlockingSend = false;
                                    TimerOutBloccante = false;
                                    // Timeouts 1 and 2 resend. With TimeoutAction_Repeat, i--
                                    // resends the same line, and a check or cancel, which already
                                    // stepped i back, is set to go again; otherwise the loop moves
                                    // to the next line without a reply. The third timeout ends the
                                    // run.
                                    if (RetryFirstSend > 1)
                                    {
                                        ScriviLog(2, "Timeout Risposta a comando! Ripeto il Comando", 0, 0);
                                        //try again
                                        RetryFirstSend--;

                                        // Makes the ACK and parsing step skip this pass, whether
                                        // or not RepeatCommand schedules the command again.
                                        TimeOutBlockingSend = true;

                                        // ripeto istruzione se TimeoutAction = Repeat
                                        if (TimeoutAction == TimeoutActionType.RepeatCommand)
                                        {
                                            if (!fAnnulloScon)
                                                i--;
                                            else if (StepScontrino == 3)
                                                StepScontrino = 2;
                                            else
                                                ctrlStatusPrinter = true;
                                        }

                                        System.Threading.Thread.Sleep(50);

                                    }
                                    else
                                    {
                                        // Third consecutive timeout: ends the for loop and reports
                                        // the failure through ReplyExt.
                                        i = Ticket.Count; // forza uscita
                                        ScriviLog(2, "Timeout Risposta a comando! Terminati i tentativi. Abbandono invio comandi", 0, 0);
                                        RispostaUDP = string.Empty;
                                        SendOk = false;

                                        ReplyExt = "Timeout richiesta dati.";
                                    }
                                    // The command loop ends in both cases. A repeat happens on a
                                    // later pass of the for loop, which starts again with ENQ.
                                    Retry = false;
                                }
                                else
                                {
                                    // controllo risposta stampante
                                    TimeOutBlockingSend = false;
                                    SendOk = true;
                                    Retry = false;
                                }
                            }

                            // Only a command that got a full reply is acknowledged and parsed; a
                            // timed-out one gets no ACK.
                            if (SendOk && !TimeOutBlockingSend)
                            {
                                // invio ACK
                                RetryFirstSend = 3;
                                // Confirms receipt of the reply text to the printer before it is
                                // parsed.
                                RXUdpClient.Send(BufferACK, 1);

                                string sMessage = RispostaComandoUDP;
                                ScriviLog(2, "Ricevuto messaggio :" + sMessage, 0, 0);
                                int LengthReceivedMessage = sMessage.Length;
                                // A reply under 8 characters schedules a "?/" check without
                                // stepping i back. After a "00" check the loop goes on with the
                                // following line rather than resending this one.
                                if (LengthReceivedMessage < 8)
                                {
                                    // messaggio corrotto, ripeto comando

                                    ctrlStatusPrinter = true;
                                }
                                else
                                {
                                    // messaggio corretto

                                    string receivedPostaction = sMessage.Substring(0, 2);
                                    string receivedState1 = string.Empty;
                                    string receivedState2 = string.Empty;

                                    // Called before the branches because the last branch logs
                                    // PostActionError and acts on PostAction for codes not matched
                                    // by name.
                                    DammiPostaction(receivedPostaction);

                                    // Stores the first eight characters and the whole message. The
                                    // paper-end branch reads PS_Fiscal_TROpen back through
                                    // ReadPstatus, so this call must come first.
                                    ScriviPstatus(sMessage.Substring(0, 8), sMessage);

                                    // The four condition flags describe only the latest reply:
                                    // they are cleared here and set again by the matching branch.
                                    FineCarta = false;
                                    SportelloAperto = false;
                                    DisplayDisconnesso = false;
                                    StatoNonOK = false;

                                    if (receivedPostaction == "00")
                                    {
                                        ScriviLog(2, "Condizione stampante : OK", 0, 0);

                                        // A "00" ends any pending check; i is not moved, so the
                                        // loop advances.
                                        ctrlStatusPrinter = false;

                                        if (LengthReceivedMessage > 9)
                                        {
                                            string dati = sMessage.Substring(9);
                                        }

                                        sMessage.Replace('\x02'.ToString().Trim(), "");
                                        sMessage.Replace('\x03'.ToString().Trim(), "");

                                        // fAnnulloScon with state 1 means this was the "?/" sent
                                        // after paper end; its success schedules the "+/" cancel
                                        // for the next pass.
                                        if (fAnnulloScon && StepScontrino == 1)
                                            StepScontrino = 2;

                                        // A "00" to the "+/" cancel ends the run with SendOk still
                                        // true, and the rest of Ticket is not sent.
                                        if (StepScontrino == 3)
                                            i = Ticket.Count;
                                    }
                                    else if (receivedPostaction == "1A")
                                    {
                                        // A Ticket line is resent after 50 ms; a check is followed
                                        // by another check, with i already stepped back by the
                                        // check pass.
                                        ScriviLog(2, "Condizione stampante : STAMPANTE BUSY", 0, 0);
                                        System.Threading.Thread.Sleep(50);

                                        if (fAnnulloScon)
                                            ctrlStatusPrinter = true;
                                        else
                                        {
                                            i--;
                                            ctrlStatusPrinter = false;
                                        }
                                    }
                                    else if (receivedPostaction == cPaperEnd)
                                    {
                                        // The cancel state is reset, then set to 1 only when
                                        // CancelOnPaperEnd is on and PS_Fiscal_TROpen reads "VERO"
                                        // or "TRUE" in any letter case.
                                        ScriviLog(2, "Condizione stampante : CARTA FINITA", 0, 0);
                                        FineCarta = true;
                                        StatoNonOK = true;

                                        // Resetting here also drops a state of 3. Paper end in
                                        // reply to "+/" therefore leaves ScontrinoAnnullato unset
                                        // unless a later cancel is sent.
                                        StepScontrino = 0; //utilizzo solo se CancelOnPaperEnd = On
                                        if (this.CancelOnPaperEnd == CancelOnPaperEndType.CancelOnPaperEnd_On)
                                        {
                                            string cTROpen = ReadPstatus(PSAttributeEnum.PS_Fiscal_TROpen);
                                            if ((cTROpen.ToUpper() == "VERO") || (cTROpen.ToUpper() == "TRUE"))
                                                StepScontrino = 1; //uso solo se CancelOnPaperEnd = On
                                        }

                                        System.Threading.Thread.Sleep(50);

                                        // A check follows. Only a Ticket line is stepped back,
                                        // because a check pass has already moved i. Repeated
                                        // checks therefore stay on the same line until one returns
                                        // "00".
                                        ctrlStatusPrinter = true;

                                        // se non c'Ŕ operazione di annullo scontrino
                                        if (!fAnnulloScon)
                                            i--;
                                    }
                                    else if (receivedPostaction == cSpoOpen)
                                    {
                                        // Handled like paper end without the cancel state: flags
                                        // set, check next, and a Ticket line stepped back to be
                                        // resent.
                                        ScriviLog(2, "Condizione stampante : SPORTELLO APERTO", 0, 0);
                                        SportelloAperto = true;
                                        StatoNonOK = true;

                                        System.Threading.Thread.Sleep(50);

                                        ctrlStatusPrinter = true;

                                        // se non c'Ŕ operazione di annullo scontrino
                                        if (!fAnnulloScon)
                                            i--;
                                    }
                                    else if (receivedPostaction == cDispNok)
                                    {
                                        // Same handling as the previous branch, with
                                        // DisplayDisconnesso as the flag.
                                        ScriviLog(2, "Condizione stampante : DISPLAY NON CONNESSO", 0, 0);
                                        DisplayDisconnesso = true;
                                        StatoNonOK = true;

                                        System.Threading.Thread.Sleep(50);

                                        ctrlStatusPrinter = true;

                                        // se non c'Ŕ operazione di annullo scontrino
                                        if (!fAnnulloScon)
                                            i--;
                                    }
                                    else if (receivedPostaction == cRTinatt)
                                    {
                                        // Stops the run at once with SendOk false; neither a check
                                        // nor a cancel is scheduled, and StatoNonOK stays false.
                                        ScriviLog(2, "Condizione stampante : RT PERIODO INATTIVO", 0, 0);
                                        StatoNonOK = false;
                                        ctrlStatusPrinter = false;
                                        SendOk = false;

                                        i = Ticket.Count;  // non faccio exit generico per evitare +\ + \...
                                    }
                                    else
                                    {
                                        // Other codes act on PostAction. 9 abandons. 1 and 5 step
                                        // i back and clear the check. 2 moves on. 3 checks and
                                        // then continues with the next line. 4 checks and then
                                        // resends a Ticket line. Any other value moves on.
                                        ScriviLog(2, "Condizione stampante : " + PostActionError + " - Post Action: " + PostAction.ToString().Trim(), 0, 0);

                                        if (PostAction == 9)
                                        {
                                            ctrlStatusPrinter = false;

                                            ScriviLog(1, "Abbandono Elaborazione File per errore grave", 0, 2);
                                            SendOk = false;
                                            i = Ticket.Count;
                                        }
                                        else if (PostAction == 1)
                                        {
                                            i--;
                                            ctrlStatusPrinter = false;
                                        }
                                        else if (PostAction == 2)
                                        {
                                            ctrlStatusPrinter = false;
                                        }
                                        else if (PostAction == 3)
                                        {
                                            System.Threading.Thread.Sleep(50);
                                            ctrlStatusPrinter = true;
                                        }
                                        else if (PostAction == 4)
                                        {
                                            System.Threading.Thread.Sleep(50);
                                            if (!fAnnulloScon)
                                                i--;
                                            ctrlStatusPrinter = true;
                                        }
                                        else if (PostAction == 5)
                                        {
                                            i--;
                                            ctrlStatusPrinter = false;
                                        }
                                    }
                                }
                            } //end if SendOk

                        }
                    }
                    catch
                    {
                        // Any exception from connecting, sending, receiving or cutting the reply
                        // ends the run with SendOk false; Count + 1 also fails the loop condition.
                        ScriviLog(2, "Errore su invio comando. Elenco comandi abbandonato.", 0, 0);
                        SendOk = false;
                        i = Ticket.Count + 1;
                    }
                } //end if ComandoCorrente.Length
            } // end for

            ScriviLog(1, "Fine Elaborazione File", 0, 2);
            // Set when the final cancel state is 3, that is, when a "+/" was sent and not
            // rescheduled or reset; it is not cleared here otherwise.
            if (StepScontrino == 3)
                this.ScontrinoAnnullato = true;
            return SendOk;
        }

        /// <summary>
        /// Runs the same Ticket loop over the TCP connection held in netstream and client1. There
        /// is no ENQ handshake, no CompletaSF20 step, no ACK sent back and no frame trimming. The
        /// first chunk read is parsed as the reply. It returns false when the connection cannot be
        /// set up, even for an empty Ticket.
        /// </summary>
        private bool InviaComandiTCP()
        {
            bool SendOk = false;

            // True when the connection cannot be used; it is reused on each pass to flag a stream
            // that cannot be written.
            bool NontcpOk = false;

            int StepScontrino = 0;

            // InitTCP is tried only when the service is not marked active, and ServizioTCPattivo
            // is checked again afterwards.
            if (!ServizioTCPattivo)
                InitTCP(TCPPort, TCPAddress);// primo tentativo servizio tcp. in caso non riesce errore di ritorno


            if (ServizioTCPattivo)
            {
                try
                {
                    // Building a writer and a reader over netstream tests it: the constructors
                    // throw for a null stream or one that cannot be written or read. That marks
                    // the connection unusable. Neither object is kept.
                    System.IO.BinaryWriter sw = new System.IO.BinaryWriter(netstream);
                    System.IO.BinaryReader sr = new System.IO.BinaryReader(netstream);
                }
                catch
                {   // Errore connessione
                    NontcpOk = true;
                }
            }
            else
            {
                NontcpOk = true;
            }

            if (!NontcpOk)
            {
                SendOk = true;
            }
            else
            {
                SendOk = false;
                try
                {
                    // On an unusable connection both objects are closed, and any exception while
                    // closing is swallowed.
                    netstream.Close();
                    client1.Close();
                }
                catch { }
            }


            if (SendOk)
            {
                string ComandoCorrente = string.Empty;
                // Set when the read loop got data or saw the connection close.
                bool Ricevuto = false;
                bool fAnnulloScon = false;
                // Set when the read loop reached the timeout.
                bool EndFor = false;

                int RetryFirstSend = 3;

                // Milliseconds spent sleeping in the read loop. Only the sleeps are counted, so
                // the real wait is somewhat longer than the limit.
                Int64 tSpan = 0;

                string strReceived = string.Empty;
                string strAll = string.Empty;

                bool ctrlStatusPrinter = false;
                bool TimeOutBlockingSend = false;

                // A single Read fills at most 512 bytes, and the loop stops at the first data, so
                // only that chunk becomes the reply.
                byte[] bytes = new byte[512];

                // TimeOut normale in caso di timeout assegnato
                if (TimeoutReply == 0)
                    TimeoutReply = 15000;
                // Same default of 15000 ms as UDP; in 10 ms steps that is 1500 polls before the
                // timeout.
                Int64 vTimeOutCommand = TimeoutReply;

                ScriviLog(1, "Inizio elaborazione file, numero record " + Ticket.Count.ToString().Trim(), 0, 1);
                // Same index handling as the UDP loop: i-- repeats an index, and i = Ticket.Count
                // or Count + 1 ends the run.
                for (int i = 0; i < Ticket.Count; i++)
                {
                    // Scheduled cancel pass, as in the UDP method: the index is kept, and state 3
                    // marks "+/" as sent.
                    if (StepScontrino == 2)
                    {
                        // comando di annullo per timeout

                        i--;
                        ComandoCorrente = "+/";
                        ScriviLog(2, "Invio Comando di Annullo Scontrino '+/", 0, 0);
                        StepScontrino = 3;
                    }
                    else
                    {
                        // A Ticket line unless a check was requested; the check pass steps i back
                        // so the following pass resumes at the same index.
                        if (!ctrlStatusPrinter)
                        {
                            // comando normale
                            ComandoCorrente = Ticket[i].ToString().Trim();
                            fAnnulloScon = false;
                            ScriviLog(2, "Elaboro comando <" + ComandoCorrente + "> - Riga: " + (i + 1).ToString().Trim(), 0, 0);
                        }
                        else
                        {
                            // comando di check stato stampante
                            i--;
                            ctrlStatusPrinter = false;
                            fAnnulloScon = true;
                            ComandoCorrente = "?/";
                            ScriviLog(2, "Invio Comando di Check '?/'", 0, 0);
                        }
                    }

                    // Blank lines send nothing; otherwise "/" is appended if missing and the
                    // per-pass read state is cleared.
                    if (ComandoCorrente.Length > 0)
                    {
                        if (ComandoCorrente.Substring(ComandoCorrente.Length - 1, 1) != "/")
                            ComandoCorrente = ComandoCorrente + "/";
                        EndFor = false;
                        tSpan = 0;
                        NontcpOk = false;
                        Ricevuto = false;
                        strReceived = string.Empty;
                        strAll = string.Empty;

                        try
                        {
                            // A stream that cannot be written ends the run through the else branch
                            // below.
                            if (netstream.CanWrite)
                            {
                                byte[] sendBytes = null;
                                sendBytes = Encoding.Default.GetBytes(ComandoCorrente);
                                // A new writer wraps the shared stream on each pass and is not
                                // closed, so netstream stays open.
                                System.IO.BinaryWriter sw = new System.IO.BinaryWriter(netstream);
                                sw.Write(sendBytes, 0, sendBytes.Length);
                            }
                            else
                            {
                                NontcpOk = true;
                            }


                            if (!NontcpOk)
                            {
                                // If the stream cannot be read, nothing is parsed and the loop
                                // moves on to the next line.
                                if (netstream.CanRead)
                                {
                                    // Polls every 10 ms until data arrives, the peer closes, or
                                    // the accumulated sleep reaches the timeout.
                                    while ((!EndFor) && (!Ricevuto))
                                    {
                                        if (netstream.DataAvailable)
                                        {
                                            System.IO.BinaryReader sr = new System.IO.BinaryReader(netstream);
                                            // A read of 0 bytes means the peer closed the
                                            // connection. The service is marked inactive, both
                                            // objects are closed and the run ends.
                                            // TimeOutBlockingSend keeps the parsing below from
                                            // running.
                                            int nLetti = sr.Read(bytes, 0, bytes.Length);
                                            if (nLetti == 0)
                                            {
                                                TimeOutBlockingSend = true;
                                                i = Ticket.Count + 1; // forza uscita
                                                SendOk = false;
                                                ServizioTCPattivo = false;

                                                Ricevuto = true;
                                                try
                                                {
                                                    netstream.Close();
                                                    client1.Close();
                                                }
                                                catch { }
                                            }
                                            else
                                            {
                                                // Decoded with Encoding.Default; the first non-empty
                                                // read ends the wait.
                                                strReceived += Encoding.Default.GetString(bytes, 0, nLetti);
                                                strAll = strReceived;
                                                Ricevuto = true;
                                            }
                                        }


                                        // delay
                                        System.Threading.Thread.Sleep(10);  // 10 millisec
                                        // With the 15000 ms limit, the 1500th pass through this
                                        // step sets EndFor.
                                        tSpan += 10;
                                        if (tSpan >= vTimeOutCommand)
                                        {
                                            EndFor = true;
                                        }
                                    } // loop

                                    // Timeout follows the UDP rules: up to three consecutive
                                    // timeouts per command, with RepeatCommand deciding whether
                                    // the line, check or cancel is scheduled again.
                                    if (EndFor)
                                    {
                                        EndFor = false;
                                        if (RetryFirstSend > 1)
                                        {
                                            ScriviLog(2, "Timeout Risposta a comando! Ripeto il Comando", 0, 0);
                                            //try again
                                            RetryFirstSend--;

                                            // ripeto istruzione se TimeoutAction = Repeat
                                            if (TimeoutAction == TimeoutActionType.RepeatCommand)
                                            {
                                                if (!fAnnulloScon)
                                                    i--;
                                                else if (StepScontrino == 3)
                                                    StepScontrino = 2;
                                                else
                                                    ctrlStatusPrinter = true;
                                            }

                                            System.Threading.Thread.Sleep(50);

                                        }
                                        else
                                        {
                                            // Third timeout: ends the loop and reports the failure
                                            // in ReplyExt.
                                            i = Ticket.Count; // forza uscita
                                            ScriviLog(2, "Timeout Risposta a comando! Terminati i tentativi. Abbandono invio comandi", 0, 0);
                                            RispostaUDP = string.Empty;
                                            SendOk = false;

                                            ReplyExt = "Timeout richiesta dati.";
                                        }
                                    }
                                    else if (!TimeOutBlockingSend)
                                    {
                                        // Parsing runs only when the connection did not close. A
                                        // reply also resets the timeout budget, and the status
                                        // handling below mirrors InviaComandiUDP.
                                        RetryFirstSend = 3;

                                        ScriviLog(2, "Ricevuto messaggio :" + strAll, 0, 0);

                                        long LengthReceivedMessage = strAll.Length;
                                        // Under 8 characters, a "?/" check follows without
                                        // stepping i back, as in UDP.
                                        if (LengthReceivedMessage < 8)
                                        {
                                            // messaggio corrotto, ripeto comando

                                            ctrlStatusPrinter = true;
                                        }
                                        else
                                        {
                                            // messaggio corretto

                                            string receivedPostaction = strAll.Substring(0, 2);
                                            string receivedState1 = string.Empty;
                                            string receivedState2 = string.Empty;

                                            // Must precede the branches, since the last branch
                                            // uses PostAction and PostActionError.
                                            DammiPostaction(receivedPostaction);

                                            // Must precede the paper-end branch, which reads
                                            // PS_Fiscal_TROpen through ReadPstatus.
                                            ScriviPstatus(strAll.Substring(0, 8), strAll);

                                            FineCarta = false;
                                            SportelloAperto = false;
                                            DisplayDisconnesso = false;
                                            StatoNonOK = false;

                                            if (receivedPostaction == "00")
                                            {
                                                ScriviLog(2, "Condizione stampante : OK", 0, 0);

                                                ctrlStatusPrinter = false;

                                                if (LengthReceivedMessage > 9)
                                                {
                                                    string dati = strAll.Substring(9);
                                                }

                                                strAll.Replace('\x02'.ToString().Trim(), "");
                                                strAll.Replace('\x03'.ToString().Trim(), "");

                                                // The successful check after paper end schedules the
                                                // "+/" for the next pass.
                                                if (fAnnulloScon && StepScontrino == 1)
                                                    StepScontrino = 2;

                                                // A successful "+/" ends the run with SendOk true.
                                                if (StepScontrino == 3)
                                                    i = Ticket.Count;
                                            }
                                            else if (receivedPostaction == "1A")
                                            {
                                                // A Ticket line is resent after 50 ms; a check is
                                                // followed by another check.
                                                ScriviLog(2, "Condizione stampante : STAMPANTE BUSY", 0, 0);
                                                System.Threading.Thread.Sleep(50);

                                                if (fAnnulloScon)
                                                    ctrlStatusPrinter = true;
                                                else
                                                {
                                                    i--;
                                                    ctrlStatusPrinter = false;
                                                }
                                            }
                                            else if (receivedPostaction == cPaperEnd)
                                            {
                                                // Same cancel-state handling as UDP: reset, then 1
                                                // only with CancelOnPaperEnd on and an open flag of
                                                // "VERO" or "TRUE".
                                                ScriviLog(2, "Condizione stampante : CARTA FINITA", 0, 0);
                                                FineCarta = true;
                                                StatoNonOK = true;

                                                StepScontrino = 0; //utilizzo solo se CancelOnPaperEnd = On
                                                if (this.CancelOnPaperEnd == CancelOnPaperEndType.CancelOnPaperEnd_On)
                                                {
                                                    string cTROpen = ReadPstatus(PSAttributeEnum.PS_Fiscal_TROpen);
                                                    if ((cTROpen.ToUpper() == "VERO") || (cTROpen.ToUpper() == "TRUE"))
                                                        StepScontrino = 1; //uso solo se CancelOnPaperEnd = On
                                                }

                                                System.Threading.Thread.Sleep(50);

                                                ctrlStatusPrinter = true;

                                                // se non c'Ŕ operazione di annullo scontrino
                                                if (!fAnnulloScon)
                                                    i--;
                                            }
                                            else if (receivedPostaction == cSpoOpen)
                                            {
                                                ScriviLog(2, "Condizione stampante : SPORTELLO APERTO", 0, 0);
                                                SportelloAperto = true;
                                                StatoNonOK = true;

                                                System.Threading.Thread.Sleep(50);

                                                ctrlStatusPrinter = true;

                                                // se non c'Ŕ operazione di annullo scontrino
                                                if (!fAnnulloScon)
                                                    i--;
                                            }
                                            else if (receivedPostaction == cDispNok)
                                            {
                                                ScriviLog(2, "Condizione stampante : DISPLAY NON CONNESSO", 0, 0);
                                                DisplayDisconnesso = true;
                                                StatoNonOK = true;

                                                System.Threading.Thread.Sleep(50);

                                                ctrlStatusPrinter = true;

                                                // se non c'Ŕ operazione di annullo scontrino
                                                if (!fAnnulloScon)
                                                    i--;
                                            }
                                            else if (receivedPostaction == cRTinatt)
                                            {
                                                // Stops the run at once with SendOk false.
                                                ScriviLog(2, "Condizione stampante : RT PERIODO INATTIVO", 0, 0);
                                                StatoNonOK = false;
                                                ctrlStatusPrinter = false;
                                                SendOk = false;

                                                i = Ticket.Count;  // non faccio exit generico per evitare +\ + \...
                                            }
                                            else
                                            {
                                                // PostAction values are handled exactly as in the
                                                // UDP method.
                                                ScriviLog(2, "Condizione stampante : " + PostActionError + " - Post Action: " + PostAction.ToString().Trim(), 0, 0);

                                                if (PostAction == 9)
                                                {
                                                    ctrlStatusPrinter = false;

                                                    ScriviLog(1, "Abbandono Elaborazione File per errore grave", 0, 2);
                                                    SendOk = false;
                                                    i = Ticket.Count;
                                                }
                                                else if (PostAction == 1)
                                                {
                                                    i--;
                                                    ctrlStatusPrinter = false;
                                                }
                                                else if (PostAction == 2)
                                                {
                                                    ctrlStatusPrinter = false;
                                                }
                                                else if (PostAction == 3)
                                                {
                                                    System.Threading.Thread.Sleep(50);
                                                    ctrlStatusPrinter = true;
                                                }
                                                else if (PostAction == 4)
                                                {
                                                    System.Threading.Thread.Sleep(50);
                                                    if (!fAnnulloScon)
                                                        i--;
                                                    ctrlStatusPrinter = true;
                                                }
                                                else if (PostAction == 5)
                                                {
                                                    i--;
                                                    ctrlStatusPrinter = false;
                                                }
                                            }
                                        }
                                    }
                                }
                            } // chiusura If NontcpOk
                            else
                            {
                                // The stream could not be written, so the run ends with SendOk
                                // false.
                                ScriviLog(2, "Errore su invio comando. Elenco comandi abbandonato.", 0, 0);
                                SendOk = false;
                                i = Ticket.Count + 1;
                            }
                        }
                        catch
                        {
                            // Any exception during the write or the read ends the run with SendOk
                            // false.
                            ScriviLog(2, "Errore su invio comando. Elenco comandi abbandonato.", 0, 0);
                            SendOk = false;
                            i = Ticket.Count + 1;
                        }
                    } // chiusura if comandocorrente.length <> 0
                } // chiude for
            } // chiude if SendOk

            ScriviLog(1, "Fine Elaborazione File", 0, 2);
            // Set only when the final cancel state is 3.
            if (StepScontrino == 3)
                this.ScontrinoAnnullato = true;

            return SendOk;
        }
        #endregion Invio Comandi
    }
}
