using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// The analog TV channels occupied at the venue, kept in channel order, for one broadcast
    /// standard. Changes raise PropertyChanged as "colNTSC.Ch_Added", "colNTSC.Ch_Removed",
    /// "colNTSC.Cleared" and "colNTSC.AnalogBroadcastType".
    /// </summary>
    internal class colNTSC
    {
        private readonly SortedList<short, clsNTSC> mcol = new SortedList<short, clsNTSC>();
        private clsCoordination.Analog_Broadcast_Type _AnalogBroadcastType;

        public event PropertyChangedEventHandler PropertyChanged;

        public colNTSC(clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            _AnalogBroadcastType = AnalogBroadcastType;
        }

        public bool Dirty { get; set; }

        public int Count { get { return mcol.Count; } }

        public List<clsNTSC> ToList { get { return mcol.Values.ToList(); } }

        public clsNTSC this[int index] { get { return mcol.Values[index]; } }

        /// <summary>
        /// The channel with this label, or null.
        /// </summary>
        public clsNTSC this[string Channel]
        {
            get { return mcol.Values.FirstOrDefault(item => SameLabel(item.Channel_String, Channel)); }
        }

        /// <summary>
        /// Changing the standard empties the list, because channel numbers mean other bands under
        /// another standard.
        /// </summary>
        public clsCoordination.Analog_Broadcast_Type AnalogBroadcastType
        {
            get { return _AnalogBroadcastType; }
            set
            {
                if (_AnalogBroadcastType != value)
                {
                    _AnalogBroadcastType = value;
                    Clear();
                    OnPropertyChanged("colNTSC.AnalogBroadcastType");
                }
            }
        }

        public short LowestChannel { get { return LowestChannelOf(_AnalogBroadcastType); } }
        public short HighestChannel { get { return HighestChannelOf(_AnalogBroadcastType); } }

        /// <summary>
        /// Lowest channel number of each standard's plan (Australia numbers its odd VHF channels
        /// -4 to -1). Digital channels are numbered by the same plan.
        /// </summary>
        internal static short LowestChannelOf(clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            switch (AnalogBroadcastType)
            {
                case clsCoordination.Analog_Broadcast_Type.NTSC:
                case clsCoordination.Analog_Broadcast_Type.PAL_BG:
                case clsCoordination.Analog_Broadcast_Type.PAL_NM:
                    return 2;
                case clsCoordination.Analog_Broadcast_Type.PAL_I:
                    return 4;
                case clsCoordination.Analog_Broadcast_Type.PAL_DK:
                    return 21;
                case clsCoordination.Analog_Broadcast_Type.PAL_Aus:
                    return -4;
                default:
                    return 1;
            }
        }

        /// <summary>
        /// Highest channel number of each standard's plan: 51 (698 MHz) for NTSC, 60 (790 MHz) for
        /// PAL D/K, 69 for the others. A type with no channel plan gives an empty range.
        /// </summary>
        internal static short HighestChannelOf(clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            switch (AnalogBroadcastType)
            {
                case clsCoordination.Analog_Broadcast_Type.NTSC:
                    return 51;
                case clsCoordination.Analog_Broadcast_Type.PAL_DK:
                    return 60;
                case clsCoordination.Analog_Broadcast_Type.PAL_BG:
                case clsCoordination.Analog_Broadcast_Type.PAL_NM:
                case clsCoordination.Analog_Broadcast_Type.PAL_I:
                case clsCoordination.Analog_Broadcast_Type.PAL_Aus:
                    return 69;
                default:
                    return 0;
            }
        }

        /// <summary>
        /// Every channel of the standard, in a new collection.
        /// </summary>
        public colNTSC Get_All_Channels
        {
            get
            {
                var all = new colNTSC(_AnalogBroadcastType);
                for (int ch = LowestChannel; ch <= HighestChannel; ch++)
                {
                    all.Add((short)ch);
                }
                return all;
            }
        }

        /// <summary>
        /// The standard's name and the channels, e.g. "NTSC: 02, 07, 14".
        /// </summary>
        public string Ch_String
        {
            get
            {
                return string.Format("{0}: {1}", clsCoordination.Analog_Type_Name(_AnalogBroadcastType),
                    string.Join(", ", mcol.Values.Select(item => item.Channel_String)));
            }
        }

        /// <summary>
        /// Adds the channel with its carriers. A channel already held, or one that the standard
        /// does not have, is left out.
        /// </summary>
        public void Add(short Channel)
        {
            if (mcol.ContainsKey(Channel))
            {
                return;
            }
            var item = new clsNTSC();
            clsCalculations.Set_Channel_Components(Channel, ref item, _AnalogBroadcastType);
            if (item == null)
            {
                return;
            }
            mcol.Add(Channel, item);
            Dirty = true;
            OnPropertyChanged("colNTSC.Ch_Added");
        }

        public void Remove(short Channel)
        {
            if (mcol.Remove(Channel))
            {
                Dirty = true;
                OnPropertyChanged("colNTSC.Ch_Removed");
            }
        }

        public void Remove(string Channel)
        {
            var item = this[Channel];
            if (item != null)
            {
                Remove(item.Channel);
            }
        }

        public void Clear()
        {
            if (mcol.Count > 0)
            {
                mcol.Clear();
                Dirty = true;
            }
            OnPropertyChanged("colNTSC.Cleared");
        }

        public bool Channel_Exists(int Channel)
        {
            return mcol.Values.Any(item => item.Channel == Channel);
        }

        public bool Channel_Exists(string Channel)
        {
            return this[Channel] != null;
        }

        /// <summary>
        /// Labels match when they differ only in leading zeros or case ("5A" is "05A").
        /// </summary>
        internal static bool SameLabel(string label, string other)
        {
            return other != null && string.Equals(label.TrimStart('0'), other.Trim().TrimStart('0'), StringComparison.OrdinalIgnoreCase);
        }

        private void OnPropertyChanged(string name)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(name));
        }
    }
}
