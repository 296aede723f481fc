/*
 * Runs a three-step wizard for choosing broadcast station data near a location and importing the
 * checked stations into the shared coordination object. Step 1 lists local and indexed data files
 * in a grid and starts an asynchronous load of the chosen file. Step 2 takes coordinates, typed
 * directly or filled in from a zip code, and builds a map link from them. Step 3 runs the search,
 * fills the results list, and lets the user check stations to import. The OK button's text records
 * which step's action runs next, and events from the coordination object and the sweep importer
 * update the status strip while this happens.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net.NetworkInformation;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;

namespace DRALAVIA
{
    public partial class frmTVWizard : Form
    {
        /// <summary>
    /// Defines the singleton instance.
    /// </summary>
        private static frmTVWizard _DefaultInstance;

        /// <summary>
        /// Creates the form on first access and returns that same instance on every later access.
        /// </summary>
        public static frmTVWizard DefaultInstance
        {
            get
            {
                if (_DefaultInstance is null)
                {
                    _DefaultInstance = new frmTVWizard();
                }

                return _DefaultInstance;
            }
        }

        /// <summary>
        /// Results of the latest search. Execute_Search fills it, and Import_Data and the list view
        /// look up its entries by the key stored in each item's Tag.
        /// </summary>
        private colBroadcastData FCC_Data_Results = new colBroadcastData();
        /// <summary>
        /// Shared coordination state. The constructor subscribes to its PropertyChanged event, and
        /// Dispose unsubscribes.
        /// </summary>
        private readonly clsCoordination Coord = clsCoordination.GetSingleton();
        private readonly clsSweepDataImport SweepDataImport = new clsSweepDataImport();
        /// <summary>
        /// Sweep datasets last reported by SweepDataImport. It is replaced when the importer raises
        /// SweepDataAvailable and emptied when the coordinates move away from the searched
        /// location.
        /// </summary>
        private colSweepDataSets SweepDataSets = new colSweepDataSets();

        /// <summary>
        /// Static, so the sort column and order are shared by every instance and carry over between
        /// searches.
        /// </summary>
        private static readonly ListViewItemComparer TheColumnSorter = new ListViewItemComparer();

        // control private variable
        private bool blnLVLoad;

        /// <summary>
        /// Subscribes to the sweep importer's events and the coordination object's property changes
        /// so that background work can update the status strip and buttons.
        /// </summary>
        internal frmTVWizard()
        {
            InitializeComponent();

            // 3.5.7 added for Incumbent Protection sweep data 
            SweepDataImport.SweepDataAvailable += SweepDataIsAvailable_EventHandler;
            Coord.PropertyChanged += PropertyChanged_EventHandler;
            SweepDataImport.SearchingForSweepData += SearchingForSweepData_EventHandler;
        }

        /// <summary>
        /// Signed latitude built from the text box and the N/S box. For example, "45.5" with "S"
        /// gives -45.5 and with "N" gives 45.5, whatever sign was typed. Blank or unparseable text
        /// gives 0. Non-blank text requires an item selected in cboLatNS.
        /// </summary>
        private decimal Base_Lat
        {
            get
            {
                decimal SearchLatitude = default;
                if (!string.IsNullOrWhiteSpace(txtLat.Text))
                {
                    if (decimal.TryParse(txtLat.Text, out decimal NLatitude))
                    {
                        SearchLatitude = cboLatNS.SelectedItem.ToString() == "S" ? -Math.Abs(NLatitude) : Math.Abs(NLatitude);
                    }
                }
                // 3.5.4 added ELSE clause to cover the blank entry on master zone after Clear All 
                else
                {
                    return 0.0m;
                }

                return SearchLatitude;
            }
        }

        /// <summary>
        /// Same rule for longitude, with "W" negative. Blank text gives 0. Whitespace-only text
        /// passes the length test, fails TryParse, and also gives 0.
        /// </summary>
        private decimal Base_Long
        {
            get
            {
                decimal SearchLongitude = default;
                if (txtLong.Text?.Length > 0)
                {
                    if (decimal.TryParse(txtLong.Text, out decimal NLongitude))
                    {
                        SearchLongitude = cboLongEW.SelectedItem.ToString() == "W" ? -Math.Abs(NLongitude) : Math.Abs(NLongitude);
                    }
                }
                // 3.5.4 added ELSE clause to cover the blank entry on master zone after Clear All  
                else
                {
                    return 0.0m;
                }

                return SearchLongitude;
            }
        }

        /// <summary>
        /// Loads the zip code table and the data index before the grid is built, then restores the
        /// saved hemisphere choices. IndexOf returns -1 for a saved value that is not in the list,
        /// which leaves the box with no selection.
        /// </summary>
        private void frmTVWizard_Load(object sender, EventArgs e)
        {
            HelpProvider1.HelpNamespace = Program.strHelpFileName;

            Coord.BroadcastContainer.LoadZipCodeData();           // Only load when this feature is requested
            clsBroadcastContainer.DownloadIndex();

            cboLatNS.SelectedIndex = cboLatNS.Items.IndexOf(Properties.Settings.Default.LatNS);
            cboLongEW.SelectedIndex = cboLongEW.Items.IndexOf(Properties.Settings.Default.LongEW);
            Select_Panel(1);
            Setup_DataGridView();

            // 3.5.7 added for Incumbent Protection sweep data 
            if (SweepDataSets.Count > 0 && SweepDataImport.Recent_Latitude == Base_Lat && SweepDataImport.Recent_Longitude == Base_Long)
            {
                // The view-sweep button is shown only when sweep datasets exist and were fetched
                // for exactly the coordinates now in the boxes.
                cmdViewSweepData.Visible = true;
            }
            else
            {
                cmdViewSweepData.Visible = false;
                tsStatusLbl2.Text = string.Empty;
            }
        }

        /// <summary>
        /// The button's text decides the action. Import commits the checked stations and closes the
        /// dialog. Next moves forward one panel. Any other text, which SetupPanel2 sets to Search,
        /// runs the search.
        /// </summary>
        private void OK_Button_Click(object sender, EventArgs e)
        {
            // Open previously imported data
            if (OK_Button.Text == Properties.Resources.frmtvwizardOkButtonImport)
            {
                Import_Data();
                DialogResult = DialogResult.OK;
                Close();
            }

            // Need to retrieve a data file
            // Or
            // Need to specify data search parameters
            else if (OK_Button.Text == Properties.Resources.frmtvwizardOkButtonNext)
            {
                if (Panel1.Visible)
                {
                    // find the selected row filename from the arraylist containing previously download filenames
                    string strTVDataName = dgvTVFiles.SelectedRows[0].Cells["Name"].Value.ToString();
                    // The selected grid row's name plus the data extension gives the file path
                    // under the common data folder. The load runs asynchronously, so panel 2
                    // appears while reading continues and EnableSearchButton reports the busy
                    // state.
                    tsStatusLbl.Text = Properties.Resources.frmTVWizardReadingData;

                    // 3.3.3 changed to a file on disk rather than a queue
                    // Read the specified file (queue) in the Documents folder
                    string strTVDataFile = Path.Combine(clsCoordination.CommonAppDataPath, strTVDataName + clsCoordination.TVDataExtension);
                    Coord.BroadcastContainer.LoadFCCDataFromDisk_Async(strTVDataFile);
                    Select_Panel(2);
                }

                else if (Panel2.Visible)
                {
                    Select_Panel(3);
                }
            }

            // 3.4.1 use one button for the next and search steps
            else
            {
                Execute_Search();
            }
        }

        /// <summary>
        /// Panel 2 is tested before panel 3 so that each click moves back only one step. With the
        /// tests swapped, a click on panel 3 would open panel 2 and then fall through to panel 1.
        /// </summary>
        private void Back_Button_Click(object sender, EventArgs e)
        {
            if (Panel2.Visible)
            {
                Select_Panel(1);
            }

            if (Panel3.Visible)
            {
                Select_Panel(2);
            }
        }

        /// <summary>
        /// Builds the file grid from data files on disk, sorted newest first with names breaking
        /// ties, then merges entries from the downloaded index file.
        /// </summary>
        private void Setup_DataGridView()
        {
            // Get a list of all files in the default Data directory
            IList<clsTVFile> TVData_Files = Directory.GetFiles(clsCoordination.CommonAppDataPath).OrderBy(file => file)
                                                                                                 .Select(file => new FileInfo(file))
                                                                                                 .Where(file => file.Extension.ToUpper(CultureInfo.InvariantCulture) == clsCoordination.TVDataExtension.ToUpper(CultureInfo.InvariantCulture))
                                                                                                 .OrderByDescending(file => file.LastWriteTime)
                                                                                                 .Select(file => new clsTVFile() { DownloadDate = file.LastWriteTime, Name = file.Name, FileExists = file.Exists })
                                                                                                 .ToList();

            // See if a current copy of the index file exists on disk, if so get the list of files from it
            string strIndexFilePath = Path.Combine(clsCoordination.CommonAppDataPath, Properties.Settings.Default.TVDataIndexFileName);
            // Each index entry drops a ".zip" ending, so "abc.zip" becomes "abc", and is matched
            // by name to a local entry without regard to case. A match gets its country and server
            // date. An entry with no match is appended as a file that is not yet on disk. An
            // unparseable date leaves DateTime's default value.
            if (File.Exists(strIndexFilePath))
            {
                try
                {
                    // Load and parse the XML file.
                    var xmlIndex = XDocument.Load(strIndexFilePath);
                    var dtFormat = new CultureInfo("en-US", false).DateTimeFormat;

                    foreach (XElement TVData_File in xmlIndex.Root.Elements())
                    {
                        string strFileName = (string)TVData_File.Attribute("name");
                        _ = DateTime.TryParse((string)TVData_File.Attribute("date"), dtFormat, DateTimeStyles.RoundtripKind, out DateTime dtmFileDate);
                        string strCountry = (string)TVData_File.Attribute("country");

                        bool blnFileAlreadyExists = false;
                        if (strFileName.EndsWith(".zip", StringComparison.OrdinalIgnoreCase))
                        {
                            // Strip the zip ext off the FCC file name.
                            strFileName = strFileName.Remove(strFileName.Length - 4, 4);
                        }

                        if (TVData_Files.Count > 0)
                        {
                            foreach (clsTVFile TVFileAlreadyExists in TVData_Files)
                            {
                                if (TVFileAlreadyExists.Name.ToUpper(CultureInfo.InvariantCulture) == strFileName.ToUpper(CultureInfo.InvariantCulture))
                                {
                                    blnFileAlreadyExists = true;
                                    TVFileAlreadyExists.Country = strCountry;
                                    TVFileAlreadyExists.Updated_File = dtmFileDate;
                                }
                            }
                        }

                        if (!blnFileAlreadyExists)
                        {
                            var xmlTVFile = new clsTVFile() { Name = strFileName, Country = strCountry, Updated_File = dtmFileDate };
                            TVData_Files.Add(xmlTVFile);
                        }
                    }
                }
                catch (Exception)
                {
                    // If reading or parsing the index fails, an error is shown and the grid keeps
                    // whatever entries were collected before the failure.
                    _ = MessageBox.Show(string.Format(Properties.Resources.frmtvwizardDatagridViewMsgboxValue, Environment.NewLine), Properties.Resources.frmtvwizardDatagridViewMsgboxtitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }

            // An empty list hides the grid and disables OK, because Next would have no row to
            // read.
            if (TVData_Files.Count > 0)
            {
                // datagridview will handle sorting
                dgvTVFiles.DataSource = TVData_Files;

                // 3.3.4 added for new Country property
                dgvTVFiles.Columns["Country"].HeaderText = Properties.Resources.frmtvwizardDgvTVFilesHeader01;
                dgvTVFiles.Columns["Country"].DisplayIndex = 0;
                dgvTVFiles.Columns["Name"].HeaderText = Properties.Resources.frmtvwizardDgvTVFilesHeader02;
                dgvTVFiles.Columns["Name"].DisplayIndex = 1;
                dgvTVFiles.Columns["UpdateAvailable"].HeaderText = Properties.Resources.frmtvwizardDgvTVFilesHeader03;
                dgvTVFiles.Columns["Downloaded"].HeaderText = Properties.Resources.frmtvwizardDgvTVFilesHeader04;

                dgvTVFiles.Rows[0].Selected = true;
                dgvTVFiles.Enabled = true;
                dgvTVFiles.Visible = true;
            }
            else
            {
                dgvTVFiles.Enabled = false;
                dgvTVFiles.Visible = false;
                lblWarning.Text = Properties.Resources.frmtvwizardLblWarning;
                OK_Button.Enabled = false;
            }
        }

        /// <summary>
        /// Shows one of the three panels and sets Back and OK for it. Panel 3 skips
        /// EnableSearchButton because Execute_Search calls it right after switching. Values other
        /// than 1 to 3 do nothing.
        /// </summary>
        private void Select_Panel(int intPanel)
        {
            switch (intPanel)
            {
                case 1:
                    SetupPanel1();
                    Panel1.Visible = true;
                    Panel2.Visible = false;
                    Panel3.Visible = false;
                    Back_Button.Enabled = false;
                    EnableSearchButton();
                    break;

                case 2:
                    SetupPanel2();
                    Panel1.Visible = false;
                    Panel2.Visible = true;
                    Panel3.Visible = false;
                    Back_Button.Enabled = true;
                    EnableSearchButton();
                    break;

                case 3:
                    Panel1.Visible = false;     // used to display tv info
                    Panel2.Visible = false;     // used to display the imported info
                    Panel3.Visible = true;
                    Back_Button.Enabled = true;
                    break;
            }
        }

        /// <summary>
        /// Rebuilds the file grid and sets OK to Next. Downloading starts enabled only when a
        /// network is available and the grid has rows. dgvTVFiles_SelectionChanged then refines
        /// this for each selected row.
        /// </summary>
        private void SetupPanel1()
        {
            Setup_DataGridView();
            OK_Button.Text = Properties.Resources.frmtvwizardOkButtonNext;

            // Enable / Disable Downloading bases on network installed and DB ok
            if (NetworkInterface.GetIsNetworkAvailable() && dgvTVFiles.RowCount > 0)
            {
                cmdDownload.Enabled = true;
                lblDownloadMessage.Text = string.Format(Properties.Resources.frmtvwizardLblDownloadMessage01, Environment.NewLine);
            }
            else
            {
                cmdDownload.Enabled = false;
                lblDownloadMessage.Text = Properties.Resources.frmtvwizardLblDownloadMessage02;
            }

            lblWarning.Text = string.Format(Properties.Resources.frmtvwizardStrWarning, Environment.NewLine);
        }

        /// <summary>
        /// When earlier results contain a "Base" entry, its location is used to prefill the
        /// coordinates. The zip box is cleared first because its TextChanged handler can empty the
        /// coordinate boxes. Setting them afterwards keeps the prefilled values.
        /// </summary>
        private void SetupPanel2()
        {
            if (Coord.FCCDataCollection.Count > 0)
            {
                IEnumerable<clsBroadcastData> q = Coord.FCCDataCollection.ToList().Cast<clsBroadcastData>().Where(fccItem => fccItem.ServiceType == "Base");
                if (q.Count() > 0)
                {
                    txtZipCode.Text = string.Empty;
                    if (q.First().Latitude < 0m)
                    {
                        cboLatNS.SelectedIndex = cboLatNS.Items.IndexOf("S");  // South
                    }
                    else
                    {
                        cboLatNS.SelectedIndex = cboLatNS.Items.IndexOf("N");  // North
                    }

                    // User prefs will take the w or E version of the new FCC data
                    if (q.First().Longitude < 0m)
                    {
                        cboLongEW.SelectedIndex = cboLongEW.Items.IndexOf("W");
                    }
                    else
                    {
                        cboLongEW.SelectedIndex = cboLongEW.Items.IndexOf("E");
                    }

                    // Base Location selected
                    txtLat.Text = Math.Abs(q.First().Latitude).ToString(CultureInfo.CurrentCulture);
                    txtLong.Text = Math.Abs(q.First().Longitude).ToString(CultureInfo.CurrentCulture);
                    txtLocation.Text = q.First().City;
                }
            }

            // Search stays disabled until both coordinates are present, the background file load
            // has finished, and at least one facility is loaded.
            OK_Button.Text = Properties.Resources.frmtvwizardOkButtonSearch;
            OK_Button.Enabled = txtLong.Text?.Length > 0 && txtLat.Text?.Length > 0 && !Coord.BroadcastContainer.bgworkerLoadFCCData.IsBusy && Coord.BroadcastContainer.BroadcastFacilities.Count > 0;
            lblZipInstructions.Text = string.Format(Properties.Resources.frmtvwizardlblZipInstructions, Environment.NewLine);
        }

        private void NumericTextBox_KeyDown(object sender, KeyEventArgs e)
        {
            // 3.5.7 moved the Function to Program since it is used throughout the app
            e.SuppressKeyPress = Program.IsNotNumericOrControl(e);
        }

        /// <summary>
        /// Selects all text in the focused box so that typing replaces the whole coordinate. It
        /// reads ActiveControl rather than sender.
        /// </summary>
        private void NumericTextBox_GotFocus(object sender, EventArgs e)
        {
            var CurrentTextBox = (TextBox)ActiveControl;
            CurrentTextBox.SelectionStart = 0;
            CurrentTextBox.SelectionLength = CurrentTextBox.Text?.Length ?? 0;
        }

        /// <summary>
        /// Blank text is accepted so that a box can be cleared. Text that is not a decimal cancels
        /// validation and keeps focus in the box. The latitude and longitude range is checked
        /// later, in SetMapURL.
        /// </summary>
        private void NumericTextBox_Validating(object sender, CancelEventArgs e)
        {
            string strCoord = ((TextBox)sender).Text;

            // 3.5.7 - added to accept the event if the string is empty
            if (string.IsNullOrWhiteSpace(strCoord))
            {
                e.Cancel = false;
                return;
            }

            // Verify that the supplied coordinate is the right format
            if (decimal.TryParse(strCoord, out decimal _) == false)
            {
                e.Cancel = true;
                ((TextBox)sender).Focus();                      // Just to be 100% positive
                _ = MessageBox.Show(Properties.Resources.frmoptionsTextboxLeaveMsgboxValue02, Properties.Resources.frmoptionsTextboxLeaveMsgboxTitle02, MessageBoxButtons.OK);
            }
        }

        /// <summary>
        /// Sets OK and the cursor for the current state. Panel 1 always allows Next. While the file
        /// loader is busy, OK is disabled and the wait cursor shows. Otherwise the status shows
        /// facility and contour counts, and OK depends on both boxes parsing as decimals and on
        /// broadcast data being available.
        /// </summary>
        public void EnableSearchButton()
        {
            // enables when not currently reading data and search data is available
            if (Panel1.Visible)
            {
                OK_Button.Enabled = true;
                Cursor = Cursors.Default;
            }
            else if (Coord.BroadcastContainer.bgworkerLoadFCCData.IsBusy)
            {
                tsStatusLbl.Text = Properties.Resources.frmTVWizardReadingData;
                OK_Button.Enabled = false;
                Cursor = Cursors.WaitCursor;
            }
            else
            {
                Cursor = Cursors.Default;
                tsStatusLbl.Text = string.Format(Properties.Resources.frmTVWizardCountOfFacilitiesAndContours, Coord.BroadcastContainer.BroadcastFacilities.Count, Coord.BroadcastContainer.BroadcastContours.Count);
                // bug fix - needs lat and long data before enabling search btn; make this exception safe
                if (txtLong.Text?.Length > 0 && decimal.TryParse(txtLong.Text, out decimal _))
                {
                    if (txtLat.Text?.Length > 0 && decimal.TryParse(txtLat.Text, out decimal _))
                    {
                        OK_Button.Enabled = Coord.BroadcastContainer.IsBroadcastDataAvailable;
                    }
                    else
                    {
                        OK_Button.Enabled = false;
                    }
                }
                else
                {
                    OK_Button.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Runs on every keystroke, so a partial zip code that is not in the list clears the
        /// coordinates and location until a complete, known code is entered.
        /// </summary>
        private void txtZipCode_TextChanged(object sender, EventArgs e)
        {
            if (Coord.BroadcastContainer.ZipList.Contains(txtZipCode.Text))
            {
                SearchZipCode(txtZipCode.Text);
            }
            else
            {
                // make sure the link is disabled if there is an invalid location
                txtLat.Text = string.Empty;
                txtLong.Text = string.Empty;
                txtLocation.Text = string.Empty;
            }
        }

        /// <summary>
        /// Changes nothing unless both hemisphere boxes have a selection. A zero coordinate counts
        /// as invalid. For example, latitude 0 or longitude 181 disables the map link and OK.
        /// </summary>
        private void SetMapURL()
        {
            // bug fixpatch: display the LINK only if contents are valid and proceed to evaluate all fields... OTHERWISE pop a warning sign

            // 3.5.4 added to disable the link when the combo boxes are empty; otherwise the link is left enabled from previous selection and the map loads default lat long
            if (!(cboLatNS.SelectedItem == null) && !(cboLongEW.SelectedItem == null))
            {
                if (Math.Abs(Base_Lat) > 0.0m && Math.Abs(Base_Lat) <= 90.0m && Math.Abs(Base_Long) > 0.0m && Math.Abs(Base_Long) <= 180.0m)
                {
                    // The link data is a map web page address centred on the signed coordinates,
                    // written in invariant culture so that the decimal point is always a dot.
                    LinkLabel1.Links[0].LinkData = $"http://www.bing.com/maps/default.aspx?cp={Base_Lat.ToString(CultureInfo.InvariantCulture)}|{Base_Long.ToString(CultureInfo.InvariantCulture)}&lvl=15&style=h";
                    LinkLabel1.Enabled = true;
                    EnableSearchButton();
                }
                else
                {
                    LinkLabel1.Enabled = false;
                    OK_Button.Enabled = false;
                }
            }
        }

        // 3.5.7 added to support the sweep download feature
        private void SweepDataIsAvailable_EventHandler(object sender, colSweepDataSets SweepData)
        {
            // Replaces the stored datasets with the importer's results, stops the marquee started
            // by SearchingForSweepData_EventHandler, and reports the count. DoEvents lets the
            // status strip repaint right away.
            SweepDataSets = SweepData;
            if (SweepDataSets.Count > 0)
            {
                cmdViewSweepData.Visible = true;
            }
            else
            {
                cmdViewSweepData.Visible = false;
            }

            sbProgress.Style = ProgressBarStyle.Blocks;
            sbProgress.Visible = false;
            tsStatusLbl2.Text = string.Format(Properties.Resources.RFSweepDatasetsWereFoundNearby, SweepData.Count);
            Application.DoEvents();
        }

        // 3.5.7 added to support the sweep download feature
        private void PropertyChanged_EventHandler(object sender, PropertyChangedEventArgs e)
        {
            // Reacts to three property names raised by the coordination object. Any other name is
            // ignored.
            if (e.PropertyName == "IsBroadcastDataAvailable")
            {
                EnableSearchButton();
            }
            else if (e.PropertyName == "SweepDataCleared")
            {
                tsStatusLbl2.Text = "";
                cmdViewSweepData.Visible = false;
                Application.DoEvents();
            }
            // Reading FCC data was cancelled; allow the script time to terminate so the other importing can continue
            else if (e.PropertyName == "CancellingDataRead")
            {
                tsStatusLbl.Text = Properties.Resources.frmTVWizardGettingReadyToRead;
                Application.DoEvents();
            }
        }

        // 3.5.7 added to support the sweep download feature
        private void SearchingForSweepData_EventHandler(object sender)
        {
            sbProgress.Style = ProgressBarStyle.Marquee;
            sbProgress.Visible = true;
            tsStatusLbl2.Text = Properties.Resources.SearchingOnlineForRFSweepDatasets;
            Application.DoEvents();
        }

        /// <summary>
        /// Fills the coordinate boxes from the zip table, or shows a warning and clears them when
        /// the lookup returns null.
        /// </summary>
        private void SearchZipCode(string txtSearchZip)
        {
            var q = new clsZipLocation();
            q = Coord.BroadcastContainer.ZipList.Item(txtSearchZip);

            if (q == null)
            {
                lblZipSearch.Text = Properties.Resources.frmtvwizardLblZipwizard;
                lblZipSearch.Visible = true;
                txtLat.Text = string.Empty;
                txtLong.Text = string.Empty;
                txtLocation.Text = string.Empty;
                return;
            }

            lblZipSearch.Visible = false;
            // User has selected a different location
            txtLat.Text = Convert.ToString(q.Latitude);
            cboLatNS.SelectedIndex = q.Latitude < 0d ? cboLatNS.Items.IndexOf("S") : cboLatNS.Items.IndexOf("N");

            // User prefs will take the w or E version of the new FCC data
            txtLong.Text = Convert.ToString(Math.Abs(q.Longitude));
            cboLongEW.SelectedIndex = q.Longitude < 0d ? cboLongEW.Items.IndexOf("W") : cboLongEW.Items.IndexOf("E");

            if (q.City?.Length > 0)
            {
                // Go ahead and display the city and state that the zipcode has been found
                var tInfo = Thread.CurrentThread.CurrentCulture.TextInfo;
                // Title-cases the city in the current culture and appends state and zip code,
                // giving for example "Springfield, IL  62701".
                txtLocation.Text = $"{tInfo.ToTitleCase(q.City)}, {q.State}  {q.ZipCode}";
            }
            else
            {
                txtLocation.Text = Properties.Resources.frmtvwizardTxtlocation + q.ZipCode;
            }
        }

        /// <summary>
        /// Switches to panel 3, starts the asynchronous sweep-data check, runs the search for the
        /// current coordinates, and fills the results list. Afterwards OK reads Import.
        /// </summary>
        private void Execute_Search()
        {
            Select_Panel(3);
            EnableSearchButton();
            if (Coord.BroadcastContainer.BroadcastFacilities.Count > 1)
            {
                OK_Button.Enabled = true;
                cmdRefreshPreviousImport.Visible = true;
            }
            else
            {
                OK_Button.Enabled = false;
                cmdRefreshPreviousImport.Visible = false;
            }

            // 3.5.7 added to check for, and download if available,  RF Sweep Datasets
            SweepDataImport.CheckForSweepData_Async(Base_Lat, Base_Long);
            FCC_Data_Results = Coord.BroadcastContainer.BroadcastDataSearch(Base_Lat, Base_Long, txtLocation.Text, Coord.BroadcastContainer.BroadcastFacilities.DateLastUpdated.ToShortDateString());

            // 3.5.3 Bug fix - added code to warn the user when no facilities are found
            if (FCC_Data_Results.Count <= 0)
            {
                _ = MessageBox.Show(string.Format(Properties.Resources.frmtvwizardExecuteSearchMsgBoxVal, Environment.NewLine), Properties.Resources.frmtvwizardExecuteSearchMsgBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }

            // One is subtracted from both counts shown. For example, 12 results and 500 facilities
            // display as 11 and 499.
            tsStatusLbl.Text = string.Format(Properties.Resources.frmtvwizardTsStatusLbl, FCC_Data_Results.Count - 1, Coord.BroadcastContainer.BroadcastFacilities.Count - 1);
            tsStatusLbl2.Text = string.Empty;

            OK_Button.Text = Properties.Resources.frmtvwizardOkButtonImport;
            lvResults.Items.Clear();
            // The sort column is reset to the first column.
            TheColumnSorter.Column = 0;
            lvResults.BeginUpdate();

            // Set during the fill so that checking items whose data is already Selected does not
            // run lvResults_ItemCheck, which would write selection state back to the facilities.
            blnLVLoad = true;
            foreach (clsBroadcastData ElementBroadcastData in FCC_Data_Results.ToList())
            {
                // BUG FIX 1/17/12 - Removed all uses of Sort and ElementAt due to EPA Code efficency regression caused by using lambdas.
                if (ElementBroadcastData.ServiceType != "Base")
                {
                    var lvei = lvResults.Items.Add(Convert.ToString(ElementBroadcastData.Channel));
                    lvei.Tag = ElementBroadcastData.KeyIndex;
                    if (ElementBroadcastData.Selected)
                    {
                        lvResults.Items[lvei.Index].Checked = true;
                    }

                    lvei.SubItems.Add(ElementBroadcastData.VSD_Service);
                    lvei.ToolTipText = ElementBroadcastData.Banner_Text;
                    lvei.SubItems.Add($"{Convert.ToString(ElementBroadcastData.Distance.ToString("#0.0"))} {ElementBroadcastData.Distance_Unit_of_Measure}");
                    lvei.SubItems.Add($"{ElementBroadcastData.ERP.ToString("#0.00")} Kw");
                    lvei.SubItems.Add(ElementBroadcastData.TV_Dom_Status);
                    lvei.SubItems.Add(ElementBroadcastData.Call_Sign);
                    lvei.SubItems.Add(ElementBroadcastData.City);
                    lvei.SubItems.Add(ElementBroadcastData.State);
                    lvei.SubItems.Add(ElementBroadcastData.FAC_Status_Date);
                    lvei.SubItems.Add(ElementBroadcastData.HasContour.ToString());
                    lvei.SubItems.Add(ElementBroadcastData.ContainsCoordinContour.ToString());
                    lvei.SubItems.Add($"{ElementBroadcastData.HAAT} m");
                    lvei.SubItems.Add(ElementBroadcastData.FAC_Type);
                    lvei.SubItems.Add(ElementBroadcastData.FAC_Status);
                    lvei.SubItems.Add(ElementBroadcastData.Facility_ID.ToString());
                }
            }

            blnLVLoad = false;
            lvResults.EndUpdate();
            // 3.3.6 fix for broken GDI finally found
            lvResults.MultiSelect = false;
            lvResults.PerformLayout();
            lvResults.MultiSelect = true;
        }

        /// <summary>
        /// With RefeshOnly false, this asks before replacing existing channels, clears the analog
        /// and digital channel lists, sets broadcast types from the first result's country, and
        /// records each item's check state. With RefeshOnly true, it only stores the results back
        /// into the coordination object.
        /// </summary>
        private void Import_Data(bool RefeshOnly = false)
        {
            if ((Coord.DTVCollection.Count > 0 || Coord.NTSCCollection.Count > 0 || Coord.RFSystemCollection.Count > 0) & RefeshOnly == false)
            {
                if (MessageBox.Show(Properties.Resources.frmtvwizardImportMsgBoxValue, string.Empty, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) == DialogResult.Cancel)
                {
                    return;
                }
            }

            if (!RefeshOnly)
            {
                Coord.NTSCCollection.Clear();
                Coord.DTVCollection.Clear();

                // BUG FIX: 3.3.3 Chinese digital tv protection was not working due to the analogbroadcasttype not getting set here.
                switch (FCC_Data_Results.ToList().First().Country)
                {
                    case "US":
                    case "CA":
                        {
                            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.NTSC;
                            Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.ATSC;
                            break;
                        }

                    case "AU":
                        {
                            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_Aus;
                            Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.DVB_T_7;
                            break;
                        }
                }
            }

            // Graph updates are suspended while channels and zones are added and resumed
            // afterwards.
            Coord.SuspendGraphUpdates(true);

            // Add selected FCC data to corresponding tv collections
            foreach (ListViewItem FCC_ListView_Entry in lvResults.Items)
            {
                clsBroadcastData SelectedBroadcastData = FCC_Data_Results[Convert.ToString(FCC_ListView_Entry.Tag)];
                if (RefeshOnly == false)
                {
                    // Key is not raised but public write property is
                    if (FCC_ListView_Entry.Checked)
                    {
                        SelectedBroadcastData.Selected = true;

                        if (SelectedBroadcastData.ServiceType == "NTSC")
                        {
                            Coord.NTSCCollection.Add(SelectedBroadcastData.Channel);
                        }

                        if (SelectedBroadcastData.ServiceType == "DTV")
                        {
                            Coord.DTVCollection.Add(SelectedBroadcastData.Channel);
                        }

                        // For "LM" entries, the channel's frequency bounds are computed with the
                        // analog type set above and added as an active zone rather than a channel.
                        // The country switch therefore has to run first.
                        if (SelectedBroadcastData.ServiceType == "LM")
                        {
                            // [3.3.4] for low power stations
                            var chanNTSC = new clsNTSC() { Channel = SelectedBroadcastData.Channel };
                            clsCalculations.Set_Channel_Components(chanNTSC.Channel, ref chanNTSC, Coord.AnalogBroadcastType);
                            Coord.Active_Zones.Add($"Ch {SelectedBroadcastData.Channel} {SelectedBroadcastData.ServiceType}", chanNTSC.LowBound, chanNTSC.HighBound, true, true);
                        }
                    }
                    else
                    {
                        SelectedBroadcastData.Selected = false;
                    }
                }
            }

            Coord.SuspendGraphUpdates(false);
            // Stored results are what SetupPanel2 reads to prefill the location the next time the
            // wizard opens.
            Coord.FCCDataCollection = FCC_Data_Results;
        }

        /// <summary>
        /// Asks the background file load to stop before closing so that it does not keep working
        /// after the dialog is cancelled.
        /// </summary>
        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;

            // BUGFIX: added below to stop processing while waiting for other program parts to stop
            if (Coord.BroadcastContainer.bgworkerLoadFCCData.IsBusy)
            {
                Coord.BroadcastContainer.bgworkerLoadFCCData.CancelAsync();
            }

            Cursor = Cursors.Default;
            Close();
        }

        /// <summary>
        /// Downloads the selected file synchronously while the controls are disabled. DoEvents
        /// repaints the status text before and after the download. The grid is then rebuilt so that
        /// the new file's date shows.
        /// </summary>
        private void cmdDownload_Click(object sender, EventArgs e)
        {
            if (dgvTVFiles.RowCount == 0)

                return;

            // find the selected row filename from the arraylist containing previously download filenames
            string strTVDataName = dgvTVFiles.SelectedRows[0].Cells["Name"].Value.ToString();
            tsStatusLbl.Text = $"Downloading data file...";
            Cursor = Cursors.WaitCursor;
            Application.DoEvents();
            cmdDownload.Enabled = false;
            Coord.BroadcastContainer.DownloadTVDataFile(strTVDataName);

            cmdDownload.Enabled = true;
            tsStatusLbl.Text = string.Empty;
            Cursor = Cursors.Default;
            Application.DoEvents();
            Setup_DataGridView();
            return;
        }

        /// <summary>
        /// Calls Import_Data in refresh mode, which skips the confirmation, the clearing and the
        /// selection changes, and then closes.
        /// </summary>
        private void cmdRefreshPreviousImport_Click(object sender, EventArgs e)
        {
            Import_Data(true);          // process the items that were selected most recently
            Close();
        }

        private void cmdViewSweepData_Click(object sender, EventArgs e)
        {
            if (SweepDataSets.Count > 0)
            {
                SweepDataSets.ShowCollectionForm(Base_Lat, Base_Long, txtLocation.Text);
            }
            return;
        }

        /// <summary>
        /// Sweep data is cleared once either coordinate differs from the one it was fetched for.
        /// Because | binds tighter than &amp;&amp;, the test reads "datasets exist and (latitude or
        /// longitude changed)".
        /// </summary>
        private void txtLatLong_TextChanged(object sender, EventArgs e)
        {
            // 3.5.7 code added to support the sweep download feature
            if (SweepDataSets.Count > 0 && Base_Lat != SweepDataImport.Recent_Latitude | Base_Long != SweepDataImport.Recent_Longitude)
            {
                SweepDataSets.Clear();
                tsStatusLbl2.Text = "";
                cmdViewSweepData.Visible = false;
                Application.DoEvents();
            }

            SetMapURL();
        }

        private void LinkLabel1_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Opens the map address stored by SetMapURL with the system's default handler.
            _ = Process.Start(Convert.ToString(e.Link.LinkData));
        }

        private void lvResults_ItemCheck(object sender, ItemCheckEventArgs e)
        {
            // ItemCheck fires before the change is committed, so the new state is read from NewValue.
            if (!blnLVLoad)
            {
                // The facility is found by the item's Tag key and takes the new checked state, so
                // selections persist in the loaded facility data.
                ListViewItem lvFCCItem = lvResults.Items[e.Index];
                Coord.BroadcastContainer.BroadcastFacilities[lvFCCItem.Tag.ToString()].Selected = e.NewValue == CheckState.Checked;
            }
        }

        /// <summary>
        /// Each click flips the sort order, even when a different column is clicked. For example,
        /// column 2 ascending followed by a click on column 3 sorts column 3 descending.
        /// </summary>
        private void lvPresets_ColumnClick(object sender, ColumnClickEventArgs e)
        {
            lvResults.ListViewItemSorter = TheColumnSorter;
            TheColumnSorter.Column = e.Column;
            if (TheColumnSorter.SortOrder == SortOrder.Ascending)
            {
                TheColumnSorter.SortOrder = SortOrder.Descending;
            }
            else
            {
                TheColumnSorter.SortOrder = SortOrder.Ascending;
            }

            lvResults.Sort();
        }

        private void dgvTVFiles_SelectionChanged(object sender, EventArgs e)
        {
            // Fix for weird initialization bug causing click on delete to fail
            if (dgvTVFiles.SelectedRows.Count == 0)
                return;

            // Download is enabled only when the row's UpdateAvailable text equals the localized
            // Yes. Next is enabled unless the row's Downloaded text equals the localized No.
            DataGridViewRow SelectedDataSetRow = dgvTVFiles.SelectedRows[0];   // should always contain only one row due to full row selection and single row datagrid

            // enable the download button if a network connection is available and a newer file exists on the server or the files haven't been downloaded
            if (NetworkInterface.GetIsNetworkAvailable())
            {
                cmdDownload.Enabled = SelectedDataSetRow.Cells["UpdateAvailable"].Value.ToString() == Properties.Resources.Yes;
            }
            else
            {
                cmdDownload.Enabled = false;
                lblDownloadMessage.Text = Properties.Resources.frmtvwizardLblDownloadMessage03;
            }

            OK_Button.Enabled = SelectedDataSetRow.Cells["Downloaded"].Value.ToString() != Properties.Resources.No;
        }

        /// <summary>
        /// Saves the current hemisphere choices as defaults that the Load handler restores. Both
        /// boxes need a selection.
        /// </summary>
        private void llSetUserPrefs_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            Properties.Settings.Default.LatNS = cboLatNS.SelectedItem.ToString();
            Properties.Settings.Default.LongEW = cboLongEW.SelectedItem.ToString();
            Coord.Write_User_Parameters_To_My_Settings();
        }

        /// <summary>
        /// Both hemisphere boxes share this handler so that a change on either rebuilds the map
        /// link and rechecks the search button.
        /// </summary>
        private void cboLatNS_LongEW_SelectedValueChanged(object sender, EventArgs e)
        {
            SetMapURL();
        }
    }
}
