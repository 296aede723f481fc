/*
 * Decodes a sweep record held as a byte list into frequencies, levels, bandwidth labels, a time
 * stamp, trace points and status bits. Assigning RawData puts one zero byte in front, and every
 * fixed offset below counts from that padded list. Each property decodes its field again from the
 * list every time it is read. Most numeric getters return 0 when the list is empty, and the trace
 * and marker getters build on NumberOfDataPoints, StartFreq, StopFreq and FrequencySpan.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Text;

namespace DRALAVIA
{
    [Serializable]
    public class clsSweep
    {
        /// <summary>
        /// The setter keeps the caller's own list, not a copy, and inserts a zero byte at its head,
        /// so the caller sees that list grow by one. Assigning the same list again pads it again
        /// and moves every offset by one more. A null value fails at the Insert call.
        /// </summary>
        public List<byte> RawData
        {
            get { return _RawData; }
            set
            {
                _RawData = value;
                byte uselessbyte = 0;
                _RawData.Insert(0, uselessbyte);
            }
        }

        private List<Byte> _RawData;
        public int ToDoItemNumber { get; set; }

        /// <summary>
        /// Frequency words are divided by 1,000,000, the factor clsToDo multiplies by when it turns
        /// frequencies into integers, so a stored 2,400,000,000 reads back as 2400.
        /// </summary>
        public double CenterFreq
        {
            get
            {
                if (_RawData.Count != 0)
                    return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 65, 4)) / 1000000.0;
                return 0;
            }
        }

        public double StartFreq
        {
            get
            {
                if (_RawData.Count != 0)
                    return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 57, 4)) / 1000000.0;
                return 0;
            }
        }

        public double StopFreq
        {
            get
            {
                if (_RawData.Count != 0)
                    return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 61, 4)) / 1000000.0;
                return 0;
            }
        }

        public double FrequencySpan
        {
            get
            {
                if (_RawData.Count != 0)
                    return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 69, 4)) / 1000000.0;
                return 0;
            }
        }

        /// <summary>
        /// The point count is a 2-byte word, where the frequency words use 4 bytes. It sets how
        /// many points TraceData and TraceDataByFrequency read.
        /// </summary>
        public int NumberOfDataPoints
        {
            get
            {
                if (_RawData.Count != 0)
                    return ByteConversion.BytesToInteger(ByteConversion.CreateDataWord(ref _RawData, 55, 2));
                return 0;
            }
        }

        public double MinFreqStepSize
        {
            get
            {
                if (_RawData.Count != 0)
                    return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 73, 4)) / 1000000.0;
                return 0;
            }
        }

        /// <summary>
        /// Level words carry an offset of 270000 and a scale of 1000, so a stored 250000 decodes to
        /// (250000 - 270000) / 1000 = -20. The trace points use the same conversion.
        /// </summary>
        public double ReferenceLevel
        {
            get
            {
                if (_RawData.Count != 0)
                    return ((ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 77, 4)) - 270000) / 1000.0);
                return 0;
            }
        }

        public double ReferenceLevelOffset
        {
            get
            {
                if (_RawData.Count != 0)
                    return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 298, 4));
                return 0;
            }
        }

        /// <summary>
        /// The word is multiplied by 100, so a stored 10 becomes 1000.
        /// </summary>
        public double ScalePerDiv
        {
            get
            {
                if (_RawData.Count != 0)
                    return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 81, 4)) * 100;
                return 0;
            }
        }

        public double Attenuation
        {
            get
            {
                if (_RawData.Count != 0)
                    return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 278, 4));
                return 0;
            }
        }

        /// <summary>
        /// Neither bandwidth getter checks for an empty list. The 4-byte word here is a code from 0
        /// to 12, and any other code gives "Unknown".
        /// </summary>
        public string VBW_Value
        {
            get
            {
                int MyValue = ByteConversion.BytesToInteger(ByteConversion.CreateDataWord(ref _RawData, 212, 4));
                switch (MyValue)
                {
                    case 0:
                        return "3 Hz";
                    case 1:
                        return "10 Hz";
                    case 2:
                        return "30 Hz";
                    case 3:
                        return "100 Hz";
                    case 4:
                        return "300 Hz";
                    case 5:
                        return "1 kHz";
                    case 6:
                        return "3 kHz";
                    case 7:
                        return "10 kHz";
                    case 8:
                        return "30 kHz";
                    case 9:
                        return "100 kHz";
                    case 10:
                        return "300 kHz";
                    case 11:
                        return "1 MHz";
                    case 12:
                        return "Off";
                    default:
                        return "Unknown";
                }
            }
        }

        /// <summary>
        /// The table starts at code 2, so codes 0 and 1, and any code above 10, give "Unknown".
        /// </summary>
        public string RBW_Value
        {
            get
            {
                int MyValue = ByteConversion.BytesToInteger(ByteConversion.CreateDataWord(ref _RawData, 208, 4));
                switch (MyValue)
                {
                    case 2:
                        return "100 Hz";
                    case 3:
                        return "300 Hz";
                    case 4:
                        return "1 kHz";
                    case 5:
                        return "3 kHz";
                    case 6:
                        return "10 kHz";
                    case 7:
                        return "30 kHz";
                    case 8:
                        return "100 kHz";
                    case 9:
                        return "300 kHz";
                    case 10:
                        return "1 MHz";
                    default:
                        return "Unknown";
                }
            }
        }

        /// <summary>
        /// Ten characters from indexes 21 to 30 and eight from indexes 31 to 38 are joined by a
        /// space. Convert.ToDateTime parses that text with the current culture and throws if it is
        /// not a valid date and time. An empty list gives the default DateTime.
        /// </summary>
        public DateTime TimeStamp
        {
            get
            {
                if (_RawData.Count != 0)
                {
                    StringBuilder DateTimeString = new StringBuilder(20);
                    int count = 0;

                    do
                    {
                        DateTimeString.Append((char)_RawData[21 + count]);
                        count += 1;
                    } while (count <= 9);

                    DateTimeString.Append(' ');
                    count = 0;

                    do
                    {
                        DateTimeString.Append((char)_RawData[31 + count]);
                        count += 1;
                    } while (count <= 7);

                    return Convert.ToDateTime(DateTimeString.ToString());
                }
                return new DateTime();
            }
        }

        /// <summary>
        /// Point n is the 4-byte word at offset 351 + 4n, so point 0 is at 351 and point 2 at 359.
        /// Each point is decoded like ReferenceLevel, and a point count of zero gives an empty
        /// list.
        /// </summary>
        public List<double> TraceData
        {
            get
            {
                List<double> aTraceData = new List<double>();
                int Datapoints = NumberOfDataPoints;
                int count;

                for (count = 0; count <= Datapoints - 1; count++)
                {
                    aTraceData.Add(((ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, (351 + (count * 4)), 4)) - 270000) / 1000.0));
                }
                return aTraceData;
            }
        }

        /// <summary>
        /// Keys are point frequencies in ascending order, and the values are the decoded levels.
        /// With a start of 100, a stop of 200 and 11 points, the keys run 100, 110, and so on up to
        /// 200.
        /// </summary>
        public SortedList<decimal, decimal> TraceDataByFrequency
        {
            get
            {
                SortedList<decimal, decimal> aTraceData = new SortedList<decimal, decimal>();
                int Datapoints = NumberOfDataPoints;
                int count;
                for (count = 0; count <= Datapoints - 1; count++)
                {
                    // Point frequencies step by span divided by one less than the point count, so
                    // the last key lands on StopFreq. SortedList.Add throws on a duplicate key,
                    // which happens if StartFreq equals StopFreq and there is more than one point.
                    aTraceData.Add(Convert.ToDecimal(StartFreq + (StopFreq - StartFreq) / (Datapoints > 1 ? Datapoints - 1 : 1) * count), Convert.ToDecimal((ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, (351 + (count * 4)), 4)) - 270000) / 1000.0));
                }
                return aTraceData;
            }
        }

        /// <summary>
        /// Only markers 1 to 6 are decoded, and any other number or an empty list gives 0. Marker n
        /// reads a 2-byte word at offset 85 + 2n - 1, so marker 1 is at 86 and marker 6 at 96. The
        /// word counts steps of FrequencySpan / (points - 1) from StartFreq, so a span of 10, 101
        /// points and a word of 50 give StartFreq + 5.
        /// </summary>
        public double Marker(int MarkerNum)
        {
            if ((MarkerNum >= 1 & MarkerNum <= 6))
            {
                if (_RawData.Count != 0)
                {
                    int Offset = 85;
                    Double aMarkerFreq;
                    aMarkerFreq = FrequencySpan / Convert.ToDouble(NumberOfDataPoints - 1) * (ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, (Offset + (MarkerNum * 2) - 1), 2))) + StartFreq;
                    return aMarkerFreq;
                }
                return 0;
            }
            return 0;
        }

        /// <summary>
        /// Status byte k is at offset 314 + k. BitArray numbers bits from the least significant, so
        /// for a byte 0x05 bit 0 is true and bit 1 is false. A bit outside 0 to 7, or an empty
        /// list, gives false.
        /// </summary>
        public bool StatusBit(int StatusByte, int Bit)
        {
            BitArray MyBit;
            int Offset;
            Offset = 314 + StatusByte;
            if (_RawData.Count != 0 && (Bit >= 0 & Bit <= 7))
            {
                MyBit = new BitArray(new byte[] { _RawData[Offset] });
                return MyBit[Bit];
            }
            return false;
        }
    }


}
