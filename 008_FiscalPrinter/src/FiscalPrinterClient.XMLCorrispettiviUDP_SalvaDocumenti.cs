using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Net.Sockets;
using System.Threading;
using System.IO.Ports;
using Microsoft.VisualBasic;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        #region "PROPRIETARY FUNCTIONS"

        /// <summary>
        /// Returns true only when the printer's reply code is "00" and catturaXML succeeds;
        /// buffercompleto is whatever catturaXML reports, and stays false on every other path. The
        /// steps must run in order: connect, terminate and frame the command, ENQ handshake, send
        /// with retries, ACK the reply, then branch on the code.
        /// </summary>
        private bool inviaLeggiXMLCorrispettiviUDP(string command, out bool buffercompleto)
        {
            // One budget for the whole exchange, measured from timedSend, so retries and the
            // status query share these 45000 ms instead of each getting its own.
            int TOUTACK_MILLISECONDS = 45000;
            // Single-byte ACK (0x06) sent back once a complete reply has been accepted, before its
            // result code is examined.
            byte[] ACK = new byte[] { 06 };
            bool letturaincorso = false;
            buffercompleto = false;


            string comando = command;

            try
            {
                // Connect fixes the default remote endpoint, so the later Send calls need no
                // address; if it throws, RispostaSingleCMD is cleared and the method returns false
                // before anything is sent.
                RXUdpClient.Connect(TCPAddress, TCPPort);
            }
            catch (Exception)
            {
                RispostaSingleCMD = "";
                return false;
            }

            // Every command must end with "/"; for example "X" becomes "X/", while "X/" is left
            // unchanged.
            if (!(comando.Substring(comando.Length - 1, 1).Equals("/")))
            {
                comando = comando + "/";
            }

            //completamento del comando seriale
            CompletaSF20(comando);
            // CompletaSF20 leaves the completed frame in the ComandoSF20 field rather than
            // returning it, so this read must come after that call.
            comando = ComandoSF20;

            byte[] sendbytes = System.Text.Encoding.Default.GetBytes(comando);

            // The ENQ handshake must succeed before the command goes out; on failure only a
            // console message is written and the method returns false, leaving RispostaSingleCMD
            // untouched.
            if (!this.sendENQUDP())
            {
                Console.WriteLine("Timeout ENQ");
                return false;
            }

            // Taken once, outside the retry loop, which is why all attempts and the final status
            // query share one deadline.
            DateTime timedSend = System.DateTime.Now;
            // The bound is inclusive, so a MaxRetryCMD of 3 allows four sends: attempts 0, 1, 2
            // and 3.
            for (int a = 0; a <= MaxRetryCMD; a++) //loop di invio comando
            {

                //reset buffer di ricezione
                RXbufferUDP = "";

                // The same encoded bytes are resent unchanged on each attempt; the receive buffer
                // was just emptied so no leftover text from a NAKed attempt mixes into the new
                // reply.
                RXUdpClient.Send(sendbytes, sendbytes.Length);

                letturaincorso = true;

                // This loop spins until an ETX-terminated frame or a leading NAK arrives, or until
                // the shared 45-second budget runs out.
                while (letturaincorso) //ciclo di RX della risposta
                {
                    // Polling Available instead of blocking in Receive keeps the timeout check
                    // reachable; when no data is waiting, the loop checks the deadline at once,
                    // with no sleep between checks.
                    if (RXUdpClient.Available > 0)
                    {
                        // Receive also overwrites RemoteIpEndPoint with the sender of this
                        // datagram.
                        var receivedData = RXUdpClient.Receive(ref RemoteIpEndPoint);
                        // Datagrams are appended rather than replacing the buffer, because one
                        // reply can arrive split across several datagrams and is only complete
                        // when an ETX (0x03) ends it.
                        RXbufferUDP = RXbufferUDP + System.Text.Encoding.Default.GetString(receivedData);

                        //se l'ultimo char è ETX, la stringa è terminata: esco
                        if ((RXbufferUDP.Substring(RXbufferUDP.Length - 1, 1)).Equals(Strings.Chr(3).ToString()))
                        {

                            // A reply whose first character is ACK (0x06) has that character
                            // removed before the frame is trimmed, so the ACK never reaches
                            // RispostaComandoUDP.
                            if (RXbufferUDP.Substring(0, 1).Equals(Strings.Chr(6).ToString()))
                            {
                                RispostaUDP = "ACK";
                                letturaincorso = false;
                                RXbufferUDP = RXbufferUDP.Substring(1, RXbufferUDP.Length - 1);
                            }
                            // Trimming drops the first remaining character and the last three; for
                            // example a 10-character buffer becomes 9 characters after
                            // Substring(1, 9), then 6 after removing the last three, keeping
                            // positions 1 to 6 of the original.
                            RispostaComandoUDP = RXbufferUDP;
                            RispostaComandoUDP = RispostaComandoUDP.Substring(1, RispostaComandoUDP.Length - 1);
                            RispostaComandoUDP = RispostaComandoUDP.Substring(0, RispostaComandoUDP.Length - 3);

                            // Clearing RispostaUDP here means the check after the loop falls to
                            // the else branch and breaks out of the retry loop with
                            // RispostaComandoUDP holding the reply.
                            RXbufferUDP = "";
                            RispostaUDP = "";
                            letturaincorso = false;
                            WaitRispostaComandoUDP = false;
                        }
                        else if ((RXbufferUDP.Substring(0, 1).Equals(Strings.Chr(6).ToString())))//se il primo carattere è ACK 
                        {
                            // A bare ACK without ETX keeps the loop reading: a lone ACK empties
                            // the buffer, while any text after it is kept so the next datagram
                            // continues the same reply.
                            RispostaUDP = "ACK";
                            if (RXbufferUDP.Length == 1)
                                RXbufferUDP = "";
                            else
                                RXbufferUDP = RXbufferUDP.Substring(1, RXbufferUDP.Length - 1);
                        }
                        else if ((RXbufferUDP.Substring(0, 1).Equals(Strings.Chr(21).ToString())))
                        {
                            // A leading NAK (0x15) stops reading and empties the buffer, so the
                            // retry logic after the loop resends the command.
                            RispostaUDP = "NAK";
                            letturaincorso = false;
                            WaitRispostaComandoUDP = false;
                            RXbufferUDP = "";
                        }
                    }
                    else if (this.isTimeout(timedSend, TOUTACK_MILLISECONDS))
                    {
                        // A deadline hit while waiting returns false immediately, without sending
                        // ACK and without trying further attempts.
                        return false;
                    }
                }
                // NAK, or an ERR left in RispostaUDP, means retry; any other value means a
                // complete frame was taken and the loop ends.
                if (RispostaUDP.Equals("NAK") || RispostaUDP.Equals("ERR"))
                {
                    RispostaUDP = "";
                    // On the final attempt the method gives up and clears RispostaSingleCMD, so
                    // after the loop RispostaComandoUDP always holds a reply that ended with ETX.
                    if (a == MaxRetryCMD)
                    {
                        RispostaSingleCMD = "";
                        return false;
                    }
                    else
                    {
                        // Between attempts the shared budget is checked again, so a retry is only
                        // sent while time remains.
                        if (this.isTimeout(timedSend, TOUTACK_MILLISECONDS))
                        {
                            return false;
                        }
                    }
                }
                else
                {
                    break;
                }

            }


            // The printer is acknowledged as soon as a framed reply is accepted, whatever result
            // code it carries.
            RXUdpClient.Send(ACK, 1);

            // The first two characters of the trimmed reply are the result code, so the reply must
            // be at least two characters long here.
            switch (RispostaComandoUDP.Substring(0, 2))
            {
                case "00":
                    // Only code "00" continues on to catturaXML, which reads the XML data and
                    // provides both the return value and buffercompleto.
                    return catturaXML(out buffercompleto);

                default:
                    // For any other code the status is queried with the same start time and
                    // budget; whatever it reports, this path ends by returning false.
                    if (this.askStatusUDP(timedSend, TOUTACK_MILLISECONDS))
                    {
                        if (this.isTimeout(timedSend, TOUTACK_MILLISECONDS))
                        {
                            return false;
                        }
                    }

                    break;
            }

            return false;
        }

        //FUNZIONI ESEGUITE DA METODI PUBBLICI
        private bool salvaDocumentiInZ(int numeroZ, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/3/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////0/"))
            {
                // Reached when the @ request could not be exchanged at all; the log repeats the
                // exact request together with the raw RispostaSingleCMD.
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/3/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////0/, Risposta: " +
                RispostaSingleCMD, 0, 0);
                return false;
            }

            // The exchange can succeed while the printer still rejects the request, so any
            // ErrorNumber other than "0" also aborts before any data is read.
            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/3/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////0/, Risposta: " +
                RispostaSingleCMD, 0, 0);
                return false;
            }

            // The empty list is replaced by saveReplyBuffer through its out parameter; it is
            // initialised only because C# requires a definite value.
            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                // saveReplyBuffer can return true having collected nothing, when the printer
                // signals the end at once; no file is written in that case.
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio di tutti i Documenti dell'azzeramento numero " + numeroZ.ToString() + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio di tutti i Documenti dell'azzeramento " + numeroZ.ToString() + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Same flow as salvaDocumentiInZ, but selects by date range: the request has 0 in the
        /// second field and dataInizio and dataFine in the two date fields, inserted as given with
        /// no format check here.
        /// </summary>
        private bool salvaDocumentiTraDate(string dataInizio, string dataFine, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/3/0////" + dataInizio + "/" + dataFine + "/0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/3/0////" + dataInizio + "/" + dataFine + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/3/0////" + dataInizio + "/" + dataFine + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio di tutti i Documenti dalla data " + dataInizio + " alla data " + dataFine + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio di tutti i Documenti dalla data " + dataInizio + " alla data " + dataFine + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Same flow with request type 4 and the Z number as both range ends; for example numeroZ
        /// 12 gives "@/4/12/12/////0/".
        /// </summary>
        private bool salvaFattureInZ(int numeroZ, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio di tutte le Fatture dell'azzeramento numero " + numeroZ.ToString() + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio di tutte le Fatture dell'azzeramento " + numeroZ.ToString() + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Type 5 request over a date range, with the Z field set to 0 and the document fields left
        /// empty.
        /// </summary>
        private bool salvaFattureTraDate(string dataInizio, string dataFine, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/5/0////" + dataInizio + "/" + dataFine + "/0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/5/0////" + dataInizio + "/" + dataFine + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/5/0////" + dataInizio + "/" + dataFine + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio di tutte le Fatture dalla data " + dataInizio + " alla data " + dataFine + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio di tutte le Fatture dalla data " + dataInizio + " alla data " + dataFine + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Selects one document inside one Z: both the Z range and the document range are set to
        /// single values, so salvaResoInZ(5, 12, path) sends "@/6/12/12/5/5///0/".
        /// </summary>
        private bool salvaResoInZ(int numeroDocumento, int numeroZ, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/6/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/6/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/6/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio Nota di credito " + numeroDocumento.ToString() + " dell'azzeramento numero " + numeroZ.ToString() + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio Nota di credito " + numeroDocumento.ToString() + " dell'azzeramento " + numeroZ.ToString() + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Type 7 request for a single document on a single date: the document number fills both
        /// document fields and dataInizio fills both date fields.
        /// </summary>
        private bool salvaResoInData(int numeroDocumento, string dataInizio, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/7/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/7/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/7/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio Nota di Credito " + numeroDocumento.ToString() + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio Nota di Credito " + numeroDocumento.ToString() + " del " + dataInizio + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Same request layout as salvaResoInZ but with type 4 instead of 6; for example document 5
        /// in Z 12 gives "@/4/12/12/5/5///0/".
        /// </summary>
        private bool salvaFatturaInZ(int numeroDocumento, int numeroZ, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio Fattura " + numeroDocumento.ToString() + " dell'azzeramento numero " + numeroZ.ToString() + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio Fattura " + numeroDocumento.ToString() + " dell'azzeramento " + numeroZ.ToString() + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Type 5 request for one document on one date, built like salvaResoInData;
        /// salvaFattureTraDate uses type 5 as well, but with the document fields empty.
        /// </summary>
        private bool salvaFatturaInData(int numeroDocumento, string dataInizio, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/5/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/5/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/5/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio Fattura " + numeroDocumento.ToString() + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio Fattura " + numeroDocumento.ToString() + " del " + dataInizio + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Type 2 request for one document within one Z, with the same field layout as the other
        /// per-document Z requests.
        /// </summary>
        private bool salvaScontrinoInZ(int numeroDocumento, int numeroZ, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/2/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/2/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/2/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio Scontrino " + numeroDocumento.ToString() + " dell'azzeramento numero " + numeroZ.ToString() + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio Scontrino " + numeroDocumento.ToString() + " dell'azzeramento " + numeroZ.ToString() + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Type 3 request for one document on one date, with the Z field set to 0 and both document
        /// and date fields repeated.
        /// </summary>
        private bool salvaScontrinoInData(int numeroDocumento, string dataInizio, string PathNome)
        {
            //Primo comando @
            if (!InviaSinglecommand("@/3/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/3/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/3/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio Scontrino " + numeroDocumento.ToString() + " ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio Scontrino " + numeroDocumento.ToString() + " del " + dataInizio + "!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// numeroDocumento is used as a count: the method saves the last numeroDocumento documents,
        /// ending at the latest number reported by the X/ reply.
        /// </summary>
        private bool salvaUltimiXScontrini(int numeroDocumento, string PathNome)
        {
            //Primo comando X
            if (!InviaSinglecommand("X/") || !(Pstatus.reply.ErrorNumber == "0"))
            {
                // Both a failed exchange and a non-zero ErrorNumber on X/ end here, before any @
                // request is sent.
                this.ScriviLog(1, "    Errore in acquisizione ultimo Numero Scontrino fiscale - Comando: X/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }
            // The first nine characters of the reply are skipped and the rest is split on "/";
            // field 1 of the result is read as the latest document number.
            string[] R_X = RispostaSingleCMD.Substring(9).Split('/');
            int k = 0;
            // The number must parse as an integer because it is used in arithmetic below; text
            // that does not parse is logged and the method returns false.
            if (!int.TryParse(R_X[1], out k))
            {
                this.ScriviLog(1, "    Impossibile eseguire il parsing di: " + R_X[1], 0, 0);
                return false;
            }
            int valore_1;
            // Computes the first document of the range so that it holds numeroDocumento entries;
            // for example k 100 and numeroDocumento 5 give 96, i.e. documents 96 to 100.
            if (k >= numeroDocumento)
            {
                valore_1 = k - numeroDocumento + 1;
            }
            else
            {
                // When fewer documents exist than requested, the range starts at 1; for example k
                // 3 and numeroDocumento 5 give documents 1 to 3.
                valore_1 = 1;
            }

            // The range is sent as "@/1/1//start/end///0/"; for example start 96 and end 100 give
            // "@/1/1//96/100///0/".
            if (!InviaSinglecommand("@/1/1//" + valore_1.ToString() + "/" + k.ToString() + "///0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/1/1//" + valore_1.ToString() + "/" + k.ToString() + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/1/1//" + valore_1.ToString() + "/" + k.ToString() + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio ultimo Scontrino ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio ultimo Scontrino!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        private bool salvaUltimaFattura(string PathNome)
        {
            //Primo comando X
            if (!InviaSinglecommand("X/") || !(Pstatus.reply.ErrorNumber == "0"))
            {
                this.ScriviLog(1, "    Errore in acquisizione ultimo Numero Fattura - Comando: X/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            // Same nine-character skip and "/" split as the other X/ readers; this method takes
            // field 3 and uses it as both ends of the range, inserted without parsing.
            string[] R_X = RispostaSingleCMD.Substring(9).Split('/');

            // Type 1 request with 2 in the second field, selecting a single document whose number
            // comes from field 3 of the X/ reply.
            if (!InviaSinglecommand("@/1/2//" + R_X[3] + "/" + R_X[3] + "///0/")) //ultima fattura
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/1/2//" + R_X[3] + "/" + R_X[3] + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/1/2//" + R_X[3] + "/" + R_X[3] + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio ultima Fattura ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio ultimo Scontrino!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        private bool salvaUltimoScontrino(string PathNome)
        {
            //Primo comando X
            if (!InviaSinglecommand("X/") || !Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in acquisizione ultimo Numero Scontrino fiscale - Comando: X/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            // Field 1 of the X/ reply is copied into the request as text, unlike
            // salvaUltimiXScontrini, which parses the same field as an integer first.
            string[] R_X = RispostaSingleCMD.Substring(9).Split('/');

            // Both range ends are the same number, so exactly one document is requested with
            // "@/1/1//n/n///0/".
            if (!InviaSinglecommand("@/1/1//" + R_X[1] + "/" + R_X[1] + "///0/"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/1/1//" + R_X[1] + "/" + R_X[1] + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            if (!Pstatus.reply.ErrorNumber.Equals("0"))
            {
                this.ScriviLog(1, "    Errore in invio comando @ - Comando: @/1/1//" + R_X[1] + "/" + R_X[1] + "///0/, Risposta: " + RispostaSingleCMD, 0, 0);
                return false;
            }

            List<string> rxBuffer = new List<string>();
            if (this.saveReplyBuffer(out rxBuffer))
            {
                if (!rxBuffer.Any())
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio NON ESEGUITO per nessun dato letto dal DFGE!", 0, 2);
                    return false;
                }

                if (this.WriteFile(rxBuffer.ToArray(), PathNome))
                {
                    this.ScriviLog(1, "SaveDoc - Salvataggio ultimo Scontrino ESEGUITO CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    this.ScriviLog(1, "SaveDoc - ERRORE nel Salvataggio ultimo Scontrino!", 0, 2);
                    return false;
                }
            }
            else
            {
                this.ScriviLog(1, "Funzione SaveDoc NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        //FUNZIONI GENERALI
        private bool saveReplyBuffer(out List<string> rxBuffer)
        {
            // This flag is never set to false, so the loop ends only through one of the return
            // statements inside it.
            bool saveReplyBuffer_RESULT = true;

            rxBuffer = new List<string>();

            while (saveReplyBuffer_RESULT)
            {

                if (!InviaSinglecommand("*/") || !Pstatus.reply.ErrorNumber.Equals("0"))
                {
                    // Reply codes 51, 52 and 53 are treated as the normal end of the sequence,
                    // returning true with whatever has been collected, possibly nothing; any other
                    // failure returns false.
                    if ((Pstatus.LastReply.Substring(0, 2) == "51") || (Pstatus.LastReply.Substring(0, 2) == "52") || (Pstatus.LastReply.Substring(0, 2) == "53"))
                    {
                        return true;
                    }
                    else
                    {
                        this.ScriviLog(1, "    Errore in invio comando */ per lettura dati dal DFGE, Risposta: " + RispostaSingleCMD, 0, 0);
                        return false;
                    }
                }

                // Skips the same nine-character prefix as the X/ parsing and keeps only the text
                // before the first "/"; for example a remainder "abc/def" adds "abc" to the list.
                string R_Scontrini = RispostaSingleCMD.Substring(9);
                rxBuffer.Add(R_Scontrini.Substring(0, R_Scontrini.IndexOf('/')));
            }
            return true;
        }
        #endregion

        #region "FUNZIONI DI SUPPORTO UTILIZZATE DA ALTRE"

        /// <summary>
        /// Returns true when the printer info was read and, for types S, C or F, formatted into
        /// _BufferInf as CR LF-terminated lines; the type is matched case-insensitively, and any
        /// exception yields false.
        /// </summary>
        private bool ProduceTXTBuffer(string tipo)
        {
            // Runs before the try block, so the earlier buffer contents are reset even when
            // reading the printer info fails or throws.
            this.ClearBufferInfo();
            try
            {
                // getInfoFromPrinter fills aStInfo, which every case below indexes by fixed
                // position; a false return leaves the buffer empty and the method returns false.
                if (this.getInfoFromPrinter(tipo))
                {
                    // A type other than S, C or F matches no case, so the method returns true
                    // without adding any lines.
                    switch (tipo.ToUpper())
                    {
                        case "S":
                            // Type S gives three lines: the value labelled MATRICOLA from
                            // aStInfo[1] and the values at positions 14 and 16.
                            _BufferInfoLines = new string[3];
                            _BufferInfoLines[0] = "MATRICOLA = " + aStInfo[1];
                            _BufferInfoLines[1] = "PROSSIMO AZZERAMENTO = " + aStInfo[14];
                            _BufferInfoLines[2] = "ULTIMO SCONTRINO FISCALE = " + aStInfo[16];

                            // This local refers to the same array as _BufferInfoLines, not a copy,
                            // so the lines stored there and the appended text stay identical.
                            string[] infoLine_S = _BufferInfoLines;

                            for (int counter = 0; counter < infoLine_S.Length; counter++)
                            {
                                string line = infoLine_S[counter];
                                // Each line is followed by CR LF (characters 13 and 10), so the
                                // final line ends with a line break too.
                                this._BufferInf = this._BufferInf + line + Strings.Chr(13) + Strings.Chr(10);
                            }

                            break;
                        case "C":
                            // Type C gives six lines, adding state, pending XML files and storage
                            // use (aStInfo[4], [6], [11]) to the values shown for S.
                            _BufferInfoLines = new string[6];
                            _BufferInfoLines[0] = "MATRICOLA = " + aStInfo[1];
                            _BufferInfoLines[1] = "STATO = " + aStInfo[4];
                            _BufferInfoLines[2] = "FILE XML PENDENTI = " + aStInfo[6];
                            _BufferInfoLines[3] = "OCCUPAZIONE DFGE = " + aStInfo[11];
                            _BufferInfoLines[4] = "PROSSIMO AZZERAMENTO = " + aStInfo[14];
                            _BufferInfoLines[5] = "ULTIMO SCONTRINO FISCALE = " + aStInfo[16];

                            string[] infoLine_C = _BufferInfoLines;

                            for (int counter = 0; counter < infoLine_C.Length; counter++)
                            {
                                string line = infoLine_C[counter];
                                this._BufferInf = this._BufferInf + line + Strings.Chr(13) + Strings.Chr(10);
                            }
                            break;
                        case "F":
                            // add shifts every line after the third by one slot when the
                            // activation date line is present.
                            int add = 0;
                            // An empty aStInfo[2] leaves out the activation date line, so the
                            // array has 17 slots instead of 18.
                            if (aStInfo[2].Length > 0)
                            {
                                _BufferInfoLines = new string[18];
                                // Slot 3 is filled first; slot 3 + add, with add equal to 1, then
                                // points to slot 4, so this line is not overwritten.
                                _BufferInfoLines[3] = "DATA ATTIVAZIONE = " + aStInfo[2];
                                add = 1;
                            }
                            else
                            {
                                _BufferInfoLines = new string[17];
                            }

                            _BufferInfoLines[0] = "VERSIONE DLL SF20_NET = " + aStInfo[17];
                            _BufferInfoLines[1] = "MODELLO = " + aStInfo[0];
                            _BufferInfoLines[2] = "MATRICOLA = " + aStInfo[1];
                            // With add 0 the firmware line sits at slot 3 and the last line at
                            // slot 16; with add 1 they move to slots 4 and 17, filling every slot
                            // of the array in both cases.
                            _BufferInfoLines[3 + add] = "VERSIONE FIRMWARE = " + aStInfo[3];
                            _BufferInfoLines[4 + add] = "STATO = " + aStInfo[4];
                            _BufferInfoLines[5 + add] = "FILE XML TRASMESSI = " + aStInfo[5];
                            _BufferInfoLines[6 + add] = "FILE XML PENDENTI = " + aStInfo[6];
                            _BufferInfoLines[7 + add] = "FILE XML ESPORTATI = " + aStInfo[7];
                            _BufferInfoLines[8 + add] = "NUMERO DFGE = " + aStInfo[8];
                            _BufferInfoLines[9 + add] = "DATA FINE DFGE = " + aStInfo[9];
                            _BufferInfoLines[10 + add] = "GIORNI RIMANENTI DFGE = " + aStInfo[10];
                            _BufferInfoLines[11 + add] = "OCCUPAZIONE DFGE = " + aStInfo[11];
                            _BufferInfoLines[12 + add] = "STATO MEMORIA FISCALE = " + aStInfo[12];
                            _BufferInfoLines[13 + add] = "TOTALE AZZERAMENTI = " + aStInfo[13];
                            _BufferInfoLines[14 + add] = "PROSSIMO AZZERAMENTO = " + aStInfo[14];
                            _BufferInfoLines[15 + add] = "AZZERAMENTI RIMANENTI = " + aStInfo[15];
                            _BufferInfoLines[16 + add] = "ULTIMO SCONTRINO FISCALE = " + aStInfo[16];

                            string[] infoLine_F = _BufferInfoLines;

                            // The full array is appended in slot order, so when present the
                            // activation date appears between the serial line and the firmware
                            // line.
                            foreach (string line in infoLine_F)
                            {
                                this._BufferInf = this._BufferInf + line + Strings.Chr(13) + Strings.Chr(10);
                            }

                            break;
                    }

                    return true;
                }
                // Reached when getInfoFromPrinter returns false; _BufferInf then holds only what
                // ClearBufferInfo left in it.
                return false;
            }
            catch (Exception)
            {
                return false;
            }
        }
        #endregion

    }

}
