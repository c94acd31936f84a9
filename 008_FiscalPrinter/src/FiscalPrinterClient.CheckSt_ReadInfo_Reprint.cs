/*
 * Polls the fiscal printer's status in a background worker that restarts itself, and offers two
 * request entry points: one builds printer information into a buffer or a file, and one checks and
 * dispatches reprint requests. CheckSt_DoWork sends the "?/" command over the serial port, over
 * UDP or over the network stream, as chosen by Dest. It maps the first two characters of the reply
 * onto the FineCarta, SportelloAperto, DisplayDisconnesso and StatoNonOK fields, and sets
 * DaiEvento when any of the first three differs from its value before the pass.
 * CheckSt_RunWorkerCompleted then clears CheckStBusy, raises StatusChanged when DaiEvento is set,
 * and restarts the worker unless ChiudiCheckSt asked it to stop. ReadInfo and Reprint check their
 * arguments, log, and hand the work to builder, writer and ristampa helpers, returning false on
 * rejected input.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.Text;
using System.Runtime.InteropServices;
using System.Threading;
using System.IO.Ports;
using System.Net.Sockets;
using System.IO;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        /// <summary>
        /// Runs one polling pass of the CheckSt worker. A pass either exits early, on a
        /// cancellation request or when CheckStBusy is already set, or runs the full exchange. It
        /// reports only through fields: ChiudiCheckSt, CheckStBusy, DaiEvento and the status flags
        /// are read by CheckSt_RunWorkerCompleted after the pass returns.
        /// </summary>
        private void CheckSt_DoWork(object sender, DoWorkEventArgs e)
        {
            // okComando records whether the pass can still succeed. Each failed stage sets it
            // false, and the later stages and the change comparison at the end run only while it
            // stays true.
            bool okComando = true;
            // A cancellation request seen before any I/O sets ChiudiCheckSt, so the completion
            // handler stops the loop instead of starting the worker again.
            if (CheckSt.CancellationPending) { ChiudiCheckSt = true; okComando = false; }
            if (okComando == true)
            {
                // When CheckStBusy is already set, the pass waits one second and does nothing
                // else. DaiEvento keeps its earlier value, and the completion handler then starts
                // another pass.
                if (CheckStBusy == true)
                {
                    okComando = false;
                    System.Threading.Thread.Sleep(1000);
                }
            }
            if (okComando)
            {
                // CheckStBusy stays true until CheckSt_RunWorkerCompleted clears it, so it covers
                // the whole exchange and not just this method.
                CheckStBusy = true;
                bool _FineCarta = false;
                bool _DisplayDisconnesso = false;
                bool _SportelloAperto = false;
                // ProcessoTerminato is the keep-running flag for each receive loop.
                // TransmissionRicevuta also keeps the second-stage loop alive until a full frame,
                // a NAK or a timeout ends it.
                bool ProcessoTerminato = false;
                bool TransmissionRicevuta = false;
                bool Timeout = false;
                string FrameRX = string.Empty;
                // ACKNAK holds the outcome of the handshake as "ACK", "NAK", "ERR" or empty.
                // FrameRX collects the received text, and DatiFullInfo gets the payload cut out of
                // a complete reply frame.
                string ACKNAK = string.Empty;
                string DatiFullInfo = string.Empty;
                // These are the ASCII control bytes CAN (0x18), ENQ (0x05) and ACK (0x06), written
                // one byte at a time.
                byte[] CAN = new byte[] { 0x18 };
                byte[] ENQ = new byte[] { 0x05 };
                byte[] ACK = new byte[] { 0x06 };
                long TempoTrasc = 0;

                /* Prelevo dello stato del Check */
                _FineCarta = FineCarta;
                // The snapshots are compared with the fields once the exchange is over. Only a
                // difference in one of these three sets DaiEvento, so a change in StatoNonOK alone
                // does not.
                _DisplayDisconnesso = DisplayDisconnesso;
                _SportelloAperto = SportelloAperto;

                string Cmd = "?/";
                // CompletaSF20 leaves the frame to send in the ComandoSF20 field, so the command
                // text is replaced by reading that field rather than by a return value.
                CompletaSF20(Cmd);
                Cmd = ComandoSF20;

                // All three limits are in milliseconds. timAR bounds the wait for the answer to
                // ENQ, timAC bounds the wait for the reply frame on serial and UDP, and timRP
                // bounds the reply wait on the network stream. Each check is guarded by "> 0", so
                // a zero would switch that timeout off.
                long timAR = 2000, timAC = 2000, timRP = 2000;

                // Encoding.Default also decodes the replies below, so the command and the
                // responses share one code page.
                byte[] sendBytes = Encoding.Default.GetBytes(Cmd);

                // Dest chooses the transport. Any value other than SerialPort and UDP goes to the
                // network-stream branch under default.
                switch (Dest)
                {
                    // Serial exchange in two steps. ENQ must be answered by a single ACK, then the
                    // command must be answered by a frame ending in ETX, and the pass closes by
                    // sending ACK back.
                    case FiscalPrinterClient.PortTypeEnum.SerialPort:
                        // The empty catch at the end of this branch swallows every exception.
                        // okComando and the status fields keep whatever values they held when it
                        // was thrown.
                        try
                        {
                            /* Apertura Porta Seriale */
                            if (MSCOMM1.IsOpen == false)
                            {
                                // The port is opened only when it is closed, and nothing in this
                                // method closes it, so it stays open between passes.
                                MSCOMM1.Open();
                            }

                            // FrameRX is cleared before the three CAN bytes and the ENQ, so only
                            // characters read after them are judged.
                            FrameRX = string.Empty;
                            TempoTrasc = 0;
                            Timeout = false;
                            MSCOMM1.Write(CAN, 0, 1);
                            MSCOMM1.Write(CAN, 0, 1);
                            MSCOMM1.Write(CAN, 0, 1);

                            ProcessoTerminato = true;
                            // tDataora marks the start of the ENQ wait, and the elapsed time below
                            // is measured from it.
                            DateTime tDataora = System.DateTime.Now;
                            MSCOMM1.Write(ENQ, 0, 1);
                            // ReadExisting returns whatever is buffered without waiting. This loop
                            // therefore spins until something arrives, the timeout fires or
                            // cancellation is requested.
                            while (ProcessoTerminato)
                            {
                                string tRicevuto = MSCOMM1.ReadExisting();
                                FrameRX += tRicevuto;
                                if (FrameRX.Length > 0)
                                {
                                    // The answer to ENQ must be exactly one character. A NAK
                                    // (0x15) or an ACK (0x06) ends the wait with that result, and
                                    // any other single character counts as "ERR".
                                    if (FrameRX.Length == 1)
                                    {
                                        /* Non ho gestito NULL */
                                        if (FrameRX.Substring(0, 1) == '\u0015'.ToString())
                                        {
                                            ACKNAK = "NAK";
                                            ProcessoTerminato = false;
                                        }
                                        else if (FrameRX.Substring(0, 1) == '\u0006'.ToString())
                                        {
                                            ACKNAK = "ACK";
                                            ProcessoTerminato = false;
                                        }
                                        else
                                        {
                                            ACKNAK = "ERR";
                                            ProcessoTerminato = false;
                                        }
                                    }
                                    else
                                    {
                                        // ReadExisting can return several bytes in one call, so an
                                        // ACK that arrives together with further bytes also ends
                                        // here as "ERR".
                                        ACKNAK = "ERR";
                                        ProcessoTerminato = false;
                                    }
                                }

                                /* GESTIONE DEL TIMEOUT 1° LIVELLO */
                                if (timAR > 0)
                                {
                                    DateTime tDataoraNow = System.DateTime.Now;
                                    TimeSpan tDiff = tDataoraNow.Subtract(tDataora);
                                    // Elapsed milliseconds are built from the Minutes, Seconds and
                                    // Milliseconds parts. For example, 1 s and 250 ms gives
                                    // 60000*0 + 1000 + 250 = 1250, which is still below timAR of
                                    // 2000.
                                    TempoTrasc = (tDiff.Minutes * 60 * 1000) + (tDiff.Seconds * 1000) + (tDiff.Milliseconds);
                                    // Reaching the limit ends the loop with ACKNAK cleared and
                                    // Timeout set. The checks below can therefore tell a timeout
                                    // apart from NAK or ERR.
                                    if (TempoTrasc >= timAR)
                                    {
                                        ProcessoTerminato = false;
                                        TransmissionRicevuta = false;
                                        ACKNAK = string.Empty;
                                        Timeout = true;
                                    }
                                }
                                /* Termino il comando ? */
                                if (CheckSt.CancellationPending) { ProcessoTerminato = false; ChiudiCheckSt = true; okComando = false; }
                            }
                            // At this point okComando is false only because cancellation was seen
                            // in the loop, so a cancelled pass skips the one-second error pauses.
                            if (okComando == true)
                            {
                                // After a NAK or ERR the pass waits one second and gives up. The
                                // next pass starts again from CAN and ENQ.
                                if (ACKNAK == "NAK" || ACKNAK == "ERR")
                                {
                                    /* Errore Trasmissione */
                                    System.Threading.Thread.Sleep(1000);
                                    okComando = false;
                                }
                            }
                            if (okComando == true)
                            {
                                // A timeout with no answer also waits one second and abandons the
                                // pass, so a silent printer is retried roughly every two to three
                                // seconds.
                                if (Timeout == true)
                                {
                                    /* Timeout */
                                    Timeout = false;
                                    System.Threading.Thread.Sleep(1000);
                                    okComando = false;
                                }
                            }
                            if (okComando == true)
                            {
                                // Second stage: ENQ was acknowledged, so the command frame is sent
                                // and the timer restarts from tDataora for timAC.
                                ProcessoTerminato = true;
                                TransmissionRicevuta = true;
                                FrameRX = string.Empty;
                                tDataora = System.DateTime.Now;
                                MSCOMM1.Write(sendBytes, 0, sendBytes.Length);
                                TempoTrasc = 0;
                                Timeout = false;
                                // The loop runs while either flag is set. An ACK on its own clears
                                // only ProcessoTerminato, so reading goes on until the data frame
                                // arrives.
                                while (ProcessoTerminato | TransmissionRicevuta)
                                {
                                    string tRicevuto = MSCOMM1.ReadExisting();
                                    FrameRX += tRicevuto;
                                    // A frame counts as complete when its last character is ETX
                                    // (0x03). Text that neither ends in ETX nor starts with ACK or
                                    // NAK stays in FrameRX, and later reads are added to it.
                                    if (FrameRX.Length > 0)
                                    {
                                        /* Termino quando ricevo ETX */
                                        if (FrameRX.Substring(FrameRX.Length - 1, 1) == '\u0003'.ToString())
                                        {
                                            // Il buffer contiene un ACK solo se il totale è un buffer di 3 bytes o maggiore, non minore
                                            // In sintesi tutti i comandi di servizio (primi 4 comandi) restituisce solo singolo byte.
                                            if (FrameRX.Substring(0, 1) == '\u0006'.ToString())
                                            {
                                                // An ACK that arrived in the same buffer as the
                                                // frame is removed before the payload is cut out.
                                                ACKNAK = "ACK";
                                                ProcessoTerminato = false;
                                                FrameRX = FrameRX.Substring(1);
                                            }
                                            // The payload drops the next leading character and the
                                            // last three characters, the final one being ETX. For
                                            // a 9-character FrameRX with no ACK, Substring(1)
                                            // leaves 8 characters and removing 3 leaves 5. A frame
                                            // shorter than four characters makes Substring throw,
                                            // and the branch's catch takes it.
                                            DatiFullInfo = FrameRX;
                                            DatiFullInfo = DatiFullInfo.Substring(1);
                                            DatiFullInfo = DatiFullInfo.Substring(0, DatiFullInfo.Length - 3);
                                            FrameRX = string.Empty;
                                            // ACKNAK is cleared once a complete frame arrives, so
                                            // a received frame passes the NAK/ERR check after the
                                            // loop.
                                            ACKNAK = string.Empty;
                                            ProcessoTerminato = false;
                                            TransmissionRicevuta = false;
                                        }
                                        else if (FrameRX.Substring(0, 1) == '\u0006'.ToString())
                                        {
                                            // An ACK that arrives before the frame is removed from
                                            // FrameRX. The loop keeps waiting because
                                            // TransmissionRicevuta is still true.
                                            ACKNAK = "ACK";
                                            ProcessoTerminato = false;
                                            if (FrameRX.Length == 1) { FrameRX = string.Empty; } else { FrameRX = FrameRX.Substring(1); }
                                        }
                                        else if (FrameRX.Substring(0, 1) == '\u0015'.ToString())
                                        {
                                            // A leading NAK ends both loop conditions and discards
                                            // the buffer. The check after the loop turns this into
                                            // a failed pass.
                                            ACKNAK = "NAK";
                                            ProcessoTerminato = false;
                                            TransmissionRicevuta = false;
                                            FrameRX = string.Empty;
                                        }
                                    }
                                    /* GESTIONE DEL TIMEOUT 2° LIVELLO */
                                    if (timAC > 0)
                                    {
                                        // This timeout also covers the case where an ACK arrived
                                        // but no frame followed it within timAC.
                                        DateTime tDataoraNow = System.DateTime.Now;
                                        TimeSpan tDiff = tDataoraNow.Subtract(tDataora);
                                        TempoTrasc = (tDiff.Minutes * 60 * 1000) + (tDiff.Seconds * 1000) + (tDiff.Milliseconds);
                                        if (TempoTrasc >= timAC)
                                        {
                                            ProcessoTerminato = false;
                                            TransmissionRicevuta = false;
                                            FrameRX = string.Empty;
                                            Timeout = true;
                                        }
                                    }
                                }
                                // A NAK clears the reply and waits one second before abandoning
                                // the pass, leaving the status flags unchanged.
                                if (ACKNAK == "NAK" || ACKNAK == "ERR")
                                {
                                    /* Errore Trasmissione */
                                    ACKNAK = string.Empty;
                                    DatiFullInfo = string.Empty;
                                    System.Threading.Thread.Sleep(1000);
                                    okComando = false;
                                }
                                if (okComando == true)
                                {
                                    // A timeout likewise clears the partial reply and fails the
                                    // pass after a one-second pause.
                                    if (Timeout == true)
                                    {
                                        /* Timeout */
                                        ACKNAK = string.Empty;
                                        DatiFullInfo = string.Empty;
                                        Timeout = false;
                                        System.Threading.Thread.Sleep(1000);
                                        okComando = false;
                                    }
                                }
                                // The closing ACK is sent before the payload is read, so the
                                // printer is acknowledged even when the status code matches none
                                // of the constants.
                                if (okComando == true)
                                {
                                    /* Invio ACK per Chiudere */
                                    MSCOMM1.Write(ACK, 0, 1);

                                    // The first two payload characters are the status code. A
                                    // payload shorter than two characters throws here, before the
                                    // resets below, so the catch leaves all four flags as they
                                    // were.
                                    string TipoErrore = DatiFullInfo.Substring(0, 2);

                                    // All four fields are cleared before matching, so a code that
                                    // matches none of cPaperEnd, cSpoOpen or cDispNok reports no
                                    // problem. Only the first matching constant applies, so each
                                    // pass sets at most one flag, and StatoNonOK is true exactly
                                    // when one is set.
                                    FineCarta = false;
                                    SportelloAperto = false;
                                    DisplayDisconnesso = false;
                                    StatoNonOK = false;

                                    if (TipoErrore == cPaperEnd)
                                    {
                                        FineCarta = true;
                                        StatoNonOK = true;
                                    }
                                    else if (TipoErrore == cSpoOpen)
                                    {
                                        SportelloAperto = true;
                                        StatoNonOK = true;
                                    }
                                    else if (TipoErrore == cDispNok)
                                    {
                                        DisplayDisconnesso = true;
                                        StatoNonOK = true;
                                    }
                                }
                            }
                        }
                        catch
                        {
                        }
                        break;
                    // The UDP exchange follows the serial one, with an ENQ handshake and then a
                    // framed reply, but it sends no CAN bytes. It reads whole datagrams only when
                    // Available reports data.
                    case FiscalPrinterClient.PortTypeEnum.UDP:
                        try
                        {
                            // Connect sets the default remote host used by Send. Receive writes
                            // the sender of each datagram into the RemoteIpEndPoint field.
                            RXUdpClient.Connect(TCPAddress, TCPPort);
                            FrameRX = string.Empty;
                            TempoTrasc = 0;
                            Timeout = false;
                            ProcessoTerminato = true;
                            DateTime tDataora = System.DateTime.Now;
                            RXUdpClient.Send(ENQ, 1);
                            while (ProcessoTerminato)
                            {
                                if (RXUdpClient.Available > 0)
                                {
                                    Byte[] receiveBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
                                    // In the ENQ stage each datagram replaces FrameRX instead of
                                    // being added to it, so the decision rests on the latest
                                    // datagram alone. A datagram of two or more characters counts
                                    // as "ERR".
                                    FrameRX = Encoding.Default.GetString(receiveBytes);
                                    if (FrameRX.Length == 1)
                                    {
                                        /* Non ho gestito NULL */
                                        if (FrameRX.Substring(0, 1) == '\u0015'.ToString())
                                        {
                                            ACKNAK = "NAK";
                                            ProcessoTerminato = false;
                                        }
                                        else if (FrameRX.Substring(0, 1) == '\u0006'.ToString())
                                        {
                                            ACKNAK = "ACK";
                                            ProcessoTerminato = false;
                                        }
                                        else
                                        {
                                            ACKNAK = "ERR";
                                            ProcessoTerminato = false;
                                        }
                                    }
                                    else
                                    {
                                        ACKNAK = "ERR";
                                        ProcessoTerminato = false;
                                    }
                                }

                                /* GESTIONE DEL TIMEOUT 1° LIVELLO */
                                if (timAR > 0)
                                {
                                    DateTime tDataoraNow = System.DateTime.Now;
                                    TimeSpan tDiff = tDataoraNow.Subtract(tDataora);
                                    TempoTrasc = (tDiff.Minutes * 60 * 1000) + (tDiff.Seconds * 1000) + (tDiff.Milliseconds);
                                    if (TempoTrasc >= timAR)
                                    {
                                        ProcessoTerminato = false;
                                        TransmissionRicevuta = false;
                                        ACKNAK = string.Empty;
                                        Timeout = true;
                                    }
                                }
                                /* Termino il comando ? */
                                if (CheckSt.CancellationPending) { ProcessoTerminato = false; ChiudiCheckSt = true; okComando = false; }
                            }
                            // As on serial, okComando can only be false here through cancellation
                            // in the loop.
                            if (okComando == true)
                            {
                                if (ACKNAK == "NAK" || ACKNAK == "ERR")
                                {
                                    /* Errore Trasmissione */
                                    System.Threading.Thread.Sleep(1000);
                                    okComando = false;
                                }
                            }
                            if (okComando == true)
                            {
                                if (Timeout == true)
                                {
                                    /* Timeout */
                                    Timeout = false;
                                    System.Threading.Thread.Sleep(1000);
                                    okComando = false;
                                }
                            }
                            if (okComando == true)
                            {
                                // The reply stage restarts the timer and sends the command frame
                                // as a single datagram.
                                ProcessoTerminato = true;
                                TransmissionRicevuta = true;
                                FrameRX = string.Empty;
                                tDataora = System.DateTime.Now;
                                RXUdpClient.Send(sendBytes, sendBytes.Length);
                                TempoTrasc = 0;
                                Timeout = false;
                                while (ProcessoTerminato | TransmissionRicevuta)
                                {
                                    if (RXUdpClient.Available > 0)
                                    {
                                        Byte[] receiveBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
                                        // In the reply stage datagrams are appended, so a frame
                                        // split across several datagrams is joined until one ends
                                        // in ETX.
                                        FrameRX += Encoding.Default.GetString(receiveBytes);
                                        // Trim leaves these control characters unchanged because
                                        // they are not whitespace, so the tests match the serial
                                        // branch.
                                        if (FrameRX.Substring(FrameRX.Length - 1, 1) == '\u0003'.ToString().Trim())
                                        {
                                            // Il buffer contiene un ACK solo se il totale è un buffer di 3 bytes o maggiore, non minore
                                            // In sintesi tutti i comandi di servizio (primi 4 comandi) restituisce solo singolo byte.
                                            if (FrameRX.Substring(0, 1) == '\u0006'.ToString().Trim())
                                            {
                                                ACKNAK = "ACK";
                                                ProcessoTerminato = false;
                                                FrameRX = FrameRX.Substring(1);
                                            }
                                            // The payload is cut as on serial: after any leading
                                            // ACK, one more leading character and the last three
                                            // characters are dropped.
                                            DatiFullInfo = FrameRX;
                                            DatiFullInfo = DatiFullInfo.Substring(1);
                                            DatiFullInfo = DatiFullInfo.Substring(0, DatiFullInfo.Length - 3);
                                            FrameRX = string.Empty;
                                            ACKNAK = string.Empty;
                                            ProcessoTerminato = false;
                                            TransmissionRicevuta = false;
                                        }
                                        else if (FrameRX.Substring(0, 1) == '\u0006'.ToString().Trim())
                                        {
                                            // An ACK before the frame is stripped, and the loop
                                            // keeps waiting for the data frame.
                                            ACKNAK = "ACK";
                                            ProcessoTerminato = false;
                                            if (FrameRX.Length == 1) { FrameRX = string.Empty; } else { FrameRX = FrameRX.Substring(1); }
                                        }
                                        else if (FrameRX.Substring(0, 1) == '\u0015'.ToString().Trim())
                                        {
                                            // A NAK ends the loop, and the check below turns it
                                            // into a failed pass.
                                            ACKNAK = "NAK";
                                            ProcessoTerminato = false;
                                            TransmissionRicevuta = false;
                                            FrameRX = string.Empty;
                                        }
                                    }
                                    /* GESTIONE DEL TIMEOUT 2° LIVELLO */
                                    if (timAC > 0)
                                    {
                                        DateTime tDataoraNow = System.DateTime.Now;
                                        TimeSpan tDiff = tDataoraNow.Subtract(tDataora);
                                        // Same elapsed-time calculation as the first stage,
                                        // measured from the moment the command was sent.
                                        TempoTrasc = (tDiff.Minutes * 60 * 1000) + (tDiff.Seconds * 1000) + (tDiff.Milliseconds);
                                        if (TempoTrasc >= timAC)
                                        {
                                            ProcessoTerminato = false;
                                            TransmissionRicevuta = false;
                                            FrameRX = string.Empty;
                                            Timeout = true;
                                        }
                                    }
                                }
                                // A NAK clears the reply and abandons the pass after one second.
                                if (ACKNAK == "NAK" || ACKNAK == "ERR")
                                {
                                    /* Errore Trasmissione */
                                    ACKNAK = string.Empty;
                                    DatiFullInfo = string.Empty;
                                    System.Threading.Thread.Sleep(1000);
                                    okComando = false;
                                }
                                if (okComando == true)
                                {
                                    // A timeout, including an ACK followed by no frame, clears the
                                    // reply and fails the pass.
                                    if (Timeout == true)
                                    {
                                        /* Timeout */
                                        ACKNAK = string.Empty;
                                        DatiFullInfo = string.Empty;
                                        Timeout = false;
                                        System.Threading.Thread.Sleep(1000);
                                        okComando = false;
                                    }
                                }
                                if (okComando == true)
                                {
                                    /* Invio ACK per Chiudere */
                                    RXUdpClient.Send(ACK, 1);
                                    // The status code and the flag mapping are the same as on
                                    // serial, and a payload shorter than two characters throws
                                    // before the resets.
                                    string TipoErrore = DatiFullInfo.Substring(0, 2);

                                    FineCarta = false;
                                    SportelloAperto = false;
                                    DisplayDisconnesso = false;
                                    StatoNonOK = false;

                                    if (TipoErrore == cPaperEnd)
                                    {
                                        FineCarta = true;
                                        StatoNonOK = true;
                                    }
                                    else if (TipoErrore == cSpoOpen)
                                    {
                                        SportelloAperto = true;
                                        StatoNonOK = true;
                                    }
                                    else if (TipoErrore == cDispNok)
                                    {
                                        DisplayDisconnesso = true;
                                        StatoNonOK = true;
                                    }
                                }
                            }
                        }
                        catch
                        {
                        }
                        break;

                    // The network-stream branch handles every other Dest value. It writes the
                    // command once with no ENQ handshake and reads the reply without ETX framing
                    // or any cut.
                    default:
                        {
                            okComando = true;
                            // When ServizioTCPattivo is false the pass is marked failed, though
                            // the probe below still runs.
                            if (ServizioTCPattivo == false) { okComando = false; }
                            try
                            {
                                // Building the writer and reader only probes netstream:
                                // BinaryWriter and BinaryReader throw when the stream is null or
                                // cannot be written or read, and the pass then fails. Both
                                // instances are thrown away.
                                BinaryWriter writer = new BinaryWriter(netstream);
                                BinaryReader reader = new BinaryReader(netstream);
                            }
                            catch { okComando = false; }

                            if (okComando == true)
                            {
                                bool tTimeout = false;
                                bool tDatiRicevuti = false;
                                string tXML = string.Empty;
                                string tXMLConcat = string.Empty;

                                // Only one read of up to 512 bytes is taken, and only the first
                                // two characters are used.
                                Byte[] readbuffer = new Byte[512];
                                // TempoTrasc here counts the 10 ms sleeps rather than clock time,
                                // so timRP of 2000 allows about 200 polls. Time spent inside Write
                                // or Read is not added.
                                TempoTrasc = 0;
                                bool tWriteNOK = false;
                                try
                                {
                                    // A stream that cannot be written sets tWriteNOK, which skips
                                    // reading and fails the pass.
                                    if (netstream.CanWrite == true)
                                    {
                                        BinaryWriter writer = new BinaryWriter(netstream);
                                        writer.Write(sendBytes, 0, sendBytes.Length);
                                    }
                                    else { tWriteNOK = true; }

                                    if (tWriteNOK == false)
                                    {
                                        if (netstream.CanRead == true)
                                        {
                                            // The loop ends after the first read that returns, or
                                            // on timeout. While DataAvailable is false it only
                                            // sleeps and counts.
                                            while (tTimeout == false && tDatiRicevuti == false)
                                            {
                                                if (netstream.DataAvailable == true)
                                                {
                                                    BinaryReader reader = new BinaryReader(netstream);
                                                    Int32 val = reader.Read(readbuffer, 0, readbuffer.Length);
                                                    // Read returning 0 means the stream has ended.
                                                    // tWriteNOK is reused to fail the pass, while
                                                    // tDatiRicevuti ends the loop.
                                                    if (val == 0)
                                                    {
                                                        tWriteNOK = true;
                                                        tDatiRicevuti = true;
                                                    }
                                                    else
                                                    {
                                                        tXMLConcat += Encoding.Default.GetString(readbuffer, 0, val);
                                                        tXML = tXMLConcat;
                                                        tDatiRicevuti = true;
                                                    }
                                                }
                                                Thread.Sleep(10);
                                                TempoTrasc += 10;
                                                // The sleep and the count also run in the iteration
                                                // that read data. A read in the poll where
                                                // TempoTrasc reaches 2000 therefore still counts as
                                                // a timeout, because tTimeout is tested first below.
                                                if (TempoTrasc >= timRP)
                                                {
                                                    tTimeout = true;
                                                }
                                            }
                                            // A timeout clears the reply fields and fails the pass
                                            // without touching the status flags.
                                            if (tTimeout == true)
                                            {
                                                okComando = false;
                                                tTimeout = false;
                                                ACKNAK = string.Empty;
                                                DatiFullInfo = string.Empty;
                                            }
                                            else
                                            {
                                                if (tWriteNOK == false)
                                                {
                                                    // The code is the first two characters of the raw
                                                    // reply. A reply shorter than that throws before the
                                                    // resets, and the catch fails the pass with the
                                                    // flags unchanged.
                                                    string TipoErrore = tXML.Substring(0, 2);

                                                    FineCarta = false;
                                                    SportelloAperto = false;
                                                    DisplayDisconnesso = false;
                                                    StatoNonOK = false;

                                                    if (TipoErrore == cPaperEnd)
                                                    {
                                                        FineCarta = true;
                                                        StatoNonOK = true;
                                                    }
                                                    else if (TipoErrore == cSpoOpen)
                                                    {
                                                        SportelloAperto = true;
                                                        StatoNonOK = true;
                                                    }
                                                    else if (TipoErrore == cDispNok)
                                                    {
                                                        DisplayDisconnesso = true;
                                                        StatoNonOK = true;
                                                    }
                                                }
                                                else { okComando = false; }
                                            }
                                            // On this path cancellation is noticed only after the
                                            // read loop, so a stop request can wait up to timRP.
                                            if (CheckSt.CancellationPending) { ChiudiCheckSt = true; okComando = false; }
                                        }
                                        else { okComando = false; }
                                    }
                                    else { okComando = false; }
                                }
                                catch { okComando = false; }
                            }
                        }
                        break;
                }

                /* Se non ho ricevuto niente il Check Status per un secondo */
                DaiEvento = false;
                // A change is reported only when the pass succeeded and at least one flag differs
                // from its snapshot. For example, FineCarta going from false to true sets
                // DaiEvento. A failed pass never changes the flags, so it never reports.
                if (okComando == true)
                {
                    /* FineCarta (_FineCarta) */
                    /* SportelloAperto (_SportelloAperto) */
                    /* DisplayDisconnesso (_DisplayDisconnesso) */
                    if (FineCarta != _FineCarta || SportelloAperto != _SportelloAperto || DisplayDisconnesso != _DisplayDisconnesso) { DaiEvento = true; }
                }
                // With no change the worker sleeps one second before returning, and this pause
                // sets the polling interval. A change skips the pause, so StatusChanged fires
                // sooner.
                if (DaiEvento == false)
                {
                    System.Threading.Thread.Sleep(1000);
                }
            }
        }

        /// <summary>
        /// Runs after every pass and drives the polling loop. It clears CheckStBusy first, then
        /// either stops or starts the worker again.
        /// </summary>
        private void CheckSt_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            CheckStBusy = false;
            // A pending stop ends the loop: ChiudiCheckSt is reset, CheckStAttivo is cleared, and
            // the method returns without starting another pass or raising StatusChanged.
            if (ChiudiCheckSt == true)
            {
                ChiudiCheckSt = false;
                CheckStAttivo = false;
                return;
            }
            // StatusChanged fires after the pass that saw the change. Handlers read the flags that
            // pass has already written.
            if (DaiEvento == true)
            {
                /* Generazione EVENTO CHECK disequality */
                ScriviLog(2, "Cambio Stato della stampante. Generazione evento di cambio stato.", 0, 0);
                StatusChanged(this, new EventArgs());
            }
            // BackgroundWorker has already left its busy state when this handler runs, so
            // RunWorkerAsync can start the next pass from here. This call is what keeps the
            // polling going.
            CheckSt.RunWorkerAsync();
        }

        /// <summary>
        /// Reads information from the specified destination and temporarily saves it in the specified file path. 
        /// </summary>
        /// <param name="Destinazione">File, Buffer_TXT, Buffer_XML</param>
        /// <param name="Tipo">C, S, F</param>
        /// <param name="Path">C:\Test\Test.txt or C:\Test\Test.xml</param>
        /// <returns>True/False</returns>
        public bool ReadInfo(string Destinazione, string Tipo, string Path)
        {
            // Tipo and Destinazione are checked against these lists without regard to case, and a
            // null value for either throws at ToUpper. Tipo is passed on as given, so "c" passes
            // the check and reaches the builders in lower case.
            String[] TipoArr = new String[] { "C", "S", "F" };
            String[] DestinazioniArr = new String[] { "FILE", "BUFFER_TXT", "BUFFER_XML" };
            ScriviLog(1, "Avvio ReadInfo", 0, 1);
            if (TipoArr.Contains(Tipo.ToUpper()) == false) { return false; }
            if (DestinazioniArr.Contains(Destinazione.ToUpper()) == false) { return false; }
            switch (Destinazione.ToUpper())
            {
                // isXML(Path) chooses the XML or the text builder, then WriteFile writes
                // BufferInfoLines to Path. A builder failure returns false at once with no log,
                // while a write failure falls through to the log below.
                case "FILE":
                    if (isXML(Path) == true)
                    {
                        if (ProduceXMLBuffer(Tipo) == true)
                        {
                            if (WriteFile(BufferInfoLines, Path) == true) { return true; }
                        }
                        else { return false; }
                    }
                    else
                    {
                        if (ProduceTXTBuffer(Tipo) == true)
                        {
                            if (WriteFile(BufferInfoLines, Path) == true) { return true; }
                        }
                        else { return false; }
                    }
                    // Reached only when the buffer was built but WriteFile returned false.
                    ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                    return false;
                // The buffer destinations return the builder's result and write no file, and Path
                // is not used.
                case "BUFFER_XML":
                    return ProduceXMLBuffer(Tipo);
                case "BUFFER_TXT":
                    return ProduceTXTBuffer(Tipo);
                default:
                    break;
            }
            return false;
        }

        /// <summary>
        /// Checks only the arguments that the chosen reprint kind uses, logs each rejection
        /// followed by a "NON ESEGUITA" line, and otherwise returns the result of the matching
        /// ristampa helper.
        /// </summary>
        public bool Reprint(int Tipo, int NumeroDocumento, int NumeroZ, String DataInizio, String DataFine)
        {
            // All arguments are logged before any check. A null DataInizio or DataFine shows as
            // empty text in this concatenation.
            ScriviLog(1, "Ricevuta funzione Reprint: Reprint(" + Tipo.ToString() + ", " + NumeroDocumento.ToString() + ", " + NumeroZ.ToString() + ", " + DataInizio + ", " + DataFine + ")", 0, 1);
            // Tipo must be between 1 and 13. Any other value is rejected before the dispatch.
            if (Tipo <= 0 || Tipo > 13) { ScriviLog(1, "    Campo Tipo Reprint ERRATO: " + Tipo.ToString() + " - Valori OK: da 1 a 13", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
            switch (Tipo)
            {
                // Kinds 1 and 2 use no further arguments, so NumeroDocumento, NumeroZ and both
                // dates are ignored.
                case 1: //'Ultimo scontrino fiscale
                    {
                        return ristampaUltimoScontrino();
                    }
                case 2: //'Ultima fattura fiscale
                    {
                        return ristampaUltimaFattura();
                    }
                case 3: //'Ultimi 'X' (NumeroDocumento) scontrini fiscali
                    {
                        // Between 1 and 10 receipts can be reprinted, so 0 and 11 are both
                        // rejected.
                        if (NumeroDocumento <= 0 || NumeroDocumento > 10) { ScriviLog(1, "    Campo NumeroDocumento Reprint ERRATO (numero Scontrini da ristampare): " + NumeroDocumento.ToString() + " - Valori OK: da 1 a 10", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        return ristampaUltimiXScontrini(NumeroDocumento);
                    }
                case 4: //'Scontrino fiscale (una copia) (DataInizio)
                    {
                        // Kind 4 needs a positive document number. A null DataInizio throws at
                        // Length in the next check.
                        if (NumeroDocumento <= 0) { ScriviLog(1, "    Campo NumeroDocumento Reprint ERRATO: " + NumeroDocumento.ToString() + " - Valori OK: maggiori di ZERO", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        // The length check needs six characters, read as DDMMYY by the range cases
                        // below.
                        if (DataInizio.Length != 6) { ScriviLog(1, "    Campo DataInizio Reprint ERRATO (Data Documento): " + DataInizio + " - Valori OK: GGMMAA (6 cifre)", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        // DataInizio is passed on unchanged in its six-character DDMMYY form.
                        return ristampaScontrinoInData(NumeroDocumento, DataInizio);
                    }
                case 5: //'Scontrino fiscale (una copia) (NumeroZ)
                    {
                        // Kinds 5, 7 and 9 need both the document number and the Z number to be
                        // positive, and the dates are ignored.
                        if (NumeroDocumento <= 0 || NumeroZ <= 0) { ScriviLog(1, "    Campi ERRATI - NumeroDocumento Reprint: " + NumeroDocumento.ToString() + ", NumeroZ: " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        return ristampaScontrinoInZ(NumeroDocumento, NumeroZ);
                    }
                case 6: //'Fattura fiscale in DataInizio
                    {
                        if (NumeroDocumento <= 0) { ScriviLog(1, "    Campo NumeroDocumento Reprint ERRATO: " + NumeroDocumento.ToString() + " - Valori OK: maggiori di ZERO", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        // Kinds 6 and 8 use the same document-number and six-character date checks
                        // as kind 4.
                        if (DataInizio.Length != 6) { ScriviLog(1, "    Campo DataInizio Reprint ERRATO (Data Documento): " + DataInizio + " - Valori OK: GGMMAA (6 cifre)", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        return ristampaFatturaInData(NumeroDocumento, DataInizio);
                    }
                case 7: //'Fattura fiscale in Z (NumeroZ)
                    {
                        if (NumeroDocumento <= 0 || NumeroZ <= 0) { ScriviLog(1, "    Campi ERRATI - NumeroDocumento Reprint: " + NumeroDocumento.ToString() + ", NumeroZ: " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        return ristampaFatturaInZ(NumeroDocumento, NumeroZ);
                    }
                case 8: //'Reso in DataInizio
                    {
                        if (NumeroDocumento <= 0) { ScriviLog(1, "    Campo NumeroDocumento Reprint ERRATO: " + NumeroDocumento.ToString() + " - Valori OK: maggiori di ZERO", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        if (DataInizio.Length != 6) { ScriviLog(1, "    Campo DataInizio Reprint ERRATO (Data Documento): " + DataInizio + " - Valori OK: GGMMAA (6 cifre)", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        return ristampaResoInData(NumeroDocumento, DataInizio);
                    }
                case 9: //'Reso in Z (NumeroZ)
                    {
                        if (NumeroDocumento <= 0 || NumeroZ <= 0) { ScriviLog(1, "    Campi ERRATI - NumeroDocumento Reprint: " + NumeroDocumento.ToString() + ", NumeroZ: " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        return ristampaResoInZ(NumeroDocumento, NumeroZ);
                    }

                case 10: //'Tutte le fatture stampate da DataInizio a DataFine
                    {
                        // Both dates must have six characters. Unlike kinds 4, 6 and 8, the
                        // document and Z numbers are not checked.
                        if (DataInizio.Length != 6 || DataFine.Length != 6) { ScriviLog(1, "    Campo DataInizio o DataFine Reprint ERRATO (Data Documento): " + DataInizio + ", " + DataFine + " - Valori OK: GGMMAA (6 cifre)", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        int tDataInizio, tDataFine;
                        // Each date is rearranged from DDMMYY to YYMMDD so that numeric order
                        // follows date order. For example, "150324" becomes 240315 and "010424"
                        // becomes 240401. Any character other than a digit makes TryParse fail.
                        if (int.TryParse(DataInizio.Substring(4, 2) + DataInizio.Substring(2, 2) + DataInizio.Substring(0, 2), out tDataInizio))
                        {
                            if (int.TryParse(DataFine.Substring(4, 2) + DataFine.Substring(2, 2) + DataFine.Substring(0, 2), out tDataFine))
                            {
                                // The end date must be strictly later, so a one-day range with
                                // equal dates is rejected. With two-digit years, "311299" to
                                // "010100" gives 991231 and 101, so that range is rejected too.
                                if (tDataFine > tDataInizio)
                                {
                                    // The original DDMMYY strings are passed on, not the
                                    // rearranged numbers.
                                    return ristampaFattureTraDate(DataInizio, DataFine);
                                }
                                else { ScriviLog(1, "    Campo DataFine inferiore a campo DataInizio. DataFine: " + DataFine + " DataInizio: " + DataInizio, 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                            }
                            else { ScriviLog(1, "    Impossibile eseguire il parsing dei campi DataFine o DataInizio. DataFine: " + DataFine + " DataInizio: " + DataInizio, 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        }
                        else { ScriviLog(1, "    Impossibile eseguire il parsing dei campi DataFine o DataInizio. DataFine: " + DataFine + " DataInizio: " + DataInizio, 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                    }

                case 11: //'Tutte le fatture stampate dal precedente X azzeramento
                    {
                        // Kind 11 needs only a positive Z number.
                        if (NumeroZ <= 0) { ScriviLog(1, "    Campo NumeroZ Reprint ERRATO (numero azzeramento): " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        return ristampaFattureInZ(NumeroZ);
                    }

                case 12: //'Tutte i documenti stampati da DataInizio a DataFine
                    {
                        // Kind 12 applies the same date checks and DDMMYY-to-YYMMDD comparison as
                        // kind 10, but covers all documents.
                        if (DataInizio.Length != 6 || DataFine.Length != 6) { ScriviLog(1, "    Campo DataInizio o DataFine Reprint ERRATO (Data Documento): " + DataInizio + ", " + DataFine + " - Valori OK: GGMMAA (6 cifre)", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        int tDataInizio, tDataFine;
                        if (int.TryParse(DataInizio.Substring(4, 2) + DataInizio.Substring(2, 2) + DataInizio.Substring(0, 2), out tDataInizio))
                        {
                            if (int.TryParse(DataFine.Substring(4, 2) + DataFine.Substring(2, 2) + DataFine.Substring(0, 2), out tDataFine))
                            {
                                if (tDataFine > tDataInizio)
                                {
                                    // Reached only when DataFine parses to a number strictly
                                    // greater than DataInizio.
                                    return ristampaDocumentiTraDate(DataInizio, DataFine);
                                }
                                else { ScriviLog(1, "    Campo DataFine inferiore a campo DataInizio. DataFine: " + DataFine + " DataInizio: " + DataInizio, 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                            }
                            else { ScriviLog(1, "    Impossibile eseguire il parsing dei campi DataFine o DataInizio. DataFine: " + DataFine + " DataInizio: " + DataInizio, 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        }
                        else { ScriviLog(1, "    Impossibile eseguire il parsing dei campi DataFine o DataInizio. DataFine: " + DataFine + " DataInizio: " + DataInizio, 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                    }

                case 13: //'Tutte i documenti stampati dal precedente X azzeramento
                    {
                        // Kind 13 needs only a positive Z number, like kind 11, but covers all
                        // documents.
                        if (NumeroZ <= 0) { ScriviLog(1, "    Campo NumeroZ Reprint ERRATO (numero azzeramento): " + NumeroZ.ToString() + " - Valori OK: maggiori di ZERO", 0, 0); ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2); return false; }
                        return ristampaDocumentiInZ(NumeroZ);
                    }

                default:
                    break;
            }
            return true;
        }
    }
}
