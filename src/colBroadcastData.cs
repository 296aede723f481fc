using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// TV stations keyed by KeyIndex; the location searched is the entry keyed "Base".
    /// </summary>
    public class colBroadcastData : IEnumerable
    {
        private readonly Dictionary<string, clsBroadcastData> mcol = new Dictionary<string, clsBroadcastData>();

        public bool Dirty { get; set; }

        public int Count
        {
            get { return mcol.Count; }
        }

        /// <summary>
        /// Returns null for an unknown key.
        /// </summary>
        public clsBroadcastData this[string Key]
        {
            get { return mcol.TryGetValue(Key, out clsBroadcastData Entry) ? Entry : null; }
        }

        /// <summary>
        /// The description of the location searched.
        /// </summary>
        public string LocationString
        {
            get { return this["Base"]?.City ?? string.Empty; }
        }

        /// <summary>
        /// An entry without a KeyIndex gets the next number; an entry with the same key replaces the
        /// one held.
        /// </summary>
        public void Add(clsBroadcastData BroadcastEntry)
        {
            if (BroadcastEntry.ServiceType == "Base")
            {
                BroadcastEntry.KeyIndex = "Base";
            }
            else if (string.IsNullOrEmpty(BroadcastEntry.KeyIndex))
            {
                BroadcastEntry.KeyIndex = (mcol.Count + 1).ToString(CultureInfo.InvariantCulture);
            }

            mcol[BroadcastEntry.KeyIndex] = BroadcastEntry;
            Dirty = true;
        }

        public void Add(clsFCCData FCCEntry)
        {
            Add(new clsBroadcastData(FCCEntry));
        }

        public clsBroadcastData Add_Base_Entry(string Description, decimal Base_Lat, decimal Base_Long, string Data_Date)
        {
            var BaseEntry = new clsBroadcastData() { ServiceType = "Base", VSD_Service = "Base", City = Description ?? string.Empty, Latitude = Base_Lat, Longitude = Base_Long, FAC_Status_Date = Data_Date };
            Add(BaseEntry);
            return BaseEntry;
        }

        public List<clsBroadcastData> ToList()
        {
            return mcol.Values.ToList();
        }

        public IEnumerator GetEnumerator()
        {
            return mcol.Values.GetEnumerator();
        }
    }
}
