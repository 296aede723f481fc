using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// The TV station data: downloads the index of data sets, the data sets and the postal code list
    /// from clsCoordination.FCC_Data_URL into clsCoordination.CommonAppDataPath, reads a data set on
    /// a background worker and searches it by location.
    /// A data set (.tvDat2) is XML: a root "tvdata" (attribute date) holding "facility" elements,
    /// whose attributes are named as the clsBroadcastData properties, and "contour" elements
    /// (attributes ApplicationID, FacilityID; text "latitude,longitude" pairs).
    /// The postal code list is CSV: ZipCode,City,State,Latitude,Longitude.
    /// </summary>
    public class clsBroadcastContainer : IDisposable, INotifyPropertyChanged
    {
        private const string constZipCodeFileName = "ZipCodeList.csv";
        private const double constSearchRadius = 160;      // km; a station whose contour covers the location is found at any distance
        private const double constEarthRadius = 6371;      // km

        private readonly BackgroundWorker _bgworkerLoadFCCData = new BackgroundWorker() { WorkerSupportsCancellation = true };
        private colBroadcastFacilities _BroadcastFacilities = new colBroadcastFacilities();
        private colBroadcastContourData _BroadcastContours = new colBroadcastContourData();
        private readonly colZipLocations _ZipList = new colZipLocations();
        private string _PendingDataFile;     // read once the cancelled read has ended

        public event PropertyChangedEventHandler PropertyChanged;

        public clsBroadcastContainer()
        {
            _bgworkerLoadFCCData.DoWork += bgworkerLoadFCCData_DoWork;
            _bgworkerLoadFCCData.RunWorkerCompleted += bgworkerLoadFCCData_RunWorkerCompleted;
        }

        public BackgroundWorker bgworkerLoadFCCData
        {
            get { return _bgworkerLoadFCCData; }
        }

        public colBroadcastFacilities BroadcastFacilities
        {
            get { return _BroadcastFacilities; }
        }

        public colBroadcastContourData BroadcastContours
        {
            get { return _BroadcastContours; }
        }

        public colZipLocations ZipList
        {
            get { return _ZipList; }
        }

        public bool IsBroadcastDataAvailable
        {
            get { return !_bgworkerLoadFCCData.IsBusy && _BroadcastFacilities.Count > 0; }
        }

        #region " Downloads "

        /// <summary>
        /// Downloads a file from the TV data server into a temporary file and returns its path.
        /// </summary>
        private static string DownloadFile(string strFileName)
        {
            string strTempFile = Path.GetTempFileName();
            using (var Client = new WebClient { BaseAddress = new Uri(Application.StartupPath + "/").AbsoluteUri })
            {
                Client.DownloadFile(clsCoordination.FCC_Data_URL + strFileName, strTempFile);
            }
            return strTempFile;
        }

        private static void DownloadFileTo(string strFileName, string strDestination)
        {
            string strTempFile = DownloadFile(strFileName);
            Directory.CreateDirectory(clsCoordination.CommonAppDataPath);
            File.Copy(strTempFile, strDestination, true);
            File.Delete(strTempFile);
        }

        public static void DownloadIndex()
        {
            try
            {
                DownloadFileTo(Properties.Settings.Default.TVDataIndexFileName, Path.Combine(clsCoordination.CommonAppDataPath, Properties.Settings.Default.TVDataIndexFileName));
            }
            catch (Exception ex) when (ex is WebException || ex is IOException)
            {
                MessageBox.Show(string.Format(Properties.Resources.frmtvwizardErrorGettingTVDataFileIndex, Environment.NewLine, ex.Message), Properties.Resources.frmtvwizardCmdDownloadMsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Downloads the data set strTVDataName (its name without extension): the server offers it
        /// as strTVDataName.zip, holding strTVDataName.tvDat2, which is unpacked into CommonAppDataPath.
        /// </summary>
        public void DownloadTVDataFile(string strTVDataName)
        {
            try
            {
                string strTempFile = DownloadFile(strTVDataName + ".zip");
                Program.ExtractZipFile(strTempFile, clsCoordination.CommonAppDataPath);
                File.Delete(strTempFile);
            }
            catch (Exception ex) when (ex is WebException || ex is IOException || ex is DRALAVIAZipParseException)
            {
                MessageBox.Show(string.Format(Properties.Resources.frmtvwizardCmdDownloadMsgVal, Environment.NewLine, ex.Message), Properties.Resources.frmtvwizardCmdDownloadMsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Reads the postal code list, downloading it first if it is not on disk. Without it the
        /// list stays empty and locations are entered as coordinates.
        /// </summary>
        public void LoadZipCodeData()
        {
            if (_ZipList.Count > 0)
                return;

            string strZipFile = Path.Combine(clsCoordination.CommonAppDataPath, constZipCodeFileName);
            try
            {
                if (!File.Exists(strZipFile))
                {
                    DownloadFileTo(constZipCodeFileName, strZipFile);
                }
            }
            catch (Exception ex) when (ex is WebException || ex is IOException)
            {
                return;
            }

            // Lines that are not a code with its coordinates (a heading, a comment) are passed over.
            foreach (string strLine in File.ReadLines(strZipFile))
            {
                string[] astrFields = strLine.Split(',');
                if (astrFields.Length >= 5
                    && double.TryParse(astrFields[3], NumberStyles.Float, CultureInfo.InvariantCulture, out double dblLatitude)
                    && double.TryParse(astrFields[4], NumberStyles.Float, CultureInfo.InvariantCulture, out double dblLongitude))
                {
                    _ZipList.Add(new clsZipLocation() { ZipCode = astrFields[0].Trim(), City = astrFields[1].Trim(), State = astrFields[2].Trim(), Latitude = dblLatitude, Longitude = dblLongitude });
                }
            }
        }

        #endregion

        #region " Reading "

        /// <summary>
        /// Reads the newest data set on disk, if there is one.
        /// </summary>
        public void LoadFCCDataFromDisk_Async()
        {
            if (!Directory.Exists(clsCoordination.CommonAppDataPath))
                return;

            FileInfo NewestFile = new DirectoryInfo(clsCoordination.CommonAppDataPath).GetFiles("*" + clsCoordination.TVDataExtension)
                                                                                  .OrderByDescending(file => file.LastWriteTime)
                                                                                  .FirstOrDefault();
            if (NewestFile != null)
            {
                LoadFCCDataFromDisk_Async(NewestFile.FullName);
            }
        }

        /// <summary>
        /// Reads the data set in the background; the data held so far stays until the read ends.
        /// A read already running is cancelled and this one follows it.
        /// </summary>
        public void LoadFCCDataFromDisk_Async(string strFileName)
        {
            if (_bgworkerLoadFCCData.IsBusy)
            {
                _PendingDataFile = strFileName;
                _bgworkerLoadFCCData.CancelAsync();
                OnPropertyChanged("CancellingDataRead");
                return;
            }

            _bgworkerLoadFCCData.RunWorkerAsync(strFileName);
            OnPropertyChanged("IsBroadcastDataAvailable");
        }

        private void bgworkerLoadFCCData_DoWork(object sender, DoWorkEventArgs e)
        {
            var Facilities = new colBroadcastFacilities();
            var Contours = new colBroadcastContourData();
            string strFileName = (string)e.Argument;

            using (XmlReader Reader = XmlReader.Create(strFileName))
            {
                Reader.MoveToContent();
                string strDate = Reader.GetAttribute("date");
                Facilities.DateLastUpdated = strDate != null ? DateTime.Parse(strDate, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind) : File.GetLastWriteTime(strFileName);
                Contours.DataFileDate = Facilities.DateLastUpdated;

                Reader.Read();
                while (!Reader.EOF)
                {
                    if (_bgworkerLoadFCCData.CancellationPending)
                    {
                        e.Cancel = true;
                        return;
                    }

                    if (Reader.NodeType != XmlNodeType.Element)
                    {
                        Reader.Read();
                        continue;
                    }

                    var Element = (XElement)XNode.ReadFrom(Reader);
                    if (Element.Name == "facility")
                    {
                        Facilities.Add(new clsBroadcastData(Element));
                    }
                    else if (Element.Name == "contour")
                    {
                        Contours.Add(new clsBroadcastContour(Element));
                    }
                }
            }

            e.Result = Tuple.Create(Facilities, Contours);
        }

        private void bgworkerLoadFCCData_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            if (e.Error != null)
            {
                MessageBox.Show(e.Error.Message, Properties.Resources.frmtvwizarDbgworkerLoadFCCDataMsgBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else if (!e.Cancelled)
            {
                var Result = (Tuple<colBroadcastFacilities, colBroadcastContourData>)e.Result;
                _BroadcastFacilities = Result.Item1;
                _BroadcastContours = Result.Item2;
            }

            if (_PendingDataFile != null)
            {
                string strFileName = _PendingDataFile;
                _PendingDataFile = null;
                LoadFCCDataFromDisk_Async(strFileName);
                return;
            }

            OnPropertyChanged("IsBroadcastDataAvailable");
        }

        #endregion

        /// <summary>
        /// The stations within the search radius of the location and those whose contour covers it,
        /// nearest first, followed by the "Base" entry for the location (also kept in
        /// BroadcastFacilities).
        /// </summary>
        public colBroadcastData BroadcastDataSearch(decimal Latitude, decimal Longitude, string Location, string DataDate)
        {
            var CoveringFacilities = new HashSet<int>(_BroadcastContours.ContoursContainingCoords((double)Latitude, (double)Longitude).Select(Contour => Contour.FacilityID));
            var Results = new colBroadcastData();

            IEnumerable<clsBroadcastData> Found = _BroadcastFacilities.ToList()
                .Where(Facility => Facility.ServiceType != "Base")
                .Select(Facility => new { Facility, Distance = Distance(Latitude, Longitude, Facility.Latitude, Facility.Longitude) })
                .Where(Station => Station.Distance <= constSearchRadius || CoveringFacilities.Contains(Station.Facility.Facility_ID))
                .OrderBy(Station => Station.Distance)
                .Select(Station => Station.Facility.SearchResult(Station.Distance, _BroadcastContours.ContainsFacility(Station.Facility.Facility_ID), CoveringFacilities.Contains(Station.Facility.Facility_ID)));

            foreach (clsBroadcastData Station in Found)
            {
                Results.Add(Station);
            }

            Results.Add_Base_Entry(Location, Latitude, Longitude, DataDate);
            _BroadcastFacilities.Add_Base_Entry(Location, Latitude, Longitude, DataDate);
            return Results;
        }

        /// <summary>
        /// Great-circle distance in km.
        /// </summary>
        private static double Distance(decimal Lat1, decimal Long1, decimal Lat2, decimal Long2)
        {
            double dblLat1 = (double)Lat1 * Math.PI / 180, dblLat2 = (double)Lat2 * Math.PI / 180;
            double dblLongDiff = (double)(Long2 - Long1) * Math.PI / 180;
            double dblHaversine = Math.Pow(Math.Sin((dblLat2 - dblLat1) / 2), 2) + Math.Cos(dblLat1) * Math.Cos(dblLat2) * Math.Pow(Math.Sin(dblLongDiff / 2), 2);
            return 2 * constEarthRadius * Math.Asin(Math.Sqrt(dblHaversine));
        }

        protected void OnPropertyChanged(string name)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(name));
        }

        public void Dispose()
        {
            _PendingDataFile = null;
            if (_bgworkerLoadFCCData.IsBusy)
            {
                _bgworkerLoadFCCData.CancelAsync();
            }
            _bgworkerLoadFCCData.Dispose();
        }
    }
}
