' Drives the main form's tree of zones, assignments and frequencies and its candidate list,
' keeping both in step with the RFSystems collection. Opening the tree's context menu selects the
' node under the mouse and rebuilds the menu's items and captions to fit that node's depth.
' Status, recalculation and zone commands then act on RFSystems, using either the selected node's
' tag or a "Zone\Assignment" path as the key. Candidate systems are listed in the list view, and
' they move into the tree through CreateNodeTree and FormatNode. After each change Listview_Update
' rebuilds the list from the Candidate flags.
Option Strict Off
Option Explicit On

Imports DRALAVIA.basMain

Namespace DRALAVIA
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Comparer shared by every column-header click; it is attached to the list on the first click,
    ''' and its column, data type and sort order carry over from one click to the next, which is
    ''' what makes the order toggle.
    ''' </summary>
    Private TheColumnSorter As ListViewItemComparer

    ''' <summary>
    ''' Sets the visibility and captions of the tree context menu for the current selection: nothing
    ''' selected, a root or divider node, or a node at depth 1 (zone), depth 2 (assignment) or
    ''' deeper (system).
    ''' </summary>
    Private Sub cmsiTVConfigureTVContextMenu()

        Dim SysX As clsSystem

        ' Set Active Zone and Range Search are hidden up front, so that only the zone and system
        ' branches below show them again.
        cmsiTVSetActiveZone.Visible = False

        cmsiTVRangeSearch.Visible = False
        cmsiTVRangeSearch.Enabled = False

        If TreeView.SelectedNode Is Nothing Then
            'no node selected
            cmsiTVReCalcEntry.Text = "Recalculate All"
            cmsiTVReCalcEntry.Visible = True

            cmsiTVForceReCalcEntry.Text = "Force Recalculate All"
            cmsiTVForceReCalcEntry.Visible = True

            Dim sChangeAll As String = "all freqs"
            cmsiTVChangeStatus.Text = "Set " & sChangeAll & " to..."
            ConfigChangeStatusSubMenu(TreeView.SelectedNode)

            cmsiTVExportZone.Visible = False

            cmsiTVRemoveEntry.Visible = False

            cmsiTVProperties.Visible = False

            ' Add Zone is offered only when Count_in_Zone("") returns more than zero.
            If RFSystems.Count_in_Zone("") > 0 Then
                cmsiTVAddZone.Visible = True
            Else
                cmsiTVAddZone.Visible = False
            End If

        ElseIf CStr(TreeView.SelectedNode.Tag) = "root" Or CStr(TreeView.SelectedNode.Tag) = "TV Stations" Or CStr(TreeView.SelectedNode.Tag) = "DTV" Or CStr(TreeView.SelectedNode.Tag) = "NTSC" Then
            'root or divider node selected 
            cmsiTVProperties.Enabled = True


            'all freqs

            cmsiTVReCalcEntry.Text = String.Format("Recalculate {0}", "All")
            cmsiTVReCalcEntry.Visible = True

            cmsiTVForceReCalcEntry.Text = String.Format("Force Recalculate {0}", "All")
            cmsiTVForceReCalcEntry.Visible = True

            Dim sChangeAll As String = "all freqs"
            cmsiTVChangeStatus.Text = "Set " & sChangeAll & " to..."
            ConfigChangeStatusSubMenu(TreeView.SelectedNode)

            cmsiTVExportZone.Visible = False

            cmsiTVRemoveEntry.Visible = False

            cmsiTVAddZone.Visible = False

            cmsiTVProperties.Visible = True

        Else
            'Zone, assignment, or freq selected 

            If RFSystems.Count_in_Zone("") > 0 Then
                cmsiTVAddZone.Visible = True
            Else
                cmsiTVAddZone.Visible = False
            End If

            '***  used on all node types 
            cmsiTVRemoveEntry.Visible = True

            ' Depth picks the node's kind. Level 1 is a zone under the root, level 2 is an
            ' assignment and level 3 is a frequency whose Tag is its RFSystems key.
            Select Case TreeView.SelectedNode.Level
                Case 1
                    ' zone
                    cmsiTVReCalcEntry.Text = String.Format("Recalculate {0}", "Zone")
                    cmsiTVReCalcEntry.Visible = True

                    cmsiTVForceReCalcEntry.Text = String.Format("Force Recalculate {0}", "Zone")
                    cmsiTVForceReCalcEntry.Visible = True

                    cmsiTVChangeStatus.Text = String.Format("Set {0} to...", "Zone freqs")
                    ConfigChangeStatusSubMenu(TreeView.SelectedNode)

                    cmsiTVRemoveEntry.Text = String.Format("Remove {0}", "Zone")
                    ' The active zone can't be removed from here, and Set Active Zone is shown
                    ' only for zones other than the active one.
                    If TreeView.SelectedNode.Text = Setting.Active_Zone Then
                        cmsiTVRemoveEntry.Visible = False
                    Else
                        cmsiTVRemoveEntry.Visible = True
                    End If

                    If TreeView.SelectedNode.Text <> Setting.Active_Zone Then
                        cmsiTVSetActiveZone.Visible = True
                    End If

                    ' Export is offered only when the zone holds at least one system.
                    If RFSystems.Count_in_Zone(TreeView.SelectedNode.Text) > 0 Then
                        cmsiTVExportZone.Visible = True
                    Else
                        cmsiTVExportZone.Visible = False
                    End If

                    cmsiTVProperties.Visible = False

                Case 2
                    ' assignment
                    cmsiTVReCalcEntry.Text = String.Format("Recalculate {0}", "Assignment")
                    cmsiTVReCalcEntry.Visible = True

                    cmsiTVForceReCalcEntry.Text = String.Format("Force Recalculate {0}", "Assignment")
                    cmsiTVForceReCalcEntry.Visible = True

                    cmsiTVChangeStatus.Text = String.Format("Set {0} to...", "assignment freqs")
                    ConfigChangeStatusSubMenu(TreeView.SelectedNode)

                    cmsiTVRemoveEntry.Text = String.Format("Remove {0}", "Assignment")

                    cmsiTVProperties.Visible = False
                Case Else
                    ' system
                    SysX = RFSystems.Item(TreeView.SelectedNode.Tag.ToString)

                    ' The "###.000##" format keeps at least three decimals and at most five. For
                    ' example, 470.5 shows as "470.500" and 470.123456 as "470.12346".
                    Dim sTemp As String = Format$(SysX.Freq, "###.000##")

                    cmsiTVReCalcEntry.Text = String.Format("Recalculate {0}", sTemp)
                    cmsiTVReCalcEntry.Visible = True

                    cmsiTVForceReCalcEntry.Text = String.Format("Force Recalculate {0}", sTemp)
                    cmsiTVForceReCalcEntry.Visible = True

                    cmsiTVChangeStatus.Text = String.Format("Set {0} to...", sTemp)
                    ConfigChangeStatusSubMenu(TreeView.SelectedNode)

                    cmsiTVRangeSearch.Text = String.Format("Range Search for {0} {1}", SysX.Model, SysX.Range)
                    ' The system is stored on the menu item so that cmsiTVRangeSearch_Click can
                    ' read it back without looking up the node again.
                    cmsiTVRangeSearch.Tag = SysX
                    cmsiTVRangeSearch.Visible = True
                    cmsiTVRangeSearch.Enabled = True

                    cmsiTVRemoveEntry.Text = String.Format("Remove {0}", sTemp)

                    cmsiTVProperties.Visible = True

            End Select


        End If


    End Sub

    ''' <summary>
    ''' Sets which status entries appear and which one is checked. A node with no Tag, or with a Tag
    ''' that isn't an RFSystems key (zones, assignments, dividers), shows only an unchecked Normal
    ''' entry.
    ''' </summary>
    Private Sub ConfigChangeStatusSubMenu(ByVal xNode As TreeNode)

        If xNode Is Nothing OrElse xNode.Tag Is Nothing Then
            cMnuTVSetStatusNormal.Visible = True
            cMnuTVSetStatusNormal.Checked = False
            cMnuTVSetStatusNotCoord.Visible = False
            cMnuTVSetStatusFreqChanged.Visible = False
            Exit Sub
        End If

        If RFSystems.Item(xNode.Tag.ToString) Is Nothing Then
            cMnuTVSetStatusNormal.Visible = True
            cMnuTVSetStatusNormal.Checked = False
            cMnuTVSetStatusNotCoord.Visible = False
            cMnuTVSetStatusFreqChanged.Visible = False
            Exit Sub
        End If

        cMnuTVSetStatusNormal.Visible = True
        cMnuTVSetStatusFreqChanged.Visible = True
        cMnuTVSetStatusNotCoord.Visible = True

        ' Status 0 checks Normal, 1 checks Frequency Changed and 2 checks Not Coordinated. Any
        ' other value leaves the check marks as they were.
        Select Case RFSystems.Item(xNode.Tag.ToString).Status
            Case 0
                cMnuTVSetStatusNormal.Checked = True
                cMnuTVSetStatusFreqChanged.Checked = False
                cMnuTVSetStatusNotCoord.Checked = False
            Case 1
                cMnuTVSetStatusNormal.Checked = False
                cMnuTVSetStatusFreqChanged.Checked = True
                cMnuTVSetStatusNotCoord.Checked = False
            Case 2
                cMnuTVSetStatusNormal.Checked = False
                cMnuTVSetStatusFreqChanged.Checked = False
                cMnuTVSetStatusNotCoord.Checked = True
        End Select

    End Sub


    Private Sub TVContextMenuStrip_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TVContextMenuStrip.Opened

        ' The node under the cursor becomes the selection, so the menu acts on the node that was
        ' right-clicked. If the click is on empty space, the selection becomes Nothing and the
        ' "all" layout is used.
        TreeView.SelectedNode = TreeView.GetNodeAt(TreeView.PointToClient(Windows.Forms.Control.MousePosition))

        cmsiTVConfigureTVContextMenu()

    End Sub

    Private Sub cmsiTVSetActiveZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiTVSetActiveZone.Click

        ' The zone node's text is the zone name stored as Active_Zone.
        Setting.Active_Zone = TreeView.SelectedNode.Text

        ' Candidates are cleared first, so the rebuilt list starts empty for the new zone.
        RFSystems.ClearCandidates()

        Listview_Update()

        'update tree view to hide inactive zones
        TreeView.BeginUpdate()
        ' Formatting runs from the root. This drops every zone that holds no systems and isn't the
        ' new active zone, including a previously active empty zone.
        ApplyNodeFormatting(TreeView.Nodes(0))
        TreeView.EndUpdate()
        TreeView.Update()

    End Sub

    ''' <summary>
    ''' Starts a range search from a copy of the system stored on the menu item, so the stored
    ''' system is left unchanged. The search runs only if the system has a non-zero frequency span
    ''' or presets; otherwise it beeps.
    ''' </summary>
    Private Sub cmsiTVRangeSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiTVRangeSearch.Click

        Dim tsys As New clsSystem
        'set beginning and end
        If Equals(cmsiTVRangeSearch.Tag.GetType, tsys.GetType) Then
            tsys = CType(cmsiTVRangeSearch.Tag, clsSystem)
            tsys = tsys.Clone
            If tsys.UpperRangeLimit - tsys.LowerRangeLimit > 0 Or tsys.PresetCount > 0 Then
                ' Name and assignment are blanked on the copy only, before it is handed to
                ' RangeSearch as the template.
                tsys.sName = ""
                tsys.Assignment = ""
                RangeSearch(tsys.LowerRangeLimit, tsys.UpperRangeLimit, tsys.FreqStep, tsys.Zone, tsys, False)
            Else
                Beep()
            End If
        End If
        tsys = Nothing

    End Sub
    ''' <summary>
    ''' Recursively sets each node's look from its depth and status, and removes zone nodes that
    ''' have no systems unless they are the active zone.
    ''' </summary>
    Public Function ApplyNodeFormatting(ByVal NodeX As TreeNode) As TreeNode
        'this sub will set the detault character set and background color for all treenode objects
        'and will set the font color based on the frequencies status
        'it is also used to remove inactive zones from the treeview

        Dim sTag As String = ""
        If NodeX.Tag IsNot Nothing Then sTag = NodeX.Tag.ToString
        If sTag = "root" Or sTag = "TV Stations" Or sTag = "DTV" Or sTag = "NTSC" Then
            'divider node, no formatting
        ElseIf NodeX.Level = 1 Then
            'zone node
            If RFSystems.Count_in_Zone(NodeX.Text) = 0 And NodeX.Text <> Setting.Active_Zone Then
                'remove zone
                NodeX.Remove()
                TreeView.Refresh()
            Else
                FormatNode(NodeX, 0)
            End If
        ElseIf NodeX.Level = 3 Then
            Dim sys As clsSystem
            ' Frequency nodes (level 3) are coloured by their system's Status. All other nodes are
            ' formatted with status 0.
            sys = RFSystems.Item(NodeX.Tag.ToString)
            FormatNode(NodeX, sys.Status)
        Else
            FormatNode(NodeX, 0)
        End If

        ' Children are walked from last to first because a recursive call can remove a zone node
        ' from the collection being iterated.
        For i As Integer = NodeX.Nodes.Count - 1 To 0 Step -1
            ApplyNodeFormatting(NodeX.Nodes(i))
        Next
    End Function

    ''' <summary>
    ''' Finds or creates the zone node (a child of the root) and, under it, the assignment node
    ''' named by the system, and returns the assignment node for the frequency node to be added to.
    ''' </summary>
    Private Function CreateNodeTree(ByVal System As clsSystem) As TreeNode

        Dim ThisAssignment As TreeNode
        Dim thisNode As New TreeNode
        Dim thisZone As TreeNode = Nothing

        For Each thisNode In Me.TreeView.Nodes(0).Nodes
            If thisNode.Text = System.Zone Then thisZone = thisNode
        Next

        'hidden rfsystem tree is zone|assignment|model|frequency
        If thisZone Is Nothing Then
            ' A new zone always gets its assignment node created with it, since it can't have one
            ' yet.
            thisZone = Me.TreeView.Nodes(0).Nodes.Add(System.Zone)

            FormatNode(thisZone, 0)
            thisZone.Expand()

            ThisAssignment = thisZone.Nodes.Add(System.Assignment)
            FormatNode(ThisAssignment, 0)
            ThisAssignment.Expand()

        Else
            For Each thisNode In thisZone.Nodes
                If thisNode.Text = System.Assignment Then
                    ThisAssignment = thisNode
                    ' Jumps past the add below once an existing assignment matches, so no
                    ' duplicate assignment node is made.
                    GoTo EndIfSearch
                End If
            Next
            ThisAssignment = thisZone.Nodes.Add(System.Assignment)
            FormatNode(ThisAssignment, 0)
            ThisAssignment.Expand()
        End If
EndIfSearch:

        Return ThisAssignment
    End Function

    Private Sub cmsiTVAddZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiTVAddZone.Click

        ' Adds a new zone with the next free zone name.

        Dim ZoneTN As String = clsParameters.DEFAULTZONE
        Dim AssignmentTN As String = clsParameters.DEFAULTASSIGNMENT
        Dim NotDone As Boolean = False
        Dim NewNum As Integer = 1
        Dim SysX As TreeNode = Nothing
        Dim SysXX As TreeNode = Nothing

        ' Probes names until one isn't in RFSystems.Zone_List. For example, if DEFAULTZONE and
        ' "Zone 2" are both taken, NewNum reaches 3 and the new zone is "Zone 3".
        While NotDone = False
            If RFSystems.Zone_List.Contains(ZoneTN) Then
                NotDone = False
                NewNum = NewNum + 1
                ZoneTN = "Zone " & NewNum.ToString(System.Globalization.CultureInfo.CurrentCulture)
            Else
                NotDone = True
            End If
        End While

        SysX = TreeView.Nodes(0).Nodes.Add(ZoneTN)
        FormatNode(SysX, 0)
        SysXX = SysX.Nodes.Add(AssignmentTN)
        FormatNode(SysXX, 0)
        SysX.Expand()
        TreeView.LabelEdit = False
        ' The new zone must be the selected node before the call below, because that handler reads
        ' TreeView.SelectedNode.Text as the new active zone name.
        TreeView.SelectedNode = SysX

        cmsiTVSetActiveZone_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Handles both the Recalculate and Force Recalculate items. The clicked item's Name chooses
    ''' force mode, and the selected node's depth and key choose what is recalculated.
    ''' </summary>
    Private Sub cmsiTVReCalcEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiTVReCalcEntry.Click, cmsiTVForceReCalcEntry.Click

        Dim SysY As TreeNode
        Dim SysTN As String
        Dim ForceReCalc As Boolean = False

        If (TypeOf sender Is ToolStripMenuItem AndAlso CType(sender, ToolStripMenuItem).Name = cmsiTVForceReCalcEntry.Name) Then ForceReCalc = True

        ' With nothing selected, the root (level 0) is used and SysTN is "", so everything is
        ' recalculated.
        SysY = If(TreeView.SelectedNode, TreeView.Nodes(0))

        If SysY.Level = 1 Then
            SysTN = SysY.Text
        ElseIf SysY.Level = 2 Then
            ' Assignments are named by path. For example, zone "Zone 1" with assignment "Stage"
            ' gives "Zone 1\Stage".
            SysTN = SysY.Parent.Text & "\" & SysY.Text
        ElseIf SysY.Level = 3 Then
            SysTN = SysY.Tag.ToString
        Else
            SysTN = ""
        End If

        ' The node depth is cast straight to System_Level, so the enum's values are taken to match
        ' tree depths.
        ReCalculate(CType(SysY.Level, System_Level), SysTN, ForceReCalc)

    End Sub
    ''' <summary>
    ''' Shared click handler for the three status entries. It builds the key for the selected node
    ''' the same way the recalculation handler does, then maps the clicked entry to a status code.
    ''' </summary>
    Private Sub cMnuTVSetStatus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cMnuTVSetStatusNormal.Click, cMnuTVSetStatusFreqChanged.Click, cMnuTVSetStatusNotCoord.Click

        Dim SysY As TreeNode
        Dim NewStatus As Integer
        Dim SysTN As String = ""

        SysY = If(TreeView.SelectedNode, TreeView.Nodes(0))

        If SysY.Level = 0 Then
            ' The root's Tag is "root", which UpdateStatus turns into a change to every system.
            SysTN = SysY.Tag.ToString
        ElseIf SysY.Level = 1 Then
            SysTN = SysY.Text
        ElseIf SysY.Level = 2 Then
            If SysY.Tag Is Nothing Then
                SysTN = SysY.Parent.Text & "\" & SysY.Text
            ElseIf SysY.Tag.ToString = "NTSC" Or SysY.Tag.ToString = "DTV" Then
                SysTN = SysY.Tag.ToString
            End If
        ElseIf SysY.Level = 3 Then
            SysTN = SysY.Tag.ToString
        Else
            SysTN = ""
        End If

        If Not TypeOf sender Is ToolStripMenuItem Then Exit Sub
        Select Case CType(sender, ToolStripMenuItem).Name
            Case cMnuTVSetStatusNormal.Name
                ' These codes match those read back by ConfigChangeStatusSubMenu: 0 Normal, 1
                ' Frequency Changed, 2 Not Coordinated.
                NewStatus = 0
            Case cMnuTVSetStatusFreqChanged.Name
                NewStatus = 1
            Case cMnuTVSetStatusNotCoord.Name
                NewStatus = 2
            Case Else
                NewStatus = 0
        End Select

        UpdateStatus(NewStatus, CType(SysY.Level, System_Level), SysTN)

    End Sub

    ''' <summary>
    ''' Applies NewStatus to the systems under the given tree scope and recolours their nodes.
    ''' System_Text is a system key, a "Zone\Assignment" path or a zone name, depending on
    ''' SystemLevel.
    ''' </summary>
    Private Sub UpdateStatus(ByVal NewStatus As Integer, Optional ByVal SystemLevel As System_Level = System_Level.All, Optional ByVal System_Text As String = "")
        'if node text is nothing, then update whole level. Otherwise, update object at TreeView.Tag

        If System_Text = "root" Or System_Text = "TV Stations" Or System_Text = "DTV" Or System_Text = "NTSC" Then
            SystemLevel = System_Level.All
        End If

        ' Saves the current systems for undo before any status is changed, including when nothing
        ' ends up changing.
        Store_RFSystems_for_Undo()

        Select Case SystemLevel
            Case System_Level.System
                If Len(System_Text) > 0 Then
                    Dim oSystem As clsSystem = RFSystems.Item(System_Text)
                    If oSystem IsNot Nothing Then
                        For Each Zone As TreeNode In TreeView.Nodes(0).Nodes
                            For Each AssgtNode As TreeNode In Zone.Nodes
                                For Each FreqNode As TreeNode In AssgtNode.Nodes
                                    ' A frequency node matches when its Tag equals the system's
                                    ' frequency written in invariant culture, which is the same
                                    ' form the tags are created with.
                                    If CStr(FreqNode.Tag) = Convert.ToString(oSystem.Freq, Globalization.CultureInfo.InvariantCulture) Then
                                        oSystem.Status = NewStatus
                                        FormatNode(FreqNode, NewStatus)
                                    End If
                                Next
                            Next
                        Next
                    End If
                End If
            Case System_Level.Assignment
                If Len(System_Text) > 0 Then
                    ' Splits the "Zone\Assignment" path back into its two names. Element 0 is the
                    ' zone and element 1 is the assignment.
                    Dim SplitText() As String = System_Text.Split("\"c)
                    For Each Zone As TreeNode In TreeView.Nodes(0).Nodes
                        If Zone.Text = SplitText(0) Then
                            For Each AssgtNode As TreeNode In Zone.Nodes
                                If AssgtNode.Text = SplitText(1) Then
                                    For Each FreqNode As TreeNode In AssgtNode.Nodes
                                        Dim tSys As clsSystem = RFSystems.Item(CStr(FreqNode.Tag))
                                        ' Only systems whose status actually changes are rewritten
                                        ' and reformatted.
                                        If tSys.Status <> NewStatus Then
                                            tSys.Status = NewStatus
                                            FormatNode(FreqNode, NewStatus)
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Case System_Level.Zone
                If Len(System_Text) > 0 Then
                    For Each Zone As TreeNode In TreeView.Nodes(0).Nodes
                        If Zone.Text = System_Text Then
                            For Each AssgtNode As TreeNode In Zone.Nodes
                                For Each FreqNode As TreeNode In AssgtNode.Nodes
                                    Dim tSys As clsSystem = RFSystems.Item(CStr(FreqNode.Tag))
                                    If tSys.Status <> NewStatus Then
                                        tSys.Status = NewStatus
                                        FormatNode(FreqNode, NewStatus)
                                    End If
                                Next
                            Next
                        End If
                    Next
                End If
            Case System_Level.All
                For Each Zone As TreeNode In TreeView.Nodes(0).Nodes
                    ' The TV Stations branch is skipped because its nodes aren't user frequencies.
                    If Zone.Text = "TV Stations" Then Continue For
                    For Each AssgtNode As TreeNode In Zone.Nodes
                        For Each FreqNode As TreeNode In AssgtNode.Nodes
                            Dim tSys As clsSystem = RFSystems.Item(CStr(FreqNode.Tag))
                            If tSys.Status <> NewStatus Then
                                tSys.Status = NewStatus
                                FormatNode(FreqNode, NewStatus)
                            End If
                        Next
                    Next
                Next
        End Select
    End Sub

    Private Sub TreeView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        cmsiTVConfigureTVContextMenu()
    End Sub
    ''' <summary>
    ''' Rebuilds the candidate list from every system whose Candidate flag is set, updates the count
    ''' label and redraws the graph.
    ''' </summary>
    Public Sub Listview_Update()
        Dim hConflicts As String
        Dim intCandidates As Integer = 0
        Dim tSystem As clsSystem
        Dim ListViewItem As ListViewItem

        lvListView.Items.Clear()
        ' The Zone column is dropped before the rebuild and added back below only if some
        ' candidate lies outside the active zone.
        If lvListView.Columns.ContainsKey("Zone") Then lvListView.Columns.RemoveByKey("Zone")
        lvListView.BeginUpdate()
        For Each tSystem In RFSystems
            If tSystem.Candidate Then
                ListViewItem = New ListViewItem(CStr(Format$(tSystem.Freq, "###.000##")))

                If tSystem.Make <> "" Then ListViewItem.SubItems.Add(tSystem.Make.ToString) Else ListViewItem.SubItems.Add("")

                If tSystem.Model <> "" Then ListViewItem.SubItems.Add(tSystem.Model.ToString) Else ListViewItem.SubItems.Add("")

                If tSystem.Range <> "" Then ListViewItem.SubItems.Add(tSystem.Range.ToString) Else ListViewItem.SubItems.Add("")

                If tSystem.Channel <> "" Then ListViewItem.SubItems.Add(tSystem.Channel) Else ListViewItem.SubItems.Add("")

                ' Channel returns "-1" when the frequency falls in no TV channel; in that case the
                ' TV column is left blank.
                hConflicts = Channel(tSystem.Freq)
                If hConflicts <> "-1" Then
                    ListViewItem.SubItems.Add("TV " & hConflicts & " " & TVChannelType(hConflicts, False))
                Else
                    ListViewItem.SubItems.Add("")
                End If

                ' The Tag holds the frequency in invariant culture. That is the RFSystems key that
                ' MoveItemsFromListViewtoTreeView and the drag payload rely on.
                ListViewItem.Tag = CStr(tSystem.Freq.ToString(System.Globalization.CultureInfo.InvariantCulture))
                intCandidates = intCandidates + 1
                ' The Zone column is added when a candidate lies outside the active zone. It is
                ' removed at the start of each rebuild.
                If tSystem.Zone <> Setting.Active_Zone Then
                    If lvListView.Columns.ContainsKey("Zone") = False Then lvListView.Columns.Add("Zone", "Zone")
                    ' Every row gets a last subitem, blank for the active zone, so the subitem
                    ' count is the same on every row.
                    ListViewItem.SubItems.Add(tSystem.Zone)
                Else
                    ListViewItem.SubItems.Add("")
                End If

                lvListView.Items.Add(ListViewItem)
            End If
        Next
        lvListView.EndUpdate()
        lblListView.Text = intCandidates & " Candidates"
        Graph_Display()

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so CheckedItems doesn't yet include this
    ''' change. The adjustment adds or subtracts it; for example, checking a fourth item while three
    ''' are checked shows "4 Items Selected".
    ''' </summary>
    Private Sub lvListView_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        Dim adjust As Integer

        If e.NewValue = CheckState.Checked Then
            adjust = 1
        Else
            adjust = -1
        End If

        lblListView.Text = (lvListView.CheckedItems.Count + adjust) & " Items Selected"
    End Sub

    Private Sub lvListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Graph_Highlight_Freqs()
    End Sub

    Private Sub lvListView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim itmx As ListViewItem

        itmx = lvListView.GetItemAt(e.X, e.Y)
        If itmx Is Nothing Then Exit Sub
        ' The drag data is "C|" followed by the item's frequency key, and a drop target can split
        ' it on the bar.
        Me.lvListView.DoDragDrop("C|" & itmx.Tag.ToString, DragDropEffects.Move)
    End Sub

    Private Sub lvListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        lvListView.ListViewItemSorter = TheColumnSorter
        ' Set the column number that is to be sorted.
        TheColumnSorter.Column = e.Column
        ' Column 0 holds frequencies and is sorted as numbers; all other columns are sorted as
        ' text.
        If e.Column = 0 Then
            TheColumnSorter.ColumnDataType = "Numeric"
        ElseIf e.Column >= 1 Then
            TheColumnSorter.ColumnDataType = "String"
        End If

        ' Each click flips the shared sorter's order, so clicking any header again reverses the
        ' sort.
        If TheColumnSorter.SortOrder = SortOrder.Ascending Then
            TheColumnSorter.SortOrder = SortOrder.Descending
        Else
            TheColumnSorter.SortOrder = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        lvListView.Sort()
    End Sub

    Private Sub cmsiLVMoveSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiLVMoveSelected.Click
        MoveItemsFromListViewtoTreeView(True)
    End Sub

    Private Sub cmsiLVMoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiLVMoveAll.Click
        MoveItemsFromListViewtoTreeView(False)
    End Sub

    ''' <summary>
    ''' Moves candidates into the tree under their zone and assignment, either all of them or only
    ''' the checked ones, then clears their Candidate flags and rebuilds the list.
    ''' </summary>
    Private Sub MoveItemsFromListViewtoTreeView(ByVal SelectedOnly As Boolean)


        Dim item As ListViewItem
        Dim sys As clsSystem
        Dim newTreeNode As New TreeNode
        Dim newTreeNodeZ As New TreeNode
        Dim DoItem As Boolean = True

        TreeView.BeginUpdate()

        For Each item In lvListView.Items

            ' The edition limit is checked before each item, and the loop stops at the first item
            ' where it returns True.
            If Basic_Edition_Limit(False) Then
                Exit For
            End If

            '.Checked reflects the state of the check box, whether selected
            If SelectedOnly Then
                DoItem = item.Checked
            Else
                DoItem = True
            End If

            If DoItem Then
                sys = RFSystems.Item(item.Tag.ToString)
                ' Clearing Candidate is what keeps the moved system out of the list when
                ' Listview_Update runs at the end.
                sys.Candidate = False


                ' An existing matching node is reused. If none is found, the zone and assignment
                ' nodes are created.
                newTreeNodeZ = SearchTreeview(TreeView.Nodes(0), sys)

                If newTreeNodeZ Is Nothing Then
                    newTreeNodeZ = CreateNodeTree(sys)
                End If

                newTreeNode = newTreeNodeZ.Nodes.Add(sys.System_Text)
                ' The new frequency node is tagged with the invariant-culture frequency, the same
                ' key form that RFSystems.Item and UpdateStatus expect.
                newTreeNode.Tag = Convert.ToString(sys.Freq, Globalization.CultureInfo.InvariantCulture)

                FormatNode(newTreeNode, 0)
            End If

        Next

        ' Only the assignment node used last is expanded.
        newTreeNodeZ.Expand()
        TreeView.EndUpdate()
        item = Nothing
        sys = Nothing
        UpdateFreqCount()
        ' The collection is marked dirty and the frequency count is refreshed before the list is
        ' rebuilt.
        RFSystems.Dirty = True
        Listview_Update()


    End Sub

    Private Sub cmsiLVSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiLVSelectAll.Click
        Dim item As ListViewItem
        For Each item In lvListView.Items
            item.Checked = True
        Next
        item = Nothing
    End Sub

    Private Sub cmsiLVClearCandidateList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiLVClearCandidateList.Click

        ' The list is rebuilt after the IMD hits are cleared, so it reflects the candidates that
        ' remain.
        ClearIMDHits()
        Listview_Update()
        Graph_Display()

    End Sub


End Class
End Namespace
