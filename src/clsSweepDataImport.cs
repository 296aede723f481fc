/*
 * Reads spectrum sweeps (frequency and amplitude pairs) from several instrument export formats,
 * picking a parser by the first line of each file. It also uploads a sweep to the sweep web
 * service in chunks, downloads a stored sweep's points in pages, and searches for nearby sweeps on
 * a BackgroundWorker. Single-set formats all add to one shared set, which is kept only if the
 * metadata form is confirmed. Wireless Workbench and Spectran files add their own sets straight to
 * the collection. Uploading must begin with SubmitSweep, because the record ID it returns is
 * needed for every later fragment.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Linq;

namespace DRALAVIA
{

    public class clsSweepDataImport
    {
        /// <summary>
        /// Set only by CheckForSweepData_Async when the worker actually starts, so these hold the
        /// coordinates of the last search that ran, not of calls ignored while busy.
        /// </summary>
        private decimal _recent_Latitude;
        private decimal _recent_Longitude;

        public event SweepDataAvailableEventHandler SweepDataAvailable;
        public event SearchingForSweepDataEventHandler SearchingForSweepData;
        /// <summary>
        /// Raised by DownloadSweepData on the thread that calls it, not by the background worker.
        /// </summary>
        public event ProgressChangedEventHandler ProgressChanged;

        public decimal Recent_Latitude { get { return _recent_Latitude; } }

        public decimal Recent_Longitude { get { return _recent_Longitude; } }

        /// <summary>
        /// WorkerReportsProgress must stay true: CheckForSweepData calls ReportProgress, which
        /// throws InvalidOperationException when progress reporting is off.
        /// </summary>
        internal BackgroundWorker bgworkerCheckForSweepData = new BackgroundWorker
        {
            WorkerReportsProgress = true
        };

        /// <summary>
        /// ProgressChanged and RunWorkerCompleted run on the synchronization context of the thread
        /// that called RunWorkerAsync, so their events reach the UI thread in a WinForms app;
        /// DoWork runs on a pool thread.
        /// </summary>
        public clsSweepDataImport()
        {
            bgworkerCheckForSweepData.ProgressChanged += new System.ComponentModel.ProgressChangedEventHandler(bgworkerCheckForSweepData_ProgressChanged);
            bgworkerCheckForSweepData.RunWorkerCompleted += new RunWorkerCompletedEventHandler(bgworkerCheckForSweepData_RunWorkerCompleted);
            bgworkerCheckForSweepData.DoWork += new DoWorkEventHandler(bgworkerCheckForSweepData_DoWork);
        }

        /// <summary>
        /// Missing files are skipped silently. Every format handled through TTI_SD writes into the
        /// same set, so points from several files merge into one sweep, and the last file parsed
        /// sets its device name and date.
        /// </summary>
        internal static void ImportSweepDataFromFiles(string[] strImportFileNames, colSweepDataSets SweepData)
        {
            clsSweepDataSet TTI_SD = new clsSweepDataSet();
            // Set on every recognised branch, including an XML file that turns out not to be
            // Wireless Workbench data.
            bool showMetaDataForm = false;
            foreach (string import_filename in strImportFileNames)
            {
                if (File.Exists(import_filename))
                {
                    try
                    {
                        // The tests run in order and the first match wins. "433.92,-71.5" matches
                        // regTTI. "433.92, -71.5" fails it because of the space but matches regRS.
                        // "433.92,-71.12345" has too many amplitude decimals for both, so it falls
                        // to regKeysight.
                        Regex regTTI = new Regex(@"^-?[0-9]+(?:[.,][0-9]{1,8})?,?-?[0-9]+(?:[.,][0-9]{1,3})?$", RegexOptions.Multiline);
                        // \A anchors to the start of the line, so the first line must begin with
                        // "Model Type: PSA" and one of the four listed model numbers.
                        Regex regTTIv2 = new Regex(@"\AModel Type: PSA(?:1302|2702|3605|6005)", RegexOptions.Multiline);
                        Regex regRS = new Regex(@"^-?[0-9]+(?:[.,][0-9]{1,8})?, *-?[0-9]+(?:[.,][0-9]{1,4})?$", RegexOptions.Multiline);
                        Regex regKeysight = new Regex(@"^-?[0-9]+(?:[.,][0-9]{0,10})?,?-?[0-9]+(?:[.,][0-9]{0,10})?$", RegexOptions.Multiline);
                        Regex regANRITSU = new Regex(@"^<ANRITSU>", RegexOptions.IgnorePatternWhitespace | RegexOptions.Multiline | RegexOptions.IgnoreCase);
                        // On an empty file ReadLine returns null and the first IsMatch throws
                        // ArgumentNullException. The ArgumentException catch below takes it, so
                        // the file is skipped with no message.
                        using (StreamReader fs = new StreamReader(import_filename))
                        {
                            string firstLine = fs.ReadLine();

                            // The four CSV-like patterns share one reader and differ only in the
                            // device name and amplitude offset passed to it.
                            if (regTTI.IsMatch(firstLine))
                            {
                                importTTISweepData(import_filename, ref TTI_SD, "TTI PSA Series", 0.0f);
                                showMetaDataForm = true;
                            }
                            else if (regTTIv2.IsMatch(firstLine))
                            {
                                // The reference level from the header is added to every amplitude
                                // of this file.
                                float reference_level_adjustment = DetermineTTIOfsetValue(import_filename);
                                importTTISweepData(import_filename, ref TTI_SD,"TTI PSA v2 Series", reference_level_adjustment);
                                showMetaDataForm = true;
                            }
                            else if (regRS.IsMatch(firstLine))
                            {
                                // The regRS match is imported under the device name "Signal
                                // Hound", and the regKeysight match below under "Rohde & Schwarz".
                                importTTISweepData(import_filename, ref TTI_SD, "Signal Hound",0.0f);
                                showMetaDataForm = true;
                            }
                            else if (regKeysight.IsMatch(firstLine))
                            {
                                importTTISweepData(import_filename, ref TTI_SD,"Rohde & Schwarz", 0.0f);
                                showMetaDataForm = true;
                            }
                            else if (firstLine.StartsWith("Trace Name,Analyzer") || firstLine.StartsWith("Machine Module,") || firstLine.StartsWith("File:,"))
                            {
                                // Names beginning "File:," are taken here; other "File:" lines
                                // reach the later Keysight branch.
                                importKeysightSweepFile(import_filename, ref TTI_SD, "Keysight");
                                showMetaDataForm = true;
                            }
                            else if (regANRITSU.IsMatch(firstLine))
                            {

                                importAnritsuSPAFile(import_filename, ref TTI_SD);
                                showMetaDataForm = true;
                            }
                            else if (firstLine.StartsWith("<?xml"))
                            {
                                // Only an XML file whose second line opens a scan_data_source
                                // element is imported; other XML files import nothing.
                                if (fs.ReadLine()?.StartsWith("<scan_data_source") == true)
                                {
                                    // Wireless Workbench sets go straight into SweepData and never
                                    // pass through the metadata form.
                                    importWWBSweepFile(import_filename, SweepData);

                                }
                                showMetaDataForm = true;

                            }
                            else if (firstLine.StartsWith("Date (Unit:"))
                            {
                                // Predicted arbitrary Spectran V6 CSV Format
                                importSpectranSweepFile(import_filename, SweepData);
                                showMetaDataForm = true;
                            }
                            else if (firstLine.StartsWith("File:") || firstLine.StartsWith("! FILETYPE CSV"))
                            {
                                // Keysight/Agilent Spectrum Analyzer CSV
                                importKeysightSweepFile(import_filename, ref TTI_SD, "Keysight");
                                showMetaDataForm = true;
                            }
                            else
                            {
                                // The loop goes on with the next file after this message.
                                MessageBox.Show(string.Format(Properties.Resources.FormatCouldNotBeDetermined, Environment.NewLine, import_filename), Properties.Resources.FileFormatNotRecognized, MessageBoxButtons.OK, MessageBoxIcon.Information);
                            }
                        }
                    }
                    catch (IOException ex)
                    {
                        MessageBox.Show(ex.Message, Properties.Resources.FileAccessError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                    catch (ArgumentException) { }                    
         
                }
            }
            // TTI_SD only has points if one of the shared-set branches filled it. The merged set
            // joins the collection only if the user confirms the metadata form with OK or Yes.
            if (TTI_SD.Count > 0)
            {
                DialogResult dlgResult;
                if (showMetaDataForm)
                {
                    dlgResult = TTI_SD.ShowMetaDataForm();
                }
                else {
                    dlgResult = DialogResult.None;
                }
                if (dlgResult == DialogResult.OK || dlgResult == DialogResult.Yes)
                {
                    SweepData.Add(TTI_SD);
                }
            }
        }

        /// <summary>
        /// Reads the reference level from the header of a TTI v2 file.
        /// </summary>
        /// <param name="filename"></param>
        /// <returns>The reference level if it could be parsed and the trace is not absolute; otherwise 0.0f.</returns> 
        private static float DetermineTTIOfsetValue(string filename)
        {
            // Reads the first 15 header lines split on ':'. Only the text before the second colon
            // is examined, so values that contain colons lose their tail.
            float referneLevel = 0.0f;
            bool usingMagnitude = false;
            bool referenceLevelIsParsbale = false;
            try
            {
                using (TextReader tr = File.OpenText(filename))
                {
                    //peak the first values.  These lines are for all files. 
                    string[] fields;
                    // A file with fewer than 15 lines makes ReadLine return null and Split throw.
                    // The catch reports it, and the result then rests on the flags found so far.
                    for (int i = 0; i < 15; i++)
                    {
                        fields = tr.ReadLine().Split(':');
                        if ((fields[0].ToLower().Trim() == "reference level") && (fields[1].ToLower().Trim().EndsWith("dbm,")))
                        {
                            // The last four characters are cut before trimming. " -20 dBm," loses
                            // "dBm," and leaves " -20 ", which trims and parses as -20. Parsing
                            // uses the current culture's decimal separator.
                            referenceLevelIsParsbale = float.TryParse(fields[1].Remove(fields[1].Length - 4, 4).Trim(), NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out referneLevel);
                        }
                        if (fields[0].ToLower().Trim() == "prefs trace csv")
                        {
                            // A "Prefs Trace CSV: Absolute," line marks the trace as absolute, and
                            // the offset then becomes 0.
                            usingMagnitude = fields[1].ToLower().Trim() == "absolute,";
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(string.Format(Properties.Resources.frmMainCSVImportErrorWithReason, Environment.NewLine, ex.Message), Properties.Resources.frmMainDataImportError, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            // Both conditions are needed. A parsed level with an absolute trace returns 0, and so
            // does a relative trace with no parsable level.
            if ((!usingMagnitude & referenceLevelIsParsbale))
            {
                return referneLevel;
            }
            else
            {
                return 0.0f;
            }
        }

        /// <summary>
        /// Sends the points as "freq,amp|" text cut into chunks of about 8000 characters. The first
        /// call carries the metadata and at most 7 chunks and returns a record ID. Further calls
        /// send up to 8 chunks each against that ID. Returns true only when every chunk was
        /// accepted.
        /// </summary>
        internal bool SubmitSweepData(clsSweepDataSet SweepData, clsDRALAVIAUser DRALAVIA_User)
        {            
            DRALAVIA_Sweep_Service.UserType User = new DRALAVIA_Sweep_Service.UserType
            {
                DRALAVIALicenseID = DRALAVIA_User.LicenseID,
                FirstName = DRALAVIA_User.FirstName,
                LastName = DRALAVIA_User.LastName,
                Company = DRALAVIA_User.Company,
                Email = DRALAVIA_User.Email,
                KeepPrivate = DRALAVIA_User.KeepPrivate
            };            

            StringBuilder sbSD_CSV = new StringBuilder();
            foreach (clsSweepDataPoint DataPoint in SweepData.ToList)
            {
                // "0.########" keeps up to 8 decimals with no grouping and uses the current
                // culture. 470.5 MHz at -80.25 becomes "470.5,-80.25|".
                sbSD_CSV.Append(string.Format("{0},{1}|", DataPoint.Frequency.ToString("0.########"), DataPoint.Amplitude.ToString("0.########")));
            }
            List<string> CSV_subsets = CreateStringSubset(8000, sbSD_CSV.ToString());
            int Count = CSV_subsets.Count;

            // I + 1 chunks go in the first request, so 7.
            int I = 6;
            string[] SD;
            
            // With 20 chunks, SD gets the first 7, Sent becomes 7 and SuccessCounter becomes 13.
            // With 5 chunks, all 5 are sent at once and SuccessCounter is 0.
            if (CSV_subsets.Count > I)
            {
                SD = new string[I + 1];
            }
            else
            {
                SD = new string[CSV_subsets.Count];
            }
            for (int i = 0; i < (SD.Count()); i++)
            {
                SD[i] = CSV_subsets[i];
            }
            int Sent = SD.Count();

            DRALAVIA_Sweep_Service.ISweepDataType Sweep = new DRALAVIA_Sweep_Service.ISweepDataType
            {
                LocationName = SweepData.LocationName,
                Longitude = (decimal)SweepData.Longitude,
                Latitude = (decimal)SweepData.Latitude,
                isExactLocation = SweepData.IsExactLocation,
                isOutdoors = SweepData.IsOutdoors,
                Device = SweepData.DeviceName,
                SweepDate = SweepData.DateTime,
                Notes = SweepData.Notes,
                SuccessCounter = Count - Sent,
                SweepData = SD,
                Antenna = ConvertSweepDataEnumType(SweepData.AntennaType)
            };
                                 
            using (DRALAVIA_Sweep_Service.SweepDataClient DRALAVIAClient = new DRALAVIA_Sweep_Service.SweepDataClient())
            {        
                try
                {
                    DRALAVIA_Sweep_Service.wsSweepDataResponse Response = new DRALAVIA_Sweep_Service.wsSweepDataResponse();
                    // A thrown exception here or in a fragment call skips the rest and lands in
                    // the catch, which marks the set as not submitted.
                    Response = DRALAVIAClient.SubmitSweep(new DRALAVIA_Sweep_Service.ISweepSubmissionType
                    {
                        User = User,
                        Sweep = Sweep
                    });

                    if (Response.Succeeded)
                    {
                        //update counter
                        Count -= (SD.Count() - 1);

                        //Get new record ID
                        int NewRecordID = Response.NewRecordID;
                        //submit next block, if necessary
                        if ((CSV_subsets.Count > Sent) && (NewRecordID > 0))
                        {
                            // Later requests carry I + 1 = 8 chunks. With 20 chunks: 8 are sent
                            // (Sent 15, Count 5), then the last 5 (Sent 20, Count 0).
                            I = 7;
                            // A failed fragment ends the upload, which then stays unsubmitted.
                            while (Count != 0)
                            {
                                if ((CSV_subsets.Count) > (I + Sent))
                                {
                                    SD = new string[I + 1];
                                }
                                else
                                {
                                    SD = new string[(CSV_subsets.Count - Sent)];
                                }
                                for (int i = 0; i < (SD.Count()); i++)
                                {
                                    SD[i] = CSV_subsets[i + Sent];
                                }
                                Sent += SD.Count();
                                Response = DRALAVIAClient.SubmitSweepData(new DRALAVIA_Sweep_Service.ISweepDataFragment
                                {
                                    SweepData = SD,
                                    RecordID = NewRecordID
                                });
                                if (Response.Succeeded)
                                {
                                    //Update counter
                                    Count = CSV_subsets.Count - Sent;
                                }
                                else break;
                            }
                            // Count reaches 0 only when the last fragment was accepted; after a
                            // failed fragment WasSubmitted keeps its earlier value.
                            if (Count == 0)
                            {
                                SweepData.WasSubmitted = true;
                            }
                        }
                        else
                        {
                            SweepData.WasSubmitted = true;
                        }
                    }
                    else
                    {
                        MessageBox.Show(Response.Message, Properties.Resources.AnErrorOccurred, MessageBoxButtons.OK, MessageBoxIcon.Error);
                        SweepData.WasSubmitted = false;
                    }
                }
                catch (Exception ex)
                {
                    SweepData.WasSubmitted = false;
                    MessageBox.Show(string.Format(Properties.Resources.TheDataUploadFailedX0TheErrorMessageIsX1, Environment.NewLine, ex.Message), "Upload Error", MessageBoxButtons.OK, MessageBoxIcon.Error);

                }

                // The return sits inside the using block, so the client is disposed after the
                // result is read.
                return SweepData.WasSubmitted;
            }            
        }

        /// <summary>
        /// Fetches points in pages of 6000, starting at the number of points already held, until
        /// the count the database reports is reached, or until a fragment brings no new point.
        /// </summary>
        internal clsSweepDataSet DownloadSweepData(clsSweepDataSet SweepData)
        {
            // Held starts at -1 so the first pass runs even for an empty set. After that the loop
            // stops once a page adds no points. A service error swallowed by
            // DownloadSweepDataFragment counts as a page with no points.
            int Held = -1;
            while (SweepData.DatabaseID != -1 && SweepData.Count < SweepData.DataPoints && SweepData.Count > Held)
            {
                Held = SweepData.Count;
                // The start index is the number of points already held, so each page continues
                // where the last one ended.
                foreach (clsSweepDataPoint dp in DownloadSweepDataFragment(SweepData.DatabaseID, SweepData.Count, 6000))
                {
                    SweepData.Add(dp);
                }
                int progress = 0;
                if (SweepData.DataPoints > 0)
                {
                    // The ratio is converted to an int with rounding. 6000 of 15000 points gives
                    // 0.4, reported as 0; a complete set gives 1.
                    progress = Convert.ToInt32((double)SweepData.Count / (double)SweepData.DataPoints);
                }
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(progress, null));
            }
            return SweepData;
        }

        /// <summary>
        /// A call made while a search is running is dropped. The coordinates travel to DoWork as a
        /// two-element array: latitude first, then longitude.
        /// </summary>
        public void CheckForSweepData_Async(decimal Latitude, decimal Longitude)
        {
            if (!bgworkerCheckForSweepData.IsBusy)
            {
                _recent_Latitude = Latitude;
                _recent_Longitude = Longitude;
                decimal[] Lat_Long = new decimal[] { Latitude, Longitude };
                bgworkerCheckForSweepData.RunWorkerAsync(Lat_Long);
            }
        }

        /// <summary>
        /// Runs on the worker thread. Errors from the service are swallowed, so an unreachable or
        /// failing service gives an empty collection rather than an exception.
        /// </summary>
        private colSweepDataSets CheckForSweepData(decimal Latitude, decimal Longitude)
        {
            colSweepDataSets NearbySweepData = new colSweepDataSets();
            // Progress 1 makes the ProgressChanged handler raise SearchingForSweepData on the UI
            // side before the slow service call.
            bgworkerCheckForSweepData.ReportProgress(1);

            if (clsDownloadDataFromWeb.IsDestinationAvailable(Properties.Settings.Default.SweepServiceURL))
            {
                using (DRALAVIA_Sweep_Service.SweepDataClient DRALAVIA_Client = new DRALAVIA_Sweep_Service.SweepDataClient())
                {
                    try
                    {
                        ReadOnlyCollection<DRALAVIA_Sweep_Service.INearbySweeps> DRALAVIA_Output = DRALAVIA_Client.GetNearbySweeps(Latitude, Longitude);
                        foreach (DRALAVIA_Sweep_Service.INearbySweeps NearbySweeps in DRALAVIA_Output)
                        {
                            // These sets carry only metadata. DatabaseID and DataPoints are what
                            // DownloadSweepData's loop uses to fetch the points, and WasSubmitted
                            // is set because the data already sits in the service.
                            NearbySweepData.Add(new clsSweepDataSet
                            {
                                AntennaType = (int)NearbySweeps.Antenna,
                                DateTime = NearbySweeps.SweepDate,
                                DeviceName = NearbySweeps.Device,
                                IsOutdoors = NearbySweeps.isOutdoors,
                                IsExactLocation = NearbySweeps.isExactLocation,
                                Latitude = NearbySweeps.Latitude,
                                Longitude = NearbySweeps.Longitude,
                                LocationName = NearbySweeps.LocationName,
                                Notes = NearbySweeps.Notes,
                                AzimuthFromReference = NearbySweeps.Azimuth,
                                DistanceFromReference = NearbySweeps.Distance,
                                DatabaseID = NearbySweeps.ID,
                                WasSubmitted = true,
                                DataPoints = NearbySweeps.DataPoints
                            });

                        }
                    }
                    catch (Exception)
                    {
                        //do nothing
                    }
                }
            }
            return NearbySweepData;
        }

        private void bgworkerCheckForSweepData_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            // Only positive progress values announce a search; CheckForSweepData reports 1.
            if (e.ProgressPercentage > 0)
            {
                SearchingForSweepData?.Invoke(this);
            }
        }

        private void bgworkerCheckForSweepData_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // A faulted or cancelled run raises nothing. A normal run raises SweepDataAvailable
            // even when the collection is empty.
            if (e.Error == null && (!e.Cancelled))
            {
                colSweepDataSets resultSDB = (colSweepDataSets)e.Result;
                SweepDataAvailable?.Invoke(this, resultSDB);
            }
        }

        private void bgworkerCheckForSweepData_DoWork(object sender, DoWorkEventArgs e)
        {
            // The order matches the array built in CheckForSweepData_Async: index 0 is latitude
            // and index 1 is longitude.
            decimal[] Lat_Lon = (decimal[])e.Argument;
            decimal Latitude = Lat_Lon[0];
            decimal Longitude = Lat_Lon[1];
            e.Result = CheckForSweepData(Latitude, Longitude);
        }

        #region utilities
        /// <summary>
        /// Start is the index of the first point wanted and Count the page size. Each returned
        /// string is a '|'-separated block of points. An exception keeps only the points from
        /// blocks parsed before it, and the caller sees no error.
        /// </summary>
        private static List<clsSweepDataPoint> DownloadSweepDataFragment(int DatabaseID, int Start, int Count = 6000)
        {
            List<clsSweepDataPoint> DataPoints = new List<clsSweepDataPoint>();
            using (DRALAVIA_Sweep_Service.SweepDataClient DRALAVIA_Client = new DRALAVIA_Sweep_Service.SweepDataClient())
            {
                try
                {
                    DRALAVIA_Sweep_Service.ISweepDataFragment DRALAVIA_Sweep_Data = new DRALAVIA_Sweep_Service.ISweepDataFragment();
                    DRALAVIA_Sweep_Data = DRALAVIA_Client.GetSweepData(DatabaseID, Start, Count);
                    foreach (string strDataSeries in DRALAVIA_Sweep_Data.SweepData)
                    {
                        // Append Data
                        DataPoints.AddRange(reconstitute_CSV_SweepData(strDataSeries));
                    }
                }
                catch (Exception)
                {
                    //do nothing!
                }
            }
            return DataPoints;
        }

        /// <summary>
        /// Every line with at least two comma-separated fields that both parse becomes a point, so
        /// header text is skipped without special handling. The frequency field allows no sign, so
        /// lines with a negative first value are skipped. Parsing uses the current culture.
        /// </summary>
        private static void importTTISweepData(string filename, ref clsSweepDataSet SweepDataHead, string DeviceName, float offset)
        {
            try
            {
                using (TextReader tr = File.OpenText(filename))
                {
                    string strLine = string.Empty;
                    while ((strLine = tr.ReadLine()) != null)
                    {
                        string[] fields = strLine.Split(',');
                        float value1;
                        float value2;
                        if (fields.Count() >= 2 && float.TryParse(fields[0].Trim(), NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out value1) == true && float.TryParse(fields[1].Trim(), NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out value2))
                        {
                            // "433.92,-71.5" with an offset of -20 adds 433.92 at -91.5.
                            SweepDataHead.Add(value1, value2 + offset);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(string.Format(Properties.Resources.frmMainCSVImportErrorWithReason, Environment.NewLine, ex.Message), Properties.Resources.frmMainDataImportError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                // Clear acts on the shared set passed by ref, which also holds points from files
                // read earlier in the same import.
                SweepDataHead.Clear();
            }
            // These run even after an error and overwrite whatever an earlier file set. The date
            // is the file's last write time, not a time read from its contents.
            SweepDataHead.DeviceName = DeviceName;
            SweepDataHead.DateTime = File.GetLastWriteTime(filename);
        }

        private static void importAnritsuSPAFile(string filename, ref clsSweepDataSet SweepDataHead)
        {
            // (?-i:P_) keeps the "P_" prefix case-sensitive despite IgnoreCase. With no unnamed
            // capturing groups, Amplitude is group 1 and Freq is group 2. "P_1=-85.3 , 500.125"
            // gives amplitude -85.3 at 500.125.
            Regex reg1 = new Regex(@"^(?-i:P_)[0-9]+[=,](?<Amplitude>-?[0-9]+(?:\.[0-9]{1,6})?)(?: , |,\t)(?<Freq>[0-9]+(?:[.,][0-9]{1,6})?)", RegexOptions.Multiline | RegexOptions.IgnoreCase);

            SweepDataHead.DeviceName = "Anritsu";
            try
            {

                using (StreamReader rdrOIF = new StreamReader(filename))
                {
                    // Lines are scanned until the reader is empty, and a line can be both a header
                    // and a data line since each test is independent.
                    while (rdrOIF.Peek() >= 0)
                    {
                        string strLine = rdrOIF.ReadLine();

                        if (strLine.StartsWith("MODEL=") || strLine.StartsWith("MODEL,"))
                        {
                            // The text after the six-character "MODEL=" prefix is cut at the first
                            // '/', so "MODEL=X/Y" gives "Anritsu X".
                            string[] Temp = strLine.Substring(6).Split('/');
                            SweepDataHead.DeviceName = string.Format("Anritsu {0}", Temp[0]);
                        }

                        if (strLine.StartsWith("DATE=") || strLine.StartsWith("DATE,"))
                        {
                            // Characters 5 to 14 are read as the date and everything from index 19
                            // as the time, with '-' turned into ':' so that "hh-mm-ss" parses. A
                            // DATE line shorter than 19 characters throws
                            // ArgumentOutOfRangeException, and the ArgumentException catch then
                            // ends reading quietly, keeping the points read so far.
                            string DATE = strLine.Substring(5, 10);
                            string TIME = strLine.Substring(19, (strLine.Length - 19));
                            DATE = string.Format("{0} {1}", DATE, TIME.Replace("-", ":"));
                            DateTime dtRecordedOn;
                            if (DateTime.TryParse(DATE, out dtRecordedOn))
                            {
                                SweepDataHead.DateTime = dtRecordedOn;
                            }
                        }


                        Match reg1Match = reg1.Match(strLine);
                        if (reg1Match.Success)
                        {
                            string strYval = reg1Match.Groups[1].ToString();
                            float XValue;
                            float YValue;
                            // The single & runs both parses. The frequency allows no sign, and a
                            // point is added only if both succeed.
                            if ( float.TryParse(reg1Match.Groups[2].ToString(),NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out XValue) & float.TryParse(strYval, NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out YValue))
                            {
                                SweepDataHead.Add(XValue, YValue);
                            }
                        }
                    }
                }
            }
            catch (IOException ex)
            {
                MessageBox.Show(ex.Message, Properties.Resources.FileAccessError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                // Only an IOException empties the set; an ArgumentException leaves the points
                // gathered before it.
                SweepDataHead.Clear();
            }
            catch (ArgumentException) { }
        }

        /// <summary>
        /// Each data_set element becomes its own set. The start, stop and step attributes are
        /// divided by 1000, so start 470000 with step 25 puts the v element at index 2 at 470.05.
        /// </summary>
        private static void importWWBSweepFile(string filename, colSweepDataSets SweepData)
        {
            try
            {
                XDocument wwbXMLdoc = new XDocument();
                wwbXMLdoc = XDocument.Load(filename);
                IEnumerable<XElement> elements = wwbXMLdoc.Descendants("data_sets").Descendants("data_set");
                foreach (XElement SweepDataElement in elements)
                {
                    clsSweepDataSet TempSD = new clsSweepDataSet();
                    DateTime dtRecordedOn;
                    // A missing attribute is read like one that does not parse: a failed parse
                    // leaves the date as DateTime.MinValue and a frequency as 0.
                    DateTime.TryParse(string.Format("{0} {1}", SweepDataElement.Attribute("date")?.Value, SweepDataElement.Attribute("time")?.Value), out dtRecordedOn);
                    decimal dblStartFreq;
                    decimal.TryParse(SweepDataElement.Attribute("start_freq")?.Value, out dblStartFreq);
                    dblStartFreq = dblStartFreq / 1000;
                    decimal dblEndFreq;
                    decimal.TryParse(SweepDataElement.Attribute("stop_freq")?.Value, out dblEndFreq);
                    dblEndFreq = dblEndFreq / 1000;
                    decimal dblStepSize;
                    decimal.TryParse(SweepDataElement.Attribute("step_freq")?.Value, out dblStepSize);
                    dblStepSize = dblStepSize / 1000;
                    //Data contained in v items
                    int i = 0;
                    // i advances for every v element, including skipped ones, so points after a
                    // gap keep their frequency.
                    foreach (XElement v in SweepDataElement.Elements("v"))
                    {
                        decimal Amplitude;
                        // An unparsable v leaves 0, which passes the -140 test and is added as 0.
                        decimal.TryParse(Convert.ToString(v.Value), out Amplitude);
                        // Readings at or below -140 are dropped as floor values.
                        if (Amplitude > -140)
                        {
                            TempSD.Add((float)(dblStartFreq + i * dblStepSize), (float)Amplitude);
                        }
                        i++;
                    }

                    //get metadata
                    TempSD.DeviceName = "Wireless Workbench";
                    TempSD.DateTime = dtRecordedOn;
                    // Data sets with no surviving points are not added.
                    if (TempSD.Count > 0)
                    {
                        SweepData.Add(TempSD);
                    }
                }
            }
            catch (IOException ex)
            {
                MessageBox.Show(ex.Message, Properties.Resources.FileAccessError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                // Both failures come from loading the file, before it adds a set, so the sets
                // already in SweepData are kept.
            }
            catch (XmlException ex)
            {
                MessageBox.Show(ex.Message, Properties.Resources.XMLParsingError, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private static void importSpectranSweepFile(string filename, colSweepDataSets SweepData)
        {
            // Predicted arbitrary Spectran V6 CSV Format
            int idxStart = 0;
            List<decimal> Frequencies = new List<decimal>();
            // This file's sets join SweepData only once the whole file has been read, so a
            // failure keeps none of them and leaves the sets already loaded.
            List<clsSweepDataSet> FileSweepData = new List<clsSweepDataSet>();
            try
            {
                using (TextReader tr = File.OpenText(filename))
                {
                    string strLine = string.Empty;
                    while ((strLine = tr.ReadLine()) != null)
                    {
                        // Columns are separated by ';'. A header line starting "Date (Unit:" holds
                        // the frequencies, and every other line is one sweep: its date in column 0
                        // and amplitudes from idxStart on.
                        string[] fields = strLine.Split(';');

                        bool parsedLineIsFrequency = ParseSpectranLine(ref fields);
                        if (parsedLineIsFrequency == true)
                        {
                            // ParseSpectranLine writes the first data column into fields[0] as a
                            // string.
                            idxStart = int.Parse(fields[0]);

                            // Update frequency buffer
                            Frequencies.Clear();
                            // Each header line replaces the frequency list, so data rows use the
                            // most recent header. A data row before any header finds the list
                            // empty, throws, and the catch drops the whole file.
                            for (int idx = idxStart; idx < fields.Length; idx++)
                            {
                                // decimal.Parse throws on a column that does not parse, which also
                                // ends the import of this file through the catch.
                                Frequencies.Add(decimal.Parse(fields[idx]));
                            }
                        }
                        else
                        {
                            clsSweepDataSet TempSD = new clsSweepDataSet { DeviceName = "Spectran" };
                            DateTime dtRecordedOn = default(DateTime);
                            // If the date does not parse, the set keeps its default date.
                            if (DateTime.TryParse(fields[0], out dtRecordedOn))
                            {
                                TempSD.DateTime = dtRecordedOn;
                            }

                            // Loop over amplitudes in this line
                            for (int idxAmplitude = idxStart; idxAmplitude < fields.Length; idxAmplitude++)
                            {
                                float amplitudeValue;
                                if (float.TryParse(fields[idxAmplitude], NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out amplitudeValue))
                                {
                                    // A data row wider than the header throws
                                    // ArgumentOutOfRangeException, which the catch reports.
                                    TempSD.Add((float)Frequencies[idxAmplitude - idxStart], amplitudeValue);
                                }
                            }
                            //Add SD to Sweep Data Collection
                            if (TempSD.Count > 0)
                            {
                                FileSweepData.Add(TempSD);
                            }

                        }
                    }
                }
                FileSweepData.ForEach(SweepData.Add);
            }
            catch (Exception ex)
            {
                MessageBox.Show(string.Format(Properties.Resources.frmMainCSVImportErrorWithReason, Environment.NewLine, ex.Message), Properties.Resources.frmMainDataImportError, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private static bool ParseSpectranLine(ref string[] fields)
        {
            // Works on the array in place: a header line gets its " MHz" suffixes removed and the
            // start column written into fields[0].
            bool isFrequencyLine = fields[0].StartsWith("Date (Unit:");

            if (isFrequencyLine)  // Frequency Line

            {
                int indexFrequencyStart = 0;
                // The start column is the one after the last column from index 1 that does not
                // parse as a number. "Date (Unit: ...);Time;100 MHz;101 MHz" has "Time" at index
                // 1, so fields[0] becomes "2". If every column parses, it becomes "1".
                for (int idx = 1; idx < fields.Count(); idx++)
                {
                    fields[idx] = fields[idx].Replace(" MHz", string.Empty);
                    decimal tmp;
                    if (!decimal.TryParse(fields[idx], NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out tmp))
                    {
                        indexFrequencyStart = idx;
                    }
                }
                fields[0] = Convert.ToString(indexFrequencyStart + 1);
            }
            else
            {
                // Date/Amplitude Line
                fields[0] = fields[0].Replace(".", "/"); // DRALAVIA does not understand '.'
            }
            return isFrequencyLine;            
        }

        private static void importKeysightSweepFile(string filename, ref clsSweepDataSet SweepDataHead, string DeviceName)
        {
            // Stays false unless one of the date styles parses; the file's last write time is the
            // fallback.
            bool DateTimeRead = false;
            try
            {
                using (TextReader tr = File.OpenText(filename))
                {
                    string strLine = string.Empty;
                    while ((strLine = tr.ReadLine()) != null)
                    {
                        string[] fields = strLine.Split(',');
                        // A "Date,<date>" line is followed, possibly after one blank line and one
                        // other line, by a "Time,<time>" line, and the two are combined.
                        if (strLine.ToLower().StartsWith("date"))
                        {
                            DateTime dtRecordedOn = default(DateTime);
                            if (DateTime.TryParse(fields[1], out dtRecordedOn))
                            {
                                string Recorded_On = fields[1];
                                // At end of file strLine ends as null, so the ToLower call throws
                                // and the catch reports it and clears the set.
                                strLine = tr.ReadLine();
                                if (string.IsNullOrEmpty(strLine))
                                {
                                    strLine = tr.ReadLine();
                                }
                                if (!strLine.ToLower().StartsWith("time"))
                                {
                                    strLine = tr.ReadLine();
                                }
                                fields = strLine.Split(',');
                                if (DateTime.TryParse(string.Format("{0} {1}", Recorded_On, fields[1]), out dtRecordedOn))
                                {
                                    SweepDataHead.DateTime = dtRecordedOn;
                                    DateTimeRead = true;
                                }
                            }
                        }
                        else if (strLine.ToUpper().StartsWith("! TIMESTAMP "))
                        {
                            DateTime dtRecordedOn;
                            // Remove(0, 12) drops "! TIMESTAMP " and parses the rest.
                            DateTimeRead = DateTime.TryParse(strLine.Remove(0, 12), out dtRecordedOn);
                            if (DateTimeRead)
                            {
                                SweepDataHead.DateTime = dtRecordedOn;
                            }
                        }
                        else if (strLine.ToUpper().StartsWith("! MODEL "))
                        {
                            // The base name passed in gets each model string appended, and the
                            // result is assigned at the end, after any error too.
                            DeviceName = DeviceName + " " + strLine.Remove(0, 8);
                        }
                        else if (fields[0] == "Machine Module")
                        {
                            DeviceName = DeviceName + " " + fields[1];
                        }
                        else if (fields.Count() >= 2)
                        {
                            // Frequencies here are in Hz and become MHz. "433920000,-70" parses as
                            // an int and gives 433.92. "2400000000,-60.5" exceeds int range, so it
                            // takes the float branch and gives 2400.
                            int value1;
                            float value2;
                            if (int.TryParse(fields[0], out value1) && float.TryParse(fields[1], NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out value2))
                            {
                                SweepDataHead.Add((float)(value1 / 1000000.0), value2);
                            }
                            else
                            {
                                float val1;
                                if (float.TryParse(fields[0], out val1) && float.TryParse(fields[1], out value2))
                                {
                                    SweepDataHead.Add(val1 / 1000000.0f, value2);
                                }
                            }
                        }
                        else
                        {
                            DateTime dtRecordedOn;
                            // A line with no comma that parses as a date-time sets the sweep date.
                            if (fields.Count() == 1 && DateTime.TryParse(fields[0], out dtRecordedOn))
                            {
                                SweepDataHead.DateTime = dtRecordedOn;
                                DateTimeRead = true;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(string.Format(Properties.Resources.frmMainCSVImportErrorWithReason, Environment.NewLine, ex.Message), Properties.Resources.frmMainDataImportError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                // The set passed by ref is shared with earlier files in the same import.
                SweepDataHead.Clear();
            }
            SweepDataHead.DeviceName = DeviceName;
            if (!DateTimeRead)
            {
                SweepDataHead.DateTime = File.GetLastWriteTime(filename);
            }
        }

        /// <summary>
        /// Splits on '|' and packs items back with their '|' into chunks. A chunk is closed when
        /// adding the next item would reach Size, and that item starts the next chunk. The check
        /// leaves out the '|', so a chunk can reach exactly Size characters.
        /// </summary>
        private static List<string> CreateStringSubset(int Size, string sbSD_CSV)
        {
            List<string> StringSubset = new List<string>();
            StringBuilder OPDstring = new StringBuilder();
            // The input ends with '|', so the last element is empty and only adds a lone '|' to
            // the final chunk; empty input gives one chunk of "|".
            string[] SD_CSV = sbSD_CSV.Split('|');
            for (int i = 0; i < SD_CSV.Length; i++)
            {
                if ((OPDstring.Length + SD_CSV[i].Length) >= Size)
                {
                    StringSubset.Add(OPDstring.ToString());
                    OPDstring = new StringBuilder();
                    OPDstring.Append(SD_CSV[i] + "|");
                }
                else
                {
                    OPDstring.Append(SD_CSV[i] + "|");
                }
            }
            StringSubset.Add(OPDstring.ToString());
            return StringSubset;
        }
        
        private static DRALAVIA_Sweep_Service.ISweepDataType.AntennaEnum ConvertSweepDataEnumType(int AntennaType)    
        {
            // Codes 0 to 3 map to the service enum; any other value becomes Unknown. The download
            // path casts the enum back to int.
            switch (AntennaType)
            {
                case 0:
                    return DRALAVIA_Sweep_Service.ISweepDataType.AntennaEnum.Unknown;
                case 1:
                    return DRALAVIA_Sweep_Service.ISweepDataType.AntennaEnum.Omni;
                case 2:
                    return DRALAVIA_Sweep_Service.ISweepDataType.AntennaEnum.Directional;
                case 3:
                    return DRALAVIA_Sweep_Service.ISweepDataType.AntennaEnum.Antenna_System;
                default:
                    return DRALAVIA_Sweep_Service.ISweepDataType.AntennaEnum.Unknown;

            }
        }

        /// <summary>
        /// Regenerate sweepdata from list of points
        /// </summary>
        /// <param name="strData">'|' separated CSV values, i.e. frequency and amplitude</param>
        /// <returns>List of sweep data points</returns>
        private static List<clsSweepDataPoint> reconstitute_CSV_SweepData(string strData)
        {
            List<clsSweepDataPoint> SweepData = new List<clsSweepDataPoint>();
            // Null and empty input both give an empty list.
            if ((strData?.Length ?? 0) == 0)
            {
                return SweepData;
            }
            string[] SDValues = strData.Split('|');
            foreach (string strValue in SDValues)
            {
                // Empty segments, such as the one after a trailing '|', are skipped. float.Parse
                // uses the current culture and throws on a bad value, ending the whole fragment in
                // DownloadSweepDataFragment's catch.
                if (strValue.Length > 0)
                {
                    string[] Values = strValue.Split(',');
                    SweepData.Add(new clsSweepDataPoint(float.Parse(Values[0]), float.Parse(Values[1])));
                }
            }
            return SweepData;
        }
        #endregion

        public delegate void ProgressChangedEventHandler(object sender, System.ComponentModel.ProgressChangedEventArgs e);
        public delegate void SearchingForSweepDataEventHandler(object sender);
        public delegate void SweepDataAvailableEventHandler(object sender, colSweepDataSets e);
    }
}
