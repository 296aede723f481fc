using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Xml.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// One station's service contour. ContourCoords[0] is the transmitter site and the other points
    /// are the contour polygon (colBroadcastContourData.ContoursContainingCoords leaves point 0 out).
    /// </summary>
    public class clsBroadcastContour
    {
        public int ApplicationID { get; set; }
        public int FacilityID { get; set; }
        public List<clsContourPoint> ContourCoords { get; } = new List<clsContourPoint>();

        public double Latitude_Min { get { return ContourCoords.Min(point => point.Latitude); } }
        public double Latitude_Max { get { return ContourCoords.Max(point => point.Latitude); } }
        public double Longitude_Min { get { return ContourCoords.Min(point => point.Longitude); } }
        public double Longitude_Max { get { return ContourCoords.Max(point => point.Longitude); } }

        public clsBroadcastContour() { }

        /// <summary>
        /// Reads a contour element of a TV data file: its text is "latitude,longitude" pairs
        /// separated by white space.
        /// </summary>
        internal clsBroadcastContour(XElement ContourElement)
        {
            ApplicationID = (int)ContourElement.Attribute("ApplicationID");
            FacilityID = (int)ContourElement.Attribute("FacilityID");
            foreach (string strPoint in ContourElement.Value.Split((char[])null, StringSplitOptions.RemoveEmptyEntries))
            {
                string[] astrCoords = strPoint.Split(',');
                ContourCoords.Add(new clsContourPoint(double.Parse(astrCoords[0], CultureInfo.InvariantCulture), double.Parse(astrCoords[1], CultureInfo.InvariantCulture)));
            }
        }

        public bool IsInsideBoundingBox(double Latitude, double Longitude)
        {
            return Latitude >= Latitude_Min && Latitude <= Latitude_Max && Longitude >= Longitude_Min && Longitude <= Longitude_Max;
        }
    }
}
