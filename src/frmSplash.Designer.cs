using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace DRALAVIA
{
	internal partial class frmSplash : System.Windows.Forms.Form
	{

		//Form overrides dispose to clean up the component list.
		protected override void Dispose(bool Disposing)
		{
			if (Disposing)
			{
				if ((components != null))
				{
					components.Dispose();
				}
			}
			base.Dispose(Disposing);
		}
		internal System.Windows.Forms.Timer tmrUnload;
		internal System.Windows.Forms.Button cmdClose;
        public System.Windows.Forms.Label lblVersion;
        public System.Windows.Forms.Label lblCopyright;
        public System.Windows.Forms.PictureBox pbIcon;
        public System.Windows.Forms.Label lblProductName;
        public System.Windows.Forms.Label lblCompanyAddress2;
        public System.Windows.Forms.Label lblCompanyPhone;
        public System.Windows.Forms.Label lblCompanyAddress;
        internal System.Windows.Forms.PictureBox pbPRIVOMEXLogo;

		// Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;

		// NOTE: The following procedure is required by the Windows Form Designer
		// It can be modified using the Windows Form Designer.
		// Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSplash));
            this.tmrUnload = new System.Windows.Forms.Timer(this.components);
            this.cmdClose = new System.Windows.Forms.Button();
            this.lblProductName = new System.Windows.Forms.Label();
            this.lblVersion = new System.Windows.Forms.Label();
            this.lblCopyright = new System.Windows.Forms.Label();
            this.pbIcon = new System.Windows.Forms.PictureBox();
            this.lblCompanyPhone = new System.Windows.Forms.Label();
            this.lblCompanyAddress2 = new System.Windows.Forms.Label();
            this.lblCompanyAddress = new System.Windows.Forms.Label();
            this.pbPRIVOMEXLogo = new System.Windows.Forms.PictureBox();
            this.txtLicenseTo = new System.Windows.Forms.TextBox();
            ((System.ComponentModel.ISupportInitialize)(this.pbIcon)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbPRIVOMEXLogo)).BeginInit();
            this.SuspendLayout();
            // 
            // tmrUnload
            // 
            this.tmrUnload.Interval = 5000;
            this.tmrUnload.Tick += new System.EventHandler(this.Timer1_Tick);
            // 
            // cmdClose
            // 
            resources.ApplyResources(this.cmdClose, "cmdClose");
            this.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdClose.Name = "cmdClose";
            this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
            // 
            // lblProductName
            // 
            resources.ApplyResources(this.lblProductName, "lblProductName");
            this.lblProductName.BackColor = System.Drawing.SystemColors.Control;
            this.lblProductName.Cursor = System.Windows.Forms.Cursors.Default;
            this.lblProductName.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblProductName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblProductName.Name = "lblProductName";
            this.lblProductName.Tag = "Product";
            // 
            // lblVersion
            // 
            resources.ApplyResources(this.lblVersion, "lblVersion");
            this.lblVersion.BackColor = System.Drawing.SystemColors.Control;
            this.lblVersion.Cursor = System.Windows.Forms.Cursors.Default;
            this.lblVersion.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblVersion.Name = "lblVersion";
            this.lblVersion.Tag = "";
            // 
            // lblCopyright
            // 
            this.lblCopyright.BackColor = System.Drawing.SystemColors.Control;
            this.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default;
            this.lblCopyright.FlatStyle = System.Windows.Forms.FlatStyle.System;
            resources.ApplyResources(this.lblCopyright, "lblCopyright");
            this.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblCopyright.Name = "lblCopyright";
            this.lblCopyright.Tag = "Copyright";
            // 
            // pbIcon
            // 
            this.pbIcon.BackColor = System.Drawing.SystemColors.Control;
            this.pbIcon.Cursor = System.Windows.Forms.Cursors.Default;
            resources.ApplyResources(this.pbIcon, "pbIcon");
            this.pbIcon.ForeColor = System.Drawing.SystemColors.ControlText;
            this.pbIcon.Name = "pbIcon";
            this.pbIcon.TabStop = false;
            // 
            // lblCompanyPhone
            // 
            resources.ApplyResources(this.lblCompanyPhone, "lblCompanyPhone");
            this.lblCompanyPhone.BackColor = System.Drawing.SystemColors.Control;
            this.lblCompanyPhone.Cursor = System.Windows.Forms.Cursors.Default;
            this.lblCompanyPhone.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblCompanyPhone.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblCompanyPhone.Name = "lblCompanyPhone";
            this.lblCompanyPhone.Tag = "";
            // 
            // lblCompanyAddress2
            // 
            resources.ApplyResources(this.lblCompanyAddress2, "lblCompanyAddress2");
            this.lblCompanyAddress2.BackColor = System.Drawing.SystemColors.Control;
            this.lblCompanyAddress2.Cursor = System.Windows.Forms.Cursors.Default;
            this.lblCompanyAddress2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblCompanyAddress2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblCompanyAddress2.Name = "lblCompanyAddress2";
            this.lblCompanyAddress2.Tag = "";
            // 
            // lblCompanyAddress
            // 
            resources.ApplyResources(this.lblCompanyAddress, "lblCompanyAddress");
            this.lblCompanyAddress.BackColor = System.Drawing.SystemColors.Control;
            this.lblCompanyAddress.Cursor = System.Windows.Forms.Cursors.Default;
            this.lblCompanyAddress.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblCompanyAddress.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblCompanyAddress.Name = "lblCompanyAddress";
            this.lblCompanyAddress.Tag = "";
            // 
            // pbPRIVOMEXLogo
            // 
            resources.ApplyResources(this.pbPRIVOMEXLogo, "pbPRIVOMEXLogo");
            this.pbPRIVOMEXLogo.Name = "pbPRIVOMEXLogo";
            this.pbPRIVOMEXLogo.TabStop = false;
            // 
            // txtLicenseTo
            // 
            this.txtLicenseTo.BackColor = System.Drawing.SystemColors.Control;
            this.txtLicenseTo.BorderStyle = System.Windows.Forms.BorderStyle.None;
            resources.ApplyResources(this.txtLicenseTo, "txtLicenseTo");
            this.txtLicenseTo.Name = "txtLicenseTo";
            // 
            // frmSplash
            // 
            this.BackColor = System.Drawing.SystemColors.Control;
            resources.ApplyResources(this, "$this");
            this.ControlBox = false;
            this.Controls.Add(this.txtLicenseTo);
            this.Controls.Add(this.pbPRIVOMEXLogo);
            this.Controls.Add(this.lblProductName);
            this.Controls.Add(this.lblVersion);
            this.Controls.Add(this.lblCopyright);
            this.Controls.Add(this.pbIcon);
            this.Controls.Add(this.lblCompanyPhone);
            this.Controls.Add(this.lblCompanyAddress2);
            this.Controls.Add(this.lblCompanyAddress);
            this.Controls.Add(this.cmdClose);
            this.Cursor = System.Windows.Forms.Cursors.Default;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmSplash";
            this.ShowInTaskbar = false;
            this.TopMost = true;
            this.Load += new System.EventHandler(this.frmSplash_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pbIcon)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbPRIVOMEXLogo)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

		}
        private readonly clsPlusManaged ppManaged = clsPlusManaged.GetSingleton();
        private System.Windows.Forms.TextBox txtLicenseTo;
	}
}
