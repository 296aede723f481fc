using System;
using System.IO;
using System.Windows.Forms;
using DRALAVIA.Properties;

namespace DRALAVIA
{
    /// <summary>
    /// Activates this installation from a licence file obtained by manual activation on another
    /// computer: the text is pasted or loaded, written as the licence file and the licence is
    /// reloaded. A file the licence library does not accept leaves the program in its trial and
    /// the licence file as it was.
    /// </summary>
    public partial class frmActivateManually : Form
    {
        private readonly clsPlusManaged ppManaged;

        public frmActivateManually(clsPlusManaged ppManaged)
        {
            InitializeComponent();
            this.ppManaged = ppManaged;
            Text = Resources.frmActivateManuallyManualActivationDialogTitle;
        }

        private void cmdBrowse_Click(object sender, EventArgs e)
        {
            using (var dlg = new OpenFileDialog { Filter = "License files (*.xml)|*.xml|All files (*.*)|*.*" })
            {
                if (dlg.ShowDialog(this) == DialogResult.OK)
                {
                    txtLicenseFile.Text = File.ReadAllText(dlg.FileName);
                }
            }
        }

        private void txtLicenseFile_TextChanged(object sender, EventArgs e)
        {
            cmdActivate.Enabled = txtLicenseFile.Text.Trim().Length > 0;
        }

        private void cmdActivate_Click(object sender, EventArgs e)
        {
            string Title = Resources.frmActivateManuallyManualActivationDialogTitle;
            string Previous = File.Exists(clsPlusManaged.LicenseFilePath) ? File.ReadAllText(clsPlusManaged.LicenseFilePath) : null;
            bool Activated = ppManaged.License.SaveLicenseFile(txtLicenseFile.Text.Trim());
            if (Activated)
            {
                try
                {
                    Activated = ppManaged.ReloadLicense() && !ppManaged.IsDemo;
                }
                catch (ApplicationException)
                {
                    Activated = false;
                }
            }
            if (!Activated)
            {
                // A refused text leaves the licence file as it was.
                if (Previous == null)
                    File.Delete(clsPlusManaged.LicenseFilePath);
                else
                    File.WriteAllText(clsPlusManaged.LicenseFilePath, Previous);
                MessageBox.Show(string.Format(Resources.frmActivateOnlineActivationFailedWithError, Environment.NewLine, ppManaged.ErrorMsgString(ppManaged.License.LastError)), Title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            MessageBox.Show(Resources.frmActivateOnlineActivationSuccessful, Title, MessageBoxButtons.OK, MessageBoxIcon.Information);
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
