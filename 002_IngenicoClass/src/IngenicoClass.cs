/*
 * Declares managed bindings for the native IAE17.dll and the helpers that move data across that
 * boundary as fixed-size byte buffers. initStructures gives every array in the request, response
 * and link-parameter structures its declared length. The caller fills the request fields,
 * typically with EncodeStringValueInField, and passes the request and response structures by
 * reference to one of the int-returning IAE17AX_ calls. getResponse then turns each response array
 * into a string. clsUtility also keeps a process-wide message log and computes an XOR check byte;
 * clsStateObject holds per-socket receive state.
 */
namespace IngenicoClass
{
    using System;
    using System.Collections.Generic;
    using System.Text;
    using System.Net;
    using System.Net.Sockets;
    using System.Runtime.InteropServices;
    using System.IO.Ports;

    /// <summary>
    /// Every member is static, so the class only groups the native declarations, the marshalling
    /// layouts and the two conversion helpers, and never needs an instance.
    /// </summary>
    public class clsIngenicoInterop
    {
        /// <summary>
        /// Sequential layout with Pack=1 puts the five arrays back to back with no padding, 10
        /// bytes in all; each array is marshalled inline with exactly its SizeConst length.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack=1)]
        public struct TCOMParameters
        {
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=6)]
            public byte[] COMPort;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
            public byte[] BaudRate;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
            public byte[] DataBits;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
            public byte[] Parity;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=1)]
            public byte[] StopBits;
        }

        /// <summary>
        /// Request block passed by reference to the IAE17AX_ calls that take two structures; the
        /// native side reads these bytes in declared order with no padding, so reordering or
        /// resizing a field changes every later offset.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack=1)]
        public struct TECRData
        {
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=9)]
            public byte[] Amount;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=9)]
            public byte[] ECRId;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=2)]
            public byte[] PaymentType;             // tipo di pagamento
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=9)]
            public byte[] TerminalId;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=129)]
            public byte[] Contract;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=10)]
            public byte[] PreauthorizationCode;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=7)]
            public byte[] STAN;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 2)] 
            public byte[] Ticket2Ecr;              // indica quali ticket si vogliono stampare   
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 2)]
            public byte[] DatiAgg;                 // indica se ci sono campi opzionali o no
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 2)] 
            public byte[] TypeReprint;           // indica il tipo di riprint
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 2)] 
            public byte[] TipoStornoR;           // indica lo storno
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 6)] 
            public byte[] PANABI;                // indica un PAN utente
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 12)] 
            public byte[] IdAcquirer;            // indica il tipo di acquirer richiesto
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 11)] 
            public byte[] DataStornoR;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 7)] 
            public byte[] AuthorizationCode;     // indica un aut code 
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=2)] 
            public byte[] DllType;                 
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 3)]
            public byte[] DatiAggiuntiviIsoRisposta;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 9)]
            public byte[] DatiAggiuntiviTagRisposta;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 5)]
            public byte[] DatiAggiuntiviNumeroTag;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 101)]
            public byte[] DatiAggiuntiviTag1;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 101)]
            public byte[] DatiAggiuntiviTag2;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 101)]
            public byte[] DatiAggiuntiviTag3;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 101)]
            public byte[] DatiAggiuntiviTag4;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 2)]
            public byte[] ExtendedPaymentType;
        }

        /// <summary>
        /// Link parameters passed only to IAE17AX_InitEth; the address and port travel as 16 and 6
        /// inline bytes rather than as numbers.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack=1)]
        public struct TETHParameters
        {
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=16)]
            public byte[] IPAddress;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=6)]
            public byte[] Port;
        }         

        /// <summary>
        /// Response block filled by the native calls; with Pack=1 its size is the plain sum of all
        /// SizeConst values, and the 4097-byte Ticket makes up most of it.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack=1)]
        public struct TPOSData
        {
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=9)]
            public byte[] TerminalId;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=12)]
            public byte[] AcquirerId;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=4)]
            public byte[] TransactionType;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=3)]
            public byte[] TransactionResult;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=25)]
            public byte[] KODescription;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=2)]
            public byte[] CardType;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=7)]
            public byte[] STAN;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=17)]
            public byte[] POSBalance;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=17)]
            public byte[] BankBalance;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=20)]
            public byte[] PAN;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=7)]
            public byte[] AuthorizationCode;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=7)]
            public byte[] OperationNumber;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=7)]
            public byte[] AmountAuth;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=7)]
            public byte[] PreauthorizationCode;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=4)]
            public byte[] ActionCode;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=8)]
            public byte[] DataTrs;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=9)]
            public byte[] AmountEcho;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=4097)]
            public byte[] Ticket;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=4)]
            public byte[] EsitoLetturaTrk2;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=41)]
            public byte[] Trk2;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=4)]
            public byte[] EsitoLetturaTrk1;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=255)]
            public byte[] Trk1;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=2)]
            public byte[] StatoPos;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=65)]
            public byte[] InfoRelease;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst=256)]        
            public byte[] DatiAggiuntiviDaGT;
        }

        #region fields

        /// <summary>
        /// Public static and not readonly, so any code in the process can change these values for
        /// every later use.
        /// </summary>
        public static uint _MCW_EW = 524319;
        public static uint _EM_INVALID = 16;

        /// <summary>
        /// Binds the C runtime _controlfp, which sets the floating-point control word from a new
        /// value and a mask and returns the resulting word; nothing in this class calls it.
        /// </summary>
        [DllImport("msvcrt.dll", EntryPoint="_controlfp", CallingConvention=CallingConvention.Cdecl)]
        public static extern uint _controlfp(uint a, uint b);

        /// <summary>
        /// Fills a caller-supplied buffer; the caller must pass an array of at least the length the
        /// DLL writes, since LPArray marshalling does not bound the native write.
        /// </summary>
        [DllImport("IAE17.dll", 
         ExactSpelling = true,
         CharSet = CharSet.Ansi,
         CallingConvention = CallingConvention.StdCall,
         SetLastError = true)]
        public static extern void IAE17AX_GetVersion([MarshalAs(UnmanagedType.LPArray, SizeConst = 6)] byte[] sText);

        /// <summary>
        /// Declared like every IAE17 export here: exact ANSI name, StdCall and SetLastError, so
        /// Marshal.GetLastWin32Error can be read right after the call.
        /// </summary>
        [DllImport("IAE17.dll",
         ExactSpelling = true,
         CharSet = CharSet.Ansi,
         CallingConvention = CallingConvention.StdCall,
         SetLastError = true)]
        public static extern void IAE17AX_Free();

        /// <summary>
        /// Only an int crosses the boundary; its unit and range are set by the DLL.
        /// </summary>
        [DllImport("IAE17.dll",
         ExactSpelling = true,
         CharSet = CharSet.Ansi,
         CallingConvention = CallingConvention.StdCall,
         SetLastError = true)]
        public static extern void IAE17AX_SetTimeout(int timeout);

        /// <summary>
        /// Both structures go by ref, so the native side can write into the response arrays in
        /// place; the returned int is the call's own status, separate from TransactionResult.
        /// </summary>
        [DllImport("IAE17.dll",
         ExactSpelling = true,
         CharSet = CharSet.Ansi,
         CallingConvention = CallingConvention.StdCall,
         SetLastError = true)]
        public static extern int IAE17AX_Payment(ref TECRData ecrDatal, ref TPOSData posData2);

        /// <summary>
        /// Same signature and marshalling as IAE17AX_Payment; only the native entry point differs.
        /// </summary>
        [DllImport("IAE17.dll",
         ExactSpelling = true,
         CharSet = CharSet.Ansi,
         CallingConvention = CallingConvention.StdCall,
         SetLastError = true)]
        public static extern int IAE17AX_Status(ref TECRData ecrDatal, ref TPOSData posData2);

		/// <summary>
		/// Same two-structure contract as IAE17AX_Payment, so the response needs initStructures'
		/// arrays before the call.
		/// </summary>
		[DllImport("IAE17.dll",
		 ExactSpelling = true,
		 CharSet = CharSet.Ansi,
		 CallingConvention = CallingConvention.StdCall,
		 SetLastError = true)]
		public static extern int IAE17AX_LastResult(ref TECRData ecrDatal, ref TPOSData posData2);

		/// <summary>
		/// Takes only the serial parameters and returns nothing, so success can only be judged by
		/// later calls or GetLastWin32Error.
		/// </summary>
		[DllImport("IAE17.dll",
		 ExactSpelling = true,
		 CharSet = CharSet.Ansi,
		 CallingConvention = CallingConvention.StdCall,
		 SetLastError = true)]
		public static extern void IAE17AX_InitRS232(ref TCOMParameters comParameters);

		/// <summary>
		/// Same two-structure contract as the other int-returning calls.
		/// </summary>
		[DllImport("IAE17.dll",
		 ExactSpelling = true,
		 CharSet = CharSet.Ansi,
		 CallingConvention = CallingConvention.StdCall,
		 SetLastError = true)]
		public static extern int IAE17AX_Closure(ref TECRData ecrDatal, ref TPOSData posData2);

		/// <summary>
		/// Ethernet counterpart of IAE17AX_InitRS232, also with no return value.
		/// </summary>
		[DllImport("IAE17.dll",
		 ExactSpelling = true,
		 CharSet = CharSet.Ansi,
		 CallingConvention = CallingConvention.StdCall,
		 SetLastError = true)]
		public static extern void IAE17AX_InitEth(ref TETHParameters tethParameters);

		/// <summary>
		/// Replaces every array in all four structures with a new zeroed array of its SizeConst
		/// length, which drops any earlier contents. Call it before filling fields or calling
		/// getResponse: a null array makes Encoding.GetString throw ArgumentNullException. The zero
		/// fill also means bytes not written by EncodeStringValueInField stay 0.
		/// </summary>
		public static void initStructures(ref TPOSData tposData, ref TECRData ecrData, ref TCOMParameters tcom, ref TETHParameters teth)
        {
            tposData.TerminalId = new byte[9];
            tposData.AcquirerId = new byte[12];
            tposData.TransactionType = new byte[4];
            tposData.TransactionResult = new byte[3];
            tposData.KODescription = new byte[25];
            tposData.CardType = new byte[2];
            tposData.STAN = new byte[7];
            tposData.POSBalance = new byte[17];
            tposData.BankBalance = new byte[17];
            tposData.PAN = new byte[20];
            tposData.AuthorizationCode = new byte[7];
            tposData.OperationNumber = new byte[7];
            tposData.AmountAuth = new byte[7];
            tposData.PreauthorizationCode = new byte[7];
            tposData.ActionCode = new byte[4];
            tposData.DataTrs = new byte[8];
            tposData.AmountEcho = new byte[9];
            tposData.Ticket = new byte[4097];
            tposData.EsitoLetturaTrk2 = new byte[4];
            tposData.Trk2 = new byte[41];
            tposData.EsitoLetturaTrk1 = new byte[4];
            tposData.Trk1 = new byte[255];
            tposData.StatoPos = new byte[2];
            tposData.InfoRelease = new byte[65];
            tposData.DatiAggiuntiviDaGT = new byte[256];

            // The request arrays are zeroed here as well, so unset request fields reach the native
            // side as runs of 0 bytes.
            ecrData.Amount = new byte[9];
            ecrData.ECRId = new byte[9];
            ecrData.PaymentType = new byte[2];
            ecrData.TerminalId = new byte[9];
            ecrData.Contract = new byte[129];
            ecrData.PreauthorizationCode = new byte[10];
            ecrData.STAN = new byte[7];
            ecrData.Ticket2Ecr = new byte[2];
            ecrData.DatiAgg = new byte[2];
            ecrData.TypeReprint = new byte[2];
            ecrData.TipoStornoR = new byte[2];
            ecrData.PANABI = new byte[6];
            ecrData.IdAcquirer = new byte[12];
            ecrData.DataStornoR = new byte[11];
            ecrData.AuthorizationCode = new byte[7];
            ecrData.DllType = new byte[2];
            ecrData.DatiAggiuntiviIsoRisposta = new byte[3];
            ecrData.DatiAggiuntiviTagRisposta = new byte[9];
            ecrData.DatiAggiuntiviNumeroTag = new byte[5];
            ecrData.DatiAggiuntiviTag1 = new byte[101];
            ecrData.DatiAggiuntiviTag2 = new byte[101];
            ecrData.DatiAggiuntiviTag3 = new byte[101];
            ecrData.DatiAggiuntiviTag4 = new byte[101];
            ecrData.ExtendedPaymentType = new byte[2];

            // Serial settings are single raw bytes, not text, apart from the 6-byte port name.
            tcom.COMPort = new byte[6];
            tcom.BaudRate = new byte[1];
            tcom.DataBits = new byte[1];
            tcom.Parity = new byte[1];
            tcom.StopBits = new byte[1];

            teth.IPAddress = new byte[16];
            teth.Port = new byte[6];
        }
        #endregion fields

        /// <summary>
        /// String mirror of TPOSData with one field per response array, built only by getResponse.
        /// </summary>
        public struct structResponse
        {
            public string TransactionResult;
            public string TerminalId;
            public string AcquirerId;
            public string TransactionType;
            public string KODescription;
            public string CardType;
            public string STAN;
            public string POSBalance;
            public string BankBalance;
            public string PAN;
            public string AuthorizationCode;
            public string OperationNumber;
            public string AmountAuth;
            public string PreauthorizationCode;
            public string ActionCode;
            public string DataTrs;
            public string AmountEcho;
            public string Ticket;
            public string EsitoLetturaTrk2;
            public string Trk2;
            public string EsitoLetturaTrk1;
            public string Trk1;
            public string StatoPos;
            public string InfoRelease;
            public string DatiAggiuntiviDaGT;
        }

        /// <summary>
        /// Takes the response by value, but the copy shares its array references with the caller's
        /// structure. Each string decodes the whole array, including unused trailing bytes, and is
        /// not trimmed.
        /// </summary>
        public static structResponse getResponse(TPOSData tposData)
        {
            structResponse returnValue = new structResponse();
            // UTF-8 decodes ASCII bytes one to one; any byte above 0x7F that is not part of a
            // valid UTF-8 sequence becomes U+FFFD.
            System.Text.Encoding enc = System.Text.Encoding.UTF8;
            // For example, if the DLL writes "00" into this 3-byte array and leaves the last byte
            // 0, the string is "00\0" with Length 3, so comparisons need Trim('\0') or a prefix
            // check.
            returnValue.TransactionResult = enc.GetString(tposData.TransactionResult);
            returnValue.TerminalId = enc.GetString(tposData.TerminalId);
            returnValue.AcquirerId = enc.GetString(tposData.AcquirerId);
            returnValue.TransactionType = enc.GetString(tposData.TransactionType);
            returnValue.KODescription = enc.GetString(tposData.KODescription);
            returnValue.CardType = enc.GetString(tposData.CardType);
            returnValue.STAN = enc.GetString(tposData.STAN);
            returnValue.POSBalance = enc.GetString(tposData.POSBalance);
            returnValue.BankBalance = enc.GetString(tposData.BankBalance);
            returnValue.PAN = enc.GetString(tposData.PAN);
            returnValue.AuthorizationCode = enc.GetString(tposData.AuthorizationCode);
            returnValue.OperationNumber = enc.GetString(tposData.OperationNumber);
            returnValue.AmountAuth = enc.GetString(tposData.AmountAuth);
            returnValue.PreauthorizationCode = enc.GetString(tposData.PreauthorizationCode);
            returnValue.ActionCode = enc.GetString(tposData.ActionCode);
            returnValue.DataTrs = enc.GetString(tposData.DataTrs);
            returnValue.AmountEcho = enc.GetString(tposData.AmountEcho);
            returnValue.Ticket = enc.GetString(tposData.Ticket);
            returnValue.EsitoLetturaTrk2 = enc.GetString(tposData.EsitoLetturaTrk2);
            returnValue.Trk2 = enc.GetString(tposData.Trk2);
            returnValue.EsitoLetturaTrk1 = enc.GetString(tposData.EsitoLetturaTrk1);
            returnValue.Trk1 = enc.GetString(tposData.Trk1);
            returnValue.StatoPos = enc.GetString(tposData.StatoPos);
            returnValue.InfoRelease = enc.GetString(tposData.InfoRelease);
            returnValue.DatiAggiuntiviDaGT = enc.GetString(tposData.DatiAggiuntiviDaGT);

            return returnValue;
        }
    }

    /// <summary>
    /// Static state shared by the whole process: one growing message log plus stateless byte
    /// helpers.
    /// </summary>
    public static class clsUtility
    {
        /// <summary>
        /// Replaced, not cleared, by ClearMessage, so a caller still holding the old builder would
        /// not see later messages.
        /// </summary>
        private static StringBuilder sb = new StringBuilder();

        public static void AddMessage(string strMessage)
        {
            sb.AppendLine(strMessage);
        }
        /// <summary>
        /// Starts a fresh log; earlier text is kept only in strings already returned by RetMessage.
        /// </summary>
        public static void ClearMessage()
        { 
            sb = new StringBuilder();
        }
        /// <summary>
        /// Returns a snapshot of the log; each message ends with Environment.NewLine from
        /// AppendLine, so the text ends with a line break when the log is not empty.
        /// </summary>
        public static string RetMessage()
        { 
            return sb.ToString();
        }
        /// <summary>
        /// XOR check byte over the characters of s, seeded with 0x7F. Because XOR is order-free,
        /// reordering characters gives the same byte; an empty string returns 0x7F. For example,
        /// "A" gives 0x7F ^ 0x41 = 0x3E.
        /// </summary>
        public static byte GetCC(string s)
        {
            byte result = 0x7F;
            for (int i = 0; i < s.Length; i++)
            {
                // Convert.ToByte(char) throws OverflowException for any character above U+00FF, so
                // s must hold only 8-bit characters.
                byte currentByte = Convert.ToByte(Convert.ToChar(s.Substring(i, 1)));
                result ^= currentByte;
            }
            return result;
        }
        /// <summary>
        /// Writes the UTF-8 bytes of value into field starting at index 0 and changes the array in
        /// place. No terminator is added and bytes past the value are left untouched: "123" into a
        /// freshly initialised 9-byte field sets bytes 0–2 and leaves bytes 3–8 at 0, while writing
        /// over a longer earlier value keeps its tail.
        /// </summary>
        public static void EncodeStringValueInField(string value, ref byte[] field)
        {
            byte[] valueArray = Encoding.UTF8.GetBytes(value);
            // Array.CopyTo throws ArgumentException when the encoded value is longer than field,
            // so callers must keep each value within its SizeConst length.
            valueArray.CopyTo(field, 0);
        }
    }

    /// <summary>
    /// Per-connection holder for a socket read: the receive buffer has a fixed 1024-byte capacity,
    /// and sb collects text across reads until the owner reads it.
    /// </summary>
    public class clsStateObject
    {
        // Client socket.
        public Socket workSocket = null;
        // Size of receive buffer.
        public const int BufferSize = 1024;
        // Receive buffer.
        public byte[] buffer = new byte[BufferSize];
        // Received data string.
        public StringBuilder sb = new StringBuilder();
    }
        
}
