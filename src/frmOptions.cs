/*
 * Runs the options dialog that edits the intermodulation test parameters held by the shared
 * clsCoordination object, the analog and digital broadcast types, and the graph colours, toggles
 * and VHF/UHF display ranges kept in Properties.Settings. On load the form fills the two broadcast
 * combo boxes, then copies the current values into the controls while the blnLoading flag is set,
 * and finally turns OK and Apply off. After that, any edit calls OptionsDirty to turn them back
 * on. OK and Apply first check the four graph-range boxes, then copy every control back into Coord
 * and Settings; Cancel closes without copying anything. The reset buttons refill the controls from
 * Settings, and the set-as-user-default buttons persist the controls first and then have Coord
 * write its parameters to Settings.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Globalization;
using System.ComponentModel;

namespace DRALAVIA
{
    /// <summary>
    /// The form is usually reached through DefaultInstance. Its controls are only a working copy:
    /// nothing reaches Coord or Settings until Persist_Changes runs. The exceptions are
    /// cbDisplayGraphs, whose binding writes GraphEnable directly, and the two reset buttons, which
    /// write Settings or Coord immediately.
    /// </summary>
    internal class frmOptions : System.Windows.Forms.Form
    {
        private IContainer components;

        public Button cmdApply;
        public Button cmdCancel;
        public Button cmdOk;
        public Button cmdResetToDefaults;
        internal HelpProvider HelpProvider1;
        /// <summary>
        /// The two set-as-user-default buttons, one on the broadcast tab and one on the IMD tab,
        /// share the same Click handler. The two reset-to-user-default buttons use separate
        /// handlers, because each one refills only its own tab.
        /// </summary>
        public Button cmdSetAsUserDefault2;
        public Button cmdResetToUserDefault2;
        public Button cmdSetAsUserDefault;
        public Button cmdResetToUserDefault;
        /// <summary>
        /// Every read and write of the IMD parameters and broadcast types goes through this shared
        /// coordination object. Values written here by Persist_Changes or
        /// cmdResetToUserDefault2_Click are seen by the rest of the program at once.
        /// </summary>
        private clsCoordination Coord = clsCoordination.GetSingleton();

        public frmOptions()
        {
            // This call is required by the Windows form designer.
            InitializeComponent();
        }

        //Form overrides dispose to clean up the component list.
        protected override void Dispose(bool disposing)
        {
            // disposing is true only when Dispose() is called explicitly, so owned components are
            // released only on that path and not during finalisation.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
                if (Coord != null)
                {
                    // Only drops this form's reference to the coordination object; the object
                    // itself is not disposed.
                    Coord = null;
                }
            }
            base.Dispose(disposing);
        }

        //'NOTE: The following procedure is required by the Windows Form Designer
        //'It can be modified using the Windows Form Designer.
        //'Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmOptions));
            this.cmdApply = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.cmdOk = new System.Windows.Forms.Button();
            this.cmdResetToDefaults = new System.Windows.Forms.Button();
            this.HelpProvider1 = new System.Windows.Forms.HelpProvider();
            this.tpGraphOptions = new System.Windows.Forms.TabPage();
            this.cbModelFreqRange = new System.Windows.Forms.CheckBox();
            this.lblModelFreqRanges = new System.Windows.Forms.Label();
            this.cbSweepData = new System.Windows.Forms.CheckBox();
            this.lblSweepData = new System.Windows.Forms.Label();
            this.cmdSweepDataColor = new System.Windows.Forms.Button();
            this.lblBackground = new System.Windows.Forms.Label();
            this.cmdBackGroundColor = new System.Windows.Forms.Button();
            this.cbIMD3tx3Lines = new System.Windows.Forms.CheckBox();
            this.lblIMD3tx3rdColor = new System.Windows.Forms.Label();
            this.cmdIMD3tx3Color = new System.Windows.Forms.Button();
            this.cbDTVColor = new System.Windows.Forms.CheckBox();
            this.cbNTSCColor = new System.Windows.Forms.CheckBox();
            this.cbCandidateFreqs = new System.Windows.Forms.CheckBox();
            this.cbIMD3Lines = new System.Windows.Forms.CheckBox();
            this.lblIMD5thColor = new System.Windows.Forms.Label();
            this.cmdIMD5Color = new System.Windows.Forms.Button();
            this.cbIMD5Lines = new System.Windows.Forms.CheckBox();
            this.gbVHFGraph = new System.Windows.Forms.GroupBox();
            this.txtVHFEnd = new System.Windows.Forms.TextBox();
            this.txtVHFStart = new System.Windows.Forms.TextBox();
            this.lblVHFEnd = new System.Windows.Forms.Label();
            this.lblVHFStart = new System.Windows.Forms.Label();
            this.cbDisplayGraphs = new System.Windows.Forms.CheckBox();
            this.lblCandidate = new System.Windows.Forms.Label();
            this.cmdCandidateColor = new System.Windows.Forms.Button();
            this.lblIMD3rdColor = new System.Windows.Forms.Label();
            this.cmdIMD3Color = new System.Windows.Forms.Button();
            this.lblNTSC = new System.Windows.Forms.Label();
            this.cmdNTSCColor = new System.Windows.Forms.Button();
            this.lblDTV = new System.Windows.Forms.Label();
            this.cmdDTVColor = new System.Windows.Forms.Button();
            this.lblFreq = new System.Windows.Forms.Label();
            this.cmdFreqColor = new System.Windows.Forms.Button();
            this.lblTVChannel = new System.Windows.Forms.Label();
            this.cmdTVCHLinesColor = new System.Windows.Forms.Button();
            this.cbDisplayTVChLines = new System.Windows.Forms.CheckBox();
            this.lblWarningAreas = new System.Windows.Forms.Label();
            this.cmdActiveAreaColor = new System.Windows.Forms.Button();
            this.cbWarningAreas = new System.Windows.Forms.CheckBox();
            this.gbUHFGraph = new System.Windows.Forms.GroupBox();
            this.txtUHFEnd = new System.Windows.Forms.TextBox();
            this.txtUHFStart = new System.Windows.Forms.TextBox();
            this.lblUHFEnd = new System.Windows.Forms.Label();
            this.lblUHFStart = new System.Windows.Forms.Label();
            this.tpBroadcast = new System.Windows.Forms.TabPage();
            this.cmdSetAsUserDefault2 = new System.Windows.Forms.Button();
            this.cmdResetToUserDefault2 = new System.Windows.Forms.Button();
            this.Label4 = new System.Windows.Forms.Label();
            this.cboDigitalType = new System.Windows.Forms.ComboBox();
            this.lblBroadcastTypeInstructions = new System.Windows.Forms.Label();
            this.lblBroadcastTitle = new System.Windows.Forms.Label();
            this.cboAnalogType = new System.Windows.Forms.ComboBox();
            this.tpIMDOptions = new System.Windows.Forms.TabPage();
            this.cmdSetAsUserDefault = new System.Windows.Forms.Button();
            this.cmdResetToUserDefault = new System.Windows.Forms.Button();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.optTestActiveSpectrumEnable = new System.Windows.Forms.CheckBox();
            this.optIMD3TX3Enable = new System.Windows.Forms.CheckBox();
            this.optIMD7Enable = new System.Windows.Forms.CheckBox();
            this.optIMD5Enable = new System.Windows.Forms.CheckBox();
            this.optIMD3Enable = new System.Windows.Forms.CheckBox();
            this.gbVHF = new System.Windows.Forms.GroupBox();
            this.txtVHFIMD3Tx3 = new System.Windows.Forms.TextBox();
            this.lblVHF3Tx3rd = new System.Windows.Forms.Label();
            this.txtVHFBandwidth = new System.Windows.Forms.TextBox();
            this.lblVHFBandwidth = new System.Windows.Forms.Label();
            this.txtVHFIMD7 = new System.Windows.Forms.TextBox();
            this.lblVHF7th = new System.Windows.Forms.Label();
            this.txtVHFIMD5 = new System.Windows.Forms.TextBox();
            this.lblVHF5th = new System.Windows.Forms.Label();
            this.txtVHFIMD3 = new System.Windows.Forms.TextBox();
            this.lblVHF3rd = new System.Windows.Forms.Label();
            this.gbNTSCSpacing = new System.Windows.Forms.GroupBox();
            this.optTestColor = new System.Windows.Forms.CheckBox();
            this.Label3 = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.lblPicSepHighStart = new System.Windows.Forms.Label();
            this.txtColorSep = new System.Windows.Forms.TextBox();
            this.txtPictureHighSep = new System.Windows.Forms.TextBox();
            this.txtPictureLowSep = new System.Windows.Forms.TextBox();
            this.lblPicSepLowStart = new System.Windows.Forms.Label();
            this.gb3rdBypassWindow = new System.Windows.Forms.GroupBox();
            this.lbl3TxIMDWindowPost = new System.Windows.Forms.Label();
            this.txt3TxIMDWindowBypass = new System.Windows.Forms.TextBox();
            this.cb3TxIMDWindowEnable = new System.Windows.Forms.CheckBox();
            this.lbl3TxIMDWindowPre = new System.Windows.Forms.Label();
            this.lblIMDWindowPost = new System.Windows.Forms.Label();
            this.txtIMDWindowBypass = new System.Windows.Forms.TextBox();
            this.cbIMDWindowEnable = new System.Windows.Forms.CheckBox();
            this.lblIMDWindowPre = new System.Windows.Forms.Label();
            this.gbUHF = new System.Windows.Forms.GroupBox();
            this.txtUHFIMD3Tx3 = new System.Windows.Forms.TextBox();
            this.lblUHF3Tx3rd = new System.Windows.Forms.Label();
            this.txtUHFBandwidth = new System.Windows.Forms.TextBox();
            this.lblUHFBandwidth = new System.Windows.Forms.Label();
            this.txtUHFIMD7 = new System.Windows.Forms.TextBox();
            this.lblUHF7th = new System.Windows.Forms.Label();
            this.txtUHFIMD5 = new System.Windows.Forms.TextBox();
            this.lblUHF5th = new System.Windows.Forms.Label();
            this.txtUHFIMD3 = new System.Windows.Forms.TextBox();
            this.lblUHF3rd = new System.Windows.Forms.Label();
            this.TabControl = new System.Windows.Forms.TabControl();
            this.tpGraphOptions.SuspendLayout();
            this.gbVHFGraph.SuspendLayout();
            this.gbUHFGraph.SuspendLayout();
            this.tpBroadcast.SuspendLayout();
            this.tpIMDOptions.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.gbVHF.SuspendLayout();
            this.gbNTSCSpacing.SuspendLayout();
            this.gb3rdBypassWindow.SuspendLayout();
            this.gbUHF.SuspendLayout();
            this.TabControl.SuspendLayout();
            this.SuspendLayout();
            // 
            // cmdApply
            // 
            resources.ApplyResources(this.cmdApply, "cmdApply");
            this.cmdApply.BackColor = System.Drawing.SystemColors.Control;
            this.cmdApply.Cursor = System.Windows.Forms.Cursors.Default;
            this.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cmdApply.Name = "cmdApply";
            this.HelpProvider1.SetShowHelp(this.cmdApply, (bool)resources.GetObject("cmdApply.ShowHelp"));
            this.cmdApply.UseVisualStyleBackColor = false;
            this.cmdApply.Click += new System.EventHandler(this.cmdApply_Click);
            // 
            // cmdCancel
            // 
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.BackColor = System.Drawing.SystemColors.Control;
            this.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default;
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cmdCancel.Name = "cmdCancel";
            this.HelpProvider1.SetShowHelp(this.cmdCancel, (bool)resources.GetObject("cmdCancel.ShowHelp"));
            this.cmdCancel.UseVisualStyleBackColor = false;
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // cmdOk
            // 
            resources.ApplyResources(this.cmdOk, "cmdOk");
            this.cmdOk.BackColor = System.Drawing.SystemColors.Control;
            this.cmdOk.Cursor = System.Windows.Forms.Cursors.Default;
            this.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cmdOk.Name = "cmdOk";
            this.HelpProvider1.SetShowHelp(this.cmdOk, (bool)resources.GetObject("cmdOk.ShowHelp"));
            this.cmdOk.UseVisualStyleBackColor = false;
            this.cmdOk.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdResetToDefaults
            // 
            resources.ApplyResources(this.cmdResetToDefaults, "cmdResetToDefaults");
            this.cmdResetToDefaults.BackColor = System.Drawing.SystemColors.Control;
            this.cmdResetToDefaults.Cursor = System.Windows.Forms.Cursors.Default;
            this.cmdResetToDefaults.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cmdResetToDefaults.Name = "cmdResetToDefaults";
            this.HelpProvider1.SetShowHelp(this.cmdResetToDefaults, (bool)resources.GetObject("cmdResetToDefaults.ShowHelp"));
            this.cmdResetToDefaults.UseVisualStyleBackColor = false;
            this.cmdResetToDefaults.Click += new System.EventHandler(this.cmdResetToDefaults_Click);
            // 
            // tpGraphOptions
            // 
            this.tpGraphOptions.Controls.Add(this.cbModelFreqRange);
            this.tpGraphOptions.Controls.Add(this.lblModelFreqRanges);
            this.tpGraphOptions.Controls.Add(this.cbSweepData);
            this.tpGraphOptions.Controls.Add(this.lblSweepData);
            this.tpGraphOptions.Controls.Add(this.cmdSweepDataColor);
            this.tpGraphOptions.Controls.Add(this.lblBackground);
            this.tpGraphOptions.Controls.Add(this.cmdBackGroundColor);
            this.tpGraphOptions.Controls.Add(this.cbIMD3tx3Lines);
            this.tpGraphOptions.Controls.Add(this.lblIMD3tx3rdColor);
            this.tpGraphOptions.Controls.Add(this.cmdIMD3tx3Color);
            this.tpGraphOptions.Controls.Add(this.cbDTVColor);
            this.tpGraphOptions.Controls.Add(this.cbNTSCColor);
            this.tpGraphOptions.Controls.Add(this.cbCandidateFreqs);
            this.tpGraphOptions.Controls.Add(this.cbIMD3Lines);
            this.tpGraphOptions.Controls.Add(this.lblIMD5thColor);
            this.tpGraphOptions.Controls.Add(this.cmdIMD5Color);
            this.tpGraphOptions.Controls.Add(this.cbIMD5Lines);
            this.tpGraphOptions.Controls.Add(this.gbVHFGraph);
            this.tpGraphOptions.Controls.Add(this.cbDisplayGraphs);
            this.tpGraphOptions.Controls.Add(this.lblCandidate);
            this.tpGraphOptions.Controls.Add(this.cmdCandidateColor);
            this.tpGraphOptions.Controls.Add(this.lblIMD3rdColor);
            this.tpGraphOptions.Controls.Add(this.cmdIMD3Color);
            this.tpGraphOptions.Controls.Add(this.lblNTSC);
            this.tpGraphOptions.Controls.Add(this.cmdNTSCColor);
            this.tpGraphOptions.Controls.Add(this.lblDTV);
            this.tpGraphOptions.Controls.Add(this.cmdDTVColor);
            this.tpGraphOptions.Controls.Add(this.lblFreq);
            this.tpGraphOptions.Controls.Add(this.cmdFreqColor);
            this.tpGraphOptions.Controls.Add(this.lblTVChannel);
            this.tpGraphOptions.Controls.Add(this.cmdTVCHLinesColor);
            this.tpGraphOptions.Controls.Add(this.cbDisplayTVChLines);
            this.tpGraphOptions.Controls.Add(this.lblWarningAreas);
            this.tpGraphOptions.Controls.Add(this.cmdActiveAreaColor);
            this.tpGraphOptions.Controls.Add(this.cbWarningAreas);
            this.tpGraphOptions.Controls.Add(this.gbUHFGraph);
            this.HelpProvider1.SetHelpKeyword(this.tpGraphOptions, resources.GetString("tpGraphOptions.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this.tpGraphOptions, (System.Windows.Forms.HelpNavigator)resources.GetObject("tpGraphOptions.HelpNavigator"));
            resources.ApplyResources(this.tpGraphOptions, "tpGraphOptions");
            this.tpGraphOptions.Name = "tpGraphOptions";
            this.HelpProvider1.SetShowHelp(this.tpGraphOptions, (bool)resources.GetObject("tpGraphOptions.ShowHelp"));
            this.tpGraphOptions.UseVisualStyleBackColor = true;
            // 
            // cbModelFreqRange
            // 
            resources.ApplyResources(this.cbModelFreqRange, "cbModelFreqRange");
            this.cbModelFreqRange.Name = "cbModelFreqRange";
            this.HelpProvider1.SetShowHelp(this.cbModelFreqRange, (bool)resources.GetObject("cbModelFreqRange.ShowHelp"));
            this.cbModelFreqRange.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // lblModelFreqRanges
            // 
            resources.ApplyResources(this.lblModelFreqRanges, "lblModelFreqRanges");
            this.lblModelFreqRanges.Name = "lblModelFreqRanges";
            this.HelpProvider1.SetShowHelp(this.lblModelFreqRanges, (bool)resources.GetObject("lblModelFreqRanges.ShowHelp"));
            // 
            // cbSweepData
            // 
            resources.ApplyResources(this.cbSweepData, "cbSweepData");
            this.cbSweepData.Name = "cbSweepData";
            this.HelpProvider1.SetShowHelp(this.cbSweepData, (bool)resources.GetObject("cbSweepData.ShowHelp"));
            this.cbSweepData.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // lblSweepData
            // 
            resources.ApplyResources(this.lblSweepData, "lblSweepData");
            this.lblSweepData.Name = "lblSweepData";
            this.HelpProvider1.SetShowHelp(this.lblSweepData, (bool)resources.GetObject("lblSweepData.ShowHelp"));
            // 
            // cmdSweepDataColor
            // 
            this.cmdSweepDataColor.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdSweepDataColor, "cmdSweepDataColor");
            this.cmdSweepDataColor.Name = "cmdSweepDataColor";
            this.HelpProvider1.SetShowHelp(this.cmdSweepDataColor, (bool)resources.GetObject("cmdSweepDataColor.ShowHelp"));
            this.cmdSweepDataColor.UseVisualStyleBackColor = false;
            this.cmdSweepDataColor.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // lblBackground
            // 
            resources.ApplyResources(this.lblBackground, "lblBackground");
            this.lblBackground.Name = "lblBackground";
            this.HelpProvider1.SetShowHelp(this.lblBackground, (bool)resources.GetObject("lblBackground.ShowHelp"));
            // 
            // cmdBackGroundColor
            // 
            this.cmdBackGroundColor.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdBackGroundColor, "cmdBackGroundColor");
            this.cmdBackGroundColor.Name = "cmdBackGroundColor";
            this.HelpProvider1.SetShowHelp(this.cmdBackGroundColor, (bool)resources.GetObject("cmdBackGroundColor.ShowHelp"));
            this.cmdBackGroundColor.UseVisualStyleBackColor = false;
            this.cmdBackGroundColor.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // cbIMD3tx3Lines
            // 
            resources.ApplyResources(this.cbIMD3tx3Lines, "cbIMD3tx3Lines");
            this.cbIMD3tx3Lines.Name = "cbIMD3tx3Lines";
            this.HelpProvider1.SetShowHelp(this.cbIMD3tx3Lines, (bool)resources.GetObject("cbIMD3tx3Lines.ShowHelp"));
            this.cbIMD3tx3Lines.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // lblIMD3tx3rdColor
            // 
            resources.ApplyResources(this.lblIMD3tx3rdColor, "lblIMD3tx3rdColor");
            this.lblIMD3tx3rdColor.Name = "lblIMD3tx3rdColor";
            this.HelpProvider1.SetShowHelp(this.lblIMD3tx3rdColor, (bool)resources.GetObject("lblIMD3tx3rdColor.ShowHelp"));
            // 
            // cmdIMD3tx3Color
            // 
            this.cmdIMD3tx3Color.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdIMD3tx3Color, "cmdIMD3tx3Color");
            this.cmdIMD3tx3Color.Name = "cmdIMD3tx3Color";
            this.HelpProvider1.SetShowHelp(this.cmdIMD3tx3Color, (bool)resources.GetObject("cmdIMD3tx3Color.ShowHelp"));
            this.cmdIMD3tx3Color.UseVisualStyleBackColor = false;
            this.cmdIMD3tx3Color.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // cbDTVColor
            // 
            resources.ApplyResources(this.cbDTVColor, "cbDTVColor");
            this.cbDTVColor.Name = "cbDTVColor";
            this.HelpProvider1.SetShowHelp(this.cbDTVColor, (bool)resources.GetObject("cbDTVColor.ShowHelp"));
            this.cbDTVColor.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // cbNTSCColor
            // 
            resources.ApplyResources(this.cbNTSCColor, "cbNTSCColor");
            this.cbNTSCColor.Name = "cbNTSCColor";
            this.HelpProvider1.SetShowHelp(this.cbNTSCColor, (bool)resources.GetObject("cbNTSCColor.ShowHelp"));
            this.cbNTSCColor.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // cbCandidateFreqs
            // 
            resources.ApplyResources(this.cbCandidateFreqs, "cbCandidateFreqs");
            this.cbCandidateFreqs.Name = "cbCandidateFreqs";
            this.HelpProvider1.SetShowHelp(this.cbCandidateFreqs, (bool)resources.GetObject("cbCandidateFreqs.ShowHelp"));
            this.cbCandidateFreqs.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // cbIMD3Lines
            // 
            resources.ApplyResources(this.cbIMD3Lines, "cbIMD3Lines");
            this.cbIMD3Lines.Name = "cbIMD3Lines";
            this.HelpProvider1.SetShowHelp(this.cbIMD3Lines, (bool)resources.GetObject("cbIMD3Lines.ShowHelp"));
            this.cbIMD3Lines.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // lblIMD5thColor
            // 
            resources.ApplyResources(this.lblIMD5thColor, "lblIMD5thColor");
            this.lblIMD5thColor.Name = "lblIMD5thColor";
            this.HelpProvider1.SetShowHelp(this.lblIMD5thColor, (bool)resources.GetObject("lblIMD5thColor.ShowHelp"));
            // 
            // cmdIMD5Color
            // 
            this.cmdIMD5Color.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdIMD5Color, "cmdIMD5Color");
            this.cmdIMD5Color.Name = "cmdIMD5Color";
            this.HelpProvider1.SetShowHelp(this.cmdIMD5Color, (bool)resources.GetObject("cmdIMD5Color.ShowHelp"));
            this.cmdIMD5Color.UseVisualStyleBackColor = false;
            this.cmdIMD5Color.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // cbIMD5Lines
            // 
            resources.ApplyResources(this.cbIMD5Lines, "cbIMD5Lines");
            this.cbIMD5Lines.Name = "cbIMD5Lines";
            this.HelpProvider1.SetShowHelp(this.cbIMD5Lines, (bool)resources.GetObject("cbIMD5Lines.ShowHelp"));
            this.cbIMD5Lines.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // gbVHFGraph
            // 
            this.gbVHFGraph.Controls.Add(this.txtVHFEnd);
            this.gbVHFGraph.Controls.Add(this.txtVHFStart);
            this.gbVHFGraph.Controls.Add(this.lblVHFEnd);
            this.gbVHFGraph.Controls.Add(this.lblVHFStart);
            resources.ApplyResources(this.gbVHFGraph, "gbVHFGraph");
            this.gbVHFGraph.Name = "gbVHFGraph";
            this.HelpProvider1.SetShowHelp(this.gbVHFGraph, (bool)resources.GetObject("gbVHFGraph.ShowHelp"));
            this.gbVHFGraph.TabStop = false;
            // 
            // txtVHFEnd
            // 
            resources.ApplyResources(this.txtVHFEnd, "txtVHFEnd");
            this.txtVHFEnd.Name = "txtVHFEnd";
            this.HelpProvider1.SetShowHelp(this.txtVHFEnd, (bool)resources.GetObject("txtVHFEnd.ShowHelp"));
            this.txtVHFEnd.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtVHFEnd.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // txtVHFStart
            // 
            resources.ApplyResources(this.txtVHFStart, "txtVHFStart");
            this.txtVHFStart.Name = "txtVHFStart";
            this.HelpProvider1.SetShowHelp(this.txtVHFStart, (bool)resources.GetObject("txtVHFStart.ShowHelp"));
            this.txtVHFStart.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtVHFStart.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblVHFEnd
            // 
            resources.ApplyResources(this.lblVHFEnd, "lblVHFEnd");
            this.lblVHFEnd.Name = "lblVHFEnd";
            this.HelpProvider1.SetShowHelp(this.lblVHFEnd, (bool)resources.GetObject("lblVHFEnd.ShowHelp"));
            // 
            // lblVHFStart
            // 
            resources.ApplyResources(this.lblVHFStart, "lblVHFStart");
            this.lblVHFStart.Name = "lblVHFStart";
            this.HelpProvider1.SetShowHelp(this.lblVHFStart, (bool)resources.GetObject("lblVHFStart.ShowHelp"));
            // 
            // cbDisplayGraphs
            // 
            this.cbDisplayGraphs.Checked = global::DRALAVIA.Properties.Settings.Default.GraphEnable;
            this.cbDisplayGraphs.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbDisplayGraphs.DataBindings.Add(new System.Windows.Forms.Binding("Checked", global::DRALAVIA.Properties.Settings.Default, "GraphEnable", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            resources.ApplyResources(this.cbDisplayGraphs, "cbDisplayGraphs");
            this.cbDisplayGraphs.Name = "cbDisplayGraphs";
            this.HelpProvider1.SetShowHelp(this.cbDisplayGraphs, (bool)resources.GetObject("cbDisplayGraphs.ShowHelp"));
            this.cbDisplayGraphs.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // lblCandidate
            // 
            resources.ApplyResources(this.lblCandidate, "lblCandidate");
            this.lblCandidate.Name = "lblCandidate";
            this.HelpProvider1.SetShowHelp(this.lblCandidate, (bool)resources.GetObject("lblCandidate.ShowHelp"));
            // 
            // cmdCandidateColor
            // 
            this.cmdCandidateColor.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdCandidateColor, "cmdCandidateColor");
            this.cmdCandidateColor.Name = "cmdCandidateColor";
            this.HelpProvider1.SetShowHelp(this.cmdCandidateColor, (bool)resources.GetObject("cmdCandidateColor.ShowHelp"));
            this.cmdCandidateColor.UseVisualStyleBackColor = false;
            this.cmdCandidateColor.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // lblIMD3rdColor
            // 
            resources.ApplyResources(this.lblIMD3rdColor, "lblIMD3rdColor");
            this.lblIMD3rdColor.Name = "lblIMD3rdColor";
            this.HelpProvider1.SetShowHelp(this.lblIMD3rdColor, (bool)resources.GetObject("lblIMD3rdColor.ShowHelp"));
            // 
            // cmdIMD3Color
            // 
            this.cmdIMD3Color.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdIMD3Color, "cmdIMD3Color");
            this.cmdIMD3Color.Name = "cmdIMD3Color";
            this.HelpProvider1.SetShowHelp(this.cmdIMD3Color, (bool)resources.GetObject("cmdIMD3Color.ShowHelp"));
            this.cmdIMD3Color.UseVisualStyleBackColor = false;
            this.cmdIMD3Color.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // lblNTSC
            // 
            resources.ApplyResources(this.lblNTSC, "lblNTSC");
            this.lblNTSC.Name = "lblNTSC";
            this.HelpProvider1.SetShowHelp(this.lblNTSC, (bool)resources.GetObject("lblNTSC.ShowHelp"));
            // 
            // cmdNTSCColor
            // 
            this.cmdNTSCColor.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdNTSCColor, "cmdNTSCColor");
            this.cmdNTSCColor.Name = "cmdNTSCColor";
            this.HelpProvider1.SetShowHelp(this.cmdNTSCColor, (bool)resources.GetObject("cmdNTSCColor.ShowHelp"));
            this.cmdNTSCColor.UseVisualStyleBackColor = false;
            this.cmdNTSCColor.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // lblDTV
            // 
            resources.ApplyResources(this.lblDTV, "lblDTV");
            this.lblDTV.Name = "lblDTV";
            this.HelpProvider1.SetShowHelp(this.lblDTV, (bool)resources.GetObject("lblDTV.ShowHelp"));
            // 
            // cmdDTVColor
            // 
            this.cmdDTVColor.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdDTVColor, "cmdDTVColor");
            this.cmdDTVColor.Name = "cmdDTVColor";
            this.HelpProvider1.SetShowHelp(this.cmdDTVColor, (bool)resources.GetObject("cmdDTVColor.ShowHelp"));
            this.cmdDTVColor.UseVisualStyleBackColor = false;
            this.cmdDTVColor.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // lblFreq
            // 
            resources.ApplyResources(this.lblFreq, "lblFreq");
            this.lblFreq.Name = "lblFreq";
            this.HelpProvider1.SetShowHelp(this.lblFreq, (bool)resources.GetObject("lblFreq.ShowHelp"));
            // 
            // cmdFreqColor
            // 
            this.cmdFreqColor.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdFreqColor, "cmdFreqColor");
            this.cmdFreqColor.Name = "cmdFreqColor";
            this.HelpProvider1.SetShowHelp(this.cmdFreqColor, (bool)resources.GetObject("cmdFreqColor.ShowHelp"));
            this.cmdFreqColor.UseVisualStyleBackColor = false;
            this.cmdFreqColor.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // lblTVChannel
            // 
            resources.ApplyResources(this.lblTVChannel, "lblTVChannel");
            this.lblTVChannel.Name = "lblTVChannel";
            this.HelpProvider1.SetShowHelp(this.lblTVChannel, (bool)resources.GetObject("lblTVChannel.ShowHelp"));
            // 
            // cmdTVCHLinesColor
            // 
            this.cmdTVCHLinesColor.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdTVCHLinesColor, "cmdTVCHLinesColor");
            this.cmdTVCHLinesColor.Name = "cmdTVCHLinesColor";
            this.HelpProvider1.SetShowHelp(this.cmdTVCHLinesColor, (bool)resources.GetObject("cmdTVCHLinesColor.ShowHelp"));
            this.cmdTVCHLinesColor.UseVisualStyleBackColor = false;
            this.cmdTVCHLinesColor.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // cbDisplayTVChLines
            // 
            resources.ApplyResources(this.cbDisplayTVChLines, "cbDisplayTVChLines");
            this.cbDisplayTVChLines.Name = "cbDisplayTVChLines";
            this.HelpProvider1.SetShowHelp(this.cbDisplayTVChLines, (bool)resources.GetObject("cbDisplayTVChLines.ShowHelp"));
            this.cbDisplayTVChLines.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // lblWarningAreas
            // 
            resources.ApplyResources(this.lblWarningAreas, "lblWarningAreas");
            this.lblWarningAreas.Name = "lblWarningAreas";
            this.HelpProvider1.SetShowHelp(this.lblWarningAreas, (bool)resources.GetObject("lblWarningAreas.ShowHelp"));
            // 
            // cmdActiveAreaColor
            // 
            this.cmdActiveAreaColor.BackColor = System.Drawing.Color.Pink;
            resources.ApplyResources(this.cmdActiveAreaColor, "cmdActiveAreaColor");
            this.cmdActiveAreaColor.Name = "cmdActiveAreaColor";
            this.HelpProvider1.SetShowHelp(this.cmdActiveAreaColor, (bool)resources.GetObject("cmdActiveAreaColor.ShowHelp"));
            this.cmdActiveAreaColor.UseVisualStyleBackColor = false;
            this.cmdActiveAreaColor.Click += new System.EventHandler(this.GraphColor_Click);
            // 
            // cbWarningAreas
            // 
            resources.ApplyResources(this.cbWarningAreas, "cbWarningAreas");
            this.cbWarningAreas.Name = "cbWarningAreas";
            this.HelpProvider1.SetShowHelp(this.cbWarningAreas, (bool)resources.GetObject("cbWarningAreas.ShowHelp"));
            this.cbWarningAreas.CheckedChanged += new System.EventHandler(this.GraphOption_CheckedChanged);
            // 
            // gbUHFGraph
            // 
            this.gbUHFGraph.Controls.Add(this.txtUHFEnd);
            this.gbUHFGraph.Controls.Add(this.txtUHFStart);
            this.gbUHFGraph.Controls.Add(this.lblUHFEnd);
            this.gbUHFGraph.Controls.Add(this.lblUHFStart);
            resources.ApplyResources(this.gbUHFGraph, "gbUHFGraph");
            this.gbUHFGraph.Name = "gbUHFGraph";
            this.HelpProvider1.SetShowHelp(this.gbUHFGraph, (bool)resources.GetObject("gbUHFGraph.ShowHelp"));
            this.gbUHFGraph.TabStop = false;
            // 
            // txtUHFEnd
            // 
            resources.ApplyResources(this.txtUHFEnd, "txtUHFEnd");
            this.txtUHFEnd.Name = "txtUHFEnd";
            this.HelpProvider1.SetShowHelp(this.txtUHFEnd, (bool)resources.GetObject("txtUHFEnd.ShowHelp"));
            this.txtUHFEnd.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtUHFEnd.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // txtUHFStart
            // 
            resources.ApplyResources(this.txtUHFStart, "txtUHFStart");
            this.txtUHFStart.Name = "txtUHFStart";
            this.HelpProvider1.SetShowHelp(this.txtUHFStart, (bool)resources.GetObject("txtUHFStart.ShowHelp"));
            this.txtUHFStart.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtUHFStart.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblUHFEnd
            // 
            resources.ApplyResources(this.lblUHFEnd, "lblUHFEnd");
            this.lblUHFEnd.Name = "lblUHFEnd";
            this.HelpProvider1.SetShowHelp(this.lblUHFEnd, (bool)resources.GetObject("lblUHFEnd.ShowHelp"));
            // 
            // lblUHFStart
            // 
            resources.ApplyResources(this.lblUHFStart, "lblUHFStart");
            this.lblUHFStart.Name = "lblUHFStart";
            this.HelpProvider1.SetShowHelp(this.lblUHFStart, (bool)resources.GetObject("lblUHFStart.ShowHelp"));
            // 
            // tpBroadcast
            // 
            this.tpBroadcast.Controls.Add(this.cmdSetAsUserDefault2);
            this.tpBroadcast.Controls.Add(this.cmdResetToUserDefault2);
            this.tpBroadcast.Controls.Add(this.Label4);
            this.tpBroadcast.Controls.Add(this.cboDigitalType);
            this.tpBroadcast.Controls.Add(this.lblBroadcastTypeInstructions);
            this.tpBroadcast.Controls.Add(this.lblBroadcastTitle);
            this.tpBroadcast.Controls.Add(this.cboAnalogType);
            this.HelpProvider1.SetHelpKeyword(this.tpBroadcast, resources.GetString("tpBroadcast.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this.tpBroadcast, (System.Windows.Forms.HelpNavigator)resources.GetObject("tpBroadcast.HelpNavigator"));
            resources.ApplyResources(this.tpBroadcast, "tpBroadcast");
            this.tpBroadcast.Name = "tpBroadcast";
            this.HelpProvider1.SetShowHelp(this.tpBroadcast, (bool)resources.GetObject("tpBroadcast.ShowHelp"));
            this.tpBroadcast.UseVisualStyleBackColor = true;
            // 
            // cmdSetAsUserDefault2
            // 
            resources.ApplyResources(this.cmdSetAsUserDefault2, "cmdSetAsUserDefault2");
            this.cmdSetAsUserDefault2.BackColor = System.Drawing.SystemColors.Control;
            this.cmdSetAsUserDefault2.Cursor = System.Windows.Forms.Cursors.Default;
            this.cmdSetAsUserDefault2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cmdSetAsUserDefault2.Name = "cmdSetAsUserDefault2";
            this.HelpProvider1.SetShowHelp(this.cmdSetAsUserDefault2, (bool)resources.GetObject("cmdSetAsUserDefault2.ShowHelp"));
            this.cmdSetAsUserDefault2.UseVisualStyleBackColor = false;
            this.cmdSetAsUserDefault2.Click += new System.EventHandler(this.cmdSetAsUserDefault_Click);
            // 
            // cmdResetToUserDefault2
            // 
            resources.ApplyResources(this.cmdResetToUserDefault2, "cmdResetToUserDefault2");
            this.cmdResetToUserDefault2.BackColor = System.Drawing.SystemColors.Control;
            this.cmdResetToUserDefault2.Cursor = System.Windows.Forms.Cursors.Default;
            this.cmdResetToUserDefault2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cmdResetToUserDefault2.Name = "cmdResetToUserDefault2";
            this.HelpProvider1.SetShowHelp(this.cmdResetToUserDefault2, (bool)resources.GetObject("cmdResetToUserDefault2.ShowHelp"));
            this.cmdResetToUserDefault2.UseVisualStyleBackColor = false;
            this.cmdResetToUserDefault2.Click += new System.EventHandler(this.cmdResetToUserDefault2_Click);
            // 
            // Label4
            // 
            resources.ApplyResources(this.Label4, "Label4");
            this.Label4.Name = "Label4";
            this.HelpProvider1.SetShowHelp(this.Label4, (bool)resources.GetObject("Label4.ShowHelp"));
            // 
            // cboDigitalType
            // 
            this.cboDigitalType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.cboDigitalType, "cboDigitalType");
            this.cboDigitalType.Name = "cboDigitalType";
            this.HelpProvider1.SetShowHelp(this.cboDigitalType, (bool)resources.GetObject("cboDigitalType.ShowHelp"));
            this.cboDigitalType.SelectedIndexChanged += new System.EventHandler(this.cboDigitalType_SelectedIndexChanged);
            // 
            // lblBroadcastTypeInstructions
            // 
            resources.ApplyResources(this.lblBroadcastTypeInstructions, "lblBroadcastTypeInstructions");
            this.lblBroadcastTypeInstructions.Name = "lblBroadcastTypeInstructions";
            this.HelpProvider1.SetShowHelp(this.lblBroadcastTypeInstructions, (bool)resources.GetObject("lblBroadcastTypeInstructions.ShowHelp"));
            // 
            // lblBroadcastTitle
            // 
            resources.ApplyResources(this.lblBroadcastTitle, "lblBroadcastTitle");
            this.lblBroadcastTitle.Name = "lblBroadcastTitle";
            this.HelpProvider1.SetShowHelp(this.lblBroadcastTitle, (bool)resources.GetObject("lblBroadcastTitle.ShowHelp"));
            // 
            // cboAnalogType
            // 
            this.cboAnalogType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.cboAnalogType, "cboAnalogType");
            this.cboAnalogType.Name = "cboAnalogType";
            this.HelpProvider1.SetShowHelp(this.cboAnalogType, (bool)resources.GetObject("cboAnalogType.ShowHelp"));
            this.cboAnalogType.SelectedIndexChanged += new System.EventHandler(this.cboAnalogType_SelectedIndexChanged);
            // 
            // tpIMDOptions
            // 
            this.tpIMDOptions.Controls.Add(this.cmdSetAsUserDefault);
            this.tpIMDOptions.Controls.Add(this.cmdResetToUserDefault);
            this.tpIMDOptions.Controls.Add(this.GroupBox1);
            this.tpIMDOptions.Controls.Add(this.gbVHF);
            this.tpIMDOptions.Controls.Add(this.gbNTSCSpacing);
            this.tpIMDOptions.Controls.Add(this.gb3rdBypassWindow);
            this.tpIMDOptions.Controls.Add(this.gbUHF);
            this.HelpProvider1.SetHelpKeyword(this.tpIMDOptions, resources.GetString("tpIMDOptions.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this.tpIMDOptions, (System.Windows.Forms.HelpNavigator)resources.GetObject("tpIMDOptions.HelpNavigator"));
            resources.ApplyResources(this.tpIMDOptions, "tpIMDOptions");
            this.tpIMDOptions.Name = "tpIMDOptions";
            this.HelpProvider1.SetShowHelp(this.tpIMDOptions, (bool)resources.GetObject("tpIMDOptions.ShowHelp"));
            this.tpIMDOptions.UseVisualStyleBackColor = true;
            // 
            // cmdSetAsUserDefault
            // 
            resources.ApplyResources(this.cmdSetAsUserDefault, "cmdSetAsUserDefault");
            this.cmdSetAsUserDefault.BackColor = System.Drawing.SystemColors.Control;
            this.cmdSetAsUserDefault.Cursor = System.Windows.Forms.Cursors.Default;
            this.cmdSetAsUserDefault.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cmdSetAsUserDefault.Name = "cmdSetAsUserDefault";
            this.HelpProvider1.SetShowHelp(this.cmdSetAsUserDefault, (bool)resources.GetObject("cmdSetAsUserDefault.ShowHelp"));
            this.cmdSetAsUserDefault.UseVisualStyleBackColor = false;
            this.cmdSetAsUserDefault.Click += new System.EventHandler(this.cmdSetAsUserDefault_Click);
            // 
            // cmdResetToUserDefault
            // 
            resources.ApplyResources(this.cmdResetToUserDefault, "cmdResetToUserDefault");
            this.cmdResetToUserDefault.BackColor = System.Drawing.SystemColors.Control;
            this.cmdResetToUserDefault.Cursor = System.Windows.Forms.Cursors.Default;
            this.cmdResetToUserDefault.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cmdResetToUserDefault.Name = "cmdResetToUserDefault";
            this.HelpProvider1.SetShowHelp(this.cmdResetToUserDefault, (bool)resources.GetObject("cmdResetToUserDefault.ShowHelp"));
            this.cmdResetToUserDefault.UseVisualStyleBackColor = false;
            this.cmdResetToUserDefault.Click += new System.EventHandler(this.cmdResetToUserDefault_Click);
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.optTestActiveSpectrumEnable);
            this.GroupBox1.Controls.Add(this.optIMD3TX3Enable);
            this.GroupBox1.Controls.Add(this.optIMD7Enable);
            this.GroupBox1.Controls.Add(this.optIMD5Enable);
            this.GroupBox1.Controls.Add(this.optIMD3Enable);
            resources.ApplyResources(this.GroupBox1, "GroupBox1");
            this.GroupBox1.Name = "GroupBox1";
            this.HelpProvider1.SetShowHelp(this.GroupBox1, (bool)resources.GetObject("GroupBox1.ShowHelp"));
            this.GroupBox1.TabStop = false;
            // 
            // optTestActiveSpectrumEnable
            // 
            resources.ApplyResources(this.optTestActiveSpectrumEnable, "optTestActiveSpectrumEnable");
            this.optTestActiveSpectrumEnable.Name = "optTestActiveSpectrumEnable";
            this.HelpProvider1.SetShowHelp(this.optTestActiveSpectrumEnable, (bool)resources.GetObject("optTestActiveSpectrumEnable.ShowHelp"));
            this.optTestActiveSpectrumEnable.CheckedChanged += new System.EventHandler(this.optIMD3Enable_CheckedChanged);
            // 
            // optIMD3TX3Enable
            // 
            resources.ApplyResources(this.optIMD3TX3Enable, "optIMD3TX3Enable");
            this.optIMD3TX3Enable.Name = "optIMD3TX3Enable";
            this.HelpProvider1.SetShowHelp(this.optIMD3TX3Enable, (bool)resources.GetObject("optIMD3TX3Enable.ShowHelp"));
            this.optIMD3TX3Enable.CheckedChanged += new System.EventHandler(this.optIMD3Enable_CheckedChanged);
            // 
            // optIMD7Enable
            // 
            resources.ApplyResources(this.optIMD7Enable, "optIMD7Enable");
            this.optIMD7Enable.Name = "optIMD7Enable";
            this.HelpProvider1.SetShowHelp(this.optIMD7Enable, (bool)resources.GetObject("optIMD7Enable.ShowHelp"));
            this.optIMD7Enable.CheckedChanged += new System.EventHandler(this.optIMD3Enable_CheckedChanged);
            // 
            // optIMD5Enable
            // 
            resources.ApplyResources(this.optIMD5Enable, "optIMD5Enable");
            this.optIMD5Enable.Name = "optIMD5Enable";
            this.HelpProvider1.SetShowHelp(this.optIMD5Enable, (bool)resources.GetObject("optIMD5Enable.ShowHelp"));
            this.optIMD5Enable.CheckedChanged += new System.EventHandler(this.optIMD3Enable_CheckedChanged);
            // 
            // optIMD3Enable
            // 
            resources.ApplyResources(this.optIMD3Enable, "optIMD3Enable");
            this.optIMD3Enable.Name = "optIMD3Enable";
            this.HelpProvider1.SetShowHelp(this.optIMD3Enable, (bool)resources.GetObject("optIMD3Enable.ShowHelp"));
            this.optIMD3Enable.CheckedChanged += new System.EventHandler(this.optIMD3Enable_CheckedChanged);
            // 
            // gbVHF
            // 
            this.gbVHF.Controls.Add(this.txtVHFIMD3Tx3);
            this.gbVHF.Controls.Add(this.lblVHF3Tx3rd);
            this.gbVHF.Controls.Add(this.txtVHFBandwidth);
            this.gbVHF.Controls.Add(this.lblVHFBandwidth);
            this.gbVHF.Controls.Add(this.txtVHFIMD7);
            this.gbVHF.Controls.Add(this.lblVHF7th);
            this.gbVHF.Controls.Add(this.txtVHFIMD5);
            this.gbVHF.Controls.Add(this.lblVHF5th);
            this.gbVHF.Controls.Add(this.txtVHFIMD3);
            this.gbVHF.Controls.Add(this.lblVHF3rd);
            resources.ApplyResources(this.gbVHF, "gbVHF");
            this.gbVHF.Name = "gbVHF";
            this.HelpProvider1.SetShowHelp(this.gbVHF, (bool)resources.GetObject("gbVHF.ShowHelp"));
            this.gbVHF.TabStop = false;
            // 
            // txtVHFIMD3Tx3
            // 
            resources.ApplyResources(this.txtVHFIMD3Tx3, "txtVHFIMD3Tx3");
            this.txtVHFIMD3Tx3.Name = "txtVHFIMD3Tx3";
            this.HelpProvider1.SetShowHelp(this.txtVHFIMD3Tx3, (bool)resources.GetObject("txtVHFIMD3Tx3.ShowHelp"));
            this.txtVHFIMD3Tx3.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtVHFIMD3Tx3.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblVHF3Tx3rd
            // 
            resources.ApplyResources(this.lblVHF3Tx3rd, "lblVHF3Tx3rd");
            this.lblVHF3Tx3rd.Name = "lblVHF3Tx3rd";
            this.HelpProvider1.SetShowHelp(this.lblVHF3Tx3rd, (bool)resources.GetObject("lblVHF3Tx3rd.ShowHelp"));
            // 
            // txtVHFBandwidth
            // 
            resources.ApplyResources(this.txtVHFBandwidth, "txtVHFBandwidth");
            this.txtVHFBandwidth.Name = "txtVHFBandwidth";
            this.HelpProvider1.SetShowHelp(this.txtVHFBandwidth, (bool)resources.GetObject("txtVHFBandwidth.ShowHelp"));
            this.txtVHFBandwidth.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtVHFBandwidth.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblVHFBandwidth
            // 
            resources.ApplyResources(this.lblVHFBandwidth, "lblVHFBandwidth");
            this.lblVHFBandwidth.Name = "lblVHFBandwidth";
            this.HelpProvider1.SetShowHelp(this.lblVHFBandwidth, (bool)resources.GetObject("lblVHFBandwidth.ShowHelp"));
            // 
            // txtVHFIMD7
            // 
            resources.ApplyResources(this.txtVHFIMD7, "txtVHFIMD7");
            this.txtVHFIMD7.Name = "txtVHFIMD7";
            this.HelpProvider1.SetShowHelp(this.txtVHFIMD7, (bool)resources.GetObject("txtVHFIMD7.ShowHelp"));
            this.txtVHFIMD7.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtVHFIMD7.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblVHF7th
            // 
            resources.ApplyResources(this.lblVHF7th, "lblVHF7th");
            this.lblVHF7th.Name = "lblVHF7th";
            this.HelpProvider1.SetShowHelp(this.lblVHF7th, (bool)resources.GetObject("lblVHF7th.ShowHelp"));
            // 
            // txtVHFIMD5
            // 
            resources.ApplyResources(this.txtVHFIMD5, "txtVHFIMD5");
            this.txtVHFIMD5.Name = "txtVHFIMD5";
            this.HelpProvider1.SetShowHelp(this.txtVHFIMD5, (bool)resources.GetObject("txtVHFIMD5.ShowHelp"));
            this.txtVHFIMD5.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtVHFIMD5.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblVHF5th
            // 
            resources.ApplyResources(this.lblVHF5th, "lblVHF5th");
            this.lblVHF5th.Name = "lblVHF5th";
            this.HelpProvider1.SetShowHelp(this.lblVHF5th, (bool)resources.GetObject("lblVHF5th.ShowHelp"));
            // 
            // txtVHFIMD3
            // 
            resources.ApplyResources(this.txtVHFIMD3, "txtVHFIMD3");
            this.txtVHFIMD3.Name = "txtVHFIMD3";
            this.HelpProvider1.SetShowHelp(this.txtVHFIMD3, (bool)resources.GetObject("txtVHFIMD3.ShowHelp"));
            this.txtVHFIMD3.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtVHFIMD3.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblVHF3rd
            // 
            resources.ApplyResources(this.lblVHF3rd, "lblVHF3rd");
            this.lblVHF3rd.Name = "lblVHF3rd";
            this.HelpProvider1.SetShowHelp(this.lblVHF3rd, (bool)resources.GetObject("lblVHF3rd.ShowHelp"));
            // 
            // gbNTSCSpacing
            // 
            this.gbNTSCSpacing.Controls.Add(this.optTestColor);
            this.gbNTSCSpacing.Controls.Add(this.Label3);
            this.gbNTSCSpacing.Controls.Add(this.Label1);
            this.gbNTSCSpacing.Controls.Add(this.Label2);
            this.gbNTSCSpacing.Controls.Add(this.lblPicSepHighStart);
            this.gbNTSCSpacing.Controls.Add(this.txtColorSep);
            this.gbNTSCSpacing.Controls.Add(this.txtPictureHighSep);
            this.gbNTSCSpacing.Controls.Add(this.txtPictureLowSep);
            this.gbNTSCSpacing.Controls.Add(this.lblPicSepLowStart);
            resources.ApplyResources(this.gbNTSCSpacing, "gbNTSCSpacing");
            this.gbNTSCSpacing.Name = "gbNTSCSpacing";
            this.HelpProvider1.SetShowHelp(this.gbNTSCSpacing, (bool)resources.GetObject("gbNTSCSpacing.ShowHelp"));
            this.gbNTSCSpacing.TabStop = false;
            // 
            // optTestColor
            // 
            resources.ApplyResources(this.optTestColor, "optTestColor");
            this.optTestColor.Name = "optTestColor";
            this.HelpProvider1.SetShowHelp(this.optTestColor, (bool)resources.GetObject("optTestColor.ShowHelp"));
            this.optTestColor.CheckedChanged += new System.EventHandler(this.optIMD3Enable_CheckedChanged);
            // 
            // Label3
            // 
            resources.ApplyResources(this.Label3, "Label3");
            this.Label3.Name = "Label3";
            this.HelpProvider1.SetShowHelp(this.Label3, (bool)resources.GetObject("Label3.ShowHelp"));
            // 
            // Label1
            // 
            resources.ApplyResources(this.Label1, "Label1");
            this.Label1.Name = "Label1";
            this.HelpProvider1.SetShowHelp(this.Label1, (bool)resources.GetObject("Label1.ShowHelp"));
            // 
            // Label2
            // 
            resources.ApplyResources(this.Label2, "Label2");
            this.Label2.Name = "Label2";
            this.HelpProvider1.SetShowHelp(this.Label2, (bool)resources.GetObject("Label2.ShowHelp"));
            // 
            // lblPicSepHighStart
            // 
            resources.ApplyResources(this.lblPicSepHighStart, "lblPicSepHighStart");
            this.lblPicSepHighStart.Name = "lblPicSepHighStart";
            this.HelpProvider1.SetShowHelp(this.lblPicSepHighStart, (bool)resources.GetObject("lblPicSepHighStart.ShowHelp"));
            // 
            // txtColorSep
            // 
            resources.ApplyResources(this.txtColorSep, "txtColorSep");
            this.txtColorSep.Name = "txtColorSep";
            this.HelpProvider1.SetShowHelp(this.txtColorSep, (bool)resources.GetObject("txtColorSep.ShowHelp"));
            this.txtColorSep.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtColorSep.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // txtPictureHighSep
            // 
            resources.ApplyResources(this.txtPictureHighSep, "txtPictureHighSep");
            this.txtPictureHighSep.Name = "txtPictureHighSep";
            this.HelpProvider1.SetShowHelp(this.txtPictureHighSep, (bool)resources.GetObject("txtPictureHighSep.ShowHelp"));
            this.txtPictureHighSep.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtPictureHighSep.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // txtPictureLowSep
            // 
            resources.ApplyResources(this.txtPictureLowSep, "txtPictureLowSep");
            this.txtPictureLowSep.Name = "txtPictureLowSep";
            this.HelpProvider1.SetShowHelp(this.txtPictureLowSep, (bool)resources.GetObject("txtPictureLowSep.ShowHelp"));
            this.txtPictureLowSep.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtPictureLowSep.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblPicSepLowStart
            // 
            resources.ApplyResources(this.lblPicSepLowStart, "lblPicSepLowStart");
            this.lblPicSepLowStart.Name = "lblPicSepLowStart";
            this.HelpProvider1.SetShowHelp(this.lblPicSepLowStart, (bool)resources.GetObject("lblPicSepLowStart.ShowHelp"));
            // 
            // gb3rdBypassWindow
            // 
            this.gb3rdBypassWindow.Controls.Add(this.lbl3TxIMDWindowPost);
            this.gb3rdBypassWindow.Controls.Add(this.txt3TxIMDWindowBypass);
            this.gb3rdBypassWindow.Controls.Add(this.cb3TxIMDWindowEnable);
            this.gb3rdBypassWindow.Controls.Add(this.lbl3TxIMDWindowPre);
            this.gb3rdBypassWindow.Controls.Add(this.lblIMDWindowPost);
            this.gb3rdBypassWindow.Controls.Add(this.txtIMDWindowBypass);
            this.gb3rdBypassWindow.Controls.Add(this.cbIMDWindowEnable);
            this.gb3rdBypassWindow.Controls.Add(this.lblIMDWindowPre);
            resources.ApplyResources(this.gb3rdBypassWindow, "gb3rdBypassWindow");
            this.gb3rdBypassWindow.Name = "gb3rdBypassWindow";
            this.HelpProvider1.SetShowHelp(this.gb3rdBypassWindow, (bool)resources.GetObject("gb3rdBypassWindow.ShowHelp"));
            this.gb3rdBypassWindow.TabStop = false;
            // 
            // lbl3TxIMDWindowPost
            // 
            resources.ApplyResources(this.lbl3TxIMDWindowPost, "lbl3TxIMDWindowPost");
            this.lbl3TxIMDWindowPost.Name = "lbl3TxIMDWindowPost";
            this.HelpProvider1.SetShowHelp(this.lbl3TxIMDWindowPost, (bool)resources.GetObject("lbl3TxIMDWindowPost.ShowHelp"));
            // 
            // txt3TxIMDWindowBypass
            // 
            resources.ApplyResources(this.txt3TxIMDWindowBypass, "txt3TxIMDWindowBypass");
            this.txt3TxIMDWindowBypass.Name = "txt3TxIMDWindowBypass";
            this.HelpProvider1.SetShowHelp(this.txt3TxIMDWindowBypass, (bool)resources.GetObject("txt3TxIMDWindowBypass.ShowHelp"));
            this.txt3TxIMDWindowBypass.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txt3TxIMDWindowBypass.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // cb3TxIMDWindowEnable
            // 
            resources.ApplyResources(this.cb3TxIMDWindowEnable, "cb3TxIMDWindowEnable");
            this.cb3TxIMDWindowEnable.Name = "cb3TxIMDWindowEnable";
            this.HelpProvider1.SetShowHelp(this.cb3TxIMDWindowEnable, (bool)resources.GetObject("cb3TxIMDWindowEnable.ShowHelp"));
            this.cb3TxIMDWindowEnable.CheckedChanged += new System.EventHandler(this.cb3TxIMDWindowEnable_CheckedChanged);
            // 
            // lbl3TxIMDWindowPre
            // 
            resources.ApplyResources(this.lbl3TxIMDWindowPre, "lbl3TxIMDWindowPre");
            this.lbl3TxIMDWindowPre.Name = "lbl3TxIMDWindowPre";
            this.HelpProvider1.SetShowHelp(this.lbl3TxIMDWindowPre, (bool)resources.GetObject("lbl3TxIMDWindowPre.ShowHelp"));
            // 
            // lblIMDWindowPost
            // 
            resources.ApplyResources(this.lblIMDWindowPost, "lblIMDWindowPost");
            this.lblIMDWindowPost.Name = "lblIMDWindowPost";
            this.HelpProvider1.SetShowHelp(this.lblIMDWindowPost, (bool)resources.GetObject("lblIMDWindowPost.ShowHelp"));
            // 
            // txtIMDWindowBypass
            // 
            resources.ApplyResources(this.txtIMDWindowBypass, "txtIMDWindowBypass");
            this.txtIMDWindowBypass.Name = "txtIMDWindowBypass";
            this.HelpProvider1.SetShowHelp(this.txtIMDWindowBypass, (bool)resources.GetObject("txtIMDWindowBypass.ShowHelp"));
            this.txtIMDWindowBypass.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtIMDWindowBypass.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // cbIMDWindowEnable
            // 
            resources.ApplyResources(this.cbIMDWindowEnable, "cbIMDWindowEnable");
            this.cbIMDWindowEnable.Name = "cbIMDWindowEnable";
            this.HelpProvider1.SetShowHelp(this.cbIMDWindowEnable, (bool)resources.GetObject("cbIMDWindowEnable.ShowHelp"));
            this.cbIMDWindowEnable.CheckedChanged += new System.EventHandler(this.cbIMDWindowEnable_CheckedChanged);
            // 
            // lblIMDWindowPre
            // 
            resources.ApplyResources(this.lblIMDWindowPre, "lblIMDWindowPre");
            this.lblIMDWindowPre.Name = "lblIMDWindowPre";
            this.HelpProvider1.SetShowHelp(this.lblIMDWindowPre, (bool)resources.GetObject("lblIMDWindowPre.ShowHelp"));
            // 
            // gbUHF
            // 
            this.gbUHF.Controls.Add(this.txtUHFIMD3Tx3);
            this.gbUHF.Controls.Add(this.lblUHF3Tx3rd);
            this.gbUHF.Controls.Add(this.txtUHFBandwidth);
            this.gbUHF.Controls.Add(this.lblUHFBandwidth);
            this.gbUHF.Controls.Add(this.txtUHFIMD7);
            this.gbUHF.Controls.Add(this.lblUHF7th);
            this.gbUHF.Controls.Add(this.txtUHFIMD5);
            this.gbUHF.Controls.Add(this.lblUHF5th);
            this.gbUHF.Controls.Add(this.txtUHFIMD3);
            this.gbUHF.Controls.Add(this.lblUHF3rd);
            resources.ApplyResources(this.gbUHF, "gbUHF");
            this.gbUHF.Name = "gbUHF";
            this.HelpProvider1.SetShowHelp(this.gbUHF, (bool)resources.GetObject("gbUHF.ShowHelp"));
            this.gbUHF.TabStop = false;
            // 
            // txtUHFIMD3Tx3
            // 
            resources.ApplyResources(this.txtUHFIMD3Tx3, "txtUHFIMD3Tx3");
            this.txtUHFIMD3Tx3.Name = "txtUHFIMD3Tx3";
            this.HelpProvider1.SetShowHelp(this.txtUHFIMD3Tx3, (bool)resources.GetObject("txtUHFIMD3Tx3.ShowHelp"));
            this.txtUHFIMD3Tx3.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtUHFIMD3Tx3.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblUHF3Tx3rd
            // 
            resources.ApplyResources(this.lblUHF3Tx3rd, "lblUHF3Tx3rd");
            this.lblUHF3Tx3rd.Name = "lblUHF3Tx3rd";
            this.HelpProvider1.SetShowHelp(this.lblUHF3Tx3rd, (bool)resources.GetObject("lblUHF3Tx3rd.ShowHelp"));
            // 
            // txtUHFBandwidth
            // 
            resources.ApplyResources(this.txtUHFBandwidth, "txtUHFBandwidth");
            this.txtUHFBandwidth.Name = "txtUHFBandwidth";
            this.HelpProvider1.SetShowHelp(this.txtUHFBandwidth, (bool)resources.GetObject("txtUHFBandwidth.ShowHelp"));
            this.txtUHFBandwidth.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtUHFBandwidth.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblUHFBandwidth
            // 
            resources.ApplyResources(this.lblUHFBandwidth, "lblUHFBandwidth");
            this.lblUHFBandwidth.Name = "lblUHFBandwidth";
            this.HelpProvider1.SetShowHelp(this.lblUHFBandwidth, (bool)resources.GetObject("lblUHFBandwidth.ShowHelp"));
            // 
            // txtUHFIMD7
            // 
            resources.ApplyResources(this.txtUHFIMD7, "txtUHFIMD7");
            this.txtUHFIMD7.Name = "txtUHFIMD7";
            this.HelpProvider1.SetShowHelp(this.txtUHFIMD7, (bool)resources.GetObject("txtUHFIMD7.ShowHelp"));
            this.txtUHFIMD7.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtUHFIMD7.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblUHF7th
            // 
            resources.ApplyResources(this.lblUHF7th, "lblUHF7th");
            this.lblUHF7th.Name = "lblUHF7th";
            this.HelpProvider1.SetShowHelp(this.lblUHF7th, (bool)resources.GetObject("lblUHF7th.ShowHelp"));
            // 
            // txtUHFIMD5
            // 
            resources.ApplyResources(this.txtUHFIMD5, "txtUHFIMD5");
            this.txtUHFIMD5.Name = "txtUHFIMD5";
            this.HelpProvider1.SetShowHelp(this.txtUHFIMD5, (bool)resources.GetObject("txtUHFIMD5.ShowHelp"));
            this.txtUHFIMD5.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtUHFIMD5.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblUHF5th
            // 
            resources.ApplyResources(this.lblUHF5th, "lblUHF5th");
            this.lblUHF5th.Name = "lblUHF5th";
            this.HelpProvider1.SetShowHelp(this.lblUHF5th, (bool)resources.GetObject("lblUHF5th.ShowHelp"));
            // 
            // txtUHFIMD3
            // 
            resources.ApplyResources(this.txtUHFIMD3, "txtUHFIMD3");
            this.txtUHFIMD3.Name = "txtUHFIMD3";
            this.HelpProvider1.SetShowHelp(this.txtUHFIMD3, (bool)resources.GetObject("txtUHFIMD3.ShowHelp"));
            this.txtUHFIMD3.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TextBox_KeyDown);
            this.txtUHFIMD3.Leave += new System.EventHandler(this.TextBox_Leave);
            // 
            // lblUHF3rd
            // 
            resources.ApplyResources(this.lblUHF3rd, "lblUHF3rd");
            this.lblUHF3rd.Name = "lblUHF3rd";
            this.HelpProvider1.SetShowHelp(this.lblUHF3rd, (bool)resources.GetObject("lblUHF3rd.ShowHelp"));
            // 
            // TabControl
            // 
            this.TabControl.Controls.Add(this.tpIMDOptions);
            this.TabControl.Controls.Add(this.tpBroadcast);
            this.TabControl.Controls.Add(this.tpGraphOptions);
            resources.ApplyResources(this.TabControl, "TabControl");
            this.HelpProvider1.SetHelpKeyword(this.TabControl, resources.GetString("TabControl.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this.TabControl, (System.Windows.Forms.HelpNavigator)resources.GetObject("TabControl.HelpNavigator"));
            this.TabControl.Name = "TabControl";
            this.TabControl.SelectedIndex = 0;
            this.HelpProvider1.SetShowHelp(this.TabControl, (bool)resources.GetObject("TabControl.ShowHelp"));
            // 
            // frmOptions
            // 
            this.AcceptButton = this.cmdOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdCancel;
            this.Controls.Add(this.cmdResetToDefaults);
            this.Controls.Add(this.cmdApply);
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdOk);
            this.Controls.Add(this.TabControl);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            this.HelpButton = true;
            this.HelpProvider1.SetHelpKeyword(this, resources.GetString("$this.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this, (System.Windows.Forms.HelpNavigator)resources.GetObject("$this.HelpNavigator"));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmOptions";
            this.HelpProvider1.SetShowHelp(this, (bool)resources.GetObject("$this.ShowHelp"));
            this.ShowInTaskbar = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.Load += new System.EventHandler(this.frmOptions_Load);
            this.tpGraphOptions.ResumeLayout(false);
            this.gbVHFGraph.ResumeLayout(false);
            this.gbVHFGraph.PerformLayout();
            this.gbUHFGraph.ResumeLayout(false);
            this.gbUHFGraph.PerformLayout();
            this.tpBroadcast.ResumeLayout(false);
            this.tpBroadcast.PerformLayout();
            this.tpIMDOptions.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            this.gbVHF.ResumeLayout(false);
            this.gbVHF.PerformLayout();
            this.gbNTSCSpacing.ResumeLayout(false);
            this.gbNTSCSpacing.PerformLayout();
            this.gb3rdBypassWindow.ResumeLayout(false);
            this.gb3rdBypassWindow.PerformLayout();
            this.gbUHF.ResumeLayout(false);
            this.gbUHF.PerformLayout();
            this.TabControl.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        /// <summary>
        /// The TextBox names assigned in InitializeComponent are matched as strings in
        /// TextBox_Leave, so renaming one of these boxes also requires changing the matching case
        /// label there.
        /// </summary>
        internal System.Windows.Forms.TabPage tpGraphOptions;
        internal System.Windows.Forms.CheckBox cbModelFreqRange;
        internal System.Windows.Forms.Label lblModelFreqRanges;
        internal System.Windows.Forms.CheckBox cbSweepData;
        internal System.Windows.Forms.Label lblSweepData;
        internal System.Windows.Forms.Button cmdSweepDataColor;
        internal System.Windows.Forms.Label lblBackground;
        internal System.Windows.Forms.Button cmdBackGroundColor;
        internal System.Windows.Forms.CheckBox cbIMD3tx3Lines;
        internal System.Windows.Forms.Label lblIMD3tx3rdColor;
        internal System.Windows.Forms.Button cmdIMD3tx3Color;
        internal System.Windows.Forms.CheckBox cbDTVColor;
        internal System.Windows.Forms.CheckBox cbNTSCColor;
        internal System.Windows.Forms.CheckBox cbCandidateFreqs;
        internal System.Windows.Forms.CheckBox cbIMD3Lines;
        internal System.Windows.Forms.Label lblIMD5thColor;
        internal System.Windows.Forms.Button cmdIMD5Color;
        internal System.Windows.Forms.CheckBox cbIMD5Lines;
        internal System.Windows.Forms.GroupBox gbVHFGraph;
        internal System.Windows.Forms.TextBox txtVHFEnd;
        internal System.Windows.Forms.TextBox txtVHFStart;
        internal System.Windows.Forms.Label lblVHFEnd;
        internal System.Windows.Forms.Label lblVHFStart;
        /// <summary>
        /// This checkbox is data-bound to Settings.GraphEnable with OnPropertyChanged, so each
        /// toggle writes the setting immediately. For that reason Persist_Changes never copies it.
        /// </summary>
        internal System.Windows.Forms.CheckBox cbDisplayGraphs;
        internal System.Windows.Forms.Label lblCandidate;
        internal System.Windows.Forms.Button cmdCandidateColor;
        internal System.Windows.Forms.Label lblIMD3rdColor;
        internal System.Windows.Forms.Button cmdIMD3Color;
        internal System.Windows.Forms.Label lblNTSC;
        internal System.Windows.Forms.Button cmdNTSCColor;
        internal System.Windows.Forms.Label lblDTV;
        internal System.Windows.Forms.Button cmdDTVColor;
        internal System.Windows.Forms.Label lblFreq;
        internal System.Windows.Forms.Button cmdFreqColor;
        internal System.Windows.Forms.Label lblTVChannel;
        internal System.Windows.Forms.Button cmdTVCHLinesColor;
        internal System.Windows.Forms.CheckBox cbDisplayTVChLines;
        internal System.Windows.Forms.Label lblWarningAreas;
        internal System.Windows.Forms.Button cmdActiveAreaColor;
        internal System.Windows.Forms.CheckBox cbWarningAreas;
        internal System.Windows.Forms.GroupBox gbUHFGraph;
        internal System.Windows.Forms.TextBox txtUHFEnd;
        internal System.Windows.Forms.TextBox txtUHFStart;
        internal System.Windows.Forms.Label lblUHFEnd;
        internal System.Windows.Forms.Label lblUHFStart;
        internal System.Windows.Forms.TabPage tpBroadcast;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.ComboBox cboDigitalType;
        internal System.Windows.Forms.Label lblBroadcastTypeInstructions;
        internal System.Windows.Forms.Label lblBroadcastTitle;
        internal System.Windows.Forms.ComboBox cboAnalogType;
        internal System.Windows.Forms.TabPage tpIMDOptions;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.CheckBox optTestActiveSpectrumEnable;
        internal System.Windows.Forms.CheckBox optIMD3TX3Enable;
        internal System.Windows.Forms.CheckBox optIMD7Enable;
        internal System.Windows.Forms.CheckBox optIMD5Enable;
        internal System.Windows.Forms.CheckBox optIMD3Enable;
        internal System.Windows.Forms.GroupBox gbVHF;
        internal System.Windows.Forms.TextBox txtVHFIMD3Tx3;
        internal System.Windows.Forms.Label lblVHF3Tx3rd;
        internal System.Windows.Forms.TextBox txtVHFBandwidth;
        internal System.Windows.Forms.Label lblVHFBandwidth;
        internal System.Windows.Forms.TextBox txtVHFIMD7;
        internal System.Windows.Forms.Label lblVHF7th;
        internal System.Windows.Forms.TextBox txtVHFIMD5;
        internal System.Windows.Forms.Label lblVHF5th;
        internal System.Windows.Forms.TextBox txtVHFIMD3;
        internal System.Windows.Forms.Label lblVHF3rd;
        internal System.Windows.Forms.GroupBox gbNTSCSpacing;
        internal System.Windows.Forms.CheckBox optTestColor;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Label lblPicSepHighStart;
        internal System.Windows.Forms.TextBox txtColorSep;
        internal System.Windows.Forms.TextBox txtPictureHighSep;
        internal System.Windows.Forms.TextBox txtPictureLowSep;
        internal System.Windows.Forms.Label lblPicSepLowStart;
        internal System.Windows.Forms.GroupBox gb3rdBypassWindow;
        internal System.Windows.Forms.Label lbl3TxIMDWindowPost;
        internal System.Windows.Forms.TextBox txt3TxIMDWindowBypass;
        internal System.Windows.Forms.CheckBox cb3TxIMDWindowEnable;
        internal System.Windows.Forms.Label lbl3TxIMDWindowPre;
        internal System.Windows.Forms.Label lblIMDWindowPost;
        internal System.Windows.Forms.TextBox txtIMDWindowBypass;
        internal System.Windows.Forms.CheckBox cbIMDWindowEnable;
        internal System.Windows.Forms.Label lblIMDWindowPre;
        internal System.Windows.Forms.GroupBox gbUHF;
        internal System.Windows.Forms.TextBox txtUHFIMD3Tx3;
        internal System.Windows.Forms.Label lblUHF3Tx3rd;
        internal System.Windows.Forms.TextBox txtUHFBandwidth;
        internal System.Windows.Forms.Label lblUHFBandwidth;
        internal System.Windows.Forms.TextBox txtUHFIMD7;
        internal System.Windows.Forms.Label lblUHF7th;
        internal System.Windows.Forms.TextBox txtUHFIMD5;
        internal System.Windows.Forms.Label lblUHF5th;
        internal System.Windows.Forms.TextBox txtUHFIMD3;
        internal System.Windows.Forms.Label lblUHF3rd;
        internal System.Windows.Forms.TabControl TabControl;
        #region Default Instance

        /// <summary>
        /// Created on the first read of DefaultInstance and returned unchanged on every later read.
        /// No lock guards creation, so it is meant to be read from the UI thread.
        /// </summary>
        private static frmOptions _DefaultInstance;

        public static frmOptions DefaultInstance
        {
            get
            {
                if (_DefaultInstance == null)
                {
                    _DefaultInstance = new frmOptions();
                }

                return _DefaultInstance;
            }
        }

        #endregion
        /// <summary>
        /// Set while code fills the broadcast combo boxes, so that their SelectedIndexChanged
        /// handlers return before prompting the user or marking the form dirty.
        /// </summary>
        private bool blnLoading;

        /// <summary>
        /// Enables OK and Apply only while there are unsaved edits. Every change handler passes
        /// true. Update_Values_from_Memory passes false as its last step, after the handlers fired
        /// by its own assignments have already passed true.
        /// </summary>
        private void OptionsDirty(bool Dirty)
        {
            if (Dirty)
            {
                cmdOk.Enabled = true;
                cmdApply.Enabled = true;
            }
            else
            {
                cmdOk.Enabled = false;
                cmdApply.Enabled = false;
            }
        }

        /// <summary>
        /// Closes the form only when Persist_Changes returns true. If a graph-range check fails,
        /// the form stays open with focus on the offending box.
        /// </summary>
        private void cmdOK_Click(object sender, EventArgs e)
        {
            if (Persist_Changes())
            {
                this.Close();
            }
        }

        /// <summary>
        /// Nothing is copied back to Coord or Settings, so control edits are discarded. Because the
        /// button also has DialogResult.Cancel and is the form's CancelButton, pressing Esc ends up
        /// here as well.
        /// </summary>
        private void cmdCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Saves the controls without closing the form. If validation fails, the error box has
        /// already been shown and the return value is ignored.
        /// </summary>
        private void cmdApply_Click(object sender, EventArgs e)
        {
            Persist_Changes();
        }

        /// <summary>
        /// Items are added in the same order as the case numbers in the two switches of
        /// Persist_Changes. Index 0 is NTSC and ATSC, index 5 is PAL_Aus and ISDB_T_6. Adding,
        /// removing or reordering an item here requires the same change in those switches.
        /// </summary>
        private void frmOptions_Load(object sender, EventArgs e)
        {
            cboAnalogType.Items.Add(clsCoordination.Analog_Type_Name(clsCoordination.Analog_Broadcast_Type.NTSC));
            cboAnalogType.Items.Add(clsCoordination.Analog_Type_Name(clsCoordination.Analog_Broadcast_Type.PAL_BG));
            cboAnalogType.Items.Add(clsCoordination.Analog_Type_Name(clsCoordination.Analog_Broadcast_Type.PAL_NM));
            cboAnalogType.Items.Add(clsCoordination.Analog_Type_Name(clsCoordination.Analog_Broadcast_Type.PAL_I));
            cboAnalogType.Items.Add(clsCoordination.Analog_Type_Name(clsCoordination.Analog_Broadcast_Type.PAL_DK));
            cboAnalogType.Items.Add(clsCoordination.Analog_Type_Name(clsCoordination.Analog_Broadcast_Type.PAL_Aus));
            cboDigitalType.Items.Add(clsCoordination.Digital_Type_Name(clsCoordination.Digital_Broadcast_Type.ATSC));
            cboDigitalType.Items.Add(clsCoordination.Digital_Type_Name(clsCoordination.Digital_Broadcast_Type.DVB_T_6));
            cboDigitalType.Items.Add(clsCoordination.Digital_Type_Name(clsCoordination.Digital_Broadcast_Type.DVB_T_7));
            cboDigitalType.Items.Add(clsCoordination.Digital_Type_Name(clsCoordination.Digital_Broadcast_Type.DVB_T_8));
            cboDigitalType.Items.Add(clsCoordination.Digital_Type_Name(clsCoordination.Digital_Broadcast_Type.ISDB_Tb));
            cboDigitalType.Items.Add(clsCoordination.Digital_Type_Name(clsCoordination.Digital_Broadcast_Type.ISDB_T_6));
            cboDigitalType.Items.Add(clsCoordination.Digital_Type_Name(clsCoordination.Digital_Broadcast_Type.ISDB_T_7));
            cboDigitalType.Items.Add(clsCoordination.Digital_Type_Name(clsCoordination.Digital_Broadcast_Type.ISDB_T_8));
            // Points the form's F1 help at the program's help file, using the keywords and
            // navigators that InitializeComponent set for each tab.
            HelpProvider1.HelpNamespace = Program.strHelpFileName;
            // Must run after the combo boxes are filled, because it selects items by looking up
            // names with IndexOf.
            Update_Values_from_Memory();
        }

        private bool TextBoxesContainErrors()
        {
            // Catches a VHF end below its own start or overlapping into the UHF range. The text is
            // parsed with the current culture, matching how the boxes are formatted.
            if (Convert.ToDecimal(txtVHFEnd.Text, CultureInfo.CurrentCulture) < Convert.ToDecimal(txtVHFStart.Text, CultureInfo.CurrentCulture) || Convert.ToDouble(txtVHFEnd.Text, CultureInfo.CurrentCulture) > Convert.ToDouble(txtUHFStart.Text, CultureInfo.CurrentCulture))
            {
                MessageBox.Show(DRALAVIA.Properties.Resources.frmoptionsPersistChangesMsgboxValue01);
                TabControl.SelectedTab = TabPage.GetTabPageOfComponent(txtVHFEnd);
                txtVHFEnd.Focus();
                return true;
            }
            // This is the UHF counterpart of the first check. A UHF start below its own end or
            // below the VHF end is reported against txtUHFStart.
            if (Convert.ToDecimal(txtUHFStart.Text, CultureInfo.CurrentCulture) > Convert.ToDecimal(txtUHFEnd.Text, CultureInfo.CurrentCulture) || Convert.ToDouble(txtUHFStart.Text, CultureInfo.CurrentCulture) < Convert.ToDouble(txtVHFEnd.Text, CultureInfo.CurrentCulture))
            {
                MessageBox.Show(DRALAVIA.Properties.Resources.frmoptionsPersistChangesMsgboxValue02);
                TabControl.SelectedTab = TabPage.GetTabPageOfComponent(txtUHFStart);
                txtUHFStart.Focus();
                return true;
            }
            if (Convert.ToDecimal(txtVHFStart.Text, CultureInfo.CurrentCulture) > Convert.ToDecimal(txtVHFEnd.Text, CultureInfo.CurrentCulture))
            {
                MessageBox.Show(DRALAVIA.Properties.Resources.frmoptionsPersistChangesMsgboxValue03);
                TabControl.SelectedTab = TabPage.GetTabPageOfComponent(txtVHFStart);
                txtVHFStart.Focus();
                return true;
            }
            if (Convert.ToDecimal(txtUHFEnd.Text, CultureInfo.CurrentCulture) < Convert.ToDecimal(txtUHFStart.Text, CultureInfo.CurrentCulture))
            {
                MessageBox.Show(DRALAVIA.Properties.Resources.frmoptionsPersistChangesMsgboxValue04);
                TabControl.SelectedTab = TabPage.GetTabPageOfComponent(txtUHFEnd);
                txtUHFEnd.Focus();
                return true;
            }
            // Equal bounds pass, because every comparison here is strict; a range whose start
            // equals its end is accepted.
            return false;
        }

        /// <summary>
        /// Returns false without changing anything when validation fails. Otherwise it copies every
        /// control into Coord and Settings and returns true. The values are parsed with
        /// Convert.ToDecimal in the current culture, so they read back the text that
        /// Update_Values_from_Memory formatted with the same culture.
        /// </summary>
        private bool Persist_Changes()
        {
            // Validation must come before any assignment. Otherwise a failed OK would leave Coord
            // and Settings partly updated.
            if (TextBoxesContainErrors())
            {
                return false;
            }
            // Parameters
            Coord.VHFIMD3 = Convert.ToDecimal(txtVHFIMD3.Text);
            Coord.VHFIMD3tx3 = Convert.ToDecimal(txtVHFIMD3Tx3.Text);
            Coord.VHFIMD5 = Convert.ToDecimal(txtVHFIMD5.Text);
            Coord.VHFIMD7 = Convert.ToDecimal(txtVHFIMD7.Text);
            Coord.VHFBANDWIDTH = Convert.ToDecimal(txtVHFBandwidth.Text);
            Coord.UHFIMD3 = Convert.ToDecimal(txtUHFIMD3.Text);
            Coord.UHFIMD3tx3 = Convert.ToDecimal(txtUHFIMD3Tx3.Text);
            Coord.UHFIMD5 = Convert.ToDecimal(txtUHFIMD5.Text);
            Coord.UHFIMD7 = Convert.ToDecimal(txtUHFIMD7.Text);
            Coord.UHFBANDWIDTH = Convert.ToDecimal(txtUHFBandwidth.Text);
            Coord.PictureLowSep = Convert.ToDecimal(txtPictureLowSep.Text);
            Coord.PictureHighSep = Convert.ToDecimal(txtPictureHighSep.Text);
            Coord.ColorSep = Convert.ToDecimal(txtColorSep.Text);
            Coord.IMDWindow = Convert.ToDecimal(txtIMDWindowBypass.Text);
            // The enable flags are saved even while their bypass boxes are disabled, so a window
            // value is kept for when the option is turned back on.
            Coord.EnableIMDWindow = cbIMDWindowEnable.Checked;
            Coord.IMDWindow_3TX3 = Convert.ToDecimal(txt3TxIMDWindowBypass.Text);
            Coord.Enable3TXIMDWindow = cb3TxIMDWindowEnable.Checked;
            Coord.TestIMD3 = optIMD3Enable.Checked;
            Coord.TestIMD3tx3 = optIMD3TX3Enable.Checked;
            Coord.TestIMD5 = optIMD5Enable.Checked;
            Coord.TestIMD7 = optIMD7Enable.Checked;
            Coord.TestColorCarrier = optTestColor.Checked;
            Coord.TestActiveSpectrum = optTestActiveSpectrumEnable.Checked;
            Coord.TestColorCarrier = optTestColor.Checked;
            // SelectedIndex follows the item order set in frmOptions_Load. If there is no
            // selection (-1), no case matches and Coord keeps its previous analog type.
            switch (cboAnalogType.SelectedIndex)
            {
                case 0:
                    Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.NTSC;
                    break;
                case 1:
                    Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_BG;
                    break;
                case 2:
                    Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_NM;
                    break;
                case 3:
                    Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_I;
                    break;
                case 4:
                    Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_DK;
                    break;
                case 5:
                    Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_Aus;
                    break;
            }
            // Same index-to-enum mapping for the eight digital types. For example, index 4 becomes
            // ISDB_Tb, and -1 leaves DigitalBroadcastType unchanged.
            switch (cboDigitalType.SelectedIndex)
            {
                case 0:
                    Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.ATSC;
                    break;
                case 1:
                    Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.DVB_T_6;
                    break;
                case 2:
                    Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.DVB_T_7;
                    break;
                case 3:
                    Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.DVB_T_8;
                    break;
                case 4:
                    Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.ISDB_Tb;
                    break;
                case 5:
                    Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.ISDB_T_6;
                    break;
                case 6:
                    Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.ISDB_T_7;
                    break;
                case 7:
                    Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.ISDB_T_8;
                    break;
            }
            // Settings
            Properties.Settings.Default.Freq_Color = cmdFreqColor.BackColor;
            // Each colour is read from the BackColor of its button, which GraphColor_Click uses as
            // the store for the chosen colour.
            Properties.Settings.Default.DTV_Color = cmdDTVColor.BackColor;
            Properties.Settings.Default.NTSC_Color = cmdNTSCColor.BackColor;
            Properties.Settings.Default.ActiveColor = cmdActiveAreaColor.BackColor;
            Properties.Settings.Default.Graph_Background_Color = cmdBackGroundColor.BackColor;
            Properties.Settings.Default.TV_Ch_Color = cmdTVCHLinesColor.BackColor;
            Properties.Settings.Default.IMD3_Color = cmdIMD3Color.BackColor;
            Properties.Settings.Default.IMD3tx3_Color = cmdIMD3tx3Color.BackColor;
            Properties.Settings.Default.IMD5_Color = cmdIMD5Color.BackColor;
            Properties.Settings.Default.Candidate_Color = cmdCandidateColor.BackColor;
            Properties.Settings.Default.Graph_Sweep_Data_Color = cmdSweepDataColor.BackColor;
            Properties.Settings.Default.GraphIMD3 = cbIMD3Lines.Checked;
            Properties.Settings.Default.GraphIMD3tx3 = cbIMD3tx3Lines.Checked;
            Properties.Settings.Default.GraphIMD5 = cbIMD5Lines.Checked;
            Properties.Settings.Default.GraphDTV = cbDTVColor.Checked;
            Properties.Settings.Default.GraphNTSC = cbNTSCColor.Checked;
            Properties.Settings.Default.GraphCandidate = cbCandidateFreqs.Checked;
            Properties.Settings.Default.GraphWarningLines = cbWarningAreas.Checked;
            Properties.Settings.Default.GraphTVChLines = cbDisplayTVChLines.Checked;
            Properties.Settings.Default.GraphSweepData = cbSweepData.Checked;
            Properties.Settings.Default.GraphModelFreqRange = cbModelFreqRange.Checked;
            // These four use the current culture, as TextBoxesContainErrors does for the same
            // text.
            Properties.Settings.Default.VHFGraphLow = Convert.ToDecimal(txtVHFStart.Text);
            // The graph range is stored only in Settings, not in Coord. This is why TextBox_Leave
            // compares these four boxes against Settings values.
            Properties.Settings.Default.VHFGraphHigh = Convert.ToDecimal(txtVHFEnd.Text);
            Properties.Settings.Default.UHFGraphLow = Convert.ToDecimal(txtUHFStart.Text);
            Properties.Settings.Default.UHFGraphHigh = Convert.ToDecimal(txtUHFEnd.Text);
            // OK and Apply are left enabled here; only Update_Values_from_Memory turns them off.
            return true;
        }

        private void Update_Values_from_Memory()
        {
            // Set before any control is touched, so that the combo box assignments further down do
            // not raise the change-broadcast-type prompt.
            blnLoading = true;
            // Parameters
            txtVHFIMD3.Text = Coord.VHFIMD3.ToString("##0.000##");
            // The "##0.000##" format always shows three decimals and at most five, with the
            // decimal mark of the current culture. For example, 5 becomes "5.000", 0.1234567
            // becomes "0.12346" and 1234.5 becomes "1234.500".
            txtVHFIMD3Tx3.Text = Coord.VHFIMD3tx3.ToString("##0.000##");
            txtVHFIMD5.Text = Coord.VHFIMD5.ToString("##0.000##");
            txtVHFIMD7.Text = Coord.VHFIMD7.ToString("##0.000##");
            txtVHFBandwidth.Text = Coord.VHFBANDWIDTH.ToString("##0.000##");
            txtUHFIMD3.Text = Coord.UHFIMD3.ToString("##0.000##");
            txtUHFIMD3Tx3.Text = Coord.UHFIMD3tx3.ToString("##0.000##");
            txtUHFIMD5.Text = Coord.UHFIMD5.ToString("##0.000##");
            txtUHFIMD7.Text = Coord.UHFIMD7.ToString("##0.000##");
            txtUHFBandwidth.Text = Coord.UHFBANDWIDTH.ToString("##0.000##");
            txtPictureLowSep.Text = Coord.PictureLowSep.ToString("##0.000##");
            txtPictureHighSep.Text = Coord.PictureHighSep.ToString("##0.000##");
            txtColorSep.Text = Coord.ColorSep.ToString("##0.000##");
            optTestColor.Checked = Coord.TestColorCarrier;
            optIMD3Enable.Checked = Coord.TestIMD3;
            optIMD3TX3Enable.Checked = Coord.TestIMD3tx3;
            optIMD5Enable.Checked = Coord.TestIMD5;
            optIMD7Enable.Checked = Coord.TestIMD7;
            optTestActiveSpectrumEnable.Checked = Coord.TestActiveSpectrum;
            // Bypass  parameters
            txtIMDWindowBypass.Text = Coord.IMDWindow.ToString("##0.000##");
            cbIMDWindowEnable.Checked = Coord.EnableIMDWindow;
            // The Enabled states are set directly because CheckedChanged fires only when Checked
            // actually changes. If the box already matched Coord, the handler would not run and
            // the bypass box could stay in the wrong state.
            txtIMDWindowBypass.Enabled = Coord.EnableIMDWindow;
            lblIMDWindowPre.Enabled = Coord.EnableIMDWindow;
            lblIMDWindowPost.Enabled = Coord.EnableIMDWindow;
            txt3TxIMDWindowBypass.Text = Coord.IMDWindow_3TX3.ToString("##0.000##");
            cb3TxIMDWindowEnable.Checked = Coord.Enable3TXIMDWindow;
            txt3TxIMDWindowBypass.Enabled = Coord.Enable3TXIMDWindow;
            lbl3TxIMDWindowPre.Enabled = Coord.Enable3TXIMDWindow;
            lbl3TxIMDWindowPost.Enabled = Coord.Enable3TXIMDWindow;
            // Selects the item whose text equals Coord's current type name. If the name is not in
            // the list, IndexOf gives -1 and the combo box is left with no selection.
            cboAnalogType.SelectedIndex = cboAnalogType.Items.IndexOf(clsCoordination.GetSingleton().AnalogBroadcastTypeName);
            cboDigitalType.SelectedIndex = cboDigitalType.Items.IndexOf(clsCoordination.GetSingleton().DigitalBroadcastTypeName);
            // Settings
            cmdBackGroundColor.BackColor = Properties.Settings.Default.Graph_Background_Color;
            cmdActiveAreaColor.BackColor = Properties.Settings.Default.ActiveColor;
            cmdFreqColor.BackColor = Properties.Settings.Default.Freq_Color;
            cmdDTVColor.BackColor = Properties.Settings.Default.DTV_Color;
            cmdCandidateColor.BackColor = Properties.Settings.Default.Candidate_Color;
            cmdIMD3Color.BackColor = Properties.Settings.Default.IMD3_Color;
            cmdIMD3tx3Color.BackColor = Properties.Settings.Default.IMD3tx3_Color;
            cmdIMD5Color.BackColor = Properties.Settings.Default.IMD5_Color;
            cmdNTSCColor.BackColor = Properties.Settings.Default.NTSC_Color;
            cmdTVCHLinesColor.BackColor = Properties.Settings.Default.TV_Ch_Color;
            cmdSweepDataColor.BackColor = Properties.Settings.Default.Graph_Sweep_Data_Color;
            // Assigning the bound checkbox pushes the same value back into GraphEnable through its
            // binding.
            cbDisplayGraphs.Checked = Properties.Settings.Default.GraphEnable;
            cbDisplayTVChLines.Checked = Properties.Settings.Default.GraphTVChLines;
            cbWarningAreas.Checked = Properties.Settings.Default.GraphWarningLines;
            cbIMD3Lines.Checked = Properties.Settings.Default.GraphIMD3;
            cbIMD3tx3Lines.Checked = Properties.Settings.Default.GraphIMD3tx3;
            cbIMD5Lines.Checked = Properties.Settings.Default.GraphIMD5;
            cbDTVColor.Checked = Properties.Settings.Default.GraphDTV;
            cbNTSCColor.Checked = Properties.Settings.Default.GraphNTSC;
            cbCandidateFreqs.Checked = Properties.Settings.Default.GraphCandidate;
            cbSweepData.Checked = Properties.Settings.Default.GraphSweepData;
            cbModelFreqRange.Checked = Properties.Settings.Default.GraphModelFreqRange;
            // These four values come from Settings rather than Coord, matching where
            // Persist_Changes stores them.
            txtVHFStart.Text = Properties.Settings.Default.VHFGraphLow.ToString("##0.000##");
            txtVHFEnd.Text = Properties.Settings.Default.VHFGraphHigh.ToString("##0.000##");
            txtUHFStart.Text = Properties.Settings.Default.UHFGraphLow.ToString("##0.000##");
            txtUHFEnd.Text = Properties.Settings.Default.UHFGraphHigh.ToString("##0.000##");
            // This must be the last call before the flag is cleared. The assignments above fire
            // CheckedChanged handlers that pass true, and this call cancels that so a freshly
            // opened form starts clean.
            OptionsDirty(false);
            blnLoading = false;
        }

        private void cmdResetToDefaults_Click(object sender, EventArgs e)
        {
            // Settings.Reset restores every setting to its default value at once, including
            // GraphEnable and the stored broadcast types. Unlike the control edits, this is not
            // undone by Cancel. Coord itself is not changed until Persist_Changes runs.
            Properties.Settings.Default.Reset();
            // The values are copied straight into the boxes. Setting Text does not raise Leave, so
            // the red or black colour that TextBox_Leave set earlier is left unchanged.
            txtUHFIMD3.Text = Properties.Settings.Default.UHFIMD3.ToString("##0.000##");
            txtUHFIMD3Tx3.Text = Properties.Settings.Default.UHFIMD3TX3.ToString("##0.000##");
            txtUHFIMD5.Text = Properties.Settings.Default.UHFIMD5.ToString("##0.000##");
            txtUHFIMD7.Text = Properties.Settings.Default.UHFIMD7.ToString("##0.000##");
            txtUHFBandwidth.Text = Properties.Settings.Default.UHFBANDWIDTH.ToString("##0.000##");
            txtVHFIMD3.Text = Properties.Settings.Default.VHFIMD3.ToString("##0.000##");
            txtVHFIMD3Tx3.Text = Properties.Settings.Default.VHFIMD3TX3.ToString("##0.000##");
            txtVHFIMD5.Text = Properties.Settings.Default.VHFIMD5.ToString("##0.000##");
            txtVHFIMD7.Text = Properties.Settings.Default.VHFIMD7.ToString("##0.000##");
            txtVHFBandwidth.Text = Properties.Settings.Default.VHFBANDWIDTH.ToString("##0.000##");
            txtPictureLowSep.Text = Properties.Settings.Default.PICTURELOWSep.ToString("##0.000##");
            txtPictureHighSep.Text = Properties.Settings.Default.PICTUREHIGHSep.ToString("##0.000##");
            txtColorSep.Text = Properties.Settings.Default.COLORSep.ToString("##0.000##");
            txtIMDWindowBypass.Text = Properties.Settings.Default.BypassWindow_3rd.ToString("##0.000##");
            cbIMDWindowEnable.Checked = Properties.Settings.Default.Enable3rdBypassWindow;
            txt3TxIMDWindowBypass.Text = Properties.Settings.Default.BypassWindow_3tx3rd.ToString("##0.000##");
            cb3TxIMDWindowEnable.Checked = Properties.Settings.Default.Enable3TX3rdBypassWindow;
            optIMD3Enable.Checked = Properties.Settings.Default.TestIMD3;
            optIMD3TX3Enable.Checked = Properties.Settings.Default.TestIMD3tx3;
            optIMD5Enable.Checked = Properties.Settings.Default.TestIMD5;
            optIMD7Enable.Checked = Properties.Settings.Default.TestIMD7;
            optTestActiveSpectrumEnable.Checked = Properties.Settings.Default.TestActiveSpectrum;
            optTestColor.Checked = Properties.Settings.Default.TestColor;
            // The flag is raised only around the combo box assignments. The checkbox handlers
            // above and below still run, but they only mark the form dirty.
            blnLoading = true;
            // The setting holds the enum's numeric value. It is cast back to the enum, turned into
            // its display name and then looked up in the combo box items.
            cboAnalogType.SelectedIndex = cboAnalogType.Items.IndexOf(clsCoordination.Analog_Type_Name((clsCoordination.Analog_Broadcast_Type)Properties.Settings.Default.AnalogBroadcastType));
            cboDigitalType.SelectedIndex = cboDigitalType.Items.IndexOf(clsCoordination.Digital_Type_Name((clsCoordination.Digital_Broadcast_Type)Properties.Settings.Default.DigitalBroadcastType));
            blnLoading = false;
            cmdFreqColor.BackColor = Properties.Settings.Default.Freq_Color;
            cmdDTVColor.BackColor = Properties.Settings.Default.DTV_Color;
            cmdNTSCColor.BackColor = Properties.Settings.Default.NTSC_Color;
            cmdTVCHLinesColor.BackColor = Properties.Settings.Default.TV_Ch_Color;
            cmdActiveAreaColor.BackColor = Properties.Settings.Default.ActiveColor;
            cmdBackGroundColor.BackColor = Properties.Settings.Default.Graph_Background_Color;
            cmdIMD3Color.BackColor = Properties.Settings.Default.IMD3_Color;
            cmdIMD3tx3Color.BackColor = Properties.Settings.Default.IMD3tx3_Color;
            cmdIMD5Color.BackColor = Properties.Settings.Default.IMD5_Color;
            cmdCandidateColor.BackColor = Properties.Settings.Default.Candidate_Color;
            cmdSweepDataColor.BackColor = Properties.Settings.Default.Graph_Sweep_Data_Color;
            txtVHFStart.Text = Properties.Settings.Default.VHFGraphLow.ToString("##0.000##");
            txtVHFEnd.Text = Properties.Settings.Default.VHFGraphHigh.ToString("##0.000##");
            txtUHFStart.Text = Properties.Settings.Default.UHFGraphLow.ToString("##0.000##");
            txtUHFEnd.Text = Properties.Settings.Default.UHFGraphHigh.ToString("##0.000##");
            // This is set to true directly rather than read from Settings; the binding then writes
            // true into GraphEnable.
            cbDisplayGraphs.Checked = true;
            cbDisplayTVChLines.Checked = Properties.Settings.Default.GraphTVChLines;
            cbWarningAreas.Checked = Properties.Settings.Default.GraphWarningLines;
            cbIMD3Lines.Checked = Properties.Settings.Default.GraphIMD3;
            cbIMD3tx3Lines.Checked = Properties.Settings.Default.GraphIMD3tx3;
            cbIMD5Lines.Checked = Properties.Settings.Default.GraphIMD5;
            cbDTVColor.Checked = Properties.Settings.Default.GraphDTV;
            cbNTSCColor.Checked = Properties.Settings.Default.GraphNTSC;
            cbCandidateFreqs.Checked = Properties.Settings.Default.GraphCandidate;
            cbSweepData.Checked = Properties.Settings.Default.GraphSweepData;
            cbModelFreqRange.Checked = Properties.Settings.Default.GraphModelFreqRange;
            // Marks the form dirty even if every value matched, so OK and Apply can save the
            // defaults into Coord.
            OptionsDirty(true);
        }

        private void GraphColor_Click(object sender, EventArgs e)
        {
            // set color settings
            using (ColorDialog colorDialog = new ColorDialog())
            {

                // The sender is always one of the colour buttons wired in InitializeComponent, so
                // the cast cannot fail for those controls.
                Button btnSender = new Button();
                btnSender = (Button)sender;
                // The dialog opens on the button's current colour, so pressing OK without picking
                // a new one keeps that colour but still marks the form dirty.
                colorDialog.Color = btnSender.BackColor;

                // If the dialog is cancelled, both the colour and the dirty state stay as they
                // were. The using block disposes the dialog on both paths.
                if (colorDialog.ShowDialog() == DialogResult.OK)
                {
                    btnSender.BackColor = colorDialog.Color;
                    OptionsDirty(true);
                }
            }
        }

        /// <summary>
        /// Shared by every graph checkbox, including cbDisplayGraphs. It only marks the form dirty;
        /// the values are read later by Persist_Changes.
        /// </summary>
        private void GraphOption_CheckedChanged(object sender, EventArgs e)
        {
            OptionsDirty(true);
        }

        private void TextBox_Leave(object sender, EventArgs e)
        {
            // Shared by all nineteen numeric boxes. Each wired box has a case in the switch below,
            // so the comparison value is never left at its default of zero for them.
            TextBox txtBox = (TextBox)sender;
            // Holds the value now stored in Settings or Coord for this box, which is used both to
            // restore an empty box and to decide its colour.
            decimal blnOriginalValue = default;
            // Graph-range boxes are compared with Settings, and every other box with Coord,
            // matching where Persist_Changes writes each one.
            switch (txtBox.Name)
            {
                case "txtVHFStart":
                    blnOriginalValue = Properties.Settings.Default.VHFGraphLow;
                    break;
                case "txtVHFEnd":
                    blnOriginalValue = Properties.Settings.Default.VHFGraphHigh;
                    break;
                case "txtUHFStart":
                    blnOriginalValue = Properties.Settings.Default.UHFGraphLow;
                    break;
                case "txtUHFEnd":
                    blnOriginalValue = Properties.Settings.Default.UHFGraphHigh;
                    break;
                case "txtIMDWindowBypass":
                    blnOriginalValue = Coord.IMDWindow;
                    break;
                case "txt3TxIMDWindowBypass":
                    blnOriginalValue = Coord.IMDWindow_3TX3;
                    break;
                case "txtVHFIMD3":
                    blnOriginalValue = Coord.VHFIMD3;
                    break;
                case "txtVHFIMD3Tx3":
                    blnOriginalValue = Coord.VHFIMD3tx3;
                    break;
                case "txtVHFIMD5":
                    blnOriginalValue = Coord.VHFIMD5;
                    break;
                case "txtVHFIMD7":
                    blnOriginalValue = Coord.VHFIMD7;
                    break;
                case "txtVHFBandwidth":
                    blnOriginalValue = Coord.VHFBANDWIDTH;
                    break;
                case "txtUHFIMD3":
                    blnOriginalValue = Coord.UHFIMD3;
                    break;
                case "txtUHFIMD3Tx3":
                    blnOriginalValue = Coord.UHFIMD3tx3;
                    break;
                case "txtUHFIMD5":
                    blnOriginalValue = Coord.UHFIMD5;
                    break;
                case "txtUHFIMD7":
                    blnOriginalValue = Coord.UHFIMD7;
                    break;
                case "txtUHFBandwidth":
                    blnOriginalValue = Coord.UHFBANDWIDTH;
                    break;
                case "txtPictureHighSep":
                    blnOriginalValue = Coord.PictureHighSep;
                    break;
                case "txtPictureLowSep":
                    blnOriginalValue = Coord.PictureLowSep;
                    break;
                case "txtColorSep":
                    blnOriginalValue = Coord.ColorSep;
                    break;
            }

            // field cannot be null or empty
            if (string.IsNullOrEmpty(txtBox.Text.Trim()))
            {
                MessageBox.Show(DRALAVIA.Properties.Resources.frmoptionsTextboxLeaveMsgboxValue01);
                // The stored value replaces the empty text and then passes through the parse
                // below, so the box ends up formatted and black. For example, an empty txtVHFIMD3
                // with Coord.VHFIMD3 = 0.5 becomes "0.500".
                txtBox.Text = blnOriginalValue.ToString();
                txtBox.Focus();
            }

            // make sure input is a number
            if (!decimal.TryParse(txtBox.Text.Trim(), System.Globalization.NumberStyles.AllowLeadingSign | System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.CurrentCulture, out decimal numericInput))
            {
                // Only a leading sign and a decimal point are allowed, in the current culture's
                // format. Thousands separators and exponents are rejected; for example, "1,000.5"
                // fails under a culture that uses "." as the decimal point.
                MessageBox.Show(DRALAVIA.Properties.Resources.frmoptionsTextboxLeaveMsgboxValue02, DRALAVIA.Properties.Resources.frmoptionsTextboxLeaveMsgboxTitle02, MessageBoxButtons.OK);
                // Focus is sent back to the box, and the method returns without reformatting,
                // recolouring or marking the form dirty, so the invalid text stays in the box.
                txtBox.Focus();
                return;
            }

            // Format input value
            txtBox.Text = numericInput.ToString("##0.000##");

            // Change color if modifty default value
            if (numericInput != blnOriginalValue)
            {
                // Red marks a value that differs from the stored one. For example, with a stored
                // 0.5, typing "0.6" turns the box red, while "0.500" equals the stored value and
                // shows black. Only a difference marks the form dirty.
                txtBox.ForeColor = Color.Red;
                OptionsDirty(true);
            }
            else
            {
                // Returning to the stored value turns the box black again but does not clear the
                // dirty state that an earlier edit set.
                txtBox.ForeColor = Color.Black;
            }
        }

        /// <summary>
        /// Keeps the bypass box and its two labels enabled only while the option is checked. The
        /// box keeps its value while disabled.
        /// </summary>
        private void cbIMDWindowEnable_CheckedChanged(object sender, EventArgs e)
        {
            txtIMDWindowBypass.Enabled = cbIMDWindowEnable.Checked;
            lblIMDWindowPre.Enabled = cbIMDWindowEnable.Checked;
            lblIMDWindowPost.Enabled = cbIMDWindowEnable.Checked;
            OptionsDirty(true);
        }

        /// <summary>
        /// Same rule as cbIMDWindowEnable_CheckedChanged, applied to the window used for the
        /// three-transmitter third-order test.
        /// </summary>
        private void cb3TxIMDWindowEnable_CheckedChanged(object sender, EventArgs e)
        {
            txt3TxIMDWindowBypass.Enabled = cb3TxIMDWindowEnable.Checked;
            lbl3TxIMDWindowPre.Enabled = cb3TxIMDWindowEnable.Checked;
            lbl3TxIMDWindowPost.Enabled = cb3TxIMDWindowEnable.Checked;
            OptionsDirty(true);
        }

        /// <summary>
        /// The key is suppressed whenever Program.IsNotNumericOrControl returns true for it.
        /// </summary>
        private void TextBox_KeyDown(object sender, KeyEventArgs e)
        {
            e.SuppressKeyPress = Program.IsNotNumericOrControl(e);
        }

        /// <summary>
        /// Shared by the test-enable checkboxes and optTestColor; it only marks the form dirty.
        /// </summary>
        private void optIMD3Enable_CheckedChanged(object sender, EventArgs e)
        {
            OptionsDirty(true);
        }

        /// <summary>
        /// Refills only the IMD-tab controls from Settings as they are stored, without calling
        /// Reset, so values saved with the set-as-user-default buttons come back. The graph tab and
        /// the broadcast types are left untouched, and Coord changes only when Persist_Changes
        /// runs.
        /// </summary>
        private void cmdResetToUserDefault_Click(object sender, EventArgs e)
        {
            txtUHFIMD3.Text = Properties.Settings.Default.UHFIMD3.ToString("##0.000##");
            txtUHFIMD3Tx3.Text = Properties.Settings.Default.UHFIMD3TX3.ToString("##0.000##");
            txtUHFIMD5.Text = Properties.Settings.Default.UHFIMD5.ToString("##0.000##");
            txtUHFIMD7.Text = Properties.Settings.Default.UHFIMD7.ToString("##0.000##");
            txtUHFBandwidth.Text = Properties.Settings.Default.UHFBANDWIDTH.ToString("##0.000##");
            txtVHFIMD3.Text = Properties.Settings.Default.VHFIMD3.ToString("##0.000##");
            txtVHFIMD3Tx3.Text = Properties.Settings.Default.VHFIMD3TX3.ToString("##0.000##");
            txtVHFIMD5.Text = Properties.Settings.Default.VHFIMD5.ToString("##0.000##");
            txtVHFIMD7.Text = Properties.Settings.Default.VHFIMD7.ToString("##0.000##");
            txtVHFBandwidth.Text = Properties.Settings.Default.VHFBANDWIDTH.ToString("##0.000##");
            txtPictureLowSep.Text = Properties.Settings.Default.PICTURELOWSep.ToString("##0.000##");
            txtPictureHighSep.Text = Properties.Settings.Default.PICTUREHIGHSep.ToString("##0.000##");
            txtColorSep.Text = Properties.Settings.Default.COLORSep.ToString("##0.000##");
            txtIMDWindowBypass.Text = Properties.Settings.Default.BypassWindow_3rd.ToString("##0.000##");
            cbIMDWindowEnable.Checked = Properties.Settings.Default.Enable3rdBypassWindow;
            txt3TxIMDWindowBypass.Text = Properties.Settings.Default.BypassWindow_3tx3rd.ToString("##0.000##");
            cb3TxIMDWindowEnable.Checked = Properties.Settings.Default.Enable3TX3rdBypassWindow;
            optIMD3Enable.Checked = Properties.Settings.Default.TestIMD3;
            optIMD3TX3Enable.Checked = Properties.Settings.Default.TestIMD3tx3;
            optIMD5Enable.Checked = Properties.Settings.Default.TestIMD5;
            optIMD7Enable.Checked = Properties.Settings.Default.TestIMD7;
            optTestActiveSpectrumEnable.Checked = Properties.Settings.Default.TestActiveSpectrum;
            optTestColor.Checked = Properties.Settings.Default.TestColor;            
            OptionsDirty(true);
        }

        /// <summary>
        /// Unlike the other resets, this writes the stored broadcast types straight into Coord, so
        /// they take effect without OK or Apply. The combo boxes are then reselected from Coord's
        /// names while blnLoading suppresses the change prompt.
        /// </summary>
        private void cmdResetToUserDefault2_Click(object sender, EventArgs e)
        {
            Coord.AnalogBroadcastType = (clsCoordination.Analog_Broadcast_Type)Properties.Settings.Default.AnalogBroadcastType;
            Coord.DigitalBroadcastType = (clsCoordination.Digital_Broadcast_Type)Properties.Settings.Default.DigitalBroadcastType;
            blnLoading = true;
            cboAnalogType.SelectedIndex = cboAnalogType.Items.IndexOf(clsCoordination.GetSingleton().AnalogBroadcastTypeName);
            cboDigitalType.SelectedIndex = cboDigitalType.Items.IndexOf(clsCoordination.GetSingleton().DigitalBroadcastTypeName);
            blnLoading = false;
        }

        /// <summary>
        /// Persists the controls first, including validation, so Coord holds the edited values when
        /// it writes them to Settings. If validation fails, nothing is written.
        /// </summary>
        private void cmdSetAsUserDefault_Click(object sender, EventArgs e)
        {
            if (Persist_Changes())
            {
                Coord.Write_User_Parameters_To_My_Settings();
            }
        }

        /// <summary>
        /// Returns at once while code is filling the combo boxes. Otherwise, if Coord already holds
        /// any NTSC or DTV entries, it asks for confirmation before accepting the new type.
        /// </summary>
        private void cboAnalogType_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (blnLoading)
            {
                return;
            }
            if (Coord.NTSCCollection.Count > 0 || Coord.DTVCollection.Count > 0)
            {
                if (MessageBox.Show(string.Format(DRALAVIA.Properties.Resources.frmoptionsChangingBroadcastTypeMsgboxValue, Environment.NewLine), DRALAVIA.Properties.Resources.frmoptionsChangingBroadcastTypeMsgboxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.No)
                {
                    // Answering No selects Coord's current type again. The flag stops that
                    // reselection from re-entering this handler and asking a second time.
                    blnLoading = true;
                    cboAnalogType.SelectedIndex = cboAnalogType.Items.IndexOf(clsCoordination.GetSingleton().AnalogBroadcastTypeName);
                    blnLoading = false;
                    return;
                }
            }
            // Accepting only marks the form dirty; AnalogBroadcastType changes in Coord when
            // Persist_Changes runs.
            OptionsDirty(true);

        }

        /// <summary>
        /// Same flow as the analog handler, except that only entries in DTVCollection trigger the
        /// confirmation.
        /// </summary>
        private void cboDigitalType_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (blnLoading)
            {
                return;
            }
            if (Coord.DTVCollection.Count > 0)
            {
                if (MessageBox.Show(string.Format(DRALAVIA.Properties.Resources.frmoptionsChangingBroadcastTypeMsgboxValue, Environment.NewLine), DRALAVIA.Properties.Resources.frmoptionsChangingBroadcastTypeMsgboxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.No)
                {
                    blnLoading = true;
                    // Restores Coord's current digital type under the flag, which leaves the
                    // form's dirty state unchanged.
                    cboDigitalType.SelectedIndex = cboDigitalType.Items.IndexOf(clsCoordination.GetSingleton().DigitalBroadcastTypeName);
                    blnLoading = false;
                    return;
                }
            }
            OptionsDirty(true);
        }
    }
}
