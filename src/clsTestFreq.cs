using System;

namespace DRALAVIA
{
    /// <summary>
    /// A candidate frequency of a range search with the spacings and bandwidth it is tested with.
    /// Values may be given per band; a frequency above 300 MHz uses the UHF ones.
    /// </summary>
    internal class clsTestFreq
    {
        private readonly decimal _VHFIM3, _UHFIM3, _VHFIM3tx3, _UHFIM3tx3, _VHFIM5, _UHFIM5, _VHFIM7, _UHFIM7, _VHFBandwidth, _UHFBandwidth;

        /// <summary>
        /// A candidate without a frequency yet, holding the VHF and UHF values of each setting.
        /// </summary>
        public clsTestFreq(decimal VHFIM3, decimal UHFIM3, decimal VHFIM3tx3, decimal UHFIM3tx3,
            decimal VHFIM5, decimal UHFIM5, decimal VHFIM7, decimal UHFIM7,
            decimal VHFBandwidth, decimal UHFBandwidth, bool IsRadcom)
        {
            _VHFIM3 = VHFIM3; _UHFIM3 = UHFIM3;
            _VHFIM3tx3 = VHFIM3tx3; _UHFIM3tx3 = UHFIM3tx3;
            _VHFIM5 = VHFIM5; _UHFIM5 = UHFIM5;
            _VHFIM7 = VHFIM7; _UHFIM7 = UHFIM7;
            _VHFBandwidth = VHFBandwidth; _UHFBandwidth = UHFBandwidth;
            this.IsRadcom = IsRadcom;
            Channel = string.Empty;
            Model = string.Empty;
        }

        private clsTestFreq(decimal Freq, string Channel, decimal Bandwidth, decimal IM3, decimal IM3tx3,
            decimal IM5, decimal IM7, string Model, bool IsRadcom)
            : this(IM3, IM3, IM3tx3, IM3tx3, IM5, IM5, IM7, IM7, Bandwidth, Bandwidth, IsRadcom)
        {
            this.Freq = Freq;
            this.Channel = Channel;
            this.Model = Model;
        }

        public static clsTestFreq NewObject(decimal Freq, string Channel, decimal Bandwidth, decimal IM3, decimal IM3tx3,
            decimal IM5, decimal IM7, string Model, bool IsRadcom)
        {
            return new clsTestFreq(Freq, Channel, Bandwidth, IM3, IM3tx3, IM5, IM7, Model, IsRadcom);
        }

        public decimal Freq { get; }
        public string Channel { get; }
        public string Model { get; }
        public bool IsRadcom { get; }
        public Guid Guid { get; set; }
        public clsSystem.CoordStatus Status { get; set; }

        private bool IsUHF { get { return Freq > 300; } }

        public decimal Bandwidth { get { return IsUHF ? _UHFBandwidth : _VHFBandwidth; } }
        public decimal IM3 { get { return IsUHF ? _UHFIM3 : _VHFIM3; } }
        public decimal IM3tx3 { get { return IsUHF ? _UHFIM3tx3 : _VHFIM3tx3; } }
        public decimal IM5 { get { return IsUHF ? _UHFIM5 : _VHFIM5; } }
        public decimal IM7 { get { return IsUHF ? _UHFIM7 : _VHFIM7; } }
    }
}
