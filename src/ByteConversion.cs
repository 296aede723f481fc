using System;
using System.Collections.Generic;
using System.Runtime.Serialization.Formatters.Binary;

namespace DRALAVIA
{
    /// <summary>
    /// Provides a set of static (Shared in Visual Basic) methods for 
    /// byte manipulation.
    /// </summary>
    sealed class ByteConversion
    {
        static readonly char[] hexDigits = new char[] {
            '0', '1', '2', '3', '4', '5', '6', '7',
            '8', '9', 'A', 'B', 'C', 'D', 'E', 'F'};

        
        /// <summary>
        /// Takes an array of bytes and makes it a double
        /// </summary>
        public static double BytesTodouble(byte[] bytes)
        {
            // The hex text is read as an unsigned 32-bit number, so at most 4 bytes fit, and
            // longer input overflows. The first byte is the most significant, e.g. {0x01, 0x00}
            // gives 256.0.
            return Convert.ToDouble(Convert.ToUInt32(ByteConversion.BytesToHexString(bytes).Trim(' '), 16));
        }

        /// <summary>
        /// Converts a byte array into a hex formatted string to make it easier to convert to integers, dates, etc.
        /// </summary>
        static string BytesToHexString(byte[] bytes)
        {
            char[] chars = new char[bytes.Length * 2];
            for (int i = 0; i <= bytes.Length - 1; i++)
            {
                int b = bytes[i];
                // Each byte becomes two digits, high nibble first.
                chars[i * 2] = hexDigits[b >> 4];
                chars[i * 2 + 1] = hexDigits[b & 0xF];
            }
            return new string(chars);
        }

        /// <summary>
        /// Takes 4 bytes and converts them into an integer.
        /// </summary>
        /// <param name="bytes"></param>
        public static int BytesToInteger(byte[] bytes)
        {
            // The first byte is most significant. Four bytes with the top bit set come out
            // negative, e.g. FF FF FF FF gives -1, while 00 00 01 02 gives 258.
            return Convert.ToInt32(ByteConversion.BytesToHexString(bytes).Trim(' '), 16);
        }

        /// <summary>
        /// Copies Length bytes starting at StartLocation into a byte array.  (used in media files)
        /// </summary>
        public static byte[] CreateDataWord(ref List<byte> RawData, int StartLocation, int Length)
        {
            byte[] b = new byte[Length];

            // StartLocation+Length must not exceed RawData.Count, or the indexer throws.
            for (int i = 0; i <= Length - 1; i++)
            {
                // Copy the dword to a bytes array
                b[i] = RawData[StartLocation + i];
            }

            return b;
        }

        /// <summary>
        /// Takes a value and converts it into a byte array.
        /// </summary>
        public static byte[] IntegerToByteArray(long Value, int NumofBytes)
        {
            string SVal;
            string S1 = "F0";
            byte[] b;
            int I;
            int X;

            if (NumofBytes <= 0) { return null; }
            // Zero yields null rather than an all-zero array.
            if (Value == 0) { return null; }
            
            // This gives lowercase hex without leading zeros. A negative value gives 16 digits of
            // two's complement.
            SVal = Convert.ToString(Value, 16);
            
            // Only widths 2 and 4 are padded. Other widths need at least 2*NumofBytes digits, or
            // Substring throws.
            if (NumofBytes == 4 && SVal.Length < 8)
            {
                SVal = SVal.PadLeft(8, '0');
            }

            if (NumofBytes == 2 && SVal.Length < 4)
            {
                SVal = SVal.PadLeft(4, '0');
            }

            b = new byte[NumofBytes];

            // Only the first 2*NumofBytes digits are read, e.g. 0x1A2B at width 4 pads to
            // "00001a2b" and gives 00 00 1A 2B.
            for (I = 0; I <= (NumofBytes - 1); I++)
            {
                //This goes forwards
                S1 = SVal.Substring((I * 2), 2);
                X = Convert.ToInt16(S1, 16);
                b[I] = Convert.ToByte(X);
            }
            return b;
        }
    }
}
