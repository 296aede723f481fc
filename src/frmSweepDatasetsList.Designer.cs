namespace DRALAVIA
{
    partial class frmSweepDatasetsList : System.Windows.Forms.Form
    {
        //Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.lblReference = new System.Windows.Forms.Label();
            this.dgvSweeps = new System.Windows.Forms.DataGridView();
            this.colHidden = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.colDate = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colDevice = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colLocation = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colPoints = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colDistance = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colAzimuth = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.cmdMetaData = new System.Windows.Forms.Button();
            this.cmdDownload = new System.Windows.Forms.Button();
            this.cmdClose = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.dgvSweeps)).BeginInit();
            this.SuspendLayout();
            // 
            // lblReference
            // 
            this.lblReference.AutoSize = true;
            this.lblReference.Location = new System.Drawing.Point(12, 9);
            this.lblReference.Name = "lblReference";
            this.lblReference.Text = "RF sweep data sets";
            // 
            // dgvSweeps
            // 
            this.dgvSweeps.AllowUserToAddRows = false;
            this.dgvSweeps.AllowUserToDeleteRows = false;
            this.dgvSweeps.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.dgvSweeps.AutoGenerateColumns = false;
            this.dgvSweeps.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.colHidden, this.colDate, this.colDevice, this.colLocation, this.colPoints, this.colDistance, this.colAzimuth});
            this.dgvSweeps.Location = new System.Drawing.Point(12, 30);
            this.dgvSweeps.MultiSelect = false;
            this.dgvSweeps.Name = "dgvSweeps";
            this.dgvSweeps.RowHeadersVisible = false;
            this.dgvSweeps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvSweeps.Size = new System.Drawing.Size(660, 280);
            this.dgvSweeps.CellFormatting += new System.Windows.Forms.DataGridViewCellFormattingEventHandler(this.dgvSweeps_CellFormatting);
            this.dgvSweeps.CurrentCellDirtyStateChanged += new System.EventHandler(this.dgvSweeps_CurrentCellDirtyStateChanged);
            this.dgvSweeps.SelectionChanged += new System.EventHandler(this.dgvSweeps_SelectionChanged);
            this.dgvSweeps.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvSweeps_CellDoubleClick);
            // 
            // colHidden
            // 
            this.colHidden.DataPropertyName = "IsHidden";
            this.colHidden.HeaderText = "Hide";
            this.colHidden.Name = "colHidden";
            this.colHidden.Width = 40;
            // 
            // colDate
            // 
            this.colDate.DataPropertyName = "DateTime";
            this.colDate.HeaderText = "Recorded";
            this.colDate.Name = "colDate";
            this.colDate.ReadOnly = true;
            this.colDate.Width = 130;
            // 
            // colDevice
            // 
            this.colDevice.DataPropertyName = "DeviceName";
            this.colDevice.HeaderText = "Device";
            this.colDevice.Name = "colDevice";
            this.colDevice.ReadOnly = true;
            this.colDevice.Width = 120;
            // 
            // colLocation
            // 
            this.colLocation.DataPropertyName = "LocationName";
            this.colLocation.HeaderText = "Location";
            this.colLocation.Name = "colLocation";
            this.colLocation.ReadOnly = true;
            this.colLocation.Width = 150;
            // 
            // colPoints
            // 
            this.colPoints.HeaderText = "Points";
            this.colPoints.Name = "colPoints";
            this.colPoints.ReadOnly = true;
            this.colPoints.Width = 60;
            // 
            // colDistance
            // 
            this.colDistance.DataPropertyName = "DistanceFromReference";
            this.colDistance.HeaderText = "Distance (km)";
            this.colDistance.Name = "colDistance";
            this.colDistance.ReadOnly = true;
            this.colDistance.Width = 80;
            // 
            // colAzimuth
            // 
            this.colAzimuth.DataPropertyName = "AzimuthFromReference";
            this.colAzimuth.HeaderText = "Azimuth (°)";
            this.colAzimuth.Name = "colAzimuth";
            this.colAzimuth.ReadOnly = true;
            this.colAzimuth.Width = 70;
            // 
            // cmdMetaData
            // 
            this.cmdMetaData.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cmdMetaData.Location = new System.Drawing.Point(12, 320);
            this.cmdMetaData.Name = "cmdMetaData";
            this.cmdMetaData.Size = new System.Drawing.Size(110, 25);
            this.cmdMetaData.Text = "&Details...";
            this.cmdMetaData.UseVisualStyleBackColor = true;
            this.cmdMetaData.Click += new System.EventHandler(this.cmdMetaData_Click);
            // 
            // cmdDownload
            // 
            this.cmdDownload.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cmdDownload.Location = new System.Drawing.Point(130, 320);
            this.cmdDownload.Name = "cmdDownload";
            this.cmdDownload.Size = new System.Drawing.Size(160, 25);
            this.cmdDownload.Text = "&Add to coordination";
            this.cmdDownload.UseVisualStyleBackColor = true;
            this.cmdDownload.Click += new System.EventHandler(this.cmdDownload_Click);
            // 
            // cmdClose
            // 
            this.cmdClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdClose.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.cmdClose.Location = new System.Drawing.Point(597, 320);
            this.cmdClose.Name = "cmdClose";
            this.cmdClose.Size = new System.Drawing.Size(75, 25);
            this.cmdClose.Text = "&Close";
            this.cmdClose.UseVisualStyleBackColor = true;
            // 
            // frmSweepDatasetsList
            // 
            this.AcceptButton = this.cmdClose;
            this.CancelButton = this.cmdClose;
            this.ClientSize = new System.Drawing.Size(684, 357);
            this.Controls.Add(this.lblReference);
            this.Controls.Add(this.dgvSweeps);
            this.Controls.Add(this.cmdMetaData);
            this.Controls.Add(this.cmdDownload);
            this.Controls.Add(this.cmdClose);
            this.MinimizeBox = false;
            this.Name = "frmSweepDatasetsList";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "RF Sweep Data Sets";
            this.Load += new System.EventHandler(this.frmSweepDatasetsList_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dgvSweeps)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        internal System.Windows.Forms.Label lblReference;
        internal System.Windows.Forms.DataGridView dgvSweeps;
        internal System.Windows.Forms.DataGridViewCheckBoxColumn colHidden;
        internal System.Windows.Forms.DataGridViewTextBoxColumn colDate;
        internal System.Windows.Forms.DataGridViewTextBoxColumn colDevice;
        internal System.Windows.Forms.DataGridViewTextBoxColumn colLocation;
        internal System.Windows.Forms.DataGridViewTextBoxColumn colPoints;
        internal System.Windows.Forms.DataGridViewTextBoxColumn colDistance;
        internal System.Windows.Forms.DataGridViewTextBoxColumn colAzimuth;
        internal System.Windows.Forms.Button cmdMetaData;
        internal System.Windows.Forms.Button cmdDownload;
        internal System.Windows.Forms.Button cmdClose;
    }
}
