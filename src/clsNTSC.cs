using System;
using System.Runtime.Serialization;

namespace DRALAVIA
{
    /// <summary>
    /// One analog TV channel (NTSC or PAL): its band edges and its picture, colour and sound
    /// carriers in MHz. clsCalculations.Set_Channel_Components fills it for a channel number.
    /// </summary>
    [Serializable]
    public class clsNTSC : ISerializable
    {
        /// <summary>
        /// Half-width of the window protected around every sound carrier, in MHz.
        /// </summary>
        public static decimal SoundBandwidth { get; set; } = 0.25m;

        public short Channel { get; set; }
        public decimal LowBound { get; set; }
        public decimal HighBound { get; set; }
        public decimal Picture { get; set; }
        public decimal Color { get; set; }
        public decimal Sound { get; set; }

        public clsNTSC()
        {
        }

        /// <summary>
        /// Only the channel number is read back (from any entry whose name ends in "Channel", so
        /// older files load too); the collection rebuilds the carriers from it.
        /// </summary>
        protected clsNTSC(SerializationInfo info, StreamingContext context)
        {
            Channel = ReadChannel(info);
        }

        internal static short ReadChannel(SerializationInfo info)
        {
            foreach (SerializationEntry entry in info)
            {
                if (entry.Name.EndsWith("Channel", StringComparison.OrdinalIgnoreCase))
                {
                    return Convert.ToInt16(entry.Value);
                }
            }
            return 0;
        }

        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            info.AddValue("_Channel", Channel);
            info.AddValue("_LowBound", LowBound);
            info.AddValue("_HighBound", HighBound);
            info.AddValue("_Picture", Picture);
            info.AddValue("_Color", Color);
            info.AddValue("_Sound", Sound);
        }

        /// <summary>
        /// The label of the channel: two digits ("02", "14"), or for the Australian channels that
        /// carry negative numbers their band names ("05A", "09A", "10 Old", "11 Old").
        /// </summary>
        public string Channel_String
        {
            get { return ChannelLabel(Channel); }
        }

        internal static string ChannelLabel(short Channel)
        {
            switch (Channel)
            {
                case -1: return "05A";
                case -2: return "09A";
                case -3: return "10 " + Properties.Resources.stringOld;
                case -4: return "11 " + Properties.Resources.stringOld;
                default: return Channel.ToString("00");
            }
        }
    }
}
