/*
 * Holds broadcast contour records keyed by application ID and finds the contours that contain a
 * point. Lookups by ID or index return null when nothing matches, while Add and Clear set Dirty.
 * ContoursContainingCoords first keeps contours whose bounding box holds the point. It then counts
 * how many contour edges a segment crosses, running from the point to a spot just outside the box,
 * and keeps contours with an odd count.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace DRALAVIA
{
    public class colBroadcastContourData : System.Collections.IEnumerable
    {
        public bool Dirty { get; set; }

        public DateTime DataFileDate { get; set; }
        public bool ContainsFacility(int FacilityID)
        {
            // Scans every record; true when any record has the facility ID.
            var count = mcol.Values.ToList().Where(items => items.FacilityID == FacilityID).Count();
            if (count > 0)
                return true;
            return false;

        }

        public void Add(clsBroadcastContour ContourRecord)
        {
            // Dictionary.Add throws on a duplicate application ID, so an existing record is never
            // silently replaced.
            mcol.Add(
                ContourRecord.ApplicationID,
                ContourRecord);
            Dirty = true;
        }

        public clsBroadcastContour ItemByApplicationID(int ApplicationID)
        {
            if (!mcol.ContainsKey(ApplicationID))
                return null;
            return mcol[ApplicationID];
        }

        public clsBroadcastContour ItemByIndex(int Index)
        {
            // Out-of-range indexes return null; the order is the dictionary's value order, which
            // Dictionary does not guarantee.
            if (!((Index >= 0) & (Index < (mcol.Count))))
                return null;

            return mcol.Values.ElementAt(Index);
        }

        public List<clsBroadcastContour> ToList
        {
            get { return mcol.Values.ToList(); }
        }
        public int Count
        {
            get { return mcol.Count; }
        }

        public void Clear()
        {
            mcol.Clear();
            Dirty = true;
        }

        public System.Collections.IEnumerator GetEnumerator()
        {
            // Enumerating yields key-value pairs of application ID and record, not bare contour
            // records.
            return mcol.GetEnumerator();
        }

        public void RemoveByApplicationID(int ApplicationID)
        {
            if (mcol.ContainsKey(ApplicationID))
                mcol.Remove(ApplicationID);
        }

        public List<clsBroadcastContour> ContoursContainingCoords(double Lattitude, double Longitude)
        {
            var boundingbox = mcol.Values.Where(records => records.IsInsideBoundingBox(Lattitude, Longitude)).ToList();

            var returnlist = new List<clsBroadcastContour>();

            // Generate a point outside the contour

            foreach (clsBroadcastContour InsideContour in boundingbox)
            {
                // The offset is 1% of the larger of the latitude and longitude spans. For example,
                // with latitude 38 to 40 and longitude spanning 3 degrees, the offset is 0.03, so
                // the outside latitude is 37.97, just below the minimum.
                var InfinityLat = (InsideContour.Latitude_Max - InsideContour.Latitude_Min) / 100;
                if ((InsideContour.Longitude_Max - InsideContour.Longitude_Min) / 100 > InfinityLat)
                    InfinityLat = (InsideContour.Longitude_Max - InsideContour.Longitude_Min) / 100;
                var Infinitylat = InsideContour.Latitude_Max > 0 ? InsideContour.Latitude_Min - InfinityLat : InsideContour.Latitude_Max + InfinityLat;
                var Infinitylonnitude = InsideContour.Longitude_Max > 0 ? InsideContour.Longitude_Min - InfinityLat : InsideContour.Longitude_Max + InfinityLat;


                var intersections = 0;
                var numPointsInContour = InsideContour.ContourCoords.Count;

                // Each edge joins a point to the previous one, starting from index 1.
                for (var i = 2; i < numPointsInContour; ++i)
                {
                    if (AreIntersecting(
                        Infinitylat, Infinitylonnitude, // infinity
                        Lattitude, Longitude,  // tx lat
                        InsideContour.ContourCoords[i].Latitude, InsideContour.ContourCoords[i].Longitude,
                        InsideContour.ContourCoords[i - 1].Latitude, InsideContour.ContourCoords[i - 1].Longitude)
                    ) intersections++;
                }

                // Closes the ring with the edge from the last point back to index 1.
                if (AreIntersecting(
                    Infinitylat, Infinitylonnitude, // infinity
                    Lattitude, Longitude, // tx lat
                    InsideContour.ContourCoords[1].Latitude, InsideContour.ContourCoords[1].Longitude,
                    InsideContour.ContourCoords[(numPointsInContour - 1)].Latitude, InsideContour.ContourCoords[(numPointsInContour - 1)].Longitude)
                )
                    intersections++;

                // An odd number of crossings means the point is inside, by the even-odd rule.
                if ((intersections % 2) != 0)
                    returnlist.Add(InsideContour);

            }

            return returnlist;

        }



        /// <summary>
        /// Solves segments AB and CD parametrically. Parallel segments, where the denominator is 0,
        /// count as no crossing; otherwise they cross only when both parameters lie in 0 to 1,
        /// endpoints included.
        /// </summary>
        private static bool AreIntersecting(double Ax, double Ay, double Bx, double By, double Cx, double Cy, double Dx, double Dy)
        {
            var r_top = Bx - Ax;
            var r_bot = By - Ay;
            var s_top = Dx - Cx;
            var s_bot = Dy - Cy;

            var denom = (r_top * s_bot - r_bot * s_top);
            if (denom == 0)
                return false;

            var s_numer = ((Ay - Cy) * s_top - (Ax - Cx) * s_bot);
            var r_numer = ((Ay - Cy) * r_top - (Ax - Cx) * r_bot);

            var s = s_numer / denom;
            var r = r_numer / denom;

            if (!((0.0 <= s && s <= 1.0) && (0.0 <= r && r <= 1.0)))
                return false;

            return true;
        }

        /// <summary>
        /// Records keyed by application ID; ItemByApplicationID, RemoveByApplicationID and Add all
        /// use this key.
        /// </summary>
        readonly private Dictionary<int, clsBroadcastContour> mcol = new Dictionary<int, clsBroadcastContour>();
    }
}
