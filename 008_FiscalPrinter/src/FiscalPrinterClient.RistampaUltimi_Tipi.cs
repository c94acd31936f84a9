/*
 * Reprints fiscal receipts and invoices on the printer, and declares the enums and structs that
 * describe its port, line speed, debug mode and status. Each reprint method sends one or two text
 * commands through InviaSinglecommand. A step counts as done only when that call returns true and
 * Pstatus.reply.ErrorNumber equals "0". The methods that reprint the latest documents first send
 * "X/", drop the first nine characters of the trimmed reply and split the rest on '/' to get the
 * document numbers for the "@" reprint command. Every path writes a log line and returns true or
 * false.
 */
using System;
using System.Timers;
using System.IO.Ports;
using Microsoft.VisualBasic;
using System.Runtime.CompilerServices;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {

        /// <summary>
        /// Expects dataInizio as six digits in ddMMyy form, as Reprint checks. The reformatted date
        /// is used only in the log, the command gets the raw digits.
        /// </summary>
        bool ristampaScontrinoInData(int numeroDocumento, string dataInizio)
        {
            string WorkingData;
            //conversione della data in input nel formato dd/mm/yy
            WorkingData = dataInizio.Substring(0, 2) + "/" + dataInizio.Substring(2, 2) + "/" + dataInizio.Substring(4, 2);
            // The same number is sent as both start and end of the range, and the same date twice,
            // so a single document of that day is requested. Because of &&, the error number is
            // only looked at when the send itself returned true.
            if (InviaSinglecommand("@/3/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/1/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa Scontrino numero " + numeroDocumento.ToString() + " del " + WorkingData + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                // The failure log repeats the exact command text next to RispostaSingleCMD, so the
                // printer's answer can be matched to the request that caused it.
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/3/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/1/, Risposta: " + RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        bool ristampaUltimiXScontrini(int numeroDocumento)
        {
            string[] TokenID;
            int Nd, Xd;
            if (InviaSinglecommand("X/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                // Field 1 of the split reply is read as the latest receipt number and becomes the
                // end of the reprint range.
                TokenID = RispostaSingleCMD.Trim().Substring(9).Split('/');
                // If field 1 is not an integer, no reprint command is sent and the raw field is
                // logged instead.
                if (int.TryParse(TokenID[1], out Xd))
                {
                    //gestione ristampa ultimi X scontrini
                    if (Xd <= numeroDocumento)
                    {
                        // When the requested count reaches or exceeds the latest number, the range
                        // starts at document 1, so every document from 1 to Xd is requested.
                        Nd = 1;
                    }
                    else
                    {
                        // Otherwise the range holds numeroDocumento documents ending at Xd.
                        // Example: with Xd 150 and numeroDocumento 5, Nd is 146 and documents 146
                        // to 150 are requested.
                        Nd = (Xd - numeroDocumento + 1);
                    }
                    // Nd and Xd fill the start and end slots of the same "@/1/1//" command that
                    // ristampaUltimoScontrino sends with one number twice.
                    if (InviaSinglecommand("@/1/1//" + Nd.ToString() + "/" + Xd.ToString() + "///1/") && Pstatus.reply.ErrorNumber.Equals("0"))
                    {
                        ScriviLog(1, "Funzione Reprint - Ristampa ultimo Scontrino ESEGUITA CON SUCCESSO!", 0, 2);
                        return true;
                    }
                    else
                    {
                        ScriviLog(1, "    Errore in invio comando @ - Comando: @/1/1//" + Nd.ToString() + "/" + Xd.ToString() + "///1/, Risposta: " + RispostaSingleCMD, 0, 0);
                        ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                        return false;
                    }
                }
                else
                {
                    ScriviLog(1, "    Impossibile eseguire il parsing di: " + TokenID[1], 0, 0);
                    ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                    return false;
                }

            }
            else
            {
                ScriviLog(1, "    Errore in acquisizione ultimo Numero Scontrino fiscale - Comando: X/, Risposta: " + RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        bool ristampaUltimaFattura()
        {
            string[] TokenID;
            if (InviaSinglecommand("X/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                // Here field 3 of the split reply is used, not field 1, and it fills both ends of
                // the range so only that one invoice is requested.
                TokenID = RispostaSingleCMD.Trim().Substring(9).Split('/');
                // This command differs from the receipt reprint only in its third field, 2 instead
                // of 1.
                if (InviaSinglecommand("@/1/2//" + TokenID[3] + "/" + TokenID[3] + "///1/") && Pstatus.reply.ErrorNumber.Equals("0"))
                {
                    ScriviLog(1, "Funzione Reprint - Ristampa ultima Fattura ESEGUITA CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    ScriviLog(1, "    Errore in invio comando @ - Comando: @/1/2//" + TokenID[3] + "/" + TokenID[3] + "///1/, Risposta: " + RispostaSingleCMD, 0, 0);
                    ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                    return false;
                }

            }
            else
            {
                ScriviLog(1, "    Errore in acquisizione ultimo Numero Fattura - Comando: X/, Risposta: " + RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        bool ristampaUltimoScontrino()
        {
            string[] TokenID;
            if (InviaSinglecommand("X/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                // Same parsing as in ristampaUltimiXScontrini, but field 1 is passed as text
                // without an integer check.
                TokenID = RispostaSingleCMD.Trim().Substring(9).Split('/');
                // Start and end are the same number, so this is the single-document case of the
                // range command.
                if (InviaSinglecommand("@/1/1//" + TokenID[1] + "/" + TokenID[1] + "///1/") && Pstatus.reply.ErrorNumber.Equals("0"))
                {
                    ScriviLog(1, "Funzione Reprint - Ristampa ultimo Scontrino ESEGUITA CON SUCCESSO!", 0, 2);
                    return true;
                }
                else
                {
                    ScriviLog(1, "    Errore in invio comando @ - Comando: @/1/1//" + TokenID[1] + "/" + TokenID[1] + "///1/, Risposta: " + RispostaSingleCMD, 0, 0);
                    ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                    return false;
                }
            }
            else
            {
                ScriviLog(1, "    Errore in acquisizione ultimo Numero Scontrino fiscale - Comando: X/, Risposta: " + RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        public enum CancelOnPaperEndType : int
        {
            CancelOnPaperEnd_Off = 0,
            CancelOnPaperEnd_On = 1
        }

        public enum DebugTypeEnum : int
        {
            DebugVerbose = 0,
            DebugCompact = 1
        }

        /// <summary>
        /// StatusCode keeps the device code as text beside the boolean flags. PSAttributeEnum
        /// values 20 to 29 name these same fields.
        /// </summary>
        public struct DeviceStatusType
        {
            public string StatusCode;
            public bool Fconn;
            public bool Pconn;
            public bool TMout;
            public bool PPEnd;
            public bool Fatal;
            public bool Busy;
            public bool FFull;
            public bool BatWarn;
            public bool Cutter;
        }

        /// <summary>
        /// Inside FiscalPrinterClient the name EventHandler refers to this nested delegate, not to
        /// System.EventHandler.
        /// </summary>
        public delegate void EventHandler(object sender, System.EventArgs e);

        /// <summary>
        /// PSAttributeEnum values 30 to 39 name these fields, including FFull, which
        /// DeviceStatusType also has under its own prefix.
        /// </summary>
        public struct FiscalStatusType
        {
            public string FiscalCode;
            public bool Euro;
            public bool DayOpen;
            public bool TROpen;
            public bool PayM;
            public bool CIN;
            public bool COut;
            public bool FFull;
            public bool EJopen;
            public bool DRopen;
        }

        public enum PortTypeEnum : int
        {
            VoidPort = 0,
            SerialPort = 1,
            UDP = 2,
            TCP = 3,
            TCPIP = 4
        }

        /// <summary>
        /// The values are grouped by tens to match PrinterStatus. 1 to 4 are its top-level strings,
        /// 10 to 12 its reply, 20 to 29 its Device part and 30 to 39 its Fiscal part.
        /// </summary>
        public enum PSAttributeEnum : int
        {
            Ps_Ack = 1,
            PS_CmdSent = 2,
            PS_LastReply = 3,
            PS_FullReply = 4,
            PS_Reply_ErrorDescription = 10,
            PS_Reply_ErrorNumber = 11,
            PS_Reply_ErrorPostAction = 12,
            PS_Device_Cutter = 20,
            PS_Device_Busy = 21,
            PS_Device_Fatal = 22,
            PS_Device_Fconn = 23,
            PS_Device_Pconn = 24,
            PS_Device_PPEnd = 25,
            PS_Device_StatusCode = 26,
            PS_Device_TMout = 27,
            PS_Device_BatWarn = 28,
            PS_Device_FFull = 29,
            PS_Fiscal_EJopen = 30,
            PS_Fiscal_CIN = 31,
            PS_Fiscal_COut = 32,
            PS_Fiscal_DayOpen = 33,
            PS_Fiscal_Euro = 34,
            PS_Fiscal_FFull = 35,
            PS_Fiscal_FiscalCode = 36,
            PS_Fiscal_PayM = 37,
            PS_Fiscal_TROpen = 38,
            PS_Fiscal_DRopen = 39
        }

        /// <summary>
        /// The reprint methods read only reply.ErrorNumber from the Pstatus value of this type.
        /// </summary>
        public struct PrinterStatus
        {
            public string LastReply;
            public string FullString;
            public string CmdSent;
            public string ACK;
            public ReplyStatusType reply;
            public DeviceStatusType Device;
            public FiscalStatusType Fiscal;
        }

        /// <summary>
        /// Each member's value equals its bit rate, so casting gives the speed in bits per second.
        /// Undefined is 0.
        /// </summary>
        public enum COMSpeedEnum : long
        {
            Undefined = 0,
            bps9600 = 9600,
            bps19200 = 19200,
            bps38400 = 38400,
            bps57600 = 57600,
            bps115200 = 115200
        }

        public enum RawDebugActiveType : int
        {
            RawDebug_Off = 0,
            RawDebugVerbose = 1,
            RawDebugCompact = 2
        }

        /// <summary>
        /// ErrorNumber is a string and the reprint methods compare it with "0" as text, so only
        /// that exact string counts as success.
        /// </summary>
        public struct ReplyStatusType
        {
            public string ErrorNumber;
            public string ErrorDescription;
            public string ErrorPostAction;
        }

        /// <summary>
        /// What InviaRichiesta* read: 1 the printer's identity, firmware and VAT rates; 2 also the
        /// VAT code of the 20 departments.
        /// </summary>
        private static class RequestTipo
        {
            public const int Info_Stampante = 1;
            public const int Info_IvaReparti = 2;
        }

        public enum TimeoutActionType : int
        {
            RepeatCommand = 0,
            GoNextCommand = 1
        }
    }
}
