using System;
using System.Globalization;
using System.Xml.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// One TV station (facility) record of a TV data file, or, with ServiceType "Base", the location
    /// searched. ServiceType is "NTSC" (analog), "DTV" (digital) or "LM" (low power, protected as a
    /// deny zone). Distance, HasContour and ContainsCoordinContour belong to a search.
    /// </summary>
    [Serializable()]
    public class clsBroadcastData
    {
        public string KeyIndex { get; internal set; }
        public bool Selected { get; set; }
        public string ServiceType { get; internal set; }
        public string VSD_Service { get; internal set; }
        public short Channel { get; internal set; }
        public string Call_Sign { get; internal set; }
        public int Facility_ID { get; internal set; }
        public string FAC_Type { get; internal set; }
        public string FAC_Status { get; internal set; }
        public string FAC_Status_Date { get; internal set; }
        public string TV_Dom_Status { get; internal set; }
        public string City { get; internal set; }
        public string State { get; internal set; }
        public string Country { get; internal set; }
        public decimal Latitude { get; internal set; }
        public decimal Longitude { get; internal set; }
        public double ERP { get; internal set; }
        public double HAAT { get; internal set; }
        public double Distance { get; internal set; }
        public bool HasContour { get; internal set; }
        public bool ContainsCoordinContour { get; internal set; }

        private string _FacilityURL;

        public bool HasFacilityURL
        {
            get { return !string.IsNullOrEmpty(_FacilityURL); }
        }

        public Uri FacilityURL
        {
            get { return HasFacilityURL ? new Uri(_FacilityURL) : null; }
        }

        /// <summary>
        /// A map of the station's (or the searched) location.
        /// </summary>
        public Uri URL
        {
            get { return new Uri(string.Format(CultureInfo.InvariantCulture, Program.MAPURLSTRING, Latitude, Longitude)); }
        }

        public string Distance_Unit_of_Measure
        {
            get { return "km"; }
        }

        public string Banner_Text
        {
            get { return string.Format(CultureInfo.CurrentCulture, "{0} ({1}) {2}, {3}: {4:#0.00} kW, {5} m HAAT, {6} {7}", Call_Sign, VSD_Service, City, State, ERP, HAAT, FAC_Status, FAC_Status_Date); }
        }

        public clsBroadcastData() { }

        /// <summary>
        /// Reads a facility element of a TV data file; its attributes are named as the properties.
        /// </summary>
        internal clsBroadcastData(XElement FacilityElement)
        {
            string Text(string Name) => (string)FacilityElement.Attribute(Name) ?? string.Empty;

            Facility_ID = (int)FacilityElement.Attribute("Facility_ID");
            Call_Sign = Text("Call_Sign");
            Channel = (short)(int)FacilityElement.Attribute("Channel");
            ServiceType = Text("ServiceType");
            VSD_Service = Text("VSD_Service");
            FAC_Type = Text("FAC_Type");
            FAC_Status = Text("FAC_Status");
            FAC_Status_Date = Text("FAC_Status_Date");
            TV_Dom_Status = Text("TV_Dom_Status");
            City = Text("City");
            State = Text("State");
            Country = Text("Country");
            Latitude = (decimal)FacilityElement.Attribute("Latitude");
            Longitude = (decimal)FacilityElement.Attribute("Longitude");
            ERP = (double)FacilityElement.Attribute("ERP");
            HAAT = (double)FacilityElement.Attribute("HAAT");
            _FacilityURL = (string)FacilityElement.Attribute("FacilityURL");
        }

        /// <summary>
        /// A station record of an older coordination file.
        /// </summary>
        internal clsBroadcastData(clsFCCData FCCEntry)
        {
            KeyIndex = FCCEntry.KeyIndex > 0 ? FCCEntry.KeyIndex.ToString(CultureInfo.InvariantCulture) : null;
            // Older files mark the searched location by VSD_Service alone.
            ServiceType = FCCEntry.VSD_Service == "Base" ? "Base" : FCCEntry.ServiceType;
            VSD_Service = FCCEntry.VSD_Service;
            Channel = FCCEntry.Channel;
            Call_Sign = FCCEntry.Call_Sign ?? string.Empty;
            City = FCCEntry.City ?? string.Empty;
            State = FCCEntry.State ?? string.Empty;
            FAC_Status_Date = FCCEntry.FAC_Status_Date;
            TV_Dom_Status = FCCEntry.TV_Dom_Status;
            Latitude = (decimal)FCCEntry.Latitude;
            Longitude = (decimal)FCCEntry.Longitude;
            ERP = FCCEntry.ERP;
            Distance = FCCEntry.Distance;
        }

        /// <summary>
        /// A copy of this station as found by a search.
        /// </summary>
        internal clsBroadcastData SearchResult(double Distance, bool HasContour, bool ContainsCoordinContour)
        {
            var Result = (clsBroadcastData)MemberwiseClone();
            Result.Distance = Distance;
            Result.HasContour = HasContour;
            Result.ContainsCoordinContour = ContainsCoordinContour;
            return Result;
        }
    }
}
