using System;

namespace DRALAVIA
{
    /// <summary>
    /// The stations of the TV data file that is loaded, keyed as they were read ("1", "2", ...).
    /// </summary>
    public class colBroadcastFacilities : colBroadcastData
    {
        public DateTime DateLastUpdated { get; set; }
    }
}
