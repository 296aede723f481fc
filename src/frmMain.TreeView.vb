' Keeps the form's tree view of the show in step with the RFSystems collection and runs frequency
' tests on the shared TestSystem. The tree has a root node named after the customer show, a "TV
' Stations" branch, and zone nodes holding assignment nodes that hold system nodes. A system
' node's Tag is its frequency as an invariant-culture string, which is the key used to find its
' clsSystem in RFSystems. Treeview_Init rebuilds the whole tree, and FormatNode styles each node
' from its path depth, zone and status. The label-edit, key, mouse and drag methods use the Tag
' values "root", "TV Stations", "NTSC" and "DTV", or the node's depth, to choose an action, and
' zone or assignment renames are written back to the matching systems.
Option Strict Off
Option Explicit On
Imports System.Globalization

Namespace DRALAVIA
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Filled in by Test_Manager (zone, frequency, range limits, step or active preset) just before
    ''' it is handed to TestSingleFreq or RangeSearch.
    ''' </summary>
    Private TestSystem As clsSystem
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents lblTreeView As System.Windows.Forms.Label
    Friend WithEvents optSingle As System.Windows.Forms.RadioButton
    Friend WithEvents optFreqRange As System.Windows.Forms.RadioButton
    Friend WithEvents txtFreq As System.Windows.Forms.TextBox
    Friend WithEvents txtEndFreq As System.Windows.Forms.TextBox
    Friend WithEvents txtFreqStep As System.Windows.Forms.TextBox
    Friend WithEvents cboChannel As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Without presets it takes frequencies from the text boxes. With presets it uses the stored
    ''' range or the channel chosen in cboChannel. Each invalid input beeps (except the
    ''' end-frequency check at the next focus test), moves focus to the bad field and stops before
    ''' any test runs.
    ''' </summary>
    Private Sub Test_Manager()

        TestSystem.Zone = Setting.Active_Zone

        ' Focus and selection move to the entry field first, so after any early exit the user's
        ' next typing replaces the old entry.
        If cboChannel.Visible = True Then
            cboChannel.Focus()
            cboChannel.SelectAll()
        Else
            txtFreq.Focus()
            txtFreq.SelectAll()
        End If

        If TestSystem.PresetCount = 0 Then
            If optSingle.Checked Then
                ' Non-numeric text and zero are both rejected. For example, "abc" fails IsNumeric,
                ' and "0" passes IsNumeric but Val gives 0.
                If Not IsNumeric(txtFreq.Text) OrElse Val(txtFreq.Text) = 0 Then
                    Beep()
                    txtFreq.Focus()
                    Exit Sub
                End If
                TestSystem.Freq = CSng(txtFreq.Text)
                TestSingleFreq(TestSystem, False)
                txtFreq.SelectionStart = 0
                txtFreq.SelectionLength = Len(txtFreq.Text)
            Else
                ' A non-numeric end frequency only moves focus, with no beep, and only while the
                ' start field still has focus. An empty end field falls through to the zero check
                ' below.
                If (txtFreq.Focused) Then
                    If Len(txtEndFreq.Text) > 0 Then
                        If Not (IsNumeric(txtEndFreq.Text)) Then
                            txtEndFreq.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                ' Start, end and step must each give a nonzero Val, and the first one that fails
                ' gets focus. Val reads only leading digits, so "12abc" gives 12 and passes.
                If Val(txtFreq.Text) = 0 Then
                    Beep()
                    txtFreq.Focus()
                    Exit Sub
                End If
                If Val(txtEndFreq.Text) = 0 Then
                    Beep()
                    txtEndFreq.Focus()
                    Exit Sub
                End If
                If Val(txtFreqStep.Text) = 0 Then
                    Beep()
                    txtFreqStep.Focus()
                    Exit Sub
                End If
                ' The limits are ordered so that lower is never above upper, whichever order they
                ' were typed. Start 608 and end 470 give lower 470 and upper 608. Equal values
                ' take the Else branch and set both limits to the same number.
                If Convert.ToDouble(txtFreq.Text, CultureInfo.CurrentCulture) < Convert.ToDouble(txtEndFreq.Text, CultureInfo.CurrentCulture) Then
                    TestSystem.LowerRangeLimit = CSng(txtFreq.Text)
                    TestSystem.UpperRangeLimit = CSng(txtEndFreq.Text)
                Else
                    TestSystem.LowerRangeLimit = CSng(txtEndFreq.Text)
                    TestSystem.UpperRangeLimit = CSng(txtFreq.Text)
                End If
                TestSystem.FreqStep = CSng(txtFreqStep.Text)
                RangeSearch(TestSystem.LowerRangeLimit, TestSystem.UpperRangeLimit, TestSystem.FreqStep, "", TestSystem, False)
            End If
        Else
            ' In preset mode the range test reuses the limits and step already on TestSystem, not
            ' the text boxes.
            If optFreqRange.Checked Then
                RangeSearch(TestSystem.LowerRangeLimit, TestSystem.UpperRangeLimit, TestSystem.FreqStep, "", TestSystem, False)
            Else
                ' If nothing is selected, the typed combo text is matched as a prefix with
                ' FindString. If there is still no match (-1), the method exits without a test or
                ' a beep.
                If cboChannel.SelectedIndex = -1 Then
                    cboChannel.SelectedIndex = cboChannel.FindString(cboChannel.Text)
                End If
                If cboChannel.SelectedIndex = -1 Then
                    Exit Sub
                Else
                    ' Presets are numbered from 1, so combo index 0 selects preset 1.
                    TestSystem.SetPresetActive(CShort(cboChannel.SelectedIndex + 1))
                    TestSingleFreq(TestSystem, False)
                End If
                ' instead, 1st highlight pre-enter value
                cboChannel.SelectAll()
                Calculate_3rds_combos()
                Exit Sub
            End If
        End If
        ' Reached after a single or range test without presets, or a range test with presets. The
        ' preset-channel path returns earlier and does not beep.
        Beep()
        Calculate_3rds_combos()

    End Sub

    ''' <summary>
    ''' Refreshes the TV branch and then runs Calculate_3rds_combos, the same follow-up that
    ''' Test_Manager and Treeview_Init perform.
    ''' </summary>
    Public Sub Treeview_Update()

        Treeview_UpdateTV()
        Calculate_3rds_combos()

    End Sub

    ''' <summary>
    ''' Rebuilds only the children of the first node under the root. It relies on Treeview_Init
    ''' having already created the root and the "TV Stations" node.
    ''' </summary>
    Public Sub Treeview_UpdateTV()

        Dim TVNode As New TreeNode
        Dim newNode As New TreeNode

        With TreeView
            ' BeginUpdate and EndUpdate stop the control repainting while nodes are cleared and
            ' added.
            .BeginUpdate()
            TVNode = .Nodes.Item(0).Nodes.Item(0)
            TVNode.Text = "TV Stations"
            TVNode.Nodes.Clear()
            ' A child is added only for a non-empty list, and its Tag is the value that
            ' Treeview_Edit_Action and TreeView_BeforeLabelEdit switch on.
            If NTSC.Count > 0 Then
                newNode = TVNode.Nodes.Add(NTSC.Ch_String)
                newNode.Tag = "NTSC"
            End If
            If DTV.Count > 0 Then
                newNode = TVNode.Nodes.Add(DTV.Ch_String)
                newNode.Tag = "DTV"
            End If
            TVNode.Expand()
            .EndUpdate()
        End With

    End Sub

    ''' <summary>
    ''' Clears the tree and rebuilds it in three stages. First it adds the root and TV branch. Then
    ''' it places each non-candidate system under its zone and assignment, creating those nodes as
    ''' needed. Finally it makes sure the active zone and its default assignment exist even when no
    ''' system uses them.
    ''' </summary>
    Public Sub Treeview_Init()

        Dim CandidateNode As New TreeNode

        Dim RFNode As New TreeNode
        Dim newNode As New TreeNode
        Dim RFNode2 As New TreeNode
        Dim TestSystems As IEnumerable(Of clsSystem)
        Dim Zone As TreeNode
        Dim AssignmentNode As TreeNode
        Dim StatusNode As New TreeNode
        Dim bZone, bAssignment As Boolean

        bZone = False
        bAssignment = False

        With TreeView
            .BeginUpdate()
            .Nodes.Clear()
            .Sorted = False
            .Nodes.Add(RFNode)
            RFNode.Text = Customer.ShowName
            RFNode.Tag = "root"
            RFNode.Expand()
            RFNode.Nodes.Add(CandidateNode)
            CandidateNode.Text = "TV Stations"
            CandidateNode.Tag = "TV Stations"
            If NTSC.Count > 0 Then
                Dim NTSCNode As TreeNode
                NTSCNode = CandidateNode.Nodes.Add(NTSC.Ch_String)
                NTSCNode.Tag = "NTSC"
            End If
            If DTV.Count > 0 Then
                Dim DTVNode As TreeNode
                DTVNode = CandidateNode.Nodes.Add(DTV.Ch_String)
                DTVNode.Tag = "DTV"
            End If
            CandidateNode.Expand()
            ' Ordering by Sorter, Assignment and Freq fixes the order in which zone and assignment
            ' nodes are created, and puts systems within an assignment in frequency order. The
            ' tree's own sorting is turned off above.
            TestSystems = From RFSystem In RFSystems _
                     .ToList Order By Sorter(RFSystem), RFSystem.Assignment, RFSystem.Freq
            ' An empty RFSystems skips placement and builds only the active zone with the default
            ' assignment.
            If RFSystems.Count > 0 Then
                For Each myRFSystem As clsSystem In TestSystems
                    ' Candidate systems never appear under a zone. bZone acts as a "placed" flag
                    ' for the current system and is cleared again after each one.
                    If Not myRFSystem.Candidate Then
                        For Each Zone In .Nodes(0).Nodes
                            If Zone.Tag Is "TV Stations" Then
                                'nothing
                            ElseIf Zone.Text = myRFSystem.Zone Then
                                ' The system is added under every assignment in the matching zone
                                ' whose text equals its Assignment. If none matches, the next
                                ' block creates that assignment.
                                For Each AssignmentNode In Zone.Nodes
                                    If AssignmentNode.Text = myRFSystem.Assignment Then
                                        StatusNode = AssignmentNode.Nodes.Add(myRFSystem.System_Text)
                                        ' The invariant culture keeps the Tag key the same in
                                        ' every locale, so 512.5 is always stored as "512.5" and
                                        ' never "512,5".
                                        StatusNode.Tag = myRFSystem.Freq.ToString(CultureInfo.InvariantCulture)
                                        FormatNode(StatusNode, myRFSystem.Status)
                                        bZone = True
                                    End If
                                    AssignmentNode.Expand()
                                Next AssignmentNode
                                If Not bZone Then
                                    RFNode2 = Zone.Nodes.Add(myRFSystem.Assignment)
                                    FormatNode(RFNode2)
                                    StatusNode = RFNode2.Nodes.Add(myRFSystem.System_Text)
                                    StatusNode.Tag = Convert.ToString(myRFSystem.Freq, CultureInfo.InvariantCulture)
                                    FormatNode(StatusNode, myRFSystem.Status)
                                    RFNode2.Expand()
                                    bZone = True
                                End If
                            End If
                            Zone.Expand()
                        Next Zone
                        ' No zone node had this system's zone name, so the zone, assignment and
                        ' system nodes are all created here.
                        If Not bZone Then
                            newNode = RFNode.Nodes.Add(myRFSystem.Zone)
                            FormatNode(newNode)
                            RFNode2 = newNode.Nodes.Add(myRFSystem.Assignment)
                            FormatNode(RFNode2)
                            StatusNode = RFNode2.Nodes.Add(myRFSystem.System_Text)
                            StatusNode.Tag = Convert.ToString(myRFSystem.Freq, CultureInfo.InvariantCulture)
                            FormatNode(StatusNode, myRFSystem.Status)
                            RFNode2.Expand()
                            newNode.Expand()
                        End If
                        bZone = False
                    End If
                Next
            Else
                ' The nodes declared at the top are reused here. Setting bZone and bAssignment
                ' makes the checks below skip creating duplicates.
                RFNode.Nodes.Add(newNode)
                newNode.Text = Setting.Active_Zone
                FormatNode(newNode)
                bZone = True
                newNode.Nodes.Add(RFNode2)
                RFNode2.Text = clsParameters.DEFAULTASSIGNMENT
                FormatNode(RFNode2)
                RFNode2.Expand()
                newNode.Expand()
                bAssignment = True
            End If
            ' When systems were placed, bZone is False at this point because each iteration resets
            ' it. This scan then sets newNode to the active zone if that zone already exists.
            For Each Zone In .Nodes(0).Nodes
                If Zone.Text = Setting.Active_Zone Then
                    bZone = True
                    newNode = Zone
                    Exit For
                End If
            Next
            If bZone = False Then
                newNode = RFNode.Nodes.Add(Setting.Active_Zone)
                FormatNode(newNode)
                newNode.Expand()
            End If
            ' The active zone must always contain the default assignment. It is added only if no
            ' child already has that text.
            For Each AssignmentNode In newNode.Nodes
                If AssignmentNode.Text = clsParameters.DEFAULTASSIGNMENT Then
                    bAssignment = True
                    Exit For
                End If
            Next
            If bAssignment = False Then
                RFNode2 = newNode.Nodes.Add(clsParameters.DEFAULTASSIGNMENT)
                FormatNode(RFNode2)
                RFNode2.Expand()
                newNode.Expand()
            End If
            RFNode.Expand()
            ' The count label and the final recalculation happen after placement, so they reflect
            ' the rebuilt tree.
            UpdateFreqCount()
            .EndUpdate()
            Calculate_3rds_combos()
        End With

    End Sub

    ''' <summary>
    ''' Depth comes from splitting FullPath on the backslash separator, and element 1 is the zone
    ''' name. The root is plain black. Nodes in the active zone use normal text, and nodes in other
    ''' zones are grey italic.
    ''' </summary>
    Private Sub FormatNode(ByRef Node As TreeNode, Optional ByVal Status As Integer = 0)

        Dim FullPath() As String
        Dim EmptySeparator As String() = New [String](0) {"\"}
        Dim thisSystem As clsSystem
        Dim h As Font
        Dim c As Color

        FullPath = Node.FullPath.Split(EmptySeparator, StringSplitOptions.None)
        If FullPath.Count <= 1 Then
            Node.ForeColor = Color.Black
            Node.NodeFont = New Font(TreeView.Font, FontStyle.Regular)
            Exit Sub
        ElseIf FullPath(1) = Setting.Active_Zone Then
            Node.ForeColor = SystemColors.WindowText
            Node.NodeFont = New Font(TreeView.Font, FontStyle.Regular)
        Else
            Node.ForeColor = SystemColors.GrayText
            Node.NodeFont = New Font(TreeView.Font, FontStyle.Italic)
        End If

        ' Status 1 gives dark goldenrod and status 2 gives red. Status 0 restores the zone-based
        ' colour, and any other value keeps the colour set above.
        If Status = 0 Then
            If FullPath(1) = Setting.Active_Zone Then
                Node.ForeColor = SystemColors.WindowText
            Else
                Node.ForeColor = SystemColors.GrayText
            End If
        ElseIf Status = 1 Then
            Node.ForeColor = Color.DarkGoldenrod
        ElseIf Status = 2 Then
            Node.ForeColor = Color.Red
        End If

        h = Node.NodeFont
        c = Node.ForeColor
        ' Four path parts (root, zone, assignment, system) mark a system node. Its Tag finds the
        ' system in RFSystems, and if the lookup gives Nothing, the colours already applied are
        ' kept.
        If FullPath.Count = 4 Then
            thisSystem = New clsSystem
            thisSystem = RFSystems(CStr(Node.Tag))
            If thisSystem Is Nothing Then
                Exit Sub
            End If
            ' The range check runs only when both limits are nonzero. With limits 470 and 608, a
            ' frequency of 620 gets an underlined font on an orange background. A frequency inside
            ' the limits gets the saved font back and the default background.
            If Not (thisSystem.LowerRangeLimit = 0.0!) And Not (thisSystem.UpperRangeLimit = 0.0!) Then
                If thisSystem.Freq < thisSystem.LowerRangeLimit Or thisSystem.Freq > thisSystem.UpperRangeLimit Then
                    Node.NodeFont = New Font(TreeView.Font, FontStyle.Underline)
                    Node.BackColor = Color.Orange
                Else
                    Node.NodeFont = h
                    Node.BackColor = System.Drawing.Color.Empty
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Candidates are not in the tree, so the label counts only non-candidate systems.
    ''' </summary>
    Private Sub UpdateFreqCount()

        lblTreeView.Text = CStr(RFSystems.NonCandidate_Count) & " Frequencies"

    End Sub

    ''' <summary>
    ''' Handles renames at three levels: the root renames the show, a zone rename rewrites system
    ''' zones, and an assignment rename rewrites system assignments within that zone. The data is
    ''' updated while the node still shows its old text.
    ''' </summary>
    Private Sub TreeView_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs)

        Dim RFSystem As clsSystem
        Dim OldZENLETRA_Zone As String
        Dim OldZone As String
        Dim bAssignment As Boolean

        ' A Nothing label means the edit ended with no new text, so there is nothing to apply.
        If e.Label Is Nothing Then
            Exit Sub
        End If
        If e.Label = TreeView.SelectedNode.Text Then
            Exit Sub
        End If

        ' Taken before the label is committed. It is the old zone name for a zone edit and the old
        ' assignment name for an assignment edit.
        OldZENLETRA_Zone = TreeView.SelectedNode.Text

        If e.Label = "" Then
            e.CancelEdit = True
        ElseIf CStr(TreeView.SelectedNode.Tag) = "root" Then
            Customer.ShowName = e.Label
            UpdateTitle()
        ElseIf CStr(TreeView.SelectedNode.Parent.Tag) = "root" Then    'zone name?
            ' The backslash is the path separator FormatNode splits on, so a name containing it
            ' would shift the depth and zone position it reads.
            If e.Label.IndexOfAny("|\".ToCharArray) >= 0 Then
                MsgBox("Zone and Assignment lables must not include the | or \ character.", MsgBoxStyle.Information)
                e.CancelEdit = True
                Exit Sub
            End If
            ' delete zone if changed to default_zone
            If e.Label = Setting.Active_Zone Then
                ' The node that already has the active zone's name is removed, children included.
                ' The renamed node then receives the default assignment if it has none.
                For Each ZENLETRA_Zone As TreeNode In TreeView.Nodes(0).Nodes
                    If ZENLETRA_Zone.Text = Setting.Active_Zone Then
                        ZENLETRA_Zone.Remove()
                        Exit For
                    End If
                Next
                bAssignment = False
                For Each Zone As TreeNode In TreeView.SelectedNode.Nodes
                    If Zone.Text = clsParameters.DEFAULTASSIGNMENT Then
                        bAssignment = True
                        Exit For
                    End If
                Next
                Dim newNode As New TreeNode
                If Not bAssignment Then
                    newNode = TreeView.SelectedNode.Nodes.Add(clsParameters.DEFAULTASSIGNMENT)
                    FormatNode(newNode)
                End If
            End If
            ' Every non-candidate system in the old zone moves to the new name, and RFSystems is
            ' flagged dirty.
            For Each RFSystem In RFSystems
                If Not RFSystem.Candidate Then
                    If RFSystem.Zone = OldZENLETRA_Zone Then
                        RFSystem.Zone = e.Label
                        RFSystems.Dirty = True
                    End If
                End If
            Next
            ' SelectedNode.Text still holds the old name here, so the active-zone setting follows
            ' a rename of the active zone.
            If TreeView.SelectedNode.Text = Setting.Active_Zone Then
                Setting.Active_Zone = e.Label
            End If
        Else
            OldZone = TreeView.SelectedNode.Parent.Text
            If e.Label.IndexOfAny("|\".ToCharArray) >= 0 Then
                e.CancelEdit = True
                MsgBox("Zone and Assignment lables must not include the | or \ character.", MsgBoxStyle.Information)
                ' Reopens the edit so the user can correct the name straight away.
                e.Node.BeginEdit()
                Exit Sub
            End If
            ' delete default assignment when
            ' an assignment name labelled change is saved
            If e.Label = clsParameters.DEFAULTASSIGNMENT Then
                ' Only the first sibling with the default name is removed, so the renamed node
                ' becomes the only one with that name.
                For Each Assignment As TreeNode In TreeView.SelectedNode.Parent.Nodes
                    If Assignment.Text = clsParameters.DEFAULTASSIGNMENT Then
                        Assignment.Remove()
                        Exit For
                    End If
                Next
            End If
            ' Renaming the active zone's default assignment commits the edit and adds a fresh
            ' default assignment so the zone keeps one. Label editing stays off until the next
            ' mouse-down turns it back on.
            If OldZENLETRA_Zone = clsParameters.DEFAULTASSIGNMENT And OldZone = Setting.Active_Zone Then
                e.Node.EndEdit(True)
                Dim n As TreeNode = TreeView.SelectedNode.Parent
                FormatNode(n)
                n = n.Nodes.Add(clsParameters.DEFAULTASSIGNMENT)
                FormatNode(n)
                TreeView.LabelEdit = False
            End If
            ' Systems must match both the zone and the old assignment. Renaming "A" to "B" in one
            ' zone leaves systems with assignment "A" in other zones unchanged.
            For Each RFSystem In RFSystems
                If Not RFSystem.Candidate Then
                    If RFSystem.Zone = OldZone Then
                        If RFSystem.Assignment = OldZENLETRA_Zone Then
                            RFSystem.Assignment = e.Label
                            RFSystems.Dirty = True
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' TV nodes open frmTVStations, on tab 0 for NTSC and tab 1 for DTV. The root opens
    ''' frmCustomer. For other nodes, depth is found by comparing ancestor text with
    ''' Customer.ShowName.
    ''' </summary>
    Private Sub Treeview_Edit_Action()

        If IsNothing(TreeView.SelectedNode) Then
            Exit Sub
        End If
        Select Case CStr(TreeView.SelectedNode.Tag)
            Case "TV Stations"
                Dim frmTVStations As New frmTVStations
                frmTVStations.ShowDialog(Me)
                frmTVStations.Dispose()
            Case "NTSC"
                Dim frmTVStations As New frmTVStations
                frmTVStations.sstTVStations.SelectedTab = frmTVStations.sstTVStations.TabPages(0)
                frmTVStations.ShowDialog(Me)
                frmTVStations.Dispose()
            Case "DTV"
                Dim frmTVStations As New frmTVStations
                frmTVStations.sstTVStations.SelectedTab = frmTVStations.sstTVStations.TabPages(1)
                frmTVStations.ShowDialog(Me)
                frmTVStations.Dispose()
            Case "root"
                Dim frmCustomer As New frmCustomer
                frmCustomer.ShowDialog(Me)
                frmCustomer.Dispose()
                TreeView.SelectedNode.Text = Customer.ShowName
            Case Else
                ' Zone and assignment nodes only toggle between expanded and collapsed.
                If TreeView.SelectedNode.Parent.Text = Customer.ShowName Then
                    If TreeView.SelectedNode.IsExpanded Then
                        TreeView.SelectedNode.Collapse()
                    Else
                        TreeView.SelectedNode.Expand()
                    End If
                ElseIf TreeView.SelectedNode.Parent.Parent.Text = Customer.ShowName Then
                    If TreeView.SelectedNode.IsExpanded Then
                        TreeView.SelectedNode.Collapse()
                    Else
                        TreeView.SelectedNode.Expand()
                    End If
                ElseIf TreeView.SelectedNode.Parent.Parent.Parent.Text = Customer.ShowName Then
                    ' restrict edit to level 3, ie the systems entered in the Treeview

                    Dim frmEditUnit As New frmEditUnit
                    Dim thisSystem As clsSystem
                    ' The node's Tag frequency string finds the system. Its zone and assignment
                    ' are saved before the dialog so a change can be detected afterwards.
                    thisSystem = RFSystems(CStr(TreeView.SelectedNode.Tag))
                    frmEditUnit.UnitBeingEdited = thisSystem
                    Dim Zone, Assignment As String
                    Zone = thisSystem.Zone
                    Assignment = thisSystem.Assignment
                    frmEditUnit.ShowDialog(Me)
                    ' If the dialog hands back Nothing, the unit is treated as deleted and its
                    ' node is removed from the tree.
                    If IsNothing(frmEditUnit.UnitBeingEdited) Then
                        TreeView.SelectedNode.Remove()
                    Else
                        ' The edited values are copied into the RFSystems entry under the node's
                        ' Tag, and the node text is refreshed from it.
                        frmEditUnit.UnitBeingEdited.CopyTo(RFSystems.Item(CStr(TreeView.SelectedNode.Tag)))

                        TreeView.SelectedNode.Text = thisSystem.System_Text

                        If Zone <> thisSystem.Zone Or Assignment <> thisSystem.Assignment Then
                            Treeview_Move_Node(thisSystem.Freq, thisSystem.Zone, thisSystem.Assignment)
                        End If

                        ' Restyles the node with the status returned by the dialog.
                        FormatNode(TreeView.SelectedNode, frmEditUnit.UnitBeingEdited.Status)

                    End If
                    frmEditUnit.Dispose()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Enter runs the same action as a double-click, and Handled stops the control from processing
    ''' the key. Character code 46 (a period) only beeps.
    ''' </summary>
    Private Sub TreeView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Select Case e.KeyChar
            Case ControlChars.Cr
                e.Handled = True
                Treeview_Edit_Action()
            Case Chr(46)
                Beep()
        End Select

    End Sub

    Private Sub TreeView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Treeview_Edit_Action()

    End Sub

    ''' <summary>
    ''' TV nodes can never be renamed. The root, zone and assignment levels can. System nodes at the
    ''' fourth level are edited through the dialog instead.
    ''' </summary>
    Private Sub TreeView_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs)

        If TreeView.SelectedNode Is Nothing Then
            e.CancelEdit = True
            Exit Sub
        End If
        Select Case CStr(TreeView.SelectedNode.Tag)
            Case "TV Stations"
                e.CancelEdit = True
            Case "NTSC"
                e.CancelEdit = True
            Case "DTV"
                e.CancelEdit = True
            Case "root"
                'nothing
            Case Else
                If CStr(TreeView.SelectedNode.Parent.Tag) = "root" Then
                    'nothing
                ElseIf CStr(TreeView.SelectedNode.Parent.Parent.Tag) = "root" Then
                    'nothing
                ElseIf CStr(TreeView.SelectedNode.Parent.Parent.Parent.Tag) = "root" Then
                    e.CancelEdit = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Depth-first search for the first node whose text equals the system's Assignment and whose
    ''' parent's text equals its Zone. It stops at the first match and returns Nothing if none is
    ''' found.
    ''' </summary>
    Private Function SearchTreeview(ByVal n As TreeNode, ByVal RFSystem As clsSystem) As TreeNode

        Dim ChildNode As TreeNode
        Dim CandidateNode As TreeNode = Nothing

        For Each ChildNode In n.Nodes
            If ChildNode.Text = RFSystem.Assignment And ChildNode.Parent.Text = RFSystem.Zone Then
                CandidateNode = ChildNode
                Exit For
            Else
                CandidateNode = SearchTreeview(ChildNode, RFSystem)

                If Not CandidateNode Is Nothing Then Exit For
            End If
        Next

        SearchTreeview = CandidateNode

    End Function

    ''' <summary>
    ''' Turns label editing back on each time. A click starts a rename only on a node that is
    ''' already selected, so the first click just selects.
    ''' </summary>
    Private Sub TreeView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim thisNode As System.Windows.Forms.TreeNode
        TreeView.LabelEdit = True
        thisNode = TreeView.GetNodeAt(e.X, e.Y)
        If thisNode Is Nothing Then Exit Sub
        If thisNode.IsSelected Then thisNode.BeginEdit()

    End Sub

    ''' <summary>
    ''' Allows a move only for string data that begins with one of four two-character prefixes. A
    ''' string shorter than two characters never matches.
    ''' </summary>
    Private Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        If e.Data.GetDataPresent(DataFormats.StringFormat, True) Then
            Select Case Mid(CStr(e.Data.GetData(DataFormats.StringFormat)), 1, 2)
                Case "A|", "F|", "Z|", "C|"
                    e.Effect = DragDropEffects.Move
                Case Else
                    e.Effect = DragDropEffects.None
            End Select
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

End Class
End Namespace
