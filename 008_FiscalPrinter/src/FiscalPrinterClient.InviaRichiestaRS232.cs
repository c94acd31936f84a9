/*
 * Reads the printer's identity and rate setup over a serial port, one numbered step at a time, and
 * stores the results in fields of the client. Steps 0 to 2 fetch serial number and model, firmware
 * version and the five AliquotaIVA rates; when nsele is RequestTipo.Info_IvaReparti, steps 3 to 22
 * also fetch departments 1 to 20, whose rate index is resolved against the rates read in step 2.
 * Each step first runs a CAN/ENQ handshake, then sends the command built by CompletaSF20, waits
 * for a reply ending in ETX, acknowledges it and acts on its two-character status. A retry
 * decrements the loop index so the same step runs again; giving up sets ind past m_Max, puts a
 * reason in ReplyExt and makes the method return false. After the loop the detected model chooses
 * which status codes go into cPaperEnd, cSpoOpen, cDispNok and related fields.
 */
using System;
using System.IO.Ports;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        /// <summary>
        /// Returns true only if the last step handled ended well; any abandon path sets esito_OK to
        /// false and ends the step loop. Results are left in the class fields (Model,
        /// Serial_Number, FW_Version, the AliquotaIVA and IVA_Reparto fields, the Reparto objects)
        /// rather than returned.
        /// </summary>
        private bool InviaRichiestaRS232(int nsele)
        {
            string ComandoMath = String.Empty;
            // Retry budget for printer status replies that are not "00". It starts at 10 and is
            // set back to 5 after every "00" reply, so later steps get a smaller budget than the
            // first one.
            int m_bufferRS232 = 10;
            bool Esecuzione = false;
            // Retry budget for command timeouts, shared by all steps. With the value 3, two
            // timeouts resend the command (3 to 2, 2 to 1) and the third abandons. It is set back
            // to 3 after each complete reply.
            int m_bufferRS232ENQ = 3;
            bool esito_OK = true;
            string strOut = String.Empty;
            int m_offsetSplit = 0;
            string s_tmp = String.Empty;
            string MsgLog = String.Empty;
            TimeSpan ts;
            DateTime dtIniEN;
            DateTime dtFinEN;
            // Single-byte ASCII control codes written to the port: ENQ opens each exchange, CAN is
            // sent before it, and ACK confirms a received reply.
            byte[] ENQ = { 5 };
            byte[] CAN = { 24 };
            byte[] ACK = { 6 };
            int iCountTimeoutEnq = 0;
            int posDecimali = 0;
            bool TimeoutRisposta = false;
            // Set only while parsing step 0 in this call. Because it is a local, a call that never
            // parses step 0 reads department field 11 as "0".
            bool bFormatoEsteso = false;
            bool DaRipetere = false;
            string cIvaN = String.Empty;
            // Outputs are cleared before any step runs, so a step that fails or is skipped leaves
            // empty strings or "0" rather than values from an earlier call.
            Model = String.Empty;
            FW_Version = String.Empty;
            Serial_Number = String.Empty;
            AliquotaIVA1 = "0"; AliquotaIVA2 = "0"; AliquotaIVA3 = "0"; AliquotaIVA4 = "0"; AliquotaIVA5 = "0";
            IVA_Reparto1 = "0"; IVA_Reparto2 = "0"; IVA_Reparto3 = "0"; IVA_Reparto4 = "0"; IVA_Reparto5 = "0"; IVA_Reparto6 = "0"; IVA_Reparto7 = "0"; IVA_Reparto8 = "0"; IVA_Reparto9 = "0"; IVA_Reparto10 = "0";
            IVA_Reparto11 = "0"; IVA_Reparto12 = "0"; IVA_Reparto13 = "0"; IVA_Reparto14 = "0"; IVA_Reparto15 = "0"; IVA_Reparto16 = "0"; IVA_Reparto17 = "0"; IVA_Reparto18 = "0"; IVA_Reparto19 = "0"; IVA_Reparto20 = "0";
            IVA_Reparto1N = "0"; IVA_Reparto2N = "0"; IVA_Reparto3N = "0"; IVA_Reparto4N = "0"; IVA_Reparto5N = "0"; IVA_Reparto6N = "0"; IVA_Reparto7N = "0"; IVA_Reparto8N = "0"; IVA_Reparto9N = "0"; IVA_Reparto10N = "0";
            IVA_Reparto11N = "0"; IVA_Reparto12N = "0"; IVA_Reparto13N = "0"; IVA_Reparto14N = "0"; IVA_Reparto15N = "0"; IVA_Reparto16N = "0"; IVA_Reparto17N = "0"; IVA_Reparto18N = "0"; IVA_Reparto19N = "0"; IVA_Reparto20N = "0";

            // A zero timeout is replaced by 15000 ms and written back to the field, so later calls
            // see 15000. The same value is used for both the ENQ wait and the command reply wait.
            if (TimeoutReply == 0)
            {
                TimeoutReply = 15000;
            }
            long _TimeoutRS232ENQ = TimeoutReply;
            long MyTimeoutReply = TimeoutReply;
            ScriviLog(1, "Avvio richiesta Dati Iniziali alla stampante - DLL SF20_NET versione " + Versione, 0, 0);
            // m_Max is the last step index, inclusive: 2 gives steps 0 to 2, and 22 adds the
            // department steps 3 to 22.
            int m_Max = 2;
            if (nsele == RequestTipo.Info_IvaReparti)
            {
                m_Max = 22;
            }

            // Steps are driven by ind, which the body changes directly: ind-- makes the for
            // increment land on the same step again, and ind = m_Max + 1 makes the loop condition
            // fail after the increment.
            for (int ind = 0; ind <= m_Max; ind++)
            {
                // iCountTimeoutEnq counts ENQ timeouts for the current step only. m_bufferRS232ENQ and
                // m_bufferRS232 are not reset here; they carry over between steps.
                iCountTimeoutEnq = 0;
                if (ind == 0)
                {
                    ComandoMath = "a/";
                    MsgLog = "Elaboro comando <a/> - richiesta Modello e Serial Number";
                }
                else if (ind == 1)
                {
                    ComandoMath = "v/";
                    MsgLog = "Elaboro comando <v/> - richiesta Versione Firmware";
                }
                else if (ind == 2)
                {
                    ComandoMath = "e/";
                    MsgLog = "Elaboro comando <e/> - richiesta Aliquote IVA";
                }
                else
                {
                    // Department steps send their number as ind - 2. For example, ind 3 sends
                    // ":/1/" and ind 22 sends ":/20/".
                    ComandoMath = ":/" + (ind - 2).ToString().Trim() + "/";
                    MsgLog = "Elaboro comando <d/> - richiesto Codice IVA per Reparto " + (ind - 2).ToString().Trim();
                }

                ScriviLog(2, MsgLog, 0, 0);
                WaitRispostaRS232 = false;
                WaitRispostaComandoRS232 = false;

                // ComandoMath is always non-empty at this point. The check only makes sure the
                // command ends with "/" before it is framed.
                if (ComandoMath.Length > 0)
                {
                    if (ComandoMath.Substring(ComandoMath.Length - 1, 1) != "/")
                    {
                        ComandoMath = ComandoMath + "/";
                    }

                    // The bytes actually sent come from ComandoSF20 after CompletaSF20 has run on
                    // the command. They are encoded with Encoding.Default, so the byte values
                    // follow the system's default code page.
                    CompletaSF20(ComandoMath);
                    ComandoMath = ComandoSF20;
                    byte[] DataOUT = System.Text.Encoding.Default.GetBytes(ComandoMath);

                    try
                    {
                        // The port is opened only when closed and is not closed by this method, so
                        // it stays open for the caller afterwards.
                        if (MSCOMM1.IsOpen == false)
                        {
                            MSCOMM1.Open();
                        }

                        // ENQ handshake loop. It repeats until the printer answers with ACK, or
                        // until a second ENQ timeout within this step abandons the whole request.
                        Esecuzione = true;
                        while (Esecuzione)
                        {
                            esito_OK = true;
                            RXbufferRS232 = string.Empty;
                            TimeoutRisposta = false;
                            // Every ENQ attempt, including each retry, is preceded by three CAN
                            // bytes.
                            MSCOMM1.Write(CAN, 0, 1);
                            MSCOMM1.Write(CAN, 0, 1);
                            MSCOMM1.Write(CAN, 0, 1);
                            WaitRispostaRS232 = true;
                            // Pstatus is cleared and tagged with "ENQ" so that any status recorded
                            // during this wait is tied to the handshake.
                            ClearPstatus(out Pstatus);
                            Pstatus.CmdSent = "ENQ";
                            dtIniEN = DateTime.Now;
                            MSCOMM1.Write(ENQ, 0, 1);

                            // Busy-polls the port with no pause. ReadExisting appends whatever has
                            // arrived, and the loop ends on the first non-empty buffer or on
                            // timeout.
                            while (WaitRispostaRS232)
                            {
                                RXbufferRS232 += MSCOMM1.ReadExisting();
                                if (RXbufferRS232.Length > 0)
                                {
                                    // The reply to ENQ must be exactly one byte. If two or more
                                    // bytes arrive in the same read, the reply counts as ERR even
                                    // when the first byte is ACK.
                                    if (RXbufferRS232.Length == 1)
                                    {
                                        if (RXbufferRS232.Substring(0, 1) == "\u0015")
                                        {
                                            RispostaRS232 = "NAK";
                                        }
                                        else if (RXbufferRS232.Substring(0, 1) == "\u0006")
                                        {
                                            RispostaRS232 = "ACK";
                                        }
                                        else
                                        {
                                            RispostaRS232 = "ERR";
                                        }
                                    }
                                    else
                                    {
                                        RispostaRS232 = "ERR";
                                    }
                                    WaitRispostaRS232 = false;
                                }

                                // Elapsed time is built from the minute, second and millisecond
                                // parts of the TimeSpan. With the default 15000, the wait ends
                                // once 15 s have passed. A timeout value of zero or below skips
                                // this check, so the loop then waits until a byte arrives.
                                if (_TimeoutRS232ENQ > 0)
                                {
                                    dtFinEN = DateTime.Now;
                                    ts = dtFinEN.Subtract(dtIniEN);
                                    if ((ts.Minutes * 60 * 1000) + (ts.Seconds * 1000) + ts.Milliseconds >= _TimeoutRS232ENQ)
                                    {
                                        WaitRispostaRS232 = false;
                                        WaitRispostaComandoRS232 = false;
                                        RispostaRS232 = string.Empty;
                                        TimeoutRisposta = true;
                                    }
                                }
                            }

                            // NAK and ERR replies restart the handshake after 50 ms and do not
                            // count toward iCountTimeoutEnq. Only timeouts move the step toward
                            // abandoning.
                            if (RispostaRS232 == "NAK" || RispostaRS232 == "ERR")
                            {
                                ScriviLog(2, "Risposta NAK o ERR a ENQ! Ritorno a Invio CAN e ENQ", 0, 0);
                                System.Threading.Thread.Sleep(50);
                            }
                            else if (TimeoutRisposta)
                            {
                                TimeoutRisposta = false;
                                iCountTimeoutEnq++;
                                // The first ENQ timeout in a step retries and the second gives up.
                                // Setting ind past m_Max ends the outer loop, and esito_OK false
                                // skips the command phase.
                                if (iCountTimeoutEnq == 2)
                                {
                                    ScriviLog(2, "Abbandono InviaRichiestaRS232 per Timeout Risposta a ENQ", 0, 0);
                                    esito_OK = false;
                                    ReplyExt = "Timeout risposta a ENQ.";
                                    ind = m_Max + 1;
                                    Esecuzione = false;
                                }
                                else
                                {
                                    ScriviLog(2, "Timeout Risposta a ENQ! Ritorno a Invio CAN e ENQ", 0, 0);
                                    RispostaRS232 = string.Empty;
                                }
                            }
                            else
                            {
                                // Reached only when the reply was ACK, which lets the command
                                // phase run.
                                esito_OK = true;
                                Esecuzione = false;
                            }
                        }

                        if (esito_OK)
                        {
                            // Command phase: sends the framed command and collects the reply. A
                            // NAK resends the command with no limit, and a timeout either repeats
                            // the whole step or abandons.
                            Esecuzione = true;
                            while (Esecuzione)
                            {
                                WaitRispostaRS232 = true;
                                WaitRispostaComandoRS232 = true;
                                RXbufferRS232 = string.Empty;
                                ClearPstatus(out Pstatus);
                                Pstatus.CmdSent = ComandoMath;
                                dtIniEN = DateTime.Now;
                                // The reply timer starts just before the write, so MyTimeoutReply
                                // covers both the printer's ACK and the full reply.
                                MSCOMM1.Write(DataOUT, 0, DataOUT.Length);
                                TimeoutRisposta = false;

                                // The printer may send its ACK and the data reply separately or in
                                // one read. The loop keeps reading until both flags are cleared,
                                // either by a reply ending in ETX, by a NAK, or by timeout.
                                while (WaitRispostaRS232 || WaitRispostaComandoRS232)
                                {
                                    RXbufferRS232 += MSCOMM1.ReadExisting();
                                    if (RXbufferRS232.Length > 0)
                                    {
                                        if (RXbufferRS232.Substring(RXbufferRS232.Length - 1, 1) == "\u0003")
                                        {
                                            if (RXbufferRS232.Substring(0, 1) == "\u0006")
                                            {
                                                RispostaRS232 = "ACK";
                                                WaitRispostaRS232 = false;
                                                RXbufferRS232 = RXbufferRS232.Substring(1);
                                            }
                                            RispostaComandoRS232 = RXbufferRS232.Substring(1);
                                            RispostaComandoRS232 = RispostaComandoRS232.Substring(0, RispostaComandoRS232.Length - 3);
                                            RXbufferRS232 = string.Empty;
                                            RispostaRS232 = string.Empty;
                                            WaitRispostaRS232 = false;
                                            WaitRispostaComandoRS232 = false;
                                        }
                                        else if (RXbufferRS232.Substring(0, 1) == "\u0006")
                                        {
                                            RispostaRS232 = "ACK";
                                            WaitRispostaRS232 = false;
                                            if (RXbufferRS232.Length == 1)
                                            {
                                                RXbufferRS232 = string.Empty;
                                            }
                                            else
                                            {
                                                RXbufferRS232 = RXbufferRS232.Substring(1);
                                            }
                                        }
                                        else if (RXbufferRS232.Substring(0, 1) == "\u0015")
                                        {
                                            RispostaRS232 = "NAK";
                                            WaitRispostaRS232 = false;
                                            WaitRispostaComandoRS232 = false;
                                            RXbufferRS232 = string.Empty;
                                        }
                                    }

                                    // Same elapsed-time rule as the ENQ wait. On timeout the
                                    // partial buffer is discarded and TimeoutRisposta drives the
                                    // retry decision below.
                                    if (MyTimeoutReply > 0)
                                    {
                                        dtFinEN = DateTime.Now;
                                        ts = dtFinEN.Subtract(dtIniEN);
                                        if ((ts.Minutes * 60 * 1000) + (ts.Seconds * 1000) + ts.Milliseconds >= MyTimeoutReply)
                                        {
                                            WaitRispostaRS232 = false;
                                            WaitRispostaComandoRS232 = false;
                                            RXbufferRS232 = string.Empty;
                                            TimeoutRisposta = true;
                                        }
                                    }
                                }

                                // Only NAK can reach this branch during the command phase. The
                                // command is resent inside the same Esecuzione loop without a new
                                // ENQ handshake, and the buffer and timer are reset by the next
                                // iteration.
                                if (RispostaRS232 == "NAK" || RispostaRS232 == "ERR")
                                {
                                    ScriviLog(2, "Risposta NAK o ERR a Comando! Ritorno a Invio Comando", 0, 0);
                                    RispostaRS232 = string.Empty;
                                }
                                else if (TimeoutRisposta)
                                {
                                    DaRipetere = false;
                                    TimeoutRisposta = false;
                                    // A retry decrements ind and leaves the command loop with
                                    // DaRipetere set, so the reply handling below is skipped. The
                                    // outer for then re-runs the same step from its ENQ handshake.
                                    if (m_bufferRS232ENQ > 1)
                                    {
                                        ScriviLog(2, "Timeout Risposta a comando! Ripeto il Comando", 0, 0);
                                        m_bufferRS232ENQ--;
                                        DaRipetere = true;
                                        ind--;
                                        System.Threading.Thread.Sleep(50);
                                    }
                                    else
                                    {
                                        ind = m_Max + 1;
                                        ScriviLog(2, "Timeout Risposta a comando! Terminati i tentativi. Abbandono la richiesta dati", 0, 0);
                                        RispostaRS232 = string.Empty;
                                        esito_OK = false;
                                        ReplyExt = "Timeout richiesta dati.";
                                    }
                                    Esecuzione = false;
                                }
                                else
                                {
                                    DaRipetere = false;
                                    esito_OK = true;
                                    Esecuzione = false;
                                }
                            }

                            // Runs only for a complete reply that does not need repeating. The ACK
                            // written here confirms receipt to the printer before the reply is
                            // parsed.
                            if (esito_OK == true && !DaRipetere)
                            {
                                m_bufferRS232ENQ = 3;
                                MSCOMM1.Write(ACK, 0, 1);
                                string mess_rx = RispostaComandoRS232;
                                ScriviLog(2, "Ricevuto messaggio :" + mess_rx, 0, 0);
                                // The first two characters are the printer status code, the first
                                // eight go to ScriviPstatus together with the whole reply, and the
                                // payload starts at index 9. A reply shorter than eight characters
                                // makes Substring throw, which the catch below reports as a
                                // communication error.
                                string Condizione_Stampante = mess_rx.Substring(0, 2);

                                DammiPostaction(Condizione_Stampante);
                                ScriviPstatus(mess_rx.Substring(0, 8), mess_rx);

                                // The condition flags describe only the latest reply. They are
                                // cleared here and set again by the branches below when the
                                // matching status is seen.
                                FineCarta = false;
                                SportelloAperto = false;
                                DisplayDisconnesso = false;
                                StatoNonOK = false;

                                if (Condizione_Stampante == "00")
                                {
                                    // Each "00" reply resets the status retry budget to 5,
                                    // whatever was left from earlier steps.
                                    m_bufferRS232 = 5;
                                    ScriviLog(2, "Condizione stampante : OK", 0, 0);

                                    if (mess_rx.Length > 9)
                                    {
                                        strOut = mess_rx.Substring(9);
                                    }

                                    // Step 0 payload is read as up to five "/"-separated fields:
                                    // field 0 is the serial number, field 2 a model code, and
                                    // field 4 a marker that can switch to the extended format.
                                    // When a "/" is missing, the remaining positions leave the
                                    // values unchanged.
                                    if (ind == 0)
                                    {
                                        for (int m_pos = 0; m_pos < 5; m_pos++)
                                        {
                                            m_offsetSplit = strOut.IndexOf('/');
                                            if (m_offsetSplit > -1)
                                            {
                                                if (m_pos == 0)
                                                {
                                                    Serial_Number = strOut.Substring(0, m_offsetSplit).Trim();
                                                }
                                                else if (m_pos == 2)
                                                {
                                                    // ComandoMath is reused here to hold the model code,
                                                    // which the serial rewrite at field 4 needs. An
                                                    // unknown code leaves Model empty, and the
                                                    // model-specific status codes are then not set after
                                                    // the loop.
                                                    ComandoMath = strOut.Substring(0, m_offsetSplit).Trim().ToUpper();
                                                    Model = String.Empty;
                                                    bFormatoEsteso = false;
                                                    switch (ComandoMath)
                                                    {
                                                        case "TN": Model = "Hydra"; break;
                                                        case "PD": Model = "Helios"; break;
                                                        case "CA": Model = "EdoPlus"; break;
                                                        case "AB": Model = "SKY tp07FR"; break;
                                                        case "AA": Model = "SKY tp07F"; break;
                                                        case "NA": Model = "AxonOne"; break;
                                                        case "VR":
                                                            {
                                                                Model = "Aura RT";
                                                                break;
                                                            }
                                                    }
                                                }
                                                else if (m_pos == 4)
                                                {
                                                    // The RT variants rebuild the serial number by
                                                    // inserting a model tag after the first two
                                                    // characters. Example: serial "91123456", code "TN",
                                                    // marker "V2" gives "8A123456", and then
                                                    // "8AMTN123456". bFormatoEsteso then allows the extra
                                                    // department field to be read in later steps.
                                                    if (Model == "Aura RT")
                                                    {
                                                        Serial_Number = Serial_Number.Substring(0, 2) + "EVR" + Serial_Number.Substring(2);
                                                        bFormatoEsteso = true;
                                                    }
                                                    else
                                                    {
                                                        if (strOut.Substring(0, 2).ToUpper() == "V2")
                                                        {
                                                            Model += " RT";
                                                            bFormatoEsteso = true;
                                                            if (Serial_Number.Substring(0, 2) == "91")
                                                            {
                                                                Serial_Number = "8A" + Serial_Number.Substring(2);
                                                            }

                                                            // Unlike the "VR" branch, this insertion uses the
                                                            // reported model code, so it works for every model
                                                            // that sends the "V2" marker.
                                                            Serial_Number = Serial_Number.Substring(0, 2) + "M" + ComandoMath + Serial_Number.Substring(2);
                                                        }
                                                    }
                                                }

                                                // Each field is consumed from the front, so the next
                                                // IndexOf finds the following separator.
                                                strOut = strOut.Substring(m_offsetSplit + 1);
                                            }
                                        }
                                    }
                                    else if (ind == 1)
                                    {
                                        // The firmware version is the text before the first "/" of
                                        // the payload. Without a separator it stays empty, and the
                                        // step still counts as successful.
                                        FW_Version = String.Empty;
                                        m_offsetSplit = strOut.IndexOf('/');

                                        if (m_offsetSplit > -1)
                                        {
                                            FW_Version = strOut.Substring(0, m_offsetSplit).Trim();
                                        }

                                        esito_OK = true;

                                    }
                                    else if (ind == 2)
                                    {
                                        // Reads five rates in order into AliquotaIVA1 to
                                        // AliquotaIVA5. Text from ".00" onward is cut off, so
                                        // "22.00" becomes "22" while "5.50" is kept as it is.
                                        for (int m_pos = 0; m_pos < 5; m_pos++)
                                        {
                                            m_offsetSplit = strOut.IndexOf('/');
                                            if (m_offsetSplit > -1)
                                            {
                                                s_tmp = strOut.Substring(0, m_offsetSplit);
                                                posDecimali = s_tmp.IndexOf(".00");
                                                if (posDecimali > -1)
                                                {
                                                    s_tmp = s_tmp.Substring(0, posDecimali).Trim();
                                                }

                                                if (m_pos == 0)
                                                {
                                                    AliquotaIVA1 = s_tmp;
                                                }
                                                else if (m_pos == 1)
                                                {
                                                    AliquotaIVA2 = s_tmp;
                                                }
                                                else if (m_pos == 2)
                                                {
                                                    AliquotaIVA3 = s_tmp;
                                                }
                                                else if (m_pos == 3)
                                                {
                                                    AliquotaIVA4 = s_tmp;
                                                }
                                                else if (m_pos == 4)
                                                {
                                                    AliquotaIVA5 = s_tmp;
                                                }
                                                strOut = strOut.Substring(m_offsetSplit + 1);
                                            }
                                        }
                                    }
                                    else
                                    {
                                        // Department payloads are split on "/". Field 1 holds a
                                        // rate index from 1 to 5 that is replaced by the rate read
                                        // at step 2: index "2" with AliquotaIVA2 = "10" gives
                                        // "10". Any other index gives "0". This works because the
                                        // loop always runs step 2 before the department steps.
                                        m_offsetSplit = strOut.IndexOf('/');
                                        if (m_offsetSplit > -1)
                                        {
                                            var CampiReparto = strOut.Split('/');
                                            s_tmp = CampiReparto[1];

                                            if (s_tmp == "1")
                                            {
                                                s_tmp = AliquotaIVA1;
                                            }
                                            else if (s_tmp == "2")
                                            {
                                                s_tmp = AliquotaIVA2;
                                            }
                                            else if (s_tmp == "3")
                                            {
                                                s_tmp = AliquotaIVA3;
                                            }
                                            else if (s_tmp == "4")
                                            {
                                                s_tmp = AliquotaIVA4;
                                            }
                                            else if (s_tmp == "5")
                                            {
                                                s_tmp = AliquotaIVA5;
                                            }
                                            else
                                            {
                                                s_tmp = "0";
                                            }

                                            // In the extended format, field 11 of the department
                                            // reply is kept in the IVA_RepartoNN field. Otherwise
                                            // that field is "0".
                                            if (bFormatoEsteso == true)
                                            {
                                                cIvaN = CampiReparto[11];
                                            }
                                            else
                                            {
                                                cIvaN = "0";
                                            }

                                            // Step ind fills department ind - 2. For example, case
                                            // 3 fills department 1 and case 22 fills department
                                            // 20. The IVA_Reparto and IVA_RepartoN values are set
                                            // from the reply, and the whole field array goes to
                                            // DepartmentInfo.
                                            switch (ind)
                                            {
                                                case 3:
                                                    IVA_Reparto1 = s_tmp;
                                                    IVA_Reparto1N = cIvaN;
                                                    Reparto1 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 4:
                                                    IVA_Reparto2 = s_tmp;
                                                    IVA_Reparto2N = cIvaN;
                                                    Reparto2 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 5:
                                                    IVA_Reparto3 = s_tmp;
                                                    IVA_Reparto3N = cIvaN;
                                                    Reparto3 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 6:
                                                    IVA_Reparto4 = s_tmp;
                                                    IVA_Reparto4N = cIvaN;
                                                    Reparto4 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 7:
                                                    IVA_Reparto5 = s_tmp;
                                                    IVA_Reparto5N = cIvaN;
                                                    Reparto5 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 8:
                                                    IVA_Reparto6 = s_tmp;
                                                    IVA_Reparto6N = cIvaN;
                                                    Reparto6 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 9:
                                                    IVA_Reparto7 = s_tmp;
                                                    IVA_Reparto7N = cIvaN;
                                                    Reparto7 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 10:
                                                    IVA_Reparto8 = s_tmp;
                                                    IVA_Reparto8N = cIvaN;
                                                    Reparto8 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 11:
                                                    IVA_Reparto9 = s_tmp;
                                                    IVA_Reparto9N = cIvaN;
                                                    Reparto9 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 12:
                                                    IVA_Reparto10 = s_tmp;
                                                    IVA_Reparto10N = cIvaN;
                                                    Reparto10 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 13:
                                                    IVA_Reparto11 = s_tmp;
                                                    IVA_Reparto11N = cIvaN;
                                                    Reparto11 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 14:
                                                    IVA_Reparto12 = s_tmp;
                                                    IVA_Reparto12N = cIvaN;
                                                    Reparto12 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 15:
                                                    IVA_Reparto13 = s_tmp;
                                                    IVA_Reparto13N = cIvaN;
                                                    Reparto13 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 16:
                                                    IVA_Reparto14 = s_tmp;
                                                    IVA_Reparto14N = cIvaN;
                                                    Reparto14 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 17:
                                                    IVA_Reparto15 = s_tmp;
                                                    IVA_Reparto15N = cIvaN;
                                                    Reparto15 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 18:
                                                    IVA_Reparto16 = s_tmp;
                                                    IVA_Reparto16N = cIvaN;
                                                    Reparto16 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 19:
                                                    IVA_Reparto17 = s_tmp;
                                                    IVA_Reparto17N = cIvaN;
                                                    Reparto17 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 20:
                                                    IVA_Reparto18 = s_tmp;
                                                    IVA_Reparto18N = cIvaN;
                                                    Reparto18 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 21:
                                                    IVA_Reparto19 = s_tmp;
                                                    IVA_Reparto19N = cIvaN;
                                                    Reparto19 = new DepartmentInfo(CampiReparto);
                                                    break;
                                                case 22:
                                                    IVA_Reparto20 = s_tmp;
                                                    IVA_Reparto20N = cIvaN;
                                                    Reparto20 = new DepartmentInfo(CampiReparto);
                                                    break;
                                            }
                                        }
                                    }

                                }
                                else if (Condizione_Stampante == "1A") //BUSY
                                {
                                    ScriviLog(2, "Condizione stampante : STAMPANTE BUSY", 0, 0);
                                    System.Threading.Thread.Sleep(50);
                                    ind--;
                                }
                                else if (Condizione_Stampante == cPaperEnd) //Fine Carta
                                {
                                    FineCarta = true;
                                    StatoNonOK = true;
                                    ScriviLog(2, "Condizione stampante : STAMPANTE FINE CARTA", 0, 0);
                                    if (m_bufferRS232 > 1)
                                    {
                                        m_bufferRS232--;
                                        System.Threading.Thread.Sleep(50);
                                        ind--;
                                    }
                                    else
                                    {
                                        esito_OK = false;
                                        ReplyExt = "Fine Carta.";
                                        ind = m_Max + 1;
                                    }
                                }
                                else if (Condizione_Stampante == cSpoOpen) //Sportello Aperto
                                {
                                    SportelloAperto = true;
                                    StatoNonOK = true;
                                    ScriviLog(2, "Condizione stampante : SPORTELLO APERTO", 0, 0);
                                    if (m_bufferRS232 > 1)
                                    {
                                        m_bufferRS232--;
                                        System.Threading.Thread.Sleep(50);
                                        ind--;
                                    }
                                    else
                                    {
                                        esito_OK = false;
                                        ReplyExt = "Sportello aperto.";
                                        ind = m_Max + 1;
                                    }
                                }
                                else if (Condizione_Stampante == cDispNok) //Display disconesso
                                {
                                    DisplayDisconnesso = true;
                                    StatoNonOK = true;
                                    ScriviLog(2, "Condizione stampante : DISPLAY DISCONNESSO", 0, 0);
                                    if (m_bufferRS232 > 1)
                                    {
                                        m_bufferRS232--;
                                        System.Threading.Thread.Sleep(50);
                                        ind--;
                                    }
                                    else
                                    {
                                        esito_OK = false;
                                        ReplyExt = "Display disconnesso.";
                                        ind = m_Max + 1;
                                    }
                                }
                                else if (Condizione_Stampante == "50" || Condizione_Stampante == "5E" || Condizione_Stampante == "36")
                                {
                                    if (Condizione_Stampante == "5E")
                                    {
                                        ReplyExt = "Scontrino aperto da tastiera.";
                                        ScriviLog(2, "Condizione stampante : scontrino aperto da tastiera.", 0, 0);
                                    }
                                    else
                                    {
                                        ReplyExt = "Stampante non disponibile.";
                                        ScriviLog(2, "Condizione stampante : stampante non disponibile.", 0, 0);
                                    }
                                    esito_OK = false;
                                    ind = m_Max + 1;
                                }
                                else //altra condizione diversa da correttamente eseguito
                                {
                                    // Other status codes retry while the budget is above 0, one
                                    // more retry than the branches above: from 5, five retries,
                                    // then the sixth such reply abandons. ReplyExt then takes
                                    // PostActionError's current value.
                                    if (m_bufferRS232 > 0)
                                    {
                                        m_bufferRS232--;
                                        System.Threading.Thread.Sleep(50);
                                        ind--;
                                    }
                                    else
                                    {
                                        esito_OK = false;
                                        ReplyExt = PostActionError;
                                        ScriviLog(2, "Condizione stampante : " + ReplyExt + ".", 0, 0);
                                        ind = m_Max + 1;
                                    }
                                }
                            }
                        }

                    }
                    catch (Exception ex)
                    {
                        esito_OK = false;
                        ReplyExt = "Errore comunicazione: " + ex.Message;
                        ScriviLog(2, "Abbandono InviaRichiestaRS232 per errore: " + ex.Message, 0, 0);
                        ind = m_Max + 1;
                    }
                }
            }

            RispostaRS232 = string.Empty;

            // The model detected in step 0 selects the set of status codes used by later calls. An
            // empty Model leaves all of them unchanged. The first branch matches only the exact
            // name without an " RT" suffix and does not assign cRispok or cRispoAst.
            if(Model.Length > 0)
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

            // esito_OK reflects the last step handled. Every abandon path sets it to false before
            // ending the loop, so true means every step finished with status "00".
            if (esito_OK == true)
            {
                ScriviLog(1, "Richiesta Dati Iniziali eseguita con successo!", 0, 2);
            }
            else
            {
                ScriviLog(1, "Richiesta Dati Iniziali non riuscita!", 0, 2);
            }

            return esito_OK;
        }

    }

}
