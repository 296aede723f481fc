// Stand-in for the DRALAVIA sweep-sharing web service and its generated client
// (DRALAVIA_Sweep_Service.SweepDataClient). It keeps each uploaded sweep as an XML file in the
// folder named by the appSettings key "SweepServiceFolder" (a relative path counts from the
// program's folder; default: <local app data>/DRALAVIA/SweepService) and answers searches and
// downloads from that folder.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace DRALAVIA.DRALAVIA_Sweep_Service
{
    /// <summary>
    /// No call here reaches a web service: each upload, search and download reads or writes XML
    /// files in a local folder. A generated service client instead sends every operation to the
    /// service over the network.
    /// </summary>
    public class SweepDataClient : IDisposable
    {
        public const string FolderSettingKey = "SweepServiceFolder";
        /// <summary>Sweeps within this many kilometres of a searched place are nearby.</summary>
        private const double NearbyKm = 100;
        private const double EarthRadiusKm = 6371;
        private readonly string _Folder;

        public SweepDataClient()
        {
            string folder = ConfigurationManager.AppSettings[FolderSettingKey];
            if (string.IsNullOrWhiteSpace(folder))
            {
                folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "DRALAVIA", "SweepService");
            }
            _Folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Environment.ExpandEnvironmentVariables(folder));
            Directory.CreateDirectory(_Folder);
        }

        public wsSweepDataResponse SubmitSweep(ISweepSubmissionType s)
        {
            ISweepDataType sweep = s?.Sweep;
            if (sweep?.SweepData == null || s.User == null)
            {
                return Refused("A sweep needs its user and its data.");
            }
            if (Math.Abs(sweep.Latitude) > 90 || Math.Abs(sweep.Longitude) > 180)
            {
                return Refused("The sweep's location is not valid.");
            }
            int id = Directory.GetFiles(_Folder, "*.xml")
                .Select(f => int.TryParse(Path.GetFileNameWithoutExtension(f), out int n) ? n : 0)
                .DefaultIfEmpty(0).Max() + 1;
            UserType u = s.User;
            XElement record = new XElement("sweep",
                new XAttribute("remaining", sweep.SuccessCounter),
                new XElement("user",
                    new XElement("DRALAVIALicenseID", u.DRALAVIALicenseID),
                    new XElement("FirstName", u.FirstName), new XElement("LastName", u.LastName),
                    new XElement("Company", u.Company), new XElement("Email", u.Email),
                    new XElement("KeepPrivate", u.KeepPrivate)),
                new XElement("LocationName", sweep.LocationName),
                new XElement("Latitude", sweep.Latitude), new XElement("Longitude", sweep.Longitude),
                new XElement("isExactLocation", sweep.isExactLocation), new XElement("isOutdoors", sweep.isOutdoors),
                new XElement("Device", sweep.Device), new XElement("SweepDate", sweep.SweepDate),
                new XElement("Notes", sweep.Notes), new XElement("Antenna", sweep.Antenna),
                sweep.SweepData.Select(d => new XElement("d", d)));
            record.Save(RecordFile(id));
            return new wsSweepDataResponse { Succeeded = true, NewRecordID = id };
        }

        public wsSweepDataResponse SubmitSweepData(ISweepDataFragment f)
        {
            string file = RecordFile(f.RecordID);
            if (!File.Exists(file) || f.SweepData == null)
            {
                return Refused(string.Format("There is no sweep record {0} to add data to.", f.RecordID));
            }
            XElement record = XElement.Load(file);
            record.Add(f.SweepData.Select(d => new XElement("d", d)));
            record.SetAttributeValue("remaining", (int)record.Attribute("remaining") - f.SweepData.Length);
            record.Save(file);
            return new wsSweepDataResponse { Succeeded = true, NewRecordID = f.RecordID };
        }

        /// <summary>
        /// Complete uploads within NearbyKm of the place, nearest first.
        /// </summary>
        public ReadOnlyCollection<INearbySweeps> GetNearbySweeps(decimal lat, decimal lon)
        {
            List<INearbySweeps> found = new List<INearbySweeps>();
            foreach (string file in Directory.GetFiles(_Folder, "*.xml"))
            {
                XElement r = XElement.Load(file);
                if ((int)r.Attribute("remaining") > 0)
                {
                    continue;
                }
                decimal sLat = (decimal)r.Element("Latitude");
                decimal sLon = (decimal)r.Element("Longitude");
                double km = DistanceKm((double)lat, (double)lon, (double)sLat, (double)sLon, out double bearing);
                if (km <= NearbyKm)
                {
                    found.Add(new INearbySweeps
                    {
                        ID = int.Parse(Path.GetFileNameWithoutExtension(file)),
                        LocationName = (string)r.Element("LocationName"),
                        Latitude = sLat,
                        Longitude = sLon,
                        isExactLocation = (bool)r.Element("isExactLocation"),
                        isOutdoors = (bool)r.Element("isOutdoors"),
                        Device = (string)r.Element("Device"),
                        SweepDate = (DateTime)r.Element("SweepDate"),
                        Notes = (string)r.Element("Notes"),
                        Antenna = (ISweepDataType.AntennaEnum)Enum.Parse(typeof(ISweepDataType.AntennaEnum), (string)r.Element("Antenna")),
                        DataPoints = Points(r).Count(),
                        Distance = Math.Round((decimal)km, 2),
                        Azimuth = Math.Round((decimal)bearing, 1)
                    });
                }
            }
            return new ReadOnlyCollection<INearbySweeps>(found.OrderBy(n => n.Distance).ToList());
        }

        /// <summary>
        /// Up to count points of record id from point number start on, as one "freq,amp|" string.
        /// </summary>
        public ISweepDataFragment GetSweepData(int id, int start, int count)
        {
            XElement record = XElement.Load(RecordFile(id));
            return new ISweepDataFragment
            {
                RecordID = id,
                SweepData = new[] { string.Join("|", Points(record).Skip(start).Take(count)) }
            };
        }

        public void Dispose() { }

        private string RecordFile(int id)
        {
            return Path.Combine(_Folder, id + ".xml");
        }

        private static IEnumerable<string> Points(XElement record)
        {
            return record.Elements("d").SelectMany(d => d.Value.Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries));
        }

        private static wsSweepDataResponse Refused(string message)
        {
            return new wsSweepDataResponse { Succeeded = false, Message = message };
        }

        /// <summary>
        /// Great-circle distance in km, and the initial bearing in degrees from the first place.
        /// </summary>
        private static double DistanceKm(double lat1, double lon1, double lat2, double lon2, out double bearing)
        {
            double p1 = lat1 * Math.PI / 180, p2 = lat2 * Math.PI / 180, dl = (lon2 - lon1) * Math.PI / 180;
            double a = Math.Pow(Math.Sin((p2 - p1) / 2), 2) + Math.Cos(p1) * Math.Cos(p2) * Math.Pow(Math.Sin(dl / 2), 2);
            bearing = (Math.Atan2(Math.Sin(dl) * Math.Cos(p2), Math.Cos(p1) * Math.Sin(p2) - Math.Sin(p1) * Math.Cos(p2) * Math.Cos(dl)) * 180 / Math.PI + 360) % 360;
            return 2 * EarthRadiusKm * Math.Asin(Math.Sqrt(a));
        }
    }
}
