' Runs the main window's life cycle. On startup it restores the saved window position and size,
' reads settings, and resets the working data. It then acts on a single-character code from the
' command line, checks the license, shows the splash screen, and loads the model lists. Closing
' goes the other way: it offers to save data and models, writes settings and removes temporary
' files. Any paint request redraws the graph, and the remaining helpers keep menu items, the title
' and the recent-file entries in step with the current state.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports DRALAVIA.clsParameters
Imports DRALAVIA.CLicense
Namespace DRALAVIA
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	Friend WithEvents mnuViewListOfModels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsiSetAsDTV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiSetAsNTSC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolReCalculate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolRecalculateUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListOfBroadcastChannelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	
	Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs)
		subStartup()
	End Sub
	
    ''' <summary>
    ''' An empty DataFileName means no file is loaded, because subNew clears it, so the title then
    ''' shows the generic name; otherwise the file name is appended.
    ''' </summary>
    Public Sub UpdateTitle()

        If DataFileName = "" Then
            Me.Text = "Intermodulation Analysis .Net"

        Else
            Me.Text = "DRALAVIA .Net - " & DataFileName
        End If

    End Sub

    ''' <summary>
    ''' Every repaint of the form redraws the graph through Graph_Display.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Graph_Display()

    End Sub

    ''' <summary>
    ''' If OfferSaveData returns False, closing is cancelled and nothing after it runs. Models,
    ''' registry settings and temporary files are handled only once the data prompt has been
    ''' accepted.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Not OfferSaveData() Then
            e.Cancel = True
            Exit Sub
        End If
        OfferSaveModels()
        Setting.Write_Settings_to_Registry()

        If NotifyIcon.Visible Then NotifyIcon.Visible = False
        CleanTempFiles()
    End Sub
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Public Sub subStartup()
        Dim lngLeft As Integer
        Dim lngTop As Integer
        Dim lngWidth As Integer
        Dim lngHeight As Integer
        ' GetSetting returns a string, and the CStr defaults apply when a key is missing, giving a
        ' 575 by 600 window at (100, 100) on a first run.
        lngHeight = CInt(GetSetting(Application.ProductName, "Startup", "Height", CStr(600)))
        lngWidth = CInt(GetSetting(Application.ProductName, "Startup", "Width", CStr(575)))
        lngTop = CInt(GetSetting(Application.ProductName, "Startup", "Top", CStr(100)))
        lngLeft = CInt(GetSetting(Application.ProductName, "Startup", "Left", CStr(100)))


        ' Only the top-left corner is tested against the working area. A stored Top of -50 with
        ' the working area starting at 0 becomes 100, and a Left beyond the right edge is moved to
        ' 100 pixels inside the left edge.
        If lngTop < My.Computer.Screen.WorkingArea.Top Then
            lngTop = My.Computer.Screen.WorkingArea.Top + 100
        End If

        If lngTop > My.Computer.Screen.WorkingArea.Bottom Then
            lngTop = My.Computer.Screen.WorkingArea.Top + 100
        End If

        If lngLeft > My.Computer.Screen.WorkingArea.Right Then
            lngLeft = My.Computer.Screen.WorkingArea.Left + 100
        End If

        If lngLeft < My.Computer.Screen.WorkingArea.Left Then
            lngLeft = My.Computer.Screen.WorkingArea.Left + 100
        End If

        ' A size below the form's minimum is replaced by the default rather than the minimum; a
        ' stored Height of 200 against a minimum of 400 becomes 600.
        If lngHeight < Me.MinimumSize.Height Then lngHeight = 600
        If lngWidth < Me.MinimumSize.Width Then lngWidth = 575
        Me.Size = New System.Drawing.Size(lngWidth, lngHeight)
        Me.Location = New System.Drawing.Point(lngLeft, lngTop)

        Me.HelpProvider1.HelpNamespace = DRALAVIA.strHelpFileName

        ' Settings must be read before the print format and graph visibility below, since both
        ' take their values from Setting.
        Call Setting.Read_Settings_From_Registry()
        Update_Print_Format()

        pnlGraphs.Visible = Setting.gblnGraphIMD
        mnuViewIMDGraph.Checked = Setting.gblnGraphIMD
        GraphToolStripButton.Checked = Setting.gblnGraphIMD
        GraphToolStripButton.Checked = Setting.gblnGraphIMD

        Call subNew()
        mnuColorCarrier.Checked = Setting.TestColorCarrier
        Dim strReturn As Char

        ' The returned code selects the startup path. "P" prints a report from the loaded file and
        ' ends, "O" opens the file into the tree, and "A" applies permissions and ends. Any other
        ' value continues with a normal start. End stops the process at once, so the Closing
        ' handler's prompts and cleanup do not run.
        strReturn = ProcessCommandLine()

        If strReturn = "P" Then

            'Create Report without displaying screen then exit
            Call Read_Data(DataFileName, True)

            Call PreviewReport(True, "", Setting.PrintFormat)
            Application.DoEvents()
            End
        ElseIf strReturn = "O" Then
            Call Read_Data(DataFileName, True)
            Application.DoEvents()
            Call Treeview_Init()
            Application.DoEvents()
        ElseIf strReturn = "A" Then
            'Application should exit at this point
            Call PP.SetPermissions()
            Call Set_Folder_Permissions()

            End
        End If


        ' A failed license check ends the process without any message.
        If Not PP.Check_License() Then
            'Exit the application silently
            End
        End If

        Call ConfigureMenuOptions()

        frmSplash.Location = New System.Drawing.Point(lngLeft, lngTop)
        frmSplash.Show()
        frmSplash.Refresh()

        ' The next line is a test for non-production code
        TestCodeToolStripButton.Visible = False
        ' The update-check timer fires 5000 ms, that is five seconds, after startup.
        tmrUpdateCheckTimer.Interval = 5000
        tmrUpdateCheckTimer.Enabled = True

        'Patch a mistake from 4.5.0 and earlier
        If Setting.glngPictureLowSep = 10000 And Setting.glngPictureHighSep = 10000 And Setting.glngColorSep = 0 Then
            ' The case of both picture separations at 10000 with color separation at 0 is taken as
            ' invalid stored values. Answering Yes restores the class constants and writes them to
            ' the registry; No leaves them unchanged.
            If MsgBox("The values for NTSC picture and color carrier separation do not appear to be correct." & vbCrLf & "This issue is most likely caused by an error present in v4.5.0 and earlier." & vbCrLf & vbCrLf & "Do you wish to reset the values to the defaults?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Correct Error?") = MsgBoxResult.Yes Then
                Setting.glngPictureLowSep = clsParameters.PICTURELOWSep
                Setting.glngPictureHighSep = clsParameters.PICTUREHIGHSep
                Setting.glngColorSep = clsParameters.COLORSep
                Call Setting.Write_User_Parameters_To_Registry()
            End If
        End If

        txtFreqStep.Text = CStr(TestSystem.FreqStep)

        ' Presets are built first, then saved model data from pathModelInfo is loaded into
        ' PresetModels, then the generic model is added. Dirty is cleared afterwards so that this
        ' loading is not treated as an unsaved change.
        Call Create_Preset_Models()
        Call Open_Model_Data(PresetModels, Setting.pathModelInfo, True)
        Call Create_Generic_Model()

        PresetModels.Dirty = False
        ' The combo box is filled only after the model list is complete.
        Call Fill_cboModel()
    End Sub
    Friend WithEvents ImportBTR1FrequenciesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollegeFootballReportFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Editing user-defined models is enabled only in the professional edition. The options item is
    ''' shown and enabled together from a single PP flag.
    ''' </summary>
    Friend Sub ConfigureMenuOptions()
        If PP.IsProfessional Then
            EditUserDefinedModelsToolStripMenuItem.Enabled = True

        Else
            EditUserDefinedModelsToolStripMenuItem.Enabled = False
        End If

        TelexOptionsToolStripMenuItem.Visible = PP.TelexOptions
        TelexOptionsToolStripMenuItem.Enabled = PP.TelexOptions
    End Sub
    ''' <summary>
    ''' Resets the application to an empty document by clearing all data collections, hit lists,
    ''' sweep data, the file name, the dirty state and the undo list. It then sets the default zone
    ''' and refreshes the tree and graph so they show the empty state.
    ''' </summary>
    Public Sub subNew()
        Call Customer.Clear()
        Call DTV.Clear()
        Call NTSC.Clear()
        Call RFSystems.ClearAll()
        Call FCCData.Clear()
        DataFileName = ""
        Clear_Dirty()
        Clear_Undo_List()

        colIMD3hits.Clear()
        colIMD3tx3hits.Clear()
        colIMD5hits.Clear()
        colSweepData.Clear()
        Call Setting.Read_User_Parameters_From_Registry() 'do as last action to restore any settings changed temporarily
        Setting.Active_Zone = DEFAULTZONE
        Treeview_Init()
        Graph_Display()
    End Sub
    ''' <summary>
    ''' Maps Setting.PrintFormat so that exactly one format menu item is checked and the toolbar
    ''' text and combo selection match it. 1, 2 and 3 select combo items 1, 2 and 3; any other
    ''' value, including 0, selects item 0 and the Normal menu item.
    ''' </summary>
    Private Sub Update_Print_Format()
        Select Case Setting.PrintFormat
            Case 1
                mnuFormatFreqOnly.Checked = True
                mnuFormatMasterList.Checked = False
                mnuFormatNormal.Checked = False
                mnuFormatCombined.Checked = False
                printPreviewToolStripButton.Text = "Normal Report"
                PrintPreviewFormat.SelectedItem = Me.PrintPreviewFormat.Items.Item(1)
            Case 2
                mnuFormatFreqOnly.Checked = False
                mnuFormatMasterList.Checked = True
                mnuFormatNormal.Checked = False
                mnuFormatCombined.Checked = False
                printPreviewToolStripButton.Text = "Master List Report"
                PrintPreviewFormat.SelectedItem = Me.PrintPreviewFormat.Items.Item(2)
            Case 3
                mnuFormatFreqOnly.Checked = False
                mnuFormatMasterList.Checked = False
                mnuFormatNormal.Checked = False
                mnuFormatCombined.Checked = True
                printPreviewToolStripButton.Text = "Combined- Master, Normal Format Report"
                PrintPreviewFormat.SelectedItem = Me.PrintPreviewFormat.Items.Item(3)
            Case Else
                mnuFormatFreqOnly.Checked = False
                mnuFormatMasterList.Checked = False
                mnuFormatNormal.Checked = True
                mnuFormatCombined.Checked = False
                printPreviewToolStripButton.Text = "Complete- Master, Normal, FCC Report"
                PrintPreviewFormat.SelectedItem = Me.PrintPreviewFormat.Items.Item(0)
        End Select
    End Sub


    ''' <summary>
    ''' If slot 0 is empty, the first entry and the separator are hidden and the other slots are not
    ''' examined. Slots 1 to 3 are shown only when filled. Visibility is decided from arrayMRU, and
    ''' the menu text comes from MRUString.
    ''' </summary>
    Friend Sub MRU_Update()

        If MRU.arrayMRU(0) = "" Then
            mnuMru1.Visible = False
            mnuMSMruSep.Visible = False
            Exit Sub
        Else
            mnuMru1.Text = MRU.MRUString(0)
            mnuMru1.Visible = True
            mnuMSMruSep.Visible = True
        End If

        If MRU.arrayMRU(1) <> "" Then
            mnuMru2.Text = MRU.MRUString(1)
            mnuMru2.Visible = True
        End If

        If MRU.arrayMRU(2) <> "" Then
            mnuMru3.Text = MRU.MRUString(2)
            mnuMru3.Visible = True
        End If


        If MRU.arrayMRU(3) <> "" Then
            mnuMru4.Text = MRU.MRUString(3)
            mnuMru4.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Returns True only for a non-professional edition whose non-candidate count has reached
    ''' BasicEditionSystemsLimit. The count can therefore equal the limit but never pass it through
    ''' this check. SkipMsg suppresses the message box. In every other case the function keeps its
    ''' default value of False.
    ''' </summary>
    Private Shared Function Basic_Edition_Limit(Optional ByVal SkipMsg As Boolean = False) As Boolean

        If PP.IsProfessional Then

            Basic_Edition_Limit = False

        ElseIf RFSystems.NonCandidate_Count >= BasicEditionSystemsLimit Then
            Basic_Edition_Limit = True

            If Not SkipMsg Then
                MsgBox("The Demo and Basic Edition of DRALAVIA are limited to a maximum of " & BasicEditionSystemsLimit & " frequencies." & vbCrLf & "This action can not be completed.")
            End If

        End If

    End Function

    ''' <summary>
    ''' The wizard is modal, so the tree and graph refresh only after it closes, picking up any
    ''' stations it added.
    ''' </summary>
    Private Sub Launch_FCC_Wizard()
        frmTVWizard.ShowDialog()
        Treeview_Update()
        Graph_Display()

    End Sub
    Friend WithEvents TelexOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiTVSetActiveZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiTVAddZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiLVClearSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiTVReCalcEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiTVRangeSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiTVForceReCalcEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiTVChangeStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMnuTVSetStatusNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMnuTVSetStatusFreqChanged As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMnuTVSetStatusNotCoord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolImportCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExternalDevicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExDeviceImportCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExDeviceClearSweepData As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tmrUpdateCheckTimer As System.Timers.Timer
End Class
End Namespace
