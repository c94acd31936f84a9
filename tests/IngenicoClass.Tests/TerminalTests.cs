using System.Runtime.InteropServices;
using Xunit;
using static IngenicoClass.clsIngenicoInterop;

namespace IngenicoClass.Tests
{
    // Card terminal calls through IAE17.dll, which Mono maps to the stand-in stubs/IAE17.
    public class TerminalTests
    {
        /// <summary>
        /// Passed by ref to every call, so the terminal writes its results into these same fields.
        /// </summary>
        TPOSData pos; TECRData ecr; TCOMParameters com; TETHParameters eth;

        public TerminalTests()
        {
            initStructures(ref pos, ref ecr, ref com, ref eth);
            clsUtility.EncodeStringValueInField("127.0.0.1", ref eth.IPAddress);
            clsUtility.EncodeStringValueInField("9999", ref eth.Port);
            IAE17AX_InitEth(ref eth);
        }

        static string Text(string field) => field.TrimEnd('\0');

        /// <summary>
        /// The amount is an 8-digit string in cents: 00001250 shows on the ticket as 12,50. A
        /// reverseStan makes this a reversal of the payment with that STAN.
        /// </summary>
        structResponse Pay(string amount, string reverseStan = null)
        {
            initStructures(ref pos, ref ecr, ref com, ref eth);
            clsUtility.EncodeStringValueInField(amount, ref ecr.Amount);
            clsUtility.EncodeStringValueInField("00000001", ref ecr.ECRId);
            if (reverseStan != null)
            {
                clsUtility.EncodeStringValueInField("1", ref ecr.TipoStornoR);
                clsUtility.EncodeStringValueInField(reverseStan, ref ecr.STAN);
            }
            // 0 is the call's own return code; the transaction outcome is read from pos.
            Assert.Equal(0, IAE17AX_Payment(ref ecr, ref pos));
            return getResponse(pos);
        }

        structResponse Close()
        {
            initStructures(ref pos, ref ecr, ref com, ref eth);
            Assert.Equal(0, IAE17AX_Closure(ref ecr, ref pos));
            return getResponse(pos);
        }

        [Fact]
        public void StructuresHaveTheDriversSizes()
        {
            // These sizes and the StatoPos offset must match the native layout, or the fields end
            // up in the wrong places.
            Assert.Equal(644, Marshal.SizeOf(typeof(TECRData)));
            Assert.Equal(4889, Marshal.SizeOf(typeof(TPOSData)));
            Assert.Equal(10, Marshal.SizeOf(typeof(TCOMParameters)));
            Assert.Equal(22, Marshal.SizeOf(typeof(TETHParameters)));
            Assert.Equal(4566, (int)Marshal.OffsetOf(typeof(TPOSData), "StatoPos"));
        }

        [Fact]
        public void PaymentIsApprovedWithTheAmountEchoed()
        {
            structResponse r = Pay("00001250");
            Assert.Equal("00", Text(r.TransactionResult));
            Assert.Equal("00001250", Text(r.AmountEcho));
            Assert.Contains("IMPORTO EUR 12,50", r.Ticket);

            initStructures(ref pos, ref ecr, ref com, ref eth);
            // LastResult must report the same STAN as the payment just made.
            Assert.Equal(0, IAE17AX_LastResult(ref ecr, ref pos));
            Assert.Equal(Text(r.STAN), Text(getResponse(pos).STAN));
        }

        [Fact]
        public void PaymentOverTheCardCeilingIsRefused()
        {
            // 00200000 is 2000,00: refused with result 01, a reason text and no authorization
            // code.
            structResponse r = Pay("00200000");
            Assert.Equal("01", Text(r.TransactionResult));
            Assert.NotEqual("", Text(r.KODescription));
            Assert.Equal("", Text(r.AuthorizationCode));
        }

        [Fact]
        public void ClosureTotalsFollowThePaymentsMade()
        {
            // The first closure resets the totals left by earlier tests.
            Close();
            Pay("00001250");
            string stan = Text(Pay("00000730").STAN);
            Assert.Equal("00000730", Text(Pay("00000730", stan).AmountEcho));
            // 12.50 + 7.30 − 7.30 reversed gives 12.50; the second closure shows zero because the
            // first one reset the totals.
            Assert.Equal("0000000000001250", Text(Close().POSBalance));
            Assert.Equal("0000000000000000", Text(Close().POSBalance));
        }
    }
}
