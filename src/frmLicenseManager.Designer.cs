namespace DRALAVIA
{
    public partial class frmLicenseManager : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Button btnRefreshLicense;
        private System.Windows.Forms.Button btnActivateManually;
        private System.Windows.Forms.Button btnExit;
        private System.Windows.Forms.Button btnActivate;
        private System.Windows.Forms.Label lblStatusText;
        private System.Windows.Forms.Label lblStatusLabel;
        internal System.Windows.Forms.Button btnDeactivate;
        private System.Windows.Forms.Label lblTitle;
        internal System.Windows.Forms.HelpProvider HelpProvider1;
        internal System.Windows.Forms.GroupBox gbUserInfo;
        internal System.Windows.Forms.Label lblLastName;
        internal System.Windows.Forms.TextBox txtLastName;
        internal System.Windows.Forms.TextBox txtFirstName;
        internal System.Windows.Forms.Label lblFirstName;
        internal System.Windows.Forms.Label lblLicenseAdmin;
        internal System.Windows.Forms.TextBox txtLicenseAdmin;
        internal System.Windows.Forms.TextBox txtEmail;
        internal System.Windows.Forms.Label lblEmail;
        internal System.Windows.Forms.Button cmdRegister;
        internal System.Windows.Forms.TextBox txtPhone;
        internal System.Windows.Forms.Label lblPhone;
        internal System.Windows.Forms.TextBox txtAddress3;
        internal System.Windows.Forms.Label lblAddress2;
        internal System.Windows.Forms.TextBox txtAddress1;
        internal System.Windows.Forms.Label lblAddress1;
        internal System.Windows.Forms.TextBox txtUserCompanyName;
        internal System.Windows.Forms.Label lblUserCompanyName;
        internal System.Windows.Forms.Label lblRegisteredTo;
        internal System.Windows.Forms.Label lblRegistrationFailed;

        [System.Diagnostics.DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        [System.Diagnostics.DebuggerStepThrough]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmLicenseManager));
            this.btnRefreshLicense = new System.Windows.Forms.Button();
            this.btnActivateManually = new System.Windows.Forms.Button();
            this.btnExit = new System.Windows.Forms.Button();
            this.btnActivate = new System.Windows.Forms.Button();
            this.lblStatusText = new System.Windows.Forms.Label();
            this.lblStatusLabel = new System.Windows.Forms.Label();
            this.btnDeactivate = new System.Windows.Forms.Button();
            this.lblTitle = new System.Windows.Forms.Label();
            this.HelpProvider1 = new System.Windows.Forms.HelpProvider();
            this.lblLastName = new System.Windows.Forms.Label();
            this.txtLastName = new System.Windows.Forms.TextBox();
            this.txtFirstName = new System.Windows.Forms.TextBox();
            this.lblFirstName = new System.Windows.Forms.Label();
            this.lblLicenseAdmin = new System.Windows.Forms.Label();
            this.txtLicenseAdmin = new System.Windows.Forms.TextBox();
            this.txtEmail = new System.Windows.Forms.TextBox();
            this.lblEmail = new System.Windows.Forms.Label();
            this.cmdRegister = new System.Windows.Forms.Button();
            this.txtPhone = new System.Windows.Forms.TextBox();
            this.lblPhone = new System.Windows.Forms.Label();
            this.txtAddress3 = new System.Windows.Forms.TextBox();
            this.lblAddress2 = new System.Windows.Forms.Label();
            this.txtAddress1 = new System.Windows.Forms.TextBox();
            this.lblAddress1 = new System.Windows.Forms.Label();
            this.txtUserCompanyName = new System.Windows.Forms.TextBox();
            this.lblUserCompanyName = new System.Windows.Forms.Label();
            this.lblRegisteredTo = new System.Windows.Forms.Label();
            this.gbUserInfo = new System.Windows.Forms.GroupBox();
            this.lblRegistrationFailed = new System.Windows.Forms.Label();
            this.gbUserInfo.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnRefreshLicense
            // 
            resources.ApplyResources(this.btnRefreshLicense, "btnRefreshLicense");
            this.btnRefreshLicense.Name = "btnRefreshLicense";
            this.HelpProvider1.SetShowHelp(this.btnRefreshLicense, (bool)resources.GetObject("btnRefreshLicense.ShowHelp"));
            this.btnRefreshLicense.UseVisualStyleBackColor = true;
            this.btnRefreshLicense.Click += new System.EventHandler(this.btnRefreshLicense_Click);
            // 
            // btnActivateManually
            // 
            resources.ApplyResources(this.btnActivateManually, "btnActivateManually");
            this.btnActivateManually.Name = "btnActivateManually";
            this.HelpProvider1.SetShowHelp(this.btnActivateManually, (bool)resources.GetObject("btnActivateManually.ShowHelp"));
            this.btnActivateManually.UseVisualStyleBackColor = true;
            this.btnActivateManually.Click += new System.EventHandler(this.btnActivateManually_Click);
            // 
            // btnExit
            // 
            resources.ApplyResources(this.btnExit, "btnExit");
            this.btnExit.Name = "btnExit";
            this.HelpProvider1.SetShowHelp(this.btnExit, (bool)resources.GetObject("btnExit.ShowHelp"));
            this.btnExit.UseVisualStyleBackColor = true;
            this.btnExit.Click += new System.EventHandler(this.btnExit_Click);
            // 
            // btnActivate
            // 
            resources.ApplyResources(this.btnActivate, "btnActivate");
            this.btnActivate.Name = "btnActivate";
            this.HelpProvider1.SetShowHelp(this.btnActivate, (bool)resources.GetObject("btnActivate.ShowHelp"));
            this.btnActivate.UseVisualStyleBackColor = true;
            this.btnActivate.Click += new System.EventHandler(this.btnActivate_Click);
            // 
            // lblStatusText
            // 
            resources.ApplyResources(this.lblStatusText, "lblStatusText");
            this.lblStatusText.Name = "lblStatusText";
            this.HelpProvider1.SetShowHelp(this.lblStatusText, (bool)resources.GetObject("lblStatusText.ShowHelp"));
            // 
            // lblStatusLabel
            // 
            resources.ApplyResources(this.lblStatusLabel, "lblStatusLabel");
            this.lblStatusLabel.Name = "lblStatusLabel";
            this.HelpProvider1.SetShowHelp(this.lblStatusLabel, (bool)resources.GetObject("lblStatusLabel.ShowHelp"));
            // 
            // btnDeactivate
            // 
            resources.ApplyResources(this.btnDeactivate, "btnDeactivate");
            this.btnDeactivate.Name = "btnDeactivate";
            this.HelpProvider1.SetShowHelp(this.btnDeactivate, (bool)resources.GetObject("btnDeactivate.ShowHelp"));
            this.btnDeactivate.UseVisualStyleBackColor = true;
            this.btnDeactivate.Click += new System.EventHandler(this.btnDeactivate_Click);
            // 
            // lblTitle
            // 
            resources.ApplyResources(this.lblTitle, "lblTitle");
            this.lblTitle.Name = "lblTitle";
            this.HelpProvider1.SetShowHelp(this.lblTitle, (bool)resources.GetObject("lblTitle.ShowHelp"));
            // 
            // lblLastName
            // 
            resources.ApplyResources(this.lblLastName, "lblLastName");
            this.lblLastName.Name = "lblLastName";
            this.HelpProvider1.SetShowHelp(this.lblLastName, (bool)resources.GetObject("lblLastName.ShowHelp"));
            // 
            // txtLastName
            // 
            resources.ApplyResources(this.txtLastName, "txtLastName");
            this.txtLastName.Name = "txtLastName";
            this.HelpProvider1.SetShowHelp(this.txtLastName, (bool)resources.GetObject("txtLastName.ShowHelp"));
            this.txtLastName.TextChanged += new System.EventHandler(this.txtUserInfo_TextChanged);
            // 
            // txtFirstName
            // 
            resources.ApplyResources(this.txtFirstName, "txtFirstName");
            this.txtFirstName.Name = "txtFirstName";
            this.HelpProvider1.SetShowHelp(this.txtFirstName, (bool)resources.GetObject("txtFirstName.ShowHelp"));
            this.txtFirstName.TextChanged += new System.EventHandler(this.txtUserInfo_TextChanged);
            // 
            // lblFirstName
            // 
            resources.ApplyResources(this.lblFirstName, "lblFirstName");
            this.lblFirstName.Name = "lblFirstName";
            this.HelpProvider1.SetShowHelp(this.lblFirstName, (bool)resources.GetObject("lblFirstName.ShowHelp"));
            // 
            // lblLicenseAdmin
            // 
            resources.ApplyResources(this.lblLicenseAdmin, "lblLicenseAdmin");
            this.lblLicenseAdmin.Name = "lblLicenseAdmin";
            this.HelpProvider1.SetShowHelp(this.lblLicenseAdmin, (bool)resources.GetObject("lblLicenseAdmin.ShowHelp"));
            // 
            // txtLicenseAdmin
            // 
            resources.ApplyResources(this.txtLicenseAdmin, "txtLicenseAdmin");
            this.txtLicenseAdmin.Name = "txtLicenseAdmin";
            this.txtLicenseAdmin.ReadOnly = true;
            this.HelpProvider1.SetShowHelp(this.txtLicenseAdmin, (bool)resources.GetObject("txtLicenseAdmin.ShowHelp"));
            // 
            // txtEmail
            // 
            resources.ApplyResources(this.txtEmail, "txtEmail");
            this.txtEmail.Name = "txtEmail";
            this.HelpProvider1.SetShowHelp(this.txtEmail, (bool)resources.GetObject("txtEmail.ShowHelp"));
            this.txtEmail.TextChanged += new System.EventHandler(this.txtUserInfo_TextChanged);
            // 
            // lblEmail
            // 
            resources.ApplyResources(this.lblEmail, "lblEmail");
            this.lblEmail.Name = "lblEmail";
            this.HelpProvider1.SetShowHelp(this.lblEmail, (bool)resources.GetObject("lblEmail.ShowHelp"));
            // 
            // cmdRegister
            // 
            resources.ApplyResources(this.cmdRegister, "cmdRegister");
            this.cmdRegister.Name = "cmdRegister";
            this.HelpProvider1.SetShowHelp(this.cmdRegister, (bool)resources.GetObject("cmdRegister.ShowHelp"));
            this.cmdRegister.UseVisualStyleBackColor = true;
            this.cmdRegister.Click += new System.EventHandler(this.cmdRegister_Click);
            // 
            // txtPhone
            // 
            resources.ApplyResources(this.txtPhone, "txtPhone");
            this.txtPhone.Name = "txtPhone";
            this.HelpProvider1.SetShowHelp(this.txtPhone, (bool)resources.GetObject("txtPhone.ShowHelp"));
            this.txtPhone.TextChanged += new System.EventHandler(this.txtUserInfo_TextChanged);
            // 
            // lblPhone
            // 
            resources.ApplyResources(this.lblPhone, "lblPhone");
            this.lblPhone.Name = "lblPhone";
            this.HelpProvider1.SetShowHelp(this.lblPhone, (bool)resources.GetObject("lblPhone.ShowHelp"));
            // 
            // txtAddress3
            // 
            resources.ApplyResources(this.txtAddress3, "txtAddress3");
            this.txtAddress3.Name = "txtAddress3";
            this.HelpProvider1.SetShowHelp(this.txtAddress3, (bool)resources.GetObject("txtAddress3.ShowHelp"));
            this.txtAddress3.TextChanged += new System.EventHandler(this.txtUserInfo_TextChanged);
            // 
            // lblAddress2
            // 
            resources.ApplyResources(this.lblAddress2, "lblAddress2");
            this.lblAddress2.Name = "lblAddress2";
            this.HelpProvider1.SetShowHelp(this.lblAddress2, (bool)resources.GetObject("lblAddress2.ShowHelp"));
            // 
            // txtAddress1
            // 
            resources.ApplyResources(this.txtAddress1, "txtAddress1");
            this.txtAddress1.Name = "txtAddress1";
            this.HelpProvider1.SetShowHelp(this.txtAddress1, (bool)resources.GetObject("txtAddress1.ShowHelp"));
            this.txtAddress1.TextChanged += new System.EventHandler(this.txtUserInfo_TextChanged);
            // 
            // lblAddress1
            // 
            resources.ApplyResources(this.lblAddress1, "lblAddress1");
            this.lblAddress1.Name = "lblAddress1";
            this.HelpProvider1.SetShowHelp(this.lblAddress1, (bool)resources.GetObject("lblAddress1.ShowHelp"));
            // 
            // txtUserCompanyName
            // 
            resources.ApplyResources(this.txtUserCompanyName, "txtUserCompanyName");
            this.txtUserCompanyName.Name = "txtUserCompanyName";
            this.txtUserCompanyName.ReadOnly = true;
            this.HelpProvider1.SetShowHelp(this.txtUserCompanyName, (bool)resources.GetObject("txtUserCompanyName.ShowHelp"));
            this.txtUserCompanyName.TextChanged += new System.EventHandler(this.txtUserInfo_TextChanged);
            // 
            // lblUserCompanyName
            // 
            resources.ApplyResources(this.lblUserCompanyName, "lblUserCompanyName");
            this.lblUserCompanyName.Name = "lblUserCompanyName";
            this.HelpProvider1.SetShowHelp(this.lblUserCompanyName, (bool)resources.GetObject("lblUserCompanyName.ShowHelp"));
            // 
            // lblRegisteredTo
            // 
            resources.ApplyResources(this.lblRegisteredTo, "lblRegisteredTo");
            this.lblRegisteredTo.Name = "lblRegisteredTo";
            this.HelpProvider1.SetShowHelp(this.lblRegisteredTo, (bool)resources.GetObject("lblRegisteredTo.ShowHelp"));
            // 
            // gbUserInfo
            // 
            this.gbUserInfo.Controls.Add(this.lblRegistrationFailed);
            this.gbUserInfo.Controls.Add(this.lblLastName);
            this.gbUserInfo.Controls.Add(this.txtLastName);
            this.gbUserInfo.Controls.Add(this.txtFirstName);
            this.gbUserInfo.Controls.Add(this.lblFirstName);
            this.gbUserInfo.Controls.Add(this.lblLicenseAdmin);
            this.gbUserInfo.Controls.Add(this.txtLicenseAdmin);
            this.gbUserInfo.Controls.Add(this.txtEmail);
            this.gbUserInfo.Controls.Add(this.lblEmail);
            this.gbUserInfo.Controls.Add(this.cmdRegister);
            this.gbUserInfo.Controls.Add(this.txtPhone);
            this.gbUserInfo.Controls.Add(this.lblPhone);
            this.gbUserInfo.Controls.Add(this.txtAddress3);
            this.gbUserInfo.Controls.Add(this.lblAddress2);
            this.gbUserInfo.Controls.Add(this.txtAddress1);
            this.gbUserInfo.Controls.Add(this.lblAddress1);
            this.gbUserInfo.Controls.Add(this.txtUserCompanyName);
            this.gbUserInfo.Controls.Add(this.lblUserCompanyName);
            this.gbUserInfo.Controls.Add(this.lblRegisteredTo);
            resources.ApplyResources(this.gbUserInfo, "gbUserInfo");
            this.gbUserInfo.Name = "gbUserInfo";
            this.HelpProvider1.SetShowHelp(this.gbUserInfo, (bool)resources.GetObject("gbUserInfo.ShowHelp"));
            this.gbUserInfo.TabStop = false;
            // 
            // lblRegistrationFailed
            // 
            resources.ApplyResources(this.lblRegistrationFailed, "lblRegistrationFailed");
            this.lblRegistrationFailed.ForeColor = System.Drawing.Color.Red;
            this.lblRegistrationFailed.Name = "lblRegistrationFailed";
            this.HelpProvider1.SetShowHelp(this.lblRegistrationFailed, (bool)resources.GetObject("lblRegistrationFailed.ShowHelp"));
            // 
            // frmLicenseManager
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.gbUserInfo);
            this.Controls.Add(this.lblTitle);
            this.Controls.Add(this.btnDeactivate);
            this.Controls.Add(this.btnRefreshLicense);
            this.Controls.Add(this.btnActivateManually);
            this.Controls.Add(this.btnExit);
            this.Controls.Add(this.btnActivate);
            this.Controls.Add(this.lblStatusText);
            this.Controls.Add(this.lblStatusLabel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "frmLicenseManager";
            this.HelpProvider1.SetShowHelp(this, (bool)resources.GetObject("$this.ShowHelp"));
            this.Load += new System.EventHandler(this.frmActivateTrial_Load);
            this.gbUserInfo.ResumeLayout(false);
            this.gbUserInfo.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
