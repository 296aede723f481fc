using System;
using System.Collections.Generic;

namespace DRALAVIA
{
    /// <summary>
    /// Postal code locations keyed by code, ignoring case.
    /// </summary>
    public class colZipLocations
    {
        private readonly Dictionary<string, clsZipLocation> mcol = new Dictionary<string, clsZipLocation>(StringComparer.OrdinalIgnoreCase);

        public int Count
        {
            get { return mcol.Count; }
        }

        public void Add(clsZipLocation ZipLocation)
        {
            mcol[ZipLocation.ZipCode] = ZipLocation;
        }

        public bool Contains(string ZipCode)
        {
            return ZipCode != null && mcol.ContainsKey(ZipCode);
        }

        /// <summary>
        /// Returns null for an unknown code.
        /// </summary>
        public clsZipLocation Item(string ZipCode)
        {
            return Contains(ZipCode) ? mcol[ZipCode] : null;
        }
    }
}
