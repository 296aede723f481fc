' Connects the form's menus, toolbar buttons, graph context menu, control panel and notify icon to
' shared state and routines elsewhere in the class. File commands (new, open, recent files) first
' ask OfferSaveData; if it allows, they load or reset data and then rebuild the title, tree view,
' list view and graphs. The graph context menu uses its SourceControl or its Tag to decide which
' graph or channel an item acts on. Control_Panel_Update switches between free frequency entry and
' preset channel lists according to TestSystem and the range option. A timer starts the update
' check, which shows a balloon notification and applies license keywords sent back from the
' server.
Imports System.IO
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Threading
Imports System.Timers
Imports Microsoft.VisualBasic.FileIO
Imports SKCLNET.Licensing

Namespace DRALAVIA
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pnlGraphs is shown or hidden with the IMD graph option, GraphToolStripButton follows the
    ''' menu check, and the text of printPreviewToolStripButton becomes part of the suggested report
    ''' file name.
    ''' </summary>
    Friend WithEvents pnlGraphs As System.Windows.Forms.Panel
    Friend WithEvents cboModel As System.Windows.Forms.ComboBox
    Friend WithEvents lblFreqStep As System.Windows.Forms.Label
    Friend WithEvents lblEndFreq As System.Windows.Forms.Label
    Friend WithEvents lblFreq As System.Windows.Forms.Label
    Friend WithEvents lblChannel As System.Windows.Forms.Label
    Friend WithEvents pbProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents printPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GraphToolStripButton As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' The clicked item's Owner is the context menu, and its SourceControl is the picture box that
    ''' was right-clicked. Only the two graph boxes are matched, so a right-click on any other
    ''' control copies nothing. The box's current Image is what goes to the clipboard.
    ''' </summary>
    Private Sub cmsiGraphCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmsiCopyToClipboard.Click

        Dim tsmi As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim mcms As ContextMenuStrip = DirectCast(tsmi.Owner, ContextMenuStrip)

        Dim SourceControl As Control = mcms.SourceControl
        Select Case SourceControl.Name
            Case "pbUHFGraph"
                My.Computer.Clipboard.SetImage(Me.pbUHFGraph.Image)

            Case "pbVHFGraph"
                My.Computer.Clipboard.SetImage(Me.pbVHFGraph.Image)
        End Select

    End Sub

    ''' <summary>
    ''' Resets the zoom window of the right-clicked graph to its full configured range.
    ''' Graph_Display then redraws using the new window.
    ''' </summary>
    Private Sub cmsiGraphUnZoom_Click(sender As Object, e As EventArgs) Handles cmsiUnZoom.Click

        Dim tsmi As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim mcms As ContextMenuStrip = DirectCast(tsmi.Owner, ContextMenuStrip)
        Dim SourceControl As Control = mcms.SourceControl
        Select Case SourceControl.Name
            Case "pbUHFGraph"
                Setting.UHFGraphStart = Setting.RangeUHFStart
                Setting.UHFGraphEnd = Setting.RangeUHFEnd

            Case "pbVHFGraph"
                Setting.VHFGraphStart = Setting.RangeVHFStart
                Setting.VHFGraphEnd = Setting.RangeVHFEnd

        End Select

        Graph_Display()


    End Sub

    ''' <summary>
    ''' The context menu's Tag holds the channel under the click as a Short, and -1 means there was
    ''' none. The check mark tracks membership in NTSC: a checked item removes the channel and an
    ''' unchecked item adds it. The tree and graphs are then rebuilt so both show the change.
    ''' </summary>
    Private Sub cmsiSetAsNTSC_Click(sender As Object, e As EventArgs) Handles cmsiSetAsNTSC.Click

        If CType(GraphContextMenuStrip.Tag, Short) = -1 Then Exit Sub

        If cmsiSetAsNTSC.Checked Then
            cmsiSetAsNTSC.Checked = False
            NTSC.Remove(CShort(GraphContextMenuStrip.Tag))
        Else
            cmsiSetAsNTSC.Checked = True
            NTSC.Add(CShort(GraphContextMenuStrip.Tag))
        End If

        Treeview_UpdateTV()
        Graph_Display()

    End Sub

    ''' <summary>
    ''' Uses the same Tag and toggle pattern as the NTSC item, but works on the DTV collection.
    ''' </summary>
    Private Sub cmsiSetAsDTV_Click(sender As Object, e As EventArgs) Handles cmsiSetAsDTV.Click

        If CType(GraphContextMenuStrip.Tag, Short) = -1 Then Exit Sub

        If cmsiSetAsDTV.Checked Then
            cmsiSetAsDTV.Checked = False
            DTV.Remove(CShort(GraphContextMenuStrip.Tag))
        Else
            cmsiSetAsDTV.Checked = True
            DTV.Add(CShort(GraphContextMenuStrip.Tag))
        End If

        Treeview_UpdateTV()
        Graph_Display()

    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click

        Dim frm As New frmSplash()
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' If OfferSaveData returns False, the user cancelled and the current data is kept. Otherwise
    ''' the data is reset and the title, tree and list are rebuilt.
    ''' </summary>
    Private Sub mnuNew_Click(sender As Object, e As EventArgs)

        If OfferSaveData() Then
            subNew()

            UpdateTitle()
            Treeview_Init()
            Me.lvListView.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' If Read_Data fails, the method returns before the title, tree, list or graph are refreshed,
    ''' so the screen still shows the earlier state.
    ''' </summary>
    Private Sub mnuOpen_Click(sender As Object, e As EventArgs)

        If OfferSaveData() Then
            If Not Read_Data(DataFileName, False) Then Exit Sub

            UpdateTitle()
            Treeview_Init()
            Me.lvListView.Items.Clear()
            Graph_Display()
        End If

    End Sub

    Private Sub mnuSave_Click(sender As Object, e As EventArgs)

        'Save the data using the DataFileName value
        Write_Data(DataFileName)

    End Sub

    Private Sub mnuSaveAs_Click(sender As Object, e As EventArgs)

        'Save the data, passing an empty DataFileName value so the Save as dialog will appear
        Write_Data("")

    End Sub

    Private Sub mnuToolImportZone_Click(sender As Object, e As EventArgs) Handles mnuToolImportZone.Click

        Import_Zone()

    End Sub

    ''' <summary>
    ''' The first argument picks printing (True) or preview (False). The empty second argument is
    ''' the same parameter that mnuSaveReportAs fills with the chosen output path.
    ''' </summary>
    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click
        PreviewReport(True, "", Setting.PrintFormat)
    End Sub

    Private Sub mnuPrintPreview_Click(sender As Object, e As EventArgs) Handles mnuPrintPreview.Click
        PreviewReport(False, "", Setting.PrintFormat)
    End Sub


    ''' <summary>
    ''' Saves the report as HTML by passing the chosen path to PreviewReport. The suggested name is
    ''' the customer's ShowName followed by the preview button's text in parentheses, for example
    ''' "&lt;name&gt; (&lt;button text&gt;)". Cancelling the dialog does nothing.
    ''' </summary>
    Private Sub mnuSaveReportAs_Click(sender As Object, e As EventArgs) Handles mnuSaveReportAs.Click

        Dim SaveFileDialog1 As New SaveFileDialog
        Dim strFileName As String = ""

        SaveFileDialog1.Title = "Save Report As"
        SaveFileDialog1.Filter = "html document (*.html)|*.html|All files (*.*)|*.*"
        SaveFileDialog1.DefaultExt = ".html"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        strFileName = Customer.ShowName & " (" & Me.printPreviewToolStripButton.Text & ")"
        SaveFileDialog1.FileName = strFileName

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            With SaveFileDialog1
                PreviewReport(False, .FileName, Setting.PrintFormat)
            End With
        End If


    End Sub


    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Each format item stores its PrintColumnFormat in Setting and then calls Update_Print_Format.
    ''' The toolbar combo does the same through its SelectedIndex.
    ''' </summary>
    Private Sub mnuFormatNormal_Click(sender As Object, e As EventArgs) Handles mnuFormatNormal.Click
        Setting.PrintFormat = PrintColumnFormat.Normal
        Update_Print_Format()
    End Sub

    Private Sub mnuFormatFreqOnly_Click(sender As Object, e As EventArgs) Handles mnuFormatFreqOnly.Click
        Setting.PrintFormat = PrintColumnFormat.FreqOnly
        Update_Print_Format()
    End Sub

    Private Sub mnuFormatMasterList_Click(sender As Object, e As EventArgs) Handles mnuFormatMasterList.Click
        Setting.PrintFormat = PrintColumnFormat.MasterList
        Update_Print_Format()
    End Sub

    Private Sub mnuFormatCombined_Click(sender As Object, e As EventArgs) Handles mnuFormatCombined.Click
        Setting.PrintFormat = PrintColumnFormat.Combined
        Update_Print_Format()
    End Sub

    ''' <summary>
    ''' The four recent-file handlers differ only in their MRU.arrayMRU index (0 to 3). CheckMRUFile
    ''' must pass before the save prompt is shown. subNew clears the data before Read_Data loads the
    ''' chosen file, and the views are then rebuilt.
    ''' </summary>
    Private Sub mnuMru1_Click(sender As Object, e As EventArgs) Handles mnuMru1.Click

        If Not MRU_Manager.CheckMRUFile(MRU.arrayMRU(0)) Then Exit Sub

        If OfferSaveData() Then
            subNew()
            Read_Data(MRU.arrayMRU(0), True)

            UpdateTitle()
            Treeview_Init()
            Me.lvListView.Items.Clear()
            Graph_Display()
        End If
    End Sub

    Private Sub mnuMru2_Click(sender As Object, e As EventArgs) Handles mnuMru2.Click

        If Not MRU_Manager.CheckMRUFile(MRU.arrayMRU(1)) Then Exit Sub

        If OfferSaveData() Then
            subNew()
            Read_Data(MRU.arrayMRU(1), True)

            UpdateTitle()
            Treeview_Init()
            Me.lvListView.Items.Clear()
            Graph_Display()
        End If
    End Sub

    Private Sub mnuMru3_Click(sender As Object, e As EventArgs) Handles mnuMru3.Click

        If Not MRU_Manager.CheckMRUFile(MRU.arrayMRU(2)) Then Exit Sub

        If OfferSaveData() Then
            subNew()
            Read_Data(MRU.arrayMRU(2), True)

            UpdateTitle()
            Treeview_Init()
            Me.lvListView.Items.Clear()
            Graph_Display()
        End If
    End Sub

    Private Sub mnuMru4_Click(sender As Object, e As EventArgs) Handles mnuMru4.Click

        If Not MRU_Manager.CheckMRUFile(MRU.arrayMRU(3)) Then Exit Sub

        If OfferSaveData() Then
            subNew()
            Read_Data(MRU.arrayMRU(3), True)

            UpdateTitle()
            Treeview_Init()
            Me.lvListView.Items.Clear()
            Graph_Display()
        End If

    End Sub

    ''' <summary>
    ''' The menu check is the source of truth: the setting, the toolbar button and the panel's
    ''' visibility all copy it. The graphs are redrawn only when the panel becomes visible.
    ''' </summary>
    Private Sub mnuViewIMDGraph_Click(sender As Object, e As EventArgs) Handles mnuViewIMDGraph.Click

        Me.mnuViewIMDGraph.Checked = Not (Me.mnuViewIMDGraph.Checked)
        Setting.gblnGraphIMD = Me.mnuViewIMDGraph.Checked

        Me.GraphToolStripButton.Checked = Setting.gblnGraphIMD

        Me.pnlGraphs.Visible = Setting.gblnGraphIMD
        If Setting.gblnGraphIMD Then Graph_Display()

    End Sub

    Private Sub mnuOptions_Click(sender As Object, e As EventArgs) Handles mnuOptions.Click

        Dim frm As New frmOptions
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Once the dialog closes, the root tree node (index 0) is renamed to the current
    ''' Customer.ShowName so that edits made in the dialog appear at once.
    ''' </summary>
    Private Sub mnuEditCustomer_Click(sender As Object, e As EventArgs) Handles mnuEditCustomer.Click

        Dim frm As New frmCustomer
        frm.ShowDialog()
        Me.TreeView.Nodes(0).Text = Customer.ShowName
        frm.Dispose()

    End Sub

    Private Sub mnuEditTV_Click(sender As Object, e As EventArgs) Handles mnuEditTV.Click

        ' Launch the Customer and Master TV Station List form
        Dim frm As New frmTVStations
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' One check mark drives two settings, TestColorCarrier and gblnTestColor, so both always hold
    ''' the same value after this handler runs.
    ''' </summary>
    Private Sub mnuColorCarrier_Click(sender As Object, e As EventArgs) Handles mnuColorCarrier.Click

        Me.mnuColorCarrier.Checked = Not (Me.mnuColorCarrier.Checked)
        Setting.TestColorCarrier = Me.mnuColorCarrier.Checked
        Setting.gblnTestColor = Me.mnuColorCarrier.Checked

        Graph_Display()

    End Sub

    ''' <summary>
    ''' Each of these toolbar handlers calls the matching menu handler, so both routes share one
    ''' code path.
    ''' </summary>
    Private Sub openToolStripButton_Click(sender As Object, e As EventArgs)
        mnuOpen_Click(sender, e)
    End Sub

    Private Sub saveToolStripButton_Click(sender As Object, e As EventArgs)
        mnuSave_Click(sender, e)
    End Sub

    Private Sub newToolStripButton_Click(sender As Object, e As EventArgs)
        mnuNew_Click(sender, e)
    End Sub

    Private Sub printToolStripButton_Click(sender As Object, e As EventArgs)
        mnuPrint_Click(sender, e)
    End Sub

    Private Sub printPreviewToolStripButton_Click(sender As Object, e As EventArgs)
        mnuPrintPreview_Click(sender, e)
    End Sub

    Private Sub PrintPreviewFormat_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The combo's SelectedIndex is stored directly as the print format, so the item order must
    ''' match the PrintColumnFormat values, starting at 0.
    ''' </summary>
    Private Sub PrintPreviewFormat_SelectedIndexChanged(sender As Object, e As EventArgs)

        Setting.PrintFormat = CType(sender, ToolStripComboBox).SelectedIndex
        Update_Print_Format()

    End Sub


    Private Sub GraphToolStripButton_Click(sender As Object, e As EventArgs)
        mnuViewIMDGraph_Click(sender, e)
    End Sub

    Private Sub contentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles contentsToolStripMenuItem.Click

        Help.ShowHelp(Me, strHelpFileName, HelpNavigator.TableOfContents)

    End Sub

    Private Sub indexToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles indexToolStripMenuItem.Click

        Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Index)

    End Sub

    Private Sub searchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles searchToolStripMenuItem.Click

        Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Find)

    End Sub

    Private Sub SearchFCCToolStripButton_Click(sender As Object, e As EventArgs) Handles SearchFCCToolStripButton.Click
        Launch_FCC_Wizard()
    End Sub

    Private Sub SearchFCCDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchFCCDataToolStripMenuItem.Click
        Launch_FCC_Wizard()
    End Sub

    Private Sub mnuEnterRegCode_Click(sender As Object, e As EventArgs) Handles mnuEnterRegCode.Click
        PP.Upgrade_License()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Check_For_Version_Update(False)
    End Sub

    ''' <summary>
    ''' blnClassEdit is set before the dialog opens. After it closes, Fill_cboModel reloads the
    ''' model list so that added or edited models can be picked.
    ''' </summary>
    Private Sub EditUserDefinedModelsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditUserDefinedModelsToolStripMenuItem.Click

        Dim frm As New frmEditUnit
        frm.blnClassEdit = True

        frm.ShowDialog()
        Fill_cboModel()
        frm.Dispose()

    End Sub

    Private Sub mnuViewListOfModels_Click(sender As Object, e As EventArgs) Handles mnuViewListOfModels.Click
        PreviewListOfModels(False, "")
    End Sub

    Private Sub mnuToolReCalculate_Click(sender As Object, e As EventArgs) Handles mnuToolReCalculate.Click
        ReCalculate(System_Level.All, "", False)
    End Sub

    ''' <summary>
    ''' Replaces RFSystems with entry 1 from the undo store. The IMD hits are cleared because they
    ''' belong to the systems being replaced, and then the tree and graphs are rebuilt.
    ''' </summary>
    Private Sub mnuToolRecalculateUndo_Click(sender As Object, e As EventArgs) Handles mnuToolRecalculateUndo.Click

        RFSystems = Retrieve_OldRFSystem_from_undo(1)

        ClearIMDHits()
        Treeview_Init()
        Graph_Display()

    End Sub

    Private Sub ListOfBroadcastChannelsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListOfBroadcastChannelsToolStripMenuItem.Click
        Preview_TV_Channel_Chart(False, "")
    End Sub

    Private Sub CollegeFootballReportFormatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollegeFootballReportFormatToolStripMenuItem.Click
        PreviewReport(False, "", PrintColumnFormat.CollegeSports)
    End Sub


    ''' <summary>
    ''' After the import, the TV refresh handler is called directly so the list shows the new
    ''' frequencies.
    ''' </summary>
    Private Sub ImportBTR1FrequenciesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportBTR1FrequenciesToolStripMenuItem.Click

        ImportTelexBTR1Freqs()
        cmsiTVRefreshList_Click(sender, e)

    End Sub

    Private Sub mnuToolImportCSV_Click(sender As Object, e As EventArgs) Handles mnuToolImportCSV.Click

        Dim frm As frmCSVImport = New frmCSVImport

        frm.ShowDialog()
        frm.Dispose()

    End Sub


    ''' <summary>
    ''' Imports sweep data from one or more comma-delimited files into colSweepData. A row is kept
    ''' only if it has at least two fields and both of the first two are numeric. For example,
    ''' "470.125,-82.5" is stored as key 470.125 with value -82.5, a header row such as "Freq,Level"
    ''' is skipped, and extra columns are ignored. Cancelling or selecting nothing returns without
    ''' redrawing. The graphs are redrawn once, after all files are done.
    ''' </summary>
    Private Sub mnuExDeviceImportCSV_Click(sender As Object, e As EventArgs) Handles mnuExDeviceImportCSV.Click

        Dim openFileDialog1 As New OpenFileDialog

        openFileDialog1.CheckFileExists = True
        openFileDialog1.DefaultExt = ".csv"
        openFileDialog1.Multiselect = True
        openFileDialog1.Title = "Open Sweep Data File(s)"
        openFileDialog1.Filter = "*.csv Comma Separated List|*.csv|*.txt as Comma Separated List|*.txt|*.* All Files|*.*"
        openFileDialog1.FilterIndex = 0

        Dim Result As System.Windows.Forms.DialogResult = openFileDialog1.ShowDialog()
        If Result = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        If openFileDialog1.FileNames.Count = 0 Then Exit Sub

        For Each strFileName As String In openFileDialog1.FileNames

            ' A file that no longer exists is skipped with no message.
            If File.Exists(strFileName) Then
                ' Assign constants:
                Dim delimiter As String = ","

                Dim fileRows As New List(Of KeyValuePair(Of Single, Single))

                ' Create new TextFieldParser.
                Try

                    Using parser As New TextFieldParser(strFileName)
                        Dim currentRow As String()

                        ' Loop through fields in file.
                        parser.SetDelimiters(New String() {delimiter})
                        Do While Not parser.EndOfData
                            currentRow = parser.ReadFields()
                            If currentRow.Length >= 2 AndAlso (IsNumeric(currentRow(0)) And IsNumeric(currentRow(1))) Then
                                fileRows.Add(New KeyValuePair(Of Single, Single)(CSng(currentRow(0)), CSng(currentRow(1))))
                            End If
                        Loop
                    End Using

                    For Each kv As KeyValuePair(Of Single, Single) In fileRows
                        colSweepData.Add(kv.Key, kv.Value)
                    Next

                Catch ex As Exception
                    Dim strTest As String = String.Format("An error occurred while importing the data from the file. {0}The error message is: {1}", vbNewLine, ex.Message)
                    MsgBox(strTest, MsgBoxStyle.Exclamation, "Data Import Error")

                    ' The rows are added only once the whole file is read, so a failure in one
                    ' file leaves out only that file's rows, and the loop moves on to the next file.
                End Try
            End If
        Next

        Graph_Display()

    End Sub


    ''' <summary>
    ''' Removes every imported sweep point, then redraws so the trace disappears.
    ''' </summary>
    Private Sub mnuExDeviceClearSweepData_Click(sender As Object, e As EventArgs) Handles mnuExDeviceClearSweepData.Click
        colSweepData.Clear()
        Graph_Display()
    End Sub


    ''' <summary>
    ''' BeginUpdate and EndUpdate stop repainting while the list is rebuilt. The source list is
    ''' 0-based, which is why the 1-based loop reads item i - 1.
    ''' </summary>
    Private Sub Fill_cboModel()

        Dim i As Integer
        Dim FilledList As List(Of String)

        Me.cboModel.BeginUpdate()
        Me.cboModel.Items.Clear()

        FilledList = PresetModels.ListOfModelsandRanges_Text
        For i = 1 To FilledList.Count
            Me.cboModel.Items.Add(FilledList(i - 1))
        Next

        ' Selects "Generic" by its text. If no such item exists, IndexOf returns -1 and the
        ' selection is cleared.
        Me.cboModel.SelectedIndex = Me.cboModel.Items.IndexOf("Generic")

        Me.cboModel.EndUpdate()

    End Sub

    ''' <summary>
    ''' Chooses the control-panel layout from TestSystem.PresetCount. With no presets, the frequency
    ''' boxes are filled from the system's limits and step; a zero value leaves the user's text
    ''' unchanged. The range option decides whether the end and step fields are shown. With presets,
    ''' all free-entry fields are hidden, and the channel combo appears only in single-frequency
    ''' mode.
    ''' </summary>
    Private Sub Control_Panel_Update()


        If TestSystem.PresetCount = 0 Then

            ' "###0.000#" shows three to four decimals: 470.5 becomes "470.500" and 470.1234 stays
            ' "470.1234".
            If TestSystem.LowerRangeLimit <> 0 Then Me.txtFreq.Text = Format(TestSystem.LowerRangeLimit, "###0.000#")
            If TestSystem.UpperRangeLimit <> 0 Then Me.txtEndFreq.Text = Format(TestSystem.UpperRangeLimit, "###0.000#")
            If TestSystem.FreqStep <> 0 Then Me.txtFreqStep.Text = Format(TestSystem.FreqStep, "#0.000#")

            'determine options based upon range or single frequencies
            If Me.optFreqRange.Checked Then
                Me.lblEndFreq.Visible = True
                Me.lblFreqStep.Visible = True
                Me.txtEndFreq.Visible = True
                Me.txtFreqStep.Visible = True

                Me.lblFreq.Text = "Start Freq"
            Else
                Me.lblEndFreq.Visible = False
                Me.lblFreqStep.Visible = False
                Me.txtEndFreq.Visible = False
                Me.txtFreqStep.Visible = False

                Me.lblFreq.Text = "Frequency"
            End If

            lblFreq.Visible = True
            txtFreq.Visible = True

            Me.lblChannel.Visible = False
            Me.cboChannel.Visible = False

        Else 'this is a manufacture club model

            If optFreqRange.Checked Then
                lblChannel.Visible = False
                cboChannel.Visible = False

                lblEndFreq.Visible = False
                lblFreq.Visible = False
                lblFreqStep.Visible = False
                txtEndFreq.Visible = False
                txtFreq.Visible = False
                txtFreqStep.Visible = False

            Else

                Me.lblChannel.Visible = True
                Me.cboChannel.Visible = True

                lblEndFreq.Visible = False
                lblFreq.Visible = False
                lblFreqStep.Visible = False
                txtEndFreq.Visible = False
                txtFreq.Visible = False
                txtFreqStep.Visible = False
            End If

            ' Preset indexes run from 1 to PresetCount. Each combo entry is the formatted
            ' frequency, a comma, then the channel, for example "470.500, " followed by the
            ' channel text. The progress bar counts the entries and is then reset to 0.
            If Me.cboChannel.Visible Then
                pbProgress.Maximum = TestSystem.PresetCount
                pbProgress.Value = 0

                Me.cboChannel.BeginUpdate()

                Me.cboChannel.Items.Clear()
                For PresetIndex As Integer = 1 To TestSystem.PresetCount
                    Me.cboChannel.Items.Add(Format(TestSystem.Preset(PresetIndex), "###0.000#") & ", " & TestSystem.PresetChannel(PresetIndex))
                    pbProgress.Value = pbProgress.Value + 1
                Next

                pbProgress.Value = 0
                ' Index 0 always exists here, because this branch runs only when PresetCount is
                ' not zero.
                Me.cboChannel.SelectedIndex = 0

                Me.cboChannel.EndUpdate()
            End If
        End If

    End Sub

    Private Sub optFreqRange_CheckedChanged(sender As Object, e As EventArgs)

        'determine options based upon range or single frequencies
        Control_Panel_Update()

    End Sub

    ''' <summary>
    ''' When FilterForNumeric returns True, the key is rejected by marking it handled. Enter runs
    ''' the same check as the Validating event through a new CancelEventArgs, and the test runs only
    ''' if that check did not cancel.
    ''' </summary>
    Private Sub txtFreq_KeyPress(sender As Object, e As KeyPressEventArgs)
        If FilterForNumeric(e.KeyChar) Then
            e.Handled = True
        ElseIf e.KeyChar = vbCr Then
            Dim ec As System.ComponentModel.CancelEventArgs = New System.ComponentModel.CancelEventArgs
            txtNumericTextBox_Validating(sender, ec)
            If Not ec.Cancel Then
                Test_Manager()
            End If
        End If
    End Sub

    Private Sub txtEndFreq_GotFocus(sender As Object, e As EventArgs)

        Dim t As TextBox
        ' Uses ActiveControl rather than sender, and selects all of its text so that typing
        ' replaces the old value.
        t = CType(Me.ActiveControl, TextBox)
        t.SelectionStart = 0
        t.SelectionLength = Len(t.Text)

    End Sub

    Private Sub txtFreqStep_LostFocus(sender As Object, e As EventArgs)

        Dim dblStep As Double
        ' Text that does not parse, or a step of zero, falls back to TestSystem.FreqStep. The
        ' result is reformatted with "0.000##": for example, "0.5" becomes "0.500" and "0.0125"
        ' stays "0.0125".
        If Not Double.TryParse(txtFreqStep.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, dblStep) OrElse dblStep = 0 Then dblStep = TestSystem.FreqStep
        txtFreqStep.Text = Format(dblStep, "0.000##")

    End Sub


    ''' <summary>
    ''' "Generic" creates a new clsSystem. Any other item looks up the preset model by its exact
    ''' text. Either way, the panel is then rebuilt for the new system.
    ''' </summary>
    Private Sub cboModel_SelectedIndexChanged(sender As Object, e As EventArgs)

        If Me.cboModel.SelectedItem.ToString = "Generic" Then
            TestSystem = New clsSystem
        Else
            TestSystem = PresetModels(CStr(cboModel.SelectedItem))
        End If

        Control_Panel_Update()


    End Sub

    Private Sub cboChannel_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Key code 13 is Enter, which starts a test from the channel combo.
        If KeyAscii = 13 Then Test_Manager()
    End Sub

    Private Sub Calculate_3rds_combos()

        Dim num_Freqs As Long
        ' Each NTSC channel counts as three frequencies, and each RF system counts as one. For
        ' example, 2 NTSC channels and 4 systems give 10, and (10^4 - 10^2) / 2 = 4950, shown as
        ' "4,950".
        num_Freqs = NTSC.Count * 3 + RFSystems.Count
        sbPanel1.Text = "Potential 3rds = " & Format(((num_Freqs ^ 4) - (num_Freqs ^ 2)) / 2, "###,###,###,##0")

    End Sub

    Private Sub cmdTestFreq_Click(sender As Object, e As EventArgs)

        Test_Manager()

    End Sub

    Private Sub txtNumericTextBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)

        Dim tb As TextBox = CType(sender, TextBox)

        ' An empty box passes, so a field can be cleared.
        If Len(tb.Text) = 0 Then Exit Sub

        ' Setting Cancel keeps focus in the box until the value is numeric and no larger than
        ' 214747. The same check runs from txtFreq_KeyPress when Enter is pressed.
        If Not (IsNumeric(tb.Text)) Then
            e.Cancel = True
            MsgBox("This field can only contain a numeric value.  Please correct the text in this field.", MsgBoxStyle.OkOnly, "Data Error")
        ElseIf Double.Parse(tb.Text) > 214747 Then
            e.Cancel = True
            Dim strMessage As String = String.Format("The maximum value that may be input is {0}.  Please check the entered value and try again.", 214747)
            MsgBox(strMessage, vbExclamation Or vbOKOnly, "Input value is too large")
        End If

    End Sub


    Private Sub tmrUpdateCheckTimer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles tmrUpdateCheckTimer.Elapsed

        ' Do the thing that needs done after the interval.
        tmrUpdateCheckTimer.Enabled = False
        Thread.CurrentThread.Name = "Update Check Thread"
        If My.Computer.Network.IsAvailable Then
            ' System.Timers events can fire on a worker thread, so the check is passed to the UI
            ' thread when InvokeRequired is True, because it shows notifications on the form.
            If Me.InvokeRequired Then
                Dim x As New CheckForUpdatesMethod(AddressOf Check_For_Version_Update)
                Me.BeginInvoke(x)
            Else
                Check_For_Version_Update(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' The URL is kept in the icon's Tag so the click handler can open it later; an empty Tag means
    ''' there is nothing to open. The icon is made visible before the balloon is shown.
    ''' </summary>
    Public Sub Notification(Title As String, Body As String, Optional ActionURL As String = "")

        NotifyIcon.BalloonTipTitle = Title
        NotifyIcon.BalloonTipText = Body
        If Len(ActionURL) > 0 Then
            NotifyIcon.Tag = ActionURL
        Else
            NotifyIcon.Tag = ""
        End If
        NotifyIcon.Visible = True

        NotifyIcon.ShowBalloonTip(9)

    End Sub

    Private Sub NotifyIcon_Click(sender As Object, e As EventArgs) Handles NotifyIcon.Click
        ' A click on the icon itself is handled like a click on the balloon.
        NotifyIcon_BalloonTipClicked(sender, e)
    End Sub

    Private Sub NotifyIcon_BalloonTipClicked(sender As Object, e As EventArgs) Handles NotifyIcon.BalloonTipClicked
        If Len(NotifyIcon.Tag.ToString) > 0 Then
            Dim URL As String = NotifyIcon.Tag.ToString
            Dim uriTarget As Uri = Nothing
            ' Only absolute http or https addresses are opened. Any other text in Tag is ignored,
            ' and in every case the icon is hidden afterwards.
            If Uri.TryCreate(URL, UriKind.Absolute, uriTarget) AndAlso (uriTarget.Scheme = Uri.UriSchemeHttp OrElse uriTarget.Scheme = Uri.UriSchemeHttps) Then
                Process.Start(URL)
            End If
            Application.DoEvents()
        End If

        NotifyIcon.Visible = False
    End Sub

    Private Sub NotifyIcon_BalloonTipClosed(sender As Object, e As EventArgs) Handles NotifyIcon.BalloonTipClosed
        ' Hides the icon when the balloon closes, so it does not stay in the tray.
        NotifyIcon.Visible = False
    End Sub


    ''' <summary>
    ''' Asks the update service about this product, license and the four-part assembly version. A
    ''' Nothing result ends the method silently. Notifications appear only when ResultCode is 0. The
    ''' "no update" message is shown only when Supress_Confirmation is False, as it is from the menu
    ''' item. The update message passes the server's URL as the balloon's action.
    ''' </summary>
    Public Sub Check_For_Version_Update(Optional ByVal Supress_Confirmation As Boolean = True)

        Dim UpdateData As clsUpdateCheckOutput
        UpdateData = clsUpdateCheck.CheckForUpdates(PP.License_ID, PP.License_Password, clsPPlus.ProductID, clsPPlus.ProductName, "en", False, My.Application.Info.Version.ToString(4))

        If UpdateData Is Nothing Then Exit Sub

        If UpdateData.ResultCode = 0 Then
            ' ActionToTake is compared with "NONE" ignoring case, so "none" also means no update.
            If UpdateData.ActionToTake.ToUpper(Globalization.CultureInfo.InvariantCulture) = UCase("NONE") Then
                ' No update necessary, return
                If Not Supress_Confirmation Then Notification("DRALAVIA Update Check Complete", "The server was contacted sucessfully and no updates are available at this time.", "")
            Else
                ' Notify User that an update is available and display URL.
                Me.Notification("An update is available for DRALAVIA", "The most recent version " & UpdateData.LatestFreeVersion & " was released on " & Format(UpdateData.ReleaseDate, "Long Date") & "." & vbNewLine & "Click to visit " & UpdateData.URLInfo.OriginalString & " for more information.", UpdateData.URLInfo.OriginalString)
            End If
        End If

        ' License keywords are applied whether or not ResultCode was 0. They arrive pipe-separated
        ' and are matched ignoring case. For example, "T1|CI12" enables options 1 and 2 and then
        ' deactivates computer ID 12.
        If Len(UpdateData.LicenseUpdate) > 0 Then

            'Parse the LicenseUpdate string.
            Dim strArray() As String = UpdateData.LicenseUpdate.Split("|"c)

            Dim strKeyWord As String
            For Each strKeyWord In strArray
                Select Case strKeyWord.ToUpperInvariant
                    Case "T1"
                        'Unlock ALL Timed Functions
                        PP.ChangeUserOptions(1, True)
                        PP.ChangeUserOptions(2, True)

                    Case "T0"
                        'Lock ALL Timed Functions
                        PP.ChangeUserOptions(1, False)
                        PP.ChangeUserOptions(2, False)

                    Case "B1"
                        'Unlock BTR-1 Import
                        PP.ChangeUserOptions(2, True)

                    Case "B0"
                        'Lock BTR-1 Import
                        PP.ChangeUserOptions(2, False)

                    Case "DEACTIVATE"
                        'Switch to Demo Mode
                        PP.ChangeUserOptions(99, False)

                    ' Any token that matches no keyword and does not start with "CI" is ignored.
                    Case Else
                        If strKeyWord.ToUpper.StartsWith("CI") Then
                            Dim strComputer As String = strKeyWord.Remove(0, 2)
                            ' A "CI" token whose remainder is not numeric, such as "CIX", is
                            ' skipped.
                            If IsNumeric(strComputer) Then
                                PP.DeactivateComputerID(CInt(strKeyWord.Remove(0, 2)))
                            End If
                        End If
                End Select
            Next strKeyWord

        End If

    End Sub

    Private Sub ImportTelexBTR1Freqs()

        Read_BTR_Text_File()

    End Sub

End Class
End Namespace
