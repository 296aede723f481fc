/*
 * Runs a license-management dialog over the shared clsPlusManaged singleton. On load it shows the
 * status text and, for a valid non-demo license, the registration fields. Each button (activate
 * online or manually, refresh, deactivate, register) does its action and then calls
 * RefreshLicenseStatus, so the status text, button states and user fields follow the singleton's
 * current license. The constructor also subscribes RefreshLicenseStatus to the singleton's
 * LicenseStatusChanged event, so license changes raised elsewhere update this form too.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using com.softwarekey.Client.Licensing;


namespace DRALAVIA
{
    public partial class frmLicenseManager
    {
        /// <summary>
        /// Created on the first read of DefaultInstance and returned on every later read.
        /// </summary>
        private static frmLicenseManager _DefaultInstance;

        public static frmLicenseManager DefaultInstance
        {
            get
            {
                if (_DefaultInstance == null)
                {
                    _DefaultInstance = new frmLicenseManager();
                }
                return _DefaultInstance;
            }
        }

        /// <summary>
        /// ppManaged is set by its field initializer before this body runs, so the subscription
        /// below has a non-null target.
        /// </summary>
        public frmLicenseManager()
        {
            // This call is required by the designer.
            InitializeComponent();

            // Add any initialization after the InitializeComponent() call.
            // hook an event to handle the refreshing of status string
            ppManaged.LicenseStatusChanged += new clsPlusManaged.LicenseStatusChangedEventHandler(this.RefreshLicenseStatus);
        }

        /// <summary>
        /// The same singleton is handed to the activation dialogs, so their changes are visible
        /// here.
        /// </summary>
        private readonly clsPlusManaged ppManaged = clsPlusManaged.GetSingleton();

        private void frmActivateTrial_Load(System.Object sender, System.EventArgs e)
        {
            //Setup the help file
            HelpProvider1.HelpNamespace = Program.strHelpFileName;

            lblTitle.Text = string.Format("{0} - {1}", Application.ProductName, string.Format(DRALAVIA.Properties.Resources.frmsplashLblVersion, Application.ProductVersion));

            // RefreshLicenseStatus also calls LoadUserStrings, which sets gbUserInfo.Enabled
            // itself.
            RefreshLicenseStatus(ppManaged.CurrentLicense);

            if (ppManaged.IsDemo)
            {
                gbUserInfo.Enabled = false;
            }
            else
            {
                gbUserInfo.Enabled = true;
                LoadUserStrings();
            }
        }

        /// <summary>
        /// Matches the event's signature; the cast throws InvalidCastException if the license is
        /// not a License.
        /// </summary>
        public void RefreshLicenseStatus(IClientLicense CurrentLicense) => RefreshLicenseStatus((com.softwarekey.Client.Licensing.License)CurrentLicense);

        /// <summary>
        /// Status text is written in stages and the last matching stage wins: the demo or
        /// full-license text first, then the invalid message, then the expired-demo message.
        /// </summary>
        public void RefreshLicenseStatus(com.softwarekey.Client.Licensing.License CurrentLicense)
        {
            if (ppManaged.IsDemo)
            {
                btnRefreshLicense.Enabled = false;
                btnDeactivate.Enabled = false;
                // Days left are measured from today's midnight, e.g. an end date of the 10th seen
                // on the 3rd gives 7.
                lblStatusText.Text = string.Format(DRALAVIA.Properties.Resources.frmLicenseManagerTrialExpiresInX0Days, Math.Round((CurrentLicense.EffectiveEndDate - DateTime.Now.Date).TotalDays, 0));
            }
            else
            {
                btnRefreshLicense.Enabled = true;
                btnDeactivate.Enabled = true;

                // Argument {0} is the line break; an EffectiveEndDate of DateTime.MinValue is
                // shown as "None".
                lblStatusText.Text = string.Format("{1}, License ID: {2}, Expiration: {3}{0}Installation Name: {4}{0}Installation ID:{5}", Environment.NewLine, DRALAVIA.Properties.Resources.frmLicenseManagerFullyLicensed, CurrentLicense.LicenseID, CurrentLicense.EffectiveEndDate == DateTime.MinValue ? "None" : ((DateTime)CurrentLicense.EffectiveEndDate).ToShortDateString(), CurrentLicense.InstallationName, CurrentLicense.InstallationID);
                btnExit.Text = DRALAVIA.Properties.Resources.Ok;
            }


            if (!ppManaged.IsLicenseValid)
            {
                lblStatusText.Text = DRALAVIA.Properties.Resources.frmLicenseManagerTheLicenseIsInvalidOrExpired;
            }
            // When UserDefinedNumber5 is 1 or more, the expired-demo message also shows that
            // number; 15 is passed as the day count.
            if (ppManaged.IsDemo && DateTime.Now > ppManaged.CurrentLicense.EffectiveEndDate)
            {
                if (CurrentLicense.UserDefinedNumber5 >= 1)
                {
                    lblStatusText.Text = string.Format(DRALAVIA.Properties.Resources.X1X0TheDemoPeriodHasAlreadyBeenResetX2Time, Environment.NewLine, string.Format(DRALAVIA.Properties.Resources.TheX0DayDemoPeriodExpiredOnX1, 15, ppManaged.CurrentLicense.EffectiveEndDate.ToShortDateString()), ((TrialLicense)ppManaged.CurrentLicense).UserDefinedNumber5);
                }
                else
                {
                    lblStatusText.Text = string.Format(DRALAVIA.Properties.Resources.TheX0DayDemoPeriodExpiredOnX1, 15, ppManaged.CurrentLicense.EffectiveEndDate.ToShortDateString());

                }
                btnExit.Text = DRALAVIA.Properties.Resources.cmdExit;

            }
            LoadUserStrings();
        }

        private void btnExit_Click(System.Object sender, System.EventArgs e)
        {

            // Cancel replaces OK only for a demo with no days left.
            DialogResult = System.Windows.Forms.DialogResult.OK;

            if (ppManaged.IsDemo && ppManaged.Days_Left <= 0)
            {
                DialogResult = System.Windows.Forms.DialogResult.Cancel;
            }

            Close();
        }


        private void btnActivate_Click(System.Object sender, System.EventArgs e)
        {

            // The dialog is modal, so the refresh below runs after it closes, whatever its result.
            using (frmActivateOnline f = new frmActivateOnline(ppManaged))
            {
                f.ShowDialog();
            }


            RefreshLicenseStatus(ppManaged.CurrentLicense);

        }

        private void btnActivateManually_Click(System.Object sender, System.EventArgs e)
        {
            using (frmActivateManually f = new frmActivateManually(ppManaged))
            {
                f.ShowDialog();
            }
            RefreshLicenseStatus(ppManaged.CurrentLicense);
        }

        private void btnRefreshLicense_Click(System.Object sender, System.EventArgs e)
        {
            // On success the local license is reloaded; an ApplicationException from the reload is
            // caught and its message put in the status label.
            if (ppManaged.License.RefreshLicense())
            {
                MessageBox.Show(DRALAVIA.Properties.Resources.frmLicenseManagerLicenseRefreshSuccess, DRALAVIA.Properties.Resources.frmLicenseManagerLicenseRefreshDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                try
                {
                    ppManaged.ReloadLicense();
                }
                catch (ApplicationException ex)
                {
                    lblStatusText.Text = ex.Message;

                }

            }
            else
            {
                // The failure message includes LastError as text from ErrorMsgString.
                MessageBox.Show(string.Format(DRALAVIA.Properties.Resources.frmLicenseManagerLicenseRefreshError, Environment.NewLine, ppManaged.ErrorMsgString(ppManaged.License.LastError)), DRALAVIA.Properties.Resources.frmLicenseManagerLicenseRefreshDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            RefreshLicenseStatus(ppManaged.CurrentLicense);
        }

        private void btnDeactivate_Click(System.Object sender, System.EventArgs e)
        {
            if (ppManaged.DeactivateLicense())
            {
                btnDeactivate.Enabled = false;
            }
            // RefreshLicenseStatus sets btnDeactivate.Enabled again from IsDemo.
            RefreshLicenseStatus(ppManaged.CurrentLicense);
        }
        private void cmdRegister_Click(object sender, EventArgs e)
        {
            // The six editable fields map in order to UDefChar1 through UDefChar6; the read-only
            // company name is not sent.
            var context = new clsLicenseUDFUpdate() 
            {
                UDefChar1 = txtFirstName.Text,
                UDefChar2 = txtLastName.Text,
                UDefChar3 = txtEmail.Text,
                UDefChar4 = txtPhone.Text,
                UDefChar5 = txtAddress1.Text,
                UDefChar6 = txtAddress3.Text
            };
            if (context.Submit())
            {            
                cmdRegister.Enabled = false;
                // Refreshing pulls the updated license, which reruns RefreshLicenseStatus and
                // LoadUserStrings.
                btnRefreshLicense_Click(this, new EventArgs());
                lblRegistrationFailed.Visible = false;
            }
            else
            {
                lblRegistrationFailed.Visible = true;
            }
        }

        /// <summary>
        /// Any edit to a user field enables cmdRegister again.
        /// </summary>
        private void txtUserInfo_TextChanged(object sender, EventArgs e)
        {
            cmdRegister.Enabled = true;
        }


        private void LoadUserStrings()
        {

            // For a demo or invalid license the fields are left untouched and only disabled.
            if (ppManaged.IsDemo || !ppManaged.IsLicenseValid)
            {
                gbUserInfo.Enabled = false;
                return;
            }
            else
            {
                gbUserInfo.Enabled = true;
            }

            // Argument {0} is the line break; the other values come from the license's Customer.
            txtLicenseAdmin.Text = string.Format("Contact: {1} {2}{0}Phone: {3}, Email: {4}{0}Company Name: {5}", Environment.NewLine, ppManaged.License.Customer.FirstName, ppManaged.License.Customer.LastName, ppManaged.License.Customer.Phone, ppManaged.License.Customer.Email, ppManaged.License.Customer.CompanyName);

            txtUserCompanyName.Text = ppManaged.Reg_Company;
            txtFirstName.Text = ppManaged.Reg_First_Name;
            txtLastName.Text = ppManaged.Reg_Last_Name;
            txtPhone.Text = ppManaged.Reg_Phone;
            txtEmail.Text = ppManaged.Reg_Email;
            txtAddress1.Text = ppManaged.Reg_Address1;
            txtAddress3.Text = ppManaged.Reg_Address3;
            // Filling the text boxes above raises TextChanged and enables cmdRegister, so it must
            // be disabled after them.
            cmdRegister.Enabled = false;

        }
    }
}
