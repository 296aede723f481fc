Namespace DRALAVIA
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tscbPrintReportStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatFreqOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatMasterList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatCombined As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveReportAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMru1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMru2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMru3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMru4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMSMruSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents selectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditTV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolImportZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuColorCarrier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewIMDGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents helpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents indexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents searchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsiCopyToClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsiUnZoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LVContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsiLVMoveSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiLVMoveAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiLVSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsiLVSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiLVClearCandidateList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TVContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsiTVRemoveEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiTVExportZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiTVSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsiTVRefreshList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiTVSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsiTVProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchFCCDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchFCCToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents mnuEnterRegCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colMake As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRange As System.Windows.Forms.ColumnHeader
    Friend WithEvents EditUserDefinedModelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
