/*
 * Stores one point of a frequency sweep, an amplitude at a frequency, and serializes it through
 * custom entries named "_Amplitude" and "_Frequency".
 */
using System;
using System.Runtime.Serialization;

namespace DRALAVIA
{
    [Serializable()]
    public class clsSweepDataPoint : ISerializable
    {
        public float Amplitude { get; set; }
        public float Frequency { get; set; }

        public clsSweepDataPoint(float Frequency, float Amplitude)
        {
            this.Frequency = Frequency;
            this.Amplitude = Amplitude;
        }

        /// <summary>
        /// Frequencies below 300 count as VHF; exactly 300 does not.
        /// </summary>
        public bool isVHF()
        {
            if (this.Frequency < 300)
                return true;
            else
                return false;
        }

        #region  ISerializable 

        public clsSweepDataPoint() { }

        /// <summary>
        /// Deserialization constructor 
        /// </summary>
        protected clsSweepDataPoint(SerializationInfo info, StreamingContext context)
        {

            // Reads entries under the same names GetObjectData writes; renaming either side breaks
            // loading of data saved earlier.
            Amplitude = info.GetSingle("_Amplitude");
            Frequency = info.GetSingle("_Frequency");

        }

        /// <summary>
        /// Forwards to a private helper that adds both values as floats.
        /// </summary>
        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            ISerializable_GetObjectData(info, context);
        }
        private void ISerializable_GetObjectData(SerializationInfo info, StreamingContext context)
        {
            info.AddValue("_Amplitude", Amplitude);
            info.AddValue("_Frequency", Frequency);

        }


        #endregion
    }
}
