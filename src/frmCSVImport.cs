/*
 * Shows a fixed dialog where the user picks a preset model and a delimiter, then chooses a file to
 * import. On load, the delimiter list is filled with localized descriptions from the nested
 * clsDelimiter, and the model list is filled from Program.PresetModels with "Generic" preselected.
 * Import turns the chosen description back into a character and fetches the model's ranges. It
 * then asks for a file and passes the file name, ranges and character to clsCoordination's
 * singleton. Finally it shows the number that call returns and closes the form.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace DRALAVIA
{
	public class frmCSVImport : Form
	{

		//Form overrides dispose to clean up the component list.
		[global::System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
		{
			// The finally block runs base disposal even when disposing the component container
			// throws.
			try {
				if (disposing && components != null) {
					components.Dispose();
				}
			}
			finally {
				base.Dispose(disposing);
			}
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		#region Windows Form Designer generated code

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmCSVImport));
			this.lblDescription = new System.Windows.Forms.Label();
			this.HelpProvider1 = new System.Windows.Forms.HelpProvider();
			this.cboModel = new System.Windows.Forms.ComboBox();
			this.lblModel = new System.Windows.Forms.Label();
			this.cmdCancel = new System.Windows.Forms.Button();
			this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
			this.cmdImport = new System.Windows.Forms.Button();
			this.cmdImport.Click += new System.EventHandler(this.cmdImport_Click);
			this.lblDelimiter = new System.Windows.Forms.Label();
			this.cboDelimiter = new System.Windows.Forms.ComboBox();
			this.SuspendLayout();
			//
			//lblDescription
			//
			resources.ApplyResources(this.lblDescription, "lblDescription");
			this.lblDescription.Name = "lblDescription";
			this.HelpProvider1.SetShowHelp(this.lblDescription, Convert.ToBoolean(resources.GetObject("lblDescription.ShowHelp")));
			//
			//cboModel
			//
			this.cboModel.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
			this.cboModel.AutoCompleteSource = AutoCompleteSource.ListItems;
			resources.ApplyResources(this.cboModel, "cboModel");
			this.cboModel.FormattingEnabled = true;
			this.HelpProvider1.SetHelpKeyword(this.cboModel, resources.GetString("cboModel.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this.cboModel, (HelpNavigator)resources.GetObject("cboModel.HelpNavigator"));
			this.cboModel.Name = "cboModel";
			this.HelpProvider1.SetShowHelp(this.cboModel, Convert.ToBoolean(resources.GetObject("cboModel.ShowHelp")));
			this.cboModel.Sorted = true;
			//
			//lblModel
			//
			resources.ApplyResources(this.lblModel, "lblModel");
			this.lblModel.FlatStyle = FlatStyle.System;
			this.lblModel.Name = "lblModel";
			this.HelpProvider1.SetShowHelp(this.lblModel, Convert.ToBoolean(resources.GetObject("lblModel.ShowHelp")));
			//
			//cmdCancel
			//
			this.cmdCancel.DialogResult = DialogResult.Cancel;
			this.HelpProvider1.SetHelpKeyword(this.cmdCancel, resources.GetString("cmdCancel.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this.cmdCancel, (HelpNavigator)resources.GetObject("cmdCancel.HelpNavigator"));
			resources.ApplyResources(this.cmdCancel, "cmdCancel");
			this.cmdCancel.Name = "cmdCancel";
			this.HelpProvider1.SetShowHelp(this.cmdCancel, Convert.ToBoolean(resources.GetObject("cmdCancel.ShowHelp")));
			this.cmdCancel.UseVisualStyleBackColor = true;
			//
			//cmdImport
			//
			this.HelpProvider1.SetHelpKeyword(this.cmdImport, resources.GetString("cmdImport.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this.cmdImport, (HelpNavigator)resources.GetObject("cmdImport.HelpNavigator"));
			resources.ApplyResources(this.cmdImport, "cmdImport");
			this.cmdImport.Name = "cmdImport";
			this.HelpProvider1.SetShowHelp(this.cmdImport, Convert.ToBoolean(resources.GetObject("cmdImport.ShowHelp")));
			this.cmdImport.UseVisualStyleBackColor = true;
			//
			//lblDelimiter
			//
			resources.ApplyResources(this.lblDelimiter, "lblDelimiter");
			this.lblDelimiter.Name = "lblDelimiter";
			this.HelpProvider1.SetShowHelp(this.lblDelimiter, Convert.ToBoolean(resources.GetObject("lblDelimiter.ShowHelp")));
			//
			//cboDelimiter
			//
			this.cboDelimiter.FormattingEnabled = true;
			this.HelpProvider1.SetHelpKeyword(this.cboDelimiter, resources.GetString("cboDelimiter.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this.cboDelimiter, (HelpNavigator)resources.GetObject("cboDelimiter.HelpNavigator"));
			this.cboDelimiter.Items.AddRange(new object[] {
	resources.GetString("cboDelimiter.Items"),
	resources.GetString("cboDelimiter.Items1"),
	resources.GetString("cboDelimiter.Items2"),
	resources.GetString("cboDelimiter.Items3")
});
			resources.ApplyResources(this.cboDelimiter, "cboDelimiter");
			this.cboDelimiter.Name = "cboDelimiter";
			this.HelpProvider1.SetShowHelp(this.cboDelimiter, Convert.ToBoolean(resources.GetObject("cboDelimiter.ShowHelp")));
			//
			//frmCSVImport
			//
			this.AcceptButton = this.cmdImport;
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = AutoScaleMode.Font;
			this.CancelButton = this.cmdCancel;
			this.Controls.Add(this.cboDelimiter);
			this.Controls.Add(this.lblDelimiter);
			this.Controls.Add(this.cmdImport);
			this.Controls.Add(this.cmdCancel);
			this.Controls.Add(this.lblModel);
			this.Controls.Add(this.cboModel);
			this.Controls.Add(this.lblDescription);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.HelpProvider1.SetHelpKeyword(this, resources.GetString("$this.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator(this, (HelpNavigator)resources.GetObject("$this.HelpNavigator"));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmCSVImport";
			this.HelpProvider1.SetShowHelp(this, Convert.ToBoolean(resources.GetObject("$this.ShowHelp")));
			this.ResumeLayout(false);
			this.PerformLayout();
			this.Load += this.frmCSVImport_Load;
		}

		#endregion
		#region Default Instance

		private static frmCSVImport _DefaultInstance;

		/// <summary>
		/// A new form is created when none exists yet or the previous one has been disposed, so a
		/// closed instance is never handed back.
		/// </summary>
		public static frmCSVImport DefaultInstance {
			get {
				if (_DefaultInstance == null || _DefaultInstance.IsDisposed) {
					_DefaultInstance = new frmCSVImport();
				}
				return _DefaultInstance;
			}
		}
		#endregion
		internal Label lblDescription;
		internal HelpProvider HelpProvider1;
		internal Label lblModel;
		internal ComboBox cboModel;
		internal Button cmdCancel;
		internal Button cmdImport;
		internal Label lblDelimiter;
		internal ComboBox cboDelimiter;
		internal frmCSVImport()
		{
			InitializeComponent();
		}

		private void frmCSVImport_Load(System.Object sender, EventArgs e)
		{
			HelpProvider1.HelpNamespace = Program.strHelpFileName;

			lblDescription.Text = string.Format(Properties.Resources.frmcsvimportLblDescription, Environment.NewLine);

			cboDelimiter.BeginUpdate();
			// The designer's resource items are cleared so that every entry's text comes from
			// clsDelimiter.Description, which DelimitChar later compares against.
			cboDelimiter.Items.Clear();
			// Items.Add returns the index of the new entry, so comma becomes the default
			// selection.
			cboDelimiter.SelectedIndex = cboDelimiter.Items.Add(clsDelimiter.Description(clsDelimiter.Character.Comma));
			cboDelimiter.Items.Add(clsDelimiter.Description(clsDelimiter.Character.Period));
			cboDelimiter.Items.Add(clsDelimiter.Description(clsDelimiter.Character.Pipe));
			cboDelimiter.Items.Add(clsDelimiter.Description(clsDelimiter.Character.TAB));
			cboDelimiter.Sorted = false;
			cboDelimiter.EndUpdate();

			Fill_cboModel();
		}

		private void Fill_cboModel()
		{
			cboModel.BeginUpdate();
			cboModel.Items.Clear();
			cboModel.Items.AddRange(Program.PresetModels.ListOfModels.ToArray());
			// If "Generic" is not in the list, IndexOf gives -1 and no model is selected.
			cboModel.SelectedIndex = cboModel.Items.IndexOf("Generic");
			cboModel.EndUpdate();
		}

		private void cmdCancel_Click(System.Object sender, EventArgs e)
		{
			Close();
		}

		private void cmdImport_Click(System.Object sender, EventArgs e)
		{
			string Source = Convert.ToString(cboModel.SelectedItem);

			// The description shown in the box is mapped back to its character, and text matching
			// no description yields '\0'.
			int i = Read_CSV_Text_File(Program.PresetModels.ListofRanges(Source), clsDelimiter.DelimitChar(cboDelimiter.SelectedItem.ToString()));
			MessageBox.Show(string.Format(Properties.Resources.frmcsvimportCmdImportMsgboxValue, i), Properties.Resources.frmcsvimportCmdImportMsgboxTitle, MessageBoxButtons.OK, MessageBoxIcon.Information);

			Close();
		}

		private static int Read_CSV_Text_File(List<clsSystem> ListofRanges, char DelimitChar)
		{
			using (OpenFileDialog dlg = new OpenFileDialog())
            {
                var result = 0;
                string filename = "";
				dlg.Multiselect = false;
				dlg.Title = Properties.Resources.baspersistanceOpenDialog;
				dlg.Filter = "Comma Separated Value File (*.csv)|*.csv|All files (*.*)|*.*";
				dlg.DefaultExt = ".csv";
				dlg.AddExtension = true;
				dlg.FileName = filename;
				// After the cast, OK is 1 and Cancel is 2. Cancel returns 0 without reading
				// anything, and any other result passes the empty initial file name on.
				result = (int)dlg.ShowDialog();
				if (result == 1) {
					filename = dlg.FileName;
				} else if (result == 2) {
					return 0;
				}

				return clsCoordination.GetSingleton().Read_Text_File(filename, ListofRanges, DelimitChar);
			}
		}

		private class clsDelimiter
		{

			public enum Character
			{
				Comma,
				Period,
				Pipe,
				TAB
			}
			/// <summary>
			/// Maps each enum value to its localized resource text, and a value outside the four
			/// cases gives an empty string.
			/// </summary>
			public static string Description(Character Delimiter)
			{
				switch (Delimiter) {
					case Character.Comma:
						return Properties.Resources.frmcsvimportConstComma;
					case Character.Period:
						return Properties.Resources.frmcsvimportConstPeriod;
					case Character.Pipe:
						return Properties.Resources.frmcsvimportConstPipe;
					case Character.TAB:
						return Properties.Resources.frmcsvimportConstTAB;
                }
				return string.Empty;
			}

			/// <summary>
			/// Reverses Description by comparing against each resource text in enum order, so if
			/// two texts were equal the earlier character would win.
			/// </summary>
			public static char DelimitChar(string Description)
			{
				if (Description == clsDelimiter.Description(Character.Comma)) {
					return ',';
				} else if (Description == clsDelimiter.Description(Character.Period)) {
					return '.';
				} else if (Description == clsDelimiter.Description(Character.Pipe)) {
					return '|';
				} else if (Description == clsDelimiter.Description(Character.TAB)) {
					return Convert.ToChar("\t");
                }
				return '\0';
			}
        }
	}
}
