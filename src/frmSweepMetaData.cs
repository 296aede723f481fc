/*
 * Shows and edits the descriptive data of a single sweep held in SweepDataHead, which the caller
 * must set before the dialog loads. On load the form copies the object into the controls,
 * splitting each signed coordinate into a magnitude and a hemisphere choice. Coordinate,
 * hemisphere and location edits all pass through SetMapURL and Enable_cmdUpload. Those two methods
 * decide whether the map link and the Upload button are usable. OK and Upload write the controls
 * back through PersistChangesToObject; Upload then submits the sweep through clsSweepDataImport.
 */
using System;
using System.ComponentModel;
using System.Globalization;
using System.Media;
using System.Windows.Forms;
using static System.Math;

namespace DRALAVIA
{
    public partial class frmSweepMetaData
    {

        #region Constructor

        /// <summary>
        /// One import object per dialog. Its ProgressChanged event is hooked once in the
        /// constructor, so each upload from this form reports through the same handler.
        /// </summary>
        private readonly clsSweepDataImport SweepDataImport = new clsSweepDataImport();
        internal frmSweepMetaData()
        {
            InitializeComponent();
            SweepDataImport.ProgressChanged += ProgressChanged_EventHandler;
            // MaxLength stops typing past the limit. The KeyPress and TextChanged handlers below
            // enforce the same limit on other paths.
            txtLocationName.MaxLength = LOCATIONNAME_MAXCHAR;
        }

        #region Public Properties
        /// <summary>
        /// Must be assigned before the form is shown. Load closes the dialog at once when it is
        /// null, and most handlers dereference it without a check.
        /// </summary>
        public clsSweepDataSet SweepDataHead { get; set; }
        #endregion

        #endregion

        #region Private Methods

        private void frmSweepMetaData_Load(object sender, EventArgs e)
        {
            HelpProvider1.HelpNamespace = Program.strHelpFileName;

            // The early return matters: Enable_cmdUpload and the event handlers fired by the
            // assignments below all read SweepDataHead.
            if (SweepDataHead == null)
            {
                Close();
                return;
            }

            //Display Read Only Fields

            txtDataPointCount.Text = SweepDataHead.Count.ToString();
            if (SweepDataHead.StartFreq != null && SweepDataHead.StopFreq != null)
            {
                // Casts to float, then formats with three to five decimals: 2400.5 gives
                // "2400.500", and 0.1234567 gives "0.12346".
                txtStartFreq.Text = ((float)SweepDataHead.StartFreq.Value).ToString("##0.000##");
                txtStopFreq.Text = ((float)SweepDataHead.StopFreq.Value).ToString("##0.000##");
            }
            else
            {
                txtStartFreq.Text = "?";
                txtStopFreq.Text = "?";
            }

            //Display metadata

            txtLocationName.Text = SweepDataHead.LocationName;

            // A latitude of exactly zero is treated like a missing one. The text box stays empty
            // and the hemisphere falls back to the saved user default. Assigning Text and
            // SelectedIndex here raises TextChanged and SelectedValueChanged, which run SetMapURL.
            if (SweepDataHead.Latitude != null && SweepDataHead.Latitude != 0)
            {
                txtLat.Text = Abs(SweepDataHead.Latitude.Value).ToString();
                // Only the magnitude goes in the box; the sign picks the item. For example, -33.5
                // shows "33.5" with index 1.
                cboLatNS.SelectedIndex = SweepDataHead.Latitude > 0 ? 0 : 1;
            }
            else
            {
                // If the saved default is not one of the items, IndexOf returns -1, which leaves
                // no hemisphere selected. cmdOK_Click then refuses to close until the user picks
                // one.
                cboLatNS.SelectedIndex = cboLatNS.Items.IndexOf(Properties.Settings.Default.LatNS);
            }

            if (SweepDataHead.Longitude != null && SweepDataHead.Longitude != 0)
            {
                txtLong.Text = Abs(SweepDataHead.Longitude.Value).ToString();
                cboLongEW.SelectedIndex = SweepDataHead.Longitude > 0 ? 0 : 1;
            }
            else
            {
                cboLongEW.SelectedIndex = cboLongEW.Items.IndexOf(Properties.Settings.Default.LongEW);
            }

            cbIsOutside.Checked = SweepDataHead.IsOutdoors;
            cbIsPrecise.Checked = SweepDataHead.IsExactLocation;
            // Both pickers receive the full DateTime; one displays the date part and the other the
            // time part, and PersistChangesToObject recombines them.
            dtpDate.Value = SweepDataHead.DateTime;
            dtpTime.Value = SweepDataHead.DateTime;
            txtDevice.Text = SweepDataHead.DeviceName;

            txtNotes.Text = SweepDataHead.Notes;

            //Antenna Type dropdown

            cboAntennaType.BeginUpdate();
            cboAntennaType.Items.Clear();
            cboAntennaType.Items.Add(Properties.Resources.frmSweepMetaAntennaTypeUnknown);
            cboAntennaType.Items.Add(Properties.Resources.frmSweepMetaAntennaTypeOmni);
            cboAntennaType.Items.Add(Properties.Resources.frmSweepMetaAntennaTypeDirectional);
            cboAntennaType.Items.Add(Properties.Resources.frmSweepMetaAntennaTypeAntennaSystem);
            cboAntennaType.EndUpdate();
            // The stored AntennaType is used directly as an index, so the order of the four Add
            // calls above must match the stored values.
            cboAntennaType.SelectedIndex = SweepDataHead.AntennaType;

            //Enable the fields only if this is editable

            SetReadOnlyState(!SweepDataHead.WasSubmitted);

            //Only enable the Upload Sweep button if the Lat/Long fields are populated.

            Enable_cmdUpload();
        }

        /// <summary>
        /// Reads every editable control back into SweepDataHead. Both OK and Upload call it, so an
        /// upload always sends what the form currently shows.
        /// </summary>
        private void PersistChangesToObject()
        {
            //Called when "OK" button is clicked.  Save changes to the object.

            SweepDataHead.LocationName = txtLocationName.Text;

            if (txtLat.Text.Length > 0 && decimal.TryParse(txtLat.Text, out decimal lat) == true)
            {
                SweepDataHead.Latitude = lat;
                // Any hemisphere item other than "N" (compared case-insensitively) negates the
                // value. For example, "12.5" with "S" is stored as -12.5, and blank or unparsable
                // text is stored as null.
                SweepDataHead.Latitude = cboLatNS.SelectedItem.ToString().ToUpper() == "N" ? SweepDataHead.Latitude : -SweepDataHead.Latitude;
            }
            else
            {
                SweepDataHead.Latitude = null;
            }

            if (txtLong.Text.Length > 0 && decimal.TryParse(txtLong.Text, out decimal lon) == true)
            {
                SweepDataHead.Longitude = lon;
                SweepDataHead.Longitude = cboLongEW.SelectedItem.ToString().ToUpper() == "E" ? SweepDataHead.Longitude : -SweepDataHead.Longitude;
            }
            else
            {
                SweepDataHead.Longitude = null;
            }

            SweepDataHead.IsOutdoors = cbIsOutside.Checked;
            SweepDataHead.IsExactLocation = cbIsPrecise.Checked;
            // Rebuilds one DateTime from the date picker's short date and the time picker's short
            // time. Anything finer than the short time format, such as seconds, is dropped.
            SweepDataHead.DateTime = DateTime.Parse(string.Format("{0} {1}", dtpDate.Value.ToShortDateString(), dtpTime.Value.ToShortTimeString()));
            SweepDataHead.DeviceName = txtDevice.Text;
            SweepDataHead.AntennaType = cboAntennaType.SelectedIndex;
            SweepDataHead.Notes = txtNotes.Text;
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {

            //Need to ensure that the user has chosen the values in both 
            //comboboxes, so check them for nullity and ensure that the
            //values are not null.

            if (cboLatNS.SelectedItem != null && cboLongEW.SelectedItem != null)
            {

                //We've got valid values, so set the property in the object
                PersistChangesToObject();

                DialogResult = DialogResult.OK;
                Close();
            }
        }

        private void TextBox_KeyDown(object sender, KeyEventArgs e)
        {
            // Keys are suppressed according to Program.IsNotNumericOrControl, so only keystrokes it
            // allows reach the coordinate boxes.
            e.SuppressKeyPress = Program.IsNotNumericOrControl(e);
        }

        private void TxtLocationName_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (txtLocationName.Text.Length >= LOCATIONNAME_MAXCHAR)
            {
                // At the limit, only backspace (char 8) and tab (char 9) pass through. Every other
                // key beeps and is swallowed.
                if (e.KeyChar == Convert.ToChar(8))
                {
                    e.Handled = false;
                    return;
                }

                if (e.KeyChar == Convert.ToChar(9))
                {
                    e.Handled = false;
                    return;
                }

                SystemSounds.Asterisk.Play();
                e.Handled = true;
            }
        }

        private void LinkLabel1_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // LinkData is filled only by SetMapURL, which leaves the link disabled whenever no
            // valid coordinates exist.
            System.Diagnostics.Process.Start(Convert.ToString(e.Link.LinkData));
        }

        private void cboLatNS_LongEW_SelectedValueChanged(object sender, EventArgs e)
        {
            SetMapURL();
        }

        private void llSetUserPrefs_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            //The user clicks here if they're fed up that the dropdowns always default to N and E
            //and they'd like them to default to S and W.

            Properties.Settings.Default.LatNS = cboLatNS.SelectedItem.ToString();
            // Stores the current hemisphere choices as the defaults that Load uses for sweeps
            // without coordinates, then writes the settings out.
            Properties.Settings.Default.LongEW = cboLongEW.SelectedItem.ToString();

            clsCoordination.GetSingleton().Write_User_Parameters_To_My_Settings();
        }

        /// <summary>
        /// Builds the map link and enables it only for coordinates in range. The link's Enabled
        /// state is what Enable_cmdUpload uses to judge whether the coordinates are valid.
        /// </summary>
        private void SetMapURL()
        {
            decimal lat = 0;
            decimal lon = 0;

            if (cboLatNS.SelectedItem == null || cboLongEW.SelectedItem == null)
            {
                return;
            }

            string LatString = cboLatNS.SelectedItem.ToString() == "N" ? string.Empty : "-";
            string LongString = cboLongEW.SelectedItem.ToString() == "E" ? string.Empty : "-";

            // Both boxes must parse. Otherwise lat and lon stay 0 and the range check below
            // disables the link.
            if (decimal.TryParse(txtLat.Text.Trim(), NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out lat) == true && decimal.TryParse(txtLong.Text.Trim(), NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out lon) == true)
            {
                lat = Abs(Convert.ToDecimal(txtLat.Text));
                lon = Abs(Convert.ToDecimal(txtLong.Text));
            }

            // Both magnitudes must be nonzero and within 90 and 180; for example, latitude 45 with
            // longitude 200 disables the link.
            if (Abs(lat) > 0 && Abs(lat) <= 90 && Abs(lon) > 0 && Abs(lon) <= 180)
            {
                // Invariant culture keeps a period as the decimal separator in any locale. For
                // example, 51.5 S and 0.12 W give cp=-51.5|-0.12.
                LinkLabel1.Links[0].LinkData = string.Format("http://www.bing.com/maps/default.aspx?cp={0}|{1}&lvl=15&style=h", LatString + lat.ToString(CultureInfo.InvariantCulture), LongString + lon.ToString(CultureInfo.InvariantCulture));
                LinkLabel1.Enabled = true;
            }
            else
            {
                LinkLabel1.Enabled = false;
            }

            Enable_cmdUpload();

        }

        private void txtLatLong_TextChanged(object sender, EventArgs e)
        {
            SetMapURL();
        }

        private void cmdUpload_Click(object sender, EventArgs e)
        {

            PersistChangesToObject();

            // OK and Cancel stay disabled while the synchronous submit runs, because progress
            // events pump messages through DoEvents.
            Cursor = Cursors.WaitCursor;
            cmdCancel.Enabled = false;
            cmdOK.Enabled = false;

            clsPlusManaged plus = clsPlusManaged.GetSingleton();

            var user = new clsDRALAVIAUser
            {
                LicenseID = plus.License_ID,
                KeepPrivate = false,
                FirstName = plus.License.Customer.FirstName,
                LastName = plus.License.Customer.LastName,
                Company = plus.License.Customer.CompanyName,
                Email = plus.License.Customer.Email
            };

            if (SweepDataImport.SubmitSweepData(SweepDataHead, user))
            {
                // After a successful submit the button stays disabled. Other failures leave it
                // enabled for another attempt.
                cmdUpload.Enabled = false;
            }

            Cursor = Cursors.Default;
            cmdCancel.Enabled = true;
            cmdOK.Enabled = true;

        }

        private void txtLocationName_TextChanged(object sender, EventArgs e)
        {
            if (txtLocationName.TextLength >= LOCATIONNAME_MAXCHAR)
            {
                // Trims text longer than the limit, for example from a paste, back to the first 50
                // characters.
                txtLocationName.Text = txtLocationName.Text.Substring(0, LOCATIONNAME_MAXCHAR);
            }

            Enable_cmdUpload();
        }

        private void Enable_cmdUpload()
        {
            //Disable the Upload Sweep button unless both lat/long are there.

            cmdUpload.Enabled = !(string.IsNullOrWhiteSpace(txtLocationName.Text) || !LinkLabel1.Enabled || SweepDataHead.WasSubmitted);
        }

        /// <summary>
        /// Submitted sweeps are shown with every input disabled. OK and Cancel stay usable, so the
        /// dialog can still be closed.
        /// </summary>
        private void SetReadOnlyState(bool CanEdit)
        {
            //Enable the fields only if they can be edited.
            if (CanEdit == true)
            {
                cboLatNS.Enabled = true;
                cboLongEW.Enabled = true;
                txtLat.Enabled = true;
                txtLong.Enabled = true;
                txtLocationName.Enabled = true;
                cbIsOutside.Enabled = true;
                cbIsPrecise.Enabled = true;
                cboAntennaType.Enabled = true;
                txtNotes.Enabled = true;
                txtDevice.Enabled = true;
                dtpDate.Enabled = true;
                dtpTime.Enabled = true;
                llSetUserPrefs.Enabled = true;
            }
            else
            {
                cboLatNS.Enabled = false;
                cboLongEW.Enabled = false;
                txtLat.Enabled = false;
                txtLong.Enabled = false;
                txtLocationName.Enabled = false;
                cbIsOutside.Enabled = false;
                cbIsPrecise.Enabled = false;
                cboAntennaType.Enabled = false;
                txtNotes.Enabled = false;
                txtDevice.Enabled = false;
                dtpDate.Enabled = false;
                dtpTime.Enabled = false;
                llSetUserPrefs.Enabled = false;
            }
        }

        private void ProgressChanged_EventHandler(object sender, ProgressChangedEventArgs e)
        {
            // Lets the form repaint and process pending messages each time the import object
            // reports progress during the upload.
            Application.DoEvents();
        }

        private void cmdCancel_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void NumericTextBox_Validating(object sender, CancelEventArgs e)
        {
            // This catches text that reaches the box by routes other than the key filter. Blank
            // text is accepted, and non-numeric text keeps focus in the box and shows a message.
            var mText = ((TextBox)sender).Text;
            if (string.IsNullOrWhiteSpace(mText) == true)
            {
                e.Cancel = false;
            }
            else if (decimal.TryParse(mText, out decimal val) != true)
            {
                e.Cancel = true;
                ((TextBox)sender).Focus();

                MessageBox.Show(Properties.Resources.frmoptionsTextboxLeaveMsgboxValue02, Properties.Resources.frmoptionsTextboxLeaveMsgboxTitle02, MessageBoxButtons.OK);
            }
        }

        #endregion

    }
}
