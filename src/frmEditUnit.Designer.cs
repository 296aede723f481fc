namespace DRALAVIA
{
    partial class frmEditUnit
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.gbSystem = new System.Windows.Forms.GroupBox();
            this.lblFreq = new System.Windows.Forms.Label();
            this.txtFreq = new System.Windows.Forms.TextBox();
            this.lblName = new System.Windows.Forms.Label();
            this.txtName = new System.Windows.Forms.TextBox();
            this.lblZone = new System.Windows.Forms.Label();
            this.txtZone = new System.Windows.Forms.TextBox();
            this.lblAssignment = new System.Windows.Forms.Label();
            this.txtAssignment = new System.Windows.Forms.TextBox();
            this.gbModel = new System.Windows.Forms.GroupBox();
            this.lblModel = new System.Windows.Forms.Label();
            this.cboModel = new System.Windows.Forms.ComboBox();
            this.lblMake = new System.Windows.Forms.Label();
            this.txtMake = new System.Windows.Forms.TextBox();
            this.lblModelName = new System.Windows.Forms.Label();
            this.txtModelName = new System.Windows.Forms.TextBox();
            this.lblRange = new System.Windows.Forms.Label();
            this.txtRange = new System.Windows.Forms.TextBox();
            this.lblLowerRange = new System.Windows.Forms.Label();
            this.txtLowerRange = new System.Windows.Forms.TextBox();
            this.lblUpperRange = new System.Windows.Forms.Label();
            this.txtUpperRange = new System.Windows.Forms.TextBox();
            this.lblFreqStep = new System.Windows.Forms.Label();
            this.txtFreqStep = new System.Windows.Forms.TextBox();
            this.lblBandwidth = new System.Windows.Forms.Label();
            this.txtBandwidth = new System.Windows.Forms.TextBox();
            this.lblIM3 = new System.Windows.Forms.Label();
            this.txtIM3 = new System.Windows.Forms.TextBox();
            this.lblIM3tx3 = new System.Windows.Forms.Label();
            this.txtIM3tx3 = new System.Windows.Forms.TextBox();
            this.lblIM5 = new System.Windows.Forms.Label();
            this.txtIM5 = new System.Windows.Forms.TextBox();
            this.lblIM7 = new System.Windows.Forms.Label();
            this.txtIM7 = new System.Windows.Forms.TextBox();
            this.lblPresets = new System.Windows.Forms.Label();
            this.dgvPresets = new System.Windows.Forms.DataGridView();
            this.cmdRemove = new System.Windows.Forms.Button();
            this.cmdOK = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.cmdApply = new System.Windows.Forms.Button();
            this.colChannel = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colFreq = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.cmsPresets = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.mnuCopy = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuPaste = new System.Windows.Forms.ToolStripMenuItem();
            this.gbSystem.SuspendLayout();
            this.gbModel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvPresets)).BeginInit();
            this.cmsPresets.SuspendLayout();
            this.SuspendLayout();
            // 
            // gbSystem
            // 
            this.gbSystem.Controls.Add(this.lblFreq);
            this.gbSystem.Controls.Add(this.txtFreq);
            this.gbSystem.Controls.Add(this.lblName);
            this.gbSystem.Controls.Add(this.txtName);
            this.gbSystem.Controls.Add(this.lblZone);
            this.gbSystem.Controls.Add(this.txtZone);
            this.gbSystem.Controls.Add(this.lblAssignment);
            this.gbSystem.Controls.Add(this.txtAssignment);
            this.gbSystem.Location = new System.Drawing.Point(12, 8);
            this.gbSystem.Size = new System.Drawing.Size(616, 78);
            this.gbSystem.Text = "System";
            this.gbSystem.Name = "gbSystem";
            this.gbSystem.TabIndex = 0;
            // 
            // lblFreq
            // 
            this.lblFreq.AutoSize = true;
            this.lblFreq.Location = new System.Drawing.Point(10, 23);
            this.lblFreq.Text = "Frequency (MHz):";
            this.lblFreq.Name = "lblFreq";
            this.lblFreq.TabIndex = 0;
            // 
            // txtFreq
            // 
            this.txtFreq.Location = new System.Drawing.Point(120, 20);
            this.txtFreq.Size = new System.Drawing.Size(100, 20);
            this.txtFreq.ReadOnly = true;
            this.txtFreq.TabStop = false;
            this.txtFreq.Name = "txtFreq";
            this.txtFreq.TabIndex = 1;
            // 
            // lblName
            // 
            this.lblName.AutoSize = true;
            this.lblName.Location = new System.Drawing.Point(240, 23);
            this.lblName.Text = "Name:";
            this.lblName.Name = "lblName";
            this.lblName.TabIndex = 2;
            // 
            // txtName
            // 
            this.txtName.Location = new System.Drawing.Point(330, 20);
            this.txtName.Size = new System.Drawing.Size(276, 20);
            this.txtName.MaxLength = 25;
            this.txtName.Name = "txtName";
            this.txtName.TabIndex = 3;
            // 
            // lblZone
            // 
            this.lblZone.AutoSize = true;
            this.lblZone.Location = new System.Drawing.Point(10, 49);
            this.lblZone.Text = "Zone:";
            this.lblZone.Name = "lblZone";
            this.lblZone.TabIndex = 4;
            // 
            // txtZone
            // 
            this.txtZone.Location = new System.Drawing.Point(120, 46);
            this.txtZone.Size = new System.Drawing.Size(100, 20);
            this.txtZone.MaxLength = 50;
            this.txtZone.Name = "txtZone";
            this.txtZone.TabIndex = 5;
            this.txtZone.Validating += new System.ComponentModel.CancelEventHandler(this.txtZone_Validating);
            // 
            // lblAssignment
            // 
            this.lblAssignment.AutoSize = true;
            this.lblAssignment.Location = new System.Drawing.Point(240, 49);
            this.lblAssignment.Text = "Assignment:";
            this.lblAssignment.Name = "lblAssignment";
            this.lblAssignment.TabIndex = 6;
            // 
            // txtAssignment
            // 
            this.txtAssignment.Location = new System.Drawing.Point(330, 46);
            this.txtAssignment.Size = new System.Drawing.Size(276, 20);
            this.txtAssignment.MaxLength = 50;
            this.txtAssignment.Name = "txtAssignment";
            this.txtAssignment.TabIndex = 7;
            this.txtAssignment.Validating += new System.ComponentModel.CancelEventHandler(this.txtZone_Validating);
            // 
            // gbModel
            // 
            this.gbModel.Controls.Add(this.lblModel);
            this.gbModel.Controls.Add(this.cboModel);
            this.gbModel.Controls.Add(this.lblMake);
            this.gbModel.Controls.Add(this.txtMake);
            this.gbModel.Controls.Add(this.lblModelName);
            this.gbModel.Controls.Add(this.txtModelName);
            this.gbModel.Controls.Add(this.lblRange);
            this.gbModel.Controls.Add(this.txtRange);
            this.gbModel.Controls.Add(this.lblLowerRange);
            this.gbModel.Controls.Add(this.txtLowerRange);
            this.gbModel.Controls.Add(this.lblUpperRange);
            this.gbModel.Controls.Add(this.txtUpperRange);
            this.gbModel.Controls.Add(this.lblFreqStep);
            this.gbModel.Controls.Add(this.txtFreqStep);
            this.gbModel.Controls.Add(this.lblBandwidth);
            this.gbModel.Controls.Add(this.txtBandwidth);
            this.gbModel.Controls.Add(this.lblIM3);
            this.gbModel.Controls.Add(this.txtIM3);
            this.gbModel.Controls.Add(this.lblIM3tx3);
            this.gbModel.Controls.Add(this.txtIM3tx3);
            this.gbModel.Controls.Add(this.lblIM5);
            this.gbModel.Controls.Add(this.txtIM5);
            this.gbModel.Controls.Add(this.lblIM7);
            this.gbModel.Controls.Add(this.txtIM7);
            this.gbModel.Controls.Add(this.lblPresets);
            this.gbModel.Controls.Add(this.dgvPresets);
            this.gbModel.Location = new System.Drawing.Point(12, 92);
            this.gbModel.Size = new System.Drawing.Size(616, 342);
            this.gbModel.Text = "Model";
            this.gbModel.Name = "gbModel";
            this.gbModel.TabIndex = 1;
            // 
            // lblModel
            // 
            this.lblModel.AutoSize = true;
            this.lblModel.Location = new System.Drawing.Point(10, 23);
            this.lblModel.Text = "Model:";
            this.lblModel.Name = "lblModel";
            this.lblModel.TabIndex = 0;
            // 
            // cboModel
            // 
            this.cboModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboModel.Location = new System.Drawing.Point(120, 20);
            this.cboModel.Size = new System.Drawing.Size(486, 21);
            this.cboModel.Name = "cboModel";
            this.cboModel.TabIndex = 1;
            this.cboModel.SelectedIndexChanged += new System.EventHandler(this.cboModel_SelectedIndexChanged);
            // 
            // lblMake
            // 
            this.lblMake.AutoSize = true;
            this.lblMake.Location = new System.Drawing.Point(10, 53);
            this.lblMake.Text = "Make:";
            this.lblMake.Name = "lblMake";
            this.lblMake.TabIndex = 2;
            // 
            // txtMake
            // 
            this.txtMake.Location = new System.Drawing.Point(120, 50);
            this.txtMake.Size = new System.Drawing.Size(130, 20);
            this.txtMake.MaxLength = 15;
            this.txtMake.Name = "txtMake";
            this.txtMake.TabIndex = 3;
            this.txtMake.TextChanged += new System.EventHandler(this.ModelName_TextChanged);
            // 
            // lblModelName
            // 
            this.lblModelName.AutoSize = true;
            this.lblModelName.Location = new System.Drawing.Point(10, 79);
            this.lblModelName.Text = "Model name:";
            this.lblModelName.Name = "lblModelName";
            this.lblModelName.TabIndex = 4;
            // 
            // txtModelName
            // 
            this.txtModelName.Location = new System.Drawing.Point(120, 76);
            this.txtModelName.Size = new System.Drawing.Size(130, 20);
            this.txtModelName.MaxLength = 20;
            this.txtModelName.Name = "txtModelName";
            this.txtModelName.TabIndex = 5;
            this.txtModelName.TextChanged += new System.EventHandler(this.ModelName_TextChanged);
            // 
            // lblRange
            // 
            this.lblRange.AutoSize = true;
            this.lblRange.Location = new System.Drawing.Point(10, 105);
            this.lblRange.Text = "Range:";
            this.lblRange.Name = "lblRange";
            this.lblRange.TabIndex = 6;
            // 
            // txtRange
            // 
            this.txtRange.Location = new System.Drawing.Point(120, 102);
            this.txtRange.Size = new System.Drawing.Size(130, 20);
            this.txtRange.MaxLength = 15;
            this.txtRange.Name = "txtRange";
            this.txtRange.TabIndex = 7;
            this.txtRange.TextChanged += new System.EventHandler(this.ModelName_TextChanged);
            // 
            // lblLowerRange
            // 
            this.lblLowerRange.AutoSize = true;
            this.lblLowerRange.Location = new System.Drawing.Point(10, 131);
            this.lblLowerRange.Text = "Lower limit (MHz):";
            this.lblLowerRange.Name = "lblLowerRange";
            this.lblLowerRange.TabIndex = 8;
            // 
            // txtLowerRange
            // 
            this.txtLowerRange.Location = new System.Drawing.Point(120, 128);
            this.txtLowerRange.Size = new System.Drawing.Size(130, 20);
            this.txtLowerRange.Name = "txtLowerRange";
            this.txtLowerRange.TabIndex = 9;
            this.txtLowerRange.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // lblUpperRange
            // 
            this.lblUpperRange.AutoSize = true;
            this.lblUpperRange.Location = new System.Drawing.Point(10, 157);
            this.lblUpperRange.Text = "Upper limit (MHz):";
            this.lblUpperRange.Name = "lblUpperRange";
            this.lblUpperRange.TabIndex = 10;
            // 
            // txtUpperRange
            // 
            this.txtUpperRange.Location = new System.Drawing.Point(120, 154);
            this.txtUpperRange.Size = new System.Drawing.Size(130, 20);
            this.txtUpperRange.Name = "txtUpperRange";
            this.txtUpperRange.TabIndex = 11;
            this.txtUpperRange.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // lblFreqStep
            // 
            this.lblFreqStep.AutoSize = true;
            this.lblFreqStep.Location = new System.Drawing.Point(10, 183);
            this.lblFreqStep.Text = "Step (MHz):";
            this.lblFreqStep.Name = "lblFreqStep";
            this.lblFreqStep.TabIndex = 12;
            // 
            // txtFreqStep
            // 
            this.txtFreqStep.Location = new System.Drawing.Point(120, 180);
            this.txtFreqStep.Size = new System.Drawing.Size(130, 20);
            this.txtFreqStep.Name = "txtFreqStep";
            this.txtFreqStep.TabIndex = 13;
            this.txtFreqStep.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // lblBandwidth
            // 
            this.lblBandwidth.AutoSize = true;
            this.lblBandwidth.Location = new System.Drawing.Point(10, 209);
            this.lblBandwidth.Text = "Bandwidth (MHz):";
            this.lblBandwidth.Name = "lblBandwidth";
            this.lblBandwidth.TabIndex = 14;
            // 
            // txtBandwidth
            // 
            this.txtBandwidth.Location = new System.Drawing.Point(120, 206);
            this.txtBandwidth.Size = new System.Drawing.Size(130, 20);
            this.txtBandwidth.Name = "txtBandwidth";
            this.txtBandwidth.TabIndex = 15;
            this.txtBandwidth.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // lblIM3
            // 
            this.lblIM3.AutoSize = true;
            this.lblIM3.Location = new System.Drawing.Point(10, 235);
            this.lblIM3.Text = "2-TX 3rd spacing:";
            this.lblIM3.Name = "lblIM3";
            this.lblIM3.TabIndex = 16;
            // 
            // txtIM3
            // 
            this.txtIM3.Location = new System.Drawing.Point(120, 232);
            this.txtIM3.Size = new System.Drawing.Size(130, 20);
            this.txtIM3.Name = "txtIM3";
            this.txtIM3.TabIndex = 17;
            this.txtIM3.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // lblIM3tx3
            // 
            this.lblIM3tx3.AutoSize = true;
            this.lblIM3tx3.Location = new System.Drawing.Point(10, 261);
            this.lblIM3tx3.Text = "3-TX 3rd spacing:";
            this.lblIM3tx3.Name = "lblIM3tx3";
            this.lblIM3tx3.TabIndex = 18;
            // 
            // txtIM3tx3
            // 
            this.txtIM3tx3.Location = new System.Drawing.Point(120, 258);
            this.txtIM3tx3.Size = new System.Drawing.Size(130, 20);
            this.txtIM3tx3.Name = "txtIM3tx3";
            this.txtIM3tx3.TabIndex = 19;
            this.txtIM3tx3.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // lblIM5
            // 
            this.lblIM5.AutoSize = true;
            this.lblIM5.Location = new System.Drawing.Point(10, 287);
            this.lblIM5.Text = "5th spacing:";
            this.lblIM5.Name = "lblIM5";
            this.lblIM5.TabIndex = 20;
            // 
            // txtIM5
            // 
            this.txtIM5.Location = new System.Drawing.Point(120, 284);
            this.txtIM5.Size = new System.Drawing.Size(130, 20);
            this.txtIM5.Name = "txtIM5";
            this.txtIM5.TabIndex = 21;
            this.txtIM5.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // lblIM7
            // 
            this.lblIM7.AutoSize = true;
            this.lblIM7.Location = new System.Drawing.Point(10, 313);
            this.lblIM7.Text = "7th spacing:";
            this.lblIM7.Name = "lblIM7";
            this.lblIM7.TabIndex = 22;
            // 
            // txtIM7
            // 
            this.txtIM7.Location = new System.Drawing.Point(120, 310);
            this.txtIM7.Size = new System.Drawing.Size(130, 20);
            this.txtIM7.Name = "txtIM7";
            this.txtIM7.TabIndex = 23;
            this.txtIM7.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // lblPresets
            // 
            this.lblPresets.AutoSize = true;
            this.lblPresets.Location = new System.Drawing.Point(270, 53);
            this.lblPresets.Text = "Presets:";
            this.lblPresets.Name = "lblPresets";
            this.lblPresets.TabIndex = 24;
            // 
            // dgvPresets
            // 
            this.dgvPresets.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.colChannel,
            this.colFreq});
            this.dgvPresets.Location = new System.Drawing.Point(270, 70);
            this.dgvPresets.Size = new System.Drawing.Size(336, 262);
            this.dgvPresets.ContextMenuStrip = this.cmsPresets;
            this.dgvPresets.RowHeadersWidth = 24;
            this.dgvPresets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvPresets.Name = "dgvPresets";
            this.dgvPresets.TabIndex = 25;
            this.dgvPresets.CellValidating += new System.Windows.Forms.DataGridViewCellValidatingEventHandler(this.dgvPresets_CellValidating);
            // 
            // cmdRemove
            // 
            this.cmdRemove.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cmdRemove.Location = new System.Drawing.Point(12, 442);
            this.cmdRemove.Size = new System.Drawing.Size(75, 25);
            this.cmdRemove.Text = "&Remove";
            this.cmdRemove.Name = "cmdRemove";
            this.cmdRemove.TabIndex = 2;
            this.cmdRemove.Click += new System.EventHandler(this.cmdRemove_Click);
            // 
            // cmdOK
            // 
            this.cmdOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdOK.Location = new System.Drawing.Point(391, 442);
            this.cmdOK.Size = new System.Drawing.Size(75, 25);
            this.cmdOK.Text = "OK";
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.TabIndex = 3;
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdCancel.Location = new System.Drawing.Point(472, 442);
            this.cmdCancel.Size = new System.Drawing.Size(75, 25);
            this.cmdCancel.Text = "Cancel";
            this.cmdCancel.CausesValidation = false;
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.TabIndex = 4;
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // cmdApply
            // 
            this.cmdApply.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdApply.Location = new System.Drawing.Point(553, 442);
            this.cmdApply.Size = new System.Drawing.Size(75, 25);
            this.cmdApply.Text = "&Apply";
            this.cmdApply.Name = "cmdApply";
            this.cmdApply.TabIndex = 5;
            this.cmdApply.Click += new System.EventHandler(this.cmdApply_Click);
            // 
            // colChannel
            // 
            this.colChannel.HeaderText = "Channel";
            this.colChannel.Name = "colChannel";
            this.colChannel.Width = 130;
            // 
            // colFreq
            // 
            this.colFreq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.colFreq.HeaderText = "Frequency (MHz)";
            this.colFreq.Name = "colFreq";
            this.colFreq.Width = 150;
            // 
            // cmsPresets
            // 
            this.cmsPresets.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuCopy,
            this.mnuPaste});
            this.cmsPresets.Name = "cmsPresets";
            // 
            // mnuCopy
            // 
            this.mnuCopy.Name = "mnuCopy";
            this.mnuCopy.Text = "&Copy";
            this.mnuCopy.Click += new System.EventHandler(this.mnuCopy_Click);
            // 
            // mnuPaste
            // 
            this.mnuPaste.Name = "mnuPaste";
            this.mnuPaste.Text = "&Paste";
            this.mnuPaste.Click += new System.EventHandler(this.mnuPaste_Click);
            // 
            // frmEditUnit
            // 
            this.AcceptButton = this.cmdOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdCancel;
            this.ClientSize = new System.Drawing.Size(640, 479);
            this.Controls.Add(this.gbSystem);
            this.Controls.Add(this.gbModel);
            this.Controls.Add(this.cmdRemove);
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdApply);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmEditUnit";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Edit System";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmEditUnit_FormClosing);
            this.Load += new System.EventHandler(this.frmEditUnit_Load);
            this.gbSystem.ResumeLayout(false);
            this.gbSystem.PerformLayout();
            this.gbModel.ResumeLayout(false);
            this.gbModel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvPresets)).EndInit();
            this.cmsPresets.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        internal System.Windows.Forms.GroupBox gbSystem;
        internal System.Windows.Forms.Label lblFreq;
        internal System.Windows.Forms.TextBox txtFreq;
        internal System.Windows.Forms.Label lblName;
        internal System.Windows.Forms.TextBox txtName;
        internal System.Windows.Forms.Label lblZone;
        internal System.Windows.Forms.TextBox txtZone;
        internal System.Windows.Forms.Label lblAssignment;
        internal System.Windows.Forms.TextBox txtAssignment;
        internal System.Windows.Forms.GroupBox gbModel;
        internal System.Windows.Forms.Label lblModel;
        internal System.Windows.Forms.ComboBox cboModel;
        internal System.Windows.Forms.Label lblMake;
        internal System.Windows.Forms.TextBox txtMake;
        internal System.Windows.Forms.Label lblModelName;
        internal System.Windows.Forms.TextBox txtModelName;
        internal System.Windows.Forms.Label lblRange;
        internal System.Windows.Forms.TextBox txtRange;
        internal System.Windows.Forms.Label lblLowerRange;
        internal System.Windows.Forms.TextBox txtLowerRange;
        internal System.Windows.Forms.Label lblUpperRange;
        internal System.Windows.Forms.TextBox txtUpperRange;
        internal System.Windows.Forms.Label lblFreqStep;
        internal System.Windows.Forms.TextBox txtFreqStep;
        internal System.Windows.Forms.Label lblBandwidth;
        internal System.Windows.Forms.TextBox txtBandwidth;
        internal System.Windows.Forms.Label lblIM3;
        internal System.Windows.Forms.TextBox txtIM3;
        internal System.Windows.Forms.Label lblIM3tx3;
        internal System.Windows.Forms.TextBox txtIM3tx3;
        internal System.Windows.Forms.Label lblIM5;
        internal System.Windows.Forms.TextBox txtIM5;
        internal System.Windows.Forms.Label lblIM7;
        internal System.Windows.Forms.TextBox txtIM7;
        internal System.Windows.Forms.Label lblPresets;
        internal System.Windows.Forms.DataGridView dgvPresets;
        internal System.Windows.Forms.Button cmdRemove;
        internal System.Windows.Forms.Button cmdOK;
        internal System.Windows.Forms.Button cmdCancel;
        internal System.Windows.Forms.Button cmdApply;
        internal System.Windows.Forms.DataGridViewTextBoxColumn colChannel;
        internal System.Windows.Forms.DataGridViewTextBoxColumn colFreq;
        internal System.Windows.Forms.ContextMenuStrip cmsPresets;
        internal System.Windows.Forms.ToolStripMenuItem mnuCopy;
        internal System.Windows.Forms.ToolStripMenuItem mnuPaste;
    }
}
