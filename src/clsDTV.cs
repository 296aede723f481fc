using System;
using System.Runtime.Serialization;

namespace DRALAVIA
{
    /// <summary>
    /// One digital TV channel: its channel number (numbered by the analog plan in use) and the
    /// edges of its occupied band in MHz. clsCalculations.Set_Channel_Components fills it.
    /// </summary>
    [Serializable]
    public class clsDTV : ISerializable
    {
        public short Channel { get; set; }
        public decimal Lowbound { get; set; }
        public decimal Highbound { get; set; }

        public clsDTV()
        {
        }

        protected clsDTV(SerializationInfo info, StreamingContext context)
        {
            Channel = clsNTSC.ReadChannel(info);
        }

        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            info.AddValue("_Channel", Channel);
            info.AddValue("_LowBound", Lowbound);
            info.AddValue("_HighBound", Highbound);
        }

        public string Channel_string
        {
            get { return clsNTSC.ChannelLabel(Channel); }
        }
    }
}
