using System;
using System.Collections.Generic;

namespace DRALAVIA
{
    partial class frmSweepMetaData : System.Windows.Forms.Form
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

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSweepMetaData));
            this.cbIsPrecise = new System.Windows.Forms.CheckBox();
            this.lblDate = new System.Windows.Forms.Label();
            this.dtpDate = new System.Windows.Forms.DateTimePicker();
            this.lblLat = new System.Windows.Forms.Label();
            this.txtLat = new System.Windows.Forms.TextBox();
            this.txtLong = new System.Windows.Forms.TextBox();
            this.lblLong = new System.Windows.Forms.Label();
            this.txtNotes = new System.Windows.Forms.TextBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.cboLongEW = new System.Windows.Forms.ComboBox();
            this.cboLatNS = new System.Windows.Forms.ComboBox();
            this.txtLocationName = new System.Windows.Forms.TextBox();
            this.lblName = new System.Windows.Forms.Label();
            this.LinkLabel1 = new System.Windows.Forms.LinkLabel();
            this.llSetUserPrefs = new System.Windows.Forms.LinkLabel();
            this.cbIsOutside = new System.Windows.Forms.CheckBox();
            this.cmdOK = new System.Windows.Forms.Button();
            this.lblDevice = new System.Windows.Forms.Label();
            this.txtDevice = new System.Windows.Forms.TextBox();
            this.lblStart = new System.Windows.Forms.Label();
            this.txtStartFreq = new System.Windows.Forms.TextBox();
            this.txtStopFreq = new System.Windows.Forms.TextBox();
            this.lblStop = new System.Windows.Forms.Label();
            this.txtDataPointCount = new System.Windows.Forms.TextBox();
            this.lblCount = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.cboAntennaType = new System.Windows.Forms.ComboBox();
            this.HelpProvider1 = new System.Windows.Forms.HelpProvider();
            this.dtpTime = new System.Windows.Forms.DateTimePicker();
            this.cmdUpload = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // cbIsPrecise
            // 
            resources.ApplyResources(this.cbIsPrecise, "cbIsPrecise");
            this.cbIsPrecise.Name = "cbIsPrecise";
            this.HelpProvider1.SetShowHelp(this.cbIsPrecise, ((bool)(resources.GetObject("cbIsPrecise.ShowHelp"))));
            this.cbIsPrecise.UseVisualStyleBackColor = true;
            // 
            // lblDate
            // 
            resources.ApplyResources(this.lblDate, "lblDate");
            this.lblDate.Name = "lblDate";
            this.HelpProvider1.SetShowHelp(this.lblDate, ((bool)(resources.GetObject("lblDate.ShowHelp"))));
            // 
            // dtpDate
            // 
            resources.ApplyResources(this.dtpDate, "dtpDate");
            this.dtpDate.Name = "dtpDate";
            this.HelpProvider1.SetShowHelp(this.dtpDate, ((bool)(resources.GetObject("dtpDate.ShowHelp"))));
            // 
            // lblLat
            // 
            resources.ApplyResources(this.lblLat, "lblLat");
            this.lblLat.Name = "lblLat";
            this.HelpProvider1.SetShowHelp(this.lblLat, ((bool)(resources.GetObject("lblLat.ShowHelp"))));
            // 
            // txtLat
            // 
            resources.ApplyResources(this.txtLat, "txtLat");
            this.txtLat.Name = "txtLat";
            this.HelpProvider1.SetShowHelp(this.txtLat, ((bool)(resources.GetObject("txtLat.ShowHelp"))));
            this.txtLat.TextChanged += new System.EventHandler(this.txtLatLong_TextChanged);
            this.txtLat.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtLat.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // txtLong
            // 
            resources.ApplyResources(this.txtLong, "txtLong");
            this.txtLong.Name = "txtLong";
            this.HelpProvider1.SetShowHelp(this.txtLong, ((bool)(resources.GetObject("txtLong.ShowHelp"))));
            this.txtLong.TextChanged += new System.EventHandler(this.txtLatLong_TextChanged);
            this.txtLong.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtLong.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // lblLong
            // 
            resources.ApplyResources(this.lblLong, "lblLong");
            this.lblLong.Name = "lblLong";
            this.HelpProvider1.SetShowHelp(this.lblLong, ((bool)(resources.GetObject("lblLong.ShowHelp"))));
            // 
            // txtNotes
            // 
            this.txtNotes.AcceptsReturn = true;
            resources.ApplyResources(this.txtNotes, "txtNotes");
            this.txtNotes.Name = "txtNotes";
            this.HelpProvider1.SetShowHelp(this.txtNotes, ((bool)(resources.GetObject("txtNotes.ShowHelp"))));
            // 
            // Label5
            // 
            resources.ApplyResources(this.Label5, "Label5");
            this.Label5.Name = "Label5";
            this.HelpProvider1.SetShowHelp(this.Label5, ((bool)(resources.GetObject("Label5.ShowHelp"))));
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.LinkLabel1);
            this.GroupBox1.Controls.Add(this.llSetUserPrefs);
            this.GroupBox1.Controls.Add(this.cboLongEW);
            this.GroupBox1.Controls.Add(this.cboLatNS);
            this.GroupBox1.Controls.Add(this.txtLocationName);
            this.GroupBox1.Controls.Add(this.lblName);
            this.GroupBox1.Controls.Add(this.txtLat);
            this.GroupBox1.Controls.Add(this.lblLat);
            this.GroupBox1.Controls.Add(this.txtLong);
            this.GroupBox1.Controls.Add(this.lblLong);
            this.GroupBox1.Controls.Add(this.cbIsOutside);
            this.GroupBox1.Controls.Add(this.cbIsPrecise);
            resources.ApplyResources(this.GroupBox1, "GroupBox1");
            this.GroupBox1.Name = "GroupBox1";
            this.HelpProvider1.SetShowHelp(this.GroupBox1, ((bool)(resources.GetObject("GroupBox1.ShowHelp"))));
            this.GroupBox1.TabStop = false;
            // 
            // cboLongEW
            // 
            this.cboLongEW.FormattingEnabled = true;
            this.cboLongEW.Items.AddRange(new object[] {
            resources.GetString("cboLongEW.Items"),
            resources.GetString("cboLongEW.Items1")});
            resources.ApplyResources(this.cboLongEW, "cboLongEW");
            this.cboLongEW.Name = "cboLongEW";
            this.HelpProvider1.SetShowHelp(this.cboLongEW, ((bool)(resources.GetObject("cboLongEW.ShowHelp"))));
            this.cboLongEW.SelectedValueChanged += new System.EventHandler(this.cboLatNS_LongEW_SelectedValueChanged);
            // 
            // cboLatNS
            // 
            this.cboLatNS.FormattingEnabled = true;
            this.cboLatNS.Items.AddRange(new object[] {
            resources.GetString("cboLatNS.Items"),
            resources.GetString("cboLatNS.Items1")});
            resources.ApplyResources(this.cboLatNS, "cboLatNS");
            this.cboLatNS.Name = "cboLatNS";
            this.HelpProvider1.SetShowHelp(this.cboLatNS, ((bool)(resources.GetObject("cboLatNS.ShowHelp"))));
            this.cboLatNS.SelectedValueChanged += new System.EventHandler(this.cboLatNS_LongEW_SelectedValueChanged);
            // 
            // txtLocationName
            // 
            resources.ApplyResources(this.txtLocationName, "txtLocationName");
            this.txtLocationName.Name = "txtLocationName";
            this.HelpProvider1.SetShowHelp(this.txtLocationName, ((bool)(resources.GetObject("txtLocationName.ShowHelp"))));
            this.txtLocationName.TextChanged += new System.EventHandler(this.txtLocationName_TextChanged);
            this.txtLocationName.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.TxtLocationName_KeyPress);
            // 
            // lblName
            // 
            resources.ApplyResources(this.lblName, "lblName");
            this.lblName.Name = "lblName";
            this.HelpProvider1.SetShowHelp(this.lblName, ((bool)(resources.GetObject("lblName.ShowHelp"))));
            // 
            // LinkLabel1
            // 
            resources.ApplyResources(this.LinkLabel1, "LinkLabel1");
            this.LinkLabel1.Name = "LinkLabel1";
            this.HelpProvider1.SetShowHelp(this.LinkLabel1, ((bool)(resources.GetObject("LinkLabel1.ShowHelp"))));
            this.LinkLabel1.TabStop = true;
            this.LinkLabel1.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.LinkLabel1_LinkClicked);
            // 
            // llSetUserPrefs
            // 
            resources.ApplyResources(this.llSetUserPrefs, "llSetUserPrefs");
            this.llSetUserPrefs.Name = "llSetUserPrefs";
            this.HelpProvider1.SetShowHelp(this.llSetUserPrefs, ((bool)(resources.GetObject("llSetUserPrefs.ShowHelp"))));
            this.llSetUserPrefs.TabStop = true;
            this.llSetUserPrefs.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.llSetUserPrefs_LinkClicked);
            // 
            // cbIsOutside
            // 
            resources.ApplyResources(this.cbIsOutside, "cbIsOutside");
            this.cbIsOutside.Name = "cbIsOutside";
            this.HelpProvider1.SetShowHelp(this.cbIsOutside, ((bool)(resources.GetObject("cbIsOutside.ShowHelp"))));
            this.cbIsOutside.UseVisualStyleBackColor = true;
            // 
            // cmdOK
            // 
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.HelpProvider1.SetShowHelp(this.cmdOK, ((bool)(resources.GetObject("cmdOK.ShowHelp"))));
            this.cmdOK.UseVisualStyleBackColor = true;
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // lblDevice
            // 
            resources.ApplyResources(this.lblDevice, "lblDevice");
            this.lblDevice.Name = "lblDevice";
            this.HelpProvider1.SetShowHelp(this.lblDevice, ((bool)(resources.GetObject("lblDevice.ShowHelp"))));
            // 
            // txtDevice
            // 
            resources.ApplyResources(this.txtDevice, "txtDevice");
            this.txtDevice.Name = "txtDevice";
            this.HelpProvider1.SetShowHelp(this.txtDevice, ((bool)(resources.GetObject("txtDevice.ShowHelp"))));
            // 
            // lblStart
            // 
            resources.ApplyResources(this.lblStart, "lblStart");
            this.lblStart.Name = "lblStart";
            this.HelpProvider1.SetShowHelp(this.lblStart, ((bool)(resources.GetObject("lblStart.ShowHelp"))));
            // 
            // txtStartFreq
            // 
            resources.ApplyResources(this.txtStartFreq, "txtStartFreq");
            this.txtStartFreq.Name = "txtStartFreq";
            this.HelpProvider1.SetShowHelp(this.txtStartFreq, ((bool)(resources.GetObject("txtStartFreq.ShowHelp"))));
            // 
            // txtStopFreq
            // 
            resources.ApplyResources(this.txtStopFreq, "txtStopFreq");
            this.txtStopFreq.Name = "txtStopFreq";
            this.HelpProvider1.SetShowHelp(this.txtStopFreq, ((bool)(resources.GetObject("txtStopFreq.ShowHelp"))));
            // 
            // lblStop
            // 
            resources.ApplyResources(this.lblStop, "lblStop");
            this.lblStop.Name = "lblStop";
            this.HelpProvider1.SetShowHelp(this.lblStop, ((bool)(resources.GetObject("lblStop.ShowHelp"))));
            // 
            // txtDataPointCount
            // 
            resources.ApplyResources(this.txtDataPointCount, "txtDataPointCount");
            this.txtDataPointCount.Name = "txtDataPointCount";
            this.HelpProvider1.SetShowHelp(this.txtDataPointCount, ((bool)(resources.GetObject("txtDataPointCount.ShowHelp"))));
            // 
            // lblCount
            // 
            resources.ApplyResources(this.lblCount, "lblCount");
            this.lblCount.Name = "lblCount";
            this.HelpProvider1.SetShowHelp(this.lblCount, ((bool)(resources.GetObject("lblCount.ShowHelp"))));
            // 
            // Label1
            // 
            resources.ApplyResources(this.Label1, "Label1");
            this.Label1.Name = "Label1";
            this.HelpProvider1.SetShowHelp(this.Label1, ((bool)(resources.GetObject("Label1.ShowHelp"))));
            // 
            // cboAntennaType
            // 
            this.cboAntennaType.FormattingEnabled = true;
            resources.ApplyResources(this.cboAntennaType, "cboAntennaType");
            this.cboAntennaType.Name = "cboAntennaType";
            this.HelpProvider1.SetShowHelp(this.cboAntennaType, ((bool)(resources.GetObject("cboAntennaType.ShowHelp"))));
            // 
            // dtpTime
            // 
            this.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Time;
            resources.ApplyResources(this.dtpTime, "dtpTime");
            this.dtpTime.Name = "dtpTime";
            this.HelpProvider1.SetShowHelp(this.dtpTime, ((bool)(resources.GetObject("dtpTime.ShowHelp"))));
            this.dtpTime.ShowUpDown = true;
            // 
            // cmdUpload
            // 
            resources.ApplyResources(this.cmdUpload, "cmdUpload");
            this.cmdUpload.Name = "cmdUpload";
            this.HelpProvider1.SetShowHelp(this.cmdUpload, ((bool)(resources.GetObject("cmdUpload.ShowHelp"))));
            this.cmdUpload.UseVisualStyleBackColor = true;
            this.cmdUpload.Click += new System.EventHandler(this.cmdUpload_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.Name = "cmdCancel";
            this.HelpProvider1.SetShowHelp(this.cmdCancel, ((bool)(resources.GetObject("cmdCancel.ShowHelp"))));
            this.cmdCancel.UseVisualStyleBackColor = true;
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // frmSweepMetaData
            // 
            this.AcceptButton = this.cmdOK;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdCancel;
            this.ControlBox = false;
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdUpload);
            this.Controls.Add(this.cboAntennaType);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.txtDataPointCount);
            this.Controls.Add(this.lblCount);
            this.Controls.Add(this.txtStopFreq);
            this.Controls.Add(this.lblStop);
            this.Controls.Add(this.txtStartFreq);
            this.Controls.Add(this.lblStart);
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.txtDevice);
            this.Controls.Add(this.lblDevice);
            this.Controls.Add(this.Label5);
            this.Controls.Add(this.txtNotes);
            this.Controls.Add(this.dtpTime);
            this.Controls.Add(this.dtpDate);
            this.Controls.Add(this.lblDate);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.HelpProvider1.SetHelpKeyword(this, resources.GetString("$this.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this, ((System.Windows.Forms.HelpNavigator)(resources.GetObject("$this.HelpNavigator"))));
            this.Name = "frmSweepMetaData";
            this.HelpProvider1.SetShowHelp(this, ((bool)(resources.GetObject("$this.ShowHelp"))));
            this.Load += new System.EventHandler(this.frmSweepMetaData_Load);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        internal System.Windows.Forms.CheckBox cbIsPrecise;
        internal System.Windows.Forms.Label lblDate;
        internal System.Windows.Forms.DateTimePicker dtpDate;
        internal System.Windows.Forms.Label lblLat;
        internal System.Windows.Forms.TextBox txtLat;
        internal System.Windows.Forms.TextBox txtLong;
        internal System.Windows.Forms.Label lblLong;
        internal System.Windows.Forms.TextBox txtNotes;
        internal System.Windows.Forms.Label Label5;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.CheckBox cbIsOutside;
        internal System.Windows.Forms.Button cmdOK;
        internal System.Windows.Forms.Label lblDevice;
        internal System.Windows.Forms.TextBox txtDevice;
        internal System.Windows.Forms.Label lblStart;
        internal System.Windows.Forms.TextBox txtStartFreq;
        internal System.Windows.Forms.TextBox txtStopFreq;
        internal System.Windows.Forms.Label lblStop;
        internal System.Windows.Forms.TextBox txtDataPointCount;
        internal System.Windows.Forms.Label lblCount;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.ComboBox cboAntennaType;
        internal System.Windows.Forms.HelpProvider HelpProvider1;
        internal System.Windows.Forms.DateTimePicker dtpTime;
        internal System.Windows.Forms.TextBox txtLocationName;
        internal System.Windows.Forms.Label lblName;
        internal System.Windows.Forms.ComboBox cboLongEW;
        internal System.Windows.Forms.ComboBox cboLatNS;
        internal System.Windows.Forms.LinkLabel llSetUserPrefs;
        internal System.Windows.Forms.LinkLabel LinkLabel1;
        internal System.Windows.Forms.Button cmdUpload;
        internal System.Windows.Forms.Button cmdCancel;

        private const int LOCATIONNAME_MAXCHAR = 50;
    }
}
