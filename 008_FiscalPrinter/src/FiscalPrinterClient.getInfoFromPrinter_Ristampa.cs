/*
 * Reads a fiscal printer's identity and fiscal state through a chain of short text commands,
 * stores each answer in a fixed slot of the shared aStInfo array (18 entries), and renders chosen
 * slots as XML lines in _BufferInfoLines and as one CRLF-joined string in _BufferInf.
 * ProduceXMLBuffer clears both buffers, then calls getInfoFromPrinter. The tipo letter decides how
 * many commands are sent and which XML layout is built. Every command goes through
 * InviaSinglecommand, and each reply is read from RispostaSingleCMD with its first nine characters
 * dropped and the rest split on '/'. WriteFile checks a path and writes lines to disk, and the
 * ristampa helpers send "@" reprint commands and log the result.
 */
using System;
using System.CodeDom.Compiler;
using System.IO;
using System.Net.NetworkInformation;
using System.Globalization;
using FiscalPrinter;
using System.Net.Sockets;
using Microsoft.VisualBasic;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        /// <summary>
        /// Returns true only when getInfoFromPrinter succeeds. In that case _BufferInf ends with
        /// the selected XML layout, each line followed by CR LF. "S" gives a short layout, "C" a
        /// medium one and "F" the full one. Any other tipo still runs the S-level reads and returns
        /// true, but leaves _BufferInf empty and _BufferInfoLines null.
        /// </summary>
        private bool ProduceXMLBuffer(string tipo)
        {
            // The buffers must be reset first, because each case appends to _BufferInf with +=.
            // Without the reset, text from an earlier call would stay in front of the new XML.
            ClearBufferInfo();

            bool lRetval;
            try
            {


                // tipo is passed through so that getInfoFromPrinter sends only the commands this
                // layout needs. For "S" it fills slots 0, 1 and 12 to 16 only, which covers every
                // slot the "S" case reads.
                if (getInfoFromPrinter(tipo))
                {
                    switch (tipo.ToUpper())
                    {
                        case "S":
                            // Six lines: the XML declaration, the root open tag, serial number
                            // (slot 1), next Z number (slot 14), last receipt number (slot 16) and
                            // the root close tag.
                            _BufferInfoLines = new string[6];

                            _BufferInfoLines[0] = "<?xml version =" + Strings.Chr(34) + "1.0" + Strings.Chr(34) + " encoding=" + Strings.Chr(34) + "utf-8" + Strings.Chr(34) + "?>";
                            _BufferInfoLines[1] = "<InfoStampante>";
                            _BufferInfoLines[2] = "  <Matricola>" + aStInfo[1] + "</Matricola>";
                            _BufferInfoLines[3] = "  <ProssimoAzzeramento>" + this.aStInfo[14] + "</ProssimoAzzeramento>";
                            _BufferInfoLines[4] = "  <UltimoScontrinoFiscale>" + this.aStInfo[16] + "</UltimoScontrinoFiscale>";
                            _BufferInfoLines[5] = "</InfoStampante>";
                            // Strings.Chr(13) + Strings.Chr(10) is CR LF, so _BufferInf holds the
                            // same lines as _BufferInfoLines, each ending in CR LF.
                            foreach (string line in _BufferInfoLines)
                                _BufferInf += line + Strings.Chr(13) + Strings.Chr(10);
                            break;
                        case "C":
                            // Adds state (slot 4), pending XML files (slot 6) and DFGE occupation
                            // (slot 11). getInfoFromPrinter fills these slots only for "C" and
                            // "F".
                            _BufferInfoLines = new string[9];

                            _BufferInfoLines[0] = "<?xml version =" + Strings.Chr(34) + "1.0" + Strings.Chr(34) + " encoding=" + Strings.Chr(34) + "utf-8" + Strings.Chr(34) + "?>";
                            _BufferInfoLines[1] = "<InfoStampante>";
                            _BufferInfoLines[2] = "  <Matricola>" + aStInfo[1] + "</Matricola>";
                            _BufferInfoLines[3] = "  <Stato>" + aStInfo[4] + "</Stato>";
                            _BufferInfoLines[4] = "  <FileXMLpendenti>" + aStInfo[6] + "</FileXMLpendenti>";
                            _BufferInfoLines[5] = "  <OccupazioneDFGE>" + aStInfo[11] + "</OccupazioneDFGE>";
                            _BufferInfoLines[6] = "  <ProssimoAzzeramento>" + aStInfo[14] + "</ProssimoAzzeramento>";
                            _BufferInfoLines[7] = "  <UltimoScontrinoFiscale>" + aStInfo[16] + "</UltimoScontrinoFiscale>";
                            _BufferInfoLines[8] = "</InfoStampante>";
                            foreach (string line in _BufferInfoLines)
                                _BufferInf += line + Strings.Chr(13) + Strings.Chr(10);
                            break;
                        case "F":
                            // offset is 1 when an activation date exists and 0 when it does not,
                            // and it shifts every line from index 6 on. Example: with a date, the
                            // date goes to index 6, VersioneFirmware to 7 and the closing tag to
                            // 28 of 29 lines; without a date, VersioneFirmware is at 6 and the
                            // closing tag at 27 of 28.
                            int offset;
                            //controlliamo se c'è una data -> fiscal dormant
                            //grande
                            if (aStInfo[2].Length > 0)
                            {
                                // aStInfo[2] is non-null here, because getInfoFromPrinter sets it
                                // to "" for "F" before it might fill in a date. So the Length test
                                // above depends on that reset.
                                _BufferInfoLines = new string[29];
                                _BufferInfoLines[6] = "    <DataAttivazione>" + aStInfo[2] + "</DataAttivazione>";
                                offset = 1;
                            }
                            else
                            {
                                _BufferInfoLines = new string[28];
                                offset = 0;
                            }
                            _BufferInfoLines[0] = "<?xml version =" + Strings.Chr(34) + "1.0" + Strings.Chr(34) + " encoding=" + Strings.Chr(34) + "utf-8" + Strings.Chr(34) + "?>";
                            _BufferInfoLines[1] = "<InfoStampante>";
                            // Slot 17 holds the library version text, which getInfoFromPrinter
                            // sets only in its C/F branch.
                            _BufferInfoLines[2] = "  <VersioneDLL_SF20_NET>" + aStInfo[17] + "</VersioneDLL_SF20_NET>";
                            _BufferInfoLines[3] = "  <DatiStampante>";
                            _BufferInfoLines[4] = "    <Modello>" + aStInfo[0] + "</Modello>";
                            _BufferInfoLines[5] = "    <Matricola>" + aStInfo[1] + "</Matricola>";
                            _BufferInfoLines[6 + offset] = "    <VersioneFirmware>" + aStInfo[3] + "</VersioneFirmware>";
                            _BufferInfoLines[7 + offset] = "    <Stato>" + aStInfo[4] + "</Stato>";
                            _BufferInfoLines[8 + offset] = "  </DatiStampante>";
                            _BufferInfoLines[9 + offset] = "  <DatiTrasmissione>";
                            _BufferInfoLines[10 + offset] = "    <FileXMLinviati>" + aStInfo[5] + "</FileXMLinviati>";
                            _BufferInfoLines[11 + offset] = "    <FileXMLpendenti>" + aStInfo[6] + "</FileXMLpendenti>";
                            _BufferInfoLines[12 + offset] = "    <FileXMLesportati>" + aStInfo[7] + "</FileXMLesportati>";
                            _BufferInfoLines[13 + offset] = "  </DatiTrasmissione>";
                            _BufferInfoLines[14 + offset] = "  <DatiDFGE>";
                            _BufferInfoLines[15 + offset] = "    <Numero>" + aStInfo[8] + "</Numero>";
                            _BufferInfoLines[16 + offset] = "    <DataFine>" + aStInfo[9] + "</DataFine>";
                            _BufferInfoLines[17 + offset] = "    <GiorniRimanenti>" + aStInfo[10] + "</GiorniRimanenti>";
                            _BufferInfoLines[18 + offset] = "    <Occupazione>" + aStInfo[11] + "</Occupazione>";
                            _BufferInfoLines[19 + offset] = "  </DatiDFGE>";
                            _BufferInfoLines[20 + offset] = "  <DatiMF>";
                            _BufferInfoLines[21 + offset] = "    <StatoMF>" + aStInfo[12] + "</StatoMF>";
                            _BufferInfoLines[22 + offset] = "    <TotaleAzzeramenti>" + aStInfo[13] + "</TotaleAzzeramenti>";
                            _BufferInfoLines[23 + offset] = "    <ProssimoAzzeramento>" + aStInfo[14] + "</ProssimoAzzeramento>";
                            _BufferInfoLines[24 + offset] = "    <AzzeramentiRimanenti>" + aStInfo[15] + "</AzzeramentiRimanenti>";
                            _BufferInfoLines[25 + offset] = "    <UltimoScontrinoFiscale>" + aStInfo[16] + "</UltimoScontrinoFiscale>";
                            _BufferInfoLines[26 + offset] = "  </DatiMF>";
                            _BufferInfoLines[27 + offset] = "</InfoStampante>";

                            foreach (string line in _BufferInfoLines)
                                _BufferInf += line + Strings.Chr(13) + Strings.Chr(10);
                            break;
                        // An unknown tipo matches none of the cases, so no lines are built, yet
                        // the method still reports success below.
                        default:
                            break;

                    }
                    lRetval = true;
                }
                else
                    lRetval = false;

                return lRetval;
            }
            catch (Exception)
            {
                // Any exception thrown while reading or building lands here and becomes false.
                // This includes exceptions from getInfoFromPrinter itself, such as a reply with
                // too few '/' fields or a date that cannot be parsed.
                lRetval = false;
                return lRetval;
            }
        }

        /// <summary>
        /// Fills aStInfo slot by slot, command by command, and returns false at the first command
        /// that fails. In that case aStInfo keeps only what was read so far. The command order
        /// matters: later steps read slots set earlier, such as slot 0 for the model in IsNewFW and
        /// slot 13 for the Z count in the old-firmware scan.
        /// </summary>
        private bool getInfoFromPrinter(string tipo)
        {
            // A new array on every call, so no value from an earlier read can stay in a slot that
            // this call leaves unset.
            aStInfo = new string[18];
            string[] stCmdAnsw;
            //matricola

            if (InviaSinglecommand("a/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                // Reply fields after the nine-character skip: [0] raw serial, [2] model code, [4]
                // the "V2" flag. Fields [1] and [3] are not used.
                stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');

                string stNumSeriale = stCmdAnsw[0].Trim();
                string model = stCmdAnsw[2].Trim();
                string flagV2 = stCmdAnsw[4].Trim();

                // A non-empty Serial_Number overrides the printer's answer. Otherwise the raw
                // serial loses its first two characters and gets a prefix. Example: model "TN"
                // with flag "V2" and raw serial "99123456" gives "8AMTN123456".
                if (Serial_Number.Trim().Length > 0)
                    aStInfo[1] = this.Serial_Number;
                else if (model.Equals("VR"))
                    aStInfo[1] = "8AEVR" + stNumSeriale.Substring(2);
                else if (flagV2.Equals("V2"))
                    aStInfo[1] = "8AM" + model + stNumSeriale.Substring(2);
                else
                    aStInfo[1] = stNumSeriale;

                // A model code not listed here leaves aStInfo[0] null, and the name is later
                // passed to IsNewFW.
                switch (model)
                {
                    case "VR":
                        aStInfo[0] = "Aura RT";
                        break;
                    case "TN":
                        if (flagV2.Equals("V2"))
                            aStInfo[0] = "Hydra RT";
                        else
                            aStInfo[0] = "Hydra";
                        break;
                    case "PD":
                        if (flagV2.Equals("V2"))
                            aStInfo[0] = "Helios RT";
                        else
                            aStInfo[0] = "Helios";
                        break;
                    case "CA":
                        if (flagV2.Equals("V2"))
                            aStInfo[0] = "EdoPlus RT";
                        else
                            aStInfo[0] = "EdoPlus";
                        break;
                    case "AB":
                        if (flagV2.Equals("V2"))
                            aStInfo[0] = "SKY tp07FR RT";
                        else
                            aStInfo[0] = "SKY tp07FR";
                        break;
                    case "AA":
                        if (flagV2.Equals("V2"))
                            aStInfo[0] = "SKY tp07F RT";
                        else
                            aStInfo[0] = "SKY tp07F";
                        break;
                    case "NA":
                        if (flagV2.Equals("V2"))
                            aStInfo[0] = "AxonOne RT";
                        else
                            aStInfo[0] = "AxonOne";
                        break;
                }

            }
            else
            {
                // Errors are logged in two steps: first the command detail, then a line saying the
                // whole read did not run.
                ScriviLog(1, "    Errore in acquisizione Matricola - Comando: a/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                return false;
            }

            //leggo info fiscali
            //info fiscali - Aura 8AEVR - Hydra 8AMTN
            if (InviaSinglecommand("i/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                // Field [2] of the "i/" reply is the count of Z closures already done. The next
                // four slots come from it.
                stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');
                try
                {
                    // Example: a count of 150 gives "FISCALIZZATA", "150 DI 2200", next Z "151"
                    // and "2050" remaining. A count of 0 gives "NON FISCALIZZATA", "0 DI 2200",
                    // "1" and "2200".
                    int iZDone = int.Parse(stCmdAnsw[2]);
                    //MF non fiscalizzata
                    if (iZDone == 0)
                        aStInfo[12] = "NON FISCALIZZATA";
                    else
                        aStInfo[12] = "FISCALIZZATA";

                    aStInfo[13] = iZDone.ToString() + " DI 2200";
                    aStInfo[14] = (iZDone + 1).ToString();
                    aStInfo[15] = (2200 - iZDone).ToString();

                }
                catch (Exception e)
                {
                    //errore in parsing
                    aStInfo[12] = "Parsing error";
                    // A parse failure is logged but does not stop the read, so the method can
                    // still return true with these placeholder texts.
                    aStInfo[13] = "Parsing error";
                    aStInfo[14] = "Parsing error";
                    aStInfo[15] = "Parsing error";
                    ScriviLog(1, "    Errore nel parsing, exception: " + e.Message, 0, 0);
                }

            }
            else if (Pstatus.reply.ErrorNumber.Equals("30"))
            {
                // Error number 30 is checked even when the send itself returned false. The four
                // slots get a status text and empty strings, and the read goes on. An empty slot
                // 13 later makes the old-firmware Z scan fail its int.Parse.
                aStInfo[12] = "NON COLLEGATA";
                aStInfo[13] = "";
                aStInfo[14] = "";
                aStInfo[15] = "";
            }
            else
            {
                ScriviLog(1, "    Errore in acquisizione Dati Memoria Fiscale - Comando: i/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                return false;
            }

            //numero ultimo scontrino fiscale
            if (InviaSinglecommand("X/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');
                // Field [1] of the "X/" reply is the last receipt number. It is replaced by "0"
                // whenever Pstatus reports the fiscal day as not open.
                aStInfo[16] = stCmdAnsw[1];
                if (!this.Pstatus.Fiscal.DayOpen)
                    aStInfo[16] = "0";
            }
            else
            {
                ScriviLog(1, "    Errore in acquisizione ultimo Numero Scontrino fiscale - Comando: X/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                return false;
            }

            //TUTTO IL RESTO CHE SERVE PER CERTIFICAZIONE


            switch (tipo.ToUpper())
            {
                // "C" and "F" share this branch. "S" and any other letter skip it and return true
                // right after the three reads above.
                case "C":
                case "F":
                    //aggiorniamo lo stato se siamo con certificazione
                    aStInfo[4] = "IN SERVIZIO";
                    // The state starts as "IN SERVIZIO" and the activation date as empty. The
                    // ",/10/" reply can then overwrite them: state "2" or "3" replaces the text,
                    // "0" may set a date, and any other state leaves both as they are.
                    aStInfo[2] = "";
                    // A reply with only one field passes the check but changes neither slot.
                    if (InviaSinglecommand(",/10/") && Pstatus.reply.ErrorNumber.Equals("0"))
                    {
                        stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');
                        if (stCmdAnsw.Length > 1)
                        {
                            // For state "0", the 8-character value becomes dd/MM/yyyy. Example:
                            // "01022024" becomes "01/02/2024".
                            switch (stCmdAnsw[0])
                            {
                                //attivato
                                case "0":
                                    //data attivazione
                                    if (stCmdAnsw[1].Length == 8)
                                        aStInfo[2] = stCmdAnsw[1].Substring(0, 2) + "/" + stCmdAnsw[1].Substring(2, 2) + "/" + stCmdAnsw[1].Substring(4, 4);
                                    break;
                                case "2":
                                    //ceduto
                                    aStInfo[4] = "RT CEDUTO";
                                    break;
                                case "3":
                                    //dismesso
                                    aStInfo[4] = "RT DISMESSO";
                                    break;
                            }
                        }
                    }
                    else
                    {
                        ScriviLog(1, "    Errore in acquisizione Stato stampante RT - Comando: ,/10/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                        ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                        return false;
                    }

                    //dati del DFGE
                    if (InviaSinglecommand(",/7/") && Pstatus.reply.ErrorNumber.Equals("0"))
                    {
                        stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');
                        // Field [5] of ",/7/" is read as ddMMyy and expanded to a four-digit year
                        // by adding "20". Example: "150625" becomes "15/06/2025". If the field is
                        // shorter than six characters, Substring throws, and the exception reaches
                        // ProduceXMLBuffer's catch.
                        string dataInizioDFGE = stCmdAnsw[5].Substring(0, 2) + "/" + stCmdAnsw[5].Substring(2, 2) + "/20" + stCmdAnsw[5].Substring(4, 2);

                        // The sign is flipped, so the result is the number of days from now until
                        // that date. A date 10 days ahead gives about 10, and a past date gives a
                        // negative number. It is rounded to a whole number below.
                        double diff = -1 * (DateTime.Now - DateTime.ParseExact(dataInizioDFGE, "dd/MM/yyyy", CultureInfo.InvariantCulture)).TotalDays;
                        aStInfo[8] = stCmdAnsw[0].Trim();
                        aStInfo[9] = dataInizioDFGE;
                        // Reply fields used: [0] DFGE number, [1] total capacity, [3] amount
                        // already used. Field [2] and fields after [5] are not read.
                        aStInfo[10] = Math.Round(diff, 0).ToString();
                        string Totale = stCmdAnsw[1];
                        string nPrinted = stCmdAnsw[3];


                        // Occupation is 100 minus used*100/total, rounded to two decimals.
                        // Example: total 2000 and printed 500 give 100 - 25 = 75, which becomes
                        // "75%". Only a parse failure reaches the catch, because double division
                        // by zero does not throw.
                        try
                        {

                            //Occupazione del DFGE
                            aStInfo[11] = Math.Round(100 - ((double.Parse(nPrinted) * 100) / double.Parse(Totale)), 2).ToString() + "%";

                        }
                        catch
                        {
                            // A null slot is concatenated as an empty string, so the XML shows an
                            // empty OccupazioneDFGE element.
                            aStInfo[11] = null;
                        }

                    }
                    else
                    {
                        ScriviLog(1, "    Errore in acquisizione dati del DFGE - Comando: ,/7/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                        ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                        return false;
                    }

                    //versione FW - hideto non supporta v/ in fiscal dormant
                    if (FW_Version.Length > 0)
                        aStInfo[3] = FW_Version;
                    else
                    {
                        if (InviaSinglecommand("v/") && Pstatus.reply.ErrorNumber.Equals("0"))
                        {
                            stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');
                            aStInfo[3] = stCmdAnsw[0];
                            // The version is stored in FW_Version, so later calls on this client
                            // skip the "v/" command and reuse the cached value.
                            FW_Version = stCmdAnsw[0];
                        }
                        else
                        {
                            ScriviLog(1, "    Errore in acquisizione Versione FW - Comando: v/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                            ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                            return false;
                        }
                    }

                    // in base alla versione verifico se utilizzare z o utilizzare le statistiche fiscali
                    if (this.IsNewFW(FW_Version, this.aStInfo[0]))
                    {
                        //numero ultimo azzeramento non trasmesso
                        //,/13/1/20/
                        if (InviaSinglecommand(",/13/1/20/") && Pstatus.reply.ErrorNumber.Equals("0"))
                        {
                            // With the newer firmware, each of the three ",/13/x/20/" queries
                            // returns its count in field [1]. Subcommand 1 fills the pending slot
                            // (6), 3 the sent slot (5) and 2 the exported slot (7).
                            stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');
                            aStInfo[6] = stCmdAnsw[1];
                        }
                        else
                        {
                            ScriviLog(1, "    Errore in acquisizione ultimo Numero Azzeramenti non trasmessi - Comando: ,/13/1/20/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                            ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                            return false;
                        }
                        //numero ultimo azzeramento trasmesso
                        //,/13/3/20/
                        if (InviaSinglecommand(",/13/3/20/") && Pstatus.reply.ErrorNumber.Equals("0"))
                        {
                            stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');
                            aStInfo[5] = stCmdAnsw[1];
                        }
                        else
                        {
                            ScriviLog(1, "    Errore in acquisizione ultimo Numero Azzeramenti trasmessi - Comando: ,/13/3/20/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                            ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                            return false;
                        }
                        //numero ultimo azzeramento esportato
                        //,/13/2/20/
                        if (InviaSinglecommand(",/13/2/20/") && Pstatus.reply.ErrorNumber.Equals("0"))
                        {
                            stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');
                            aStInfo[7] = stCmdAnsw[1];
                        }
                        else
                        {
                            ScriviLog(1, "    Errore in acquisizione ultimo Numero Azzeramenti esportati - Comando: ,/13/2/20/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                            ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                            return false;
                        }
                    }
                    else
                    {
                        try
                        {
                            //numero azzeramenti eseguiti
                            int matricolaFiscale = (int.Parse(aStInfo[13].Split(' ')[0].Trim()));
                            // Only the last nine closures are counted. Example: a count of 150
                            // queries Z 150 down to 142. With a count of 5, i runs from 5 down to
                            // -3, unless a reply with first field "0" stops the loop earlier.
                            int trasmessi = 0, nonTrasmessi = 0, esportati = 0;
                            for (int i = matricolaFiscale; i > matricolaFiscale - 9; i--)
                            {
                                // With zero closures the loop sends nothing, and all three
                                // counters stay 0.
                                if (matricolaFiscale == 0)
                                    break;

                                if (InviaSinglecommand("z/" + i + "//3/") && Pstatus.reply.ErrorNumber.Equals("0"))
                                {
                                    stCmdAnsw = RispostaSingleCMD.Trim().Substring(9).Split('/');
                                    // A first field of "0" in the "z/" reply ends the scan early.
                                    // Counts gathered up to that point are kept.
                                    if (stCmdAnsw[0].Equals("0"))
                                        break;

                                    // Field [2] gives the closure's state: "0" adds to sent, "1"
                                    // to pending and "2" to exported. Any other value is not
                                    // counted.
                                    switch (stCmdAnsw[2])
                                    {
                                        case "0":
                                            trasmessi++;
                                            break;
                                        case "1":
                                            nonTrasmessi++;
                                            break;
                                        case "2":
                                            esportati++;
                                            break;
                                    }
                                }
                                else
                                {
                                    ScriviLog(1, "    Errore in acquisizione ultimo Numero Azzeramenti non trasmessi - Comando: z/" + i + "//3/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                                    ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                                    return false;
                                }

                            }
                            aStInfo[5] = trasmessi.ToString().Trim();
                            aStInfo[6] = nonTrasmessi.ToString().Trim();
                            aStInfo[7] = esportati.ToString().Trim();
                        }
                        catch
                        {
                            // Reached when the Z count cannot be parsed. Exceptions from the reply
                            // handling inside the loop also land here, for example a reply with
                            // too few fields.
                            ScriviLog(1, "    Errore nel parsing dell'ultima chiusura", 0, 0);
                            ScriviLog(1, "Funzione ReadInfo NON ESEGUITA!", 0, 2);
                            return false;
                        }

                    }

                    //recupero info su st stampante
                    aStInfo[17] = "SF20_NET versione " + this.Versione;
                    break;
            }
            // Returning true means only that every command this tipo required succeeded. Slots
            // this tipo does not read stay null.
            return true;
        }



        //-------------------------------------Function WriteFile----------------------------------------------------
        // Documentation    : Writes the buffer lines to file and scrive log on errors.
        //  Parameters      : bufferInf - lines to write, path - full path of the file
        // 
        // Precondition     : 'path' is the path to file info.
        // Postcondition    : saves on the directory indicated, the file
        //-----------------------------------------------------------------------------------------------------


        private bool WriteFile(string[] bufferInf, string path)
        {
            //controlliamo che il path sia corretto altrimenti errore
            if (path.Length == 0)
            {
                // A non-empty path is required, and every rejected path is logged before the
                // method returns false.
                ScriviLog(1, "    Campo Path\\NomeFile MANCANTE!", 0, 0);
                return false;
            }

            // The path must hold a directory separator, name a folder that exists, have a file name of at
            // least 5 characters after trimming, and end in ".txt" or ".xml". The extension check
            // is case-sensitive, so ".XML" is refused.
            if (!path.Contains(System.IO.Path.DirectorySeparatorChar.ToString()))
            {
                ScriviLog(1, "    Cartella e Nome File NON CORRETTI: " + path + "!", 0, 0);
                return false;
            }

            if (!System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(path)))
            {
                ScriviLog(1, "    Cartella indicata NON ESISTENTE: " + path + "!", 0, 0);
                return false;
            }

            if (System.IO.Path.GetFileName(path).Trim().Length < 5)
            {
                ScriviLog(1, "    Nome File ERRATO o MANCANTE!", 0, 0);
                return false;
            }
            if (!System.IO.Path.GetExtension(path).Equals(".txt") && !System.IO.Path.GetExtension(path).Equals(".xml"))
            {
                ScriviLog(1, "    Estensione Nome File ERRATA: " + System.IO.Path.GetExtension(path) + " - Estensioni accettate: TXT o XML", 0, 0);
                return false;
            }

            //se il file esiste già lo sovrascrivo
            if (System.IO.File.Exists(path))
                System.IO.File.Delete(path);

            // An existing file is deleted before the try block. An exception from that delete
            // therefore goes to the caller instead of being logged.
            try
            {

                // StreamWriter ends each line with the platform newline. The writer is disposed as
                // the return inside the using block leaves it, so the file is flushed and closed
                // before true reaches the caller.
                using (System.IO.StreamWriter FileWriter = new System.IO.StreamWriter(path))
                {
                    foreach (string line in bufferInf)
                        FileWriter.WriteLine(line);

                    return true;
                }
            }
            catch (Exception e)
            {
                ScriviLog(1, "    Eccezione in WritrFile: " + e.Message, 0, 0);
                return false;
            }


        }

        #region Private Method

        //-------------------------------------Function ClearBufferInfo----------------------------------------------------
        // Documentation    : Clears the info buffer.
        //  Parameters      : none
        // 
        // Precondition     : none
        // Postcondition    : clear BufferInfo
        //-----------------------------------------------------------------------------------------------------
        void ClearBufferInfo()
        {
            // Sets the text buffer to an empty string rather than null, so the += appends in
            // ProduceXMLBuffer start from nothing.
            this._BufferInf = "";
            this._BufferInfoLines = null;
        }


        //-------------------------------------Function isXML--------------------------------------------------
        // Documentation    : Checks the extension of the file path.
        //  Parameters      : path - file path
        // 
        // Precondition     : none
        // Postcondition    : verifies that file path has xml extension
        //-----------------------------------------------------------------------------------------------------
        bool isXML(string path)
        {
            // The comparison is case-sensitive: "a.xml" gives true and "a.XML" gives false.
            return System.IO.Path.GetExtension(path).Equals(".xml");
        }

        #endregion







        #region functions overload

        /// <summary>
        /// Sends one command over the transport chosen by Dest. TCP and TCPIP use the same sender,
        /// and any other value returns false without sending. Callers read RispostaSingleCMD and
        /// Pstatus.reply.ErrorNumber after it returns.
        /// </summary>
        private bool InviaSinglecommand(string command)
        {

            // Example: with Dest set to UDP, "a/" goes to InviaSingleUDP, and its result becomes
            // the result here.
            switch (Dest)
            {
                case PortTypeEnum.SerialPort:
                    return InviaSingleRS232(command);
                case PortTypeEnum.UDP:
                    return InviaSingleUDP(command);
                case PortTypeEnum.TCP:
                case PortTypeEnum.TCPIP:
                    return InviaSingleTCP(command);
                default:
                    return false;
            }

        }

        /// <summary>
        /// Reprints every document of one Z closure. The Z number fills both Z fields of the "@/2/"
        /// command, and the document fields stay empty.
        /// </summary>
        private bool ristampaDocumentiInZ(int numeroZ)
        {
            // Success here depends only on the send result. Pstatus.reply.ErrorNumber is not
            // checked, unlike the single-document helpers below.
            if (InviaSinglecommand("@/2/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////1/"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa di tutti i documenti dell'azzeramento " + numeroZ.ToString() + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/2/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////1/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Builds "@/3/0////start/end/1/": the Z range is 0 and empty, the document fields are
        /// empty, and the two dates follow.
        /// </summary>
        private bool ristampaDocumentiTraDate(string dataInizio, string dataFine)
        {
            // Reprint passes ddMMyy (6 characters), which is sent as it is.
            string dataInizioFatta = dataInizio.Substring(0, 4) + dataInizio.Substring(4, 2);
            // The two Substring calls keep only the first six characters. "010224" stays the same,
            // "01022024" becomes "010220", and a string shorter than six characters throws
            // ArgumentOutOfRangeException.
            string dataFineFatta = dataFine.Substring(0, 4) + dataFine.Substring(4, 2);

            if (InviaSinglecommand("@/3/0////" + dataInizioFatta + "/" + dataFineFatta + "/1/"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa di tutte i Docuemnti dalla Data " + dataInizioFatta + " alla Data " + dataFineFatta + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/3/0////" + dataInizioFatta + "/" + dataFineFatta + "/1/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Same command shape as ristampaDocumentiInZ, with type 4 in place of 2, and the document
        /// fields left empty. As there, only the send result decides success.
        /// </summary>
        private bool ristampaFattureInZ(int numeroZ)
        {
            if (InviaSinglecommand("@/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////1/"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa di tutte le Fatture dell'azzeramento " + numeroZ.ToString() + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/////1/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Same date handling and command shape as ristampaDocumentiTraDate, with type 5 in place
        /// of 3.
        /// </summary>
        private bool ristampaFattureTraDate(string dataInizio, string dataFine)
        {
            string dataInizioFatta = dataInizio.Substring(0, 4) + dataInizio.Substring(4, 2);
            string dataFineFatta = dataFine.Substring(0, 4) + dataFine.Substring(4, 2);
            if (InviaSinglecommand("@/5/0////" + dataInizioFatta + "/" + dataFineFatta + "/1/"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa di tutte le Fatture dalla Data " + dataInizioFatta + " alla Data " + dataFineFatta + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/5/0////" + dataInizioFatta + "/" + dataFineFatta + "/1/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Type 6 with one Z number and one document number, each used as both ends of its range.
        /// Success needs both the send result and error number "0".
        /// </summary>
        private bool ristampaResoInZ(int numeroDocumento, int numeroZ)
        {
            if (InviaSinglecommand("@/6/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///1/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa Nota di credito numero " + numeroDocumento.ToString() + " dell'Azzeramento numero " + numeroZ.ToString() + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/6/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///1/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Type 7 picks the document by number and date instead of by Z. The Z start is 0 and the Z
        /// end is empty.
        /// </summary>
        private bool ristampaResoInData(int numeroDocumento, string dataInizio)
        {
            // The dd/MM/yy form is used only in the log text. The command itself gets dataInizio
            // unchanged, as both the start and the end date.
            string stDataInizioDoc = dataInizio.Substring(0, 2) + "/" + dataInizio.Substring(2, 2) + "/" + dataInizio.Substring(4, 2);
            // Example: numeroDocumento 12 and dataInizio "150625" send
            // "@/7/0//12/12/150625/150625/1/" and log the date as "15/06/25".
            if (InviaSinglecommand("@/7/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/1/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa Nota di credito numero " + numeroDocumento.ToString() + " del " + stDataInizioDoc + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/7/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/1/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// The same type 4 as ristampaFattureInZ, but the document fields hold numeroDocumento, and
        /// error number "0" is also required.
        /// </summary>
        private bool ristampaFatturaInZ(int numeroDocumento, int numeroZ)
        {
            if (InviaSinglecommand("@/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///1/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa Fattura numero " + numeroDocumento.ToString() + " dell'Azzeramento numero " + numeroZ.ToString() + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/4/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///1/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// Mirrors ristampaResoInData with type 5 in place of 7. dataInizio is used as both dates,
        /// and the dd/MM/yy text appears only in the log.
        /// </summary>
        private bool ristampaFatturaInData(int numeroDocumento, string dataInizio)
        {
            string stDataInizioDoc = dataInizio.Substring(0, 2) + "/" + dataInizio.Substring(2, 2) + "/" + dataInizio.Substring(4, 2);
            if (InviaSinglecommand("@/5/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/1/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa Fattura numero " + numeroDocumento.ToString() + " del " + stDataInizioDoc + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/5/0//" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "/" + dataInizio + "/" + dataInizio + "/1/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        /// <summary>
        /// The same type 2 as ristampaDocumentiInZ, but narrowed to one document number, and error
        /// number "0" is also required.
        /// </summary>
        private bool ristampaScontrinoInZ(int numeroDocumento, int numeroZ)
        {
            if (InviaSinglecommand("@/2/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///1/") && Pstatus.reply.ErrorNumber.Equals("0"))
            {
                ScriviLog(1, "Funzione Reprint - Ristampa Scontrino numero " + numeroDocumento.ToString() + " dell'Azzeramento numero" + numeroZ.ToString() + " ESEGUITA CON SUCCESSO!", 0, 2);
                return true;
            }
            else
            {
                ScriviLog(1, "    Errore in invio comando @ - Comando: @/2/" + numeroZ.ToString() + "/" + numeroZ.ToString() + "/" + numeroDocumento.ToString() + "/" + numeroDocumento.ToString() + "///1/, Risposta: " + this.RispostaSingleCMD, 0, 0);
                ScriviLog(1, "Funzione Reprint NON ESEGUITA!", 0, 2);
                return false;
            }
        }

        #endregion

        /// <summary>
        /// Only a model name containing "HYDRA" (any case) with a non-empty version can count as
        /// new firmware. Every other case returns false, which sends getInfoFromPrinter to the
        /// per-Z "z/" scan.
        /// </summary>
        private bool IsNewFW(string fW_Version, string model)
        {
            if (model.ToUpper().Contains("HYDRA"))
                if (fW_Version.Length > 0)
                {
                    int fwNumerOnly = 0;
                    try
                    {
                        // The number is taken from after the first "F", with the dots removed.
                        // Example: "F6.01" becomes 601. A version without "F" makes Substring
                        // throw, and that is treated as old firmware.
                        fwNumerOnly = int.Parse(fW_Version.Substring(fW_Version.IndexOf("F")).Substring(1).Replace(".", "").Trim());
                    }
                    catch
                    {
                        return false;
                    }
                    // Values above 5900 count as new. Example: "F60.01" gives 6001, which returns
                    // true, and "F58.10" gives 5810, which returns false.
                    return fwNumerOnly > 5900;
                }

            return false;
        }
    }
}
