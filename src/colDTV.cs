using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// The digital TV channels occupied at the venue, kept in channel order. Channels are numbered
    /// by the analog plan; the digital standard sets the occupied bandwidth. Changes raise
    /// PropertyChanged as "colDTV.Ch_Added", "colDTV.Ch_Removed", "colDTV.Cleared" and
    /// "colDTV.AnalogBroadcastType".
    /// </summary>
    internal class colDTV
    {
        private readonly SortedList<short, clsDTV> mcol = new SortedList<short, clsDTV>();
        private clsCoordination.Analog_Broadcast_Type _AnalogBroadcastType;
        private clsCoordination.Digital_Broadcast_Type _DigitalBroadcastType;

        public event PropertyChangedEventHandler PropertyChanged;

        public colDTV(clsCoordination.Analog_Broadcast_Type AnalogBroadcastType, clsCoordination.Digital_Broadcast_Type DigitalBroadcastType)
        {
            _AnalogBroadcastType = AnalogBroadcastType;
            _DigitalBroadcastType = DigitalBroadcastType;
        }

        public bool Dirty { get; set; }

        public int Count { get { return mcol.Count; } }

        public List<clsDTV> ToList { get { return mcol.Values.ToList(); } }

        /// <summary>
        /// The channel with this label, or null.
        /// </summary>
        public clsDTV this[string Channel]
        {
            get { return mcol.Values.FirstOrDefault(item => colNTSC.SameLabel(item.Channel_string, Channel)); }
        }

        /// <summary>
        /// Changing either standard empties the list: the channels' bands change with it.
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
                    OnPropertyChanged("colDTV.AnalogBroadcastType");
                }
            }
        }

        public clsCoordination.Digital_Broadcast_Type DigitalBroadcastType
        {
            get { return _DigitalBroadcastType; }
            set
            {
                if (_DigitalBroadcastType != value)
                {
                    _DigitalBroadcastType = value;
                    Clear();
                }
            }
        }

        public short LowestChannel { get { return colNTSC.LowestChannelOf(_AnalogBroadcastType); } }
        public short HighestChannel { get { return colNTSC.HighestChannelOf(_AnalogBroadcastType); } }

        /// <summary>
        /// Every channel of the standard, in a new collection.
        /// </summary>
        public colDTV Get_All_Channels
        {
            get
            {
                var all = new colDTV(_AnalogBroadcastType, _DigitalBroadcastType);
                for (int ch = LowestChannel; ch <= HighestChannel; ch++)
                {
                    all.Add((short)ch);
                }
                return all;
            }
        }

        /// <summary>
        /// The standard's name and the channels, e.g. "ATSC (DTV): 09, 22".
        /// </summary>
        public string Ch_String
        {
            get
            {
                return string.Format("{0}: {1}", clsCoordination.Digital_Type_Name(_DigitalBroadcastType),
                    string.Join(", ", mcol.Values.Select(item => item.Channel_string)));
            }
        }

        /// <summary>
        /// Adds the channel with its band. A channel already held, or one that the plan does not
        /// have, is left out.
        /// </summary>
        public void Add(short Channel)
        {
            if (mcol.ContainsKey(Channel))
            {
                return;
            }
            var item = new clsDTV();
            clsCalculations.Set_Channel_Components(Channel, ref item, _AnalogBroadcastType, _DigitalBroadcastType);
            if (item == null)
            {
                return;
            }
            mcol.Add(Channel, item);
            Dirty = true;
            OnPropertyChanged("colDTV.Ch_Added");
        }

        public void Remove(short Channel)
        {
            if (mcol.Remove(Channel))
            {
                Dirty = true;
                OnPropertyChanged("colDTV.Ch_Removed");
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
            OnPropertyChanged("colDTV.Cleared");
        }

        public bool Channel_Exists(string Channel)
        {
            return this[Channel] != null;
        }

        private void OnPropertyChanged(string name)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(name));
        }
    }
}
