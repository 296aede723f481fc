using System;
namespace DRALAVIA
{
	public partial class frmActiveSpectrumZones : System.Windows.Forms.Form
	{
		// Form overrides dispose to clean up the component list.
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
		// Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		// NOTE: The following procedure is required by the Windows Form Designer
		// It can be modified using the Windows Form Designer.  
		// Do not modify it using the code editor.
		internal System.Windows.Forms.Button cmdOK;
		internal System.Windows.Forms.HelpProvider HelpProvider1;
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmActiveSpectrumZones));
			this.cmdOK = new System.Windows.Forms.Button();
			this.HelpProvider1 = new System.Windows.Forms.HelpProvider();
			this.dgvZones = new System.Windows.Forms.DataGridView();
			this.cmdDelete = new System.Windows.Forms.Button();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.cbDeny = new System.Windows.Forms.CheckBox();
			this.txtEnd = new System.Windows.Forms.TextBox();
			this.txtStart = new System.Windows.Forms.TextBox();
			this.txtName = new System.Windows.Forms.TextBox();
			this.cmdAdd = new System.Windows.Forms.Button();
			this.lblStop = new System.Windows.Forms.Label();
			this.lblStart = new System.Windows.Forms.Label();
			this.lblName = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(this.dgvZones)).BeginInit();
			this.GroupBox1.SuspendLayout();
			this.SuspendLayout();
			//
			//cmdOK
			//
			resources.ApplyResources(this.cmdOK, "cmdOK");
			this.cmdOK.Name = "cmdOK";
			this.HelpProvider1.SetShowHelp(this.cmdOK, (bool)resources.GetObject("cmdOK.ShowHelp"));
			this.cmdOK.UseVisualStyleBackColor = true;
			this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
			//
			//dgvZones
			//
			resources.ApplyResources(this.dgvZones, "dgvZones");
			this.dgvZones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dgvZones.MultiSelect = false;
			this.dgvZones.Name = "dgvZones";
			this.HelpProvider1.SetShowHelp(this.dgvZones, (bool)resources.GetObject("dgvZones.ShowHelp"));
			this.dgvZones.DataError += new System.Windows.Forms.DataGridViewDataErrorEventHandler(this.dgvZones_DataError);
			this.dgvZones.SelectionChanged += new System.EventHandler(this.dgvZones_SelectionChanged);
			//
			//cmdDelete
			//
			resources.ApplyResources(this.cmdDelete, "cmdDelete");
			this.cmdDelete.Name = "cmdDelete";
			this.HelpProvider1.SetShowHelp(this.cmdDelete, (bool)resources.GetObject("cmdDelete.ShowHelp"));
			this.cmdDelete.UseVisualStyleBackColor = true;
			this.cmdDelete.Click += new System.EventHandler(this.cmdDelete_Click);
			//
			//GroupBox1
			//
			resources.ApplyResources(this.GroupBox1, "GroupBox1");
			this.GroupBox1.Controls.Add(this.cbDeny);
			this.GroupBox1.Controls.Add(this.lblStop);
			this.GroupBox1.Controls.Add(this.lblStart);
			this.GroupBox1.Controls.Add(this.lblName);
			this.GroupBox1.Controls.Add(this.txtEnd);
			this.GroupBox1.Controls.Add(this.txtStart);
			this.GroupBox1.Controls.Add(this.txtName);
			this.GroupBox1.Controls.Add(this.cmdAdd);
			this.GroupBox1.Name = "GroupBox1";
			this.HelpProvider1.SetShowHelp(this.GroupBox1, (bool)resources.GetObject("GroupBox1.ShowHelp"));
			this.GroupBox1.TabStop = false;
			//
			//cbDeny
			//
			resources.ApplyResources(this.cbDeny, "cbDeny");
			this.cbDeny.Name = "cbDeny";
			this.HelpProvider1.SetShowHelp(this.cbDeny, (bool)resources.GetObject("cbDeny.ShowHelp"));
			this.cbDeny.UseVisualStyleBackColor = true;
			//
			//txtEnd
			//
			resources.ApplyResources(this.txtEnd, "txtEnd");
			this.txtEnd.Name = "txtEnd";
			this.HelpProvider1.SetShowHelp(this.txtEnd, (bool)resources.GetObject("txtEnd.ShowHelp"));
			this.txtEnd.TextChanged += new System.EventHandler(this.textBox_TextChanged);
			this.txtEnd.KeyDown += new System.Windows.Forms.KeyEventHandler(this.NumericTextBox_KeyDown);
			this.txtEnd.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
			//
			//txtStart
			//
			resources.ApplyResources(this.txtStart, "txtStart");
			this.txtStart.Name = "txtStart";
			this.HelpProvider1.SetShowHelp(this.txtStart, (bool)resources.GetObject("txtStart.ShowHelp"));
			this.txtStart.TextChanged += new System.EventHandler(this.textBox_TextChanged);
			this.txtStart.KeyDown += new System.Windows.Forms.KeyEventHandler(this.NumericTextBox_KeyDown);
			this.txtStart.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
			//
			//txtName
			//
			resources.ApplyResources(this.txtName, "txtName");
			this.txtName.Name = "txtName";
			this.HelpProvider1.SetShowHelp(this.txtName, (bool)resources.GetObject("txtName.ShowHelp"));
			this.txtName.TextChanged += new System.EventHandler(this.textBox_TextChanged);
			//
			//cmdAdd
			//
			resources.ApplyResources(this.cmdAdd, "cmdAdd");
			this.cmdAdd.Name = "cmdAdd";
			this.HelpProvider1.SetShowHelp(this.cmdAdd, (bool)resources.GetObject("cmdAdd.ShowHelp"));
			this.cmdAdd.UseVisualStyleBackColor = true;
			this.cmdAdd.Click += new System.EventHandler(this.cmdAdd_Click);
			//
			//lblStop
			//
			resources.ApplyResources(this.lblStop, "lblStop");
			this.lblStop.Name = "lblStop";
			this.HelpProvider1.SetShowHelp(this.lblStop, (bool)resources.GetObject("lblStop.ShowHelp"));
			//
			//lblStart
			//
			resources.ApplyResources(this.lblStart, "lblStart");
			this.lblStart.Name = "lblStart";
			this.HelpProvider1.SetShowHelp(this.lblStart, (bool)resources.GetObject("lblStart.ShowHelp"));
			//
			//lblName
			//
			resources.ApplyResources(this.lblName, "lblName");
			this.lblName.Name = "lblName";
			this.HelpProvider1.SetShowHelp(this.lblName, (bool)resources.GetObject("lblName.ShowHelp"));
			//
			//frmActiveSpectrumZones
			//
			this.AcceptButton = this.cmdOK;
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ControlBox = false;
			this.Controls.Add(this.GroupBox1);
			this.Controls.Add(this.cmdDelete);
			this.Controls.Add(this.dgvZones);
			this.Controls.Add(this.cmdOK);
			this.DoubleBuffered = true;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Name = "frmActiveSpectrumZones";
			this.HelpProvider1.SetShowHelp(this, (bool)resources.GetObject("$this.ShowHelp"));
			this.Load += new System.EventHandler(this.frmActiveZones_Load);
			((System.ComponentModel.ISupportInitialize)(this.dgvZones)).EndInit();
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			this.ResumeLayout(false);
		}
		internal System.Windows.Forms.DataGridView dgvZones;
		internal System.Windows.Forms.Button cmdDelete;
		internal System.Windows.Forms.GroupBox GroupBox1;
		internal System.Windows.Forms.TextBox txtEnd;
		internal System.Windows.Forms.TextBox txtStart;
		internal System.Windows.Forms.TextBox txtName;
		internal System.Windows.Forms.Button cmdAdd;
		internal System.Windows.Forms.Label lblStop;
		internal System.Windows.Forms.Label lblStart;
		internal System.Windows.Forms.Label lblName;
		private System.Windows.Forms.CheckBox cbDeny;
	}
}
