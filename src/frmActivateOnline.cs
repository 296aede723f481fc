/*
 * Checks the License ID and password on the form before any server call: an empty ID, an ID that
 * is not all digits or an empty password stops with a message and focus on that box. A refused
 * activation shows the library's last error. An accepted one stores the password, reloads the
 * licence and closes the dialog with OK.
 */
using System;
using System.Globalization;
using System.Windows.Forms;
using DRALAVIA.Properties;

namespace DRALAVIA
{
    /// <summary>
    /// Activates this installation with a License ID and password through the licence server
    /// (ClientLicense.ActivateOnline). The server's answer, or its refusal, is shown to the user.
    /// </summary>
    public partial class frmActivateOnline : Form
    {
        private readonly clsPlusManaged ppManaged;

        public frmActivateOnline(clsPlusManaged ppManaged)
        {
            InitializeComponent();
            this.ppManaged = ppManaged;
            Text = Resources.frmActivateOnlineActivationDialogTitle;
        }

        private void cmdActivate_Click(object sender, EventArgs e)
        {
            string Title = Resources.frmActivateOnlineActivationDialogTitle;
            int LicenseID;

            if (txtLicenseID.Text.Trim().Length == 0)
            {
                MessageBox.Show(Resources.frmActivateOnlinePleaseEnterALicenseID, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtLicenseID.Focus();
                return;
            }
            // NumberStyles.None accepts digits only, after trimming: "1234" passes, while "-5",
            // "1,234", "12 34" or a number too big for an int fail.
            if (!int.TryParse(txtLicenseID.Text.Trim(), NumberStyles.None, CultureInfo.InvariantCulture, out LicenseID))
            {
                MessageBox.Show(Resources.frmActivateOnlineLicenseIDMayOnlyContainNumbers, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtLicenseID.Focus();
                return;
            }
            // The password is neither trimmed nor checked beyond being empty, so spaces are sent
            // as typed.
            if (txtPassword.Text.Length == 0)
            {
                MessageBox.Show(Resources.frmActivateOnlinePleaseEnterYourPassword, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                txtPassword.Focus();
                return;
            }

            // The call runs on the UI thread, so the form waits until the server answers.
            Cursor = Cursors.WaitCursor;
            bool Activated = ppManaged.License.ActivateOnline(LicenseID, txtPassword.Text);
            Cursor = Cursors.Default;
            if (!Activated)
            {
                MessageBox.Show(string.Format(Resources.frmActivateOnlineActivationFailedWithError, Environment.NewLine, ppManaged.ErrorMsgString(ppManaged.License.LastError)), Title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            // Kept for the later licence-server calls (registration) that ask for the password.
            ppManaged.License_Password = txtPassword.Text;
            // When the reload throws, its message is shown and the dialog stays open without OK,
            // although the server has already accepted the activation.
            try
            {
                ppManaged.ReloadLicense();
            }
            catch (ApplicationException ex)
            {
                MessageBox.Show(ex.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            MessageBox.Show(Resources.frmActivateOnlineActivationSuccessful, Title, MessageBoxButtons.OK, MessageBoxIcon.Information);
            // OK is set only on this path; Cancel returns DialogResult.Cancel through the button.
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
