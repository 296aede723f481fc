namespace DRALAVIA
{
    partial class frmActivateManually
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
            this.lblInstructions = new System.Windows.Forms.Label();
            this.txtLicenseFile = new System.Windows.Forms.TextBox();
            this.cmdBrowse = new System.Windows.Forms.Button();
            this.cmdActivate = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblInstructions
            // 
            this.lblInstructions.Location = new System.Drawing.Point(12, 9);
            this.lblInstructions.Name = "lblInstructions";
            this.lblInstructions.Size = new System.Drawing.Size(460, 46);
            this.lblInstructions.TabIndex = 0;
            this.lblInstructions.Text = "Paste the license file you received for manual activation, or load it from a file, then click Activate.";
            // 
            // txtLicenseFile
            // 
            this.txtLicenseFile.Location = new System.Drawing.Point(12, 58);
            this.txtLicenseFile.Multiline = true;
            this.txtLicenseFile.Name = "txtLicenseFile";
            this.txtLicenseFile.ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.txtLicenseFile.Size = new System.Drawing.Size(460, 200);
            this.txtLicenseFile.TabIndex = 1;
            this.txtLicenseFile.WordWrap = false;
            this.txtLicenseFile.TextChanged += new System.EventHandler(this.txtLicenseFile_TextChanged);
            // 
            // cmdBrowse
            // 
            this.cmdBrowse.Location = new System.Drawing.Point(12, 270);
            this.cmdBrowse.Name = "cmdBrowse";
            this.cmdBrowse.Size = new System.Drawing.Size(100, 25);
            this.cmdBrowse.TabIndex = 2;
            this.cmdBrowse.Text = "&Load File...";
            this.cmdBrowse.Click += new System.EventHandler(this.cmdBrowse_Click);
            // 
            // cmdActivate
            // 
            this.cmdActivate.Enabled = false;
            this.cmdActivate.Location = new System.Drawing.Point(316, 270);
            this.cmdActivate.Name = "cmdActivate";
            this.cmdActivate.Size = new System.Drawing.Size(75, 25);
            this.cmdActivate.TabIndex = 3;
            this.cmdActivate.Text = "&Activate";
            this.cmdActivate.Click += new System.EventHandler(this.cmdActivate_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdCancel.Location = new System.Drawing.Point(397, 270);
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Size = new System.Drawing.Size(75, 25);
            this.cmdCancel.TabIndex = 4;
            this.cmdCancel.Text = "Cancel";
            // 
            // frmActivateManually
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdCancel;
            this.ClientSize = new System.Drawing.Size(484, 307);
            this.Controls.Add(this.lblInstructions);
            this.Controls.Add(this.txtLicenseFile);
            this.Controls.Add(this.cmdBrowse);
            this.Controls.Add(this.cmdActivate);
            this.Controls.Add(this.cmdCancel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmActivateManually";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal System.Windows.Forms.Label lblInstructions;
        internal System.Windows.Forms.TextBox txtLicenseFile;
        internal System.Windows.Forms.Button cmdBrowse;
        internal System.Windows.Forms.Button cmdActivate;
        internal System.Windows.Forms.Button cmdCancel;
    }
}
