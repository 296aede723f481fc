using System.Windows.Forms;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraEditors.Repository;

namespace DRALAVIA
{
    public partial class FrmMain : DevExpress.XtraBars.Ribbon.RibbonForm
    {

        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if ((disposing))
                {
                    if ((components != null))
                    {
                        components.Dispose();
                    }
                    if (UpdateCheckTimer != null)
                    {
                        UpdateCheckTimer.Dispose();
                        UpdateCheckTimer = null;
                    }
                    if (Coord != null)
                    {
                        Coord.Dispose();
                        Coord = null;
                    }
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        System.ComponentModel.IContainer components;

        internal DevExpress.XtraBars.Ribbon.RibbonPage rpageHome;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgTVWizard;
        internal DevExpress.XtraBars.Ribbon.RibbonStatusBar RibbonStatusBar1;
        internal DevExpress.XtraBars.BarAndDockingController BarAndDockingController1;
        internal DevExpress.XtraBars.BarButtonItem rbtnTVWizard;
        internal DevExpress.XtraBars.BarEditItem rcboMake;
        internal DevExpress.XtraEditors.Repository.RepositoryItemComboBox rcboMakeEditor;
        internal DevExpress.XtraBars.BarEditItem rcboModel;
        internal DevExpress.XtraEditors.Repository.RepositoryItemComboBox rcboModelEditor;
        internal DevExpress.XtraBars.BarEditItem rcboRange;
        internal DevExpress.XtraEditors.Repository.RepositoryItemComboBox rcboRangeEditor;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgModels;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgFrequencies;
        internal DevExpress.XtraBars.BarButtonItem bbiHelp;
        internal DevExpress.XtraBars.BarEditItem rTrackBarTestOptions;
        internal DevExpress.XtraEditors.Repository.RepositoryItemTrackBar riTrackBarTestOptions;
        internal DevExpress.XtraBars.BarCheckItem rChkSpringBack;
        internal DevExpress.XtraBars.BarStaticItem rlblCalcOptionsDescription;
        internal DevExpress.XtraBars.Ribbon.ApplicationMenu rMainAppMenu;
        internal DevExpress.XtraBars.BarEditItem rtbStart;
        internal DevExpress.XtraEditors.Repository.RepositoryItemTextEdit rtbStartEditor;
        internal DevExpress.XtraBars.BarEditItem rtbStop;
        internal DevExpress.XtraEditors.Repository.RepositoryItemTextEdit rtbStopEditor;
        internal DevExpress.XtraBars.BarButtonGroup rbbgSingleOrRange;
        internal DevExpress.XtraBars.BarCheckItem rchkSingle;
        internal DevExpress.XtraBars.BarCheckItem rchkRange;
        internal DevExpress.XtraBars.BarEditItem rcboChannel;
        internal DevExpress.XtraEditors.Repository.RepositoryItemComboBox rcboChannelEditor;
        internal DevExpress.XtraBars.BarButtonItem rbtnTest;
        internal DevExpress.XtraBars.BarButtonItem rbtnUndo;
        internal DevExpress.XtraBars.BarButtonItem rbtnRecalculate;
        internal DevExpress.XtraBars.BarButtonItem rbtnNew;
        internal DevExpress.XtraBars.BarButtonItem rbtnOpen;
        internal DevExpress.XtraBars.BarButtonItem rbtnSave;
        internal DevExpress.XtraBars.BarButtonItem rbtnSaveAs;
        internal DevExpress.XtraBars.BarButtonItem rbtnPrint;
        internal DevExpress.XtraBars.Ribbon.RibbonPage rpageEdit;
        internal DevExpress.XtraBars.BarButtonItem rbtnLicense;
        internal DevExpress.XtraBars.PopupControlContainer ppcBottomMenu;
        internal DevExpress.XtraBars.PopupControlContainer ppcRightMenu;
        internal System.Windows.Forms.LinkLabel btnLicense;
        internal System.Windows.Forms.LinkLabel btnExit;
        private DevExpress.XtraBars.Ribbon.RibbonPageCategory rpcProperties;
        internal DevExpress.XtraBars.Ribbon.RibbonPage rpProperties;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgPOC;
        internal DevExpress.XtraBars.BarButtonItem rbtnCustomerInfo;
        internal DevExpress.XtraBars.BarButtonItem rbtnTVStations;
        internal DevExpress.XtraBars.BarButtonItem rbtnUserDefinedModels;
        internal DevExpress.XtraBars.BarButtonItem rbtnImportZone;
        internal DevExpress.XtraBars.BarButtonItem rbtnImportCSV;
        internal DevExpress.XtraBars.BarSubItem rmnuImportSweepData;
        internal DevExpress.XtraBars.BarButtonItem rbtnImportSweepData;
        internal DevExpress.XtraBars.BarButtonItem rbtnClearSweepData;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgCoordinationInfo;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgUserDefinedModels;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgImport;
        internal System.Windows.Forms.Panel pnlGraphs;
        internal System.Windows.Forms.PictureBox pbUHFGraph;
        internal System.Windows.Forms.PictureBox pbVHFGraph;
        internal System.Windows.Forms.Panel pnlMain;
        internal System.Windows.Forms.TabControl TabControl1;
        internal System.Windows.Forms.TabPage TabPageCandidates;
        internal System.Windows.Forms.ListView lvListView;
        internal System.Windows.Forms.ColumnHeader colFreq;
        internal System.Windows.Forms.ColumnHeader colMake;
        internal System.Windows.Forms.ColumnHeader colModel;
        internal System.Windows.Forms.ColumnHeader colRange;
        internal System.Windows.Forms.ColumnHeader colChannel;
        internal System.Windows.Forms.ColumnHeader colTVChannel;
        internal System.Windows.Forms.Panel pnlListViewlbl;
        internal System.Windows.Forms.Label lblListView;
        internal System.Windows.Forms.TabPage TabPageProperties;
        internal System.Windows.Forms.Splitter splMainSplitter;
        internal System.Windows.Forms.Panel pnlTreeviewMain;
        internal System.Windows.Forms.Panel pnlTreeviewTV;
        internal System.Windows.Forms.TreeView TreeView;
        internal System.Windows.Forms.Panel pnlTreeviewLbl;
        internal System.Windows.Forms.Label lblTreeView;
        internal System.Windows.Forms.Splitter splGraphTopSplitter;
        internal System.Windows.Forms.Splitter splGraphSplitter;
        internal System.Windows.Forms.HelpProvider HelpProvider1;
        internal System.Windows.Forms.ContextMenuStrip GraphContextMenuStrip;
        internal System.Windows.Forms.ToolStripMenuItem cmsiSetAsNTSC;
        internal System.Windows.Forms.ToolStripMenuItem cmsiSetAsDTV;
        internal System.Windows.Forms.ToolStripSeparator cmsiSeparator2;
        internal System.Windows.Forms.ToolStripMenuItem cmsiCopyToClipboard;
        internal System.Windows.Forms.ToolStripMenuItem cmsiUnZoom;
        internal System.Windows.Forms.NotifyIcon NotifyIcon;
        internal System.Windows.Forms.ContextMenuStrip LVContextMenuStrip;
        internal System.Windows.Forms.ToolStripMenuItem cmsiLVMoveSelected;
        internal System.Windows.Forms.ToolStripMenuItem cmsiLVMoveAll;
        internal System.Windows.Forms.ToolStripSeparator cmsiLVSep1;
        internal System.Windows.Forms.ToolStripMenuItem cmsiLVSelectAll;
        internal System.Windows.Forms.ToolStripMenuItem cmsiLVClearSelected;
        internal System.Windows.Forms.ToolStripMenuItem cmsiLVClearCandidateList;
        internal System.Windows.Forms.ToolTip ToolTip1;
        internal System.Windows.Forms.ContextMenuStrip TVContextMenuStrip;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVAddZone;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVSetActiveZone;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVReCalcEntry;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVForceReCalcEntry;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVRangeSearch;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVChangeStatus;
        internal System.Windows.Forms.ToolStripMenuItem cMnuTVSetStatusNormal;
        internal System.Windows.Forms.ToolStripMenuItem cMnuTVSetStatusFreqChanged;
        internal System.Windows.Forms.ToolStripMenuItem cMnuTVSetStatusManuallyAccepted;
        internal System.Windows.Forms.ToolStripMenuItem cMnuTVSetStatusNotCoord;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVRemoveEntry;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVExportZone;
        internal System.Windows.Forms.ToolStripSeparator cmsiTVSep1;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVRefreshList;
        internal System.Windows.Forms.ToolStripSeparator cmsiTVSep2;
        internal System.Windows.Forms.ToolStripMenuItem cmsiTVProperties;
        internal DevExpress.XtraBars.BarButtonItem rbtnImportBTR1;
        internal DevExpress.XtraBars.BarButtonItem rbtnShowALTAVANDatabaseForm;
        internal DevExpress.XtraBars.BarButtonItem rbtnViewALTAVANReport;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgTelex;
        internal DevExpress.XtraBars.BarStaticItem BarStaticItem3;
        internal DevExpress.XtraBars.BarStaticItem BarStaticItem2;
        internal DevExpress.XtraBars.BarStaticItem BarStaticItem1;
        internal DevExpress.XtraBars.BarButtonItem rbtnTestCode;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgTestCode;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgALTAVAN;
        internal DevExpress.XtraBars.BarEditItem sbProgress;
        internal DevExpress.XtraEditors.Repository.RepositoryItemProgressBar sbProgressEditor;
        internal DevExpress.XtraBars.BarStaticItem sbPanel1;
        internal DevExpress.XtraBars.BarStaticItem sbPanel2;
        internal DevExpress.XtraBars.BarSubItem rbtnHelp;
        internal DevExpress.XtraBars.BarButtonItem rbtnHelpContents;
        internal DevExpress.XtraBars.BarButtonItem rbtnHelpIndex;
        internal DevExpress.XtraBars.BarButtonItem rbtnHelpSearch;
        internal DevExpress.XtraBars.BarButtonItem rbtnCheckForUpdates;
        internal DevExpress.XtraBars.BarButtonItem rbtnShowAbout;
        internal DevExpress.XtraBars.BarButtonItem rbtnPrintPreview;
        internal DevExpress.XtraBars.BarButtonItem rbtnSaveReportAs;
        internal DevExpress.XtraBars.BarButtonItem rbtnExit;
        internal DevExpress.XtraBars.Ribbon.RibbonPage rpageView;
        internal DevExpress.XtraBars.BarButtonItem rbtnViewListOfModels;
        internal DevExpress.XtraBars.BarButtonItem rbtnViewBroadcastChart;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgReports;
        internal DevExpress.XtraBars.BarCheckItem rchkShowGraph;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgGraphOptions;
        internal DevExpress.XtraBars.BarButtonItem rbtnShowFrmOptions;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgOptions;
        internal DevExpress.XtraBars.BarCheckItem rchkColorCarrier;
        private PopupMenu pmPrintFormat;
        internal DevExpress.XtraBars.BarCheckItem mnuFormatComplete;
        internal DevExpress.XtraBars.BarCheckItem mnuFormatNormal;
        internal DevExpress.XtraBars.BarCheckItem mnuFormatMasterList;
        internal DevExpress.XtraBars.BarCheckItem mnuFormatCombined;
        internal DevExpress.XtraBars.BarCheckItem mnuFormatFreqOnly;
        internal DevExpress.XtraBars.BarCheckItem mnuFormatMasterWithContact;
        internal DevExpress.Utils.ImageCollection RibbonImageCollectionSmall;
        internal DevExpress.XtraBars.BarEditItem rtbStep;
        internal DevExpress.XtraEditors.Repository.RepositoryItemTextEdit rtbStepEditor;
        internal DevExpress.XtraBars.BarButtonItem rbtnMoveAll;
        internal DevExpress.XtraBars.BarButtonItem rbtnMoveSelected;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgPrint;
        internal System.Windows.Forms.ToolStripSeparator cmsiSeparator3;
        internal DevExpress.XtraBars.Ribbon.RibbonPage rpGartatia;
        internal DevExpress.XtraBars.BarButtonItem rbtnExportModel;
        internal DevExpress.XtraBars.BarButtonItem rbtnCreateChannelMapInDB;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgTestOptions;
        internal DevExpress.XtraBars.Ribbon.RibbonPageGroup rpgHomeTestOptions;
        internal System.Windows.Forms.FlowLayoutPanel ppcRightMenuLayoutPanel;
        internal DevExpress.XtraEditors.LabelControl lblMRUList;
        internal DevExpress.XtraBars.Ribbon.RibbonControl RibbonControl;
        internal DevExpress.XtraBars.BarButtonItem rbtnSelectAllText;
        internal DevExpress.XtraBars.BarButtonItem rbtnEditActiveSpectrum;
        internal System.Windows.Forms.ToolStripMenuItem cmsiEditActiveSpectrum;
        internal DevExpress.XtraBars.BarButtonItem rbtnShow_frmSweepMetadata;
        internal System.Windows.Forms.ToolStripMenuItem cmsiGraphReCalcEntry;
        internal System.Windows.Forms.ToolStripMenuItem cmsiGraphForceReCalcEntry;
        internal System.Windows.Forms.ToolStripMenuItem cmsiGraphRangeSearch;
        internal System.Windows.Forms.ToolStripMenuItem cmsiGraphChangeStatus;
        internal System.Windows.Forms.ToolStripMenuItem cMnuGraphSetStatusNormal;
        internal System.Windows.Forms.ToolStripMenuItem cMnuGraphSetStatusFreqChanged;
        internal System.Windows.Forms.ToolStripMenuItem cMnuGraphSetStatusManuallyAccepted;
        internal System.Windows.Forms.ToolStripMenuItem cMnuGraphSetStatusNotCoord;
        internal System.Windows.Forms.ToolStripMenuItem cmsiGraphRemoveEntry;
        internal System.Windows.Forms.ToolStripSeparator cmsiSeparator1;

        internal System.Windows.Forms.TabPage TabPageShowInfo;
        internal System.Windows.Forms.GroupBox GroupBox2;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.Label lblDTV;
        internal System.Windows.Forms.Label lblNTSC;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.Label lblLocation;
        internal System.Windows.Forms.Panel Panel2;
        internal System.Windows.Forms.TextBox txtShow;
        internal System.Windows.Forms.TextBox txtPhone;
        internal System.Windows.Forms.TextBox txtEmail;
        internal System.Windows.Forms.TextBox txtPOC;
        internal System.Windows.Forms.TextBox txtCustName;
        internal System.Windows.Forms.Label lblNotes;
        internal System.Windows.Forms.Label lblShow;
        internal System.Windows.Forms.Label lblPhone;
        internal System.Windows.Forms.Label lblEmail;
        internal System.Windows.Forms.Label lblPOC;
        internal System.Windows.Forms.Label lblCustName;
        internal System.Windows.Forms.TextBox txtNotes;
        internal System.Windows.Forms.BindingSource CustomerBindingSource;
        internal System.Windows.Forms.Label lblLocationLabel;

        private System.Windows.Forms.ImageList ilTreeViewImages;
        private ToolStripMenuItem cmsiTVLockEntry;
        private ToolStripMenuItem cmsiGraphLockEntry;
        private TableLayoutPanel tableLayoutPanel1;
        internal System.Windows.Forms.Panel pnlProperties;
        internal System.Windows.Forms.TextBox txtPropertyTVChannel;
        internal System.Windows.Forms.Label lblPropertyTVChannel;
        internal System.Windows.Forms.TextBox txtPropertyFreq;
        internal System.Windows.Forms.TextBox txtProperty7thSpace;
        internal System.Windows.Forms.Label lblPropertyFreq;
        internal System.Windows.Forms.ComboBox cboPropertyPOCName;
        internal System.Windows.Forms.ComboBox cboPropertyStatus;
        internal System.Windows.Forms.TextBox txtPOCEmail;
        internal System.Windows.Forms.TextBox txtPOCPhone;
        internal System.Windows.Forms.TextBox txtPOCOrganization;
        internal System.Windows.Forms.Label lblPOCName;
        internal System.Windows.Forms.Label lblPOCOrganization;
        internal System.Windows.Forms.Label lblPOCEmail;
        internal System.Windows.Forms.Label lblPOCPhone;
        internal System.Windows.Forms.TextBox txtPropertyBandwidth;
        internal System.Windows.Forms.Label lblPropertyBandwidth;
        internal System.Windows.Forms.TextBox txtPropertyDownRange;
        internal System.Windows.Forms.Label lblPropertyDownRange;
        internal System.Windows.Forms.TextBox txtPropertyUpRange;
        internal System.Windows.Forms.Label lblPropertyUpRange;
        internal System.Windows.Forms.Label lblProperty3TX3rdSpace;
        internal System.Windows.Forms.TextBox txtProperty3TX3rdSpace;
        internal System.Windows.Forms.Label lblProperty7thSpace;
        internal System.Windows.Forms.TextBox txtProperty5thSpace;
        internal System.Windows.Forms.Label lblProperty5thSpace;
        internal System.Windows.Forms.TextBox txtProperty3rdSpace;
        internal System.Windows.Forms.Label lblProperty3rdSpace;
        internal System.Windows.Forms.TextBox txtPropertyModel;
        internal System.Windows.Forms.TextBox txtPropertyRange;
        internal System.Windows.Forms.TextBox txtPropertyName;
        internal System.Windows.Forms.Label lblPropertyModel;
        internal System.Windows.Forms.Label lblPropertyName;
        internal System.Windows.Forms.Label lblPropertyStatus;
        internal System.Windows.Forms.Label lblPropertyRange;
        internal System.Windows.Forms.Panel Panel1;
        internal System.Windows.Forms.Button cmdEditUnit;
        internal System.Windows.Forms.Button cmdApply;
        internal System.Windows.Forms.Button cmdCancel;
        private System.Windows.Forms.ColumnHeader colDeltaFreq_Coord;
        private System.Windows.Forms.ColumnHeader colDeltaFreq_All;
        internal System.Windows.Forms.Label lblPropertyLockStatus;
        internal System.Windows.Forms.ComboBox cboLockStatus;
        private System.Windows.Forms.ToolStripMenuItem cmsiGraphLock_Inherit;
        private System.Windows.Forms.ToolStripMenuItem cmsiGraphLock_Unlocked;
        private System.Windows.Forms.ToolStripMenuItem cmsiGraphLock_Locked;
        private System.Windows.Forms.ToolStripMenuItem cmsiTVLock_Inherit;
        private System.Windows.Forms.ToolStripMenuItem cmsiTVLock_UnLocked;
        private System.Windows.Forms.ToolStripMenuItem cmsiTVLock_Locked;
        private System.Windows.Forms.ToolStripMenuItem cmsiToggleCellularBlock;

        private float gsglPositionX;
        private bool blnNoZoom;
        private bool _SuspendGraphUpdates;

    }
}
