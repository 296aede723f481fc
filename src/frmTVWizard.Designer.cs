using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace DRALAVIA
{
    public partial class frmTVWizard : System.Windows.Forms.Form
    {

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing)
                {
                    if (components is object)
                    {
                        components.Dispose();
                    }
                    if (Coord is object)
                    {
                        Coord.PropertyChanged -= PropertyChanged_EventHandler;
                    }
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmTVWizard));
            this.Button3 = new System.Windows.Forms.Button();
            this.Label1 = new System.Windows.Forms.Label();
            this.Button1 = new System.Windows.Forms.Button();
            this.StatusStrip1 = new System.Windows.Forms.StatusStrip();
            this.tsStatusLbl = new System.Windows.Forms.ToolStripStatusLabel();
            this.tsStatusLbl2 = new System.Windows.Forms.ToolStripStatusLabel();
            this.sbProgress = new System.Windows.Forms.ToolStripProgressBar();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.lblWarning = new System.Windows.Forms.Label();
            this.dgvTVFiles = new System.Windows.Forms.DataGridView();
            this.lblDownloadMessage = new System.Windows.Forms.Label();
            this.cmdDownload = new System.Windows.Forms.Button();
            this.lblZipInstructions = new System.Windows.Forms.Label();
            this.txtLocation = new System.Windows.Forms.TextBox();
            this.lblLocation = new System.Windows.Forms.Label();
            this.lblZipSearch = new System.Windows.Forms.Label();
            this.lblZipCode = new System.Windows.Forms.Label();
            this.txtZipCode = new System.Windows.Forms.TextBox();
            this.lblLongitude = new System.Windows.Forms.Label();
            this.lblLatitude = new System.Windows.Forms.Label();
            this.txtLong = new System.Windows.Forms.TextBox();
            this.txtLat = new System.Windows.Forms.TextBox();
            this.LinkLabel1 = new System.Windows.Forms.LinkLabel();
            this.Panel2 = new System.Windows.Forms.Panel();
            this.llSetUserPrefs = new System.Windows.Forms.LinkLabel();
            this.cboLatNS = new System.Windows.Forms.ComboBox();
            this.cboLongEW = new System.Windows.Forms.ComboBox();
            this.Panel3 = new System.Windows.Forms.Panel();
            this.lvResults = new System.Windows.Forms.ListView();
            this.CH = new System.Windows.Forms.ColumnHeader();
            this.Type = new System.Windows.Forms.ColumnHeader();
            this.Dist = new System.Windows.Forms.ColumnHeader();
            this.ERP = new System.Windows.Forms.ColumnHeader();
            this.Status = new System.Windows.Forms.ColumnHeader();
            this.Call_Sign = new System.Windows.Forms.ColumnHeader();
            this.City = new System.Windows.Forms.ColumnHeader();
            this.State = new System.Windows.Forms.ColumnHeader();
            this.Status_Date = new System.Windows.Forms.ColumnHeader();
            this.HasContour = new System.Windows.Forms.ColumnHeader();
            this.ContourCoversLocation = new System.Windows.Forms.ColumnHeader();
            this.HAAT = new System.Windows.Forms.ColumnHeader();
            this.FAC_Type = new System.Windows.Forms.ColumnHeader();
            this.FAC_Status = new System.Windows.Forms.ColumnHeader();
            this.Facility_ID = new System.Windows.Forms.ColumnHeader();
            this.HelpProvider1 = new System.Windows.Forms.HelpProvider();
            this.Panel4 = new System.Windows.Forms.Panel();
            this.cmdViewSweepData = new System.Windows.Forms.Button();
            this.cmdRefreshPreviousImport = new System.Windows.Forms.Button();
            this.TableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.Back_Button = new System.Windows.Forms.Button();
            this.Cancel_Button = new System.Windows.Forms.Button();
            this.OK_Button = new System.Windows.Forms.Button();
            this.StatusStrip1.SuspendLayout();
            this.Panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.dgvTVFiles).BeginInit();
            this.Panel2.SuspendLayout();
            this.Panel3.SuspendLayout();
            this.Panel4.SuspendLayout();
            TableLayoutPanel1.SuspendLayout();
            this.SuspendLayout();
            // Button3
            resources.ApplyResources(this.Button3, "Button3");
            this.Button3.Name = "Button3";
            this.HelpProvider1.SetShowHelp(this.Button3, (bool)resources.GetObject("Button3.ShowHelp"));
            // 
            // Label1
            // 
            resources.ApplyResources(this.Label1, "Label1");
            this.Label1.Name = "Label1";
            this.HelpProvider1.SetShowHelp(this.Label1, (bool)resources.GetObject("Label1.ShowHelp"));
            // 
            // Button1
            // 
            resources.ApplyResources(this.Button1, "Button1");
            this.Button1.Name = "Button1";
            this.HelpProvider1.SetShowHelp(this.Button1, (bool)resources.GetObject("Button1.ShowHelp"));
            this.Button1.UseVisualStyleBackColor = true;
            // 
            // StatusStrip1
            // 
            resources.ApplyResources(this.StatusStrip1, "StatusStrip1");
            this.StatusStrip1.ImageScalingSize = new System.Drawing.Size(24, 24);
            this.StatusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.tsStatusLbl, this.tsStatusLbl2, this.sbProgress });
            this.StatusStrip1.Name = "StatusStrip1";
            this.HelpProvider1.SetShowHelp(this.StatusStrip1, (bool)resources.GetObject("StatusStrip1.ShowHelp"));
            this.StatusStrip1.SizingGrip = false;
            // 
            // tsStatusLbl
            // 
            this.tsStatusLbl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tsStatusLbl.Name = "tsStatusLbl";
            resources.ApplyResources(this.tsStatusLbl, "tsStatusLbl");
            // 
            // tsStatusLbl2
            // 
            this.tsStatusLbl2.Name = "tsStatusLbl2";
            resources.ApplyResources(this.tsStatusLbl2, "tsStatusLbl2");
            // 
            // sbProgress
            // 
            this.sbProgress.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.sbProgress.Name = "sbProgress";
            resources.ApplyResources(this.sbProgress, "sbProgress");
            // 
            // Panel1
            // 
            this.Panel1.Controls.Add(this.lblWarning);
            this.Panel1.Controls.Add(this.dgvTVFiles);
            this.Panel1.Controls.Add(this.cmdDownload);
            this.Panel1.Controls.Add(this.lblDownloadMessage);
            resources.ApplyResources(this.Panel1, "Panel1");
            this.Panel1.Name = "Panel1";
            this.HelpProvider1.SetShowHelp(this.Panel1, (bool)resources.GetObject("Panel1.ShowHelp"));
            // 
            // lblWarning
            // 
            resources.ApplyResources(this.lblWarning, "lblWarning");
            this.lblWarning.ForeColor = System.Drawing.Color.Red;
            this.lblWarning.Name = "lblWarning";
            this.HelpProvider1.SetShowHelp(this.lblWarning, (bool)resources.GetObject("lblWarning.ShowHelp"));
            // 
            // dgvTVFiles
            // 
            this.dgvTVFiles.AllowUserToAddRows = false;
            this.dgvTVFiles.AllowUserToDeleteRows = false;
            this.dgvTVFiles.AllowUserToOrderColumns = true;
            this.dgvTVFiles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvTVFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvTVFiles.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically;
            resources.ApplyResources(this.dgvTVFiles, "dgvTVFiles");
            this.dgvTVFiles.MultiSelect = false;
            this.dgvTVFiles.Name = "dgvTVFiles";
            this.dgvTVFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.HelpProvider1.SetShowHelp(this.dgvTVFiles, (bool)resources.GetObject("dgvTVFiles.ShowHelp"));
            this.dgvTVFiles.SelectionChanged += new System.EventHandler(this.dgvTVFiles_SelectionChanged);
            // 
            // lblDownloadMessage
            // 
            resources.ApplyResources(this.lblDownloadMessage, "lblDownloadMessage");
            this.lblDownloadMessage.Name = "lblDownloadMessage";
            this.HelpProvider1.SetShowHelp(this.lblDownloadMessage, (bool)resources.GetObject("lblDownloadMessage.ShowHelp"));
            // 
            // cmdDownload
            // 
            resources.ApplyResources(this.cmdDownload, "cmdDownload");
            this.cmdDownload.Name = "cmdDownload";
            this.HelpProvider1.SetShowHelp(this.cmdDownload, (bool)resources.GetObject("cmdDownload.ShowHelp"));
            this.cmdDownload.Click += new System.EventHandler(this.cmdDownload_Click);
            // 
            // lblZipInstructions
            // 
            resources.ApplyResources(this.lblZipInstructions, "lblZipInstructions");
            this.lblZipInstructions.Name = "lblZipInstructions";
            this.HelpProvider1.SetShowHelp(this.lblZipInstructions, (bool)resources.GetObject("lblZipInstructions.ShowHelp"));
            // 
            // txtLocation
            // 
            resources.ApplyResources(this.txtLocation, "txtLocation");
            this.txtLocation.Name = "txtLocation";
            this.HelpProvider1.SetShowHelp(this.txtLocation, (bool)resources.GetObject("txtLocation.ShowHelp"));
            // 
            // lblLocation
            // 
            resources.ApplyResources(this.lblLocation, "lblLocation");
            this.lblLocation.Name = "lblLocation";
            this.HelpProvider1.SetShowHelp(this.lblLocation, (bool)resources.GetObject("lblLocation.ShowHelp"));
            // 
            // lblZipSearch
            // 
            resources.ApplyResources(this.lblZipSearch, "lblZipSearch");
            this.lblZipSearch.ForeColor = System.Drawing.Color.Red;
            this.lblZipSearch.Name = "lblZipSearch";
            this.HelpProvider1.SetShowHelp(this.lblZipSearch, (bool)resources.GetObject("lblZipSearch.ShowHelp"));
            // 
            // lblZipCode
            // 
            resources.ApplyResources(this.lblZipCode, "lblZipCode");
            this.lblZipCode.Name = "lblZipCode";
            this.HelpProvider1.SetShowHelp(this.lblZipCode, (bool)resources.GetObject("lblZipCode.ShowHelp"));
            // 
            // txtZipCode
            // 
            this.txtZipCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource;
            resources.ApplyResources(this.txtZipCode, "txtZipCode");
            this.txtZipCode.Name = "txtZipCode";
            this.HelpProvider1.SetShowHelp(this.txtZipCode, (bool)resources.GetObject("txtZipCode.ShowHelp"));
            this.txtZipCode.TextChanged += new System.EventHandler(this.txtZipCode_TextChanged);
            // 
            // lblLongitude
            // 
            resources.ApplyResources(this.lblLongitude, "lblLongitude");
            this.lblLongitude.Name = "lblLongitude";
            this.HelpProvider1.SetShowHelp(this.lblLongitude, (bool)resources.GetObject("lblLongitude.ShowHelp"));
            // 
            // lblLatitude
            // 
            resources.ApplyResources(this.lblLatitude, "lblLatitude");
            this.lblLatitude.Name = "lblLatitude";
            this.HelpProvider1.SetShowHelp(this.lblLatitude, (bool)resources.GetObject("lblLatitude.ShowHelp"));
            // 
            // txtLong
            // 
            resources.ApplyResources(this.txtLong, "txtLong");
            this.txtLong.Name = "txtLong";
            this.HelpProvider1.SetShowHelp(this.txtLong, (bool)resources.GetObject("txtLong.ShowHelp"));
            this.txtLong.TextChanged += new System.EventHandler(this.txtLatLong_TextChanged);
            this.txtLong.GotFocus += new System.EventHandler(this.NumericTextBox_GotFocus);
            this.txtLong.KeyDown += new System.Windows.Forms.KeyEventHandler(this.NumericTextBox_KeyDown);
            this.txtLong.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // txtLat
            // 
            resources.ApplyResources(this.txtLat, "txtLat");
            this.txtLat.Name = "txtLat";
            this.HelpProvider1.SetShowHelp(this.txtLat, (bool)resources.GetObject("txtLat.ShowHelp"));
            this.txtLat.TextChanged += new System.EventHandler(this.txtLatLong_TextChanged);
            this.txtLat.GotFocus += new System.EventHandler(this.NumericTextBox_GotFocus);
            this.txtLat.KeyDown += new System.Windows.Forms.KeyEventHandler(this.NumericTextBox_KeyDown);
            this.txtLat.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // LinkLabel1
            // 
            resources.ApplyResources(this.LinkLabel1, "LinkLabel1");
            this.LinkLabel1.Name = "LinkLabel1";
            this.HelpProvider1.SetShowHelp(this.LinkLabel1, (bool)resources.GetObject("LinkLabel1.ShowHelp"));
            this.LinkLabel1.TabStop = true;
            this.LinkLabel1.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.LinkLabel1_LinkClicked);
            // 
            // Panel2
            // 
            this.Panel2.Controls.Add(this.llSetUserPrefs);
            this.Panel2.Controls.Add(this.cboLongEW);
            this.Panel2.Controls.Add(this.cboLatNS);
            this.Panel2.Controls.Add(this.LinkLabel1);
            this.Panel2.Controls.Add(this.lblZipInstructions);
            this.Panel2.Controls.Add(this.lblLocation);
            this.Panel2.Controls.Add(this.txtLocation);
            this.Panel2.Controls.Add(this.lblZipSearch);
            this.Panel2.Controls.Add(this.lblZipCode);
            this.Panel2.Controls.Add(this.txtZipCode);
            this.Panel2.Controls.Add(this.lblLongitude);
            this.Panel2.Controls.Add(this.lblLatitude);
            this.Panel2.Controls.Add(this.txtLong);
            this.Panel2.Controls.Add(this.txtLat);
            resources.ApplyResources(this.Panel2, "Panel2");
            this.Panel2.Name = "Panel2";
            this.HelpProvider1.SetShowHelp(this.Panel2, (bool)resources.GetObject("Panel2.ShowHelp"));
            // 
            // llSetUserPrefs
            // 
            resources.ApplyResources(this.llSetUserPrefs, "llSetUserPrefs");
            this.llSetUserPrefs.Name = "llSetUserPrefs";
            this.HelpProvider1.SetShowHelp(this.llSetUserPrefs, (bool)resources.GetObject("llSetUserPrefs.ShowHelp"));
            this.llSetUserPrefs.TabStop = true;
            this.llSetUserPrefs.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.llSetUserPrefs_LinkClicked);
            // 
            // cboLatNS
            // 
            this.cboLatNS.FormattingEnabled = true;
            this.cboLatNS.Items.AddRange(new object[] { resources.GetString("cboLatNS.Items"), resources.GetString("cboLatNS.Items1") });
            resources.ApplyResources(this.cboLatNS, "cboLatNS");
            this.cboLatNS.Name = "cboLatNS";
            this.HelpProvider1.SetShowHelp(this.cboLatNS, (bool)resources.GetObject("cboLatNS.ShowHelp"));
            this.cboLatNS.SelectedValueChanged += new System.EventHandler(this.cboLatNS_LongEW_SelectedValueChanged);
            // 
            // cboLongEW
            // 
            this.cboLongEW.FormattingEnabled = true;
            this.cboLongEW.Items.AddRange(new object[] { resources.GetString("cboLongEW.Items"), resources.GetString("cboLongEW.Items1") });
            resources.ApplyResources(this.cboLongEW, "cboLongEW");
            this.cboLongEW.Name = "cboLongEW";
            this.HelpProvider1.SetShowHelp(this.cboLongEW, (bool)resources.GetObject("cboLongEW.ShowHelp"));
            this.cboLongEW.SelectedValueChanged += new System.EventHandler(this.cboLatNS_LongEW_SelectedValueChanged);
            // 
            // Panel3
            // 
            this.Panel3.Controls.Add(this.lvResults);
            resources.ApplyResources(this.Panel3, "Panel3");
            this.Panel3.Name = "Panel3";
            this.HelpProvider1.SetShowHelp(this.Panel3, (bool)resources.GetObject("Panel3.ShowHelp"));
            // 
            // lvResults
            // 
            this.lvResults.AllowColumnReorder = true;
            this.lvResults.CheckBoxes = true;
            this.lvResults.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { this.CH, this.Type, this.Dist, this.ERP, this.Status, this.Call_Sign, this.City, this.State, this.Status_Date, this.HasContour, this.ContourCoversLocation, this.HAAT, this.FAC_Type, this.FAC_Status, this.Facility_ID });
            this.lvResults.HideSelection = false;
            resources.ApplyResources(this.lvResults, "lvResults");
            this.lvResults.Name = "lvResults";
            this.HelpProvider1.SetShowHelp(this.lvResults, (bool)resources.GetObject("lvResults.ShowHelp"));
            this.lvResults.ShowItemToolTips = true;
            this.lvResults.UseCompatibleStateImageBehavior = false;
            this.lvResults.View = System.Windows.Forms.View.Details;
            this.lvResults.ColumnClick += new System.Windows.Forms.ColumnClickEventHandler(this.lvPresets_ColumnClick);
            this.lvResults.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(this.lvResults_ItemCheck);
            // 
            // CH
            // 
            resources.ApplyResources(this.CH, "CH");
            // 
            // Type
            // 
            resources.ApplyResources(this.Type, "Type");
            // 
            // Dist
            // 
            resources.ApplyResources(this.Dist, "Dist");
            // 
            // ERP
            // 
            resources.ApplyResources(this.ERP, "ERP");
            // 
            // Status
            // 
            resources.ApplyResources(this.Status, "Status");
            // 
            // Call_Sign
            // 
            resources.ApplyResources(this.Call_Sign, "Call_Sign");
            // 
            // City
            // 
            resources.ApplyResources(this.City, "City");
            // 
            // State
            // 
            resources.ApplyResources(this.State, "State");
            // 
            // Status_Date
            // 
            resources.ApplyResources(this.Status_Date, "Status_Date");
            // 
            // HasContour
            // 
            resources.ApplyResources(this.HasContour, "HasContour");
            // 
            // ContourCoversLocation
            // 
            resources.ApplyResources(this.ContourCoversLocation, "ContourCoversLocation");
            // 
            // HAAT
            // 
            resources.ApplyResources(this.HAAT, "HAAT");
            // 
            // FAC_Type
            // 
            resources.ApplyResources(this.FAC_Type, "FAC_Type");
            // 
            // FAC_Status
            // 
            resources.ApplyResources(this.FAC_Status, "FAC_Status");
            // 
            // Facility_ID
            // 
            resources.ApplyResources(this.Facility_ID, "Facility_ID");
            // 
            // HelpProvider1
            // 
            resources.ApplyResources(this.HelpProvider1, "HelpProvider1");
            // 
            // Panel4
            // 
            this.Panel4.Controls.Add(this.cmdViewSweepData);
            this.Panel4.Controls.Add(this.cmdRefreshPreviousImport);
            this.Panel4.Controls.Add(TableLayoutPanel1);
            resources.ApplyResources(this.Panel4, "Panel4");
            this.Panel4.Name = "Panel4";
            this.HelpProvider1.SetShowHelp(this.Panel4, (bool)resources.GetObject("Panel4.ShowHelp"));
            // 
            // cmdViewSweepData
            // 
            resources.ApplyResources(this.cmdViewSweepData, "cmdViewSweepData");
            this.cmdViewSweepData.Name = "cmdViewSweepData";
            this.HelpProvider1.SetShowHelp(this.cmdViewSweepData, (bool)resources.GetObject("cmdViewSweepData.ShowHelp"));
            this.cmdViewSweepData.UseVisualStyleBackColor = true;
            this.cmdViewSweepData.Click += new System.EventHandler(this.cmdViewSweepData_Click);
            // 
            // cmdRefreshPreviousImport
            // 
            resources.ApplyResources(this.cmdRefreshPreviousImport, "cmdRefreshPreviousImport");
            this.cmdRefreshPreviousImport.Name = "cmdRefreshPreviousImport";
            this.HelpProvider1.SetShowHelp(this.cmdRefreshPreviousImport, (bool)resources.GetObject("cmdRefreshPreviousImport.ShowHelp"));
            this.cmdRefreshPreviousImport.UseVisualStyleBackColor = true;
            this.cmdRefreshPreviousImport.Click += new System.EventHandler(this.cmdRefreshPreviousImport_Click);
            // 
            // TableLayoutPanel1
            // 
            resources.ApplyResources(TableLayoutPanel1, "TableLayoutPanel1");
            TableLayoutPanel1.Controls.Add(this.Back_Button, 0, 0);
            TableLayoutPanel1.Controls.Add(this.Cancel_Button, 2, 0);
            TableLayoutPanel1.Controls.Add(this.OK_Button, 1, 0);
            TableLayoutPanel1.Name = "TableLayoutPanel1";
            this.HelpProvider1.SetShowHelp(TableLayoutPanel1, (bool)resources.GetObject("TableLayoutPanel1.ShowHelp"));
            // 
            // Back_Button
            // 
            resources.ApplyResources(this.Back_Button, "Back_Button");
            this.Back_Button.Name = "Back_Button";
            this.HelpProvider1.SetShowHelp(this.Back_Button, (bool)resources.GetObject("Back_Button.ShowHelp"));
            this.Back_Button.Click += new System.EventHandler(this.Back_Button_Click);
            // 
            // Cancel_Button
            // 
            resources.ApplyResources(this.Cancel_Button, "Cancel_Button");
            this.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Cancel_Button.Name = "Cancel_Button";
            this.HelpProvider1.SetShowHelp(this.Cancel_Button, (bool)resources.GetObject("Cancel_Button.ShowHelp"));
            this.Cancel_Button.Click += new System.EventHandler(this.Cancel_Button_Click);
            // 
            // OK_Button
            // 
            resources.ApplyResources(this.OK_Button, "OK_Button");
            this.OK_Button.Name = "OK_Button";
            this.HelpProvider1.SetShowHelp(this.OK_Button, (bool)resources.GetObject("OK_Button.ShowHelp"));
            this.OK_Button.Click += new System.EventHandler(this.OK_Button_Click);
            // 
            // frmTVWizard
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ControlBox = false;
            this.Controls.Add(this.Panel2);
            this.Controls.Add(this.Panel4);
            this.Controls.Add(this.StatusStrip1);
            this.Controls.Add(this.Panel3);
            this.Controls.Add(this.Panel1);
            this.DoubleBuffered = true;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.HelpButton = true;
            this.HelpProvider1.SetHelpKeyword(this, resources.GetString("$this.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this, (System.Windows.Forms.HelpNavigator)resources.GetObject("$this.HelpNavigator"));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmTVWizard";
            this.HelpProvider1.SetShowHelp(this, (bool)resources.GetObject("$this.ShowHelp"));
            this.Load += new System.EventHandler(this.frmTVWizard_Load);
            this.StatusStrip1.ResumeLayout(false);
            this.StatusStrip1.PerformLayout();
            this.Panel1.ResumeLayout(false);
            this.Panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.dgvTVFiles).EndInit();
            this.Panel2.ResumeLayout(false);
            this.Panel2.PerformLayout();
            this.Panel3.ResumeLayout(false);
            this.Panel4.ResumeLayout(false);
            TableLayoutPanel1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        internal System.Windows.Forms.Button Button3;
        internal System.Windows.Forms.Button Button1;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.StatusStrip StatusStrip1;
        internal System.Windows.Forms.ToolStripStatusLabel tsStatusLbl;
        internal System.Windows.Forms.ToolStripStatusLabel tsStatusLbl2;
        internal System.Windows.Forms.Label lblDownloadMessage;
        internal System.Windows.Forms.Button cmdDownload;
        internal System.Windows.Forms.Panel Panel1;
        internal System.Windows.Forms.TextBox txtLat;
        internal System.Windows.Forms.TextBox txtLong;
        internal System.Windows.Forms.Label lblLatitude;
        internal System.Windows.Forms.Label lblLongitude;
        internal System.Windows.Forms.TextBox txtZipCode;
        internal System.Windows.Forms.Label lblZipCode;
        internal System.Windows.Forms.Label lblZipSearch;
        internal System.Windows.Forms.TextBox txtLocation;
        internal System.Windows.Forms.Label lblLocation;
        internal System.Windows.Forms.Label lblZipInstructions;
        internal System.Windows.Forms.LinkLabel LinkLabel1;
        internal System.Windows.Forms.Panel Panel2;
        internal System.Windows.Forms.Panel Panel3;
        internal System.Windows.Forms.Label lblWarning;
        internal System.Windows.Forms.HelpProvider HelpProvider1;
        internal System.Windows.Forms.Panel Panel4;
        internal System.Windows.Forms.TableLayoutPanel TableLayoutPanel1;
        internal System.Windows.Forms.Button Back_Button;
        internal System.Windows.Forms.Button Cancel_Button;
        internal System.Windows.Forms.Button OK_Button;
        internal System.Windows.Forms.DataGridView dgvTVFiles;
        internal System.Windows.Forms.ComboBox cboLatNS;
        internal System.Windows.Forms.ComboBox cboLongEW;
        internal System.Windows.Forms.LinkLabel llSetUserPrefs;
        internal System.Windows.Forms.ListView lvResults;
        internal System.Windows.Forms.ColumnHeader CH;
        internal System.Windows.Forms.ColumnHeader Type;
        internal System.Windows.Forms.ColumnHeader Dist;
        internal System.Windows.Forms.ColumnHeader ERP;
        internal System.Windows.Forms.ColumnHeader Status;
        internal System.Windows.Forms.ColumnHeader Call_Sign;
        internal System.Windows.Forms.ColumnHeader City;
        internal System.Windows.Forms.ColumnHeader State;
        internal System.Windows.Forms.ColumnHeader Status_Date;
        internal System.Windows.Forms.Button cmdRefreshPreviousImport;
        internal System.Windows.Forms.ColumnHeader HAAT;
        internal System.Windows.Forms.ColumnHeader Facility_ID;
        internal System.Windows.Forms.ColumnHeader HasContour;
        internal System.Windows.Forms.ColumnHeader ContourCoversLocation;
        internal System.Windows.Forms.ColumnHeader FAC_Type;
        internal System.Windows.Forms.ColumnHeader FAC_Status;
        internal System.Windows.Forms.Button cmdViewSweepData;
        internal System.Windows.Forms.ToolStripProgressBar sbProgress;
    }
}
