namespace DRALAVIA
{
    /// <summary>
    /// An intermodulation product frequency (MHz) and how many carrier combinations produce it.
    /// </summary>
    public class clsIMDHits
    {
        public decimal Freq { get; set; }
        public int Hits { get; set; }
    }
}
