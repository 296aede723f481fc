// Stand-in for SoftwareKey Protection PLUS (PLUSManaged), the UpdateCheck client of the licence
// server's update service. Placed in com.softwarekey.Client.WebService because the program holds a
// namespace com.softwarekey.Client.WebService.XmlLicenseService.UpdateCheck. The server refuses every call.
using System;

namespace com.softwarekey.Client.WebService
{
    public class UpdateCheck
    {
        public enum UpdateAction
        {
            None
        }

        public int ProductID { get; set; }
        public string CurrentVersion { get; set; }
        public string ProductUpdateName { get; set; }
        public UpdateAction ActionToTake { get; private set; }
        public string LatestVersion { get; private set; }
        public DateTime ReleaseDate { get; private set; }
        public string InformationUrl { get; private set; }

        /// <summary>False: the licence server refuses, nothing is sent.</summary>
        public bool CallWebService()
        {
            return false;
        }
    }
}
