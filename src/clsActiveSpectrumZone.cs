using System;

namespace DRALAVIA
{
    /// <summary>
    /// A named frequency window (MHz) in which frequencies are allowed, or denied when Deny is
    /// set. Its public properties are the columns of the zones grid.
    /// </summary>
    [Serializable]
    public class clsActiveSpectrumZone
    {
        private string _Name;
        private decimal _StartFreq;
        private decimal _EndFreq;
        private bool _Deny;

        public clsActiveSpectrumZone()
        {
        }

        public clsActiveSpectrumZone(string Name, decimal StartFreq, decimal EndFreq, bool Deny)
        {
            _Name = Name;
            _StartFreq = StartFreq;
            _EndFreq = EndFreq;
            _Deny = Deny;
        }

        public string Name { get { return _Name; } set { if (_Name != value) { _Name = value; Dirty = true; } } }
        public decimal StartFreq { get { return _StartFreq; } set { if (_StartFreq != value) { _StartFreq = value; Dirty = true; } } }
        public decimal EndFreq { get { return _EndFreq; } set { if (_EndFreq != value) { _EndFreq = value; Dirty = true; } } }
        public bool Deny { get { return _Deny; } set { if (_Deny != value) { _Deny = value; Dirty = true; } } }

        /// <summary>
        /// A zone lying wholly below 300 MHz belongs on the VHF graph.
        /// </summary>
        public bool isVHF { get { return _EndFreq < 300; } }

        public bool Dirty { get; set; }
    }
}
