/*
 * Dialog for viewing, adding and deleting spectrum zones held in a colActiveSpectrumZones
 * collection. The caller must assign ActiveZones before the form loads, or Load closes it at once.
 * ShowData binds the grid to that collection and runs again after every add or delete to refresh
 * the view. The start and end boxes take only numeric keys and must parse as decimal before focus
 * can leave them.
 */
using System;
using System.Windows.Forms;

namespace DRALAVIA
{

	#region frmActiveSpectrumZones

	public partial class frmActiveSpectrumZones : Form
	{
		private colActiveSpectrumZones _ActiveZones;

		/// <summary>
		/// Write-only, and it must be set before the form is shown, because Load closes the dialog
		/// while it is still null.
		/// </summary>
		public colActiveSpectrumZones ActiveZones
		{
			set { _ActiveZones = value; }
		}

		private void frmActiveZones_Load(System.Object sender, System.EventArgs e)
		{
			if (_ActiveZones == null)
			{
				Close();
				return;
			}

			HelpProvider1.HelpNamespace = Program.strHelpFileName;

			ShowData ();
		}

		internal frmActiveSpectrumZones()
		{
			InitializeComponent();
		}
		
		
		private void cmdOK_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			Close();
		}

		private void ShowData()
		{
			// Clearing the binding first makes the grid bind afresh to the collection after it has
			// changed.
			dgvZones.DataSource = null;
			dgvZones.Rows.Clear();

			dgvZones.DataSource = _ActiveZones;

			// These lookups by name expect the bound zone type to expose these properties; isVHF
			// and Dirty are hidden from the user.
			dgvZones.Columns["isVHF"].Visible = false;
			dgvZones.Columns["Dirty"].Visible = false;
				
			dgvZones.Columns ["Deny"].AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader;
			dgvZones.Columns["Name"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
			dgvZones.Columns["StartFreq"].AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader;
			dgvZones.Columns["StartFreq"].HeaderText = Properties.Resources.StartFreq;
			dgvZones.Columns["EndFreq"].AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader;
			dgvZones.Columns["EndFreq"].HeaderText = Properties.Resources.EndFreq;
		}

		/// <summary>
		/// Handling the event with an empty body stops the grid showing its default error dialog
		/// for bad cell values.
		/// </summary>
		private void dgvZones_DataError(object sender, DataGridViewDataErrorEventArgs e)
		{
		}

		private void dgvZones_SelectionChanged(object sender, EventArgs e)
		{
			if (dgvZones.SelectedRows.Count > 0)
			{
				cmdDelete.Enabled = true;
			}
			else
			{
				cmdDelete.Enabled = false;
			}
		}

		private void cmdDelete_Click(object sender, EventArgs e)
		{
			// Delete is enabled only while a row is selected, so the first selected row exists
			// here.
			clsActiveSpectrumZone Zone = (clsActiveSpectrumZone)dgvZones.SelectedRows[0].DataBoundItem;

			DialogResult chk = MessageBox.Show(string.Format(Properties.Resources.ConfirmDelete, Environment.NewLine, Zone.Name), "Confirm Delete", MessageBoxButtons.OKCancel, MessageBoxIcon.Question);

			if (chk == DialogResult.OK | chk == DialogResult.Yes)
			{
				_ActiveZones.Remove(Zone);
				ShowData();
			}
		}

        private void NumericTextBox_KeyDown(object sender, KeyEventArgs e)
        {
            e.SuppressKeyPress = Program.IsNotNumericOrControl(e);
        }
		private void textBox_TextChanged(object sender, EventArgs e)
		{
			if (txtName.Text.Length > 0 & txtStart.Text.Length > 0 & txtEnd.Text.Length > 0)
			{
				cmdAdd.Enabled = true;
			}
			else
			{
				cmdAdd.Enabled = false;
			}
		}

        private void NumericTextBox_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            string str = ((TextBox)sender).Text;

            // Blank input is allowed so the user can leave an empty box; Add stays disabled until
            // all three boxes have text.
            if (string.IsNullOrWhiteSpace(str))
            {
                e.Cancel = false;
                return;
            }

            decimal number;
            // Cancelling keeps focus in the box until its text parses as a decimal.
            if (!decimal.TryParse(str, out number))
            {
                e.Cancel = true;
                ((TextBox)sender).Focus();

                MessageBox.Show(Properties.Resources.frmoptionsTextboxLeaveMsgboxValue02, Properties.Resources.frmoptionsTextboxLeaveMsgboxTitle02, MessageBoxButtons.OK);
            }
        }

		private void cmdAdd_Click(object sender, EventArgs e)
		{
			clsActiveSpectrumZone Zone = new clsActiveSpectrumZone();

			Zone.Name = txtName.Text;
			Zone.StartFreq = Convert.ToDecimal(txtStart.Text);
			Zone.EndFreq = Convert.ToDecimal(txtEnd.Text);
            Zone.Deny = cbDeny.Checked;

			// The new zone goes into the coordination singleton's Active_Zones, then ShowData
			// rebinds the grid to _ActiveZones.
			clsCoordination.GetSingleton().Active_Zones.Add(Zone);

			ShowData();
		}

		#endregion //frmActiveSpectrumZones
	} //frmActiveSpectrumZones
}
