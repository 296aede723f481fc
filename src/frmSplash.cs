using System;
using System.Reflection;
using System.Windows.Forms;

namespace DRALAVIA
{
    internal partial class frmSplash : Form
    {
        /// <summary>
        /// This class begins a count down process to unload and dispose itself
        /// some amount of time after the form is loaded
        /// </summary>

        public frmSplash()
        {
            InitializeComponent();
        }
        private void frmSplash_Load(object eventSender, System.EventArgs eventArgs)
        {
            object[] attributes = Assembly.GetEntryAssembly().GetCustomAttributes(typeof(AssemblyCopyrightAttribute), true);
            if (attributes.Length > 0)
            {
                lblCopyright.Text = ((AssemblyCopyrightAttribute)attributes[0]).Copyright;
            }

            lblVersion.Text = string.Format(Properties.Resources.frmsplashLblVersion, Application.ProductVersion);
            lblProductName.Text = Application.ProductName;

            // One particular License_ID value is replaced by resource text. Any other value is
            // shown as its number.
            string strTemp = ppManaged.License_ID == 61646735 ? Properties.Resources.frmsplashStrLicenseID :
                Convert.ToString(ppManaged.License_ID);

            string installationInfoText;

            if (!string.IsNullOrEmpty(ppManaged.License.InstallationName))
            {
                installationInfoText = string.Format("Installation Name: {0}", ppManaged.License.InstallationName);
            }
            else
            {
                installationInfoText = string.Empty;
            }

            // Name and ID are joined with a newline only when both are present. Name "A" and ID
            // "B" give two lines. With neither, the text stays empty.
            if (!string.IsNullOrEmpty(ppManaged.License.InstallationID))
            {
                if (!String.IsNullOrEmpty(installationInfoText))
                {
                    installationInfoText += Environment.NewLine;
                }

                installationInfoText += string.Format("Installation ID: {0}", ppManaged.License.InstallationID);
            }

            if (ppManaged.IsDemo)
            {
                txtLicenseTo.Text = string.Format(Properties.Resources.frmsplashLblLicenseTo01, ppManaged.Days_Left, strTemp);
            }
            else if (ppManaged.IsProfessional)
            {
                // Professional licences show the day count only while 1 to 29 days remain. A value
                // of 0, a negative value, or 30 and up falls to the format without days.
                if (ppManaged.Days_Left > 0 && ppManaged.Days_Left < 30)
                {
                    txtLicenseTo.Text = string.Format(Properties.Resources.frmsplashLblLicenseTo02, ppManaged.Days_Left, strTemp);
                }

                else
                {
                    txtLicenseTo.Text = string.Format(Properties.Resources.frmsplashLblLicenseTo03, strTemp);
                }
            }
            else
            {
                txtLicenseTo.Text = string.Format(Properties.Resources.frmsplashLblLicenseTo04, strTemp);
            }

            // Installation details go on their own line under the licence text.
            if (!string.IsNullOrEmpty(installationInfoText))
            {
                txtLicenseTo.Text = txtLicenseTo.Text + Environment.NewLine + installationInfoText;
            }

            lblCompanyAddress.Text = "100 Sample Road Suite 1";
            lblCompanyAddress2.Text = string.Format("{0}, {1} {2}", "Sampletown", "ST", "00000-0000");
            lblCompanyPhone.Text = "(555) 555-0100";
            // Modal shows the close button. Modeless starts tmrUnload, whose 5000 ms tick disposes
            // the form.
            if (this.Modal)
            {
                cmdClose.Visible = true;
            }
            else
            {
                tmrUnload.Enabled = true;
            }
        }
        private void Timer1_Tick(object sender, EventArgs e)
        {
            Dispose();
        }

        private void cmdClose_Click(object sender, EventArgs e)
        {
            Dispose();
        }
    }
}
