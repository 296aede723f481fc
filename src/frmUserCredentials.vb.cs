/*
 * Modal prompt that shows a caller-supplied message and collects domain, user name and password.
 * Closing with OK copies the three fields into the coordination singleton from the FormClosing
 * handler. Any other close leaves the singleton unchanged.
 */
using System;
using System.Windows.Forms;

namespace DRALAVIA
{

	public class frmUserCredentials : System.Windows.Forms.Form
	{
		public frmUserCredentials(string strMSG)
		{

			InitializeComponent();
			// Set after InitializeComponent, which is what creates the label.
			this.lblUserMsg.Text = strMSG;
		}
		private void OK_Button_Click(object sender, EventArgs e)
		{ 
            // Setting DialogResult before Close is what lets the closing handler tell OK apart
            // from a cancel.
            this.DialogResult = DialogResult.OK;
			this.Close();
		}

		private void Cancel_Button_Click(object sender, EventArgs e)
		{
            this.DialogResult = DialogResult.Cancel;
			this.Close();
		}
        private void cbShowChars_CheckedChanged(object sender, EventArgs e)
        {
            // Checked means show the password, so masking is the inverse; the designer starts the
            // field masked.
            this.txtPassword.UseSystemPasswordChar = !(this.cbShowChars.Checked);
        }

        private void frmUserCredentials_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
            // if processing UPDATE request, set the credentials in the singleton and signal Coordination.RequestData() to continue
            if (this.DialogResult == System.Windows.Forms.DialogResult.OK)
            {
                // Fields are copied as typed, with no trimming and no check for empty values.
                clsCoordination.GetSingleton().UserDomain = txtDomain.Text;
                clsCoordination.GetSingleton().UserName = txtUserName.Text;
                clsCoordination.GetSingleton().UserPassword = txtPassword.Text;
            }
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // components may be null, since InitializeComponent never assigns it.
                if (disposing && this.components != null)
                {
                    this.components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        private System.ComponentModel.IContainer components;

        // NOTE: the following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmUserCredentials));
            this.TableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.OK_Button = new System.Windows.Forms.Button();
            this.Cancel_Button = new System.Windows.Forms.Button();
            this.lblUserName = new System.Windows.Forms.Label();
            this.txtUserName = new System.Windows.Forms.TextBox();
            this.lblPassword = new System.Windows.Forms.Label();
            this.txtPassword = new System.Windows.Forms.TextBox();
            this.lblDomain = new System.Windows.Forms.Label();
            this.txtDomain = new System.Windows.Forms.TextBox();
            this.cbShowChars = new System.Windows.Forms.CheckBox();
            this.lblUserMsg = new System.Windows.Forms.Label();
            this.TableLayoutPanel1.SuspendLayout();
            this.SuspendLayout();
            //
            //TableLayoutPanel1
            //
            resources.ApplyResources(this.TableLayoutPanel1, "TableLayoutPanel1");
            this.TableLayoutPanel1.Controls.Add(this.OK_Button, 0, 0);
            this.TableLayoutPanel1.Controls.Add(this.Cancel_Button, 1, 0);
            this.TableLayoutPanel1.Name = "TableLayoutPanel1";
            //
            //OK_Button
            //
            resources.ApplyResources(this.OK_Button, "OK_Button");
            this.OK_Button.Name = "OK_Button";
            //
            //Cancel_Button
            //
            resources.ApplyResources(this.Cancel_Button, "Cancel_Button");
            this.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Cancel_Button.Name = "Cancel_Button";
            //
            //lblUserName
            //
            resources.ApplyResources(this.lblUserName, "lblUserName");
            this.lblUserName.Name = "lblUserName";
            //
            //txtUserName
            //
            resources.ApplyResources(this.txtUserName, "txtUserName");
            this.txtUserName.Name = "txtUserName";
            //
            //lblPassword
            //
            resources.ApplyResources(this.lblPassword, "lblPassword");
            this.lblPassword.Name = "lblPassword";
            //
            //txtPassword
            //
            resources.ApplyResources(this.txtPassword, "txtPassword");
            this.txtPassword.Name = "txtPassword";
            this.txtPassword.UseSystemPasswordChar = true;
            //
            //lblDomain
            //
            resources.ApplyResources(this.lblDomain, "lblDomain");
            this.lblDomain.Name = "lblDomain";
            //
            //txtDomain
            //
            resources.ApplyResources(this.txtDomain, "txtDomain");
            this.txtDomain.Name = "txtDomain";
            //
            //cbShowChars
            //
            resources.ApplyResources(this.cbShowChars, "cbShowChars");
            this.cbShowChars.Name = "cbShowChars";
            this.cbShowChars.UseVisualStyleBackColor = true;
            //
            //lblUserMsg
            //
            resources.ApplyResources(this.lblUserMsg, "lblUserMsg");
            this.lblUserMsg.Name = "lblUserMsg";
            //
            //frmUserCredentials
            //
            this.AcceptButton = this.OK_Button;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.Cancel_Button;
            this.Controls.Add(this.lblUserMsg);
            this.Controls.Add(this.cbShowChars);
            this.Controls.Add(this.txtDomain);
            this.Controls.Add(this.lblDomain);
            this.Controls.Add(this.txtPassword);
            this.Controls.Add(this.lblPassword);
            this.Controls.Add(this.txtUserName);
            this.Controls.Add(this.lblUserName);
            this.Controls.Add(this.TableLayoutPanel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.HelpButton = true;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmUserCredentials";
            this.ShowInTaskbar = false;
            this.TableLayoutPanel1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
            this.OK_Button.Click += this.OK_Button_Click;
            this.Cancel_Button.Click += this.Cancel_Button_Click;
            this.cbShowChars.CheckedChanged += this.cbShowChars_CheckedChanged;
            this.FormClosing += this.frmUserCredentials_FormClosing;

        }
        /// <summary>
        /// Internal, so other code in the assembly can reach these controls.
        /// </summary>
        internal System.Windows.Forms.TableLayoutPanel TableLayoutPanel1;
        internal System.Windows.Forms.Button OK_Button;
        internal System.Windows.Forms.Button Cancel_Button;
        internal System.Windows.Forms.Label lblUserName;
        internal System.Windows.Forms.TextBox txtUserName;
        internal System.Windows.Forms.Label lblPassword;
        internal System.Windows.Forms.TextBox txtPassword;
        internal System.Windows.Forms.Label lblDomain;
        internal System.Windows.Forms.TextBox txtDomain;
        internal System.Windows.Forms.CheckBox cbShowChars;
        internal System.Windows.Forms.Label lblUserMsg;
    }
}
