/*
 * Builds the main ribbon window's controls, wires their events to handlers defined elsewhere in
 * the class, and loads captions, images and layout from resources, all between
 * BeginInit/SuspendLayout and EndInit/ResumeLayout.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Windows.Forms;

#region
using System.Drawing;
using System.Diagnostics;
using System.Security.Permissions;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing.Imaging;
using System.Resources;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraEditors.Controls;
using System.Runtime.Serialization.Formatters.Soap;
using System.Data;

#endregion

namespace DRALAVIA
{
    public partial class FrmMain : DevExpress.XtraBars.Ribbon.RibbonForm
    {



        #region "Windows Form Designer generated code "
        /// <summary>
        /// The debugger steps over this setup code; breakpoints in the wired handlers still hit.
        /// </summary>
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmMain));
            this.RibbonControl = new DevExpress.XtraBars.Ribbon.RibbonControl();
            this.rMainAppMenu = new DevExpress.XtraBars.Ribbon.ApplicationMenu(components);
            this.ppcBottomMenu = new DevExpress.XtraBars.PopupControlContainer(components);
            this.btnLicense = new System.Windows.Forms.LinkLabel();
            this.btnExit = new System.Windows.Forms.LinkLabel();
            this.rbtnNew = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnOpen = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnSave = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnSaveAs = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnPrint = new DevExpress.XtraBars.BarButtonItem();
            this.pmPrintFormat = new DevExpress.XtraBars.PopupMenu(components);
            this.mnuFormatFreqOnly = new DevExpress.XtraBars.BarCheckItem();
            this.mnuFormatNormal = new DevExpress.XtraBars.BarCheckItem();
            this.mnuFormatMasterList = new DevExpress.XtraBars.BarCheckItem();
            this.mnuFormatCombined = new DevExpress.XtraBars.BarCheckItem();
            this.mnuFormatComplete = new DevExpress.XtraBars.BarCheckItem();
            this.mnuFormatMasterWithContact = new DevExpress.XtraBars.BarCheckItem();
            this.rbtnPrintPreview = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnSaveReportAs = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnHelp = new DevExpress.XtraBars.BarSubItem();
            this.rbtnHelpContents = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnHelpIndex = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnHelpSearch = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnCheckForUpdates = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnShowAbout = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnExit = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnSelectAllText = new DevExpress.XtraBars.BarButtonItem();
            this.ppcRightMenu = new DevExpress.XtraBars.PopupControlContainer(components);
            this.ppcRightMenuLayoutPanel = new System.Windows.Forms.FlowLayoutPanel();
            this.lblMRUList = new DevExpress.XtraEditors.LabelControl();
            this.BarAndDockingController1 = new DevExpress.XtraBars.BarAndDockingController(components);
            this.RibbonImageCollectionSmall = new DevExpress.Utils.ImageCollection(components);
            this.rbtnTVWizard = new DevExpress.XtraBars.BarButtonItem();
            this.rcboMake = new DevExpress.XtraBars.BarEditItem();
            this.rcboMakeEditor = new DevExpress.XtraEditors.Repository.RepositoryItemComboBox();
            this.rcboModel = new DevExpress.XtraBars.BarEditItem();
            this.rcboModelEditor = new DevExpress.XtraEditors.Repository.RepositoryItemComboBox();
            this.rcboRange = new DevExpress.XtraBars.BarEditItem();
            this.rcboRangeEditor = new DevExpress.XtraEditors.Repository.RepositoryItemComboBox();
            this.bbiHelp = new DevExpress.XtraBars.BarButtonItem();
            this.rTrackBarTestOptions = new DevExpress.XtraBars.BarEditItem();
            this.riTrackBarTestOptions = new DevExpress.XtraEditors.Repository.RepositoryItemTrackBar();
            this.rChkSpringBack = new DevExpress.XtraBars.BarCheckItem();
            this.rlblCalcOptionsDescription = new DevExpress.XtraBars.BarStaticItem();
            this.rtbStart = new DevExpress.XtraBars.BarEditItem();
            this.rtbStartEditor = new DevExpress.XtraEditors.Repository.RepositoryItemTextEdit();
            this.rtbStop = new DevExpress.XtraBars.BarEditItem();
            this.rtbStopEditor = new DevExpress.XtraEditors.Repository.RepositoryItemTextEdit();
            this.rbbgSingleOrRange = new DevExpress.XtraBars.BarButtonGroup();
            this.rchkSingle = new DevExpress.XtraBars.BarCheckItem();
            this.rchkRange = new DevExpress.XtraBars.BarCheckItem();
            this.rcboChannel = new DevExpress.XtraBars.BarEditItem();
            this.rcboChannelEditor = new DevExpress.XtraEditors.Repository.RepositoryItemComboBox();
            this.rbtnTest = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnUndo = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnRecalculate = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnLicense = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnCustomerInfo = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnTVStations = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnUserDefinedModels = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnImportZone = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnImportCSV = new DevExpress.XtraBars.BarButtonItem();
            this.rmnuImportSweepData = new DevExpress.XtraBars.BarSubItem();
            this.rbtnImportSweepData = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnClearSweepData = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnShow_frmSweepMetadata = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnImportBTR1 = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnShowALTAVANDatabaseForm = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnViewALTAVANReport = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnTestCode = new DevExpress.XtraBars.BarButtonItem();
            this.sbProgress = new DevExpress.XtraBars.BarEditItem();
            this.sbProgressEditor = new DevExpress.XtraEditors.Repository.RepositoryItemProgressBar();
            this.sbPanel1 = new DevExpress.XtraBars.BarStaticItem();
            this.sbPanel2 = new DevExpress.XtraBars.BarStaticItem();
            this.rbtnViewListOfModels = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnViewBroadcastChart = new DevExpress.XtraBars.BarButtonItem();
            this.rchkShowGraph = new DevExpress.XtraBars.BarCheckItem();
            this.rbtnShowFrmOptions = new DevExpress.XtraBars.BarButtonItem();
            this.rchkColorCarrier = new DevExpress.XtraBars.BarCheckItem();
            this.rtbStep = new DevExpress.XtraBars.BarEditItem();
            this.rtbStepEditor = new DevExpress.XtraEditors.Repository.RepositoryItemTextEdit();
            this.rbtnMoveAll = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnMoveSelected = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnExportModel = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnCreateChannelMapInDB = new DevExpress.XtraBars.BarButtonItem();
            this.rbtnEditActiveSpectrum = new DevExpress.XtraBars.BarButtonItem();
            this.rpcProperties = new DevExpress.XtraBars.Ribbon.RibbonPageCategory();
            this.rpageHome = new DevExpress.XtraBars.Ribbon.RibbonPage();
            this.rpgTVWizard = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgModels = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgFrequencies = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgPrint = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgHomeTestOptions = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpageEdit = new DevExpress.XtraBars.Ribbon.RibbonPage();
            this.rpgCoordinationInfo = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgUserDefinedModels = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgImport = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgOptions = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpageView = new DevExpress.XtraBars.Ribbon.RibbonPage();
            this.rpgReports = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgGraphOptions = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpProperties = new DevExpress.XtraBars.Ribbon.RibbonPage();
            this.rpgPOC = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpGartatia = new DevExpress.XtraBars.Ribbon.RibbonPage();
            this.rpgTestCode = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.RibbonStatusBar1 = new DevExpress.XtraBars.Ribbon.RibbonStatusBar();
            this.rpgTelex = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgALTAVAN = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.rpgTestOptions = new DevExpress.XtraBars.Ribbon.RibbonPageGroup();
            this.pnlGraphs = new System.Windows.Forms.Panel();
            this.pbUHFGraph = new System.Windows.Forms.PictureBox();
            this.GraphContextMenuStrip = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.cmsiGraphReCalcEntry = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiGraphForceReCalcEntry = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiGraphRangeSearch = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiGraphChangeStatus = new System.Windows.Forms.ToolStripMenuItem();
            this.cMnuGraphSetStatusNormal = new System.Windows.Forms.ToolStripMenuItem();
            this.cMnuGraphSetStatusFreqChanged = new System.Windows.Forms.ToolStripMenuItem();
            this.cMnuGraphSetStatusManuallyAccepted = new System.Windows.Forms.ToolStripMenuItem();
            this.cMnuGraphSetStatusNotCoord = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiGraphLockEntry = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiGraphLock_Inherit = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiGraphLock_Unlocked = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiGraphLock_Locked = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiGraphRemoveEntry = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.cmsiSetAsNTSC = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiSetAsDTV = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiToggleCellularBlock = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiEditActiveSpectrum = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.cmsiCopyToClipboard = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.cmsiUnZoom = new System.Windows.Forms.ToolStripMenuItem();
            this.splGraphSplitter = new System.Windows.Forms.Splitter();
            this.pbVHFGraph = new System.Windows.Forms.PictureBox();
            this.splGraphTopSplitter = new System.Windows.Forms.Splitter();
            this.pnlMain = new System.Windows.Forms.Panel();
            this.TabControl1 = new System.Windows.Forms.TabControl();
            this.TabPageCandidates = new System.Windows.Forms.TabPage();
            this.lvListView = new System.Windows.Forms.ListView();
            this.colFreq = new System.Windows.Forms.ColumnHeader();
            this.colMake = new System.Windows.Forms.ColumnHeader();
            this.colModel = new System.Windows.Forms.ColumnHeader();
            this.colRange = new System.Windows.Forms.ColumnHeader();
            this.colChannel = new System.Windows.Forms.ColumnHeader();
            this.colTVChannel = new System.Windows.Forms.ColumnHeader();
            this.colDeltaFreq_Coord = new System.Windows.Forms.ColumnHeader();
            this.colDeltaFreq_All = new System.Windows.Forms.ColumnHeader();
            this.LVContextMenuStrip = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.cmsiLVMoveSelected = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiLVMoveAll = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiLVSep1 = new System.Windows.Forms.ToolStripSeparator();
            this.cmsiLVSelectAll = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiLVClearSelected = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiLVClearCandidateList = new System.Windows.Forms.ToolStripMenuItem();
            this.pnlListViewlbl = new System.Windows.Forms.Panel();
            this.lblListView = new System.Windows.Forms.Label();
            this.TabPageProperties = new System.Windows.Forms.TabPage();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.pnlProperties = new System.Windows.Forms.Panel();
            this.lblPropertyLockStatus = new System.Windows.Forms.Label();
            this.cboLockStatus = new System.Windows.Forms.ComboBox();
            this.txtPropertyTVChannel = new System.Windows.Forms.TextBox();
            this.lblPropertyTVChannel = new System.Windows.Forms.Label();
            this.txtPropertyFreq = new System.Windows.Forms.TextBox();
            this.txtProperty7thSpace = new System.Windows.Forms.TextBox();
            this.lblPropertyFreq = new System.Windows.Forms.Label();
            this.cboPropertyPOCName = new System.Windows.Forms.ComboBox();
            this.cboPropertyStatus = new System.Windows.Forms.ComboBox();
            this.txtPOCEmail = new System.Windows.Forms.TextBox();
            this.txtPOCPhone = new System.Windows.Forms.TextBox();
            this.txtPOCOrganization = new System.Windows.Forms.TextBox();
            this.lblPOCName = new System.Windows.Forms.Label();
            this.lblPOCOrganization = new System.Windows.Forms.Label();
            this.lblPOCEmail = new System.Windows.Forms.Label();
            this.lblPOCPhone = new System.Windows.Forms.Label();
            this.txtPropertyBandwidth = new System.Windows.Forms.TextBox();
            this.lblPropertyBandwidth = new System.Windows.Forms.Label();
            this.txtPropertyDownRange = new System.Windows.Forms.TextBox();
            this.lblPropertyDownRange = new System.Windows.Forms.Label();
            this.txtPropertyUpRange = new System.Windows.Forms.TextBox();
            this.lblPropertyUpRange = new System.Windows.Forms.Label();
            this.lblProperty3TX3rdSpace = new System.Windows.Forms.Label();
            this.txtProperty3TX3rdSpace = new System.Windows.Forms.TextBox();
            this.lblProperty7thSpace = new System.Windows.Forms.Label();
            this.txtProperty5thSpace = new System.Windows.Forms.TextBox();
            this.lblProperty5thSpace = new System.Windows.Forms.Label();
            this.txtProperty3rdSpace = new System.Windows.Forms.TextBox();
            this.lblProperty3rdSpace = new System.Windows.Forms.Label();
            this.txtPropertyModel = new System.Windows.Forms.TextBox();
            this.txtPropertyRange = new System.Windows.Forms.TextBox();
            this.txtPropertyName = new System.Windows.Forms.TextBox();
            this.lblPropertyModel = new System.Windows.Forms.Label();
            this.lblPropertyName = new System.Windows.Forms.Label();
            this.lblPropertyStatus = new System.Windows.Forms.Label();
            this.lblPropertyRange = new System.Windows.Forms.Label();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.cmdEditUnit = new System.Windows.Forms.Button();
            this.cmdApply = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.TabPageShowInfo = new System.Windows.Forms.TabPage();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.Panel2 = new System.Windows.Forms.Panel();
            this.txtShow = new System.Windows.Forms.TextBox();
            this.CustomerBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.txtPhone = new System.Windows.Forms.TextBox();
            this.txtEmail = new System.Windows.Forms.TextBox();
            this.txtPOC = new System.Windows.Forms.TextBox();
            this.txtCustName = new System.Windows.Forms.TextBox();
            this.lblNotes = new System.Windows.Forms.Label();
            this.lblShow = new System.Windows.Forms.Label();
            this.lblPhone = new System.Windows.Forms.Label();
            this.lblEmail = new System.Windows.Forms.Label();
            this.lblPOC = new System.Windows.Forms.Label();
            this.lblCustName = new System.Windows.Forms.Label();
            this.txtNotes = new System.Windows.Forms.TextBox();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.lblDTV = new System.Windows.Forms.Label();
            this.lblNTSC = new System.Windows.Forms.Label();
            this.Label4 = new System.Windows.Forms.Label();
            this.lblLocationLabel = new System.Windows.Forms.Label();
            this.lblLocation = new System.Windows.Forms.Label();
            this.splMainSplitter = new System.Windows.Forms.Splitter();
            this.pnlTreeviewMain = new System.Windows.Forms.Panel();
            this.pnlTreeviewTV = new System.Windows.Forms.Panel();
            this.TreeView = new System.Windows.Forms.TreeView();
            this.TVContextMenuStrip = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.cmsiTVAddZone = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVSetActiveZone = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVReCalcEntry = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVForceReCalcEntry = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVRangeSearch = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVChangeStatus = new System.Windows.Forms.ToolStripMenuItem();
            this.cMnuTVSetStatusNormal = new System.Windows.Forms.ToolStripMenuItem();
            this.cMnuTVSetStatusFreqChanged = new System.Windows.Forms.ToolStripMenuItem();
            this.cMnuTVSetStatusManuallyAccepted = new System.Windows.Forms.ToolStripMenuItem();
            this.cMnuTVSetStatusNotCoord = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVLockEntry = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVLock_Inherit = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVLock_UnLocked = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVLock_Locked = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVRemoveEntry = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVExportZone = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVSep1 = new System.Windows.Forms.ToolStripSeparator();
            this.cmsiTVRefreshList = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsiTVSep2 = new System.Windows.Forms.ToolStripSeparator();
            this.cmsiTVProperties = new System.Windows.Forms.ToolStripMenuItem();
            this.ilTreeViewImages = new System.Windows.Forms.ImageList(this.components);
            this.pnlTreeviewLbl = new System.Windows.Forms.Panel();
            this.lblTreeView = new System.Windows.Forms.Label();
            this.HelpProvider1 = new System.Windows.Forms.HelpProvider();
            this.NotifyIcon = new System.Windows.Forms.NotifyIcon(this.components);
            this.ToolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.BarStaticItem3 = new DevExpress.XtraBars.BarStaticItem();
            this.BarStaticItem2 = new DevExpress.XtraBars.BarStaticItem();
            this.BarStaticItem1 = new DevExpress.XtraBars.BarStaticItem();
            ((System.ComponentModel.ISupportInitialize)(this.RibbonControl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rMainAppMenu)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ppcBottomMenu)).BeginInit();
            this.ppcBottomMenu.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pmPrintFormat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ppcRightMenu)).BeginInit();
            this.ppcRightMenu.SuspendLayout();
            this.ppcRightMenuLayoutPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.BarAndDockingController1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.RibbonImageCollectionSmall)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rcboMakeEditor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rcboModelEditor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rcboRangeEditor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.riTrackBarTestOptions)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rtbStartEditor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rtbStopEditor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rcboChannelEditor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.sbProgressEditor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rtbStepEditor)).BeginInit();
            this.pnlGraphs.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pbUHFGraph)).BeginInit();
            this.GraphContextMenuStrip.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pbVHFGraph)).BeginInit();
            this.pnlMain.SuspendLayout();
            this.TabControl1.SuspendLayout();
            this.TabPageCandidates.SuspendLayout();
            this.LVContextMenuStrip.SuspendLayout();
            this.pnlListViewlbl.SuspendLayout();
            this.TabPageProperties.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            this.pnlProperties.SuspendLayout();
            this.Panel1.SuspendLayout();
            this.TabPageShowInfo.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.Panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CustomerBindingSource)).BeginInit();
            this.GroupBox1.SuspendLayout();
            this.pnlTreeviewMain.SuspendLayout();
            this.pnlTreeviewTV.SuspendLayout();
            this.TVContextMenuStrip.SuspendLayout();
            this.pnlTreeviewLbl.SuspendLayout();
            this.SuspendLayout();
            // 
            // RibbonControl
            // 
            this.RibbonControl.ApplicationButtonDropDownControl = this.rMainAppMenu;
            this.RibbonControl.ApplicationButtonImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image")));
            resources.ApplyResources(this.RibbonControl, "RibbonControl");
            this.RibbonControl.AutoSizeItems = true;
            this.RibbonControl.Categories.AddRange(new DevExpress.XtraBars.BarManagerCategory[] {
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories"))),
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories1"))),
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories2"))),
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories3"))),
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories4"))),
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories5"))),
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories6"))),
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories7"))),
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories8"))),
            ((DevExpress.XtraBars.BarManagerCategory)(resources.GetObject("RibbonControl.Categories9")))});
            this.RibbonControl.Controller = this.BarAndDockingController1;
            this.RibbonControl.DataBindings.Add(new System.Windows.Forms.Binding("ToolbarLocation", global::DRALAVIA.Properties.Settings.Default, "QATLocation", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.RibbonControl.ExpandCollapseItem.Id = 0;
            this.RibbonControl.Images = this.RibbonImageCollectionSmall;
            this.RibbonControl.Items.AddRange(new DevExpress.XtraBars.BarItem[] {
            this.RibbonControl.SearchEditItem,
            this.RibbonControl.ExpandCollapseItem,
            this.rbtnTVWizard,
            this.rcboMake,
            this.rcboModel,
            this.rcboRange,
            this.bbiHelp,
            this.rTrackBarTestOptions,
            this.rChkSpringBack,
            this.rlblCalcOptionsDescription,
            this.rtbStart,
            this.rtbStop,
            this.rbbgSingleOrRange,
            this.rchkSingle,
            this.rchkRange,
            this.rcboChannel,
            this.rbtnTest,
            this.rbtnUndo,
            this.rbtnRecalculate,
            this.rbtnNew,
            this.rbtnOpen,
            this.rbtnSave,
            this.rbtnSaveAs,
            this.rbtnPrint,
            this.rbtnLicense,
            this.rbtnCustomerInfo,
            this.rbtnTVStations,
            this.rbtnUserDefinedModels,
            this.rbtnImportZone,
            this.rbtnImportCSV,
            this.rmnuImportSweepData,
            this.rbtnImportSweepData,
            this.rbtnClearSweepData,
            this.rbtnImportBTR1,
            this.rbtnShowALTAVANDatabaseForm,
            this.rbtnViewALTAVANReport,
            this.rbtnTestCode,
            this.sbProgress,
            this.sbPanel1,
            this.sbPanel2,
            this.rbtnHelp,
            this.rbtnHelpContents,
            this.rbtnHelpIndex,
            this.rbtnHelpSearch,
            this.rbtnCheckForUpdates,
            this.rbtnShowAbout,
            this.rbtnSaveReportAs,
            this.rbtnPrintPreview,
            this.rbtnExit,
            this.rbtnViewListOfModels,
            this.rbtnViewBroadcastChart,
            this.rchkShowGraph,
            this.rbtnShowFrmOptions,
            this.rchkColorCarrier,
            this.mnuFormatNormal,
            this.mnuFormatComplete,
            this.mnuFormatMasterList,
            this.mnuFormatCombined,
            this.mnuFormatFreqOnly,
            this.mnuFormatMasterWithContact,
            this.rtbStep,
            this.rbtnMoveAll,
            this.rbtnMoveSelected,
            this.rbtnExportModel,
            this.rbtnCreateChannelMapInDB,
            this.rbtnSelectAllText,
            this.rbtnEditActiveSpectrum,
            this.rbtnShow_frmSweepMetadata});
            this.RibbonControl.MaxItemId = 1;
            this.RibbonControl.Name = "RibbonControl";
            this.RibbonControl.PageCategories.AddRange(new DevExpress.XtraBars.Ribbon.RibbonPageCategory[] {
            this.rpcProperties});
            this.RibbonControl.PageHeaderItemLinks.Add(this.bbiHelp);
            this.RibbonControl.Pages.AddRange(new DevExpress.XtraBars.Ribbon.RibbonPage[] {
            this.rpageHome,
            this.rpageEdit,
            this.rpageView,
            this.rpProperties,
            this.rpGartatia});
            this.RibbonControl.QuickToolbarItemLinks.Add(this.rbtnTVWizard);
            this.RibbonControl.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.rcboMakeEditor,
            this.rcboModelEditor,
            this.rcboRangeEditor,
            this.riTrackBarTestOptions,
            this.rtbStartEditor,
            this.rtbStopEditor,
            this.rcboChannelEditor,
            this.sbProgressEditor,
            this.rtbStepEditor});
            this.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2013;
            this.HelpProvider1.SetShowHelp(this.RibbonControl, ((bool)(resources.GetObject("RibbonControl.ShowHelp"))));
            this.RibbonControl.StatusBar = this.RibbonStatusBar1;
            this.RibbonControl.ToolbarLocation = global::DRALAVIA.Properties.Settings.Default.QATLocation;
            // 
            // rMainAppMenu
            // 
            this.rMainAppMenu.BottomPaneControlContainer = this.ppcBottomMenu;
            this.rMainAppMenu.ItemLinks.Add(this.rbtnNew);
            this.rMainAppMenu.ItemLinks.Add(this.rbtnOpen);
            this.rMainAppMenu.ItemLinks.Add(this.rbtnSave);
            this.rMainAppMenu.ItemLinks.Add(this.rbtnSaveAs);
            this.rMainAppMenu.ItemLinks.Add(this.rbtnPrint, true);
            this.rMainAppMenu.ItemLinks.Add(this.rbtnPrintPreview);
            this.rMainAppMenu.ItemLinks.Add(this.rbtnSaveReportAs);
            this.rMainAppMenu.ItemLinks.Add(this.rbtnHelp, true);
            this.rMainAppMenu.ItemLinks.Add(this.rbtnExit);
            this.rMainAppMenu.ItemLinks.Add(this.rbtnSelectAllText);
            this.rMainAppMenu.Name = "rMainAppMenu";
            this.rMainAppMenu.Ribbon = this.RibbonControl;
            this.rMainAppMenu.RightPaneControlContainer = this.ppcRightMenu;
            this.rMainAppMenu.RightPaneWidth = 500;
            this.rMainAppMenu.ShowRightPane = true;
            // 
            // ppcBottomMenu
            // 
            resources.ApplyResources(this.ppcBottomMenu, "ppcBottomMenu");
            this.ppcBottomMenu.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.ppcBottomMenu.Controls.Add(this.btnLicense);
            this.ppcBottomMenu.Controls.Add(this.btnExit);
            this.ppcBottomMenu.Name = "ppcBottomMenu";
            this.ppcBottomMenu.Ribbon = this.RibbonControl;
            this.HelpProvider1.SetShowHelp(this.ppcBottomMenu, ((bool)(resources.GetObject("ppcBottomMenu.ShowHelp"))));
            // 
            // btnLicense
            // 
            resources.ApplyResources(this.btnLicense, "btnLicense");
            this.btnLicense.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
            this.btnLicense.LinkColor = System.Drawing.Color.Black;
            this.btnLicense.Name = "btnLicense";
            this.HelpProvider1.SetShowHelp(this.btnLicense, ((bool)(resources.GetObject("btnLicense.ShowHelp"))));
            this.btnLicense.TabStop = true;
            this.btnLicense.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.btnLicense_LinkClicked);
            // 
            // btnExit
            // 
            resources.ApplyResources(this.btnExit, "btnExit");
            this.btnExit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
            this.btnExit.LinkColor = System.Drawing.Color.Black;
            this.btnExit.Name = "btnExit";
            this.HelpProvider1.SetShowHelp(this.btnExit, ((bool)(resources.GetObject("btnExit.ShowHelp"))));
            this.btnExit.TabStop = true;
            this.btnExit.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.btnExit_LinkClicked);
            // 
            // rbtnNew
            // 
            resources.ApplyResources(this.rbtnNew, "rbtnNew");
            this.rbtnNew.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnNew.Id = 44;
            this.rbtnNew.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnNew.ImageOptions.DisabledImage")));
            this.rbtnNew.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnNew.ImageOptions.DisabledLargeImage")));
            this.rbtnNew.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnNew.ImageOptions.Image")));
            this.rbtnNew.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnNew.ImageOptions.LargeImage")));
            this.rbtnNew.ItemShortcut = new DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.N));
            this.rbtnNew.Name = "rbtnNew";
            this.rbtnNew.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnNew_ItemClick);
            // 
            // rbtnOpen
            // 
            resources.ApplyResources(this.rbtnOpen, "rbtnOpen");
            this.rbtnOpen.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnOpen.Id = 45;
            this.rbtnOpen.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnOpen.ImageOptions.DisabledImage")));
            this.rbtnOpen.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnOpen.ImageOptions.DisabledLargeImage")));
            this.rbtnOpen.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnOpen.ImageOptions.Image")));
            this.rbtnOpen.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnOpen.ImageOptions.LargeImage")));
            this.rbtnOpen.ItemShortcut = new DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.O));
            this.rbtnOpen.Name = "rbtnOpen";
            this.rbtnOpen.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnOpen_ItemClick);
            // 
            // rbtnSave
            // 
            resources.ApplyResources(this.rbtnSave, "rbtnSave");
            this.rbtnSave.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnSave.Id = 46;
            this.rbtnSave.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnSave.ImageOptions.DisabledImage")));
            this.rbtnSave.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnSave.ImageOptions.DisabledLargeImage")));
            this.rbtnSave.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnSave.ImageOptions.Image")));
            this.rbtnSave.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnSave.ImageOptions.LargeImage")));
            this.rbtnSave.ItemShortcut = new DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.S));
            this.rbtnSave.Name = "rbtnSave";
            this.rbtnSave.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnSave_ItemClick);
            // 
            // rbtnSaveAs
            // 
            resources.ApplyResources(this.rbtnSaveAs, "rbtnSaveAs");
            this.rbtnSaveAs.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnSaveAs.Id = 47;
            this.rbtnSaveAs.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnSaveAs.ImageOptions.DisabledImage")));
            this.rbtnSaveAs.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnSaveAs.ImageOptions.DisabledLargeImage")));
            this.rbtnSaveAs.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnSaveAs.ImageOptions.Image")));
            this.rbtnSaveAs.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnSaveAs.ImageOptions.LargeImage")));
            this.rbtnSaveAs.Name = "rbtnSaveAs";
            this.rbtnSaveAs.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnSaveAs_ItemClick);
            // 
            // rbtnPrint
            // 
            this.rbtnPrint.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown;
            resources.ApplyResources(this.rbtnPrint, "rbtnPrint");
            this.rbtnPrint.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnPrint.DropDownControl = this.pmPrintFormat;
            this.rbtnPrint.Id = 48;
            this.rbtnPrint.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnPrint.ImageOptions.DisabledImage")));
            this.rbtnPrint.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnPrint.ImageOptions.DisabledLargeImage")));
            this.rbtnPrint.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnPrint.ImageOptions.Image")));
            this.rbtnPrint.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnPrint.ImageOptions.LargeImage")));
            this.rbtnPrint.ItemShortcut = new DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.P));
            this.rbtnPrint.Name = "rbtnPrint";
            this.rbtnPrint.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnPrint_ItemClick);
            // 
            // pmPrintFormat
            // 
            this.pmPrintFormat.ItemLinks.Add(this.mnuFormatFreqOnly);
            this.pmPrintFormat.ItemLinks.Add(this.mnuFormatNormal);
            this.pmPrintFormat.ItemLinks.Add(this.mnuFormatMasterList);
            this.pmPrintFormat.ItemLinks.Add(this.mnuFormatCombined);
            this.pmPrintFormat.ItemLinks.Add(this.mnuFormatComplete);
            this.pmPrintFormat.ItemLinks.Add(this.mnuFormatMasterWithContact);
            this.pmPrintFormat.Name = "pmPrintFormat";
            this.pmPrintFormat.Ribbon = this.RibbonControl;
            // 
            // mnuFormatFreqOnly
            // 
            resources.ApplyResources(this.mnuFormatFreqOnly, "mnuFormatFreqOnly");
            this.mnuFormatFreqOnly.CategoryGuid = new System.Guid("81f0565b-8f6b-4309-a41b-8d11abf0ee88");
            this.mnuFormatFreqOnly.Id = 96;
            this.mnuFormatFreqOnly.Name = "mnuFormatFreqOnly";
            this.mnuFormatFreqOnly.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            this.mnuFormatFreqOnly.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.mnuFormatFreqOnly_Click);
            // 
            // mnuFormatNormal
            // 
            resources.ApplyResources(this.mnuFormatNormal, "mnuFormatNormal");
            this.mnuFormatNormal.CategoryGuid = new System.Guid("81f0565b-8f6b-4309-a41b-8d11abf0ee88");
            this.mnuFormatNormal.Id = 91;
            this.mnuFormatNormal.Name = "mnuFormatNormal";
            this.mnuFormatNormal.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.mnuFormatNormal_Click);
            // 
            // mnuFormatMasterList
            // 
            resources.ApplyResources(this.mnuFormatMasterList, "mnuFormatMasterList");
            this.mnuFormatMasterList.CategoryGuid = new System.Guid("81f0565b-8f6b-4309-a41b-8d11abf0ee88");
            this.mnuFormatMasterList.Id = 93;
            this.mnuFormatMasterList.Name = "mnuFormatMasterList";
            this.mnuFormatMasterList.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.mnuFormatMasterList_Click);
            // 
            // mnuFormatCombined
            // 
            resources.ApplyResources(this.mnuFormatCombined, "mnuFormatCombined");
            this.mnuFormatCombined.CategoryGuid = new System.Guid("81f0565b-8f6b-4309-a41b-8d11abf0ee88");
            this.mnuFormatCombined.Id = 94;
            this.mnuFormatCombined.Name = "mnuFormatCombined";
            this.mnuFormatCombined.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.mnuFormatCombined_Click);
            // 
            // mnuFormatComplete
            // 
            resources.ApplyResources(this.mnuFormatComplete, "mnuFormatComplete");
            this.mnuFormatComplete.CategoryGuid = new System.Guid("81f0565b-8f6b-4309-a41b-8d11abf0ee88");
            this.mnuFormatComplete.Id = 92;
            this.mnuFormatComplete.Name = "mnuFormatComplete";
            this.mnuFormatComplete.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.mnuFormatComplete_Click);
            // 
            // mnuFormatMasterWithContact
            // 
            resources.ApplyResources(this.mnuFormatMasterWithContact, "mnuFormatMasterWithContact");
            this.mnuFormatMasterWithContact.CategoryGuid = new System.Guid("81f0565b-8f6b-4309-a41b-8d11abf0ee88");
            this.mnuFormatMasterWithContact.Id = 97;
            this.mnuFormatMasterWithContact.Name = "mnuFormatMasterWithContact";
            this.mnuFormatMasterWithContact.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.mnuFormatMasterWithContact_Click);
            // 
            // rbtnPrintPreview
            // 
            resources.ApplyResources(this.rbtnPrintPreview, "rbtnPrintPreview");
            this.rbtnPrintPreview.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnPrintPreview.Id = 81;
            this.rbtnPrintPreview.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnPrintPreview.ImageOptions.DisabledImage")));
            this.rbtnPrintPreview.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnPrintPreview.ImageOptions.DisabledLargeImage")));
            this.rbtnPrintPreview.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnPrintPreview.ImageOptions.Image")));
            this.rbtnPrintPreview.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnPrintPreview.ImageOptions.LargeImage")));
            this.rbtnPrintPreview.Name = "rbtnPrintPreview";
            this.rbtnPrintPreview.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnPrintPreview_ItemClick);
            // 
            // rbtnSaveReportAs
            // 
            resources.ApplyResources(this.rbtnSaveReportAs, "rbtnSaveReportAs");
            this.rbtnSaveReportAs.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnSaveReportAs.Id = 80;
            this.rbtnSaveReportAs.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnSaveReportAs.ImageOptions.DisabledImage")));
            this.rbtnSaveReportAs.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnSaveReportAs.ImageOptions.DisabledLargeImage")));
            this.rbtnSaveReportAs.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnSaveReportAs.ImageOptions.Image")));
            this.rbtnSaveReportAs.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnSaveReportAs.ImageOptions.LargeImage")));
            this.rbtnSaveReportAs.Name = "rbtnSaveReportAs";
            this.rbtnSaveReportAs.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnSaveReportAs_ItemClick);
            // 
            // rbtnHelp
            // 
            resources.ApplyResources(this.rbtnHelp, "rbtnHelp");
            this.rbtnHelp.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnHelp.Id = 73;
            this.rbtnHelp.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnHelp.ImageOptions.DisabledImage")));
            this.rbtnHelp.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnHelp.ImageOptions.DisabledLargeImage")));
            this.rbtnHelp.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnHelp.ImageOptions.Image")));
            this.rbtnHelp.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnHelp.ImageOptions.LargeImage")));
            this.rbtnHelp.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
            new DevExpress.XtraBars.LinkPersistInfo(this.rbtnHelpContents),
            new DevExpress.XtraBars.LinkPersistInfo(this.rbtnHelpIndex),
            new DevExpress.XtraBars.LinkPersistInfo(this.rbtnHelpSearch),
            new DevExpress.XtraBars.LinkPersistInfo(this.rbtnCheckForUpdates),
            new DevExpress.XtraBars.LinkPersistInfo(this.rbtnShowAbout)});
            this.rbtnHelp.Name = "rbtnHelp";
            // 
            // rbtnHelpContents
            // 
            resources.ApplyResources(this.rbtnHelpContents, "rbtnHelpContents");
            this.rbtnHelpContents.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnHelpContents.Id = 74;
            this.rbtnHelpContents.Name = "rbtnHelpContents";
            this.rbtnHelpContents.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnHelpContents_ItemClick);
            // 
            // rbtnHelpIndex
            // 
            resources.ApplyResources(this.rbtnHelpIndex, "rbtnHelpIndex");
            this.rbtnHelpIndex.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnHelpIndex.Id = 75;
            this.rbtnHelpIndex.Name = "rbtnHelpIndex";
            this.rbtnHelpIndex.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnHelpIndex_ItemClick);
            // 
            // rbtnHelpSearch
            // 
            resources.ApplyResources(this.rbtnHelpSearch, "rbtnHelpSearch");
            this.rbtnHelpSearch.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnHelpSearch.Id = 76;
            this.rbtnHelpSearch.Name = "rbtnHelpSearch";
            this.rbtnHelpSearch.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnHelpSearch_ItemClick);
            // 
            // rbtnCheckForUpdates
            // 
            resources.ApplyResources(this.rbtnCheckForUpdates, "rbtnCheckForUpdates");
            this.rbtnCheckForUpdates.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnCheckForUpdates.Id = 78;
            this.rbtnCheckForUpdates.Name = "rbtnCheckForUpdates";
            this.rbtnCheckForUpdates.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnCheckForUpdates_ItemClick);
            // 
            // rbtnShowAbout
            // 
            resources.ApplyResources(this.rbtnShowAbout, "rbtnShowAbout");
            this.rbtnShowAbout.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnShowAbout.Id = 79;
            this.rbtnShowAbout.Name = "rbtnShowAbout";
            this.rbtnShowAbout.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnShowAbout_ItemClick);
            // 
            // rbtnExit
            // 
            resources.ApplyResources(this.rbtnExit, "rbtnExit");
            this.rbtnExit.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnExit.Id = 84;
            this.rbtnExit.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnExit.ImageOptions.DisabledImage")));
            this.rbtnExit.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnExit.ImageOptions.DisabledLargeImage")));
            this.rbtnExit.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnExit.ImageOptions.Image")));
            this.rbtnExit.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnExit.ImageOptions.LargeImage")));
            this.rbtnExit.Name = "rbtnExit";
            this.rbtnExit.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnExit_ItemClick);
            // 
            // rbtnSelectAllText
            // 
            resources.ApplyResources(this.rbtnSelectAllText, "rbtnSelectAllText");
            this.rbtnSelectAllText.Id = 107;
            this.rbtnSelectAllText.ItemShortcut = new DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.A));
            this.rbtnSelectAllText.Name = "rbtnSelectAllText";
            this.rbtnSelectAllText.Visibility = DevExpress.XtraBars.BarItemVisibility.Never;
            this.rbtnSelectAllText.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnSelectAllText_ItemClick);
            // 
            // ppcRightMenu
            // 
            this.ppcRightMenu.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.ppcRightMenu.Controls.Add(this.ppcRightMenuLayoutPanel);
            resources.ApplyResources(this.ppcRightMenu, "ppcRightMenu");
            this.ppcRightMenu.Name = "ppcRightMenu";
            this.ppcRightMenu.Ribbon = this.RibbonControl;
            this.HelpProvider1.SetShowHelp(this.ppcRightMenu, ((bool)(resources.GetObject("ppcRightMenu.ShowHelp"))));
            // 
            // ppcRightMenuLayoutPanel
            // 
            this.ppcRightMenuLayoutPanel.Controls.Add(this.lblMRUList);
            resources.ApplyResources(this.ppcRightMenuLayoutPanel, "ppcRightMenuLayoutPanel");
            this.ppcRightMenuLayoutPanel.Name = "ppcRightMenuLayoutPanel";
            this.HelpProvider1.SetShowHelp(this.ppcRightMenuLayoutPanel, ((bool)(resources.GetObject("ppcRightMenuLayoutPanel.ShowHelp"))));
            // 
            // lblMRUList
            // 
            resources.ApplyResources(this.lblMRUList, "lblMRUList");
            this.lblMRUList.Name = "lblMRUList";
            this.HelpProvider1.SetShowHelp(this.lblMRUList, ((bool)(resources.GetObject("lblMRUList.ShowHelp"))));
            // 
            // BarAndDockingController1
            // 
            this.BarAndDockingController1.PropertiesBar.AllowLinkLighting = false;
            this.BarAndDockingController1.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light;
            // 
            // RibbonImageCollectionSmall
            // 
            this.RibbonImageCollectionSmall.ImageStream = ((DevExpress.Utils.ImageCollectionStreamer)(resources.GetObject("RibbonImageCollectionSmall.ImageStream")));
            this.RibbonImageCollectionSmall.Images.SetKeyName(0, "Checkbox_unchecked.png");
            this.RibbonImageCollectionSmall.Images.SetKeyName(1, "Checkbox_checked.png");
            // 
            // rbtnTVWizard
            // 
            resources.ApplyResources(this.rbtnTVWizard, "rbtnTVWizard");
            this.rbtnTVWizard.CategoryGuid = new System.Guid("51819b91-445d-4597-894a-33ee5ba46a1a");
            this.rbtnTVWizard.Id = 0;
            this.rbtnTVWizard.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnTVWizard.ImageOptions.DisabledImage")));
            this.rbtnTVWizard.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnTVWizard.ImageOptions.DisabledLargeImage")));
            this.rbtnTVWizard.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnTVWizard.ImageOptions.Image")));
            this.rbtnTVWizard.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnTVWizard.ImageOptions.LargeImage")));
            this.rbtnTVWizard.Name = "rbtnTVWizard";
            this.rbtnTVWizard.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnTVWizard_ItemClick);
            // 
            // rcboMake
            // 
            resources.ApplyResources(this.rcboMake, "rcboMake");
            this.rcboMake.CategoryGuid = new System.Guid("9bf5584e-0fd8-4aa5-a341-d6afb4033140");
            this.rcboMake.Edit = this.rcboMakeEditor;
            this.rcboMake.Id = 7;
            this.rcboMake.Name = "rcboMake";
            this.rcboMake.EditValueChanged += new System.EventHandler(this.rcboMake_EditValueChanged);
            this.rcboMake.ShownEditor += new DevExpress.XtraBars.ItemClickEventHandler(this.BarItemTextEditor_ShownEditor);
            // 
            // rcboMakeEditor
            // 
            this.rcboMakeEditor.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(((DevExpress.XtraEditors.Controls.ButtonPredefines)(resources.GetObject("rcboMakeEditor.Buttons"))))});
            this.rcboMakeEditor.Items.AddRange(new object[] {
            resources.GetString("rcboMakeEditor.Items")});
            this.rcboMakeEditor.Name = "rcboMakeEditor";
            this.rcboMakeEditor.Sorted = true;
            // 
            // rcboModel
            // 
            resources.ApplyResources(this.rcboModel, "rcboModel");
            this.rcboModel.CategoryGuid = new System.Guid("9bf5584e-0fd8-4aa5-a341-d6afb4033140");
            this.rcboModel.Edit = this.rcboModelEditor;
            this.rcboModel.Id = 8;
            this.rcboModel.Name = "rcboModel";
            this.rcboModel.EditValueChanged += new System.EventHandler(this.rcboModel_EditValueChanged);
            this.rcboModel.ShownEditor += new DevExpress.XtraBars.ItemClickEventHandler(this.BarItemTextEditor_ShownEditor);
            // 
            // rcboModelEditor
            // 
            this.rcboModelEditor.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(((DevExpress.XtraEditors.Controls.ButtonPredefines)(resources.GetObject("rcboModelEditor.Buttons"))))});
            this.rcboModelEditor.Name = "rcboModelEditor";
            // 
            // rcboRange
            // 
            resources.ApplyResources(this.rcboRange, "rcboRange");
            this.rcboRange.CategoryGuid = new System.Guid("9bf5584e-0fd8-4aa5-a341-d6afb4033140");
            this.rcboRange.Edit = this.rcboRangeEditor;
            this.rcboRange.Id = 9;
            this.rcboRange.Name = "rcboRange";
            this.rcboRange.EditValueChanged += new System.EventHandler(this.rcboRange_EditValueChanged);
            this.rcboRange.ShownEditor += new DevExpress.XtraBars.ItemClickEventHandler(this.BarItemTextEditor_ShownEditor);
            // 
            // rcboRangeEditor
            // 
            resources.ApplyResources(this.rcboRangeEditor, "rcboRangeEditor");
            this.rcboRangeEditor.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(((DevExpress.XtraEditors.Controls.ButtonPredefines)(resources.GetObject("rcboRangeEditor.Buttons"))))});
            this.rcboRangeEditor.DropDownRows = 10;
            this.rcboRangeEditor.Name = "rcboRangeEditor";
            // 
            // bbiHelp
            // 
            resources.ApplyResources(this.bbiHelp, "bbiHelp");
            this.bbiHelp.CategoryGuid = new System.Guid("51819b91-445d-4597-894a-33ee5ba46a1a");
            this.bbiHelp.Id = 16;
            this.bbiHelp.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("bbiHelp.ImageOptions.DisabledImage")));
            this.bbiHelp.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("bbiHelp.ImageOptions.Image")));
            this.bbiHelp.ImageOptions.ImageIndex = ((int)(resources.GetObject("bbiHelp.ImageOptions.ImageIndex")));
            this.bbiHelp.Name = "bbiHelp";
            this.bbiHelp.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.bbiHelp_ItemClick);
            // 
            // rTrackBarTestOptions
            // 
            this.rTrackBarTestOptions.CategoryGuid = new System.Guid("888f13c5-3f63-48c9-b7dc-e077d455ad12");
            this.rTrackBarTestOptions.Edit = this.riTrackBarTestOptions;
            resources.ApplyResources(this.rTrackBarTestOptions, "rTrackBarTestOptions");
            this.rTrackBarTestOptions.Id = 17;
            this.rTrackBarTestOptions.Name = "rTrackBarTestOptions";
            // 
            // riTrackBarTestOptions
            // 
            this.riTrackBarTestOptions.LargeChange = 1;
            this.riTrackBarTestOptions.Maximum = 6;
            this.riTrackBarTestOptions.Name = "riTrackBarTestOptions";
            // 
            // rChkSpringBack
            // 
            resources.ApplyResources(this.rChkSpringBack, "rChkSpringBack");
            this.rChkSpringBack.CategoryGuid = new System.Guid("888f13c5-3f63-48c9-b7dc-e077d455ad12");
            this.rChkSpringBack.Id = 18;
            this.rChkSpringBack.ImageOptions.ImageIndex = ((int)(resources.GetObject("rChkSpringBack.ImageOptions.ImageIndex")));
            this.rChkSpringBack.Name = "rChkSpringBack";
            this.rChkSpringBack.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText;
            this.rChkSpringBack.CheckedChanged += new DevExpress.XtraBars.ItemClickEventHandler(this.rChkSpringBack_CheckedChanged);
            // 
            // rlblCalcOptionsDescription
            // 
            resources.ApplyResources(this.rlblCalcOptionsDescription, "rlblCalcOptionsDescription");
            this.rlblCalcOptionsDescription.CategoryGuid = new System.Guid("888f13c5-3f63-48c9-b7dc-e077d455ad12");
            this.rlblCalcOptionsDescription.Id = 19;
            this.rlblCalcOptionsDescription.Name = "rlblCalcOptionsDescription";
            // 
            // rtbStart
            // 
            resources.ApplyResources(this.rtbStart, "rtbStart");
            this.rtbStart.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rtbStart.Edit = this.rtbStartEditor;
            this.rtbStart.Id = 25;
            this.rtbStart.Name = "rtbStart";
            this.rtbStart.ShownEditor += new DevExpress.XtraBars.ItemClickEventHandler(this.BarItemTextEditor_ShownEditor);
            // 
            // rtbStartEditor
            // 
            resources.ApplyResources(this.rtbStartEditor, "rtbStartEditor");
            this.rtbStartEditor.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.rtbStartEditor.Name = "rtbStartEditor";
            this.rtbStartEditor.KeyDown += new System.Windows.Forms.KeyEventHandler(this.NumericTextBox_KeyDown);
            this.rtbStartEditor.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // rtbStop
            // 
            resources.ApplyResources(this.rtbStop, "rtbStop");
            this.rtbStop.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rtbStop.Edit = this.rtbStopEditor;
            this.rtbStop.Id = 26;
            this.rtbStop.Name = "rtbStop";
            this.rtbStop.ShownEditor += new DevExpress.XtraBars.ItemClickEventHandler(this.BarItemTextEditor_ShownEditor);
            // 
            // rtbStopEditor
            // 
            resources.ApplyResources(this.rtbStopEditor, "rtbStopEditor");
            this.rtbStopEditor.Name = "rtbStopEditor";
            this.rtbStopEditor.KeyDown += new System.Windows.Forms.KeyEventHandler(this.NumericTextBox_KeyDown);
            this.rtbStopEditor.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // rbbgSingleOrRange
            // 
            this.rbbgSingleOrRange.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rbbgSingleOrRange.Id = 28;
            this.rbbgSingleOrRange.ItemLinks.Add(this.rchkSingle);
            this.rbbgSingleOrRange.ItemLinks.Add(this.rchkRange);
            this.rbbgSingleOrRange.Name = "rbbgSingleOrRange";
            // 
            // rchkSingle
            // 
            this.rchkSingle.BindableChecked = true;
            resources.ApplyResources(this.rchkSingle, "rchkSingle");
            this.rchkSingle.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rchkSingle.Checked = true;
            this.rchkSingle.Id = 35;
            this.rchkSingle.ImageOptions.ImageIndex = ((int)(resources.GetObject("rchkSingle.ImageOptions.ImageIndex")));
            this.rchkSingle.Name = "rchkSingle";
            this.rchkSingle.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText;
            this.rchkSingle.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rchkSingle_ItemClick);
            // 
            // rchkRange
            // 
            resources.ApplyResources(this.rchkRange, "rchkRange");
            this.rchkRange.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rchkRange.Id = 36;
            this.rchkRange.ImageOptions.ImageIndex = ((int)(resources.GetObject("rchkRange.ImageOptions.ImageIndex")));
            this.rchkRange.Name = "rchkRange";
            this.rchkRange.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText;
            this.rchkRange.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rchkRange_ItemClick);
            // 
            // rcboChannel
            // 
            resources.ApplyResources(this.rcboChannel, "rcboChannel");
            this.rcboChannel.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rcboChannel.Edit = this.rcboChannelEditor;
            this.rcboChannel.Id = 40;
            this.rcboChannel.Name = "rcboChannel";
            this.rcboChannel.ShownEditor += new DevExpress.XtraBars.ItemClickEventHandler(this.BarItemTextEditor_ShownEditor);
            // 
            // rcboChannelEditor
            // 
            resources.ApplyResources(this.rcboChannelEditor, "rcboChannelEditor");
            this.rcboChannelEditor.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(((DevExpress.XtraEditors.Controls.ButtonPredefines)(resources.GetObject("rcboChannelEditor.Buttons"))))});
            this.rcboChannelEditor.Name = "rcboChannelEditor";
            this.rcboChannelEditor.KeyDown += new System.Windows.Forms.KeyEventHandler(this.rcboChannelEditor_KeyDown);
            // 
            // rbtnTest
            // 
            resources.ApplyResources(this.rbtnTest, "rbtnTest");
            this.rbtnTest.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rbtnTest.Id = 41;
            this.rbtnTest.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnTest.ImageOptions.DisabledImage")));
            this.rbtnTest.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnTest.ImageOptions.DisabledLargeImage")));
            this.rbtnTest.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnTest.ImageOptions.Image")));
            this.rbtnTest.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnTest.ImageOptions.LargeImage")));
            this.rbtnTest.Name = "rbtnTest";
            this.rbtnTest.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnTest_ItemClick);
            // 
            // rbtnUndo
            // 
            resources.ApplyResources(this.rbtnUndo, "rbtnUndo");
            this.rbtnUndo.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rbtnUndo.Enabled = false;
            this.rbtnUndo.Id = 42;
            this.rbtnUndo.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnUndo.ImageOptions.DisabledImage")));
            this.rbtnUndo.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnUndo.ImageOptions.Image")));
            this.rbtnUndo.ImageOptions.ImageIndex = ((int)(resources.GetObject("rbtnUndo.ImageOptions.ImageIndex")));
            this.rbtnUndo.ItemShortcut = new DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.Z));
            this.rbtnUndo.Name = "rbtnUndo";
            this.rbtnUndo.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnUndo_ItemClick);
            // 
            // rbtnRecalculate
            // 
            resources.ApplyResources(this.rbtnRecalculate, "rbtnRecalculate");
            this.rbtnRecalculate.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rbtnRecalculate.Id = 43;
            this.rbtnRecalculate.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnRecalculate.ImageOptions.DisabledImage")));
            this.rbtnRecalculate.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnRecalculate.ImageOptions.Image")));
            this.rbtnRecalculate.Name = "rbtnRecalculate";
            this.rbtnRecalculate.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnRecalculate_ItemClick);
            // 
            // rbtnLicense
            // 
            resources.ApplyResources(this.rbtnLicense, "rbtnLicense");
            this.rbtnLicense.CategoryGuid = new System.Guid("102ecfef-ddd0-47c7-8207-3fa929964f37");
            this.rbtnLicense.Id = 49;
            this.rbtnLicense.Name = "rbtnLicense";
            // 
            // rbtnCustomerInfo
            // 
            resources.ApplyResources(this.rbtnCustomerInfo, "rbtnCustomerInfo");
            this.rbtnCustomerInfo.CategoryGuid = new System.Guid("a74a035b-e269-4873-a337-89adfd64d3d2");
            this.rbtnCustomerInfo.Id = 54;
            this.rbtnCustomerInfo.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnCustomerInfo.ImageOptions.DisabledImage")));
            this.rbtnCustomerInfo.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnCustomerInfo.ImageOptions.DisabledLargeImage")));
            this.rbtnCustomerInfo.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnCustomerInfo.ImageOptions.Image")));
            this.rbtnCustomerInfo.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnCustomerInfo.ImageOptions.LargeImage")));
            this.rbtnCustomerInfo.Name = "rbtnCustomerInfo";
            this.rbtnCustomerInfo.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnCustomerInfo_ItemClick);
            // 
            // rbtnTVStations
            // 
            resources.ApplyResources(this.rbtnTVStations, "rbtnTVStations");
            this.rbtnTVStations.CategoryGuid = new System.Guid("a74a035b-e269-4873-a337-89adfd64d3d2");
            this.rbtnTVStations.Id = 55;
            this.rbtnTVStations.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnTVStations.ImageOptions.DisabledImage")));
            this.rbtnTVStations.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnTVStations.ImageOptions.DisabledLargeImage")));
            this.rbtnTVStations.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnTVStations.ImageOptions.Image")));
            this.rbtnTVStations.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnTVStations.ImageOptions.LargeImage")));
            this.rbtnTVStations.Name = "rbtnTVStations";
            this.rbtnTVStations.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnTVStations_ItemClick);
            // 
            // rbtnUserDefinedModels
            // 
            resources.ApplyResources(this.rbtnUserDefinedModels, "rbtnUserDefinedModels");
            this.rbtnUserDefinedModels.CategoryGuid = new System.Guid("a74a035b-e269-4873-a337-89adfd64d3d2");
            this.rbtnUserDefinedModels.Id = 56;
            this.rbtnUserDefinedModels.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnUserDefinedModels.ImageOptions.DisabledImage")));
            this.rbtnUserDefinedModels.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnUserDefinedModels.ImageOptions.DisabledLargeImage")));
            this.rbtnUserDefinedModels.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnUserDefinedModels.ImageOptions.Image")));
            this.rbtnUserDefinedModels.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnUserDefinedModels.ImageOptions.LargeImage")));
            this.rbtnUserDefinedModels.Name = "rbtnUserDefinedModels";
            this.rbtnUserDefinedModels.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnUserDefinedModels_Click);
            // 
            // rbtnImportZone
            // 
            resources.ApplyResources(this.rbtnImportZone, "rbtnImportZone");
            this.rbtnImportZone.CategoryGuid = new System.Guid("a74a035b-e269-4873-a337-89adfd64d3d2");
            this.rbtnImportZone.Id = 57;
            this.rbtnImportZone.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnImportZone.ImageOptions.DisabledImage")));
            this.rbtnImportZone.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnImportZone.ImageOptions.DisabledLargeImage")));
            this.rbtnImportZone.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnImportZone.ImageOptions.Image")));
            this.rbtnImportZone.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnImportZone.ImageOptions.LargeImage")));
            this.rbtnImportZone.ImageOptions.LargeImageIndex = ((int)(resources.GetObject("rbtnImportZone.ImageOptions.LargeImageIndex")));
            this.rbtnImportZone.Name = "rbtnImportZone";
            this.rbtnImportZone.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnImportZone_ItemClick);
            // 
            // rbtnImportCSV
            // 
            resources.ApplyResources(this.rbtnImportCSV, "rbtnImportCSV");
            this.rbtnImportCSV.CategoryGuid = new System.Guid("a74a035b-e269-4873-a337-89adfd64d3d2");
            this.rbtnImportCSV.Id = 58;
            this.rbtnImportCSV.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnImportCSV.ImageOptions.DisabledImage")));
            this.rbtnImportCSV.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnImportCSV.ImageOptions.DisabledLargeImage")));
            this.rbtnImportCSV.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnImportCSV.ImageOptions.Image")));
            this.rbtnImportCSV.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnImportCSV.ImageOptions.LargeImage")));
            this.rbtnImportCSV.ImageOptions.LargeImageIndex = ((int)(resources.GetObject("rbtnImportCSV.ImageOptions.LargeImageIndex")));
            this.rbtnImportCSV.Name = "rbtnImportCSV";
            this.rbtnImportCSV.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnImportCSV_ItemClick);
            // 
            // rmnuImportSweepData
            // 
            resources.ApplyResources(this.rmnuImportSweepData, "rmnuImportSweepData");
            this.rmnuImportSweepData.CategoryGuid = new System.Guid("a74a035b-e269-4873-a337-89adfd64d3d2");
            this.rmnuImportSweepData.Id = 59;
            this.rmnuImportSweepData.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rmnuImportSweepData.ImageOptions.DisabledImage")));
            this.rmnuImportSweepData.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rmnuImportSweepData.ImageOptions.DisabledLargeImage")));
            this.rmnuImportSweepData.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rmnuImportSweepData.ImageOptions.Image")));
            this.rmnuImportSweepData.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rmnuImportSweepData.ImageOptions.LargeImage")));
            this.rmnuImportSweepData.ImageOptions.LargeImageIndex = ((int)(resources.GetObject("rmnuImportSweepData.ImageOptions.LargeImageIndex")));
            this.rmnuImportSweepData.LinksPersistInfo.AddRange(new DevExpress.XtraBars.LinkPersistInfo[] {
            new DevExpress.XtraBars.LinkPersistInfo(this.rbtnImportSweepData),
            new DevExpress.XtraBars.LinkPersistInfo(this.rbtnClearSweepData),
            new DevExpress.XtraBars.LinkPersistInfo(this.rbtnShow_frmSweepMetadata)});
            this.rmnuImportSweepData.Name = "rmnuImportSweepData";
            // 
            // rbtnImportSweepData
            // 
            resources.ApplyResources(this.rbtnImportSweepData, "rbtnImportSweepData");
            this.rbtnImportSweepData.CategoryGuid = new System.Guid("a74a035b-e269-4873-a337-89adfd64d3d2");
            this.rbtnImportSweepData.Id = 61;
            this.rbtnImportSweepData.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnImportSweepData.ImageOptions.DisabledImage")));
            this.rbtnImportSweepData.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnImportSweepData.ImageOptions.Image")));
            this.rbtnImportSweepData.Name = "rbtnImportSweepData";
            this.rbtnImportSweepData.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnImportSweepData_ItemClick);
            // 
            // rbtnClearSweepData
            // 
            resources.ApplyResources(this.rbtnClearSweepData, "rbtnClearSweepData");
            this.rbtnClearSweepData.CategoryGuid = new System.Guid("a74a035b-e269-4873-a337-89adfd64d3d2");
            this.rbtnClearSweepData.Id = 62;
            this.rbtnClearSweepData.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnClearSweepData.ImageOptions.Image")));
            this.rbtnClearSweepData.Name = "rbtnClearSweepData";
            this.rbtnClearSweepData.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnClearSweepData_ItemClick);
            // 
            // rbtnShow_frmSweepMetadata
            // 
            resources.ApplyResources(this.rbtnShow_frmSweepMetadata, "rbtnShow_frmSweepMetadata");
            this.rbtnShow_frmSweepMetadata.Enabled = false;
            this.rbtnShow_frmSweepMetadata.Id = 109;
            this.rbtnShow_frmSweepMetadata.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnShow_frmSweepMetadata.ImageOptions.DisabledImage")));
            this.rbtnShow_frmSweepMetadata.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnShow_frmSweepMetadata.ImageOptions.Image")));
            this.rbtnShow_frmSweepMetadata.Name = "rbtnShow_frmSweepMetadata";
            this.rbtnShow_frmSweepMetadata.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnShow_frmSweepMetadata_ItemClick);
            // 
            // rbtnImportBTR1
            // 
            resources.ApplyResources(this.rbtnImportBTR1, "rbtnImportBTR1");
            this.rbtnImportBTR1.CategoryGuid = new System.Guid("7baea130-b8b5-4421-8928-f207178454d0");
            this.rbtnImportBTR1.Id = 63;
            this.rbtnImportBTR1.ImageOptions.LargeImageIndex = ((int)(resources.GetObject("rbtnImportBTR1.ImageOptions.LargeImageIndex")));
            this.rbtnImportBTR1.Name = "rbtnImportBTR1";
            // 
            // rbtnShowALTAVANDatabaseForm
            // 
            resources.ApplyResources(this.rbtnShowALTAVANDatabaseForm, "rbtnShowALTAVANDatabaseForm");
            this.rbtnShowALTAVANDatabaseForm.CategoryGuid = new System.Guid("7baea130-b8b5-4421-8928-f207178454d0");
            this.rbtnShowALTAVANDatabaseForm.Id = 64;
            this.rbtnShowALTAVANDatabaseForm.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnShowALTAVANDatabaseForm.ImageOptions.DisabledImage")));
            this.rbtnShowALTAVANDatabaseForm.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnShowALTAVANDatabaseForm.ImageOptions.DisabledLargeImage")));
            this.rbtnShowALTAVANDatabaseForm.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnShowALTAVANDatabaseForm.ImageOptions.Image")));
            this.rbtnShowALTAVANDatabaseForm.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnShowALTAVANDatabaseForm.ImageOptions.LargeImage")));
            this.rbtnShowALTAVANDatabaseForm.Name = "rbtnShowALTAVANDatabaseForm";
            // 
            // rbtnViewALTAVANReport
            // 
            resources.ApplyResources(this.rbtnViewALTAVANReport, "rbtnViewALTAVANReport");
            this.rbtnViewALTAVANReport.CategoryGuid = new System.Guid("7baea130-b8b5-4421-8928-f207178454d0");
            this.rbtnViewALTAVANReport.Id = 66;
            this.rbtnViewALTAVANReport.ImageOptions.LargeImageIndex = ((int)(resources.GetObject("rbtnViewALTAVANReport.ImageOptions.LargeImageIndex")));
            this.rbtnViewALTAVANReport.Name = "rbtnViewALTAVANReport";
            // 
            // rbtnTestCode
            // 
            resources.ApplyResources(this.rbtnTestCode, "rbtnTestCode");
            this.rbtnTestCode.CategoryGuid = new System.Guid("7baea130-b8b5-4421-8928-f207178454d0");
            this.rbtnTestCode.Id = 68;
            this.rbtnTestCode.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnTestCode.ImageOptions.DisabledImage")));
            this.rbtnTestCode.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnTestCode.ImageOptions.DisabledLargeImage")));
            this.rbtnTestCode.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnTestCode.ImageOptions.Image")));
            this.rbtnTestCode.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnTestCode.ImageOptions.LargeImage")));
            this.rbtnTestCode.Name = "rbtnTestCode";
            this.rbtnTestCode.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnTestCode_ItemClick);
            // 
            // sbProgress
            // 
            this.sbProgress.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right;
            this.sbProgress.CategoryGuid = new System.Guid("57872d58-e6c4-4d46-9052-8d02f7ea6388");
            this.sbProgress.Edit = this.sbProgressEditor;
            this.sbProgress.EditValue = 0D;
            resources.ApplyResources(this.sbProgress, "sbProgress");
            this.sbProgress.Id = 69;
            this.sbProgress.Name = "sbProgress";
            // 
            // sbProgressEditor
            // 
            this.sbProgressEditor.Name = "sbProgressEditor";
            this.sbProgressEditor.ReadOnly = true;
            // 
            // sbPanel1
            // 
            this.sbPanel1.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring;
            this.sbPanel1.CategoryGuid = new System.Guid("57872d58-e6c4-4d46-9052-8d02f7ea6388");
            this.sbPanel1.Id = 70;
            this.sbPanel1.Name = "sbPanel1";
            // 
            // sbPanel2
            // 
            this.sbPanel2.CategoryGuid = new System.Guid("57872d58-e6c4-4d46-9052-8d02f7ea6388");
            this.sbPanel2.Id = 71;
            this.sbPanel2.Name = "sbPanel2";
            // 
            // rbtnViewListOfModels
            // 
            resources.ApplyResources(this.rbtnViewListOfModels, "rbtnViewListOfModels");
            this.rbtnViewListOfModels.CategoryGuid = new System.Guid("29df17c4-8937-4d52-a836-42b68011eca4");
            this.rbtnViewListOfModels.Id = 85;
            this.rbtnViewListOfModels.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnViewListOfModels.ImageOptions.DisabledImage")));
            this.rbtnViewListOfModels.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnViewListOfModels.ImageOptions.Image")));
            this.rbtnViewListOfModels.Name = "rbtnViewListOfModels";
            this.rbtnViewListOfModels.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnViewListOfModels_ItemClick);
            // 
            // rbtnViewBroadcastChart
            // 
            resources.ApplyResources(this.rbtnViewBroadcastChart, "rbtnViewBroadcastChart");
            this.rbtnViewBroadcastChart.CategoryGuid = new System.Guid("29df17c4-8937-4d52-a836-42b68011eca4");
            this.rbtnViewBroadcastChart.Id = 86;
            this.rbtnViewBroadcastChart.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnViewBroadcastChart.ImageOptions.DisabledImage")));
            this.rbtnViewBroadcastChart.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnViewBroadcastChart.ImageOptions.Image")));
            this.rbtnViewBroadcastChart.Name = "rbtnViewBroadcastChart";
            this.rbtnViewBroadcastChart.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnViewBroadcastChart_ItemClick);
            // 
            // rchkShowGraph
            // 
            this.rchkShowGraph.BindableChecked = true;
            resources.ApplyResources(this.rchkShowGraph, "rchkShowGraph");
            this.rchkShowGraph.CategoryGuid = new System.Guid("29df17c4-8937-4d52-a836-42b68011eca4");
            this.rchkShowGraph.Checked = true;
            this.rchkShowGraph.Id = 87;
            this.rchkShowGraph.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rchkShowGraph.ImageOptions.LargeImage")));
            this.rchkShowGraph.ImageOptions.LargeImageIndex = ((int)(resources.GetObject("rchkShowGraph.ImageOptions.LargeImageIndex")));
            this.rchkShowGraph.Name = "rchkShowGraph";
            this.rchkShowGraph.CheckedChanged += new DevExpress.XtraBars.ItemClickEventHandler(this.rchkShowGraph_CheckedChanged);
            // 
            // rbtnShowFrmOptions
            // 
            resources.ApplyResources(this.rbtnShowFrmOptions, "rbtnShowFrmOptions");
            this.rbtnShowFrmOptions.CategoryGuid = new System.Guid("a74a035b-e269-4873-a337-89adfd64d3d2");
            this.rbtnShowFrmOptions.Id = 88;
            this.rbtnShowFrmOptions.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnShowFrmOptions.ImageOptions.DisabledImage")));
            this.rbtnShowFrmOptions.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnShowFrmOptions.ImageOptions.DisabledLargeImage")));
            this.rbtnShowFrmOptions.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnShowFrmOptions.ImageOptions.Image")));
            this.rbtnShowFrmOptions.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnShowFrmOptions.ImageOptions.LargeImage")));
            this.rbtnShowFrmOptions.Name = "rbtnShowFrmOptions";
            this.rbtnShowFrmOptions.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnShowFrmOptions_ItemClick);
            // 
            // rchkColorCarrier
            // 
            resources.ApplyResources(this.rchkColorCarrier, "rchkColorCarrier");
            this.rchkColorCarrier.CategoryGuid = new System.Guid("29df17c4-8937-4d52-a836-42b68011eca4");
            this.rchkColorCarrier.Id = 89;
            this.rchkColorCarrier.Name = "rchkColorCarrier";
            this.rchkColorCarrier.CheckedChanged += new DevExpress.XtraBars.ItemClickEventHandler(this.rchkColorCarrier_CheckedChanged);
            // 
            // rtbStep
            // 
            resources.ApplyResources(this.rtbStep, "rtbStep");
            this.rtbStep.CategoryGuid = new System.Guid("21cc6945-3d56-4a47-821d-e6a0bf125207");
            this.rtbStep.Edit = this.rtbStepEditor;
            this.rtbStep.Id = 98;
            this.rtbStep.Name = "rtbStep";
            this.rtbStep.ShownEditor += new DevExpress.XtraBars.ItemClickEventHandler(this.BarItemTextEditor_ShownEditor);
            // 
            // rtbStepEditor
            // 
            resources.ApplyResources(this.rtbStepEditor, "rtbStepEditor");
            this.rtbStepEditor.Name = "rtbStepEditor";
            this.rtbStepEditor.KeyDown += new System.Windows.Forms.KeyEventHandler(this.NumericTextBox_KeyDown);
            this.rtbStepEditor.Validating += new System.ComponentModel.CancelEventHandler(this.NumericTextBox_Validating);
            // 
            // rbtnMoveAll
            // 
            resources.ApplyResources(this.rbtnMoveAll, "rbtnMoveAll");
            this.rbtnMoveAll.Id = 99;
            this.rbtnMoveAll.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnMoveAll.ImageOptions.Image")));
            this.rbtnMoveAll.Name = "rbtnMoveAll";
            this.rbtnMoveAll.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText;
            this.rbtnMoveAll.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnMoveAll_ItemClick);
            // 
            // rbtnMoveSelected
            // 
            resources.ApplyResources(this.rbtnMoveSelected, "rbtnMoveSelected");
            this.rbtnMoveSelected.Id = 100;
            this.rbtnMoveSelected.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnMoveSelected.ImageOptions.Image")));
            this.rbtnMoveSelected.Name = "rbtnMoveSelected";
            this.rbtnMoveSelected.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText;
            this.rbtnMoveSelected.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnMoveSelected_ItemClick);
            // 
            // rbtnExportModel
            // 
            resources.ApplyResources(this.rbtnExportModel, "rbtnExportModel");
            this.rbtnExportModel.Id = 104;
            this.rbtnExportModel.Name = "rbtnExportModel";
            this.rbtnExportModel.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnExportModel_ItemClick);
            // 
            // rbtnCreateChannelMapInDB
            // 
            resources.ApplyResources(this.rbtnCreateChannelMapInDB, "rbtnCreateChannelMapInDB");
            this.rbtnCreateChannelMapInDB.Id = 105;
            this.rbtnCreateChannelMapInDB.Name = "rbtnCreateChannelMapInDB";
            // 
            // rbtnEditActiveSpectrum
            // 
            resources.ApplyResources(this.rbtnEditActiveSpectrum, "rbtnEditActiveSpectrum");
            this.rbtnEditActiveSpectrum.Id = 108;
            this.rbtnEditActiveSpectrum.ImageOptions.DisabledImage = ((System.Drawing.Image)(resources.GetObject("rbtnEditActiveSpectrum.ImageOptions.DisabledImage")));
            this.rbtnEditActiveSpectrum.ImageOptions.DisabledLargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnEditActiveSpectrum.ImageOptions.DisabledLargeImage")));
            this.rbtnEditActiveSpectrum.ImageOptions.Image = ((System.Drawing.Image)(resources.GetObject("rbtnEditActiveSpectrum.ImageOptions.Image")));
            this.rbtnEditActiveSpectrum.ImageOptions.LargeImage = ((System.Drawing.Image)(resources.GetObject("rbtnEditActiveSpectrum.ImageOptions.LargeImage")));
            this.rbtnEditActiveSpectrum.Name = "rbtnEditActiveSpectrum";
            this.rbtnEditActiveSpectrum.ItemClick += new DevExpress.XtraBars.ItemClickEventHandler(this.rbtnEditActiveZones_ItemClick);
            // 
            // rpcProperties
            // 
            this.rpcProperties.Appearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(255)))), ((int)(((byte)(192)))));
            this.rpcProperties.Appearance.Options.UseBackColor = true;
            this.rpcProperties.Name = "rpcProperties";
            resources.ApplyResources(this.rpcProperties, "rpcProperties");
            // 
            // rpageHome
            // 
            this.rpageHome.Groups.AddRange(new DevExpress.XtraBars.Ribbon.RibbonPageGroup[] {
            this.rpgTVWizard,
            this.rpgModels,
            this.rpgFrequencies,
            this.rpgPrint,
            this.rpgHomeTestOptions});
            this.rpageHome.Name = "rpageHome";
            resources.ApplyResources(this.rpageHome, "rpageHome");
            // 
            // rpgTVWizard
            // 
            this.rpgTVWizard.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgTVWizard.ItemLinks.Add(this.rbtnTVWizard);
            this.rpgTVWizard.Name = "rpgTVWizard";
            resources.ApplyResources(this.rpgTVWizard, "rpgTVWizard");
            // 
            // rpgModels
            // 
            this.rpgModels.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgModels.ItemLinks.Add(this.rcboMake);
            this.rpgModels.ItemLinks.Add(this.rcboModel);
            this.rpgModels.ItemLinks.Add(this.rcboRange);
            this.rpgModels.Name = "rpgModels";
            resources.ApplyResources(this.rpgModels, "rpgModels");
            // 
            // rpgFrequencies
            // 
            this.rpgFrequencies.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgFrequencies.ItemLinks.Add(this.rcboChannel);
            this.rpgFrequencies.ItemLinks.Add(this.rbbgSingleOrRange, false, "", "", false);
            this.rpgFrequencies.ItemLinks.Add(this.rtbStart, true);
            this.rpgFrequencies.ItemLinks.Add(this.rtbStop);
            this.rpgFrequencies.ItemLinks.Add(this.rtbStep);
            this.rpgFrequencies.ItemLinks.Add(this.rbtnTest, true);
            this.rpgFrequencies.ItemLinks.Add(this.rbtnUndo, true);
            this.rpgFrequencies.ItemLinks.Add(this.rbtnRecalculate);
            this.rpgFrequencies.ItemLinks.Add(this.rbtnMoveSelected, false, "", "", true);
            this.rpgFrequencies.ItemLinks.Add(this.rbtnMoveAll, false, "", "", true);
            this.rpgFrequencies.Name = "rpgFrequencies";
            resources.ApplyResources(this.rpgFrequencies, "rpgFrequencies");
            // 
            // rpgPrint
            // 
            this.rpgPrint.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgPrint.ItemLinks.Add(this.rbtnPrint);
            this.rpgPrint.ItemLinks.Add(this.rbtnPrintPreview);
            this.rpgPrint.Name = "rpgPrint";
            resources.ApplyResources(this.rpgPrint, "rpgPrint");
            // 
            // rpgHomeTestOptions
            // 
            this.rpgHomeTestOptions.ItemLinks.Add(this.rbtnShowFrmOptions);
            this.rpgHomeTestOptions.Name = "rpgHomeTestOptions";
            resources.ApplyResources(this.rpgHomeTestOptions, "rpgHomeTestOptions");
            this.rpgHomeTestOptions.CaptionButtonClick += new DevExpress.XtraBars.Ribbon.RibbonPageGroupEventHandler(this.rpgOptions_CaptionButtonClick);
            // 
            // rpageEdit
            // 
            this.rpageEdit.Groups.AddRange(new DevExpress.XtraBars.Ribbon.RibbonPageGroup[] {
            this.rpgCoordinationInfo,
            this.rpgUserDefinedModels,
            this.rpgImport,
            this.rpgOptions});
            this.rpageEdit.Name = "rpageEdit";
            resources.ApplyResources(this.rpageEdit, "rpageEdit");
            // 
            // rpgCoordinationInfo
            // 
            this.rpgCoordinationInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgCoordinationInfo.ItemLinks.Add(this.rbtnTVStations);
            this.rpgCoordinationInfo.ItemLinks.Add(this.rbtnEditActiveSpectrum);
            this.rpgCoordinationInfo.ItemLinks.Add(this.rbtnCustomerInfo);
            this.rpgCoordinationInfo.Name = "rpgCoordinationInfo";
            resources.ApplyResources(this.rpgCoordinationInfo, "rpgCoordinationInfo");
            // 
            // rpgUserDefinedModels
            // 
            this.rpgUserDefinedModels.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgUserDefinedModels.ItemLinks.Add(this.rbtnUserDefinedModels);
            this.rpgUserDefinedModels.Name = "rpgUserDefinedModels";
            resources.ApplyResources(this.rpgUserDefinedModels, "rpgUserDefinedModels");
            // 
            // rpgImport
            // 
            this.rpgImport.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgImport.ItemLinks.Add(this.rbtnImportZone);
            this.rpgImport.ItemLinks.Add(this.rbtnImportCSV);
            this.rpgImport.ItemLinks.Add(this.rmnuImportSweepData, false, "", "", true);
            this.rpgImport.Name = "rpgImport";
            resources.ApplyResources(this.rpgImport, "rpgImport");
            // 
            // rpgOptions
            // 
            this.rpgOptions.ItemLinks.Add(this.rbtnShowFrmOptions);
            this.rpgOptions.ItemLinks.Add(this.rchkColorCarrier);
            this.rpgOptions.Name = "rpgOptions";
            resources.ApplyResources(this.rpgOptions, "rpgOptions");
            this.rpgOptions.CaptionButtonClick += new DevExpress.XtraBars.Ribbon.RibbonPageGroupEventHandler(this.rpgOptions_CaptionButtonClick);
            // 
            // rpageView
            // 
            this.rpageView.Groups.AddRange(new DevExpress.XtraBars.Ribbon.RibbonPageGroup[] {
            this.rpgReports,
            this.rpgGraphOptions});
            this.rpageView.Name = "rpageView";
            resources.ApplyResources(this.rpageView, "rpageView");
            // 
            // rpgReports
            // 
            this.rpgReports.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgReports.ItemLinks.Add(this.rbtnPrint);
            this.rpgReports.ItemLinks.Add(this.rbtnPrintPreview);
            this.rpgReports.ItemLinks.Add(this.rbtnSaveReportAs);
            this.rpgReports.ItemLinks.Add(this.rbtnViewListOfModels);
            this.rpgReports.ItemLinks.Add(this.rbtnViewBroadcastChart);
            this.rpgReports.Name = "rpgReports";
            resources.ApplyResources(this.rpgReports, "rpgReports");
            // 
            // rpgGraphOptions
            // 
            this.rpgGraphOptions.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgGraphOptions.ItemLinks.Add(this.rchkShowGraph);
            this.rpgGraphOptions.Name = "rpgGraphOptions";
            resources.ApplyResources(this.rpgGraphOptions, "rpgGraphOptions");
            // 
            // rpProperties
            // 
            this.rpProperties.Groups.AddRange(new DevExpress.XtraBars.Ribbon.RibbonPageGroup[] {
            this.rpgPOC});
            this.rpProperties.Name = "rpProperties";
            resources.ApplyResources(this.rpProperties, "rpProperties");
            // 
            // rpgPOC
            // 
            this.rpgPOC.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgPOC.Name = "rpgPOC";
            resources.ApplyResources(this.rpgPOC, "rpgPOC");
            // 
            // rpGartatia
            // 
            this.rpGartatia.Groups.AddRange(new DevExpress.XtraBars.Ribbon.RibbonPageGroup[] {
            this.rpgTestCode});
            this.rpGartatia.Name = "rpGartatia";
            resources.ApplyResources(this.rpGartatia, "rpGartatia");
            // 
            // rpgTestCode
            // 
            this.rpgTestCode.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False;
            this.rpgTestCode.ItemLinks.Add(this.rbtnTestCode);
            this.rpgTestCode.ItemLinks.Add(this.rbtnExportModel);
            this.rpgTestCode.Name = "rpgTestCode";
            resources.ApplyResources(this.rpgTestCode, "rpgTestCode");
            this.rpgTestCode.Visible = false;
            // 
            // RibbonStatusBar1
            // 
            this.RibbonStatusBar1.ItemLinks.Add(this.sbProgress);
            this.RibbonStatusBar1.ItemLinks.Add(this.sbPanel1);
            this.RibbonStatusBar1.ItemLinks.Add(this.sbPanel2);
            resources.ApplyResources(this.RibbonStatusBar1, "RibbonStatusBar1");
            this.RibbonStatusBar1.Name = "RibbonStatusBar1";
            this.RibbonStatusBar1.Ribbon = this.RibbonControl;
            this.HelpProvider1.SetShowHelp(this.RibbonStatusBar1, ((bool)(resources.GetObject("RibbonStatusBar1.ShowHelp"))));
            // 
            // rpgTelex
            // 
            this.rpgTelex.Name = "rpgTelex";
            // 
            // rpgALTAVAN
            // 
            this.rpgALTAVAN.Name = "rpgALTAVAN";
            // 
            // rpgTestOptions
            // 
            this.rpgTestOptions.ItemLinks.Add(this.rChkSpringBack);
            this.rpgTestOptions.ItemLinks.Add(this.rTrackBarTestOptions);
            this.rpgTestOptions.ItemLinks.Add(this.rlblCalcOptionsDescription);
            this.rpgTestOptions.Name = "rpgTestOptions";
            resources.ApplyResources(this.rpgTestOptions, "rpgTestOptions");
            this.rpgTestOptions.CaptionButtonClick += new DevExpress.XtraBars.Ribbon.RibbonPageGroupEventHandler(this.rpgOptions_CaptionButtonClick);
            // 
            // pnlGraphs
            // 
            this.pnlGraphs.Controls.Add(this.pbUHFGraph);
            this.pnlGraphs.Controls.Add(this.splGraphSplitter);
            this.pnlGraphs.Controls.Add(this.pbVHFGraph);
            resources.ApplyResources(this.pnlGraphs, "pnlGraphs");
            this.pnlGraphs.Name = "pnlGraphs";
            this.HelpProvider1.SetShowHelp(this.pnlGraphs, ((bool)(resources.GetObject("pnlGraphs.ShowHelp"))));
            // 
            // pbUHFGraph
            // 
            this.pbUHFGraph.BackColor = System.Drawing.SystemColors.Control;
            this.pbUHFGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pbUHFGraph.ContextMenuStrip = this.GraphContextMenuStrip;
            resources.ApplyResources(this.pbUHFGraph, "pbUHFGraph");
            this.pbUHFGraph.Name = "pbUHFGraph";
            this.HelpProvider1.SetShowHelp(this.pbUHFGraph, ((bool)(resources.GetObject("pbUHFGraph.ShowHelp"))));
            this.pbUHFGraph.TabStop = false;
            this.pbUHFGraph.SizeChanged += new System.EventHandler(this.pbUHFGraph_SizeChanged);
            this.pbUHFGraph.MouseDown += new System.Windows.Forms.MouseEventHandler(this.pbUHFGraph_MouseDown);
            this.pbUHFGraph.MouseMove += new System.Windows.Forms.MouseEventHandler(this.pbUHFGraph_MouseMove);
            this.pbUHFGraph.MouseUp += new System.Windows.Forms.MouseEventHandler(this.pbUHFGraph_MouseUp);
            // 
            // GraphContextMenuStrip
            // 
            this.HelpProvider1.SetHelpKeyword(this.GraphContextMenuStrip, resources.GetString("GraphContextMenuStrip.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this.GraphContextMenuStrip, ((System.Windows.Forms.HelpNavigator)(resources.GetObject("GraphContextMenuStrip.HelpNavigator"))));
            this.GraphContextMenuStrip.ImageScalingSize = new System.Drawing.Size(24, 24);
            this.GraphContextMenuStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cmsiGraphReCalcEntry,
            this.cmsiGraphForceReCalcEntry,
            this.cmsiGraphRangeSearch,
            this.cmsiGraphChangeStatus,
            this.cmsiGraphLockEntry,
            this.cmsiGraphRemoveEntry,
            this.cmsiSeparator1,
            this.cmsiSetAsNTSC,
            this.cmsiSetAsDTV,
            this.cmsiToggleCellularBlock,
            this.cmsiEditActiveSpectrum,
            this.cmsiSeparator2,
            this.cmsiCopyToClipboard,
            this.cmsiSeparator3,
            this.cmsiUnZoom});
            this.GraphContextMenuStrip.Name = "GraphContextMenuStrip";
            this.HelpProvider1.SetShowHelp(this.GraphContextMenuStrip, ((bool)(resources.GetObject("GraphContextMenuStrip.ShowHelp"))));
            resources.ApplyResources(this.GraphContextMenuStrip, "GraphContextMenuStrip");
            this.GraphContextMenuStrip.Opening += new System.ComponentModel.CancelEventHandler(this.GraphContextMenuStrip_Opening);
            // 
            // cmsiGraphReCalcEntry
            // 
            this.cmsiGraphReCalcEntry.Name = "cmsiGraphReCalcEntry";
            resources.ApplyResources(this.cmsiGraphReCalcEntry, "cmsiGraphReCalcEntry");
            this.cmsiGraphReCalcEntry.Click += new System.EventHandler(this.cmsiGraphReCalcEntry_Click);
            // 
            // cmsiGraphForceReCalcEntry
            // 
            this.cmsiGraphForceReCalcEntry.Name = "cmsiGraphForceReCalcEntry";
            resources.ApplyResources(this.cmsiGraphForceReCalcEntry, "cmsiGraphForceReCalcEntry");
            this.cmsiGraphForceReCalcEntry.Click += new System.EventHandler(this.cmsiGraphReCalcEntry_Click);
            // 
            // cmsiGraphRangeSearch
            // 
            this.cmsiGraphRangeSearch.Name = "cmsiGraphRangeSearch";
            resources.ApplyResources(this.cmsiGraphRangeSearch, "cmsiGraphRangeSearch");
            this.cmsiGraphRangeSearch.Click += new System.EventHandler(this.cmsiGraphRangeSearch_Click);
            // 
            // cmsiGraphChangeStatus
            // 
            this.cmsiGraphChangeStatus.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cMnuGraphSetStatusNormal,
            this.cMnuGraphSetStatusFreqChanged,
            this.cMnuGraphSetStatusManuallyAccepted,
            this.cMnuGraphSetStatusNotCoord});
            this.cmsiGraphChangeStatus.Name = "cmsiGraphChangeStatus";
            resources.ApplyResources(this.cmsiGraphChangeStatus, "cmsiGraphChangeStatus");
            // 
            // cMnuGraphSetStatusNormal
            // 
            this.cMnuGraphSetStatusNormal.Name = "cMnuGraphSetStatusNormal";
            resources.ApplyResources(this.cMnuGraphSetStatusNormal, "cMnuGraphSetStatusNormal");
            this.cMnuGraphSetStatusNormal.Click += new System.EventHandler(this.cMnuGraphSetStatus);
            // 
            // cMnuGraphSetStatusFreqChanged
            // 
            this.cMnuGraphSetStatusFreqChanged.Name = "cMnuGraphSetStatusFreqChanged";
            resources.ApplyResources(this.cMnuGraphSetStatusFreqChanged, "cMnuGraphSetStatusFreqChanged");
            this.cMnuGraphSetStatusFreqChanged.Click += new System.EventHandler(this.cMnuGraphSetStatus);
            // 
            // cMnuGraphSetStatusManuallyAccepted
            // 
            this.cMnuGraphSetStatusManuallyAccepted.Name = "cMnuGraphSetStatusManuallyAccepted";
            resources.ApplyResources(this.cMnuGraphSetStatusManuallyAccepted, "cMnuGraphSetStatusManuallyAccepted");
            this.cMnuGraphSetStatusManuallyAccepted.Click += new System.EventHandler(this.cMnuGraphSetStatus);
            // 
            // cMnuGraphSetStatusNotCoord
            // 
            this.cMnuGraphSetStatusNotCoord.Name = "cMnuGraphSetStatusNotCoord";
            resources.ApplyResources(this.cMnuGraphSetStatusNotCoord, "cMnuGraphSetStatusNotCoord");
            this.cMnuGraphSetStatusNotCoord.Click += new System.EventHandler(this.cMnuGraphSetStatus);
            // 
            // cmsiGraphLockEntry
            // 
            this.cmsiGraphLockEntry.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cmsiGraphLock_Inherit,
            this.cmsiGraphLock_Unlocked,
            this.cmsiGraphLock_Locked});
            this.cmsiGraphLockEntry.Name = "cmsiGraphLockEntry";
            resources.ApplyResources(this.cmsiGraphLockEntry, "cmsiGraphLockEntry");
            // 
            // cmsiGraphLock_Inherit
            // 
            this.cmsiGraphLock_Inherit.Name = "cmsiGraphLock_Inherit";
            resources.ApplyResources(this.cmsiGraphLock_Inherit, "cmsiGraphLock_Inherit");
            this.cmsiGraphLock_Inherit.Click += new System.EventHandler(this.cmsiGraphLockEntry_Click);
            // 
            // cmsiGraphLock_Unlocked
            // 
            this.cmsiGraphLock_Unlocked.Name = "cmsiGraphLock_Unlocked";
            resources.ApplyResources(this.cmsiGraphLock_Unlocked, "cmsiGraphLock_Unlocked");
            this.cmsiGraphLock_Unlocked.Click += new System.EventHandler(this.cmsiGraphLockEntry_Click);
            // 
            // cmsiGraphLock_Locked
            // 
            this.cmsiGraphLock_Locked.Name = "cmsiGraphLock_Locked";
            resources.ApplyResources(this.cmsiGraphLock_Locked, "cmsiGraphLock_Locked");
            this.cmsiGraphLock_Locked.Click += new System.EventHandler(this.cmsiGraphLockEntry_Click);
            // 
            // cmsiGraphRemoveEntry
            // 
            resources.ApplyResources(this.cmsiGraphRemoveEntry, "cmsiGraphRemoveEntry");
            this.cmsiGraphRemoveEntry.Name = "cmsiGraphRemoveEntry";
            this.cmsiGraphRemoveEntry.Click += new System.EventHandler(this.cmsiGraphRemoveEntry_Click);
            // 
            // cmsiSeparator1
            // 
            this.cmsiSeparator1.Name = "cmsiSeparator1";
            resources.ApplyResources(this.cmsiSeparator1, "cmsiSeparator1");
            // 
            // cmsiSetAsNTSC
            // 
            this.cmsiSetAsNTSC.Name = "cmsiSetAsNTSC";
            resources.ApplyResources(this.cmsiSetAsNTSC, "cmsiSetAsNTSC");
            this.cmsiSetAsNTSC.Click += new System.EventHandler(this.cmsiSetAsNTSC_Click);
            // 
            // cmsiSetAsDTV
            // 
            this.cmsiSetAsDTV.Name = "cmsiSetAsDTV";
            resources.ApplyResources(this.cmsiSetAsDTV, "cmsiSetAsDTV");
            this.cmsiSetAsDTV.Click += new System.EventHandler(this.cmsiSetAsDTV_Click);
            // 
            // cmsiToggleCellularBlock
            // 
            this.cmsiToggleCellularBlock.Name = "cmsiToggleCellularBlock";
            resources.ApplyResources(this.cmsiToggleCellularBlock, "cmsiToggleCellularBlock");
            this.cmsiToggleCellularBlock.Click += new System.EventHandler(this.cmsiToggleCellularBlock_Click);
            // 
            // cmsiEditActiveSpectrum
            // 
            this.cmsiEditActiveSpectrum.Name = "cmsiEditActiveSpectrum";
            resources.ApplyResources(this.cmsiEditActiveSpectrum, "cmsiEditActiveSpectrum");
            this.cmsiEditActiveSpectrum.Click += new System.EventHandler(this.cmsiEditActiveSpectrum_Click);
            // 
            // cmsiSeparator2
            // 
            this.cmsiSeparator2.Name = "cmsiSeparator2";
            resources.ApplyResources(this.cmsiSeparator2, "cmsiSeparator2");
            // 
            // cmsiCopyToClipboard
            // 
            resources.ApplyResources(this.cmsiCopyToClipboard, "cmsiCopyToClipboard");
            this.cmsiCopyToClipboard.Name = "cmsiCopyToClipboard";
            this.cmsiCopyToClipboard.Click += new System.EventHandler(this.cmsiCopyToClipboard_Click);
            // 
            // cmsiSeparator3
            // 
            this.cmsiSeparator3.Name = "cmsiSeparator3";
            resources.ApplyResources(this.cmsiSeparator3, "cmsiSeparator3");
            // 
            // cmsiUnZoom
            // 
            resources.ApplyResources(this.cmsiUnZoom, "cmsiUnZoom");
            this.cmsiUnZoom.Name = "cmsiUnZoom";
            this.cmsiUnZoom.Click += new System.EventHandler(this.cmsiUnZoom_Click);
            // 
            // splGraphSplitter
            // 
            resources.ApplyResources(this.splGraphSplitter, "splGraphSplitter");
            this.splGraphSplitter.Name = "splGraphSplitter";
            this.HelpProvider1.SetShowHelp(this.splGraphSplitter, ((bool)(resources.GetObject("splGraphSplitter.ShowHelp"))));
            this.splGraphSplitter.TabStop = false;
            this.splGraphSplitter.SplitterMoved += new System.Windows.Forms.SplitterEventHandler(this.splGraphSplitter_SplitterMoved);
            // 
            // pbVHFGraph
            // 
            this.pbVHFGraph.BackColor = System.Drawing.SystemColors.Control;
            this.pbVHFGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pbVHFGraph.ContextMenuStrip = this.GraphContextMenuStrip;
            resources.ApplyResources(this.pbVHFGraph, "pbVHFGraph");
            this.pbVHFGraph.Name = "pbVHFGraph";
            this.HelpProvider1.SetShowHelp(this.pbVHFGraph, ((bool)(resources.GetObject("pbVHFGraph.ShowHelp"))));
            this.pbVHFGraph.TabStop = false;
            this.pbVHFGraph.MouseDown += new System.Windows.Forms.MouseEventHandler(this.pbVHFGraph_MouseDown);
            this.pbVHFGraph.MouseMove += new System.Windows.Forms.MouseEventHandler(this.pbvHFGraph_MouseMove);
            this.pbVHFGraph.MouseUp += new System.Windows.Forms.MouseEventHandler(this.pbVHFGraph_MouseUp);
            // 
            // splGraphTopSplitter
            // 
            resources.ApplyResources(this.splGraphTopSplitter, "splGraphTopSplitter");
            this.splGraphTopSplitter.Name = "splGraphTopSplitter";
            this.HelpProvider1.SetShowHelp(this.splGraphTopSplitter, ((bool)(resources.GetObject("splGraphTopSplitter.ShowHelp"))));
            this.splGraphTopSplitter.TabStop = false;
            this.splGraphTopSplitter.SplitterMoved += new System.Windows.Forms.SplitterEventHandler(this.splGraphTopSplitter_SplitterMoved);
            // 
            // pnlMain
            // 
            this.pnlMain.Controls.Add(this.TabControl1);
            this.pnlMain.Controls.Add(this.splMainSplitter);
            this.pnlMain.Controls.Add(this.pnlTreeviewMain);
            resources.ApplyResources(this.pnlMain, "pnlMain");
            this.pnlMain.Name = "pnlMain";
            this.HelpProvider1.SetShowHelp(this.pnlMain, ((bool)(resources.GetObject("pnlMain.ShowHelp"))));
            // 
            // TabControl1
            // 
            resources.ApplyResources(this.TabControl1, "TabControl1");
            this.TabControl1.Controls.Add(this.TabPageCandidates);
            this.TabControl1.Controls.Add(this.TabPageProperties);
            this.TabControl1.Controls.Add(this.TabPageShowInfo);
            this.TabControl1.Name = "TabControl1";
            this.TabControl1.SelectedIndex = 0;
            this.HelpProvider1.SetShowHelp(this.TabControl1, ((bool)(resources.GetObject("TabControl1.ShowHelp"))));
            // 
            // TabPageCandidates
            // 
            this.TabPageCandidates.Controls.Add(this.lvListView);
            this.TabPageCandidates.Controls.Add(this.pnlListViewlbl);
            resources.ApplyResources(this.TabPageCandidates, "TabPageCandidates");
            this.TabPageCandidates.Name = "TabPageCandidates";
            this.HelpProvider1.SetShowHelp(this.TabPageCandidates, ((bool)(resources.GetObject("TabPageCandidates.ShowHelp"))));
            this.TabPageCandidates.UseVisualStyleBackColor = true;
            // 
            // lvListView
            // 
            this.lvListView.CheckBoxes = true;
            this.lvListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.colFreq,
            this.colMake,
            this.colModel,
            this.colRange,
            this.colChannel,
            this.colTVChannel,
            this.colDeltaFreq_Coord,
            this.colDeltaFreq_All});
            this.lvListView.ContextMenuStrip = this.LVContextMenuStrip;
            resources.ApplyResources(this.lvListView, "lvListView");
            this.lvListView.FullRowSelect = true;
            this.lvListView.GridLines = true;
            this.lvListView.HideSelection = false;
            this.lvListView.Name = "lvListView";
            this.HelpProvider1.SetShowHelp(this.lvListView, ((bool)(resources.GetObject("lvListView.ShowHelp"))));
            this.lvListView.UseCompatibleStateImageBehavior = false;
            this.lvListView.View = System.Windows.Forms.View.Details;
            this.lvListView.ColumnClick += new System.Windows.Forms.ColumnClickEventHandler(this.lvListView_ColumnClick);
            this.lvListView.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(this.lvListView_ItemCheck);
            this.lvListView.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.lvListView_ItemDrag);
            this.lvListView.SelectedIndexChanged += new System.EventHandler(this.lvListView_SelectedIndexChanged);
            // 
            // colFreq
            // 
            resources.ApplyResources(this.colFreq, "colFreq");
            // 
            // colMake
            // 
            resources.ApplyResources(this.colMake, "colMake");
            // 
            // colModel
            // 
            resources.ApplyResources(this.colModel, "colModel");
            // 
            // colRange
            // 
            resources.ApplyResources(this.colRange, "colRange");
            // 
            // colChannel
            // 
            resources.ApplyResources(this.colChannel, "colChannel");
            // 
            // colTVChannel
            // 
            resources.ApplyResources(this.colTVChannel, "colTVChannel");
            // 
            // colDeltaFreq_Coord
            // 
            resources.ApplyResources(this.colDeltaFreq_Coord, "colDeltaFreq_Coord");
            // 
            // colDeltaFreq_All
            // 
            resources.ApplyResources(this.colDeltaFreq_All, "colDeltaFreq_All");
            // 
            // LVContextMenuStrip
            // 
            this.HelpProvider1.SetHelpKeyword(this.LVContextMenuStrip, resources.GetString("LVContextMenuStrip.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this.LVContextMenuStrip, ((System.Windows.Forms.HelpNavigator)(resources.GetObject("LVContextMenuStrip.HelpNavigator"))));
            this.LVContextMenuStrip.ImageScalingSize = new System.Drawing.Size(24, 24);
            this.LVContextMenuStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cmsiLVMoveSelected,
            this.cmsiLVMoveAll,
            this.cmsiLVSep1,
            this.cmsiLVSelectAll,
            this.cmsiLVClearSelected,
            this.cmsiLVClearCandidateList});
            this.LVContextMenuStrip.Name = "LVContextMenuStrip";
            this.HelpProvider1.SetShowHelp(this.LVContextMenuStrip, ((bool)(resources.GetObject("LVContextMenuStrip.ShowHelp"))));
            resources.ApplyResources(this.LVContextMenuStrip, "LVContextMenuStrip");
            // 
            // cmsiLVMoveSelected
            // 
            resources.ApplyResources(this.cmsiLVMoveSelected, "cmsiLVMoveSelected");
            this.cmsiLVMoveSelected.Name = "cmsiLVMoveSelected";
            this.cmsiLVMoveSelected.Click += new System.EventHandler(this.cmsiLVMoveSelected_Click);
            // 
            // cmsiLVMoveAll
            // 
            resources.ApplyResources(this.cmsiLVMoveAll, "cmsiLVMoveAll");
            this.cmsiLVMoveAll.Name = "cmsiLVMoveAll";
            this.cmsiLVMoveAll.Click += new System.EventHandler(this.cmsiLVMoveAll_Click);
            // 
            // cmsiLVSep1
            // 
            this.cmsiLVSep1.Name = "cmsiLVSep1";
            resources.ApplyResources(this.cmsiLVSep1, "cmsiLVSep1");
            // 
            // cmsiLVSelectAll
            // 
            this.cmsiLVSelectAll.Name = "cmsiLVSelectAll";
            resources.ApplyResources(this.cmsiLVSelectAll, "cmsiLVSelectAll");
            this.cmsiLVSelectAll.Click += new System.EventHandler(this.cmsiLVSelectAll_Click);
            // 
            // cmsiLVClearSelected
            // 
            this.cmsiLVClearSelected.Name = "cmsiLVClearSelected";
            resources.ApplyResources(this.cmsiLVClearSelected, "cmsiLVClearSelected");
            this.cmsiLVClearSelected.Click += new System.EventHandler(this.cmsiLVClearSelected_Click);
            // 
            // cmsiLVClearCandidateList
            // 
            this.cmsiLVClearCandidateList.Name = "cmsiLVClearCandidateList";
            resources.ApplyResources(this.cmsiLVClearCandidateList, "cmsiLVClearCandidateList");
            this.cmsiLVClearCandidateList.Click += new System.EventHandler(this.cmsiLVClearCandidateList_Click);
            // 
            // pnlListViewlbl
            // 
            this.pnlListViewlbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlListViewlbl.Controls.Add(this.lblListView);
            resources.ApplyResources(this.pnlListViewlbl, "pnlListViewlbl");
            this.pnlListViewlbl.Name = "pnlListViewlbl";
            this.HelpProvider1.SetShowHelp(this.pnlListViewlbl, ((bool)(resources.GetObject("pnlListViewlbl.ShowHelp"))));
            // 
            // lblListView
            // 
            resources.ApplyResources(this.lblListView, "lblListView");
            this.lblListView.Name = "lblListView";
            this.HelpProvider1.SetShowHelp(this.lblListView, ((bool)(resources.GetObject("lblListView.ShowHelp"))));
            // 
            // TabPageProperties
            // 
            this.TabPageProperties.Controls.Add(this.tableLayoutPanel1);
            resources.ApplyResources(this.TabPageProperties, "TabPageProperties");
            this.TabPageProperties.Name = "TabPageProperties";
            this.HelpProvider1.SetShowHelp(this.TabPageProperties, ((bool)(resources.GetObject("TabPageProperties.ShowHelp"))));
            this.TabPageProperties.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanel1
            // 
            resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
            this.tableLayoutPanel1.Controls.Add(this.pnlProperties, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.Panel1, 0, 1);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.HelpProvider1.SetShowHelp(this.tableLayoutPanel1, ((bool)(resources.GetObject("tableLayoutPanel1.ShowHelp"))));
            // 
            // pnlProperties
            // 
            resources.ApplyResources(this.pnlProperties, "pnlProperties");
            this.pnlProperties.Controls.Add(this.lblPropertyLockStatus);
            this.pnlProperties.Controls.Add(this.cboLockStatus);
            this.pnlProperties.Controls.Add(this.txtPropertyTVChannel);
            this.pnlProperties.Controls.Add(this.lblPropertyTVChannel);
            this.pnlProperties.Controls.Add(this.txtPropertyFreq);
            this.pnlProperties.Controls.Add(this.txtProperty7thSpace);
            this.pnlProperties.Controls.Add(this.lblPropertyFreq);
            this.pnlProperties.Controls.Add(this.cboPropertyPOCName);
            this.pnlProperties.Controls.Add(this.cboPropertyStatus);
            this.pnlProperties.Controls.Add(this.txtPOCEmail);
            this.pnlProperties.Controls.Add(this.txtPOCPhone);
            this.pnlProperties.Controls.Add(this.txtPOCOrganization);
            this.pnlProperties.Controls.Add(this.lblPOCName);
            this.pnlProperties.Controls.Add(this.lblPOCOrganization);
            this.pnlProperties.Controls.Add(this.lblPOCEmail);
            this.pnlProperties.Controls.Add(this.lblPOCPhone);
            this.pnlProperties.Controls.Add(this.txtPropertyBandwidth);
            this.pnlProperties.Controls.Add(this.lblPropertyBandwidth);
            this.pnlProperties.Controls.Add(this.txtPropertyDownRange);
            this.pnlProperties.Controls.Add(this.lblPropertyDownRange);
            this.pnlProperties.Controls.Add(this.txtPropertyUpRange);
            this.pnlProperties.Controls.Add(this.lblPropertyUpRange);
            this.pnlProperties.Controls.Add(this.lblProperty3TX3rdSpace);
            this.pnlProperties.Controls.Add(this.txtProperty3TX3rdSpace);
            this.pnlProperties.Controls.Add(this.lblProperty7thSpace);
            this.pnlProperties.Controls.Add(this.txtProperty5thSpace);
            this.pnlProperties.Controls.Add(this.lblProperty5thSpace);
            this.pnlProperties.Controls.Add(this.txtProperty3rdSpace);
            this.pnlProperties.Controls.Add(this.lblProperty3rdSpace);
            this.pnlProperties.Controls.Add(this.txtPropertyModel);
            this.pnlProperties.Controls.Add(this.txtPropertyRange);
            this.pnlProperties.Controls.Add(this.txtPropertyName);
            this.pnlProperties.Controls.Add(this.lblPropertyModel);
            this.pnlProperties.Controls.Add(this.lblPropertyName);
            this.pnlProperties.Controls.Add(this.lblPropertyStatus);
            this.pnlProperties.Controls.Add(this.lblPropertyRange);
            this.pnlProperties.Name = "pnlProperties";
            this.HelpProvider1.SetShowHelp(this.pnlProperties, ((bool)(resources.GetObject("pnlProperties.ShowHelp"))));
            // 
            // lblPropertyLockStatus
            // 
            resources.ApplyResources(this.lblPropertyLockStatus, "lblPropertyLockStatus");
            this.lblPropertyLockStatus.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblPropertyLockStatus.Name = "lblPropertyLockStatus";
            this.HelpProvider1.SetShowHelp(this.lblPropertyLockStatus, ((bool)(resources.GetObject("lblPropertyLockStatus.ShowHelp"))));
            // 
            // cboLockStatus
            // 
            resources.ApplyResources(this.cboLockStatus, "cboLockStatus");
            this.cboLockStatus.FormattingEnabled = true;
            this.cboLockStatus.Name = "cboLockStatus";
            this.HelpProvider1.SetShowHelp(this.cboLockStatus, ((bool)(resources.GetObject("cboLockStatus.ShowHelp"))));
            // 
            // txtPropertyTVChannel
            // 
            resources.ApplyResources(this.txtPropertyTVChannel, "txtPropertyTVChannel");
            this.txtPropertyTVChannel.Name = "txtPropertyTVChannel";
            this.txtPropertyTVChannel.ReadOnly = true;
            this.HelpProvider1.SetShowHelp(this.txtPropertyTVChannel, ((bool)(resources.GetObject("txtPropertyTVChannel.ShowHelp"))));
            // 
            // lblPropertyTVChannel
            // 
            resources.ApplyResources(this.lblPropertyTVChannel, "lblPropertyTVChannel");
            this.lblPropertyTVChannel.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblPropertyTVChannel.Name = "lblPropertyTVChannel";
            this.HelpProvider1.SetShowHelp(this.lblPropertyTVChannel, ((bool)(resources.GetObject("lblPropertyTVChannel.ShowHelp"))));
            // 
            // txtPropertyFreq
            // 
            resources.ApplyResources(this.txtPropertyFreq, "txtPropertyFreq");
            this.txtPropertyFreq.Name = "txtPropertyFreq";
            this.txtPropertyFreq.ReadOnly = true;
            this.HelpProvider1.SetShowHelp(this.txtPropertyFreq, ((bool)(resources.GetObject("txtPropertyFreq.ShowHelp"))));
            // 
            // txtProperty7thSpace
            // 
            resources.ApplyResources(this.txtProperty7thSpace, "txtProperty7thSpace");
            this.txtProperty7thSpace.Name = "txtProperty7thSpace";
            this.HelpProvider1.SetShowHelp(this.txtProperty7thSpace, ((bool)(resources.GetObject("txtProperty7thSpace.ShowHelp"))));
            // 
            // lblPropertyFreq
            // 
            resources.ApplyResources(this.lblPropertyFreq, "lblPropertyFreq");
            this.lblPropertyFreq.Name = "lblPropertyFreq";
            this.HelpProvider1.SetShowHelp(this.lblPropertyFreq, ((bool)(resources.GetObject("lblPropertyFreq.ShowHelp"))));
            // 
            // cboPropertyPOCName
            // 
            this.cboPropertyPOCName.DisplayMember = "Name";
            this.cboPropertyPOCName.DropDownWidth = 150;
            resources.ApplyResources(this.cboPropertyPOCName, "cboPropertyPOCName");
            this.cboPropertyPOCName.Name = "cboPropertyPOCName";
            this.HelpProvider1.SetShowHelp(this.cboPropertyPOCName, ((bool)(resources.GetObject("cboPropertyPOCName.ShowHelp"))));
            this.cboPropertyPOCName.ValueMember = "ContactID";
            this.cboPropertyPOCName.SelectedIndexChanged += new System.EventHandler(this.cboPropertyPOCName_SelectedIndexChanged);
            // 
            // cboPropertyStatus
            // 
            resources.ApplyResources(this.cboPropertyStatus, "cboPropertyStatus");
            this.cboPropertyStatus.FormattingEnabled = true;
            this.cboPropertyStatus.Name = "cboPropertyStatus";
            this.HelpProvider1.SetShowHelp(this.cboPropertyStatus, ((bool)(resources.GetObject("cboPropertyStatus.ShowHelp"))));
            // 
            // txtPOCEmail
            // 
            resources.ApplyResources(this.txtPOCEmail, "txtPOCEmail");
            this.txtPOCEmail.Name = "txtPOCEmail";
            this.HelpProvider1.SetShowHelp(this.txtPOCEmail, ((bool)(resources.GetObject("txtPOCEmail.ShowHelp"))));
            // 
            // txtPOCPhone
            // 
            resources.ApplyResources(this.txtPOCPhone, "txtPOCPhone");
            this.txtPOCPhone.Name = "txtPOCPhone";
            this.HelpProvider1.SetShowHelp(this.txtPOCPhone, ((bool)(resources.GetObject("txtPOCPhone.ShowHelp"))));
            // 
            // txtPOCOrganization
            // 
            resources.ApplyResources(this.txtPOCOrganization, "txtPOCOrganization");
            this.txtPOCOrganization.Name = "txtPOCOrganization";
            this.HelpProvider1.SetShowHelp(this.txtPOCOrganization, ((bool)(resources.GetObject("txtPOCOrganization.ShowHelp"))));
            // 
            // lblPOCName
            // 
            resources.ApplyResources(this.lblPOCName, "lblPOCName");
            this.lblPOCName.Name = "lblPOCName";
            this.HelpProvider1.SetShowHelp(this.lblPOCName, ((bool)(resources.GetObject("lblPOCName.ShowHelp"))));
            // 
            // lblPOCOrganization
            // 
            resources.ApplyResources(this.lblPOCOrganization, "lblPOCOrganization");
            this.lblPOCOrganization.Name = "lblPOCOrganization";
            this.HelpProvider1.SetShowHelp(this.lblPOCOrganization, ((bool)(resources.GetObject("lblPOCOrganization.ShowHelp"))));
            // 
            // lblPOCEmail
            // 
            resources.ApplyResources(this.lblPOCEmail, "lblPOCEmail");
            this.lblPOCEmail.Name = "lblPOCEmail";
            this.HelpProvider1.SetShowHelp(this.lblPOCEmail, ((bool)(resources.GetObject("lblPOCEmail.ShowHelp"))));
            // 
            // lblPOCPhone
            // 
            resources.ApplyResources(this.lblPOCPhone, "lblPOCPhone");
            this.lblPOCPhone.Name = "lblPOCPhone";
            this.HelpProvider1.SetShowHelp(this.lblPOCPhone, ((bool)(resources.GetObject("lblPOCPhone.ShowHelp"))));
            // 
            // txtPropertyBandwidth
            // 
            resources.ApplyResources(this.txtPropertyBandwidth, "txtPropertyBandwidth");
            this.txtPropertyBandwidth.Name = "txtPropertyBandwidth";
            this.HelpProvider1.SetShowHelp(this.txtPropertyBandwidth, ((bool)(resources.GetObject("txtPropertyBandwidth.ShowHelp"))));
            // 
            // lblPropertyBandwidth
            // 
            resources.ApplyResources(this.lblPropertyBandwidth, "lblPropertyBandwidth");
            this.lblPropertyBandwidth.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblPropertyBandwidth.Name = "lblPropertyBandwidth";
            this.HelpProvider1.SetShowHelp(this.lblPropertyBandwidth, ((bool)(resources.GetObject("lblPropertyBandwidth.ShowHelp"))));
            // 
            // txtPropertyDownRange
            // 
            resources.ApplyResources(this.txtPropertyDownRange, "txtPropertyDownRange");
            this.txtPropertyDownRange.Name = "txtPropertyDownRange";
            this.HelpProvider1.SetShowHelp(this.txtPropertyDownRange, ((bool)(resources.GetObject("txtPropertyDownRange.ShowHelp"))));
            // 
            // lblPropertyDownRange
            // 
            resources.ApplyResources(this.lblPropertyDownRange, "lblPropertyDownRange");
            this.lblPropertyDownRange.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblPropertyDownRange.Name = "lblPropertyDownRange";
            this.HelpProvider1.SetShowHelp(this.lblPropertyDownRange, ((bool)(resources.GetObject("lblPropertyDownRange.ShowHelp"))));
            // 
            // txtPropertyUpRange
            // 
            resources.ApplyResources(this.txtPropertyUpRange, "txtPropertyUpRange");
            this.txtPropertyUpRange.Name = "txtPropertyUpRange";
            this.HelpProvider1.SetShowHelp(this.txtPropertyUpRange, ((bool)(resources.GetObject("txtPropertyUpRange.ShowHelp"))));
            // 
            // lblPropertyUpRange
            // 
            resources.ApplyResources(this.lblPropertyUpRange, "lblPropertyUpRange");
            this.lblPropertyUpRange.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblPropertyUpRange.Name = "lblPropertyUpRange";
            this.HelpProvider1.SetShowHelp(this.lblPropertyUpRange, ((bool)(resources.GetObject("lblPropertyUpRange.ShowHelp"))));
            // 
            // lblProperty3TX3rdSpace
            // 
            resources.ApplyResources(this.lblProperty3TX3rdSpace, "lblProperty3TX3rdSpace");
            this.lblProperty3TX3rdSpace.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblProperty3TX3rdSpace.Name = "lblProperty3TX3rdSpace";
            this.HelpProvider1.SetShowHelp(this.lblProperty3TX3rdSpace, ((bool)(resources.GetObject("lblProperty3TX3rdSpace.ShowHelp"))));
            // 
            // txtProperty3TX3rdSpace
            // 
            resources.ApplyResources(this.txtProperty3TX3rdSpace, "txtProperty3TX3rdSpace");
            this.txtProperty3TX3rdSpace.Name = "txtProperty3TX3rdSpace";
            this.HelpProvider1.SetShowHelp(this.txtProperty3TX3rdSpace, ((bool)(resources.GetObject("txtProperty3TX3rdSpace.ShowHelp"))));
            // 
            // lblProperty7thSpace
            // 
            resources.ApplyResources(this.lblProperty7thSpace, "lblProperty7thSpace");
            this.lblProperty7thSpace.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblProperty7thSpace.Name = "lblProperty7thSpace";
            this.HelpProvider1.SetShowHelp(this.lblProperty7thSpace, ((bool)(resources.GetObject("lblProperty7thSpace.ShowHelp"))));
            // 
            // txtProperty5thSpace
            // 
            resources.ApplyResources(this.txtProperty5thSpace, "txtProperty5thSpace");
            this.txtProperty5thSpace.Name = "txtProperty5thSpace";
            this.HelpProvider1.SetShowHelp(this.txtProperty5thSpace, ((bool)(resources.GetObject("txtProperty5thSpace.ShowHelp"))));
            // 
            // lblProperty5thSpace
            // 
            resources.ApplyResources(this.lblProperty5thSpace, "lblProperty5thSpace");
            this.lblProperty5thSpace.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblProperty5thSpace.Name = "lblProperty5thSpace";
            this.HelpProvider1.SetShowHelp(this.lblProperty5thSpace, ((bool)(resources.GetObject("lblProperty5thSpace.ShowHelp"))));
            // 
            // txtProperty3rdSpace
            // 
            resources.ApplyResources(this.txtProperty3rdSpace, "txtProperty3rdSpace");
            this.txtProperty3rdSpace.Name = "txtProperty3rdSpace";
            this.HelpProvider1.SetShowHelp(this.txtProperty3rdSpace, ((bool)(resources.GetObject("txtProperty3rdSpace.ShowHelp"))));
            // 
            // lblProperty3rdSpace
            // 
            resources.ApplyResources(this.lblProperty3rdSpace, "lblProperty3rdSpace");
            this.lblProperty3rdSpace.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblProperty3rdSpace.Name = "lblProperty3rdSpace";
            this.HelpProvider1.SetShowHelp(this.lblProperty3rdSpace, ((bool)(resources.GetObject("lblProperty3rdSpace.ShowHelp"))));
            // 
            // txtPropertyModel
            // 
            resources.ApplyResources(this.txtPropertyModel, "txtPropertyModel");
            this.txtPropertyModel.Name = "txtPropertyModel";
            this.HelpProvider1.SetShowHelp(this.txtPropertyModel, ((bool)(resources.GetObject("txtPropertyModel.ShowHelp"))));
            // 
            // txtPropertyRange
            // 
            resources.ApplyResources(this.txtPropertyRange, "txtPropertyRange");
            this.txtPropertyRange.Name = "txtPropertyRange";
            this.HelpProvider1.SetShowHelp(this.txtPropertyRange, ((bool)(resources.GetObject("txtPropertyRange.ShowHelp"))));
            // 
            // txtPropertyName
            // 
            resources.ApplyResources(this.txtPropertyName, "txtPropertyName");
            this.txtPropertyName.Name = "txtPropertyName";
            this.HelpProvider1.SetShowHelp(this.txtPropertyName, ((bool)(resources.GetObject("txtPropertyName.ShowHelp"))));
            // 
            // lblPropertyModel
            // 
            resources.ApplyResources(this.lblPropertyModel, "lblPropertyModel");
            this.lblPropertyModel.Name = "lblPropertyModel";
            this.HelpProvider1.SetShowHelp(this.lblPropertyModel, ((bool)(resources.GetObject("lblPropertyModel.ShowHelp"))));
            // 
            // lblPropertyName
            // 
            resources.ApplyResources(this.lblPropertyName, "lblPropertyName");
            this.lblPropertyName.Name = "lblPropertyName";
            this.HelpProvider1.SetShowHelp(this.lblPropertyName, ((bool)(resources.GetObject("lblPropertyName.ShowHelp"))));
            // 
            // lblPropertyStatus
            // 
            resources.ApplyResources(this.lblPropertyStatus, "lblPropertyStatus");
            this.lblPropertyStatus.Name = "lblPropertyStatus";
            this.HelpProvider1.SetShowHelp(this.lblPropertyStatus, ((bool)(resources.GetObject("lblPropertyStatus.ShowHelp"))));
            // 
            // lblPropertyRange
            // 
            resources.ApplyResources(this.lblPropertyRange, "lblPropertyRange");
            this.lblPropertyRange.Name = "lblPropertyRange";
            this.HelpProvider1.SetShowHelp(this.lblPropertyRange, ((bool)(resources.GetObject("lblPropertyRange.ShowHelp"))));
            // 
            // Panel1
            // 
            this.Panel1.Controls.Add(this.cmdEditUnit);
            this.Panel1.Controls.Add(this.cmdApply);
            this.Panel1.Controls.Add(this.cmdCancel);
            resources.ApplyResources(this.Panel1, "Panel1");
            this.Panel1.Name = "Panel1";
            this.HelpProvider1.SetShowHelp(this.Panel1, ((bool)(resources.GetObject("Panel1.ShowHelp"))));
            // 
            // cmdEditUnit
            // 
            this.cmdEditUnit.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdEditUnit, "cmdEditUnit");
            this.cmdEditUnit.Name = "cmdEditUnit";
            this.HelpProvider1.SetShowHelp(this.cmdEditUnit, ((bool)(resources.GetObject("cmdEditUnit.ShowHelp"))));
            this.cmdEditUnit.Click += new System.EventHandler(this.cmdEditUnit_Click);
            // 
            // cmdApply
            // 
            resources.ApplyResources(this.cmdApply, "cmdApply");
            this.cmdApply.Name = "cmdApply";
            this.HelpProvider1.SetShowHelp(this.cmdApply, ((bool)(resources.GetObject("cmdApply.ShowHelp"))));
            this.cmdApply.Click += new System.EventHandler(this.cmdPropertyTabApply_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.Name = "cmdCancel";
            this.HelpProvider1.SetShowHelp(this.cmdCancel, ((bool)(resources.GetObject("cmdCancel.ShowHelp"))));
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // TabPageShowInfo
            // 
            this.TabPageShowInfo.Controls.Add(this.GroupBox2);
            this.TabPageShowInfo.Controls.Add(this.GroupBox1);
            resources.ApplyResources(this.TabPageShowInfo, "TabPageShowInfo");
            this.TabPageShowInfo.Name = "TabPageShowInfo";
            this.HelpProvider1.SetShowHelp(this.TabPageShowInfo, ((bool)(resources.GetObject("TabPageShowInfo.ShowHelp"))));
            this.TabPageShowInfo.UseVisualStyleBackColor = true;
            // 
            // GroupBox2
            // 
            this.GroupBox2.Controls.Add(this.Panel2);
            resources.ApplyResources(this.GroupBox2, "GroupBox2");
            this.GroupBox2.Name = "GroupBox2";
            this.HelpProvider1.SetShowHelp(this.GroupBox2, ((bool)(resources.GetObject("GroupBox2.ShowHelp"))));
            this.GroupBox2.TabStop = false;
            // 
            // Panel2
            // 
            resources.ApplyResources(this.Panel2, "Panel2");
            this.Panel2.Controls.Add(this.txtShow);
            this.Panel2.Controls.Add(this.txtPhone);
            this.Panel2.Controls.Add(this.txtEmail);
            this.Panel2.Controls.Add(this.txtPOC);
            this.Panel2.Controls.Add(this.txtCustName);
            this.Panel2.Controls.Add(this.lblNotes);
            this.Panel2.Controls.Add(this.lblShow);
            this.Panel2.Controls.Add(this.lblPhone);
            this.Panel2.Controls.Add(this.lblEmail);
            this.Panel2.Controls.Add(this.lblPOC);
            this.Panel2.Controls.Add(this.lblCustName);
            this.Panel2.Controls.Add(this.txtNotes);
            this.Panel2.Name = "Panel2";
            this.HelpProvider1.SetShowHelp(this.Panel2, ((bool)(resources.GetObject("Panel2.ShowHelp"))));
            // 
            // txtShow
            // 
            this.txtShow.BackColor = System.Drawing.SystemColors.Window;
            this.txtShow.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.txtShow.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.CustomerBindingSource, "ShowName", true));
            this.txtShow.ForeColor = System.Drawing.SystemColors.WindowText;
            resources.ApplyResources(this.txtShow, "txtShow");
            this.txtShow.Name = "txtShow";
            this.HelpProvider1.SetShowHelp(this.txtShow, ((bool)(resources.GetObject("txtShow.ShowHelp"))));
            // 
            // CustomerBindingSource
            // 
            this.CustomerBindingSource.AllowNew = true;
            this.CustomerBindingSource.DataSource = typeof(DRALAVIA.clsCoordination);
            // 
            // txtPhone
            // 
            this.txtPhone.BackColor = System.Drawing.SystemColors.Window;
            this.txtPhone.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.txtPhone.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.CustomerBindingSource, "PhoneNumber", true));
            this.txtPhone.ForeColor = System.Drawing.SystemColors.WindowText;
            resources.ApplyResources(this.txtPhone, "txtPhone");
            this.txtPhone.Name = "txtPhone";
            this.HelpProvider1.SetShowHelp(this.txtPhone, ((bool)(resources.GetObject("txtPhone.ShowHelp"))));
            // 
            // txtEmail
            // 
            this.txtEmail.BackColor = System.Drawing.SystemColors.Window;
            this.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.txtEmail.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.CustomerBindingSource, "EmailAddress", true));
            this.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText;
            resources.ApplyResources(this.txtEmail, "txtEmail");
            this.txtEmail.Name = "txtEmail";
            this.HelpProvider1.SetShowHelp(this.txtEmail, ((bool)(resources.GetObject("txtEmail.ShowHelp"))));
            // 
            // txtPOC
            // 
            this.txtPOC.BackColor = System.Drawing.SystemColors.Window;
            this.txtPOC.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.txtPOC.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.CustomerBindingSource, "ContactName", true));
            this.txtPOC.ForeColor = System.Drawing.SystemColors.WindowText;
            resources.ApplyResources(this.txtPOC, "txtPOC");
            this.txtPOC.Name = "txtPOC";
            this.HelpProvider1.SetShowHelp(this.txtPOC, ((bool)(resources.GetObject("txtPOC.ShowHelp"))));
            // 
            // txtCustName
            // 
            this.txtCustName.BackColor = System.Drawing.SystemColors.Window;
            this.txtCustName.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.txtCustName.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.CustomerBindingSource, "CompanyName", true));
            this.txtCustName.ForeColor = System.Drawing.SystemColors.WindowText;
            resources.ApplyResources(this.txtCustName, "txtCustName");
            this.txtCustName.Name = "txtCustName";
            this.HelpProvider1.SetShowHelp(this.txtCustName, ((bool)(resources.GetObject("txtCustName.ShowHelp"))));
            // 
            // lblNotes
            // 
            this.lblNotes.BackColor = System.Drawing.SystemColors.Control;
            this.lblNotes.Cursor = System.Windows.Forms.Cursors.Default;
            resources.ApplyResources(this.lblNotes, "lblNotes");
            this.lblNotes.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblNotes.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblNotes.Name = "lblNotes";
            this.HelpProvider1.SetShowHelp(this.lblNotes, ((bool)(resources.GetObject("lblNotes.ShowHelp"))));
            // 
            // lblShow
            // 
            this.lblShow.BackColor = System.Drawing.SystemColors.Control;
            this.lblShow.Cursor = System.Windows.Forms.Cursors.Default;
            resources.ApplyResources(this.lblShow, "lblShow");
            this.lblShow.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblShow.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblShow.Name = "lblShow";
            this.HelpProvider1.SetShowHelp(this.lblShow, ((bool)(resources.GetObject("lblShow.ShowHelp"))));
            // 
            // lblPhone
            // 
            this.lblPhone.BackColor = System.Drawing.SystemColors.Control;
            this.lblPhone.Cursor = System.Windows.Forms.Cursors.Default;
            resources.ApplyResources(this.lblPhone, "lblPhone");
            this.lblPhone.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblPhone.Name = "lblPhone";
            this.HelpProvider1.SetShowHelp(this.lblPhone, ((bool)(resources.GetObject("lblPhone.ShowHelp"))));
            // 
            // lblEmail
            // 
            this.lblEmail.BackColor = System.Drawing.SystemColors.Control;
            this.lblEmail.Cursor = System.Windows.Forms.Cursors.Default;
            resources.ApplyResources(this.lblEmail, "lblEmail");
            this.lblEmail.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblEmail.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblEmail.Name = "lblEmail";
            this.HelpProvider1.SetShowHelp(this.lblEmail, ((bool)(resources.GetObject("lblEmail.ShowHelp"))));
            // 
            // lblPOC
            // 
            this.lblPOC.BackColor = System.Drawing.SystemColors.Control;
            this.lblPOC.Cursor = System.Windows.Forms.Cursors.Default;
            resources.ApplyResources(this.lblPOC, "lblPOC");
            this.lblPOC.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblPOC.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblPOC.Name = "lblPOC";
            this.HelpProvider1.SetShowHelp(this.lblPOC, ((bool)(resources.GetObject("lblPOC.ShowHelp"))));
            // 
            // lblCustName
            // 
            this.lblCustName.BackColor = System.Drawing.SystemColors.Control;
            this.lblCustName.Cursor = System.Windows.Forms.Cursors.Default;
            resources.ApplyResources(this.lblCustName, "lblCustName");
            this.lblCustName.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblCustName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblCustName.Name = "lblCustName";
            this.HelpProvider1.SetShowHelp(this.lblCustName, ((bool)(resources.GetObject("lblCustName.ShowHelp"))));
            // 
            // txtNotes
            // 
            this.txtNotes.AcceptsReturn = true;
            this.txtNotes.BackColor = System.Drawing.SystemColors.Window;
            this.txtNotes.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.txtNotes.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.CustomerBindingSource, "ShowNotes", true));
            this.txtNotes.ForeColor = System.Drawing.SystemColors.WindowText;
            resources.ApplyResources(this.txtNotes, "txtNotes");
            this.txtNotes.Name = "txtNotes";
            this.HelpProvider1.SetShowHelp(this.txtNotes, ((bool)(resources.GetObject("txtNotes.ShowHelp"))));
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.lblDTV);
            this.GroupBox1.Controls.Add(this.lblNTSC);
            this.GroupBox1.Controls.Add(this.Label4);
            this.GroupBox1.Controls.Add(this.lblLocationLabel);
            this.GroupBox1.Controls.Add(this.lblLocation);
            resources.ApplyResources(this.GroupBox1, "GroupBox1");
            this.GroupBox1.Name = "GroupBox1";
            this.HelpProvider1.SetShowHelp(this.GroupBox1, ((bool)(resources.GetObject("GroupBox1.ShowHelp"))));
            this.GroupBox1.TabStop = false;
            // 
            // lblDTV
            // 
            resources.ApplyResources(this.lblDTV, "lblDTV");
            this.lblDTV.Name = "lblDTV";
            this.HelpProvider1.SetShowHelp(this.lblDTV, ((bool)(resources.GetObject("lblDTV.ShowHelp"))));
            // 
            // lblNTSC
            // 
            resources.ApplyResources(this.lblNTSC, "lblNTSC");
            this.lblNTSC.Name = "lblNTSC";
            this.HelpProvider1.SetShowHelp(this.lblNTSC, ((bool)(resources.GetObject("lblNTSC.ShowHelp"))));
            // 
            // Label4
            // 
            resources.ApplyResources(this.Label4, "Label4");
            this.Label4.Name = "Label4";
            this.HelpProvider1.SetShowHelp(this.Label4, ((bool)(resources.GetObject("Label4.ShowHelp"))));
            // 
            // lblLocationLabel
            // 
            resources.ApplyResources(this.lblLocationLabel, "lblLocationLabel");
            this.lblLocationLabel.Name = "lblLocationLabel";
            this.HelpProvider1.SetShowHelp(this.lblLocationLabel, ((bool)(resources.GetObject("lblLocationLabel.ShowHelp"))));
            // 
            // lblLocation
            // 
            resources.ApplyResources(this.lblLocation, "lblLocation");
            this.lblLocation.Name = "lblLocation";
            this.HelpProvider1.SetShowHelp(this.lblLocation, ((bool)(resources.GetObject("lblLocation.ShowHelp"))));
            // 
            // splMainSplitter
            // 
            resources.ApplyResources(this.splMainSplitter, "splMainSplitter");
            this.splMainSplitter.Name = "splMainSplitter";
            this.HelpProvider1.SetShowHelp(this.splMainSplitter, ((bool)(resources.GetObject("splMainSplitter.ShowHelp"))));
            this.splMainSplitter.TabStop = false;
            this.splMainSplitter.SplitterMoved += new System.Windows.Forms.SplitterEventHandler(this.splMainSplitter_SplitterMoved);
            // 
            // pnlTreeviewMain
            // 
            this.pnlTreeviewMain.Controls.Add(this.pnlTreeviewTV);
            this.pnlTreeviewMain.Controls.Add(this.pnlTreeviewLbl);
            resources.ApplyResources(this.pnlTreeviewMain, "pnlTreeviewMain");
            this.pnlTreeviewMain.Name = "pnlTreeviewMain";
            this.HelpProvider1.SetShowHelp(this.pnlTreeviewMain, ((bool)(resources.GetObject("pnlTreeviewMain.ShowHelp"))));
            // 
            // pnlTreeviewTV
            // 
            this.pnlTreeviewTV.Controls.Add(this.TreeView);
            resources.ApplyResources(this.pnlTreeviewTV, "pnlTreeviewTV");
            this.pnlTreeviewTV.Name = "pnlTreeviewTV";
            this.HelpProvider1.SetShowHelp(this.pnlTreeviewTV, ((bool)(resources.GetObject("pnlTreeviewTV.ShowHelp"))));
            // 
            // TreeView
            // 
            this.TreeView.AllowDrop = true;
            this.TreeView.ContextMenuStrip = this.TVContextMenuStrip;
            resources.ApplyResources(this.TreeView, "TreeView");
            this.TreeView.FullRowSelect = true;
            this.TreeView.ImageList = this.ilTreeViewImages;
            this.TreeView.LabelEdit = true;
            this.TreeView.Name = "TreeView";
            this.TreeView.Nodes.AddRange(new System.Windows.Forms.TreeNode[] {
            ((System.Windows.Forms.TreeNode)(resources.GetObject("TreeView.Nodes")))});
            this.HelpProvider1.SetShowHelp(this.TreeView, ((bool)(resources.GetObject("TreeView.ShowHelp"))));
            this.TreeView.BeforeLabelEdit += new System.Windows.Forms.NodeLabelEditEventHandler(this.TreeView_BeforeLabelEdit);
            this.TreeView.AfterLabelEdit += new System.Windows.Forms.NodeLabelEditEventHandler(this.TreeView_AfterLabelEdit);
            this.TreeView.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.TreeView_ItemDrag);
            this.TreeView.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.TreeView_AfterSelect);
            this.TreeView.DragDrop += new System.Windows.Forms.DragEventHandler(this.TreeView_DragDrop);
            this.TreeView.DragEnter += new System.Windows.Forms.DragEventHandler(this.TreeView_DragEnter);
            this.TreeView.DragOver += new System.Windows.Forms.DragEventHandler(this.TreeView_DragOver);
            this.TreeView.DoubleClick += new System.EventHandler(this.TreeView_DoubleClick);
            this.TreeView.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TreeView_KeyDown);
            this.TreeView.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.TreeView_KeyPress);
            this.TreeView.MouseDown += new System.Windows.Forms.MouseEventHandler(this.TreeView_MouseDown);
            // 
            // TVContextMenuStrip
            // 
            this.HelpProvider1.SetHelpKeyword(this.TVContextMenuStrip, resources.GetString("TVContextMenuStrip.HelpKeyword"));
            this.HelpProvider1.SetHelpNavigator(this.TVContextMenuStrip, ((System.Windows.Forms.HelpNavigator)(resources.GetObject("TVContextMenuStrip.HelpNavigator"))));
            this.TVContextMenuStrip.ImageScalingSize = new System.Drawing.Size(24, 24);
            this.TVContextMenuStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cmsiTVAddZone,
            this.cmsiTVSetActiveZone,
            this.cmsiTVReCalcEntry,
            this.cmsiTVForceReCalcEntry,
            this.cmsiTVRangeSearch,
            this.cmsiTVChangeStatus,
            this.cmsiTVLockEntry,
            this.cmsiTVRemoveEntry,
            this.cmsiTVExportZone,
            this.cmsiTVSep1,
            this.cmsiTVRefreshList,
            this.cmsiTVSep2,
            this.cmsiTVProperties});
            this.TVContextMenuStrip.Name = "TVContextMenuStrip";
            this.HelpProvider1.SetShowHelp(this.TVContextMenuStrip, ((bool)(resources.GetObject("TVContextMenuStrip.ShowHelp"))));
            resources.ApplyResources(this.TVContextMenuStrip, "TVContextMenuStrip");
            this.TVContextMenuStrip.Opened += new System.EventHandler(this.TVContextMenuStrip_Opened);
            // 
            // cmsiTVAddZone
            // 
            this.cmsiTVAddZone.Name = "cmsiTVAddZone";
            resources.ApplyResources(this.cmsiTVAddZone, "cmsiTVAddZone");
            this.cmsiTVAddZone.Click += new System.EventHandler(this.cmsiTVAddZone_Click);
            // 
            // cmsiTVSetActiveZone
            // 
            this.cmsiTVSetActiveZone.Name = "cmsiTVSetActiveZone";
            resources.ApplyResources(this.cmsiTVSetActiveZone, "cmsiTVSetActiveZone");
            this.cmsiTVSetActiveZone.Click += new System.EventHandler(this.cmsiTVSetActiveZone_Click);
            // 
            // cmsiTVReCalcEntry
            // 
            this.cmsiTVReCalcEntry.Name = "cmsiTVReCalcEntry";
            resources.ApplyResources(this.cmsiTVReCalcEntry, "cmsiTVReCalcEntry");
            this.cmsiTVReCalcEntry.Click += new System.EventHandler(this.cmsiTVReCalcEntry_Click);
            // 
            // cmsiTVForceReCalcEntry
            // 
            this.cmsiTVForceReCalcEntry.Name = "cmsiTVForceReCalcEntry";
            resources.ApplyResources(this.cmsiTVForceReCalcEntry, "cmsiTVForceReCalcEntry");
            this.cmsiTVForceReCalcEntry.Click += new System.EventHandler(this.cmsiTVReCalcEntry_Click);
            // 
            // cmsiTVRangeSearch
            // 
            this.cmsiTVRangeSearch.Name = "cmsiTVRangeSearch";
            resources.ApplyResources(this.cmsiTVRangeSearch, "cmsiTVRangeSearch");
            this.cmsiTVRangeSearch.Click += new System.EventHandler(this.cmsiTVRangeSearch_Click);
            // 
            // cmsiTVChangeStatus
            // 
            this.cmsiTVChangeStatus.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cMnuTVSetStatusNormal,
            this.cMnuTVSetStatusFreqChanged,
            this.cMnuTVSetStatusManuallyAccepted,
            this.cMnuTVSetStatusNotCoord});
            this.cmsiTVChangeStatus.Name = "cmsiTVChangeStatus";
            resources.ApplyResources(this.cmsiTVChangeStatus, "cmsiTVChangeStatus");
            // 
            // cMnuTVSetStatusNormal
            // 
            this.cMnuTVSetStatusNormal.Name = "cMnuTVSetStatusNormal";
            resources.ApplyResources(this.cMnuTVSetStatusNormal, "cMnuTVSetStatusNormal");
            this.cMnuTVSetStatusNormal.Click += new System.EventHandler(this.cMnuTVSetStatus);
            // 
            // cMnuTVSetStatusFreqChanged
            // 
            this.cMnuTVSetStatusFreqChanged.Name = "cMnuTVSetStatusFreqChanged";
            resources.ApplyResources(this.cMnuTVSetStatusFreqChanged, "cMnuTVSetStatusFreqChanged");
            this.cMnuTVSetStatusFreqChanged.Click += new System.EventHandler(this.cMnuTVSetStatus);
            // 
            // cMnuTVSetStatusManuallyAccepted
            // 
            this.cMnuTVSetStatusManuallyAccepted.Name = "cMnuTVSetStatusManuallyAccepted";
            resources.ApplyResources(this.cMnuTVSetStatusManuallyAccepted, "cMnuTVSetStatusManuallyAccepted");
            this.cMnuTVSetStatusManuallyAccepted.Click += new System.EventHandler(this.cMnuTVSetStatus);
            // 
            // cMnuTVSetStatusNotCoord
            // 
            this.cMnuTVSetStatusNotCoord.Name = "cMnuTVSetStatusNotCoord";
            resources.ApplyResources(this.cMnuTVSetStatusNotCoord, "cMnuTVSetStatusNotCoord");
            this.cMnuTVSetStatusNotCoord.Click += new System.EventHandler(this.cMnuTVSetStatus);
            // 
            // cmsiTVLockEntry
            // 
            this.cmsiTVLockEntry.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.cmsiTVLock_Inherit,
            this.cmsiTVLock_UnLocked,
            this.cmsiTVLock_Locked});
            this.cmsiTVLockEntry.Name = "cmsiTVLockEntry";
            resources.ApplyResources(this.cmsiTVLockEntry, "cmsiTVLockEntry");
            // 
            // cmsiTVLock_Inherit
            // 
            this.cmsiTVLock_Inherit.Name = "cmsiTVLock_Inherit";
            resources.ApplyResources(this.cmsiTVLock_Inherit, "cmsiTVLock_Inherit");
            this.cmsiTVLock_Inherit.Click += new System.EventHandler(this.cMnuTVSetLockStatus);
            // 
            // cmsiTVLock_UnLocked
            // 
            this.cmsiTVLock_UnLocked.Name = "cmsiTVLock_UnLocked";
            resources.ApplyResources(this.cmsiTVLock_UnLocked, "cmsiTVLock_UnLocked");
            this.cmsiTVLock_UnLocked.Click += new System.EventHandler(this.cMnuTVSetLockStatus);
            // 
            // cmsiTVLock_Locked
            // 
            this.cmsiTVLock_Locked.Name = "cmsiTVLock_Locked";
            resources.ApplyResources(this.cmsiTVLock_Locked, "cmsiTVLock_Locked");
            this.cmsiTVLock_Locked.Click += new System.EventHandler(this.cMnuTVSetLockStatus);
            // 
            // cmsiTVRemoveEntry
            // 
            resources.ApplyResources(this.cmsiTVRemoveEntry, "cmsiTVRemoveEntry");
            this.cmsiTVRemoveEntry.Name = "cmsiTVRemoveEntry";
            this.cmsiTVRemoveEntry.Click += new System.EventHandler(this.cmsiTVRemoveEntry_Click);
            // 
            // cmsiTVExportZone
            // 
            resources.ApplyResources(this.cmsiTVExportZone, "cmsiTVExportZone");
            this.cmsiTVExportZone.Name = "cmsiTVExportZone";
            this.cmsiTVExportZone.Click += new System.EventHandler(this.cmsiTVExportZone_Click);
            // 
            // cmsiTVSep1
            // 
            this.cmsiTVSep1.Name = "cmsiTVSep1";
            resources.ApplyResources(this.cmsiTVSep1, "cmsiTVSep1");
            // 
            // cmsiTVRefreshList
            // 
            resources.ApplyResources(this.cmsiTVRefreshList, "cmsiTVRefreshList");
            this.cmsiTVRefreshList.Name = "cmsiTVRefreshList";
            this.cmsiTVRefreshList.Click += new System.EventHandler(this.cmsiTVRefreshList_Click);
            // 
            // cmsiTVSep2
            // 
            this.cmsiTVSep2.Name = "cmsiTVSep2";
            resources.ApplyResources(this.cmsiTVSep2, "cmsiTVSep2");
            // 
            // cmsiTVProperties
            // 
            resources.ApplyResources(this.cmsiTVProperties, "cmsiTVProperties");
            this.cmsiTVProperties.Name = "cmsiTVProperties";
            this.cmsiTVProperties.Click += new System.EventHandler(this.cmsiTVProperties_Click);
            // 
            // ilTreeViewImages
            // 
            this.ilTreeViewImages.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("ilTreeViewImages.ImageStream")));
            this.ilTreeViewImages.TransparentColor = System.Drawing.Color.Transparent;
            this.ilTreeViewImages.Images.SetKeyName(0, "blank");
            this.ilTreeViewImages.Images.SetKeyName(1, "Lock_active");
            this.ilTreeViewImages.Images.SetKeyName(2, "Unlock_active");
            this.ilTreeViewImages.Images.SetKeyName(3, "Lock_inactive");
            this.ilTreeViewImages.Images.SetKeyName(4, "Unlock_inactive");
            // 
            // pnlTreeviewLbl
            // 
            this.pnlTreeviewLbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pnlTreeviewLbl.Controls.Add(this.lblTreeView);
            resources.ApplyResources(this.pnlTreeviewLbl, "pnlTreeviewLbl");
            this.pnlTreeviewLbl.Name = "pnlTreeviewLbl";
            this.HelpProvider1.SetShowHelp(this.pnlTreeviewLbl, ((bool)(resources.GetObject("pnlTreeviewLbl.ShowHelp"))));
            // 
            // lblTreeView
            // 
            resources.ApplyResources(this.lblTreeView, "lblTreeView");
            this.lblTreeView.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblTreeView.Name = "lblTreeView";
            this.HelpProvider1.SetShowHelp(this.lblTreeView, ((bool)(resources.GetObject("lblTreeView.ShowHelp"))));
            // 
            // NotifyIcon
            // 
            resources.ApplyResources(this.NotifyIcon, "NotifyIcon");
            this.NotifyIcon.BalloonTipClicked += new System.EventHandler(this.NotifyIcon_BalloonTipClicked);
            this.NotifyIcon.BalloonTipClosed += new System.EventHandler(this.NotifyIcon_BalloonTipClosed);
            this.NotifyIcon.Click += new System.EventHandler(this.NotifyIcon_Click);
            // 
            // BarStaticItem3
            // 
            this.BarStaticItem3.CategoryGuid = new System.Guid("9bf5584e-0fd8-4aa5-a341-d6afb4033140");
            this.BarStaticItem3.Id = 12;
            this.BarStaticItem3.Name = "BarStaticItem3";
            resources.ApplyResources(this.BarStaticItem3, "BarStaticItem3");
            // 
            // BarStaticItem2
            // 
            this.BarStaticItem2.CategoryGuid = new System.Guid("9bf5584e-0fd8-4aa5-a341-d6afb4033140");
            this.BarStaticItem2.Id = 11;
            this.BarStaticItem2.Name = "BarStaticItem2";
            resources.ApplyResources(this.BarStaticItem2, "BarStaticItem2");
            // 
            // BarStaticItem1
            // 
            this.BarStaticItem1.CategoryGuid = new System.Guid("9bf5584e-0fd8-4aa5-a341-d6afb4033140");
            this.BarStaticItem1.Id = 10;
            this.BarStaticItem1.Name = "BarStaticItem1";
            resources.ApplyResources(this.BarStaticItem1, "BarStaticItem1");
            // 
            // FrmMain
            //
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.pnlMain);
            this.Controls.Add(this.splGraphTopSplitter);
            this.Controls.Add(this.pnlGraphs);
            this.Controls.Add(this.ppcRightMenu);
            this.Controls.Add(this.ppcBottomMenu);
            this.Controls.Add(this.RibbonStatusBar1);
            this.Controls.Add(this.RibbonControl);
            this.DataBindings.Add(new System.Windows.Forms.Binding("Location", global::DRALAVIA.Properties.Settings.Default, "MainFormLocation", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.HelpButton = true;
            this.IconOptions.Icon = ((System.Drawing.Icon)(resources.GetObject("FrmMain.IconOptions.Icon")));
            this.Location = global::DRALAVIA.Properties.Settings.Default.MainFormLocation;
            this.Name = "FrmMain";
            this.Ribbon = this.RibbonControl;
            this.HelpProvider1.SetShowHelp(this, ((bool)(resources.GetObject("$this.ShowHelp"))));
            this.StatusBar = this.RibbonStatusBar1;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FrmMain_FormClosing);
            this.Load += new System.EventHandler(this.FrmMain_Load);
            this.ResizeEnd += new System.EventHandler(this.FrmMain_ResizeEnd);
            ((System.ComponentModel.ISupportInitialize)(this.RibbonControl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rMainAppMenu)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ppcBottomMenu)).EndInit();
            this.ppcBottomMenu.ResumeLayout(false);
            this.ppcBottomMenu.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pmPrintFormat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ppcRightMenu)).EndInit();
            this.ppcRightMenu.ResumeLayout(false);
            this.ppcRightMenuLayoutPanel.ResumeLayout(false);
            this.ppcRightMenuLayoutPanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.BarAndDockingController1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.RibbonImageCollectionSmall)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rcboMakeEditor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rcboModelEditor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rcboRangeEditor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.riTrackBarTestOptions)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rtbStartEditor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rtbStopEditor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rcboChannelEditor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.sbProgressEditor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rtbStepEditor)).EndInit();
            this.pnlGraphs.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pbUHFGraph)).EndInit();
            this.GraphContextMenuStrip.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pbVHFGraph)).EndInit();
            this.pnlMain.ResumeLayout(false);
            this.TabControl1.ResumeLayout(false);
            this.TabPageCandidates.ResumeLayout(false);
            this.LVContextMenuStrip.ResumeLayout(false);
            this.pnlListViewlbl.ResumeLayout(false);
            this.pnlListViewlbl.PerformLayout();
            this.TabPageProperties.ResumeLayout(false);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.pnlProperties.ResumeLayout(false);
            this.pnlProperties.PerformLayout();
            this.Panel1.ResumeLayout(false);
            this.TabPageShowInfo.ResumeLayout(false);
            this.GroupBox2.ResumeLayout(false);
            this.Panel2.ResumeLayout(false);
            this.Panel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CustomerBindingSource)).EndInit();
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.pnlTreeviewMain.ResumeLayout(false);
            this.pnlTreeviewTV.ResumeLayout(false);
            this.TVContextMenuStrip.ResumeLayout(false);
            this.pnlTreeviewLbl.ResumeLayout(false);
            this.pnlTreeviewLbl.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
