using System;
using System.Windows.Forms;

namespace DRALAVIA
{
    /// <summary>
    /// Lists sweep data sets: the coordination's own, or those the sweep database holds near a
    /// reference place, which can be downloaded into the coordination.
    /// </summary>
    public partial class frmSweepDatasetsList
    {
        public colSweepDataSets SweepDataHeads { get; set; }
        public decimal ReferenceLatitude { get; set; }
        public decimal ReferenceLongitude { get; set; }
        public string ReferenceLocationName { get; set; }

        private colSweepDataSets CoordinationSweeps
        {
            get { return clsCoordination.GetSingleton().SweepDataCollection; }
        }

        private clsSweepDataSet SelectedSweep
        {
            get { return dgvSweeps.CurrentRow?.DataBoundItem as clsSweepDataSet; }
        }

        public frmSweepDatasetsList()
        {
            InitializeComponent();
        }

        private void frmSweepDatasetsList_Load(object sender, EventArgs e)
        {
            if (SweepDataHeads == null)
            {
                Close();
                return;
            }
            if (ReferenceLatitude != 0 || ReferenceLongitude != 0)
            {
                lblReference.Text = string.Format("RF sweep data sets near {0} ({1}, {2})", ReferenceLocationName, ReferenceLatitude, ReferenceLongitude);
            }
            // The coordination's own sets are already in it; only a list from the database offers
            // the download.
            cmdDownload.Visible = SweepDataHeads != CoordinationSweeps;
            dgvSweeps.DataSource = SweepDataHeads;
            EnableButtons();
        }

        private void EnableButtons()
        {
            clsSweepDataSet SweepData = SelectedSweep;
            cmdMetaData.Enabled = SweepData != null;
            cmdDownload.Enabled = SweepData != null && SweepData.DatabaseID != -1 && CoordinationSweeps.Item(SweepData.DatabaseID) == null;
        }

        private void dgvSweeps_SelectionChanged(object sender, EventArgs e)
        {
            EnableButtons();
        }

        private void dgvSweeps_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            // A set from the database shows the points it holds there, even before its download.
            if (e.ColumnIndex == colPoints.Index && dgvSweeps.Rows[e.RowIndex].DataBoundItem is clsSweepDataSet SweepData)
            {
                e.Value = SweepData.DataPoints ?? SweepData.Count;
            }
        }

        private void dgvSweeps_CurrentCellDirtyStateChanged(object sender, EventArgs e)
        {
            // The Hide box takes effect at once, not when the cell is left.
            if (dgvSweeps.IsCurrentCellDirty)
            {
                dgvSweeps.CommitEdit(DataGridViewDataErrorContexts.Commit);
                SweepDataHeads.Dirty = true;
            }
        }

        private void dgvSweeps_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex >= 0)
            {
                cmdMetaData_Click(sender, e);
            }
        }

        private void cmdMetaData_Click(object sender, EventArgs e)
        {
            if (SelectedSweep != null && SelectedSweep.ShowMetaDataForm() == DialogResult.OK)
            {
                SweepDataHeads.Dirty = true;
                dgvSweeps.Refresh();
            }
        }

        private void cmdDownload_Click(object sender, EventArgs e)
        {
            clsSweepDataSet SweepData = SelectedSweep;
            Cursor = Cursors.WaitCursor;
            new clsSweepDataImport().DownloadSweepData(SweepData);
            Cursor = Cursors.Default;
            if (SweepData.Count > 0)
            {
                CoordinationSweeps.Add(SweepData);
            }
            EnableButtons();
            dgvSweeps.Refresh();
        }
    }
}
