namespace DRALAVIA
{
    /// <summary>
    /// One preset channel of a model: its label and its frequency in MHz.
    /// </summary>
    public struct udtPresets
    {
        public string Ch;
        public decimal Freq;
    }
}
