/*
 * Manages one connection to a fiscal printer over a serial port, UDP or TCP, chosen by Dest, and
 * holds the printer data read back from it: model, firmware, serial number, IVA rates and the IVA
 * values of twenty departments. The constructor fills in defaults for every connection setting
 * still at zero or empty. Callers then adjust Dest and its port settings and call
 * InitCommunication, which opens the chosen link, sends the single command "?/" and then an info
 * request. After that they may call RefreshIVA or start and stop status polling, and finally call
 * CloseCommunication. The three transports share the flags COMattiva, ServizioUDPattivo and
 * ServizioTCPattivo, which each public method checks or clears, and each failure path closes its
 * own link and clears its own flag.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.IO.Ports;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Collections.Generic;
namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        #region MAIN

        /// <summary>
        /// Filled by the constructor from the file version of the executing assembly and exposed
        /// read-only through Versione; FileVersion is null when the file carries no version
        /// resource.
        /// </summary>
        string version = "";
        System.Net.IPEndPoint RemoteIpEndPoint = new IPEndPoint(IPAddress.Any, 0);
        public FiscalPrinterClient()
        {

            // The version comes from the assembly file on disk, found through its Location, and
            // not from assembly attributes.
            FileVersionInfo versionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location);
            version = versionInfo.FileVersion;

            // The default block runs once per instance, because Loaded is set to true as its first
            // step.
            if (!Loaded)
            {
                Loaded = true;
                if (TimeoutReply == 0)
                {
                    TimeoutReply = 15000;
                }
                // TimeoutAction is set unconditionally, unlike the zero-checked settings around
                // it.
                TimeoutAction = TimeoutActionType.RepeatCommand;

                if (MaxRetryCMD == 0)
                {
                    MaxRetryCMD = 10;
                }
                if (MaxRetryENQ == 0)
                {
                    MaxRetryENQ = 5;
                }
                MemoComandoReso = string.Empty;
                StoInRESOopen = false;

                // VoidPort is treated as "no transport chosen" and replaced by SerialPort, so a
                // new client targets the serial link.
                if (Dest == PortTypeEnum.VoidPort)
                {
                    Dest = PortTypeEnum.SerialPort;
                }
                Model = "";
                FW_Version = "";
                Serial_Number = "";
                // Printer-derived values start as the string "0" rather than null or empty, so the
                // matching *_Info getters return "0" until something reassigns them.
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
                // Six two-character code strings; InitCommunication assigns the same six values
                // again at the end of every call.
                cPaperEnd = "2C";
                cSpoOpen = "33";
                cDispNok = "61";
                cRTinatt = "78";
                cRispok = "52";
                cRispoAst = "53";


                // Port number 1 becomes the port name "COM1" in InitRS232.
                if (COMPortNum == 0)
                {
                    COMPortNum = 1;
                }
                // Undefined carries no baud rate, so it is replaced by bps115200, which InitRS232
                // turns into 115200 after stripping the "BPS" prefix.
                if (COMSpeed == COMSpeedEnum.Undefined)
                {
                    COMSpeed = COMSpeedEnum.bps115200;
                }
                if (TCPPort == 0)
                {
                    TCPPort = 9101;
                }
                if (string.IsNullOrEmpty(TCPAddress))
                {
                    TCPAddress = "0.0.0.0";
                }

                // Raw debug starts off; RawDebugFile only holds a path here, and nothing in this
                // file writes to it.
                RawDebugActive = RawDebugActiveType.RawDebug_Off;
                RawDebugFile = @"C:\AxonDebug.txt";
                // Ticket must exist before InitCommunication, which clears it on every call.
                Ticket = new List<string>();
                // All three link flags start false, so RefreshIVA refuses to send until
                // InitCommunication has opened the matching transport.
                COMattiva = false;
                ServizioUDPattivo = false;
                ServizioTCPattivo = false;
                CancelOnPaperEnd = CancelOnPaperEndType.CancelOnPaperEnd_Off;
                CheckFormat_Error = "";
                Auto_Conf_Inatt_RT = false;
                Attiva_EccezioniReply = false;
                // The polling flags start cleared; StartCheckStatus tests CheckStAttivo to decide
                // whether to create a worker.
                CheckStAttivo = false;
                CheckStBusy = false;
                ChiudiCheckSt = false;
            }

        }

        /// <summary>
        /// Starts background status polling on a new BackgroundWorker wired to CheckSt_DoWork and
        /// CheckSt_RunWorkerCompleted. When polling is already active it does nothing and still
        /// returns true, so repeated calls never start a second worker. An exception while creating
        /// or starting the worker is caught, logged, and reported as false.
        /// </summary>
        public bool StartCheckStatus()
        {
            bool rit = true;
            if (!CheckStAttivo)
            {
                try
                {
                    // Both control flags are reset before the worker starts, so the new run begins
                    // with ChiudiCheckSt false even after StopCheckStatus set it to true.
                    CheckStBusy = false;
                    ChiudiCheckSt = false;
                    CheckSt = new BackgroundWorker();
                    CheckSt.DoWork += new DoWorkEventHandler(CheckSt_DoWork);
                    CheckSt.RunWorkerCompleted += new RunWorkerCompletedEventHandler(CheckSt_RunWorkerCompleted);
                    CheckSt.WorkerReportsProgress = true;
                    // Cancellation support must be on because StopCheckStatus calls CancelAsync,
                    // which throws InvalidOperationException on a worker that does not support
                    // cancellation.
                    CheckSt.WorkerSupportsCancellation = true;
                    CheckSt.RunWorkerAsync();
                    // Set only after RunWorkerAsync returns, so a failure while starting leaves
                    // polling marked inactive and a later call can try again.
                    CheckStAttivo = true;
                    rit = true;
                    ScriviLog(2, "Attivato polling check stato stampante (comando '?/')", 0, 0);
                }
                catch
                {
                    rit = false;
                    ScriviLog(2, "Errore nella attivazione del polling check stato stampante (comando '?/')", 0, 0);
                }
            }
            return rit;
        }

        /// <summary>
        /// Asks the polling worker to stop but does not wait for it, so CheckSt_DoWork may still be
        /// running when this returns. When polling is not active it returns true without doing
        /// anything.
        /// </summary>
        public bool StopCheckStatus()
        {
            bool rit = true;
            if (CheckStAttivo)
            {
                try
                {
                    // CheckStAttivo is cleared first, so a following StartCheckStatus creates a
                    // new worker at once, even before the old one has ended.
                    CheckStAttivo = false;
                    ChiudiCheckSt = true;
                    CheckStBusy = false;
                    // CancelAsync only sets CancellationPending on the worker; the DoWork handler
                    // has to test it, or ChiudiCheckSt, for the loop to end.
                    CheckSt.CancelAsync();
                    rit = true;
                    ScriviLog(2, "Disattivato polling check stato stampante (comando '?/')", 0, 0);
                }
                catch
                {
                    rit = false;
                    ScriviLog(2, "Errore nella disattivazione del polling check stato stampante (comando '?/')", 0, 0);
                }
            }
            return rit;
        }
        
        /// <summary>
        /// Re-reads the IVA rates and the department IVA values by sending an Info_IvaReparti
        /// request over the transport chosen by Dest. Each branch first checks that transport's
        /// active flag and fails without sending when it is off. Any Dest other than SerialPort and
        /// UDP takes the TCP branch. The method returns true only when the send helper reports
        /// success.
        /// </summary>
        public bool RefreshIVA()
        {
            bool rit = false;
            // Example: with Dest SerialPort and COMattiva false, the method logs the inactive-port
            // error and returns false without calling InviaRichiestaRS232.
            if (Dest == PortTypeEnum.SerialPort)
            {
                if (!COMattiva)
                {
                    ScriviLog(1, "Errore in RefreshIVA: porta RS232 / VCOM non attiva", 0, 2);
                    return rit;
                }
                if (InviaRichiestaRS232(RequestTipo.Info_IvaReparti))
                {
                    ScriviLog(1, "RefreshIVA OK", 0, 2);
                    rit = true;
                    return rit;
                }
                else
                {
                    ScriviLog(1, "Errore in RefreshIVA: aliquote IVA e IVA Reparti non aggiornati", 0, 2);
                    rit = false;
                }
            }
            else if (Dest == PortTypeEnum.UDP)
            {
                if (!ServizioUDPattivo)
                {
                    rit = false;
                    ScriviLog(1, "Errore in RefreshIVA: comunicazione UDP non attiva", 0, 2);
                    return rit;
                }

                if (InviaRichiestaUDP(RequestTipo.Info_IvaReparti))
                {
                    ScriviLog(1, "RefreshIVA OK", 0, 2);
                    rit = true;
                    return rit;
                }
                else
                {
                    ScriviLog(1, "Errore in RefreshIVA: aliquote IVA e IVA Reparti non aggiornati", 0, 2);
                    rit = false;
                }
            }
            else
            {
                if (!ServizioTCPattivo)
                {
                    rit = false;
                    ScriviLog(1, "Errore in RefreshIVA: comunicazione TCP non attiva", 0, 2);
                    return rit;
                }

                if (InviaRichiestaTCP(RequestTipo.Info_IvaReparti))
                {
                    ScriviLog(1, "RefreshIVA OK", 0, 2);
                    rit = true;
                    return rit;
                }
                else
                {
                    ScriviLog(1, "Errore in RefreshIVA: aliquote IVA e IVA Reparti non aggiornati", 0, 2);
                    rit = false;
                }
            }
            return rit;

        }

        /// <summary>
        /// Opens the transport chosen by Dest, probes the printer, and puts a readable outcome into
        /// reply. For each transport it opens the link, sends "?/", and then requests
        /// Info_Stampante. A failed "?/" whose reply starts with "78" is instead accepted as
        /// success with fixed placeholder data. Every other failure closes the link and clears its
        /// flag. Whatever the outcome, zero retry counts get their defaults back, the code strings
        /// are reassigned and Ticket is emptied.
        /// </summary>
        public bool InitCommunication(out string reply)
        {
            bool rit = false;
            reply = string.Empty;
            if (Dest == PortTypeEnum.SerialPort)
            {
                // reply carries a transport label that failures extend, e.g. a port that cannot be
                // opened gives "Inizializzazione Seriale fallita!".
                reply = "Inizializzazione Seriale";

                if (!InitRS232(COMPortNum, COMSpeed.ToString().Trim()))
                {
                    reply = reply + " fallita!";
                    COMattiva = false;
                    rit = false;
                }
                else
                {
                    // ReplyExt is cleared before the probe, so only text produced during this call
                    // can be appended to a failure reply.
                    ReplyExt = "";

                    // A failed "?/" with a reply longer than two characters is examined here; a
                    // successful "?/", or a failed one with a reply of at most two characters,
                    // falls through to the info request below. The length test also ensures
                    // Substring(0, 2) has two characters to take.
                    if (!InviaSingleRS232("?/") && RispostaSingleCMD.Length > 2)
                    {
                        // Example: a reply beginning "78" keeps the port open, sends ",/11" if
                        // Auto_Conf_Inatt_RT is true, sets Model to "RT PERIODO INATTIVO" and
                        // returns true with reply "78/00/00/"; the info request is not sent.
                        if (RispostaSingleCMD.Substring(0, 2) == "78")
                        {
                            if (Auto_Conf_Inatt_RT)
                            {
                                // The result of ",/11" is ignored, and the outcome stays success
                                // either way.
                                InviaSingleRS232(",/11");
                            }

                            // Only the five AliquotaIVA values are reset here; the department IVA
                            // fields keep whatever they held before.
                            Model = "RT PERIODO INATTIVO";
                            FW_Version = "";
                            Serial_Number = "";
                            AliquotaIVA1 = "0";
                            AliquotaIVA2 = "0";
                            AliquotaIVA3 = "0";
                            AliquotaIVA4 = "0";
                            AliquotaIVA5 = "0";
                            // The labelled text is replaced, not extended, so callers see exactly
                            // "78/00/00/" in this case.
                            reply = "78/00/00/";
                            rit = true;
                        }
                        else
                        {
                            try
                            {
                                // Any other code closes the port; errors from Close are swallowed
                                // so that the failure reply is still built.
                                if (MSCOMM1.IsOpen)
                                {
                                    MSCOMM1.Close();
                                }
                            }
                            catch
                            {
                            }
                            reply = reply + " fallita! " + ReplyExt;
                            COMattiva = false;
                            rit = false;
                        }

                    }
                    else if (InviaRichiestaRS232(RequestTipo.Info_Stampante))
                    {
                        reply = reply + " OK. Acquisite Info della stampante";
                        rit = true;
                    }
                    else
                    {
                        try
                        {
                            if (MSCOMM1.IsOpen)
                            {
                                MSCOMM1.Close();
                            }
                        }
                        catch
                        {
                        }
                        reply = reply + " fallita! " + ReplyExt;
                        // Clearing COMattiva makes RefreshIVA refuse the serial port and makes the
                        // next InitRS232 create a new SerialPort instead of reusing this one.
                        COMattiva = false;
                        rit = false;
                    }
                }
            }
            else if (Dest == PortTypeEnum.UDP)
            {
                // The UDP branch follows the serial one step for step, using InitUDP,
                // InviaSingleUDP and InviaRichiestaUDP.
                reply = "Inizializzazione TCPIP UDP";
                if (!InitUDP(TCPPort, TCPAddress))
                {
                    reply = reply + " fallita!";
                    ServizioUDPattivo = false;
                    rit = false;
                }
                else
                {
                    ReplyExt = "";

                    if (!InviaSingleUDP("?/") && RispostaSingleCMD.Length > 2)
                    {
                        if (RispostaSingleCMD.Substring(0, 2) == "78")
                        {
                            if (Auto_Conf_Inatt_RT)
                            {
                                InviaSingleUDP(",/11");
                            }

                            Model = "RT PERIODO INATTIVO";
                            FW_Version = "";
                            Serial_Number = "";
                            AliquotaIVA1 = "0";
                            AliquotaIVA2 = "0";
                            AliquotaIVA3 = "0";
                            AliquotaIVA4 = "0";
                            AliquotaIVA5 = "0";
                            reply = "78/00/00/";
                            rit = true;
                        }
                        else
                        {
                            // The UDP flag is cleared before RXUdpClient is closed, with a 10 ms
                            // pause between the two, so a later InitUDP creates a new UdpClient
                            // instead of keeping the closed one.
                            if (ServizioUDPattivo)
                            {
                                ServizioUDPattivo = false;
                                System.Threading.Thread.Sleep(10);
                            }
                            try
                            {
                                RXUdpClient.Close();
                            }
                            catch
                            {
                            }
                            reply = reply + " fallita! " + ReplyExt;
                            rit = false;
                        }

                    }
                    else if (InviaRichiestaUDP(RequestTipo.Info_Stampante))
                    {
                        reply = reply + " OK. Acquisite Info della stampante";
                        rit = true;
                    }
                    else
                    {
                        if (ServizioUDPattivo)
                        {
                            ServizioUDPattivo = false;
                            System.Threading.Thread.Sleep(10);
                        }
                        try
                        {
                            RXUdpClient.Close();
                        }
                        catch
                        {
                        }
                        reply = reply + " fallita! " + ReplyExt;
                        rit = false;
                    }
                }

            }
            else
            {
                // Any Dest other than SerialPort and UDP lands here: InitTCP connects to
                // TCPAddress and TCPPort, and the probe runs through InviaSingleTCP and
                // InviaRichiestaTCP.
                reply = "Inizializzazione TCPIP TCP";
                if (!InitTCP(TCPPort, TCPAddress))
                {
                    reply = reply + " fallita!";
                    ServizioTCPattivo = false;
                    rit = false;
                }
                else
                {
                    ReplyExt = "";

                    if (!InviaSingleTCP("?/") && RispostaSingleCMD.Length > 2)
                    {
                        if (RispostaSingleCMD.Substring(0, 2) == "78")
                        {
                            if (Auto_Conf_Inatt_RT)
                            {
                                InviaSingleTCP(",/11");
                            }

                            Model = "RT PERIODO INATTIVO";
                            FW_Version = "";
                            Serial_Number = "";
                            AliquotaIVA1 = "0";
                            AliquotaIVA2 = "0";
                            AliquotaIVA3 = "0";
                            AliquotaIVA4 = "0";
                            AliquotaIVA5 = "0";
                            reply = "78/00/00/";
                            rit = true;
                        }
                        else
                        {
                            // As in the UDP branch, the flag goes false before the stream and
                            // client are closed, so the next InitTCP opens a new connection.
                            if (ServizioTCPattivo)
                            {
                                ServizioTCPattivo = false;
                                System.Threading.Thread.Sleep(10);
                            }
                            try
                            {
                                // The stream is closed before its client, and close errors are
                                // swallowed so that the failure reply is still returned.
                                netstream.Close();
                                client1.Close();
                            }
                            catch
                            {

                            }

                            reply = reply + " fallita! " + ReplyExt;
                            rit = false;
                        }

                    }
                    else if (InviaRichiestaTCP(RequestTipo.Info_Stampante))
                    {
                        reply = reply + " OK. Acquisite Info della stampante";
                        rit = true;
                    }
                    else
                    {
                        if (ServizioTCPattivo)
                        {
                            ServizioTCPattivo = false;
                            System.Threading.Thread.Sleep(10);
                        }
                        try
                        {
                            netstream.Close();
                            client1.Close();
                        }
                        catch
                        {
                        }
                        reply = reply + " fallita! " + ReplyExt;
                        rit = false;
                    }

                }
            }
            // These steps run after every branch, failures included: a retry count set to 0
            // between calls is restored to 10 or 5, so 0 means "use the default".
            if (MaxRetryCMD == 0)
            {
                MaxRetryCMD = 10;
            }
            if (MaxRetryENQ == 0)
            {
                MaxRetryENQ = 5;
            }
            // The six code strings are reassigned on every call, so any change made to them
            // elsewhere lasts only until the next InitCommunication.
            cPaperEnd = "2C";
            cSpoOpen = "33";
            cDispNok = "61";
            cRTinatt = "78";
            cRispok = "52";
            cRispoAst = "53";
            // Ticket is emptied on every call, whether the connection succeeded or not.
            Ticket.Clear();
            return rit;
        }

        /// <summary>
        /// Opens COM&lt;nCOM&gt; at the given speed with 8 data bits, no parity, one stop bit, no
        /// handshake and 500 ms read and write timeouts. Example: nCOM 3 and cSpeed "BPS9600" give
        /// PortName "COM3" and BaudRate 9600. Any exception inside the try, such as a speed that
        /// does not parse as an integer or a port that is busy or missing, returns false with
        /// COMattiva cleared.
        /// </summary>
        private bool InitRS232(int nCOM, string cSpeed)
        {
            bool rit = false;
            int spaziPrima = 1;
            int spaziDopo = 1;
            // cSpeed needs at least three characters, since Substring(0, 3) runs before the try;
            // the check ignores case, so "bps115200" and "115200" both end up as "115200".
            if (cSpeed.Substring(0, 3).ToUpper() == "BPS") // per retrocompatibilità, se mi arriva "115200" oppure "BPS115200" accetto entrambi
            {
                cSpeed = cSpeed.Substring(3);
            }
            try
            {
                // A new SerialPort is created only while COMattiva is false; otherwise the
                // existing object is reused and, if open, closed first, because PortName cannot be
                // changed on an open SerialPort.
                if (!COMattiva)
                {
                    MSCOMM1 = new SerialPort();
                }

                if (MSCOMM1.IsOpen)
                {
                    ScriviLog(1, "Connessione RS232: Porta seriale già aperta, la chiudo", 1, 1);
                    MSCOMM1.Close();
                    // After this close message both extra ScriviLog arguments drop to 0 for the
                    // next log line.
                    spaziPrima = 0;
                    spaziDopo = 0;
                }
                MSCOMM1.PortName = "COM" + nCOM.ToString().Trim();
                MSCOMM1.BaudRate = Convert.ToInt32(cSpeed);
                MSCOMM1.Parity = Parity.None;
                MSCOMM1.DataBits = 8;
                MSCOMM1.StopBits = StopBits.One;
                MSCOMM1.Handshake = Handshake.None;
                MSCOMM1.ReadTimeout = 500;
                MSCOMM1.WriteTimeout = 500;
                ScriviLog(1, "Connessione RS232: tentativo di apertura della Porta seriale", spaziPrima, spaziDopo);

                // Open throws on failure and lands in the catch below; the IsOpen test after it is
                // a second check.
                MSCOMM1.Open();
                if (MSCOMM1.IsOpen)
                {
                    ScriviLog(1, "Connessione RS232: APERTA Porta seriale", 0, 0);
                    COMattiva = true;
                    rit = true;
                }
                else
                {
                    ScriviLog(1, "Connessione RS232: Porta seriale ancora CHIUSA - errore in apertura", 0, 2);
                    rit = false;
                }
            }
            catch
            {
                ScriviLog(1, "Connessione RS232: Porta seriale ancora CHIUSA - errore in apertura", 0, 2);
                COMattiva = false;
                rit = false;
            }
            return rit;
        }

        /// <summary>
        /// Creates a UdpClient listening on local port nPort, marks the UDP service active and
        /// empties the receive buffer. While the service is already active it keeps the existing
        /// client and returns true. Binding fails, and the method returns false, when another
        /// socket already holds the port.
        /// </summary>
        private bool InitUDP(int nPort, string cIP)
        {
            bool rit = false;
            ScriviLog(1, "Connessione UDP: tentativo di connessione via UDP", 2, 1);
            if (!ServizioUDPattivo)
            {
                try
                {
                    RXUdpClient = new UdpClient(nPort);
                    ServizioUDPattivo = true;
                    RXbufferUDP = "";
                    rit = true;
                    ScriviLog(1, "Connessione UDP: riuscito tentativo di connessione UDP", 0, 2);
                }
                catch
                {
                    ScriviLog(1, "Connessione UDP: errore in tentativo di connessione UDP", 0, 2);
                    rit = false;
                }
            }
            else
            {
                ScriviLog(1, "Connessione UDP: InitCommunication su connessione UDP già attiva", 0, 2);
                rit = true;
            }
            return rit;
        }

        /// <summary>
        /// Connects a TcpClient to cIP and nPort and takes its NetworkStream; on success it marks
        /// the TCP service active and empties RXbufferTCP. The TcpClient(string, int) constructor
        /// connects synchronously and throws when the host is unreachable or the port refuses,
        /// which sets Fail.
        /// </summary>
        private bool InitTCP(int nPort, string cIP)
        {
            bool rit = false;
            ScriviLog(1, "Connessione TCP: tentativo di connessione via TCP", 2, 1);
            if (!ServizioTCPattivo)
            {
                bool Fail = false;
                try
                {
                    client1 = new TcpClient(cIP, nPort);
                    // The 300 ms pause comes before the Connected check; the connection itself is
                    // already made by the constructor call above.
                    System.Threading.Thread.Sleep(300);
                    if (!client1.Connected)
                    {
                        Fail = true;
                    }
                    else
                    {
                        netstream = client1.GetStream();
                    }
                }
                catch
                {
                    Fail = true;
                }
                if (!Fail)
                {
                    ServizioTCPattivo = true;
                    rit = true;
                    RXbufferTCP = string.Empty;
                    ScriviLog(1, "Connessione TCP: riuscito tentativo di connessione TCP", 0, 2);
                }
                else
                {
                    ScriviLog(1, "Connessione TCP: errore in tentativo di connessione TCP", 0, 2);
                    rit = false;
                    ServizioTCPattivo = false;
                }
            }
            return rit;
        }

        /// <summary>
        /// Closes only the transport that Dest selects now, so changing Dest between
        /// InitCommunication and this call leaves the earlier link open. The serial path returns
        /// false when MSCOMM1 is null or Close or Dispose throws; the UDP and TCP paths swallow
        /// close errors and return true.
        /// </summary>
        public bool CloseCommunication()
        {
            bool rit = false;
            if (Dest == PortTypeEnum.SerialPort)
            {
                try
                {
                    // COMattiva is cleared before closing, so even a failed close makes the next
                    // InitRS232 create a fresh SerialPort rather than reuse the disposed one.
                    COMattiva = false;
                    if (MSCOMM1.IsOpen)
                    {
                        MSCOMM1.Close();
                    }
                    MSCOMM1.Dispose();
                    ScriviLog(1, "Connessione RS232: chiusura Porta RS232 / VCOM eseguita con successo", 4, 3);
                    rit = true;
                }
                catch
                {
                    ScriviLog(1, "Connessione RS232: chiusura Porta RS232 / VCOM non riuscita", 4, 3);
                }
            }
            else if (Dest == PortTypeEnum.UDP)
            {
                try
                {
                    // Clearing the flag before closing means a later InitUDP builds a new client;
                    // the 10 ms pause sits between the two steps.
                    if (ServizioUDPattivo)
                    {
                        ServizioUDPattivo = false;
                        System.Threading.Thread.Sleep(10);
                    }
                    try
                    {
                        RXUdpClient.Close();
                    }
                    catch
                    {
                    }
                    ScriviLog(1, "Connessione UDP: chiusura connessione UDP eseguita con successo", 3, 3);
                    rit = true;
                }
                catch
                {
                    ScriviLog(1, "Connessione UDP: chiusura connessione UDP non riuscita", 3, 3);
                }
            }
            else
            {
                try
                {
                    // Same order as UDP: the flag goes false, then after a 10 ms pause the stream
                    // and client are closed, so a later InitTCP connects anew.
                    if (ServizioTCPattivo)
                    {
                        ServizioTCPattivo = false;
                        System.Threading.Thread.Sleep(10);
                    }
                    try
                    {
                        netstream.Close();
                        client1.Close();
                    }
                    catch
                    {
                    }
                    ScriviLog(1, "Connessione TCP: chiusura connessione TCP eseguita con successo", 3, 3);
                    rit = true;
                }
                catch
                {
                    ScriviLog(1, "Connessione TCP: chiusura connessione TCP non riuscita", 3, 3);
                }
            }
            return rit;
        }
        #endregion

        #region VARIABILI PRIVATE GENERALI DELLA DLL
        /// <summary>
        /// Guards the constructor's default block and is set true at its start.
        /// </summary>
        private bool Loaded;
        private string BufXMLesitoAdE;
        private string BufXMLcorr;
        private string StatXML;
        private PrinterStatus Pstatus;
        private string Model;            //Variabile contenente il modello di stampante in uso
        private string _BufferInf;
        /// <summary>
        /// Exposed by reference through BufferInfoLines, so a caller that changes an element
        /// changes this array.
        /// </summary>
        private string[] _BufferInfoLines;
        private string Serial_Number;    // Variabile contenente il numero di serie
        private string FW_Version;       //Variabile contenente la versione Firmware della stampante
        /// <summary>
        /// Starts as "" and is readable through CheckFormat_Error_Info.
        /// </summary>
        private string CheckFormat_Error;

        //Variabili contenenti le aliquote IVA dalla 1 alla 5
        private string AliquotaIVA1;
        private string AliquotaIVA2;
        private string AliquotaIVA3;
        private string AliquotaIVA4;
        private string AliquotaIVA5;
        /// <summary>
        /// Public fields that callers read and write directly; the constructor does not set them.
        /// </summary>
        public DepartmentInfo Reparto1;
        public DepartmentInfo Reparto2;
        public DepartmentInfo Reparto3;
        public DepartmentInfo Reparto4;
        public DepartmentInfo Reparto5;
        public DepartmentInfo Reparto6;
        public DepartmentInfo Reparto7;
        public DepartmentInfo Reparto8;
        public DepartmentInfo Reparto9;
        public DepartmentInfo Reparto10;
        public DepartmentInfo Reparto11;
        public DepartmentInfo Reparto12;
        public DepartmentInfo Reparto13;
        public DepartmentInfo Reparto14;
        public DepartmentInfo Reparto15;
        public DepartmentInfo Reparto16;
        public DepartmentInfo Reparto17;
        public DepartmentInfo Reparto18;
        public DepartmentInfo Reparto19;
        public DepartmentInfo Reparto20;

        //Aliquote IVA dei 20 reparti
        private string IVA_Reparto1;
        private string IVA_Reparto2;
        private string IVA_Reparto3;
        private string IVA_Reparto4;
        private string IVA_Reparto5;
        private string IVA_Reparto6;
        private string IVA_Reparto7;
        private string IVA_Reparto8;
        private string IVA_Reparto9;
        private string IVA_Reparto10;
        private string IVA_Reparto11;
        private string IVA_Reparto12;
        private string IVA_Reparto13;
        private string IVA_Reparto14;
        private string IVA_Reparto15;
        private string IVA_Reparto16;
        private string IVA_Reparto17;
        private string IVA_Reparto18;
        private string IVA_Reparto19;
        private string IVA_Reparto20;
        //Nomi IVA dei 20 reparti
        private string IVA_Reparto1N;
        /// <summary>
        /// The constructor gives the department name fields no value, so the *_InfoN getters return
        /// null until they are assigned.
        /// </summary>
        private string IVA_Reparto2N;
        private string IVA_Reparto3N;
        private string IVA_Reparto4N;
        private string IVA_Reparto5N;
        private string IVA_Reparto6N;
        private string IVA_Reparto7N;
        private string IVA_Reparto8N;
        private string IVA_Reparto9N;
        private string IVA_Reparto10N;
        private string IVA_Reparto11N;
        private string IVA_Reparto12N;
        private string IVA_Reparto13N;
        private string IVA_Reparto14N;
        private string IVA_Reparto15N;
        private string IVA_Reparto16N;
        private string IVA_Reparto17N;
        private string IVA_Reparto18N;
        private string IVA_Reparto19N;
        private string IVA_Reparto20N;


        // Flag indicanti vari stati di errore della stampante
        bool StatoNonOK;
        /// <summary>
        /// These flags start false and are each exposed unchanged by a matching read-only *_Info
        /// property.
        /// </summary>
        bool FineCarta;
        bool SportelloAperto;
        bool DisplayDisconnesso;
        #endregion

        #region VARIABILI PRIVATE COMUNI A PIU' CONNESSIONI
        private List<string> Ticket;     // sottotipo List<string>, serve come stringa di lavoro
        #endregion

        #region VARIABILI PRIVATE PER IL SERVIZIO UDP
        /// <summary>
        /// True from a successful InitUDP until InitCommunication's failure path or
        /// CloseCommunication clears it; InitUDP keeps the existing RXUdpClient while it is true.
        /// </summary>
        private bool ServizioUDPattivo;
        private UdpClient RXUdpClient;
        private string RXbufferUDP;
        private string RispostaUDP;
        private string RispostaComandoUDP;
        private bool WaitRispostaUDP;
        private bool WaitRispostaComandoUDP;
        #endregion

        #region VARIABILI PRIVATE PER IL SERVIZIO RS232 e seriale virtuale USB
        /// <summary>
        /// Created by InitRS232 while COMattiva is false and disposed by CloseCommunication; it is
        /// null until the first InitRS232.
        /// </summary>
        private SerialPort MSCOMM1;
        private string RXbufferRS232;
        /// <summary>
        /// Set only after a successful Open in InitRS232, and cleared on every serial failure path
        /// and at close.
        /// </summary>
        private bool COMattiva;
        private string RispostaRS232;
        private string RispostaComandoRS232;
        private bool WaitRispostaRS232;
        private bool WaitRispostaComandoRS232;
        #endregion

        #region VARIABILI PRIVATE PER IL SERVIZIO TCP
        /// <summary>
        /// True only after InitTCP has connected and obtained netstream; client1 and netstream are
        /// always closed together in this file.
        /// </summary>
        private bool ServizioTCPattivo;
        private TcpClient client1;
        private NetworkStream netstream;
        private string RispostaTCP;
        private string RispostaComandoTCP;
        private string RXbufferTCP;
        #endregion

        #region VARIABILI PRIVATE PER LA LOGICA DI RETRY
        // Variabili per logica RETRY e STAMPA (per Scontrini e Documenti non fiscali)
        string MsgCodice;               // cod. di errore restituito dall'Axon
        string MsgDescrizione;          // descriz. di errore restituita dall'Axon
        int PostAction;                 // azione da compiere sulla stampa a fine operazioni (chiudi,interrompi)
        string PostActionError;         // azione da compiere sulla stampa se ci sono errori (annulla o interrompi)
        private string CKbyte;
        private string ComandoSF20;     // Variabile contenente l'ultimo comando inviato
        #endregion

        #region VARIABILI PRIVATE PER LA LOGICA DI TIMEOUT
        private string cPaperEnd;
        private string cSpoOpen;
        private string cDispNok;
        private string ReplyExt;
        private bool ScontrinoAnnullato;

        /// <summary>
        /// Starts as "" so that InitCommunication's Length test on it works even before any command
        /// has run.
        /// </summary>
        private string RispostaSingleCMD = "";
        private string cRTinatt;
        private string cRispok;
        private string cRispoAst;
        #endregion

        #region VARIABILI PRIVATE PER IL CHECKSTATUS

        /// <summary>
        /// Replaced by a new worker on every effective StartCheckStatus; StopCheckStatus cancels
        /// whichever worker it currently holds.
        /// </summary>
        private BackgroundWorker CheckSt;
        private bool CheckStAttivo;
        private bool CheckStBusy;
        private bool ChiudiCheckSt;
        private bool DaiEvento;

        #endregion

        #region GESTIONE RESO
        /// <summary>
        /// Set to empty and false by the constructor.
        /// </summary>
        private string MemoComandoReso;
        private bool StoInRESOopen;
        #endregion

        #region VARIABILI PRIVATI PER INFO STATO
        string[] aStInfo;
        #endregion

        #region PROPRIETA PUBLICHE
        /// <summary>
        /// Transport selector read by every public operation: SerialPort and UDP have their own
        /// branches and any other value is handled as TCP. The constructor turns VoidPort into
        /// SerialPort.
        /// </summary>
        public PortTypeEnum Dest
        {
            get;
            set;
        }
        public string Versione
        {
            get
            {
                return version;
            }
        }
        public string BufferXMLesitoAdE            //Variabile di ritorno per il buffer XML
        {
            get
            {
                return BufXMLesitoAdE;
            }
        }
        public string BufferXMLcorrispettivi            //Variabile di ritorno per il buffer XML
        {
            get
            {
                return BufXMLcorr;
            }
        }
        public string StatoXML            //Variabile di ritorno per lo stato dell'Xml
        {
            get
            {
                return StatXML;
            }
        }
        public PrinterStatus _Pstatus                   //Variabile di ritorno per lo stato del Checkstatus
        {
            get
            {
                return Pstatus;
            }
        }
        public string Model_Info            //Variabile di ritorno per la proprietà "Model"
        {
            get
            {
                return Model;
            }
        }
        public string BufferInfo            //Variabile di ritorno per i dati ricevuti durante l'INFO della stampante
        {
            get
            {
                return _BufferInf;
            }
        }
        public string[] BufferInfoLines            //Buffer dati ricevuti durante l'INFO della stampante su righe
        {
            get
            {
                return _BufferInfoLines;
            }
        }
        public string Serial_Number_Info            //Variabile di ritorno per la proprietà "Serial_Number"
        {
            get
            {
                return Serial_Number;
            }
        }
        public string FW_Version_Info            //Variabile di ritorno per la proprietà "FW_Version"
        {
            get
            {
                return FW_Version;
            }
        }
        public string CheckFormat_Error_Info
        {
            get
            {
                return CheckFormat_Error;
            }
        }
        public string AliquotaIVA1_Info            //Variabile di ritorno per l'aliquota IVA 1
        {
            get
            {
                return AliquotaIVA1;
            }
        }
        public string AliquotaIVA2_Info            //Variabile di ritorno per l'aliquota IVA 2
        {
            get
            {
                return AliquotaIVA2;
            }
        }
        public string AliquotaIVA3_Info            //Variabile di ritorno per l'aliquota IVA 3
        {
            get
            {
                return AliquotaIVA3;
            }
        }
        public string AliquotaIVA4_Info            //Variabile di ritorno per l'aliquota IVA 4
        {
            get
            {
                return AliquotaIVA4;
            }
        }
        public string AliquotaIVA5_Info            //Variabile di ritorno per l'aliquota IVA 5
        {
            get
            {
                return AliquotaIVA5;
            }
        }
        public string IVA_Reparto1_Info            //Variabile di ritorno per l'aliquota IVA del Reparto 1
        {
            get
            {
                return IVA_Reparto1;
            }
        }
        public string IVA_Reparto2_Info            //Variabile di ritorno per l'aliquota IVA del Reparto 2
        {
            get
            {
                return IVA_Reparto2;
            }
        }
        public string IVA_Reparto3_Info            //Variabile di ritorno per l'aliquota IVA del Reparto 3
        {
            get
            {
                return IVA_Reparto3;
            }
        }
        public string IVA_Reparto4_Info            //Variabile di ritorno per l'aliquota IVA del Reparto 4
        {
            get
            {
                return IVA_Reparto4;
            }
        }
        public string IVA_Reparto5_Info            //Variabile di ritorno per l'aliquota IVA del Reparto 5
        {
            get
            {
                return IVA_Reparto5;
            }
        }
        public string IVA_Reparto6_Info
        {
            get
            {
                return IVA_Reparto6;
            }
        }
        public string IVA_Reparto7_Info
        {
            get
            {
                return IVA_Reparto7;
            }
        }
        public string IVA_Reparto8_Info
        {
            get
            {
                return IVA_Reparto8;
            }
        }
        public string IVA_Reparto9_Info
        {
            get
            {
                return IVA_Reparto9;
            }
        }
        public string IVA_Reparto10_Info
        {
            get
            {
                return IVA_Reparto10;
            }
        }
        public string IVA_Reparto11_Info
        {
            get
            {
                return IVA_Reparto11;
            }
        }
        public string IVA_Reparto12_Info
        {
            get
            {
                return IVA_Reparto12;
            }
        }
        public string IVA_Reparto13_Info
        {
            get
            {
                return IVA_Reparto13;
            }
        }
        public string IVA_Reparto14_Info
        {
            get
            {
                return IVA_Reparto14;
            }
        }
        public string IVA_Reparto15_Info
        {
            get
            {
                return IVA_Reparto15;
            }
        }
        public string IVA_Reparto16_Info
        {
            get
            {
                return IVA_Reparto16;
            }
        }
        public string IVA_Reparto17_Info
        {
            get
            {
                return IVA_Reparto17;
            }
        }
        public string IVA_Reparto18_Info
        {
            get
            {
                return IVA_Reparto18;
            }
        }
        public string IVA_Reparto19_Info
        {
            get
            {
                return IVA_Reparto19;
            }
        }
        public string IVA_Reparto20_Info
        {
            get
            {
                return IVA_Reparto20;
            }
        }

        public string IVA_Reparto1_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 1
        {
            get
            {
                return IVA_Reparto1N;
            }
        }
        public string IVA_Reparto2_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 2
        {
            get
            {
                return IVA_Reparto2N;
            }
        }
        public string IVA_Reparto3_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 3
        {
            get
            {
                return IVA_Reparto3N;
            }
        }
        public string IVA_Reparto4_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 4
        {
            get
            {
                return IVA_Reparto4N;
            }
        }
        public string IVA_Reparto5_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 5
        {
            get
            {
                return IVA_Reparto5N;
            }
        }
        public string IVA_Reparto6_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 6
        {
            get
            {
                return IVA_Reparto6N;
            }
        }
        public string IVA_Reparto7_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 7
        {
            get
            {
                return IVA_Reparto7N;
            }
        }
        public string IVA_Reparto8_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 8
        {
            get
            {
                return IVA_Reparto8N;
            }
        }
        public string IVA_Reparto9_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 9
        {
            get
            {
                return IVA_Reparto9N;
            }
        }
        public string IVA_Reparto10_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 10
        {
            get
            {
                return IVA_Reparto10N;
            }
        }
        public string IVA_Reparto11_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 11
        {
            get
            {
                return IVA_Reparto11N;
            }
        }
        public string IVA_Reparto12_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 12
        {
            get
            {
                return IVA_Reparto12N;
            }
        }
        public string IVA_Reparto13_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 13
        {
            get
            {
                return IVA_Reparto13N;
            }
        }
        public string IVA_Reparto14_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 14
        {
            get
            {
                return IVA_Reparto14N;
            }
        }
        public string IVA_Reparto15_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 15
        {
            get
            {
                return IVA_Reparto15N;
            }
        }
        public string IVA_Reparto16_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 16
        {
            get
            {
                return IVA_Reparto16N;
            }
        }
        public string IVA_Reparto17_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 17
        {
            get
            {
                return IVA_Reparto17N;
            }
        }
        public string IVA_Reparto18_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 18
        {
            get
            {
                return IVA_Reparto18N;
            }
        }
        public string IVA_Reparto19_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 19
        {
            get
            {
                return IVA_Reparto19N;
            }
        }
        public string IVA_Reparto20_InfoN            //Variabile di ritorno per i Nomi Iva Reparto 20
        {
            get
            {
                return IVA_Reparto20N;
            }
        }
        /// <summary>
        /// Used as the digits of the port name, e.g. 4 gives "COM4"; the constructor turns 0 into
        /// 1.
        /// </summary>
        public int COMPortNum
        {
            get;
            set;
        }
        /// <summary>
        /// Its enum member name, not its numeric value, goes to InitRS232, which strips a leading
        /// "BPS" in any case and parses the rest, so a member must be named "bps" followed by the
        /// rate, like bps115200.
        /// </summary>
        public COMSpeedEnum COMSpeed
        {
            get;
            set;
        }
        /// <summary>
        /// Host handed to TcpClient for TCP; for UDP only TCPPort matters, because InitUDP binds by
        /// port alone.
        /// </summary>
        public string TCPAddress
        {
            get;
            set;
        }
        /// <summary>
        /// Remote port for TCP and local listening port for UDP; the constructor turns 0 into 9101.
        /// </summary>
        public int TCPPort
        {
            get;
            set;
        }
        /// <summary>
        /// A value of 0 means default: both the constructor and InitCommunication replace it with
        /// 5.
        /// </summary>
        public int MaxRetryENQ
        {
            get;
            set;
        }
        /// <summary>
        /// A value of 0 means default: both the constructor and InitCommunication replace it with
        /// 10.
        /// </summary>
        public int MaxRetryCMD
        {
            get;
            set;
        }
        public RawDebugActiveType RawDebugActive
        {
            get;
            set;
        }
        public string RawDebugFile
        {
            get;
            set;
        }
        /// <summary>
        /// The constructor turns 0 into 15000; unlike the retry counts, InitCommunication does not
        /// restore it.
        /// </summary>
        public long TimeoutReply
        {
            get;
            set;
        }
        /// <summary>
        /// The constructor sets RepeatCommand with no zero check.
        /// </summary>
        public TimeoutActionType TimeoutAction
        {
            get;
            set;
        }
        public CancelOnPaperEndType CancelOnPaperEnd
        {
            get;
            set;
        }
        public bool Stato_NonOK_Info
        {
            get
            {
                return StatoNonOK;
            }
        }
        public bool Fine_Carta_Info
        {
            get
            {
                return FineCarta;
            }
        }
        public bool Sportello_Aperto_Info
        {
            get
            {
                return SportelloAperto;
            }
        }
        public bool Display_Disconnesso_Info
        {
            get
            {
                return DisplayDisconnesso;
            }
        }
        /// <summary>
        /// When true, InitCommunication sends ",/11" after a "?/" reply starting with "78" and
        /// still reports success.
        /// </summary>
        public bool Auto_Conf_Inatt_RT
        {
            get;
            set;
        }
        public bool Attiva_EccezioniReply
        {
            get;
            set;
        }
        public event EventHandler StatusChanged;
        #endregion
    }
}
