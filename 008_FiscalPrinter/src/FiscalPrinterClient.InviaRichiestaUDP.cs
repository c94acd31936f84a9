/*
 * Queries a fiscal printer over UDP for its model, serial number, firmware version and five VAT
 * rates, and optionally the VAT data of twenty departments. Each result is stored in instance
 * fields of the partial class, and the method returns whether the whole sequence succeeded. Each
 * command goes through two phases: a one-byte ENQ that must be answered by ACK, then the packet
 * framed by CompletaSF20, whose ACK and ETX-ended reply are collected and acknowledged. Retries
 * and abandons work by moving the for-loop index i. Commands run in a fixed order because e/ fills
 * the rates and a/ sets the extended-format flag that department parsing reads.
 */
using System;
using System.Net.Sockets;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        /// <summary>
        /// Returns true when the loop ran to the end without taking any abandon path, and false
        /// otherwise; every abandon path also puts a reason text in ReplyExt. An nsele equal to
        /// RequestTipo.Info_IvaReparti adds the twenty department queries, and any other value
        /// sends only a/, v/ and e/. The method blocks the caller for the whole exchange, and each
        /// single wait for an answer lasts up to 45 s.
        /// </summary>
        private bool InviaRichiestaUDP(int nsele)
        {
            string comando = String.Empty;
            // Retry budget shared by all replies whose condition code is not 00. It starts at 10
            // for each call and is set back to 5 after every 00 reply, so commands after the first
            // good reply get a smaller budget than the first command did.
            int NumeroTentativiPS = 10;
            bool Errore = false;
            // Attempts allowed for one command when the reply phase times out. It is restored to 3
            // after each acknowledged reply, and every command ends on such a reply, so each
            // command starts with 3.
            int NumeroTentativiCMD = 3;
            // Running success flag and the value returned: true means no failure so far, and every
            // abandon path sets it to false.
            bool FlgErr = true;
            string Log_Messaggio = string.Empty;
            int m_Max = 0;
            string StrR = string.Empty;
            string cIvaN = string.Empty;

            TimeSpan ts;
            DateTime dtIniEN, dtFinEN;
            // Single control bytes sent raw. ENQ opens the exchange for each command, and ACK
            // confirms a reply received from the printer.
            byte[] ENQ = { 5 };
            byte[] ACK = { 6 };
            string Rep2 = string.Empty;
            string Aliquota = string.Empty;
            int iCountTimeoutEnq = 0;
            int posDecimali = 0;
            int posizione = 0;
            bool tent = false;
            bool DaRipetere = false;
            // Set only while parsing the a/ reply. Department parsing later in the same call reads
            // it, so a/ must run before any :/n/ command, which the fixed order of i guarantees.
            bool bFormatoEsteso = false;
            string cCodiceModello = String.Empty;
            // Every result string is cleared before any command is sent, so a failed or partial
            // request leaves an empty model, firmware and serial, and "0" for every rate and IVA
            // code that was not read. The DepartmentInfo fields Reparto1..Reparto20 are not
            // touched here; only a parsed department reply assigns them.
            Model = string.Empty;
            FW_Version = string.Empty;
            Serial_Number = string.Empty;
            AliquotaIVA1 = "0";
            AliquotaIVA2 = "0";
            AliquotaIVA3 = "0";
            AliquotaIVA4 = "0";
            AliquotaIVA5 = "0";
            IVA_Reparto1 = "0";
            IVA_Reparto2 = "0";
            IVA_Reparto3 = "0";
            IVA_Reparto4 = "0";
            IVA_Reparto5 = "0";
            IVA_Reparto6 = "0";
            IVA_Reparto7 = "0";
            IVA_Reparto8 = "0";
            IVA_Reparto9 = "0";
            IVA_Reparto10 = "0";
            IVA_Reparto11 = "0";
            IVA_Reparto12 = "0";
            IVA_Reparto13 = "0";
            IVA_Reparto14 = "0";
            IVA_Reparto15 = "0";
            IVA_Reparto16 = "0";
            IVA_Reparto17 = "0";
            IVA_Reparto18 = "0";
            IVA_Reparto19 = "0";
            IVA_Reparto20 = "0";
            IVA_Reparto1N = "0";
            IVA_Reparto2N = "0";
            IVA_Reparto3N = "0";
            IVA_Reparto4N = "0";
            IVA_Reparto5N = "0";
            IVA_Reparto6N = "0";
            IVA_Reparto7N = "0";
            IVA_Reparto8N = "0";
            IVA_Reparto9N = "0";
            IVA_Reparto10N = "0";
            IVA_Reparto11N = "0";
            IVA_Reparto12N = "0";
            IVA_Reparto13N = "0";
            IVA_Reparto14N = "0";
            IVA_Reparto15N = "0";
            IVA_Reparto16N = "0";
            IVA_Reparto17N = "0";
            IVA_Reparto18N = "0";
            IVA_Reparto19N = "0";
            IVA_Reparto20N = "0";

            // TimeoutReply gets a 15000 ms default when unset, but the waits in this method use
            // the two fixed 45000 ms limits declared below instead.
            if (TimeoutReply == 0)
            {
                TimeoutReply = 15000; //default
            }
            // Both limits are in milliseconds and are compared with the elapsed time of one wait.
            // A value of 0 or less would skip the timeout check for that phase entirely.
            long TimeOut_PrimoSend = 45000;
            long TimeOut_SecondoSend = 45000;
            string[] CampiReparto;
            ScriviLog(1, "Avvio richiesta Dati Iniziali alla stampante - DLL SF20_NET versione " + Versione, 0, 0);
            // m_Max is the last loop index. m_Max 2 gives i 0..2, which are a/, v/ and e/. m_Max 22 gives i
            // 0..22, which adds departments 1..20 at i 3..22.
            m_Max = 0 + 2;
            if (nsele == RequestTipo.Info_IvaReparti)
            {
                m_Max = 0 + 22;
            }
            // The body moves i directly. i = m_Max + 1 makes the i++ push it past m_Max, so the loop
            // ends after the current pass. i = i - 1 cancels the i++, so the same command is sent
            // again.
            for (int i = 0; i < m_Max + 1; i++)
            {
                // DaRipetere and iCountTimeoutEnq are per command: DaRipetere marks a command being resent after a timeout, and
                // iCountTimeoutEnq counts ENQ timeouts for this command only.
                DaRipetere = false;
                iCountTimeoutEnq = 0;
                if (i == 0)
                {
                    comando = "a/"; //richiesta Modello e Serial Number
                    Log_Messaggio = "Elaboro comando <a/> - richiesta Modello e Serial Number";
                }
                else if (i == 1)
                {
                    comando = "v/"; //richiesta Versione Firmware
                    Log_Messaggio = "Elaboro comando <v/> - richiesta Versione Firmware";
                }
                else if (i == 2)
                {
                    comando = "e/"; //richiesta Aliquote IVA
                    Log_Messaggio = "Elaboro comando <e/> - richiesta Aliquote IVA";
                }
                else
                {
                    // Department commands carry the department number i - 2. For example, i 3
                    // gives ":/1/", i 5 gives ":/3/" and i 22 gives ":/20/".
                    comando = ":/" + (i - 2).ToString().Trim() + "/"; //richiesta Dati Reparti
                    Log_Messaggio = "Elaboro comando <d/> - richiesto Codice IVA per Reparto " + (i - 2).ToString().Trim();
                }
                ScriviLog(2, Log_Messaggio, 0, 0);
                // Both wait flags are instance fields, not locals. They are reset here so a
                // command starts with no wait pending, and each phase below sets the flags it
                // polls.
                WaitRispostaUDP = false;
                WaitRispostaComandoUDP = false;

                // Every command built above is non-empty and already ends in '/'. The check and
                // the appended slash only change something for a command built without the final
                // slash.
                if (comando.Length > 0)
                {
                    //Controllo carattere / finale comando
                    if (comando.Substring(comando.Length - 1, 1) != "/")
                    {
                        comando = comando + "/";
                    }
                    //Invio check status printer. Se non ricevo risposta dopo TimeOut_PrimoSend la stampante non è collegata
                    CompletaSF20(comando); //Solo completa il pacchetto del comando indicato
                    // CompletaSF20 leaves the framed packet in the ComandoSF20 field, and the raw
                    // command is replaced by that packet. Both Pstatus.CmdSent and the send in the
                    // second phase use the framed form.
                    comando = ComandoSF20; //Assegno il pacchetto comando a quello inviato
                    // Encoded once per pass of the for loop and reused for every immediate resend
                    // after a NAK. Replies are decoded with the same Encoding.Default.
                    byte[] buffer = System.Text.Encoding.Default.GetBytes(comando);
                    try
                    {
                        // Connect fixes the default remote host of the UDP client, so the later
                        // Send(bytes, length) calls, which name no endpoint, go to TCPAddress and
                        // TCPPort. It runs again for each command and for each redo of a command.
                        RXUdpClient.Connect(TCPAddress, TCPPort); //connessione a stampante
                        tent = true;
                        // First phase: send ENQ and wait for a one-byte answer. The loop repeats
                        // after NAK, ERR or a first timeout, and ends on ACK or on the second
                        // timeout for this command.
                        while (tent)
                        {
                            FlgErr = true;
                            Errore = false;
                            WaitRispostaUDP = true;
                            RXbufferUDP = "";
                            // Pstatus is cleared before each send so its fields describe only this
                            // exchange. CmdSent records "ENQ" here and the framed command in the
                            // second phase.
                            ClearPstatus(out Pstatus); //azzero i campi precedenti di Pstatus
                            Pstatus.CmdSent = "ENQ"; //Salvo solo comando
                            dtIniEN = DateTime.Now; //partenza
                            RXUdpClient.Send(ENQ, ENQ.Length); //Send di ENQ
                            // Polls Available in a tight loop with no sleep. Receive is called
                            // only when a datagram is already queued, so it does not block, and
                            // the elapsed-time check below runs on every spin.
                            while (WaitRispostaUDP) //aspetto ack
                            {
                                if (RXUdpClient.Available > 0)
                                {
                                    byte[] receiveBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
                                    RXbufferUDP = System.Text.Encoding.Default.GetString(receiveBytes);
                                    // Only a datagram of exactly one byte can be a handshake
                                    // answer. 0x15 means NAK, 0x06 means ACK, and any other byte
                                    // or any longer datagram is taken as ERR; each of these ends
                                    // the wait.
                                    if (RXbufferUDP.Length == 1)
                                    {
                                        if (RXbufferUDP.Substring(0, 1) == ("" + (char)0X15 + ""))
                                        {
                                            RispostaUDP = "NAK";
                                            WaitRispostaUDP = false;
                                        }
                                        else if (RXbufferUDP.Substring(0, 1) == ("" + (char)0X06 + ""))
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
                                if (TimeOut_PrimoSend > 0)
                                {
                                    dtFinEN = DateTime.Now; //arriva
                                    ts = dtFinEN.Subtract(dtIniEN);
                                    // The elapsed milliseconds are built from the TimeSpan parts.
                                    // For example, 0:00:45.010 gives 0 + 45000 + 10 = 45010, which
                                    // is at least 45000, so the wait ends as a timeout with
                                    // RispostaUDP empty and Errore set.
                                    if (ts.Minutes * 60 * 1000 + ts.Seconds * 1000 + ts.Milliseconds >= TimeOut_PrimoSend)
                                    {
                                        //non ricevuto più nulla, e transazione chiusa, restituisco risultato
                                        WaitRispostaUDP = false;
                                        WaitRispostaComandoUDP = false;
                                        RispostaUDP = string.Empty;
                                        Errore = true;
                                    }
                                }
                            }
                            // NAK or ERR to ENQ does not count toward iCountTimeoutEnq; only timeouts do. The
                            // ENQ is sent again after 50 ms.
                            if (RispostaUDP == "NAK" || RispostaUDP == "ERR")
                            {
                                ScriviLog(2, "Risposta NAK o ERR a ENQ! Ritorno a Invio ENQ", 0, 0);
                                System.Threading.Thread.Sleep(50); //Ritento al giro dopo
                            }
                            else if (Errore) //TIMEOUT!
                            {
                                // Errore is cleared so that the next pass of the ENQ loop starts
                                // without the timeout mark.
                                Errore = false;
                                iCountTimeoutEnq++;
                                // Two ENQ timeouts on the same command give up the whole request.
                                // i is pushed past m_Max so no later command is tried.
                                if (iCountTimeoutEnq == 2)
                                {
                                    ScriviLog(2, "Abbandono InviaRichiestaUDP per Timeout Risposta a ENQ", 0, 0);
                                    FlgErr = false;
                                    ReplyExt = "Timeout risposta a ENQ.";
                                    i = m_Max + 1;
                                    tent = false;
                                    break;
                                }
                                else
                                {
                                    ScriviLog(2, "Timeout Risposta a ENQ! Ritorno a Invio ENQ", 0, 0);
                                    // tent stays true, so the loop sends a fresh ENQ with a new 45
                                    // s wait. A second timeout on this command then ends the
                                    // request.
                                    RispostaUDP = "";
                                }
                            }
                            else
                            {
                                // Only an ACK can reach this branch, because every other way out
                                // of the wait sets NAK, ERR or Errore. The handshake is complete
                                // and the command phase runs next.
                                tent = false;
                                FlgErr = true;
                            }
                        }
                        // FlgErr is false here only after the ENQ abandon path. In that case the
                        // command phase is skipped, and i, already pushed past m_Max, ends the for
                        // loop.
                        if (FlgErr)
                        {
                            tent = true;
                            // Second phase: send the framed command, then collect the printer's
                            // ACK and its ETX-ended reply. Both may arrive in one datagram or
                            // across several.
                            while (tent)
                            {
                                WaitRispostaUDP = true;
                                WaitRispostaComandoUDP = true;
                                RXbufferUDP = "";
                                ClearPstatus(out Pstatus); //azzero i campi precedenti di Pstatus
                                Pstatus.CmdSent = comando; //Salvo solo comando
                                dtIniEN = DateTime.Now; //partenza
                                RXUdpClient.Send(buffer, buffer.Length);
                                Errore = false;
                                // The loop runs while either the ACK or the reply is still
                                // awaited. A reply that ends in ETX clears both waits at once,
                                // even when no separate ACK came first.
                                while (WaitRispostaUDP || WaitRispostaComandoUDP) //aspetto ack, poi risp a comando
                                {
                                    if (RXUdpClient.Available > 0)
                                    {
                                        byte[] receiveBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
                                        // Datagrams are appended to the buffer, so a reply split
                                        // across several datagrams is rebuilt before its last
                                        // character, ETX (code 3), is found.
                                        RXbufferUDP += System.Text.Encoding.Default.GetString(receiveBytes);
                                        // Once ETX ends the buffer, an optional leading ACK is
                                        // dropped, then one more leading character and the last
                                        // three characters, ETX included, are removed. For
                                        // example, a 14-character buffer that starts with ACK
                                        // becomes 13 characters, and the stored reply is 13 - 1 -
                                        // 3 = 9 characters.
                                        if (RXbufferUDP.Substring(RXbufferUDP.Length - 1, 1) == (Char.ConvertFromUtf32(3).ToString().Trim()))
                                        {
                                            if (RXbufferUDP.Substring(0, 1) == (Char.ConvertFromUtf32(6).ToString().Trim()))
                                            {
                                                RispostaUDP = "ACK";
                                                WaitRispostaUDP = false;
                                                RXbufferUDP = RXbufferUDP.Substring(1);
                                            }
                                            RispostaComandoUDP = RXbufferUDP;
                                            RispostaComandoUDP = RispostaComandoUDP.Substring(1);
                                            RispostaComandoUDP = RispostaComandoUDP.Substring(0, (RispostaComandoUDP.Length - 3));
                                            RXbufferUDP = "";
                                            RispostaUDP = "";
                                            WaitRispostaUDP = false;
                                            WaitRispostaComandoUDP = false;
                                        }
                                        else if (RXbufferUDP.Substring(0, 1) == (Char.ConvertFromUtf32(6).ToString().Trim()))
                                        {
                                            // A leading ACK with no ETX yet is consumed, and the
                                            // loop keeps waiting for the reply. Any bytes that
                                            // followed the ACK stay in the buffer and are joined
                                            // with the next datagram.
                                            RispostaUDP = "ACK";
                                            WaitRispostaUDP = false;
                                            if (RXbufferUDP.Length == 1)
                                            {
                                                RXbufferUDP = "";
                                            }
                                            else
                                            {
                                                RXbufferUDP = RXbufferUDP.Substring(1);
                                            }
                                        }
                                        else if (RXbufferUDP.Substring(0, 1) == (Char.ConvertFromUtf32(0x15).ToString().Trim()))
                                        {
                                            // NAK ends both waits at once. The check after the
                                            // loop then resends the framed command with no new ENQ
                                            // and without using up NumeroTentativiCMD.
                                            RispostaUDP = "NAK";
                                            WaitRispostaUDP = false;
                                            WaitRispostaComandoUDP = false;
                                            RXbufferUDP = "";
                                        }
                                    }
                                    // A buffer that starts with any other character and has no ETX
                                    // yet is left to grow. The same millisecond formula as in the
                                    // ENQ phase ends the wait after 45 s, with the buffer cleared
                                    // and Errore set.
                                    if (TimeOut_SecondoSend > 0)
                                    {
                                        dtFinEN = DateTime.Now; //arriva
                                        ts = dtFinEN.Subtract(dtIniEN);
                                        if (ts.Minutes * 60 * 1000 + ts.Seconds * 1000 + ts.Milliseconds >= TimeOut_SecondoSend)
                                        {
                                            //non ricevuto più nulla, e transazione chiusa, restituisco risultato
                                            WaitRispostaUDP = false;
                                            WaitRispostaComandoUDP = false;
                                            RXbufferUDP = "";
                                            Errore = true;
                                        }
                                    }
                                }
                                // Checked before Errore, so a NAK that came after data already
                                // counts as a NAK and never as a timeout.
                                if (RispostaUDP == "NAK" || RispostaUDP == "ERR")
                                {
                                    ScriviLog(2, "Risposta NAK o ERR a Comando! Ritorno a Invio Comando", 0, 0);
                                    // Clearing RispostaUDP while tent stays true makes the while
                                    // loop send the same packet again straight away.
                                    RispostaUDP = "";
                                }
                                else if (Errore)
                                {
                                    DaRipetere = false;
                                    Errore = false;
                                    // Trace from 3: the first timeout leaves 2 and redoes the
                                    // command, and the second leaves 1 and redoes it again. The
                                    // third timeout finds 1, which is not above 1, and abandons,
                                    // so a command is sent at most three times counting only
                                    // timeouts.
                                    if (NumeroTentativiCMD > 1)
                                    {
                                        ScriviLog(2, "Timeout Risposta a comando! Ripeto il Comando", 0, 0);
                                        NumeroTentativiCMD -= 1;
                                        DaRipetere = true;
                                        // DaRipetere true tells the check below not to treat this pass as
                                        // a reply, and i - 1 makes the for loop redo this command,
                                        // ENQ included.
                                        i = i - 1;
                                        System.Threading.Thread.Sleep(50);
                                    }
                                    else
                                    {
                                        // On the third timeout, i is pushed past m_Max to end the
                                        // for loop after this pass. FlgErr false skips the reply
                                        // block below, RispostaRS232 is cleared and ReplyExt gets
                                        // the reason.
                                        i = m_Max + 1;
                                        ScriviLog(2, "Timeout Risposta a comando! Terminati i tentativi. Abbandono la richiesta dati", 0, 0);
                                        RispostaRS232 = "";
                                        FlgErr = false;
                                        ReplyExt = "Timeout richiesta dati.";
                                    }
                                    tent = false;
                                }
                                else
                                {
                                    DaRipetere = false;
                                    FlgErr = true;
                                    tent = false;
                                }
                            }
                            // The ACK back to the printer is sent only for a reply that arrived. A
                            // resend (DaRipetere) or an abandoned request sends nothing.
                            if ((FlgErr) & (!DaRipetere))
                            {
                                //Risposta OK
                                NumeroTentativiCMD = 3;
                                //Mando ACK
                                RXUdpClient.Send(ACK, ACK.Length);
                                // The ACK has already been sent at this point. Every condition
                                // branch below, including the retry and abandon ones, therefore
                                // follows an acknowledged reply.
                                StrR = RispostaComandoUDP;
                                ScriviLog(2, "Ricevuto messaggio :" + StrR, 0, 0);
                                // The first two characters are the condition code that picks the
                                // branch below. ScriviPstatus gets the first eight characters, so
                                // a reply shorter than eight characters throws from Substring and
                                // ends in the catch.
                                string ConditionCode = StrR.Substring(0, 2);
                                DammiPostaction(ConditionCode);
                                ScriviPstatus(StrR.Substring(0, 8), StrR);
                                // The four status flags are cleared for every reply and set again
                                // only by the matching condition branch, so they describe the
                                // latest reply alone.
                                FineCarta = false;
                                SportelloAperto = false;
                                DisplayDisconnesso = false;
                                StatoNonOK = false;
                                // 00 is the only code whose reply data is stored. From here on the
                                // retry budget for other codes is 5.
                                if (ConditionCode == "00")
                                {
                                    NumeroTentativiPS = 5;
                                    ScriviLog(2, "Condizione stampante : OK", 0, 0);
                                    // Data fields start at character 9. If the reply has 9
                                    // characters or fewer, Rep2 is not assigned and keeps the text
                                    // left by an earlier reply.
                                    if (StrR.Length > 9)
                                    {
                                        Rep2 = StrR.Substring(9);
                                    }
                                    if (i == 0)
                                    {
                                        // The a/ reply is read as five '/'-ended fields. Field 0
                                        // is the serial, field 2 is a two-letter model code, and
                                        // field 4 is checked for a "V2" prefix. Missing fields are
                                        // skipped, since posizione stays -1 and Rep2 is not advanced.
                                        for (int j = 0; j < 5; j++)
                                        {
                                            posizione = Rep2.IndexOf('/');
                                            if (posizione > -1)
                                            {
                                                // The serial is stored first, because the j == 4
                                                // step below may rewrite it.
                                                if (j == 0)
                                                    Serial_Number = Rep2.Substring(0, posizione).Trim();
                                                if (j == 2)
                                                {
                                                    // The two-letter code is upper-cased before the
                                                    // lookup. A code that is not in the list leaves
                                                    // Model empty at this point.
                                                    cCodiceModello = Rep2.Substring(0, posizione).Trim().ToUpper();
                                                    Model = string.Empty;
                                                    bFormatoEsteso = false;
                                                    switch (cCodiceModello)
                                                    {
                                                        case "TN":
                                                            Model = "Hydra";
                                                            break;
                                                        case "PD":
                                                            Model = "Helios";
                                                            break;
                                                        case "CA":
                                                            Model = "EdoPlus";
                                                            break;
                                                        case "AB":
                                                            Model = "SKY tp07FR";
                                                            break;
                                                        case "AA":
                                                            Model = "SKY tp07F";
                                                            break;
                                                        case "NA":
                                                            Model = "AxonOne";
                                                            break;
                                                        case "VR":
                                                            Model = "Aura RT";
                                                            break;
                                                    }
                                                }
                                                // Field 4 is handled after fields 0 and 2 have set
                                                // Serial_Number and Model, which this step may
                                                // rewrite. Aura RT always takes the extended format
                                                // and gets "EVR" after the first two serial
                                                // characters; for example, "12345678" becomes
                                                // "12EVR345678".
                                                if (j == 4)
                                                {
                                                    if (Model == "Aura RT")
                                                    {
                                                        Serial_Number = Serial_Number.Substring(0, 2) + "EVR" + Serial_Number.Substring(2);
                                                        bFormatoEsteso = true;
                                                    }
                                                    else if (Rep2.Substring(0, 2).ToUpper() == "V2")
                                                    {
                                                        // Any other model whose field 4 starts with V2 gets
                                                        // " RT" appended and the extended format. Example
                                                        // with code TN: Model "Hydra" becomes "Hydra RT",
                                                        // and serial "91123456" first becomes "8A123456",
                                                        // then "8AMTN123456".
                                                        Model = Model + " RT";
                                                        bFormatoEsteso = true;
                                                        if (Serial_Number.Substring(0, 2) == "91")
                                                        {
                                                            Serial_Number = "8A" + Serial_Number.Substring(2);
                                                        }
                                                        Serial_Number = Serial_Number.Substring(0, 2) + "M" + cCodiceModello + Serial_Number.Substring(2);
                                                    }
                                                }
                                                // Rep2 advances past the consumed field only when a
                                                // '/' was found. Once no '/' is left, the remaining
                                                // passes of j do nothing.
                                                Rep2 = Rep2.Substring(posizione + 1);
                                            }
                                        }
                                        tent = false;
                                    }
                                    else if (i == 1)
                                    {
                                        // Only the text before the first '/' is kept. Without any
                                        // '/', FW_Version stays empty.
                                        FW_Version = string.Empty;
                                        posizione = Rep2.IndexOf('/');
                                        if (posizione > -1)
                                        {
                                            FW_Version = Rep2.Substring(0, posizione).Trim();
                                        }
                                        FlgErr = true;
                                        tent = false;
                                    }
                                    else if (i == 2)
                                    {
                                        // Up to five rates are read, in reply order, into
                                        // AliquotaIVA1..AliquotaIVA5. A rate whose field is
                                        // missing keeps the "0" set at the start.
                                        for (int j = 0; j < 5; j++)
                                        {
                                            posizione = Rep2.IndexOf('/');
                                            if (posizione > -1)
                                            {
                                                Aliquota = Rep2.Substring(0, posizione);
                                                // Everything from the first ".00" on is cut off:
                                                // "22.00" gives "22" and "4.00" gives "4". A rate
                                                // such as "5.50" has no ".00" and is kept whole and
                                                // untrimmed.
                                                posDecimali = Aliquota.IndexOf(".00");
                                                if (posDecimali > -1)
                                                {
                                                    Aliquota = Aliquota.Substring(0, posDecimali).Trim();
                                                }
                                                if (j == 0)
                                                    AliquotaIVA1 = Aliquota;
                                                else if (j == 1)
                                                    AliquotaIVA2 = Aliquota;
                                                else if (j == 2)
                                                    AliquotaIVA3 = Aliquota;
                                                else if (j == 3)
                                                    AliquotaIVA4 = Aliquota;
                                                else if (j == 4)
                                                    AliquotaIVA5 = Aliquota;
                                                Rep2 = Rep2.Substring(posizione + 1);
                                            }
                                        }
                                        tent = false;
                                    }
                                    else //risposta a :/nnn/ dati reparto n
                                    {
                                        // A '/' in Rep2 guarantees that Split returns at least two
                                        // fields, so CampiReparto[1] always exists here. A reply
                                        // with no '/' leaves this department's IVA strings at "0"
                                        // and its DepartmentInfo unassigned.
                                        posizione = Rep2.IndexOf('/');
                                        if (posizione > -1)
                                        {
                                            CampiReparto = Rep2.Split('/');
                                            // Field 1 is a rate index from 1 to 5 and is turned
                                            // into the rate text read by e/ earlier in this call;
                                            // any other value gives "0". Example: a field 1 of "2"
                                            // with AliquotaIVA2 "10" stores "10".
                                            Aliquota = CampiReparto[1];
                                            if (Aliquota == "1")
                                            {
                                                Aliquota = AliquotaIVA1;
                                            }
                                            else if (Aliquota == "2")
                                            {
                                                Aliquota = AliquotaIVA2;
                                            }
                                            else if (Aliquota == "3")
                                            {
                                                Aliquota = AliquotaIVA3;
                                            }
                                            else if (Aliquota == "4")
                                            {
                                                Aliquota = AliquotaIVA4;
                                            }
                                            else if (Aliquota == "5")
                                            {
                                                Aliquota = AliquotaIVA5;
                                            }
                                            else
                                            {
                                                Aliquota = "0";
                                            }
                                            // bFormatoEsteso is set only while parsing the a/ reply of this
                                            // same call. When it is true, the reply must have at
                                            // least 12 fields, because index 11 is read.
                                            if (bFormatoEsteso)
                                            {
                                                cIvaN = CampiReparto[11];
                                            }
                                            else
                                            {
                                                cIvaN = "0";
                                            }
                                            // i maps to department i - 2: i 3 fills IVA_Reparto1,
                                            // IVA_Reparto1N and Reparto1, and so on up to i 22 for
                                            // department 20. Each DepartmentInfo receives the
                                            // whole array of split fields.
                                            switch (i)
                                            {
                                                case 3:
                                                    {
                                                        IVA_Reparto1 = Aliquota;
                                                        IVA_Reparto1N = cIvaN;
                                                        Reparto1 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 4:
                                                    {
                                                        IVA_Reparto2 = Aliquota;
                                                        IVA_Reparto2N = cIvaN;
                                                        Reparto2 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 5:
                                                    {
                                                        IVA_Reparto3 = Aliquota;
                                                        IVA_Reparto3N = cIvaN;
                                                        Reparto3 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 6:
                                                    {
                                                        IVA_Reparto4 = Aliquota;
                                                        IVA_Reparto4N = cIvaN;
                                                        Reparto4 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 7:
                                                    {
                                                        IVA_Reparto5 = Aliquota;
                                                        IVA_Reparto5N = cIvaN;
                                                        Reparto5 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 8:
                                                    {
                                                        IVA_Reparto6 = Aliquota;
                                                        IVA_Reparto6N = cIvaN;
                                                        Reparto6 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 9:
                                                    {
                                                        IVA_Reparto7 = Aliquota;
                                                        IVA_Reparto7N = cIvaN;
                                                        Reparto7 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 10:
                                                    {
                                                        IVA_Reparto8 = Aliquota;
                                                        IVA_Reparto8N = cIvaN;
                                                        Reparto8 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 11:
                                                    {
                                                        IVA_Reparto9 = Aliquota;
                                                        IVA_Reparto9N = cIvaN;
                                                        Reparto9 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 12:
                                                    {
                                                        IVA_Reparto10 = Aliquota;
                                                        IVA_Reparto10N = cIvaN;
                                                        Reparto10 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 13:
                                                    {
                                                        IVA_Reparto11 = Aliquota;
                                                        IVA_Reparto11N = cIvaN;
                                                        Reparto11 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 14:
                                                    {
                                                        IVA_Reparto12 = Aliquota;
                                                        IVA_Reparto12N = cIvaN;
                                                        Reparto12 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 15:
                                                    {
                                                        IVA_Reparto13 = Aliquota;
                                                        IVA_Reparto13N = cIvaN;
                                                        Reparto13 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 16:
                                                    {
                                                        IVA_Reparto14 = Aliquota;
                                                        IVA_Reparto14N = cIvaN;
                                                        Reparto14 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 17:
                                                    {
                                                        IVA_Reparto15 = Aliquota;
                                                        IVA_Reparto15N = cIvaN;
                                                        Reparto15 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 18:
                                                    {
                                                        IVA_Reparto16 = Aliquota;
                                                        IVA_Reparto16N = cIvaN;
                                                        Reparto16 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 19:
                                                    {
                                                        IVA_Reparto17 = Aliquota;
                                                        IVA_Reparto17N = cIvaN;
                                                        Reparto17 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 20:
                                                    {
                                                        IVA_Reparto18 = Aliquota;
                                                        IVA_Reparto18N = cIvaN;
                                                        Reparto18 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 21:
                                                    {
                                                        IVA_Reparto19 = Aliquota;
                                                        IVA_Reparto19N = cIvaN;
                                                        Reparto19 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                                case 22:
                                                    {
                                                        IVA_Reparto20 = Aliquota;
                                                        IVA_Reparto20N = cIvaN;
                                                        Reparto20 = new DepartmentInfo(CampiReparto);
                                                        break;
                                                    }
                                            }
                                        }
                                        tent = false;
                                    }
                                }
                                else if (ConditionCode == "1A")
                                {
                                    // Busy replies never use up NumeroTentativiPS, so the command
                                    // is redone, ENQ included, for as long as the printer keeps
                                    // answering 1A.
                                    ScriviLog(2, "Condizione stampante : STAMPANTE BUSY", 0, 0);
                                    System.Threading.Thread.Sleep(50);//Riprovo dopo 50mSec
                                    i = i - 1;
                                    tent = false;
                                }
                                else if (ConditionCode == cPaperEnd)
                                {
                                    // cPaperEnd, cSpoOpen and cDispNok are compared with the
                                    // values they hold on entry. The model-based assignment at the
                                    // end of this method only affects later calls.
                                    FineCarta = true;
                                    StatoNonOK = true;
                                    ScriviLog(2, "Condizione stampante : STAMPANTE FINE CARTA", 0, 0);
                                    // Paper end, cover open and display disconnected share
                                    // NumeroTentativiPS and retry while it is above 1. From 10
                                    // that gives nine redos, and the tenth such reply abandons;
                                    // from 5 it gives four redos, and the fifth abandons.
                                    if (NumeroTentativiPS > 1)
                                    {
                                        NumeroTentativiPS -= 1;
                                        System.Threading.Thread.Sleep(50);//Riprovo dopo 50mSec
                                        i = i - 1;
                                        tent = false;
                                    }
                                    else
                                    {
                                        FlgErr = false;
                                        ReplyExt = "Fine Carta.";
                                        i = m_Max + 1;
                                        tent = false;
                                        // break leaves the send loop; i = m_Max + 1 then ends the for
                                        // loop.
                                        break;
                                    }
                                }
                                else if (ConditionCode == cSpoOpen)
                                {
                                    SportelloAperto = true;
                                    StatoNonOK = true;
                                    ScriviLog(2, "Condizione stampante : SPORTELLO APERTO", 0, 0);
                                    if (NumeroTentativiPS > 1)
                                    {
                                        NumeroTentativiPS -= 1;
                                        System.Threading.Thread.Sleep(50);//Riprovo dopo 50mSec
                                        i = i - 1;
                                        tent = false;
                                    }
                                    else
                                    {
                                        FlgErr = false;
                                        ReplyExt = "Sportello aperto.";
                                        // As in the paper-end case, the break below sits after the
                                        // send loop, which has already finished. It therefore
                                        // leaves the for loop directly, and i past m_Max ends it
                                        // as well.
                                        i = m_Max + 1;
                                        tent = false;
                                        break;
                                    }
                                }
                                else if (ConditionCode == cDispNok)
                                {
                                    DisplayDisconnesso = true;
                                    StatoNonOK = true;
                                    ScriviLog(2, "Condizione stampante : DISPLAY DISCONNESSO", 0, 0);
                                    if (NumeroTentativiPS > 1)
                                    {
                                        NumeroTentativiPS -= 1;
                                        System.Threading.Thread.Sleep(50);//Riprovo dopo 50mSec
                                        i = i - 1;
                                        tent = false;
                                    }
                                    else
                                    {
                                        FlgErr = false;
                                        ReplyExt = "Display disconnesso.";
                                        i = m_Max + 1;
                                        tent = false;
                                        break;
                                    }
                                }
                                else if (ConditionCode == "50" || ConditionCode == "5E" || ConditionCode == "36")
                                {
                                    // Codes 50, 36 and 5E abandon at once with no retry; only the
                                    // text put in ReplyExt differs.
                                    if (ConditionCode == "5E") //scontrino aperto
                                    {
                                        ReplyExt = "Scontrino aperto da tastiera.";
                                        ScriviLog(2, "Condizione stampante : scontrino aperto da tastiera.", 0, 0);
                                    }
                                    else
                                    {
                                        ReplyExt = "Stampante non disponibile.";
                                        ScriviLog(2, "Condizione stampante : stampante non disponibile.", 0, 0);
                                    }
                                    FlgErr = false;
                                    i = m_Max + 1;
                                    tent = false;
                                    break;
                                }
                                else if (NumeroTentativiPS > 0)
                                {
                                    // Any other condition code retries while NumeroTentativiPS is
                                    // above 0, one step more than the three named conditions,
                                    // which need it above 1. From 5 that gives five redos, and the
                                    // sixth such reply abandons.
                                    NumeroTentativiPS -= 1;
                                    System.Threading.Thread.Sleep(50);//Riprovo dopo 50mSec
                                    i = i - 1;
                                    tent = false;
                                }
                                else
                                {
                                    FlgErr = false;
                                    // PostActionError is read right after DammiPostaction was
                                    // called with this reply's condition code.
                                    ReplyExt = PostActionError;
                                    ScriviLog(2, "Condizione stampante : " + ReplyExt + ".", 0, 0);
                                    i = m_Max + 1;
                                    tent = false;
                                    break;
                                }
                            }
                        }//if FlgErr
                    }
                    catch (Exception ex)
                    {
                        // Any exception from Connect, Send or Receive, or from Substring on a
                        // short reply, lands here. It ends the whole request as failed, with the
                        // exception message copied into ReplyExt.
                        ScriviLog(2, "Errore in InviaRichiestaUDP: " + ex.Message, 0, 0);
                        FlgErr = false;
                        ReplyExt = "Errore comunicazione: " + ex.Message;
                        i = m_Max + 1;
                    }
                }
            }//for
            // RispostaUDP is cleared on every way out of the for loop.
            RispostaUDP = string.Empty;
            // The condition codes used by the status branches are chosen from the model found in
            // this call and take effect from the next call. AxonOne gets its own set, and any
            // other non-empty model, including "AxonOne RT" from a V2 reply, gets the second set,
            // which also assigns cRispok and cRispoAst. With Model empty, nothing changes.
            if (Model.Length > 0)
            {
                if (Model.ToUpper() == "AXONONE")
                {
                    cPaperEnd = "31";
                    cSpoOpen = "32";
                    cDispNok = "FF";
                    cRTinatt = "FF";
                }
                else
                {
                    cPaperEnd = "2C";
                    cSpoOpen = "33";
                    cDispNok = "61";
                    cRTinatt = "78";
                    cRispok = "52";
                    cRispoAst = "53";
                }
            }
            // Both the final log line and the return value follow FlgErr, which is true only if no
            // abandon path ran.
            if (FlgErr)
            {
                ScriviLog(1, "Richiesta Dati Iniziali eseguita con successo!", 0, 2);
            }
            else
            {
                ScriviLog(1, "Richiesta Dati Iniziali non riuscita!", 0, 2);
            }
            return FlgErr;
        }
    }
}
