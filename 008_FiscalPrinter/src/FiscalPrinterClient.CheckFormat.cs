/*
 * Checks the lines of Ticket one by one and reports the first line that breaks a rule. Each line
 * is trimmed, given a trailing slash and split on slashes, and the number of slashes becomes its
 * field count. The command in the first field is looked up in a fixed sequence of character lists.
 * The first list that contains it claims the line and applies its count rule and the rules of the
 * matching command, which leave a failure code from 0 to 6. The loop stops at the first nonzero
 * code, and a switch turns that code into CheckFormat_Error, while Model is read to change the
 * limits of two commands.
 */
using System;
using System.Linq;

namespace FiscalPrinter
{
    public partial class FiscalPrinterClient
    {
        /// <summary>
        /// Checks every line of Ticket in order and stops at the first line that fails. Returns
        /// true only when all lines pass. CheckFormat_Error always ends up holding either the OK
        /// text or an Italian message that names the 1-based line, the line as checked and the kind
        /// of failure. An empty Ticket passes with the OK text. A line without a trailing slash is
        /// rewritten in Ticket, trimmed and with the slash added, so the caller sees those lines in
        /// their normalized form afterwards.
        /// </summary>
        private bool CheckFormat()
        {
            // This starting value is never returned: the value is set to true before the loop, and
            // every case of the final switch sets it again.
            bool Result = false;
            // Element 0 is a single command that is compared by equality further down. Element 1
            // lists the commands tested first, and these are checked for shape only. "+" has its
            // own two forms, "0/1/" is accepted as it stands, and every other member must be the
            // bare command followed by one slash.
            string[] tkStar = new string[] { '\"'.ToString().Trim(), "as+90?mvXiefO=g(WU|*}nt" };
            // Element 1 lists commands that take exactly two fields, the command and one value.
            // The exception is "-", whose counts are checked in its own branch.
            string[] tk9_1Arr = new string[] { 'p'.ToString().Trim(), "pdcyM-26qoVhBQ^:;{~1\',\\", "-" };
            // Each list below gathers commands that expect the same number of fields, counting the
            // command itself. The counts are: 3 here, 4 for tk7Arr, 5 for tk1Arr, 6 for tk5Arr, 7
            // for tk4Arr, 8 for tk3Arr, 9 or 10 for tkAArr, 10 for tkYArr, 11 for tkYaArr, 12 for
            // tkPArr, 13 for tkFArr, 15 for tkB1Arr, 17 for tkHArr, 19 for tkDArr, 25 for tkLArr,
            // 31 for tkSArr and 36 for tkAddArr. Some commands in a list accept a different count,
            // and this is noted at their blocks.
            string tk8Arr = "8Tw_R%)`";
            // Each list is matched with IndexOf, so matching is case-sensitive: "Z" and "z" both
            // sit in this list with different rules, while "K" is in no list at all and ends with
            // code 6.
            string tk7Arr = "7ZIkzl>";
            // All three commands of this list have their own branch below, so none of them is
            // checked for its count only.
            string tk1Arr = "G<C";
            string tk5Arr = "5b$";
            // "x" here is a different command from "X", which belongs to the first list of tkStar
            // and must stand alone as "X/".
            string tk4Arr = "4x[.";
            string tk3Arr = "3E";
            string tkAArr = "DN@";
            string tkYArr = "JY";
            string tkYaArr = "uj";
            string tkPArr = "PA";
            string tkFArr = "F]";
            // Single-character lists like this one match their own character or an empty first
            // field. An empty first field never gets this far, because IndexOf("") returns 0 and
            // the first list of tkStar claims it.
            string tkB1Arr = "!";
            string tkHArr = "H";
            string tkDArr = "#";
            string tkLArr = "L";
            string tkSArr = "S";
            string tkAddArr = "&";
            // cnt is shared by all lines. It is reset and recounted for each line that the first
            // list does not claim, and the "+/1" branch counts into it on its own.
            int cnt = 0;
            string tmpStr = string.Empty;
            // Every scan assigns ".0123456789" to dotSep just before reading it, so this empty
            // starting value is never scanned.
            string dotSep = string.Empty;
            string[] arrTkn;
            // With an empty Ticket the loop never sets Chk, and the OK case of the switch does not
            // read it.
            string Chk = string.Empty;
            // Cleared at the top of each pass, so that a line claimed on the previous pass does
            // not make every block skip the next line.
            bool iFind = false;
            // Failure code for the current line: 0 passes, 1 too few fields, 2 a field too long, 3
            // a field too short or empty, 4 wrong field count, 5 a field value rejected, 6 unknown
            // command. The switch after the loop turns this code into the message.
            int ifErr = 0;
            // 1-based number of the last line checked. After a break it names the failing line.
            int irErr = 0;

            // Cleared before the loop so that no text from an earlier call is left behind if a
            // Convert call below throws.
            CheckFormat_Error = string.Empty;

            // An empty Ticket skips the loop with ifErr still 0, so the switch takes the OK case
            // and returns true.
            Result = true;
            // Ticket.Count is read on every pass. Entries are replaced in place, but none are
            // added or removed here.
            for (int i = 0; i < Ticket.Count; i++)
            {
                iFind = false;
                // A null entry makes ToString throw NullReferenceException. An entry that is empty
                // or only blanks trims to "", which becomes "/" below and reports missing fields.
                tmpStr = Ticket[i].ToString().Trim();
                // Appending the terminator gives Split a final empty entry and makes the slash
                // count equal the field count, and every index check below relies on that.
                // Example: "w/2/5" becomes "w/2/5/". A line that already ends in a slash is not
                // written back, so its untrimmed original text stays in Ticket.
                if (tmpStr.Length == 0 || tmpStr.Substring(tmpStr.Length - 1, 1) != "/")
                {
                    // Example: "  w/2/5 " is trimmed to "w/2/5" and stored back as "w/2/5/", and
                    // an empty entry is stored back as "/".
                    tmpStr += "/";
                    Ticket[i] = tmpStr;
                }
                // Holds the normalized text of the current line so that the message after the loop
                // can quote the line that failed.
                Chk = tmpStr;
                // arrTkn[0] is the command and arrTkn[k] is its k-th value. Reading an index above
                // cnt throws IndexOutOfRangeException, which is why optional trailing fields are
                // guarded by cnt tests before they are read.
                arrTkn = tmpStr.Split(new[] { '/' });

                // IndexOf is a substring test. A one-character command matches when that character
                // occurs anywhere in the list, and a longer first field matches when it occurs as
                // a run of characters inside the list. The lists are searched in a fixed order,
                // and the first one that matches sets iFind. That flag keeps every later block
                // from checking the same line again, so the order of the blocks decides which
                // rules apply.
                if (tkStar[1].IndexOf(arrTkn[0]) > -1)
                {
                    // "+" has two shapes of its own. "+/1/..." takes five fields, and any other
                    // "+" line must be exactly "+/".
                    if (arrTkn[0] == "+")
                    {
                        // arrTkn[1] always exists because the normalized line ends in a slash.
                        // "+/" splits into {"+", ""}, so its empty second entry sends it to the
                        // bare "+" form below.
                        if (arrTkn[1] == "1")
                        {
                            // Claiming the line here keeps every later block, including the shared
                            // recount of cnt, from touching this line.
                            iFind = true;
                            ifErr = 0;
                            // cnt may still hold the count of an earlier line, so it is reset
                            // before this count.
                            cnt = 0;

                            // This branch counts the slashes itself because the shared cnt is only
                            // computed after this whole block.
                            for (int j = 0; j < tmpStr.Length; j++)
                            {
                                if (tmpStr.Substring(j, 1) == "/")
                                {
                                    cnt++;
                                }
                            }

                            // Requires exactly five fields: "+", "1", an 8-character number and
                            // two non-empty numbers. Example: "+/1/12345678/10/2/" has cnt 5.
                            if (cnt < 5)
                            {
                                // Example: "+/1/12345678/" has cnt 3 and reports code 1, and the
                                // value checks below are skipped.
                                ifErr = 1;
                            }
                            else if (cnt > 5)
                            {
                                // Example: "+/1/12345678/10/2/9/" has cnt 6 and reports code 4.
                                ifErr = 4;
                            }
                            else
                            {
                                // The length is tested first, so a 7-character number reports code
                                // 5 without being parsed.
                                if (arrTkn[2].Length != 8)
                                {
                                    // With cnt exactly 5, arrTkn has six entries, so indices 2 to
                                    // 4 are real fields and index 5 is the empty tail.
                                    ifErr = 5;
                                }
                                else
                                {
                                    decimal Value0;
                                    // decimal.TryParse uses the current culture with the default
                                    // number style. It therefore also accepts a sign, surrounding
                                    // blanks, and the culture's decimal and group separators. An
                                    // empty field always fails.
                                    if (!decimal.TryParse(arrTkn[2], out Value0))
                                    {
                                        // Example: "1234567A" has the right length but fails to
                                        // parse, so it reports code 5.
                                        ifErr = 5;
                                    }
                                }

                                // The three value checks are not gated on one another. Each can
                                // only set code 5, so the line fails with 5 when any of them
                                // fails. Example: "+/1/12345678//2/" fails on its empty fourth
                                // field.
                                if (arrTkn[3].Length == 0)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    decimal Value1;
                                    if (!decimal.TryParse(arrTkn[3], out Value1))
                                    {
                                        ifErr = 5;
                                    }
                                }

                                // Example: "+/1/12345678/10/x/" fails here with code 5.
                                if (arrTkn[4].Length == 0)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    decimal Value2;
                                    if (!decimal.TryParse(arrTkn[4], out Value2))
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }
                        else
                        {
                            // Any "+" line whose second field is not exactly "1" lands here,
                            // including "+/01/" and "+/ 1/", and must then be the bare "+/".
                            iFind = true;
                            ifErr = 0;

                            // tmpStr already carries the appended slash, so a length of 2 means
                            // the line is exactly "+/". "+/2/" has length 4 and reports code 4.
                            if (tmpStr.Length < 2)
                            {
                                ifErr = 1;
                            }
                            else if (tmpStr.Length > 2)
                            {
                                ifErr = 4;
                            }
                        }
                    }
                    else
                    {
                        // An empty first field is claimed here because IndexOf("") returns 0. So
                        // are first fields whose characters occur together in the list, such as
                        // "as". Example: "as/" has length 3 and reports code 4.
                        iFind = true;
                        ifErr = 0;
                        // "0/1/" is the one form with a value that is accepted for a member of
                        // this list. Every other member must be a single character followed by the
                        // slash, which gives a length of 2.
                        if (tmpStr.Length == 4 && tmpStr == "0/1/")
                        {
                            // Only this exact text passes with a value. "0/" also passes as a bare
                            // command, while "0/2/" reports code 4.
                            ifErr = 0;
                        }
                        else if (tmpStr.Length < 2)
                        {
                            // Only "/", which comes from an entry that was empty or all blanks, is
                            // this short, and it reports code 1.
                            ifErr = 1;
                        }
                        else if (tmpStr.Length > 2)
                        {
                            // Example: "X/5/" has length 4 and reports code 4, while "X/" passes.
                            ifErr = 4;
                        }
                    }
                }

                // cnt is computed once here and reused by every block below. A new block must
                // therefore come after this point or count the slashes itself, as the "+/1" branch
                // above does.
                if (!iFind)
                {
                    // The count includes the command itself. Example: "8/2/3/" gives cnt 3 and
                    // arrTkn {"8","2","3",""}. arrTkn therefore always has cnt + 1 entries, and
                    // the last entry is empty.
                    cnt = 0;
                    // Counting slashes gives the same number as arrTkn.Length - 1, since every
                    // field, the last included, ends in one slash.
                    for (int j = 0; j < tmpStr.Length; j++)
                    {
                        if (tmpStr.Substring(j, 1) == "/")
                        {
                            cnt++;
                        }
                    }

                    // Compared by equality with element 0, unlike the lists, which are searched
                    // with IndexOf. Requires four fields with three numeric values. Example:
                    // "\"/1/2.5/3/" has cnt 4.
                    if (arrTkn[0] == tkStar[0])
                    {
                        // Only a first field that is exactly the quote character lands here. A
                        // longer field that starts with it is in no list and ends with code 6.
                        iFind = true;
                        ifErr = 0;
                        if (cnt < 4)
                        {
                            // Example: "\"/1/2/" has cnt 3 and reports code 1.
                            ifErr = 1;
                        }
                        else if (cnt > 4)
                        {
                            // Example: "\"/1/2/3/4/" has cnt 5 and reports code 4.
                            ifErr = 4;
                        }
                        else
                        {
                            decimal n;
                            // The three parse checks are independent and each can only set code 5,
                            // so their order does not change the result.
                            if (!decimal.TryParse(arrTkn[1], out n))
                            {
                                ifErr = 5;
                            }

                            // Example: "\"/1/x/3/" fails here with code 5.
                            if (!decimal.TryParse(arrTkn[2], out n))
                            {
                                ifErr = 5;
                            }

                            if (!decimal.TryParse(arrTkn[3], out n))
                            {
                                ifErr = 5;
                            }
                        }
                    }
                }

                // Commands here need cnt 2, meaning one value after the command. "-" is the
                // exception, and its counts are checked further down.
                if (!iFind && tk9_1Arr[1].IndexOf(arrTkn[0]) > -1)
                {
                    // A first field whose characters occur together in this list, such as "dc", is
                    // claimed here too. It matches none of the named branches below, so only the
                    // two-field count applies to it.
                    iFind = true;
                    ifErr = 0;

                    // "-" skips the two-field rule because it accepts three or five fields.
                    if (arrTkn[0] != "-")
                    {
                        // Example: "q/" has cnt 1 and reports code 1.
                        if (cnt < 2)
                        {
                            ifErr = 1;
                        }
                        else if (cnt > 2)
                        {
                            // Example: "q/1/2/" has cnt 3 and reports code 4, and its value is not
                            // checked.
                            ifErr = 4;
                        }
                    }
                    // "p", "h", "^" and "~" are checked for field count only, and their single
                    // value is not inspected. For "-", ifErr is still 0 at this point because the
                    // count check above was skipped.
                    if (ifErr == 0 && arrTkn[0] != "p" && arrTkn[0] != "h" && arrTkn[0] != "^" && arrTkn[0] != "~")
                    {
                        // Of the single characters in this list, the backslash is the only one
                        // that matches none of the branches below. Its value is checked after all
                        // the lists.
                        if (arrTkn[0] == "6")
                        {
                            // These are string comparisons, so only the exact texts "0" and "1"
                            // pass; " 1" and "01" fail.
                            if (arrTkn[1] != "0" && arrTkn[1] != "1")
                            {
                                // Example: "6/2/" reports code 5, while "6/1/" passes.
                                ifErr = 5;
                            }
                        }
                        else if (arrTkn[0] == "q")
                        {
                            // The value must be exactly "1", "2" or "3" as text.
                            if (arrTkn[1] != "1" && arrTkn[1] != "2" && arrTkn[1] != "3")
                            {
                                // Example: "q/4/" and "q/03/" report code 5.
                                ifErr = 5;
                            }
                        }
                        else if (arrTkn[0] == "M")
                        {
                            // Up to 70 characters. An empty value passes.
                            if (arrTkn[1].Length > 70)
                            {
                                // Example: a value of 71 characters reports code 2.
                                ifErr = 2;
                            }
                        }
                        else if (arrTkn[0] == "o")
                        {
                            // Up to 96 characters. An empty value passes.
                            if (arrTkn[1].Length > 96)
                            {
                                // Example: a value of 97 characters reports code 2.
                                ifErr = 2;
                            }
                        }
                        else if (arrTkn[0] == "2")
                        {
                            // 1 to 48 characters. An empty value reports code 3.
                            if (arrTkn[1].Length < 1)
                            {
                                // Example: "2//" has an empty value and reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[1].Length > 48)
                            {
                                // Example: a value of 49 characters reports code 2.
                                ifErr = 2;
                            }
                        }
                        else if (arrTkn[0] == "-")
                        {
                            // "-" has a short form with three fields (cnt 3) and a long form with
                            // five (cnt 5). Four fields, or more than five, report code 4.
                            if (cnt < 3)
                            {
                                // Example: "-/5/" has cnt 2 and reports code 1.
                                ifErr = 1;
                            }
                            else if (cnt == 4 || cnt > 5)
                            {
                                // Example: "-/a/b/c/" has cnt 4 and reports code 4.
                                ifErr = 4;
                            }
                            else if (cnt == 3)
                            {
                                // Short form: the first value may have up to 12 characters, and
                                // the second value is not checked.
                                if (arrTkn[1].Length > 12)
                                {
                                    // Example: "-/1234567890123/x/" has a 13-character first value
                                    // and reports code 2, while "-/123456789012/x/" passes.
                                    ifErr = 2;
                                }
                            }
                            else if (cnt == 5)
                            {
                                // The long form uses the "+/1" layout one index lower: an
                                // 8-character number, two non-empty numbers, and a last field that
                                // is empty or exactly 11 characters. Example: "-/12345678/10/2//"
                                // has cnt 5 with an empty last field.
                                if (arrTkn[1].Length != 8)
                                {
                                    // Example: "-/1234567/10/2//" has a 7-character number and
                                    // reports code 5.
                                    ifErr = 5;
                                }
                                else
                                {
                                    decimal Value0;
                                    if (!decimal.TryParse(arrTkn[1], out Value0))
                                    {
                                        ifErr = 5;
                                    }
                                }

                                // As in the "+/1" form, these checks are not gated on one another,
                                // and each sets only code 5.
                                if (arrTkn[2].Length == 0)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    decimal Value1;
                                    if (!decimal.TryParse(arrTkn[2], out Value1))
                                    {
                                        ifErr = 5;
                                    }
                                }

                                if (arrTkn[3].Length == 0)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    decimal Value2;
                                    if (!decimal.TryParse(arrTkn[3], out Value2))
                                    {
                                        ifErr = 5;
                                    }
                                }

                                // An empty last field passes. Any length other than 11 reports
                                // code 5, not 2.
                                if (arrTkn[4].Length > 0 && arrTkn[4].Length != 11)
                                {
                                    // Example: "-/12345678/10/2/12345678901/" passes with an
                                    // 11-character last field, and a 10-character one reports code
                                    // 5.
                                    ifErr = 5;
                                }
                            }
                        }
                        else if (arrTkn[0] == "d" || arrTkn[0] == "c" || arrTkn[0] == "y" || arrTkn[0] == "V" || arrTkn[0] == "B" || arrTkn[0] == "Q" || arrTkn[0] == ":" || arrTkn[0] == ";" || arrTkn[0] == "{" || arrTkn[0] == "1" || arrTkn[0] == "\'" || arrTkn[0] == ",")
                        {
                            // These commands need a numeric value. TryParse fails on "", so an
                            // empty value reports code 5 before the length checks are reached.
                            decimal Value0;
                            // Example: "d/abc/" and "d//" report code 5, while "d/7/" passes
                            // because "d" has no length limit.
                            if (!decimal.TryParse(arrTkn[1], out Value0))
                            {
                                ifErr = 5;
                            }
                            else if (arrTkn[0] == "c" || arrTkn[0] == "y" || arrTkn[0] == "V" || arrTkn[0] == ";" || arrTkn[0] == "{")
                            {
                                // For these five commands the value has at most 2 characters, so
                                // "100" reports code 2 even though it parses.
                                if (arrTkn[1].Length < 1)
                                {
                                    ifErr = 3;
                                }
                                else if (arrTkn[1].Length > 2)
                                {
                                    // Example: "c/99/" passes, while "c/005/" parses but has three
                                    // characters and reports code 2.
                                    ifErr = 2;
                                }
                            }
                            else if (arrTkn[0] == "B")
                            {
                                // "B" allows up to 3 characters.
                                if (arrTkn[1].Length < 1)
                                {
                                    ifErr = 3;
                                }
                                else if (arrTkn[1].Length > 3)
                                {
                                    // Example: "B/999/" passes and "B/1000/" reports code 2.
                                    ifErr = 2;
                                }
                            }
                        }
                    }
                }

                // Commands here need cnt 3, except ")", which also accepts 2.
                if (!iFind && tk8Arr.IndexOf(arrTkn[0]) > -1)
                {
                    // Substring matching also lets several characters that occur together here
                    // claim the line. Example: "Tw/1/2/" is claimed by this list, has cnt 3 and
                    // matches none of the named branches, so its count alone lets it pass.
                    iFind = true;
                    ifErr = 0;

                    // ")" may leave out its second value, so ")/5/" and ")/5/1/" both pass the
                    // count. Every other command here needs cnt 3.
                    if (cnt < 2 || (cnt < 3 && arrTkn[0] != ")"))
                    {
                        // Example: ")/5/" passes the count with cnt 2, while "8/2/" with cnt 2
                        // reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 3)
                    {
                        // Example: "8/1/2/3/" has cnt 4 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "8")
                    {
                        // "8": both values numeric, the first at most 5, and when the first is "2"
                        // the second at most 3. Example: "8/2/3/" passes and "8/2/4/" reports code
                        // 5.
                        decimal n;
                        // The two parse checks are not gated on each other, and both can only set
                        // code 5.
                        if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            ifErr = 5;
                        }
                        if (!decimal.TryParse(arrTkn[2], out n))
                        {
                            ifErr = 5;
                        }
                        // Convert runs only after both TryParse calls succeeded. A value that
                        // TryParse accepts but that is not a plain integer within the Int16 range,
                        // such as "2.5" or "40000", makes Convert throw instead of setting a code.
                        if (ifErr == 0)
                        {
                            // Example: "8/6/1/" reports code 5 here. "8/5/9/" passes, because the
                            // tighter limit on the second value applies only when the first is
                            // "2".
                            if (Convert.ToInt16(arrTkn[1]) > 5)
                            {
                                ifErr = 5;
                            }
                            // The test on the first value is a string comparison, so "02" does not
                            // bring in the tighter limit on the second value.
                            if (arrTkn[1] == "2" && Convert.ToInt16(arrTkn[2]) > 3)
                            {
                                ifErr = 5;
                            }
                        }
                    }
                    else if (arrTkn[0] == "T" || arrTkn[0] == "`")
                    {
                        // "T" and "`": both values must be numeric and exactly 6 characters long.
                        // Example: "T/123456/000001/".
                        decimal n;
                        // Example: "T/abc/123456/" reports code 5, and the length checks are
                        // skipped.
                        if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            ifErr = 5;
                        }

                        if (!decimal.TryParse(arrTkn[2], out n))
                        {
                            ifErr = 5;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[1].Length < 6 || arrTkn[2].Length < 6)
                            {
                                // Example: "T/12345/123456/" reports code 3.
                                ifErr = 3;
                            }

                            // Not exclusive with the test above, so when one value is short and
                            // the other long, code 2 is reported. Example: "T/12345/1234567/" ends
                            // with code 2.
                            if (arrTkn[1].Length > 6 || arrTkn[2].Length > 6)
                            {
                                ifErr = 2;
                            }
                        }
                    }
                    else if (arrTkn[0] == "w")
                    {
                        // "w": the first value is 0 to 3 and the second 1 to 9. Example: "w/2/5/"
                        // passes and "w/2/0/" reports code 5.
                        decimal n;
                        if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            ifErr = 5;
                        }

                        if (!decimal.TryParse(arrTkn[2], out n))
                        {
                            ifErr = 5;
                        }

                        if (ifErr == 0)
                        {
                            // Example: "w/4/1/" reports code 5.
                            if (Convert.ToInt16(arrTkn[1]) > 3)
                            {
                                ifErr = 5;
                            }
                            // Example: "w/1/10/" reports code 5. The second value is converted
                            // twice, once for each test.
                            if (Convert.ToInt16(arrTkn[2]) == 0 || Convert.ToInt16(arrTkn[2]) > 9)
                            {
                                ifErr = 5;
                            }
                        }
                    }
                    else if (arrTkn[0] == "_")
                    {
                        // "_": the value is optional. isOk stays true for an empty value, which
                        // skips both the parse and the length test. A value that is present must
                        // parse and have at most 5 characters.
                        bool isOk = true;
                        // Example: "_//" passes with its empty value, "_/abc/" reports code 5, and
                        // "_/123456/" reports code 2.
                        if (arrTkn[1].Length > 0)
                        {
                            decimal n;
                            isOk = decimal.TryParse(arrTkn[1], out n);
                        }

                        if (isOk == false)
                        {
                            ifErr = 5;
                        }
                        else if (arrTkn[1].Length > 5)
                        {
                            ifErr = 2;
                        }
                    }
                    else if (arrTkn[0] == "R")
                    {
                        // "R": the first value is required and numeric. The second is free text of
                        // at most 20 characters and is looked at only when the first passes.
                        if (arrTkn[1].Length == 0)
                        {
                            // Example: "R//text/" reports code 3, and the second value is not
                            // looked at.
                            ifErr = 3;
                        }
                        else
                        {
                            decimal n;
                            if (!decimal.TryParse(arrTkn[1], out n))
                            {
                                // Example: "R/x/text/" reports code 5.
                                ifErr = 5;
                            }
                            else if (arrTkn[2].Length > 20)
                            {
                                // Example: "R/1/" followed by a second value of 21 characters
                                // reports code 2.
                                ifErr = 2;
                            }
                        }
                    }
                    else if (arrTkn[0] == "%")
                    {
                        // "%": the first value is numeric with 1 to 13 characters, and the second
                        // is exactly "0" or "1". A length outside 1 to 13 is reported with code 4.
                        decimal n;
                        // Example: "%/x/0/" reports code 5, and the second value is not looked at.
                        if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            ifErr = 5;
                        }
                        else
                        {
                            if (arrTkn[1].Length == 0 || arrTkn[1].Length > 13)
                            {
                                // Example: a first value of 14 digits reports code 4.
                                ifErr = 4;
                            }

                            // This test runs even after the length test above set code 4, so a
                            // line that breaks both ends with code 5. Example: "%/1/2/" reports
                            // code 5.
                            if (arrTkn[2] != "0" && arrTkn[2] != "1")
                            {
                                ifErr = 5;
                            }
                        }
                    }
                    else if (arrTkn[0] == ")")
                    {
                        // ")": the first value must be numeric. The second is checked only when
                        // present (cnt 3), and must then be "0" or "1".
                        decimal n;
                        // Example: ")/x/" reports code 5.
                        if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            ifErr = 5;
                        }
                        else if (cnt == 3 && arrTkn[2] != "0" && arrTkn[2] != "1")
                        {
                            // Example: ")/5/1/" passes and ")/5/2/" reports code 5. With cnt 2 the
                            // second value is never read.
                            ifErr = 5;
                        }
                    }
                }

                // Commands here need cnt 4, except "I", which also accepts 3.
                if (!iFind && tk7Arr.IndexOf(arrTkn[0]) > -1)
                {
                    // Every character of this list except ">" has its own branch below, so ">"
                    // passes with any four fields.
                    iFind = true;
                    ifErr = 0;

                    // "I" may leave out its third value, so cnt 3 passes for it. Any other command
                    // here with fewer than four fields reports code 1.
                    if (cnt < 3 || (cnt < 4 && arrTkn[0] != "I"))
                    {
                        // Example: "I/ABC/1/" passes the count with cnt 3, while "7/1/2/" with cnt
                        // 3 reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 4)
                    {
                        // Example: "k/1/2/3/4/" has cnt 5 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "7")
                    {
                        // "7": the first value is "0" or "1", the second is numeric and at most
                        // 20, and the third has at most 48 characters. Example: "7/1/20/text/"
                        // passes.
                        if (arrTkn[1] != "0" && arrTkn[1] != "1")
                        {
                            // Example: "7/2/5/text/" reports code 5.
                            ifErr = 5;
                        }

                        // From here on, most checks are gated on ifErr == 0 so that the code of
                        // the first failure is kept. A check written without the gate overwrites
                        // whatever code an earlier check set.
                        if (ifErr == 0)
                        {
                            decimal n;
                            if (!decimal.TryParse(arrTkn[2], out n))
                            {
                                ifErr = 5;
                            }
                            else if (Convert.ToUInt16(arrTkn[2]) > 20)
                            {
                                // Example: "7/1/21/x/" reports code 5, while "7/1/20/x/" passes.
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[3].Length > 48)
                        {
                            // Example: "7/1/5/" followed by a third value of 49 characters reports
                            // code 2.
                            ifErr = 2;
                        }
                    }
                    else if (arrTkn[0] == "Z")
                    {
                        // "Z": the first value is empty or one numeric character.
                        if (arrTkn[1].Length > 1)
                        {
                            // Example: "Z/12/0/1/" reports code 2.
                            ifErr = 2;
                        }
                        else
                        {
                            decimal n;
                            if (arrTkn[1].Length == 1 && !decimal.TryParse(arrTkn[1], out n))
                            {
                                // Example: "Z/a/0/1/" reports code 5, while "Z//0/1/" passes with
                                // its empty first value.
                                ifErr = 5;
                            }
                        }

                        // The second value must be plain integer text, and an empty or non-numeric
                        // value reports code 5. Accepted values are 0 to 3.
                        UInt16 zv;
                        if (ifErr == 0 && (!UInt16.TryParse(arrTkn[2], out zv) || zv > 3))
                        {
                            // Example: "Z/1/4/0/", "Z/1//0/" and "Z/1/1.5/0/" report code 5.
                            // Unlike decimal.TryParse, UInt16.TryParse takes no decimal point.
                            ifErr = 5;
                        }

                        // The third value must be "0" or "1".
                        if (ifErr == 0 && arrTkn[3] != "0" && arrTkn[3] != "1")
                        {
                            // Example: "Z/1/3/2/" reports code 5, and "Z/1/3/1/" passes.
                            ifErr = 5;
                        }
                    }
                    else if (arrTkn[0] == "I")
                    {
                        // "I": the first value has at most 16 characters, the second is "0" or
                        // "1", and an optional third value of at most 5 characters is allowed when
                        // the line has four fields.
                        if (arrTkn[1].Length > 16)
                        {
                            // Example: a first value of 17 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[2] != "0" && arrTkn[2] != "1")
                        {
                            // Example: "I/ABC/2/" reports code 5.
                            ifErr = 5;
                        }

                        // With cnt 3, arrTkn[3] is the empty tail entry, and the cnt test keeps it
                        // out of the check. A value that is too long reports code 5 here, not 2.
                        if (ifErr == 0 && cnt == 4 && arrTkn[3].Length > 5)
                        {
                            // Example: "I/ABC/1/123456/" reports code 5, while "I/ABC/1/12345/"
                            // passes.
                            ifErr = 5;
                        }
                    }
                    else if (arrTkn[0] == "k")
                    {
                        // "k": arrTkn[3] is a mode from "0" to "3". In mode "3" only the first
                        // value is used, and it must be 6 numeric characters; in the other modes
                        // both values must be. Example: "k/123456//3/" passes in mode 3, and
                        // "k/123456/654321/0/" passes in mode 0.
                        decimal n;
                        if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            // Example: "k/abc/123456/0/" reports code 5.
                            ifErr = 5;
                        }

                        // The second value is parsed only outside mode "3", so in that mode it may
                        // be empty or free text.
                        if (arrTkn[3] != "3" && !decimal.TryParse(arrTkn[2], out n))
                        {
                            // This check is not gated on the one above, so a line that fails both
                            // parses still ends with code 5.
                            ifErr = 5;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[3] == "3")
                            {
                                if (arrTkn[1].Length < 6)
                                {
                                    // Example: "k/12345//3/" reports code 3.
                                    ifErr = 3;
                                }
                                if (arrTkn[1].Length > 6)
                                {
                                    // Example: "k/1234567//3/" reports code 2.
                                    ifErr = 2;
                                }
                            }
                            else
                            {
                                if (arrTkn[1].Length < 6 || arrTkn[2].Length < 6)
                                {
                                    // Example: "k/123456/12345/0/" reports code 3.
                                    ifErr = 3;
                                }
                                if (arrTkn[1].Length > 6 || arrTkn[2].Length > 6)
                                {
                                    // This test is not exclusive with the short test above, so
                                    // "k/12345/1234567/0/" ends with code 2.
                                    ifErr = 2;
                                }
                            }
                        }

                        // The mode is validated after the lengths. An invalid mode is therefore
                        // first checked as a two-value mode. A mode longer than one character
                        // reports code 2, and a single character other than "0" to "3" reports
                        // code 5. An empty mode passes here and counts as a two-value mode above.
                        if (ifErr == 0)
                        {
                            if (arrTkn[3].Length > 1)
                            {
                                // Example: "k/123456/654321/00/" is checked as a two-value mode
                                // and passes the lengths. It then reports code 2 for its
                                // two-character mode.
                                ifErr = 2;
                            }
                            else if (arrTkn[3].Length == 1 && arrTkn[3] != "0" && arrTkn[3] != "1" && arrTkn[3] != "2" && arrTkn[3] != "3")
                            {
                                // Example: "k/123456/654321/7/" reports code 5.
                                ifErr = 5;
                            }
                        }
                    }
                    else if (arrTkn[0] == "z")
                    {
                        // "z" uses the same modes as "k", but its values need 1 to 4 characters
                        // instead of exactly 6. Example: "z/12//3/" passes in mode 3.
                        decimal n;
                        if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            // Example: "z/abc/12/0/" reports code 5.
                            ifErr = 5;
                        }

                        if (arrTkn[3] != "3" && !decimal.TryParse(arrTkn[2], out n))
                        {
                            // Example: "z/12/ab/0/" reports code 5, while in "z/12/ab/3/" the
                            // second value is not parsed and the line passes.
                            ifErr = 5;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[3] == "3")
                            {
                                if (arrTkn[1].Length == 0)
                                {
                                    ifErr = 3;
                                }
                                if (arrTkn[1].Length > 4)
                                {
                                    // Example: "z/12345//3/" reports code 2.
                                    ifErr = 2;
                                }
                            }
                            else
                            {
                                if (arrTkn[1].Length == 0 || arrTkn[2].Length == 0)
                                {
                                    ifErr = 3;
                                }
                                if (arrTkn[1].Length > 4 || arrTkn[2].Length > 4)
                                {
                                    // Example: "z/12/12345/0/" reports code 2.
                                    ifErr = 2;
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[3].Length > 1)
                            {
                                // Example: "z/12/34/03/" reports code 2 for its two-character
                                // mode.
                                ifErr = 2;
                            }
                            else if (arrTkn[3].Length == 1 && arrTkn[3] != "0" && arrTkn[3] != "1" && arrTkn[3] != "2" && arrTkn[3] != "3")
                            {
                                // Example: "z/12/34/5/" reports code 5.
                                ifErr = 5;
                            }
                        }
                    }
                    else if (arrTkn[0] == "l")
                    {
                        // "l": two numeric values, then a third made only of digits and dots.
                        decimal n;
                        if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            // Example: "l/a/2/1.5/" reports code 5, and the third value is not
                            // scanned.
                            ifErr = 5;
                        }

                        if (!decimal.TryParse(arrTkn[2], out n))
                        {
                            ifErr = 5;
                        }

                        if (ifErr == 0)
                        {
                            // This scan accepts only '.' and the digits 0 to 9, and unlike
                            // TryParse it does not depend on culture. An empty field passes, and
                            // so do "1.2.3" and "."; signs, commas and blanks fail. The same scan
                            // recurs for many fields below.
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[3].Length; j++)
                            {
                                sdotsep = arrTkn[3].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    // Example: "l/1/2/1,5/" stops at the comma with code 5, while
                                    // "l/1/2/1.2.3/" passes.
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }
                    }
                }

                // All three commands here need exactly five fields.
                if (!iFind && tk1Arr.IndexOf(arrTkn[0]) > -1)
                {
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 5)
                    {
                        // Example: "G/1/0/1/" has cnt 4 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 5)
                    {
                        // Example: "C/1/a/b/10100000/x/" has cnt 6 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "G")
                    {
                        // "G": the first value is numeric with 1 to 3 characters, the second is
                        // exactly "0", the third is "0" or "1", and the fourth is numeric with up
                        // to 5 characters and must fall within the ranges below.
                        decimal Value;
                        // Trace: "G/12/0/1/105/" parses 12, which has two characters. It then
                        // finds "0" and "1" in the next fields and parses 105, which lies in the
                        // range 100 to 109, so the line passes.
                        if (!decimal.TryParse(arrTkn[1], out Value))
                        {
                            ifErr = 5;
                        }
                        else if (arrTkn[1].Length == 0)
                        {
                            ifErr = 3;
                        }
                        else if (arrTkn[1].Length > 3)
                        {
                            // Example: "G/1234/0/1/1/" reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[2] != "0")
                        {
                            // Example: "G/1/1/1/1/" reports code 5, since only "0" passes here.
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[3] != "0" && arrTkn[3] != "1")
                        {
                            // Example: "G/1/0/2/1/" reports code 5.
                            ifErr = 5;
                        }

                        if (ifErr == 0)
                        {
                            if (!decimal.TryParse(arrTkn[4], out Value))
                            {
                                // Example: "G/1/0/1/x/" and "G/1/0/1//" report code 5.
                                ifErr = 5;
                            }
                            else if (arrTkn[4].Length == 0)
                            {
                                ifErr = 3;
                            }
                            else if (arrTkn[4].Length > 5)
                            {
                                // Example: "G/1/0/1/123456/" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                // Among non-negative values, the accepted ones are: 1 to 65 except
                                // 28, 30, 38, 41, 50 and 51; 100 to 109; 120 to 129; 151 to 210;
                                // and 2001 to 52000. Example: 105 passes, while 115 and 300 report
                                // code 5. Convert.ToInt32 throws on parsed text that is not an
                                // integer, such as "1.5".
                                Int32 v = Convert.ToInt32(arrTkn[4]);
                                // Example: 28 and 0 report code 5, while 27 and 29 pass.
                                if (v == 0 || v == 28 || v == 30 || v == 38 || v == 41 || v == 50 || v == 51)
                                {
                                    ifErr = 5;
                                }
                                else if (v > 65 && v < 100)
                                {
                                    // Example: 80 reports code 5, while 65 passes.
                                    ifErr = 5;
                                }
                                else if (v > 109 && v < 120)
                                {
                                    // Example: 115 reports code 5.
                                    ifErr = 5;
                                }
                                else if (v > 129 && v < 151)
                                {
                                    // Example: 140 reports code 5, and 151 passes.
                                    ifErr = 5;
                                }
                                else if (v > 210 && v < 2001)
                                {
                                    // Example: 300 reports code 5, and 2001 passes.
                                    ifErr = 5;
                                }
                                else if (v > 52000)
                                {
                                    // Example: 52001 reports code 5. The five-character limit
                                    // above keeps the value below 100000.
                                    ifErr = 5;
                                }
                            }
                        }
                    }
                    else if (arrTkn[0] == "<")
                    {
                        // "<": the first two values are "0" or "1", the third has at most 70
                        // characters, and the fourth is optional and must then be 10 to 900.
                        // Example: "</1/0/text/250/" passes.
                        if (arrTkn[1] != "0" && arrTkn[1] != "1")
                        {
                            // Example: "</2/0/text//" reports code 5.
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[2] != "0" && arrTkn[2] != "1")
                        {
                            // Example: "</1/5/text//" reports code 5.
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[3].Length > 70)
                        {
                            // Example: a third value of 71 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 0)
                        {
                            // An empty fourth value skips this check, so "</1/0/text//" passes.
                            decimal Value;
                            if (!decimal.TryParse(arrTkn[4], out Value))
                            {
                                ifErr = 5;
                            }
                            else
                            {
                                Int32 v = Convert.ToInt32(arrTkn[4]);
                                if (v < 10 || v > 900)
                                {
                                    // Example: "</1/0/text/9/" and "</1/0/text/901/" report code
                                    // 5, while 10 and 900 pass.
                                    ifErr = 5;
                                }
                            }
                        }
                    }
                    else if (arrTkn[0] == "C")
                    {
                        // "C": the first value is 1 to 10, the second has at most 16 characters,
                        // the third at most 5, and the fourth is exactly eight characters of "0"
                        // or "1", such as "10100000". The length limits on the second and third
                        // values report code 5, not 2.
                        if (arrTkn[1].Length == 0)
                        {
                            // Example: "C//a/b/10100000/" reports code 5.
                            ifErr = 5;
                        }
                        else
                        {
                            decimal Value;
                            if (!decimal.TryParse(arrTkn[1], out Value))
                            {
                                // Example: "C/x/a/b/10100000/" reports code 5.
                                ifErr = 5;
                            }
                            else if (Convert.ToInt16(arrTkn[1]) == 0 || Convert.ToInt16(arrTkn[1]) > 10)
                            {
                                // Example: "C/0/a/b/10100000/" and "C/11/a/b/10100000/" report
                                // code 5, while a first value of 10 passes this test.
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 16)
                        {
                            // Example: a second value of 17 characters reports code 5.
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[3].Length > 5)
                        {
                            // Example: "C/1/a/123456/10100000/" reports code 5.
                            ifErr = 5;
                        }

                        if (ifErr == 0)
                        {
                            // The two length tests together require exactly 8 characters.
                            if (arrTkn[4].Length < 8 || arrTkn[4].Length > 8)
                            {
                                // Example: "C/1/a/b/1010/" reports code 5.
                                ifErr = 5;
                            }
                            else
                            {
                                // Every character must be "0" or "1", and the first other
                                // character stops the scan with code 5. The same 8-character check
                                // recurs in several commands below.
                                for (int j = 0; j < 8; j++)
                                {
                                    if (arrTkn[4].Substring(j, 1) != "0" && arrTkn[4].Substring(j, 1) != "1")
                                    {
                                        // Example: "C/1/a/b/1010000X/" reaches its last character
                                        // and stops with code 5.
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }
                        }
                    }
                }

                // Commands here need at least six fields. "5" accepts seven, while "b" and "$"
                // need exactly six.
                if (!iFind && tk5Arr.IndexOf(arrTkn[0]) > -1)
                {
                    // The count tests here are not chained, but for any cnt at most one of them
                    // can hold.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 6)
                    {
                        // Example: "5/1/2/3/4/" has cnt 5 and reports code 1.
                        ifErr = 1;
                    }

                    // For "5" with cnt 6, arrTkn[6] is the empty tail entry, so its optional last
                    // field reads as empty.
                    if (arrTkn[0] == "5")
                    {
                        if (cnt > 7)
                        {
                            // Example: "5" with eight fields has cnt 8 and reports code 4.
                            ifErr = 4;
                        }
                    }
                    else if (cnt > 6)
                    {
                        // Example: "b/1/2/3/4/5/6/" has cnt 7 and reports code 4.
                        ifErr = 4;
                    }

                    // Trace for "5": "5/1/1.5/a/b/c/PE/" has cnt 7. 1 parses with one character
                    // and 1.5 is digits and dots. a and c are short, b is not checked, and "PE" is
                    // a listed code, so the line passes.
                    if (ifErr == 0)
                    {
                        // "5": the first value is 1 or 2 numeric characters, the second is digits
                        // and dots, the third and fifth have at most 20 characters, and the fourth
                        // is not checked. The sixth is optional and must then be one of the three
                        // listed two-letter codes.
                        if (arrTkn[0] == "5")
                        {
                            if (arrTkn[1].Length == 0)
                            {
                                // Example: "5//1/a/b/c/" reports code 3.
                                ifErr = 3;
                            }
                            else
                            {
                                decimal Value;
                                if (!decimal.TryParse(arrTkn[1], out Value))
                                {
                                    // Example: "5/x/1/a/b/c/" reports code 5.
                                    ifErr = 5;
                                }
                                else if (arrTkn[1].Length > 2)
                                {
                                    // Example: "5/123/1/a/b/c/" reports code 2.
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[2].Length; j++)
                                {
                                    sdotsep = arrTkn[2].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        // Example: a second value of "1,5" reports code 5, while
                                        // an empty one passes.
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[3].Length > 20)
                            {
                                // Example: a third value of 21 characters reports code 2.
                                ifErr = 2;
                            }

                            if (ifErr == 0 && arrTkn[5].Length > 20)
                            {
                                ifErr = 2;
                            }

                            if (ifErr == 0 && arrTkn[6].Length > 0)
                            {
                                // A length of 1 or more than 2 is rejected first. A two-character
                                // value must then match one of the listed codes exactly, including
                                // case.
                                if (arrTkn[6].Length == 1 || arrTkn[6].Length > 2)
                                {
                                    // Example: "P" and "PCX" report code 5.
                                    ifErr = 5;
                                }
                                else if (arrTkn[6] != "PC" && arrTkn[6] != "PE" && arrTkn[6] != "NR")
                                {
                                    // Example: "pc" reports code 5 because the comparison is
                                    // case-sensitive.
                                    ifErr = 5;
                                }
                            }
                        }
                        else if (arrTkn[0] == "b")
                        {
                            // "b": all five values must parse, so none may be empty. Each then has
                            // at most 5 characters and a value of at most 100. Example:
                            // "b/10/20/30/40/100/" passes, and 101 in any field reports code 5.
                            decimal n;
                            Int32 bv;
                            // The five parse checks are not gated on one another, so any failing
                            // value leaves code 5. Example: "b/1//3/4/5/" reports code 5 for its
                            // empty second value.
                            if (!decimal.TryParse(arrTkn[1], out n))
                            {
                                ifErr = 5;
                            }

                            if (!decimal.TryParse(arrTkn[2], out n))
                            {
                                ifErr = 5;
                            }

                            if (!decimal.TryParse(arrTkn[3], out n))
                            {
                                ifErr = 5;
                            }

                            if (!decimal.TryParse(arrTkn[4], out n))
                            {
                                ifErr = 5;
                            }

                            if (!decimal.TryParse(arrTkn[5], out n))
                            {
                                ifErr = 5;
                            }

                            // The length test and the range test are not exclusive, so a
                            // 6-character value above 100 ends with code 5.
                            if (ifErr == 0 && arrTkn[1].Length > 0)
                            {
                                if (arrTkn[1].Length > 5)
                                {
                                    ifErr = 2;
                                }
                                // Int32.TryParse takes no decimal point, so a value such as "1.5",
                                // which passed decimal.TryParse, reports code 5 here.
                                if (!Int32.TryParse(arrTkn[1], out bv) || bv > 100)
                                {
                                    ifErr = 5;
                                }
                            }
                            if (ifErr == 0 && arrTkn[2].Length > 0)
                            {
                                if (arrTkn[2].Length > 5)
                                {
                                    ifErr = 2;
                                }
                                // Each later value gets the same pair of tests. Example:
                                // "b/10/101/30/40/50/" reports code 5 on its second value.
                                if (!Int32.TryParse(arrTkn[2], out bv) || bv > 100)
                                {
                                    ifErr = 5;
                                }
                            }
                            if (ifErr == 0 && arrTkn[3].Length > 0)
                            {
                                if (arrTkn[3].Length > 5)
                                {
                                    ifErr = 2;
                                }
                                if (!Int32.TryParse(arrTkn[3], out bv) || bv > 100)
                                {
                                    ifErr = 5;
                                }
                            }
                            if (ifErr == 0 && arrTkn[4].Length > 0)
                            {
                                if (arrTkn[4].Length > 5)
                                {
                                    ifErr = 2;
                                }
                                if (!Int32.TryParse(arrTkn[4], out bv) || bv > 100)
                                {
                                    ifErr = 5;
                                }
                            }
                            if (ifErr == 0 && arrTkn[5].Length > 0)
                            {
                                if (arrTkn[5].Length > 5)
                                {
                                    ifErr = 2;
                                }
                                if (!Int32.TryParse(arrTkn[5], out bv) || bv > 100)
                                {
                                    ifErr = 5;
                                }
                            }
                        }
                        else if (arrTkn[0] == "$")
                        {
                            // "$": the first value is a single numeric character, the next three
                            // are numeric with 1 to 3 characters each, and the fifth is free text
                            // of up to 64 characters. Example: "$/1/10/20/300/text/" passes.
                            decimal n;
                            if (!decimal.TryParse(arrTkn[1], out n))
                            {
                                // Example: "$/a/1/1/1/x/" reports code 5.
                                ifErr = 5;
                            }
                            else if (arrTkn[1].Length > 1)
                            {
                                // Example: "$/12/1/1/1/x/" reports code 2.
                                ifErr = 2;
                            }

                            if (ifErr == 0)
                            {
                                // An empty value fails these parses with code 5, so the
                                // short-value test below is never reached for it. Example:
                                // "$/1//1/1/x/" reports code 5.
                                if (!decimal.TryParse(arrTkn[2], out n))
                                {
                                    ifErr = 5;
                                }

                                if (!decimal.TryParse(arrTkn[3], out n))
                                {
                                    ifErr = 5;
                                }

                                if (!decimal.TryParse(arrTkn[4], out n))
                                {
                                    ifErr = 5;
                                }

                                if (ifErr == 0)
                                {
                                    if (arrTkn[2].Length < 1 || arrTkn[3].Length < 1 || arrTkn[4].Length < 1)
                                    {
                                        ifErr = 3;
                                    }

                                    // Not exclusive with the short test above, so a value that is
                                    // too long wins with code 2.
                                    if (arrTkn[2].Length > 3 || arrTkn[3].Length > 3 || arrTkn[4].Length > 3)
                                    {
                                        // Example: "$/1/1000/1/1/x/" reports code 2.
                                        ifErr = 2;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[5].Length > 64)
                            {
                                // Example: a fifth value of 65 characters reports code 2.
                                ifErr = 2;
                            }
                        }
                    }
                }

                // Commands here need exactly seven fields, except "x", which accepts four to
                // seven.
                if (!iFind && tk4Arr.IndexOf(arrTkn[0]) > -1)
                {
                    iFind = true;
                    ifErr = 0;
                    // For "x" with fewer than seven fields, only the lower bound of four applies.
                    // Every other command here needs all seven.
                    if (cnt < 4 || (cnt < 7 && arrTkn[0] != "x"))
                    {
                        // Example: "x/1/2/" has cnt 3 and reports code 1, and "4/1/a/b/0/" has cnt
                        // 5 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 7)
                    {
                        // Example: any command here with eight fields has cnt 8 and reports code
                        // 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "4")
                    {
                        // "4": the first value is digits and dots, the second has at most 16
                        // characters, the third at most 20, and the fourth to sixth are each "0"
                        // or "1".
                        dotSep = ".0123456789";
                        string sdotsep = string.Empty;
                        for (int j = 0; j < arrTkn[1].Length; j++)
                        {
                            sdotsep = arrTkn[1].Substring(j, 1);
                            if (dotSep.IndexOf(sdotsep) == -1)
                            {
                                // Trace: "4/1.5/abc/def/0/1/0/" scans 1.5, finds abc and def
                                // within their limits and three values of "0" or "1", and passes.
                                // "4/1,5/abc/def/0/1/0/" stops at the comma with code 5.
                                ifErr = 5;
                                break;
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 16)
                        {
                            // Example: a second value of 17 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[3].Length > 20)
                        {
                            // Example: a third value of 21 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[4] != "0" && arrTkn[4] != "1")
                        {
                            // Example: "4/1/a/b/2/1/0/" reports code 5.
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[5] != "0" && arrTkn[5] != "1")
                        {
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[6] != "0" && arrTkn[6] != "1")
                        {
                            ifErr = 5;
                        }
                    }
                    else if (arrTkn[0] == "x")
                    {
                        //arrTkn[0] == "x" command
                        decimal n;
                        // "x": the first value is 1 or 2 numeric characters and at most 17. The
                        // second and third are numeric with at most 5 characters. The last three
                        // fields are optional and are read only when the line has them.
                        if (arrTkn[1].Length == 0)
                        {
                            // Example: "x//1/2/" reports code 3.
                            ifErr = 3;
                        }
                        else if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            // Example: "x/a/1/2/" reports code 5.
                            ifErr = 5;
                        }
                        else
                        {
                            if (arrTkn[1].Length > 2)
                            {
                                ifErr = 2;
                            }
                            // Runs even after the length test set code 2, so "100" ends with code
                            // 5.
                            if (Convert.ToInt16(arrTkn[1]) > 17)
                            {
                                // Example: "x/18/1/2/" reports code 5, and "x/17/1/2/" passes this
                                // test.
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0)
                        {
                            // These two parse checks and the length test below all run, one after
                            // another. The length test runs last, so its code wins.
                            if (!decimal.TryParse(arrTkn[2], out n))
                            {
                                ifErr = 5;
                            }
                            if (!decimal.TryParse(arrTkn[3], out n))
                            {
                                ifErr = 5;
                            }
                            // Not gated on the parse checks just above, so a 6-character
                            // non-numeric value ends with code 2 rather than 5.
                            if (arrTkn[2].Length > 5 || arrTkn[3].Length > 5)
                            {
                                // Example: "x/1/123456/2/" reports code 2.
                                ifErr = 2;
                            }
                        }

                        // The cnt tests keep the reads inside arrTkn; with cnt 4 there is no
                        // arrTkn[5]. The fourth field, when present, must be numeric with exactly
                        // 4 or 6 characters, such as "1234" or "123456".
                        if (ifErr == 0 && cnt > 4 && arrTkn[4].Length > 0)
                        {
                            if (!decimal.TryParse(arrTkn[4], out n))
                            {
                                // Example: "x/1/1/1/abcd/" reports code 5.
                                ifErr = 5;
                            }
                            else if (arrTkn[4].Length == 1 ||
                                     arrTkn[4].Length == 2 ||
                                     arrTkn[4].Length == 3 ||
                                     arrTkn[4].Length == 5 ||
                                     arrTkn[4].Length > 6)
                            {
                                // Example: "x/1/1/1/12345/" reports code 2, while "x/1/1/1/1234/"
                                // passes.
                                ifErr = 2;
                            }
                        }

                        // The fifth field has at most 30 characters and the sixth at most 50, each
                        // read only when the line reaches it.
                        if (ifErr == 0 && cnt > 5 && arrTkn[5].Length > 0 && arrTkn[5].Length > 30)
                        {
                            // Example: a fifth value of 31 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && cnt > 6 && arrTkn[6].Length > 0 && arrTkn[6].Length > 50)
                        {
                            // Example: a sixth value of 51 characters reports code 2.
                            ifErr = 2;
                        }
                    }
                    else if (arrTkn[0] == "[")
                    {
                        //arrTkn[0] == "[" command
                        decimal n;
                        // "[": the first value is numeric with 1 to 3 characters, the second is
                        // one digit, the third is one of "0" to "3", and the fourth is a two-digit
                        // code. The fifth is optional and limited according to that code, and the
                        // sixth has 1 to 900 characters.
                        if (arrTkn[1].Length == 0)
                        {
                            // Example: "[//1/0/65/11/x/" reports code 3.
                            ifErr = 3;
                        }
                        else if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            ifErr = 5;
                        }
                        else if (arrTkn[1].Length > 3)
                        {
                            // Example: "[/1234/1/0/65/11/x/" reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[2].Length < 1)
                            {
                                // Example: "[/16//0/65/11/x/" reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[2].Length > 1)
                            {
                                // Example: "[/16/12/0/65/11/x/" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                // The length-1 test before IndexOf is what turns this substring
                                // search into a single-character membership test.
                                string Code = "0123456789";
                                string testStr = arrTkn[2];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    // Example: "[/16/a/0/65/11/x/" reports code 5.
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[3].Length < 1)
                            {
                                ifErr = 3;
                            }
                            else if (arrTkn[3].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                // Restricts the third value to "0", "1", "2" or "3".
                                string Code = "0123";
                                string testStr = arrTkn[3];
                                // Example: a third value of "4" reports code 5.
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[4].Length < 2)
                            {
                                // Example: a fourth value of "6" reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[4].Length > 2)
                            {
                                // Example: a fourth value of "650" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                // Accepted codes are 65 to 70, 73 and 99. Codes 71, 72, 74 to 98
                                // and anything below 65 report code 5. The field is exactly two
                                // characters long but is not parsed first, so a non-digit pair
                                // makes Convert.ToInt32 throw.
                                Int32 k = Convert.ToInt32(arrTkn[4]);
                                if (k < 65)
                                {
                                    // Example: "64" reports code 5, and so does "07", which
                                    // converts to 7.
                                    ifErr = 5;
                                }
                                else if (k > 73)
                                {
                                    // The pair of tests means k must equal 99.
                                    if (k < 99 || k > 99)
                                    {
                                        // Example: "80" and "98" report code 5.
                                        ifErr = 5;
                                    }
                                }
                                else if (k == 71 || k == 72)
                                {
                                    // Example: "71" reports code 5, while "70" and "73" pass.
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0)
                        {
                            decimal n2;
                            // An empty fifth value skips the whole check. Example:
                            // "[/1/0/0/65//x/" passes.
                            if (!decimal.TryParse(arrTkn[5], out n2))
                            {
                                ifErr = 5;
                            }
                            else
                            {
                                // Allowed fifth values per code: 65 exactly 11, 66 exactly 2, 67
                                // exactly 12, 68 exactly 7, 69 from 2 to 126, 70 exactly 5, and 73
                                // from 3 to 126. Code 99 depends on the first value. The code is
                                // compared as text, so it must be written as the two digits shown.
                                Int32 k = Convert.ToInt32(arrTkn[5]);
                                // Trace: "[/1/0/0/65/11/x/" has code 65, so the fifth value must
                                // be 11. It is, and the last field "x" is within 900 characters,
                                // so the line passes; with 10 it reports code 5.
                                if (arrTkn[4] == "65")
                                {
                                    if (k < 11 || k > 11)
                                    {
                                        ifErr = 5;
                                    }
                                }
                                else if (arrTkn[4] == "66")
                                {
                                    // Example: code 66 with a fifth value of 3 reports code 5.
                                    if (k < 2 || k > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                                else if (arrTkn[4] == "67")
                                {
                                    if (k < 12 || k > 12)
                                    {
                                        ifErr = 5;
                                    }
                                }
                                else if (arrTkn[4] == "68")
                                {
                                    if (k < 7 || k > 7)
                                    {
                                        ifErr = 5;
                                    }
                                }
                                else if (arrTkn[4] == "69")
                                {
                                    // Example: code 69 with a fifth value of 127 reports code 5,
                                    // while 126 passes.
                                    if (k < 2 || k > 126)
                                    {
                                        ifErr = 5;
                                    }
                                }
                                else if (arrTkn[4] == "70")
                                {
                                    if (k < 5 || k > 5)
                                    {
                                        ifErr = 5;
                                    }
                                }
                                else if (arrTkn[4] == "73")
                                {
                                    // Example: code 73 with a fifth value of 2 reports code 5.
                                    if (k < 3 || k > 126)
                                    {
                                        ifErr = 5;
                                    }
                                }
                                else if (arrTkn[4] == "99")
                                {
                                    // For code 99, a first value of "16" allows 2 to 100 and "24"
                                    // allows 2 to 280. "32" and "40" allow 2 to 280 when the
                                    // second value is "0" and 2 to 700 when it is "1". Any other
                                    // first value leaves the fifth field unchecked. Example:
                                    // "[/24/0/0/99/250/data/" passes, and with 300 it reports code
                                    // 5.
                                    if (arrTkn[1] == "16")
                                    {
                                        // Example: "[/16/0/0/99/101/x/" reports code 5.
                                        if (k < 2 || k > 100)
                                        {
                                            ifErr = 5;
                                        }
                                    }
                                    else if (arrTkn[1] == "24")
                                    {
                                        if (k < 2 || k > 280)
                                        {
                                            ifErr = 5;
                                        }
                                    }
                                    else if (arrTkn[1] == "32")
                                    {
                                        // A second value other than "0" or "1" leaves the fifth
                                        // field unchecked here. The second value was already
                                        // limited to one digit above.
                                        if (arrTkn[2] == "0")
                                        {
                                            if (k < 2 || k > 280)
                                            {
                                                ifErr = 5;
                                            }
                                        }
                                        else if (arrTkn[2] == "1")
                                        {
                                            // Example: "[/32/1/0/99/700/x/" passes, and 701
                                            // reports code 5.
                                            if (k < 2 || k > 700)
                                            {
                                                ifErr = 5;
                                            }
                                        }
                                    }
                                    else if (arrTkn[1] == "40")
                                    {
                                        if (arrTkn[2] == "0")
                                        {
                                            if (k < 2 || k > 280)
                                            {
                                                ifErr = 5;
                                            }
                                        }
                                        else if (arrTkn[2] == "1")
                                        {
                                            if (k < 2 || k > 700)
                                            {
                                                ifErr = 5;
                                            }
                                        }
                                    }
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            // The last field is required and may hold up to 900 characters.
                            if (arrTkn[6].Length == 0)
                            {
                                // Example: "[/1/0/0/65/11//" reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[6].Length > 900)
                            {
                                // Example: a last field of 901 characters reports code 2.
                                ifErr = 2;
                            }
                        }
                    }
                    else if (arrTkn[0] == ".")
                    {
                        // ".": the first value is 1 to 10, the second has at most 30 characters,
                        // the third at most 5, and the fourth is "0", "1" or "2". The fifth and
                        // sixth are each eight characters of "0" or "1".
                        decimal n;
                        // Trace: "./1/name/abc/0/10100000/11110000/" parses 1 and keeps name and
                        // abc within 30 and 5 characters. It finds "0" in "012", and both
                        // 8-character fields hold only 0 and 1, so the line passes.
                        if (!decimal.TryParse(arrTkn[1], out n))
                        {
                            ifErr = 5;
                        }
                        else
                        {
                            // Convert.ToInt16 needs integer text within its range, so a fraction
                            // accepted by TryParse throws here.
                            Int32 sno = Convert.ToInt16(arrTkn[1]);
                            // Example: a first value of "0" or "11" reports code 5.
                            if (sno == 0 || sno > 10)
                            {
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 30)
                        {
                            // Example: a second value of 31 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[3].Length > 5)
                        {
                            // Example: a third value of 6 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[4].Length < 1)
                            {
                                // Example: an empty fourth value reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[4].Length > 1)
                            {
                                // Example: a fourth value of "12" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "012";
                                string testStr = arrTkn[4];
                                // Example: a fourth value of "3" reports code 5.
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[5].Length < 8)
                            {
                                // Example: a fifth value of "1010" reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[5].Length > 8)
                            {
                                // Example: a fifth value of nine characters reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                for (int k = 0; k < 8; k++)
                                {
                                    if (arrTkn[5].Substring(k, 1) != "0" && arrTkn[5].Substring(k, 1) != "1")
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[6].Length < 8)
                            {
                                ifErr = 3;
                            }
                            else if (arrTkn[6].Length > 8)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                for (int k = 0; k < 8; k++)
                                {
                                    if (arrTkn[6].Substring(k, 1) != "0" && arrTkn[6].Substring(k, 1) != "1")
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }
                        }
                    }
                }

                // Commands here need at least eight fields. "3" accepts up to ten, and "E" needs
                // exactly eight.
                if (!iFind && tk3Arr.IndexOf(arrTkn[0]) > -1)
                {
                    // Both commands of this list have their own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 8)
                    {
                        // Example: "3/S/x/" has cnt 3 and reports code 1.
                        ifErr = 1;
                    }

                    if (arrTkn[0] == "3")
                    {
                        if (cnt > 10)
                        {
                            // Example: "3" with eleven fields has cnt 11 and reports code 4.
                            ifErr = 4;
                        }
                    }
                    else if (cnt > 8)
                    {
                        // Example: "E" with nine fields has cnt 9 and reports code 4.
                        ifErr = 4;
                    }

                    if (ifErr == 0 && !(arrTkn[0] == "Y"))
                    {
                        // "3": the first value is one of "S", "V", "R", "F" or "N". The second is
                        // required, with a model-dependent maximum. The third has at most 30
                        // characters. The fourth, fifth and seventh are digits and dots, and the
                        // sixth is 1 or 2 numeric characters. The eighth is optional, from "N1" to
                        // "N6" in either case, and the ninth is optional "0" or "1".
                        if (arrTkn[0] == "3")
                        {
                            // Trace on a model with neither tested marker:
                            // "3/S/1/desc/1.00/2/1/3/N1/1/" has cnt 10. S is listed, 1 and desc
                            // are within their limits, 1.00, 2 and 3 are digits and dots, and 1
                            // parses. "N1" is listed and the last value is "1", so the line
                            // passes.
                            if (arrTkn[1].Length < 1)
                            {
                                // Example: "3//1/desc/" followed by the other fields reports code
                                // 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[1].Length > 1)
                            {
                                // Example: a first value of "SV" reports code 2.
                                ifErr = 2;
                            }
                            else if (arrTkn[1] != "S" && arrTkn[1] != "V" && arrTkn[1] != "R" && arrTkn[1] != "F" && arrTkn[1] != "N")
                            {
                                // Example: a first value of "X" reports code 5, and so does a
                                // lowercase "s", since this test is case-sensitive.
                                ifErr = 5;
                            }
                            // Not gated, and compared case-insensitively. On models whose Model
                            // contains the tested marker, "R" is rejected with code 5, overriding
                            // any code set just above.
                            if (Model.ToUpper().Contains("RT") && arrTkn[1].ToUpper() == "R")
                            {
                                // Example: on such a model a first value of "R" passes the list
                                // test above and then reports code 5 here.
                                ifErr = 5;
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[2].Length < 1)
                                {
                                    // Example: an empty second value reports code 3, and the
                                    // length tests below cannot then also hold.
                                    ifErr = 3;
                                }

                                // Model is matched case-insensitively. One model family allows 30
                                // characters here, and all others allow 20.
                                if (Model.ToUpper().Contains("HYDRA"))
                                { 
                                    if (arrTkn[2].Length > 30)
                                    {
                                        // Example: a second value of 31 characters reports code 2
                                        // on that family.
                                        ifErr = 2;
                                    }
                                }
                                else if (arrTkn[2].Length > 20)
                                {
                                    // Example: a second value of 21 characters reports code 2 on
                                    // every other model.
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0 && arrTkn[3].Length > 30)
                            {
                                // Example: a third value of 31 characters reports code 2.
                                ifErr = 2;
                            }

                            if (ifErr == 0 && arrTkn[4].Length > 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[4].Length; j++)
                                {
                                    sdotsep = arrTkn[4].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        // Example: a fourth value of "1,00" reports code 5.
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[5].Length > 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[5].Length; j++)
                                {
                                    sdotsep = arrTkn[5].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[6].Length < 1)
                                {
                                    // Example: an empty sixth value reports code 3.
                                    ifErr = 3;
                                }
                                else if (arrTkn[6].Length > 2)
                                {
                                    // Example: a sixth value of "123" reports code 2.
                                    ifErr = 2;
                                }
                                else
                                {
                                    decimal n;
                                    if (!decimal.TryParse(arrTkn[6], out n))
                                    {
                                        // Example: a sixth value of "ab" reports code 5.
                                        ifErr = 5;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[7].Length > 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[7].Length; j++)
                                {
                                    sdotsep = arrTkn[7].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            // The value is upper-cased before comparing, so "n3" is accepted like
                            // "N3".
                            if (ifErr == 0 && arrTkn[8].Length > 0 && arrTkn[8].ToUpper() != "N1" && arrTkn[8].ToUpper() != "N2" && arrTkn[8].ToUpper() != "N3" && arrTkn[8].ToUpper() != "N4" && arrTkn[8].ToUpper() != "N5" && arrTkn[8].ToUpper() != "N6")
                            {
                                // With cnt 8, arrTkn[8] is the empty tail entry and passes.
                                // Example: "N7" and "X1" report code 5.
                                ifErr = 5;
                            }

                            // Not gated on ifErr, so a bad value here reports code 5 even after an
                            // earlier code was set.
                            if (cnt > 9 && arrTkn[9].Length > 0)
                            {
                                if (arrTkn[9] != "0" && arrTkn[9] != "1")
                                {
                                    // A cnt above 9 means the line has ten fields here, so
                                    // arrTkn[9] is a real field. Example: a value of "2" reports
                                    // code 5.
                                    ifErr = 5;
                                }
                            }
                        }
                        else if (arrTkn[0] == "E")
                        {
                            // "E": the first value is 1 or 2 numeric characters, the second has 1
                            // to 25 characters, and the third 1 to 4. The fourth is required
                            // digits and dots. The fifth is optional numeric with up to 2
                            // characters. The sixth is "0", "1" or "2", and the seventh is eight
                            // characters of "0" or "1".
                            if (arrTkn[1].Length < 1)
                            {
                                // Trace: "E/1/name/abcd/1.5//0/10100000/" has cnt 8. 1 parses,
                                // name and abcd fit, 1.5 is digits and dots, and the empty fifth
                                // value is allowed. "0" is listed and the last field holds eight
                                // 0s and 1s, so the line passes.
                                ifErr = 3;
                            }
                            else if (arrTkn[1].Length > 2)
                            {
                                // Example: a first value of "123" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                decimal n;
                                if (!decimal.TryParse(arrTkn[1], out n))
                                {
                                    // Example: a first value of "a" reports code 5.
                                    ifErr = 5;
                                }
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[2].Length < 1)
                                {
                                    ifErr = 3;
                                }
                                else if (arrTkn[2].Length > 25)
                                {
                                    // Example: a second value of 26 characters reports code 2.
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[3].Length < 1)
                                {
                                    ifErr = 3;
                                }
                                else if (arrTkn[3].Length > 4)
                                {
                                    // Example: a third value of "abcde" reports code 2.
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[4].Length == 0)
                                {
                                    // Example: an empty fourth value reports code 3.
                                    ifErr = 3;
                                }
                                else
                                {
                                    dotSep = ".0123456789";
                                    string sdotsep = string.Empty;
                                    for (int j = 0; j < arrTkn[4].Length; j++)
                                    {
                                        sdotsep = arrTkn[4].Substring(j, 1);
                                        if (dotSep.IndexOf(sdotsep) == -1)
                                        {
                                            ifErr = 5;
                                            break;
                                        }
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[5].Length > 0)
                            {
                                if (arrTkn[5].Length > 2)
                                {
                                    // Example: a fifth value of "123" reports code 2.
                                    ifErr = 2;
                                }
                                else
                                {
                                    decimal n;
                                    if (!decimal.TryParse(arrTkn[5], out n))
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[6] != "0" && arrTkn[6] != "1" && arrTkn[6] != "2")
                            {
                                // Example: a sixth value of "3" reports code 5.
                                ifErr = 5;
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[7].Length < 8)
                                {
                                    // Example: a seventh value of "1010" reports code 3.
                                    ifErr = 3;
                                }
                                else if (arrTkn[7].Length > 8)
                                {
                                    ifErr = 2;
                                }
                                else
                                {
                                    for (int k = 0; k < 8; k++)
                                    {
                                        if (arrTkn[7].Substring(k, 1) != "0" && arrTkn[7].Substring(k, 1) != "1")
                                        {
                                            ifErr = 5;
                                            break;
                                        }
                                    }
                                }
                            }
                        }
                    }
                }

                // Commands here need at least nine fields. "@" needs exactly nine, while "D" and
                // "N" accept nine or ten.
                if (!iFind && tkAArr.IndexOf(arrTkn[0]) > -1)
                {
                    // All three commands of this list have their own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 9)
                    {
                        // Example: "@/1/" has cnt 2 and reports code 1.
                        ifErr = 1;
                    }

                    // With cnt 9, arrTkn[9] for "D" and "N" is the empty tail entry, so their
                    // optional last field reads as empty.
                    if (arrTkn[0] == "@")
                    {
                        if (cnt > 9)
                        {
                            // Example: "@" with ten fields has cnt 10 and reports code 4.
                            ifErr = 4;
                        }
                    }
                    else if (cnt > 10)
                    {
                        // Example: "D" with eleven fields has cnt 11 and reports code 4.
                        ifErr = 4;
                    }

                    if (ifErr == 0)
                    {
                        if (arrTkn[0] == "D")
                        {
                            // "D": the first value is numeric, and the second has 1 to 30
                            // characters. The third is an optional single digit from 1 to 5. The
                            // fourth and fifth are digits and dots. The sixth is eight characters
                            // of "0" or "1". The seventh is numeric and required, the eighth is
                            // digits and dots, and the ninth is optional, "1" to "6".
                            decimal n;
                            // Trace: "D/1/name//1.5/2/10100000/3/4.5/" has cnt 9, so arrTkn[9] is
                            // the empty tail. 1 parses, name fits, the third value is empty, 1.5
                            // and 2 are digits and dots, and the eight-character field holds 0s
                            // and 1s. 3 parses and 4.5 is digits and dots, so the line passes.
                            if (!decimal.TryParse(arrTkn[1], out n))
                            {
                                // Example: a first value of "x" reports code 5.
                                ifErr = 5;
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[2].Length < 1)
                                {
                                    // Example: an empty second value reports code 3.
                                    ifErr = 3;
                                }
                                else if (arrTkn[2].Length > 30)
                                {
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0 && arrTkn[3].Length > 0)
                            {
                                if (arrTkn[3].Length > 1)
                                {
                                    // Example: a third value of "12" reports code 2.
                                    ifErr = 2;
                                }
                                else if (!decimal.TryParse(arrTkn[3], out n))
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    // A single character that parses is a digit, so this Convert
                                    // cannot throw; "0" and "6" to "9" are rejected.
                                    Int32 sno = Convert.ToInt16(arrTkn[3]);
                                    if (sno == 0 || sno > 5)
                                    {
                                        // Example: a third value of "0" or "6" reports code 5.
                                        ifErr = 5;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[4].Length > 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[4].Length; j++)
                                {
                                    sdotsep = arrTkn[4].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[5].Length > 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[5].Length; j++)
                                {
                                    sdotsep = arrTkn[5].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[6].Length < 8)
                                {
                                    // Example: a sixth value of "101" reports code 3.
                                    ifErr = 3;
                                }
                                else if (arrTkn[6].Length > 8)
                                {
                                    ifErr = 2;
                                }
                                else
                                {
                                    for (int k = 0; k < 8; k++)
                                    {
                                        if (arrTkn[6].Substring(k, 1) != "0" && arrTkn[6].Substring(k, 1) != "1")
                                        {
                                            ifErr = 5;
                                            break;
                                        }
                                    }
                                }
                            }

                            if (ifErr == 0 && !decimal.TryParse(arrTkn[7], out n))
                            {
                                // An empty seventh value fails this parse and reports code 5, not
                                // 3.
                                ifErr = 5;
                            }

                            if (ifErr == 0 && arrTkn[8].Length > 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[8].Length; j++)
                                {
                                    sdotsep = arrTkn[8].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            // When given, the value must be exactly one of the texts "1" to "6".
                            if (ifErr == 0 && arrTkn[9].Length > 0 && arrTkn[9] != "1" && arrTkn[9] != "2" && arrTkn[9] != "3" && arrTkn[9] != "4" && arrTkn[9] != "5" && arrTkn[9] != "6")
                            {
                                // Example: a ninth value of "7" or "01" reports code 5.
                                ifErr = 5;
                            }
                        }
                        else if (arrTkn[0] == "N")
                        {
                            // "N" starts like "D": numeric, then 1 to 30 characters, then optional
                            // 1 to 5. It continues with an optional numeric value of up to 3
                            // characters, three digits-and-dots fields, six characters of "0" or
                            // "1" rather than eight, and an optional "1" to "6".
                            decimal n;
                            // Trace: "N/1/name//12/1/2/3/101010/" has cnt 9. The fourth value 12
                            // parses with three characters or fewer, arrTkn[5] to arrTkn[7] are
                            // digits, and arrTkn[8] is six 0s and 1s. The optional ninth value is
                            // the empty tail, so the line passes.
                            if (!decimal.TryParse(arrTkn[1], out n))
                            {
                                ifErr = 5;
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[2].Length < 1)
                                {
                                    ifErr = 3;
                                }
                                else if (arrTkn[2].Length > 30)
                                {
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0 && arrTkn[3].Length > 0)
                            {
                                if (arrTkn[3].Length > 1)
                                {
                                    ifErr = 2;
                                }
                                else if (!decimal.TryParse(arrTkn[3], out n))
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    Int32 sno = Convert.ToInt16(arrTkn[3]);
                                    if(sno == 0 || sno > 5)
                                    {
                                        // Example: a third value of "0" or "6" reports code 5.
                                        ifErr = 5;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[4].Length > 0)
                            {
                                if (!decimal.TryParse(arrTkn[4], out n))
                                {
                                    // Example: a fourth value of "ab" reports code 5.
                                    ifErr = 5;
                                }
                                else if (arrTkn[4].Length > 3)
                                {
                                    // Example: a fourth value of "1234" reports code 2.
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0 && arrTkn[5].Length > 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[5].Length; j++)
                                {
                                    sdotsep = arrTkn[5].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[6].Length > 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[6].Length; j++)
                                {
                                    sdotsep = arrTkn[6].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            if (ifErr == 0 && arrTkn[7].Length > 0)
                            {
                                dotSep = ".0123456789";
                                string sdotsep = string.Empty;
                                for (int j = 0; j < arrTkn[7].Length; j++)
                                {
                                    sdotsep = arrTkn[7].Substring(j, 1);
                                    if (dotSep.IndexOf(sdotsep) == -1)
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[8].Length < 6)
                                {
                                    // Example: an eighth value of "10101" reports code 3.
                                    ifErr = 3;
                                }
                                else if (arrTkn[8].Length > 6)
                                {
                                    // Example: the eight-character "10100000" that "D" takes
                                    // reports code 2 here.
                                    ifErr = 2;
                                }
                                else
                                {
                                    for (int k = 0; k < 6; k++)
                                    {
                                        if (arrTkn[8].Substring(k, 1) != "0" && arrTkn[8].Substring(k, 1) != "1")
                                        {
                                            ifErr = 5;
                                            break;
                                        }
                                    }
                                }
                            }

                            if(ifErr == 0 && arrTkn[9].Length > 0 && arrTkn[9] != "1" && arrTkn[9] != "2" && arrTkn[9] != "3" && arrTkn[9] != "4" && arrTkn[9] != "5" && arrTkn[9] != "6")
                            {
                                // Example: a ninth value of "7" reports code 5.
                                ifErr = 5;
                            }
                        }
                        else if (arrTkn[0] == "@")
                        {
                            // "@": the first value must occur within "123456789", so a single
                            // digit from 1 to 9 passes and "0" fails. Fields two to five are
                            // optional numeric. Six and seven are optional and, when given,
                            // exactly 6 numeric characters. The eighth is "0", "1" or "2".
                            if ("123456789".IndexOf(arrTkn[1]) == -1)
                            {
                                // Because this is a substring test, a run of consecutive digits
                                // such as "23" or "789" also passes, and so does an empty value.
                                // "0" and "13" report code 5.
                                ifErr = 5;
                            }


                            decimal n;
                            if (ifErr == 0 && arrTkn[2].Length > 0 && !decimal.TryParse(arrTkn[2], out n))
                            {
                                // Example: a second value of "x" reports code 5, and empty values
                                // in these four fields pass.
                                ifErr = 5;
                            }

                            if (ifErr == 0 && arrTkn[3].Length > 0 && !decimal.TryParse(arrTkn[3], out n))
                            {
                                ifErr = 5;
                            }

                            if (ifErr == 0 && arrTkn[4].Length > 0 && !decimal.TryParse(arrTkn[4], out n))
                            {
                                ifErr = 5;
                            }
                            
                            if (ifErr == 0 && arrTkn[5].Length > 0 && !decimal.TryParse(arrTkn[5], out n))
                            {
                                ifErr = 5;
                            }

                            if (ifErr == 0 && arrTkn[6].Length > 0)
                            {
                                // A length other than 6 reports code 5 here, not 2.
                                if (arrTkn[6].Length != 6)
                                {
                                    // Example: a sixth value of "12345" reports code 5.
                                    ifErr = 5;
                                }
                                else if (!decimal.TryParse(arrTkn[6], out n))
                                {
                                    // Example: a sixth value of "12345a" reports code 5.
                                    ifErr = 5;
                                }
                            }

                            if (ifErr == 0 && arrTkn[7].Length > 0)
                            {
                                if (arrTkn[7].Length != 6)
                                {
                                    ifErr = 5;
                                }
                                else if (!decimal.TryParse(arrTkn[7], out n))
                                {
                                    ifErr = 5;
                                }
                            }

                            if(ifErr == 0 && arrTkn[8] != "0" && arrTkn[8] != "1" && arrTkn[8] != "2")
                            {
                                // Trace: "@/1/2/3/4/5/123456/654321/0/" has cnt 9. Each optional
                                // value parses, both 6-character values parse and "0" is listed,
                                // so the line passes; a last value of "3" reports code 5.
                                ifErr = 5;
                            }
                        }
                    }
                }

                // Commands here need at least ten fields. "J" accepts up to fifteen, and "Y" needs
                // exactly ten.
                if (!iFind && tkYArr.IndexOf(arrTkn[0]) > -1)
                {
                    // Both commands of this list have their own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 10)
                    {
                        // Example: "J/a/" has cnt 2 and reports code 1.
                        ifErr = 1;
                    }

                    if (arrTkn[0] == "J")
                    {
                        if (cnt > 15)
                        {
                            // Example: "J" with sixteen fields has cnt 16 and reports code 4.
                            ifErr = 4;
                        }
                    }
                    else if (cnt > 10)
                    {
                        // Example: "Y" with eleven fields has cnt 11 and reports code 4.
                        ifErr = 4;
                    }

                    if (ifErr == 0)
                    {
                        if (arrTkn[0] == "J")
                        {
                            // Models whose Model contains the tested marker get limits per field
                            // on fields 1 to 14: 32 characters for 1 to 5, 8, 13 and 14; 28 for 6
                            // and 9; 8 for 7; 16 for 10; 5 for 11; and 2 for 12. All other models
                            // get 32 characters on fields 1 to 9. These checks are ungated, but
                            // all of them report code 2.
                            if (Model.ToUpper().Contains("RT"))
                            {
                                // With cnt 10, arrTkn[10] is the empty tail entry, so the test on
                                // it always passes. The cnt guards further down keep the reads of
                                // fields 11 to 14 inside arrTkn.
                                if (arrTkn[1].Length > 32)
                                {
                                    ifErr = 2;
                                }

                                if (arrTkn[2].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[3].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[4].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[5].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[6].Length > 28)
                                {
                                    ifErr = 2;
                                }
                                // Example: on such a model a seventh value of 9 characters reports
                                // code 2, where other models allow 32.
                                if (arrTkn[7].Length > 8)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[8].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[9].Length > 28)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[10].Length > 16)
                                {
                                    ifErr = 2;
                                }
                                // Example: on such a model, "J" with twelve fields and an eleventh
                                // value of "123456" reports code 2.
                                if (cnt > 11 && arrTkn[11].Length > 5)
                                {
                                    ifErr = 2;
                                }
                                if (cnt > 12 && arrTkn[12].Length > 2)
                                {
                                    ifErr = 2;
                                }
                                if (cnt > 13 && arrTkn[13].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (cnt > 14 && arrTkn[14].Length > 32)
                                {
                                    ifErr = 2;
                                }
                            }
                            else
                            {
                                // On other models only fields 1 to 9 are limited, so fields 10 to
                                // 14 may have any length.
                                if (arrTkn[1].Length > 32)
                                {
                                    ifErr = 2;
                                }

                                if (arrTkn[2].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[3].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[4].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[5].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[6].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[7].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[8].Length > 32)
                                {
                                    ifErr = 2;
                                }
                                if (arrTkn[9].Length > 32)
                                {
                                    ifErr = 2;
                                }
                            }
                        }
                        else if (arrTkn[0] == "Y")
                        {
                            // "Y": the first value is optional numeric with up to 2 characters,
                            // the second has 1 to 8 characters, the third 1 to 4, and the fourth
                            // is eight characters of "0" or "1". Optional fields follow.
                            if (arrTkn[1].Length > 0)
                            {
                                // Trace: "Y/1/name/abcd/10100000/1.000000/2/0/1/2/" has cnt 10,
                                // and every field meets its rule, so the line passes.
                                decimal n;
                                if (!decimal.TryParse(arrTkn[1], out n))
                                {
                                    // Example: a first value of "a" reports code 5, while an empty
                                    // first value passes.
                                    ifErr = 5;
                                }
                                else if (arrTkn[1].Length > 2)
                                {
                                    // Example: a first value of "123" reports code 2.
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[2].Length < 1)
                                {
                                    // Example: an empty second value reports code 3.
                                    ifErr = 3;
                                }
                                else if (arrTkn[2].Length > 8)
                                {
                                    // Example: a second value of 9 characters reports code 2.
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[3].Length < 1)
                                {
                                    ifErr = 3;
                                }
                                else if (arrTkn[3].Length > 4)
                                {
                                    // Example: a third value of 5 characters reports code 2.
                                    ifErr = 2;
                                }
                            }

                            if (ifErr == 0)
                            {
                                if (arrTkn[4].Length < 8)
                                {
                                    // Example: a fourth value of "1010" reports code 3.
                                    ifErr = 3;
                                }
                                else if (arrTkn[4].Length > 8)
                                {
                                    ifErr = 2;
                                }
                                else
                                {
                                    for (int j = 0; j < 8; j++)
                                    {
                                        if (arrTkn[4].Substring(j, 1) != "0" && arrTkn[4].Substring(j, 1) != "1")
                                        {
                                            // Example: a fourth value of "1010000X" reports code
                                            // 5.
                                            ifErr = 5;
                                            break;
                                        }
                                    }
                                }
                            }

                            // This is a string comparison: the fifth field must be empty or
                            // exactly "1.000000", so "1" or "1.0" report code 5.
                            if (ifErr == 0 && arrTkn[5].Length > 0 && arrTkn[5] != "1.000000")
                            {
                                ifErr = 5;
                            }

                            if (ifErr == 0 && arrTkn[6].Length > 0)
                            {
                                decimal n;
                                if (!decimal.TryParse(arrTkn[6], out n))
                                {
                                    // Example: "Y/1/name/abcd/10100000//x/0/1/2/" reports code 5
                                    // for its sixth value.
                                    ifErr = 5;
                                }
                                else if (arrTkn[6].Length > 2)
                                {
                                    // Example: a sixth value of "123" reports code 2.
                                    ifErr = 2;
                                }
                            }

                            // The seventh field is empty or "0". The eighth is empty, "0" or "1",
                            // and the ninth is empty, "0", "1" or "2".
                            if (ifErr == 0 && arrTkn[7].Length > 0 && arrTkn[7] != "0")
                            {
                                // Example: a seventh value of "1" reports code 5.
                                ifErr = 5;
                            }

                            if (ifErr == 0 && arrTkn[8].Length > 0 && arrTkn[8] != "0" && arrTkn[8] != "1")
                            {
                                // Example: an eighth value of "2" reports code 5.
                                ifErr = 5;
                            }

                            if (ifErr == 0 && arrTkn[9].Length > 0 && arrTkn[9] != "0" && arrTkn[9] != "1" && arrTkn[9] != "2")
                            {
                                // Example: a ninth value of "3" reports code 5.
                                ifErr = 5;
                            }
                        }
                    }
                }

                // Both commands here need exactly eleven fields.
                if (!iFind && tkYaArr.IndexOf(arrTkn[0]) > -1)
                {
                    // Both commands of this list have their own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 11)
                    {
                        // Example: "u" with ten fields has cnt 10 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 11)
                    {
                        // Example: "j" with twelve fields has cnt 12 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "u")
                    {
                        // "u": the first value is optional numeric with up to 2 characters, and
                        // the second has at most 25. The third to seventh are each an optional
                        // single "0" or "1"; a longer value reports code 2 before its content is
                        // looked at. The eighth to tenth are digits and dots.
                        if (arrTkn[1].Length > 0)
                        {
                            // Trace: "u/1/name/0/1///0/1.5/2/3/" has cnt 11. 1 parses and name
                            // fits, and the five flag fields are "0", "1", empty, empty and "0".
                            // The last three are digits and dots, so the line passes.
                            decimal n;
                            if (!decimal.TryParse(arrTkn[1], out n))
                            {
                                // Example: a first value of "a" reports code 5.
                                ifErr = 5;
                            }
                            else if (arrTkn[1].Length > 2)
                            {
                                // Example: a first value of "123" reports code 2.
                                ifErr = 2;
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 25)
                        {
                            // Example: a second value of 26 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[3].Length > 0)
                        {
                            if (arrTkn[3].Length > 1)
                            {
                                // Example: "01" reports code 2 even though both of its characters
                                // are allowed.
                                ifErr = 2;
                            }
                            else if (arrTkn[3] != "0" && arrTkn[3] != "1")
                            {
                                // Example: a value of "2" reports code 5.
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 0)
                        {
                            if (arrTkn[4].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else if (arrTkn[4] != "0" && arrTkn[4] != "1")
                            {
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0)
                        {
                            if (arrTkn[5].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else if (arrTkn[5] != "0" && arrTkn[5] != "1")
                            {
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 0)
                        {
                            if (arrTkn[6].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else if (arrTkn[6] != "0" && arrTkn[6] != "1")
                            {
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            if (arrTkn[7].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else if (arrTkn[7] != "0" && arrTkn[7] != "1")
                            {
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[8].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[8].Length; j++)
                            {
                                sdotsep = arrTkn[8].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    // Example: an eighth value of "1,5" reports code 5.
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[9].Length; j++)
                            {
                                sdotsep = arrTkn[9].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[10].Length; j++)
                            {
                                sdotsep = arrTkn[10].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }
                    }
                    else if (arrTkn[0] == "j")
                    {
                        // "j": fields one to nine have at most 32 characters. They are checked
                        // without gating because all of them report code 2. The tenth is required
                        // and must be "0" or "1".
                        if (arrTkn[1].Length > 32)
                        {
                            ifErr = 2;
                        }

                        if (arrTkn[2].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (arrTkn[3].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (arrTkn[4].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (arrTkn[5].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (arrTkn[6].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (arrTkn[7].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (arrTkn[8].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (arrTkn[9].Length > 32)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[10].Length < 1)
                            {
                                // Example: an empty tenth value reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[10].Length > 1)
                            {
                                // Example: a tenth value of "10" reports code 2.
                                ifErr = 2;
                            }
                            else if (arrTkn[10] != "0" && arrTkn[10] != "1")
                            {
                                // Example: a tenth value of "2" reports code 5.
                                ifErr = 5;
                            }
                        }
                    }
                }

                // Both commands here need exactly twelve fields.
                if (!iFind && tkPArr.IndexOf(arrTkn[0]) > -1)
                {
                    // Both commands of this list have their own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 12)
                    {
                        // Example: "P" with eleven fields has cnt 11 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 12)
                    {
                        // Example: "A" with thirteen fields has cnt 13 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "P")
                    {
                        // "P": the first value is an optional single digit from 1 to 5, the second
                        // has at most 13 characters, and the third 1 to 30. The fourth and fifth
                        // are optional numeric, and the sixth to eighth are digits and dots. The
                        // ninth is eight characters of "0" or "1", the tenth is digits and dots,
                        // and the eleventh is an optional single digit.
                        decimal n;
                        // Trace: "P/1/code/name/1/2/1.5/2/3/10100000/4/5/" has cnt 12. 1 lies in 1
                        // to 5, code and name fit, and 1 and 2 parse. 1.5, 2 and 3 are digits and
                        // dots, the eight-character field holds 0s and 1s, 4 is digits and 5 is
                        // one digit, so the line passes.
                        if (arrTkn[1].Length > 0)
                        {
                            if (arrTkn[1].Length > 1)
                            {
                                // Example: a first value of "12" reports code 2.
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[1], out n))
                            {
                                // Example: a first value of "a" reports code 5.
                                ifErr = 5;
                            }
                            else
                            {
                                Int32 sno = Convert.ToInt16(arrTkn[1]);
                                if (sno == 0 || sno > 5)
                                {
                                    // Example: a first value of "0" or "6" reports code 5.
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 13)
                        {
                            // Example: a second value of 14 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[3].Length < 1)
                            {
                                // Example: an empty third value reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[3].Length > 30)
                            {
                                ifErr = 2;
                            }
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 0 && !decimal.TryParse(arrTkn[4], out n))
                        {
                            // Example: a fourth value of "x" reports code 5, while an empty one
                            // passes.
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0 && !decimal.TryParse(arrTkn[5], out n))
                        {
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[6].Length; j++)
                            {
                                sdotsep = arrTkn[6].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[7].Length; j++)
                            {
                                sdotsep = arrTkn[7].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[8].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[8].Length; j++)
                            {
                                sdotsep = arrTkn[8].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[9].Length < 8)
                            {
                                // Example: a ninth value of "1010" reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[9].Length > 8)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                for (int k = 0; k < 8; k++)
                                {
                                    if (arrTkn[9].Substring(k, 1) != "0" && arrTkn[9].Substring(k, 1) != "1")
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[10].Length; j++)
                            {
                                sdotsep = arrTkn[10].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[11].Length > 0)
                        {
                            if (arrTkn[11].Length > 1)
                            {
                                // Example: an eleventh value of "12" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[11];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    // Example: an eleventh value of "a" reports code 5.
                                    ifErr = 5;
                                }
                            }
                        }
                    }
                    else if (arrTkn[0] == "A")
                    {
                        // "A" follows the layout of "P" one index lower, without P's first value.
                        // Its tenth field is required rather than optional, and an extra eleventh
                        // field of digits and dots follows.
                        if (arrTkn[1].Length > 13)
                        {
                            // Trace: "A/code/name/1/2/1.5/2/3/10100000/4/5/6/" has cnt 12 and
                            // passes, with each value meeting the rule of its index.
                            ifErr = 2;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[2].Length < 1)
                            {
                                // Example: an empty second value reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[2].Length > 30)
                            {
                                ifErr = 2;
                            }
                        }

                        decimal n;
                        
                        if (ifErr == 0 && arrTkn[3].Length > 0 && !decimal.TryParse(arrTkn[3], out n))
                        {
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 0 && !decimal.TryParse(arrTkn[4], out n))
                        {
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[5].Length; j++)
                            {
                                sdotsep = arrTkn[5].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[6].Length; j++)
                            {
                                sdotsep = arrTkn[6].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[7].Length; j++)
                            {
                                sdotsep = arrTkn[7].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[8].Length < 8)
                            {
                                // Example: an eighth value of "1010" reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[8].Length > 8)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                for (int k = 0; k < 8; k++)
                                {
                                    if (arrTkn[8].Substring(k, 1) != "0" && arrTkn[8].Substring(k, 1) != "1")
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[9].Length; j++)
                            {
                                sdotsep = arrTkn[9].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[10].Length < 1)
                            {
                                // Example: an empty tenth value reports code 3, while "P" lets its
                                // matching value be empty.
                                ifErr = 3;
                            }
                            else if (arrTkn[10].Length > 1)
                            {
                                // Example: a tenth value of "12" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                decimal x;
                                if (!decimal.TryParse(arrTkn[10], out x))
                                {
                                    // Example: a tenth value of "a" reports code 5.
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[11].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[11].Length; j++)
                            {
                                sdotsep = arrTkn[11].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }
                    }
                }

                // Both commands here need exactly thirteen fields.
                if (!iFind && tkFArr.IndexOf(arrTkn[0]) > -1)
                {
                    // Both commands of this list have their own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 13)
                    {
                        // Example: "F" with twelve fields has cnt 12 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 13)
                    {
                        // Example: "]" with fourteen fields has cnt 14 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "F")
                    {
                        // "F": fields 1 to 12 form six pairs. Each pair is an optional single
                        // digit from 0 to 4 at the odd index, followed by text of at most 48
                        // characters at the even index.
                        if (arrTkn[1].Length > 0)
                        {
                            // With every optional field empty, "F" followed by thirteen slashes
                            // passes. Each digit field may be empty, and the text fields have no
                            // lower limit.
                            if (arrTkn[1].Length > 1)
                            {
                                // Example: a first value of "12" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                // Length 1 is guaranteed here, so the IndexOf test means exactly
                                // one decimal digit, and the Convert below cannot throw.
                                string Code = "0123456789";
                                string testStr = arrTkn[1];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[1]) > 4)
                                    {
                                        // Example: a first value of "5" reports code 5, while "4"
                                        // passes.
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 48)
                        {
                            // Example: a text of 49 characters reports code 2.
                            ifErr = 2;
                        }

                        // Each later pair repeats the same two checks on the next two indices.
                        if (ifErr == 0 && arrTkn[3].Length > 0)
                        {
                            if (arrTkn[3].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[3];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[3]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0)
                        {
                            if (arrTkn[5].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[5];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[5]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            if (arrTkn[7].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[7];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[7]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[8].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 0)
                        {
                            if (arrTkn[9].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[9];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[9]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[11].Length > 0)
                        {
                            if (arrTkn[11].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[11];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[11]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[12].Length > 48)
                        {
                            ifErr = 2;
                        }
                    }
                    else if (arrTkn[0] == "]")
                    {
                        // "]": the first value is required, numeric, with up to 5 characters. The
                        // second has at most 15 characters and the third 1 to 30. The fourth and
                        // eighth are optional numeric. The fifth to seventh, ninth and twelfth are
                        // digits and dots. The tenth is optional numeric with up to 4 characters,
                        // and the eleventh is eight characters of "0" or "1".
                        decimal n;
                        // Trace: "]/1/code/name/2/1.5/2/3/4/5/10/10100000/6/" has cnt 13, and
                        // every value meets its rule, so the line passes.
                        if (arrTkn[1].Length > 0)
                        {
                            if (arrTkn[1].Length > 5)
                            {
                                // Example: a first value of "123456" reports code 2.
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[1], out n))
                            {
                                // Example: a first value of "a" reports code 5.
                                ifErr = 5;
                            }
                        }
                        else
                        {
                            // Example: an empty first value reports code 3.
                            ifErr = 3;
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 15)
                        {
                            // Example: a second value of 16 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[3].Length < 1)
                            {
                                // Example: an empty third value reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[3].Length > 30)
                            {
                                ifErr = 2;
                            }
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 0 && !decimal.TryParse(arrTkn[4], out n))
                        {
                            // Example: a fourth value of "x" reports code 5.
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[5].Length; j++)
                            {
                                sdotsep = arrTkn[5].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[6].Length; j++)
                            {
                                sdotsep = arrTkn[6].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[7].Length; j++)
                            {
                                sdotsep = arrTkn[7].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[8].Length > 0 && !decimal.TryParse(arrTkn[8], out n))
                        {
                            // Example: an eighth value of "x" reports code 5.
                            ifErr = 5;
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[9].Length; j++)
                            {
                                sdotsep = arrTkn[9].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 0)
                        {
                            if (arrTkn[10].Length > 4)
                            {
                                // Example: a tenth value of "12345" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                decimal x;
                                if (!decimal.TryParse(arrTkn[10], out x))
                                {
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[11].Length < 8)
                            {
                                // Example: an eleventh value of "1010" reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[11].Length > 8)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                for (int k = 0; k < 8; k++)
                                {
                                    if (arrTkn[11].Substring(k, 1) != "0" && arrTkn[11].Substring(k, 1) != "1")
                                    {
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[12].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[12].Length; j++)
                            {
                                sdotsep = arrTkn[12].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }
                    }
                }

                // Needs exactly fifteen fields.
                if (!iFind && tkB1Arr.IndexOf(arrTkn[0]) > -1)
                {
                    // The only member of this list has its own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 15)
                    {
                        // Example: "!" with fourteen fields has cnt 14 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 15)
                    {
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "!")
                    {
                        // "!": the first value has 1 to 13 characters and the second at most 32.
                        // The third is exactly three characters of "0" or "1", such as "101". The
                        // fourth is optional numeric with up to 2 characters. The fifth and sixth
                        // are digits and dots. The seventh is optional numeric with up to 6
                        // characters, and the eighth is an optional single numeric character. The
                        // ninth to fourteenth have at most 32 characters each.
                        decimal n;
                        // Trace: "!/ABC/name/101/1/1.5/2/123456/1/a/b/c/d/e/f/" has cnt 15. ABC
                        // and name fit, 101 holds only 0s and 1s, 1 parses, and 1.5 and 2 are
                        // digits and dots. 123456 and 1 parse within their lengths, and the six
                        // texts are short, so the line passes.
                        if (arrTkn[1].Length < 1)
                        {
                            // Example: an empty first value reports code 3.
                            ifErr = 3;
                        }
                        else if (arrTkn[1].Length > 13)
                        {
                            // Example: a first value of 14 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 32)
                        {
                            // Example: a second value of 33 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0)
                        {
                            if (arrTkn[3].Length < 3)
                            {
                                // Example: a third value of "10" reports code 3.
                                ifErr = 3;
                            }
                            else if (arrTkn[3].Length > 3)
                            {
                                // Example: a third value of "1010" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                for (int k = 0; k < 3; k++)
                                {
                                    if (arrTkn[3].Substring(k, 1) != "0" && arrTkn[3].Substring(k, 1) != "1")
                                    {
                                        // Example: a third value of "102" reports code 5.
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 0)
                        {
                            if (arrTkn[4].Length > 2)
                            {
                                // Example: a fourth value of "123" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                if (!decimal.TryParse(arrTkn[4], out n))
                                {
                                    // Example: a fourth value of "ab" reports code 5.
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[5].Length; j++)
                            {
                                sdotsep = arrTkn[5].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[6].Length; j++)
                            {
                                sdotsep = arrTkn[6].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            if (arrTkn[7].Length > 6)
                            {
                                // Example: a seventh value of "1234567" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                if (!decimal.TryParse(arrTkn[7], out n))
                                {
                                    ifErr = 5;
                                }
                            }
                        }
                        if (ifErr == 0 && arrTkn[8].Length > 0)
                        {
                            if (arrTkn[8].Length > 1)
                            {
                                // Example: an eighth value of "12" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                if (!decimal.TryParse(arrTkn[8], out n))
                                {
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 32)
                        {
                            // Example: a ninth value of 33 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (ifErr == 0 && arrTkn[11].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (ifErr == 0 && arrTkn[12].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (ifErr == 0 && arrTkn[13].Length > 32)
                        {
                            ifErr = 2;
                        }
                        if (ifErr == 0 && arrTkn[14].Length > 32)
                        {
                            ifErr = 2;
                        }
                    }
                }

                // Needs exactly seventeen fields.
                if (!iFind && tkHArr.IndexOf(arrTkn[0]) > -1)
                {
                    // The only member of this list has its own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 17)
                    {
                        // Example: "H" with sixteen fields has cnt 16 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 17)
                    {
                        // Example: "H" with eighteen fields has cnt 18 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "H")
                    {
                        // "H": fields 1 to 16 form eight pairs, each an optional single digit from
                        // 0 to 4 followed by text of at most 48 characters.
                        if (arrTkn[1].Length > 0)
                        {
                            // With every optional field empty, "H" followed by seventeen slashes
                            // passes.
                            if (arrTkn[1].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[1];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    // Example: a first value of "a" reports code 5.
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[1]) > 4)
                                    {
                                        // Example: a first value of "5" reports code 5.
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 48)
                        {
                            // Example: a text of 49 characters reports code 2.
                            ifErr = 2;
                        }

                        // The remaining seven pairs repeat these two checks on the next indices,
                        // up to arrTkn[15] and arrTkn[16].
                        if (ifErr == 0 && arrTkn[3].Length > 0)
                        {
                            if (arrTkn[3].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[3];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[3]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0)
                        {
                            if (arrTkn[5].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[5];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[5]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            if (arrTkn[7].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[7];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[7]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[8].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 0)
                        {
                            if (arrTkn[9].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[9];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[9]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[11].Length > 0)
                        {
                            if (arrTkn[11].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[11];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[11]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[12].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[13].Length > 0)
                        {
                            if (arrTkn[13].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[13];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[13]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[14].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[15].Length > 0)
                        {
                            if (arrTkn[15].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[15];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[15]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[16].Length > 48)
                        {
                            ifErr = 2;
                        }
                    }
                }

                // Needs exactly nineteen fields.
                if (!iFind && tkDArr.IndexOf(arrTkn[0]) > -1)
                {
                    // The only member of this list has its own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 19)
                    {
                        // Example: "#" with eighteen fields has cnt 18 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 19)
                    {
                        // Example: "#" with twenty fields has cnt 20 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "#")
                    {
                        // "#": fields 1 to 18 form six groups of three: an optional digit from 0
                        // to 4, text of at most 48 characters, then an optional digit from 0 to 2.
                        // arrTkn[1] to arrTkn[3] form the first group, and arrTkn[16] to
                        // arrTkn[18] the last.
                        if (arrTkn[1].Length > 0)
                        {
                            // Example: a first value of "12" reports code 2.
                            if (arrTkn[1].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[1];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[1]) > 4)
                                    {
                                        // Example: a first value of "5" reports code 5.
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 48)
                        {
                            ifErr = 2;
                        }

                        // This is the third field of the first group, limited to 0 to 2 rather
                        // than 0 to 4.
                        if (ifErr == 0 && arrTkn[3].Length > 0)
                        {
                            if (arrTkn[3].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[3];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[3]) > 2)
                                    {
                                        // Example: "3" reports code 5 here, although it passes in
                                        // the first field of a group.
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        // The second group starts here at arrTkn[4], and each later group starts
                        // three indices further on.
                        if (ifErr == 0 && arrTkn[4].Length > 0)
                        {
                            if (arrTkn[4].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[4];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[4]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 0)
                        {
                            if (arrTkn[6].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[6];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[6]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            if (arrTkn[7].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[7];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[7]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[8].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 0)
                        {
                            if (arrTkn[9].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[9];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    // Example: a ninth value of "4" reports code 5.
                                    if (Convert.ToInt16(arrTkn[9]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 0)
                        {
                            if (arrTkn[10].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[10];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[10]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[11].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[12].Length > 0)
                        {
                            if (arrTkn[12].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[12];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[12]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[13].Length > 0)
                        {
                            if (arrTkn[13].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[13];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[13]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[14].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[15].Length > 0)
                        {
                            if (arrTkn[15].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[15];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[15]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[16].Length > 0)
                        {
                            if (arrTkn[16].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[16];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[16]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[17].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[18].Length > 0)
                        {
                            if (arrTkn[18].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[18];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[18]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }
                    }
                }

                // Needs exactly twenty-five fields.
                if (!iFind && tkLArr.IndexOf(arrTkn[0]) > -1)
                {
                    // The only member of this list has its own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 25)
                    {
                        // Example: "L" with twenty-four fields has cnt 24 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 25)
                    {
                        // Example: "L" with twenty-six fields has cnt 26 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "L")
                    {
                        // "L": uses the same groups of three as "#", eight of them on fields 1 to
                        // 24.
                        if (arrTkn[1].Length > 0)
                        {
                            // With every optional field empty, "L" followed by twenty-five slashes
                            // passes.
                            if (arrTkn[1].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[1];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[1]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[3].Length > 0)
                        {
                            if (arrTkn[3].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[3];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    // Example: a third value of "3" reports code 5.
                                    if (Convert.ToInt16(arrTkn[3]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 0)
                        {
                            if (arrTkn[4].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[4];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[4]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 0)
                        {
                            if (arrTkn[6].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[6];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[6]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            if (arrTkn[7].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[7];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[7]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[8].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 0)
                        {
                            if (arrTkn[9].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[9];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[9]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 0)
                        {
                            if (arrTkn[10].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[10];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[10]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[11].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[12].Length > 0)
                        {
                            if (arrTkn[12].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[12];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[12]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[13].Length > 0)
                        {
                            if (arrTkn[13].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[13];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[13]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[14].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[15].Length > 0)
                        {
                            if (arrTkn[15].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[15];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[15]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[16].Length > 0)
                        {
                            if (arrTkn[16].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[16];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[16]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[17].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[18].Length > 0)
                        {
                            if (arrTkn[18].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[18];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[18]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        // The seventh group starts here at arrTkn[19], and the eighth spans
                        // arrTkn[22] to arrTkn[24].
                        if (ifErr == 0 && arrTkn[19].Length > 0)
                        {
                            if (arrTkn[19].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[19];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[19]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[20].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[21].Length > 0)
                        {
                            if (arrTkn[21].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[21];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[21]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[22].Length > 0)
                        {
                            if (arrTkn[22].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[22];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    if (Convert.ToInt16(arrTkn[22]) > 4)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[23].Length > 48)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[24].Length > 0)
                        {
                            if (arrTkn[24].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else
                            {
                                string Code = "0123456789";
                                string testStr = arrTkn[24];
                                if (Code.IndexOf(testStr) == -1)
                                {
                                    ifErr = 5;
                                }
                                else
                                {
                                    // Example: a last value of "3" reports code 5.
                                    if (Convert.ToInt16(arrTkn[24]) > 2)
                                    {
                                        ifErr = 5;
                                    }
                                }
                            }
                        }
                    }
                }

                // Needs exactly thirty-one fields.
                if (!iFind && tkSArr.IndexOf(arrTkn[0]) > -1)
                {
                    // The only member of this list has its own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 31)
                    {
                        // Example: "S" with thirty fields has cnt 30 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 31)
                    {
                        // Example: "S" with thirty-two fields has cnt 32 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "S")
                    {
                        // "S": the first value is optional, up to 21 characters of "0" or "1". The
                        // second to eighth are digits and dots. The ninth is optional numeric with
                        // up to 3 characters, and the tenth has at most 8. The eleventh to
                        // twenty-eighth have at most 2 each. The twenty-ninth is optional numeric,
                        // at most 10, in up to 2 characters, and the thirtieth is optional numeric
                        // with up to 2.
                        if (arrTkn[1].Length > 0)
                        {
                            // With every optional field empty, "S" followed by thirty-one slashes
                            // passes, since no field of "S" is required.
                            if (arrTkn[1].Length > 21)
                            {
                                // Example: a first value of 22 characters reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                // Unlike the fixed 8-character fields, this one may have any
                                // length from 1 to 21.
                                for (int k = 0; k < arrTkn[1].Length; k++)
                                {
                                    if (arrTkn[1].Substring(k, 1) != "0" && arrTkn[1].Substring(k, 1) != "1")
                                    {
                                        // Example: a first value of "102" reports code 5.
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[2].Length; j++)
                            {
                                sdotsep = arrTkn[2].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    // Example: a second value of "1,5" reports code 5.
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[3].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[3].Length; j++)
                            {
                                sdotsep = arrTkn[3].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[4].Length; j++)
                            {
                                sdotsep = arrTkn[4].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[5].Length; j++)
                            {
                                sdotsep = arrTkn[5].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[6].Length; j++)
                            {
                                sdotsep = arrTkn[6].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[7].Length; j++)
                            {
                                sdotsep = arrTkn[7].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[8].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[8].Length; j++)
                            {
                                sdotsep = arrTkn[8].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 0)
                        {
                            if (arrTkn[9].Length > 3)
                            {
                                // Example: a ninth value of "1234" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                decimal n;
                                if (!decimal.TryParse(arrTkn[9], out n))
                                {
                                    // Example: a ninth value of "ab" reports code 5.
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 8)
                        {
                            // Example: a tenth value of 9 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[11].Length > 2)
                        {
                            // Fields 11 to 28 each allow up to 2 characters and are not otherwise
                            // checked. Example: a value of "123" reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[12].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[13].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[14].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[15].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[16].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[17].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[18].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[19].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[20].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[21].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[22].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[23].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[24].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[25].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[26].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[27].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[28].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[29].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[29].Length > 2)
                            {
                                // Example: a twenty-ninth value of "123" reports code 2.
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[29], out n))
                            {
                                // Example: a twenty-ninth value of "a" reports code 5.
                                ifErr = 5;
                            }
                            else if (Convert.ToInt16(arrTkn[29]) > 10)
                            {
                                // Example: a twenty-ninth value of "11" reports code 5, while "10"
                                // passes.
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[30].Length > 0)
                        {
                            if (arrTkn[30].Length > 2)
                            {
                                // Example: a thirtieth value of "123" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                decimal n;
                                if (!decimal.TryParse(arrTkn[30], out n))
                                {
                                    // Example: a thirtieth value of "ab" reports code 5.
                                    ifErr = 5;
                                }
                            }
                        }
                    }
                }

                // Needs exactly thirty-six fields.
                if (!iFind && tkAddArr.IndexOf(arrTkn[0]) > -1)
                {
                    // The only member of this list has its own branch below.
                    iFind = true;
                    ifErr = 0;
                    if (cnt < 36)
                    {
                        // Example: "&" with thirty-five fields has cnt 35 and reports code 1.
                        ifErr = 1;
                    }
                    else if (cnt > 36)
                    {
                        // Example: "&" with thirty-seven fields has cnt 37 and reports code 4.
                        ifErr = 4;
                    }
                    else if (arrTkn[0] == "&")
                    {
                        // "&": the first value is optional, up to 33 characters of "0" or "1". The
                        // second is optional numeric with up to 2 characters. The third to sixth
                        // are digits and dots. The seventh is optional numeric with up to 3
                        // characters, and the eighth has at most 8. The ninth to twenty-sixth have
                        // at most 2 characters each.
                        if (arrTkn[1].Length > 0)
                        {
                            // With every optional field empty, "&" followed by thirty-six slashes
                            // passes.
                            if (arrTkn[1].Length > 33)
                            {
                                // Example: a first value of 34 characters reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                for (int k = 0; k < arrTkn[1].Length; k++)
                                {
                                    if (arrTkn[1].Substring(k, 1) != "0" && arrTkn[1].Substring(k, 1) != "1")
                                    {
                                        // Example: a first value of "102" reports code 5.
                                        ifErr = 5;
                                        break;
                                    }
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[2].Length > 0)
                        {
                            if (arrTkn[2].Length > 2)
                            {
                                // Example: a second value of "123" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                decimal n;
                                if (!decimal.TryParse(arrTkn[2], out n))
                                {
                                    // Example: a second value of "ab" reports code 5.
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[3].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[3].Length; j++)
                            {
                                sdotsep = arrTkn[3].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    // Example: a third value of "1,5" reports code 5.
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[4].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[4].Length; j++)
                            {
                                sdotsep = arrTkn[4].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[5].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[5].Length; j++)
                            {
                                sdotsep = arrTkn[5].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[6].Length > 0)
                        {
                            dotSep = ".0123456789";
                            string sdotsep = string.Empty;
                            for (int j = 0; j < arrTkn[6].Length; j++)
                            {
                                sdotsep = arrTkn[6].Substring(j, 1);
                                if (dotSep.IndexOf(sdotsep) == -1)
                                {
                                    ifErr = 5;
                                    break;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[7].Length > 0)
                        {
                            if (arrTkn[7].Length > 3)
                            {
                                // Example: a seventh value of "1234" reports code 2.
                                ifErr = 2;
                            }
                            else
                            {
                                decimal n;
                                if (!decimal.TryParse(arrTkn[7], out n))
                                {
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[8].Length > 8)
                        {
                            // Example: an eighth value of 9 characters reports code 2.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[9].Length > 2)
                        {
                            // Fields 9 to 26 each allow up to 2 characters and are not otherwise
                            // checked.
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[10].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[11].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[12].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[13].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[14].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[15].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[16].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[17].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[18].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[19].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[20].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[21].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[22].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[23].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[24].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[25].Length > 2)
                        {
                            ifErr = 2;
                        }

                        if (ifErr == 0 && arrTkn[26].Length > 2)
                        {
                            ifErr = 2;
                        }

                        // Fields 27 to 35 are optional. When given, they must be numeric and meet
                        // these limits: 27 at most 10; 28 at most 1; 29 and 30 at most 3; 31 to 33
                        // at most 6; 34 not 0 and at most 80; 35 from 100 to 3000.
                        if (ifErr == 0 && arrTkn[27].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[27].Length > 2)
                            {
                                // Example: a twenty-seventh value of "123" reports code 2.
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[27], out n))
                            {
                                ifErr = 5;
                            }
                            else if (Convert.ToInt16(arrTkn[27]) > 10)
                            {
                                // Example: a twenty-seventh value of "11" reports code 5.
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[28].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[28].Length > 1)
                            {
                                // Example: a twenty-eighth value of "10" reports code 2.
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[28], out n))
                            {
                                ifErr = 5;
                            }
                            else if (Convert.ToInt16(arrTkn[28]) > 1)
                            {
                                // Example: a twenty-eighth value of "2" reports code 5.
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[29].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[29].Length > 1)
                            {
                                // Example: a twenty-ninth value of "10" reports code 2.
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[29], out n))
                            {
                                ifErr = 5;
                            }
                            else if (Convert.ToInt16(arrTkn[29]) > 3)
                            {
                                // Example: a twenty-ninth value of "4" reports code 5.
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[30].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[30].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[30], out n))
                            {
                                ifErr = 5;
                            }
                            else if (Convert.ToInt16(arrTkn[30]) > 3)
                            {
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[31].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[31].Length > 1)
                            {
                                // Example: "10" reports code 2, so the one-character length
                                // already keeps the value at 9 or below before the limit of 6
                                // applies.
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[31], out n))
                            {
                                ifErr = 5;
                            }
                            else if (Convert.ToInt16(arrTkn[31]) > 6)
                            {
                                // Example: a thirty-first value of "7" reports code 5.
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[32].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[32].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[32], out n))
                            {
                                ifErr = 5;
                            }
                            else if (Convert.ToInt16(arrTkn[32]) > 6)
                            {
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[33].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[33].Length > 1)
                            {
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[33], out n))
                            {
                                ifErr = 5;
                            }
                            else if (Convert.ToInt16(arrTkn[33]) > 6)
                            {
                                ifErr = 5;
                            }
                        }

                        if (ifErr == 0 && arrTkn[34].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[34].Length > 2)
                            {
                                // Example: a thirty-fourth value of "100" reports code 2.
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[34], out n))
                            {
                                // Example: a thirty-fourth value of "ab" reports code 5.
                                ifErr = 5;
                            }
                            else
                            {
                                // Example: "80" passes, while "0" and "81" report code 5.
                                Int32 k = Convert.ToInt16(arrTkn[34]);
                                if (k == 0)
                                {
                                    ifErr = 5;
                                }
                                else if (k > 80)
                                {
                                    ifErr = 5;
                                }
                            }
                        }

                        if (ifErr == 0 && arrTkn[35].Length > 0)
                        {
                            decimal n;
                            if (arrTkn[35].Length > 4)
                            {
                                // Example: a thirty-fifth value of "12345" reports code 2.
                                ifErr = 2;
                            }
                            else if (!decimal.TryParse(arrTkn[35], out n))
                            {
                                // Example: a thirty-fifth value of "abc" reports code 5.
                                ifErr = 5;
                            }
                            else
                            {
                                // Example: "250" passes, while "99" and "3001" report code 5.
                                Int32 k = Convert.ToInt32(arrTkn[35]);
                                if (k < 100)
                                {
                                    ifErr = 5;
                                }
                                else if (k > 3000)
                                {
                                    ifErr = 5;
                                }
                            }
                        }
                    }
                }

                // Runs for every line, after all the lists and without a gate on ifErr, so for a
                // backslash command a wrong value replaces the count code. Example: "\/3/" passes
                // and "\/8/" reports code 5. "\/" reports 5 rather than the 1 its count gave,
                // because its empty value is checked here too.
                if (arrTkn[0] == '\\'.ToString() && arrTkn[1] != "1" && arrTkn[1] != "2" && arrTkn[1] != "3" && arrTkn[1] != "4" && arrTkn[1] != "5" && arrTkn[1] != "6" && arrTkn[1] != "7")
                {
                    ifErr = 5;
                }

                // When no list claimed the line, code 6 replaces any code set above.
                if (!iFind)
                {
                    // Example: "K/1/" is in no list and reports code 6.
                    ifErr = 6;
                }

                // Set before the break, so the message names the failing line, counting from 1.
                irErr = i + 1;
                // Stops at the first failing line. Later lines are not checked, and any of them
                // without a trailing slash is also left unnormalized in Ticket.
                if (ifErr > 0)
                {
                    // A passing line leaves ifErr at 0, so every new line starts with ifErr 0.
                    break;
                }
            }

            // ifErr is always between 0 and 6 here, so one case always runs and sets both
            // CheckFormat_Error and Result.
            switch (ifErr)
            {
                case 0:
                    // This is also the text that an empty Ticket leaves in CheckFormat_Error.
                    CheckFormat_Error = "Check Format OK";
                    Result = true;
                    break;
                case 1:
                    // The messages read "line N - command: <line> - reply:" followed by the
                    // failure kind. The kinds are: missing fields, field too long, field too
                    // short, check the number of fields, check the fields, and command not
                    // supported. Chk is the line with its trailing slash added.
                    CheckFormat_Error = "Riga " + irErr.ToString().Trim() + " - Comando: " + Chk + " - Risposta: campi mancanti";
                    Result = false;
                    break;
                case 2:
                    CheckFormat_Error = "Riga " + irErr.ToString().Trim() + " - Comando: " + Chk + " - Risposta: campo comando troppo lungo";
                    Result = false;
                    break;
                case 3:
                    CheckFormat_Error = "Riga " + irErr.ToString().Trim() + " - Comando: " + Chk + " - Risposta: campo comando troppo corto";
                    Result = false;
                    break;
                case 4:
                    CheckFormat_Error = "Riga " + irErr.ToString().Trim() + " - Comando: " + Chk + " - Risposta: controllare il numero di campi comando";
                    Result = false;
                    break;
                // Example: if the third line is "w/2/0", the message reads "Riga 3 - Comando:
                // w/2/0/ - Risposta: controllare i campo comando".
                case 5:
                    CheckFormat_Error = "Riga " + irErr.ToString().Trim() + " - Comando: " + Chk + " - Risposta: controllare i campo comando";
                    Result = false;
                    break;
                // Code 6 replaced any earlier code for the line, so an unknown command always gets
                // this text.
                case 6:
                    CheckFormat_Error = "Riga " + irErr.ToString().Trim() + " - Comando: " + Chk + " - Risposta: comando non supportato";
                    Result = false;
                    break;
            }

            // The switch sets the return value and CheckFormat_Error together, so a false return
            // always comes with a message that names the failing line.
            return Result;
        }
    }
}
