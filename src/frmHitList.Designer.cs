#pragma warning disable 1591

namespace DRALAVIA
{
	partial class frmHitList : System.Windows.Forms.Form
	{

		//Form overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool Disposing)
		{
			if (Disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(Disposing);
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		public System.Windows.Forms.ToolTip ToolTip1;
		public System.Windows.Forms.Button cmdAccept;
		public System.Windows.Forms.Panel picToolbar;
		internal System.Windows.Forms.ListView lvHitList;
		internal System.Windows.Forms.HelpProvider HelpProvider1;
		internal System.Windows.Forms.TableLayoutPanel TableLayoutPanel1;
		public System.Windows.Forms.Button cmdReject;
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmHitList));
			this.ToolTip1 = new System.Windows.Forms.ToolTip(this.components);
			this.picToolbar = new System.Windows.Forms.Panel();
			this.TableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
			this.cmdReject = new System.Windows.Forms.Button();
			this.cmdReject.Click += new System.EventHandler(this.cmdReject_Click);
			this.cmdAccept = new System.Windows.Forms.Button();
			this.cmdAccept.Click += new System.EventHandler(this.cmdAccept_Click);
			this.lvHitList = new System.Windows.Forms.ListView();
			this.HelpProvider1 = new System.Windows.Forms.HelpProvider();
			this.picToolbar.SuspendLayout();
			this.TableLayoutPanel1.SuspendLayout();
			this.SuspendLayout();
			//
			//picToolbar
			//
			resources.ApplyResources(this.picToolbar, "picToolbar");
			this.picToolbar.BackColor = System.Drawing.SystemColors.Menu;
			this.picToolbar.Controls.Add(this.TableLayoutPanel1);
			this.picToolbar.Cursor = System.Windows.Forms.Cursors.Default;
			this.picToolbar.ForeColor = System.Drawing.SystemColors.WindowText;
			this.HelpProvider1.SetHelpKeyword(this.picToolbar, resources.GetString("picToolbar.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this.picToolbar, (System.Windows.Forms.HelpNavigator)resources.GetObject("picToolbar.HelpNavigator"));
			this.HelpProvider1.SetHelpString(this.picToolbar, resources.GetString("picToolbar.HelpString"));
			this.picToolbar.Name = "picToolbar";
			this.HelpProvider1.SetShowHelp(this.picToolbar, (bool)resources.GetObject("picToolbar.ShowHelp"));
			this.picToolbar.TabStop = true;
			this.ToolTip1.SetToolTip(this.picToolbar, resources.GetString("picToolbar.ToolTip"));
			//
			//TableLayoutPanel1
			//
			resources.ApplyResources(this.TableLayoutPanel1, "TableLayoutPanel1");
			this.TableLayoutPanel1.Controls.Add(this.cmdReject, 1, 0);
			this.TableLayoutPanel1.Controls.Add(this.cmdAccept, 0, 0);
			this.HelpProvider1.SetHelpKeyword(this.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this.TableLayoutPanel1, (System.Windows.Forms.HelpNavigator)resources.GetObject("TableLayoutPanel1.HelpNavigator"));
			this.HelpProvider1.SetHelpString(this.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.HelpString"));
			this.TableLayoutPanel1.Name = "TableLayoutPanel1";
			this.HelpProvider1.SetShowHelp(this.TableLayoutPanel1, (bool)resources.GetObject("TableLayoutPanel1.ShowHelp"));
			this.ToolTip1.SetToolTip(this.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.ToolTip"));
			//
			//cmdReject
			//
			resources.ApplyResources(this.cmdReject, "cmdReject");
			this.cmdReject.BackColor = System.Drawing.SystemColors.Control;
			this.cmdReject.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdReject.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.cmdReject.ForeColor = System.Drawing.SystemColors.ControlText;
			this.HelpProvider1.SetHelpKeyword(this.cmdReject, resources.GetString("cmdReject.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this.cmdReject, (System.Windows.Forms.HelpNavigator)resources.GetObject("cmdReject.HelpNavigator"));
			this.HelpProvider1.SetHelpString(this.cmdReject, resources.GetString("cmdReject.HelpString"));
			this.cmdReject.Name = "cmdReject";
			this.HelpProvider1.SetShowHelp(this.cmdReject, (bool)resources.GetObject("cmdReject.ShowHelp"));
			this.ToolTip1.SetToolTip(this.cmdReject, resources.GetString("cmdReject.ToolTip"));
			this.cmdReject.UseVisualStyleBackColor = false;
			//
			//cmdAccept
			//
			resources.ApplyResources(this.cmdAccept, "cmdAccept");
			this.cmdAccept.BackColor = System.Drawing.SystemColors.Control;
			this.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText;
			this.HelpProvider1.SetHelpKeyword(this.cmdAccept, resources.GetString("cmdAccept.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this.cmdAccept, (System.Windows.Forms.HelpNavigator)resources.GetObject("cmdAccept.HelpNavigator"));
			this.HelpProvider1.SetHelpString(this.cmdAccept, resources.GetString("cmdAccept.HelpString"));
			this.cmdAccept.Name = "cmdAccept";
			this.HelpProvider1.SetShowHelp(this.cmdAccept, (bool)resources.GetObject("cmdAccept.ShowHelp"));
			this.ToolTip1.SetToolTip(this.cmdAccept, resources.GetString("cmdAccept.ToolTip"));
			this.cmdAccept.UseVisualStyleBackColor = false;
			//
			//lvHitList
			//
			resources.ApplyResources(this.lvHitList, "lvHitList");
			this.lvHitList.BackColor = System.Drawing.Color.Black;
			this.lvHitList.ForeColor = System.Drawing.Color.White;
			this.HelpProvider1.SetHelpKeyword(this.lvHitList, resources.GetString("lvHitList.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this.lvHitList, (System.Windows.Forms.HelpNavigator)resources.GetObject("lvHitList.HelpNavigator"));
			this.HelpProvider1.SetHelpString(this.lvHitList, resources.GetString("lvHitList.HelpString"));
			this.lvHitList.Name = "lvHitList";
			this.HelpProvider1.SetShowHelp(this.lvHitList, (bool)resources.GetObject("lvHitList.ShowHelp"));
			this.ToolTip1.SetToolTip(this.lvHitList, resources.GetString("lvHitList.ToolTip"));
			this.lvHitList.UseCompatibleStateImageBehavior = false;
			this.lvHitList.View = System.Windows.Forms.View.List;
			//
			//HelpProvider1
			//
			resources.ApplyResources(this.HelpProvider1, "HelpProvider1");
			//
			//frmHitList
			//
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ControlBox = false;
			this.Controls.Add(this.lvHitList);
			this.Controls.Add(this.picToolbar);
			this.Cursor = System.Windows.Forms.Cursors.Default;
			this.HelpProvider1.SetHelpKeyword(this, resources.GetString("$this.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this, (System.Windows.Forms.HelpNavigator)resources.GetObject("$this.HelpNavigator"));
			this.HelpProvider1.SetHelpString(this, resources.GetString("$this.HelpString"));
			this.Name = "frmHitList";
			this.HelpProvider1.SetShowHelp(this, (bool)resources.GetObject("$this.ShowHelp"));
			this.ToolTip1.SetToolTip(this, resources.GetString("$this.ToolTip"));
			this.Load += new System.EventHandler(this.frmHitList_Load);
			this.Shown += new System.EventHandler(this.frmHitList_Shown);
			this.picToolbar.ResumeLayout(false);
			this.TableLayoutPanel1.ResumeLayout(false);
			this.ResumeLayout(false);
		}
	}
}
#pragma warning restore 1591
