' Drag-and-drop, keyboard and context-menu handling for the tree of zones, assignments and
' frequency nodes. The tree is three levels under the root node: zone nodes, then assignment
' nodes, then frequency nodes whose Tag holds the frequency string that keys basMain.RFSystems.
' TreeView_MouseMove starts a drag with a "kind|data" string, TreeView_DragOver sets the allowed
' effect, and TreeView_DragDrop works out the source and destination before calling
' Treeview_Move_Node for each system to move. Treeview_Move_Node keeps the tree and the clsSystem
' data in step, then prunes emptied nodes except those for the active zone.
Imports System.Globalization

Imports SKCLNET
Imports System.Xml.XPath

Namespace DRALAVIA
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label that shows the candidate count; it is rewritten as "N Candidates" when a candidate is
    ''' dropped into the tree.
    ''' </summary>
    Friend WithEvents lblListView As System.Windows.Forms.Label
    ''' <summary>
    ''' Candidate list whose items carry a frequency string in Tag; a dropped candidate's item is
    ''' removed from it.
    ''' </summary>
    Friend WithEvents lvListView As System.Windows.Forms.ListView

    ''' <summary>
    ''' Sets the drop effect while dragging. Nodes tagged "root", "TV Stations", "DTV" or "NTSC",
    ''' and empty space, refuse the drop, so TreeView_DragDrop never sees those targets through a
    ''' normal drag.
    ''' </summary>
    Private Sub TreeView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim TargetPoint As Point
        Dim MyNode As TreeNode
        TargetPoint = TreeView.PointToClient(New Point(e.X, e.Y))
        MyNode = TreeView.GetNodeAt(TargetPoint)

        ' Selecting the node under the cursor highlights the drop target as the mouse moves.
        TreeView.SelectedNode = TreeView.GetNodeAt(TargetPoint)

        If MyNode Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        Select Case CStr(MyNode.Tag)
            Case "root"
                e.Effect = DragDropEffects.None
            Case "TV Stations"
                e.Effect = DragDropEffects.None
            Case "DTV"
                e.Effect = DragDropEffects.None
            Case "NTSC"
                e.Effect = DragDropEffects.None
            Case Else
                e.Effect = DragDropEffects.Move
        End Select

    End Sub

    ''' <summary>
    ''' Decodes the drag payload and moves systems. Payloads are "Z|zone|expanded",
    ''' "A|zone\assignment|expanded", "F|freq" or "C|freq". The target depth decides the
    ''' destination: a zone node, an assignment node (its parent is a zone), or a frequency node
    ''' (its grandparent is a zone).
    ''' </summary>
    Private Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim NewZone, NewAssignment As String
        Dim TargetPoint As Point
        Dim MyNode As TreeNode
        Dim StringParts() As String = Nothing
        Dim source_text As String = ""
        NewZone = ""
        NewAssignment = ""

        Dim oldZone As String = ""
        Dim oldAssignment As String = ""
        Dim OldFrequency As String = ""
        Dim assignmentParts As String() = Nothing

        'check the data for a string format containing the node information
        source_text = CStr(e.Data.GetData(DataFormats.StringFormat))
        Dim SplitChar() As Char = CType("|", Char())
        ' With a limit of 3, a payload such as "A|North\Alpha|True" splits into "A", "North\Alpha"
        ' and "True".
        StringParts = source_text.Split(SplitChar, 3)

        'get the target node
        TargetPoint = TreeView.PointToClient(New Point(e.X, e.Y))
        MyNode = TreeView.GetNodeAt(TargetPoint)

        ' Dropping on empty space does nothing; the reserved tags below are refused again as a
        ' guard.
        If MyNode Is Nothing Then Exit Sub

        'make sure they aren't trying to drop it on a zone or assignment that doesn't exist
        Select Case CStr(MyNode.Tag)
            Case "root", "TV Stations", "DTV", "NTSC"
                Exit Sub
        End Select

        ' Only the F and C branches use this value as a frequency key; for Z and A it holds a zone
        ' or zone\assignment text.
        OldFrequency = StringParts(1)
        Select Case StringParts(0)
            ' Here NewZone holds the dragged zone and oldZone/oldAssignment hold the drop
            ' destination. Dropping "North" on a frequency node under South\Default sets oldZone =
            ' "South" and oldAssignment = "Default".
            Case "Z"
                'zone drop
                NewZone = StringParts(1)
                'prompt for a move on all entries from the zone
                If CStr(MyNode.Parent.Tag) = "root" Then
                    ' Dropping a zone on itself is ignored. A drop on one of its own assignments
                    ' is not ignored; that case regroups its systems under that assignment without
                    ' the warning.
                    If NewZone = CStr(MyNode.Text) Then Exit Sub
                    oldZone = CStr(MyNode.Text)
                ElseIf CStr(MyNode.Parent.Parent.Tag) = "root" Then
                    oldZone = CStr(MyNode.Parent.Text)
                    oldAssignment = CStr(MyNode.Text)
                Else
                    oldZone = CStr(MyNode.Parent.Parent.Text)
                    oldAssignment = CStr(MyNode.Parent.Text)
                End If
                ' Cancel stops the drop only when the destination zone differs; nothing has been
                ' changed yet at this point.
                If NewZone <> oldZone Then
                    If MsgBox("Warning, this move will invalidate the frequency coordination.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Warning") = MsgBoxResult.Cancel Then Exit Sub
                End If

                'loop through the facilities; if they should be moved, call the move routine
                For Each tempsystem As clsSystem In basMain.RFSystems
                    ' Candidates are left where they are. Each moved system gets a new Zone, so it
                    ' no longer matches NewZone on a later pass.
                    If tempsystem.Candidate = False AndAlso tempsystem.Zone = NewZone Then
                        ' A drop on a bare zone node keeps each system's own assignment name; a
                        ' drop on an assignment or frequency node merges all of them into that
                        ' assignment.
                        If String.IsNullOrEmpty(oldAssignment) Then
                            Treeview_Move_Node(Convert.ToString(tempsystem.Freq, CultureInfo.InvariantCulture), oldZone, tempsystem.Assignment)
                        Else
                            Treeview_Move_Node(Convert.ToString(tempsystem.Freq, CultureInfo.InvariantCulture), oldZone, oldAssignment)
                        End If
                    End If
                Next tempsystem

            Case "A"
                'assignment drop
                Dim AssignSplitChar() As Char = CType("\", Char())
                ' The split stops at the first backslash, so the zone part ends there and the
                ' assignment part keeps any later backslashes.
                assignmentParts = StringParts(1).Split(AssignSplitChar, 2)
                NewZone = assignmentParts(0) 'zone is the 1st piece
                NewAssignment = assignmentParts(1) 'assignment is the 2nd piece

                ' A drop on a zone node moves the assignment into that zone under the same name;
                ' the same zone exits at once.
                If CStr(MyNode.Parent.Tag) = "root" Then
                    'this node has a parent of zone; see if the target zone and assignment is different from the old
                    If NewZone = CStr(MyNode.Text) Then Exit Sub

                    oldAssignment = NewAssignment
                    oldZone = CStr(MyNode.Text)

                ElseIf CStr(MyNode.Parent.Parent.Tag) = "root" Then
                    ' Dropping an assignment back onto itself, or onto one of its own frequencies
                    ' below, leaves everything unchanged.
                    If CStr(MyNode.Parent.Text) = NewZone And CStr(MyNode.Text) = NewAssignment Then
                        Exit Sub
                    End If
                    oldZone = CStr(MyNode.Parent.Text)
                    oldAssignment = CStr(MyNode.Text)
                Else
                    oldZone = CStr(MyNode.Parent.Parent.Text)
                    oldAssignment = CStr(MyNode.Parent.Text)
                    If NewZone = oldZone AndAlso NewAssignment = oldAssignment Then Exit Sub
                End If

                If NewZone <> oldZone Then
                    If MsgBox("Warning, this move will invalidate the frequency coordination.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Warning") = MsgBoxResult.Cancel Then Exit Sub
                End If

                'loop through the facilities; if they should be moved, call the move routine
                Dim tempsystems = basMain.RFSystems.ToList.Where(Function(sys As clsSystem) sys.Candidate = False AndAlso sys.Zone = NewZone AndAlso sys.Assignment = NewAssignment). _
                    Select(Function(x) x)
                ' The filter runs over a ToList copy of RFSystems, and each system is tested
                ' before it is moved. The Select is an identity projection.
                For Each tempsystem As clsSystem In tempsystems
                    Treeview_Move_Node(Convert.ToString(tempsystem.Freq, CultureInfo.InvariantCulture), oldZone, oldAssignment)
                Next tempsystem

            ' A single frequency or candidate is dragged. A drop on a zone node places it in the
            ' default assignment. If the target is deeper than a frequency node, NewZone stays
            ' empty.
            Case "F", "C"
                'frequency or candidate drop
                If CStr(MyNode.Parent.Tag) = "root" Then
                    NewZone = MyNode.Text
                    NewAssignment = clsParameters.DEFAULTASSIGNMENT
                ElseIf CStr(MyNode.Parent.Parent.Tag) = "root" Then
                    ' A facility dropped on its own assignment is ignored. A candidate ("C") still
                    ' continues, so it is placed there and turned into a facility.
                    If StringParts(0) = "F" AndAlso basMain.RFSystems.Item(OldFrequency).Assignment = MyNode.Text AndAlso basMain.RFSystems.Item(OldFrequency).Zone = MyNode.Parent.Text Then
                        Exit Sub
                    End If
                    NewZone = MyNode.Parent.Text
                    NewAssignment = MyNode.Text
                ElseIf CStr(MyNode.Parent.Parent.Parent.Tag) = "root" Then
                    ' Dropping a frequency on its own node is ignored; dropping it on a sibling
                    ' moves nothing in the data but re-adds the node.
                    If CStr(MyNode.Tag.ToString) = OldFrequency Then
                        Exit Sub
                    End If
                    NewZone = CStr(MyNode.Parent.Parent.Text)
                    NewAssignment = CStr(MyNode.Parent.Text)
                End If

                'See if the system has moved to a new zone and warn that the move invalidates the coordination.
                Dim tempsystem As clsSystem = basMain.RFSystems.Item(OldFrequency)

                ' For a candidate, Zone is the one stored before the move, so the warning depends
                ' on that stored value.
                If tempsystem.Zone <> NewZone Then
                    If MsgBox("Warning, this move will invalidate the frequency coordination.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Warning") = MsgBoxResult.Cancel Then Exit Sub
                End If

                'Make the change. Do not delete the frequency. This is a move, not an add.
                Treeview_Move_Node(OldFrequency, NewZone, NewAssignment)

                ' A candidate comes from the list view, so its list item is taken out once the
                ' tree holds it. Only the first item with a matching Tag is removed, and the
                ' handler then returns.
                If StringParts(0) = "C" Then
                    If Basic_Edition_Limit(True) = True Then Exit Sub
                    Dim lvitem As ListViewItem

                    For Each lvitem In lvListView.Items
                        If CStr(lvitem.Tag.ToString) = OldFrequency Then
                            lvitem.Remove()
                            lblListView.Text = CStr(lvListView.Items.Count) & " Candidates"
                            UpdateFreqCount()
                            Exit Sub
                        End If
                    Next lvitem
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Moves one system, keyed by its frequency string, to a zone and assignment in both data and
    ''' tree. It deletes every frequency node with that tag, updates the clsSystem, adds a new node
    ''' at the destination (creating the zone or assignment nodes if needed), and then prunes the
    ''' parents left empty.
    ''' </summary>
    Private Sub Treeview_Move_Node(ByVal Freq As String, ByVal NewZone As String, ByVal NewAssignment As String)

        'Move candidates if the new zone is different

        Dim delarrz As New ArrayList
        ' delarrz collects the parent assignment nodes and delarra the parent zone nodes of each
        ' removed frequency node, for pruning at the end.
        Dim delarra As New ArrayList
        Dim removeA, removeZ As TreeNode
        Dim noZone As Boolean
        Dim zone, assign As TreeNode

        ' Freq must be a key in RFSystems; it is the same invariant-culture string stored in the
        ' node tags.
        Dim MovedSystem As clsSystem = RFSystems.Item(Freq)

        ' Searches only root, zone, assignment and frequency levels under Nodes(0); frequency
        ' nodes at other depths are not touched.
        For Each zone In TreeView.Nodes(0).Nodes
            For Each assign In zone.Nodes
                For Each FreqNode As TreeNode In assign.Nodes
                    If CStr(FreqNode.Tag) = Freq Then
                        FreqNode.Remove()
                        delarrz.Add(assign)
                        delarra.Add(zone)
                    End If
                Next
            Next
        Next zone

        'modify the system data, moving the system to a new zone
        MovedSystem.Zone = NewZone
        MovedSystem.Assignment = NewAssignment
        'Now make the candidate a facility if it was moved into a zone
        If MovedSystem.Candidate Then
            ' When Basic_Edition_Limit(False) returns True, the method returns here. The system
            ' keeps the new zone and assignment and stays a candidate, no node is re-added, and no
            ' pruning runs.
            If Basic_Edition_Limit(False) = True Then Exit Sub
            MovedSystem.Candidate = False
        End If

        'Add this system back to the tree in what may be a new zone/assignment.
        noZone = True
        ' noZone stays True only if no zone node's text matches. Inside a matching zone it also
        ' signals that no assignment matched, so that assignment is created.
        For Each zone In TreeView.Nodes(0).Nodes
            If CStr(zone.Text) = MovedSystem.Zone Then
                For Each assign In zone.Nodes
                    If CStr(assign.Text) = MovedSystem.Assignment Then
                        removeZ = assign.Nodes.Add(MovedSystem.System_Text)
                        ' The tag uses invariant culture, so it matches RFSystems keys and the
                        ' "F|" drag payload whatever the locale.
                        removeZ.Tag = Convert.ToString(MovedSystem.Freq, CultureInfo.InvariantCulture)
                        FormatNode(removeZ, 0)
                        assign.Expand()
                        noZone = False
                    End If
                Next
                If noZone = True Then
                    'this assignment does not exist. Add it.
                    assign = zone.Nodes.Add(MovedSystem.Assignment)
                    FormatNode(assign, 0)
                    removeZ = assign.Nodes.Add(MovedSystem.System_Text)
                    removeZ.Tag = Convert.ToString(MovedSystem.Freq, CultureInfo.InvariantCulture)
                    FormatNode(removeZ, 0)
                    noZone = False
                    assign.Expand()
                End If
            End If
        Next zone

        ' No zone with this name exists yet, so both the zone and the assignment nodes are built
        ' from scratch.
        If noZone = True Then
            'The zone doesn't exist; add a zone and assignment node.
            zone = TreeView.Nodes(0).Nodes.Add(MovedSystem.Zone)
            FormatNode(zone, 0)
            assign = zone.Nodes.Add(MovedSystem.Assignment)
            FormatNode(assign, 0)
            removeZ = assign.Nodes.Add(MovedSystem.System_Text)
            removeZ.Tag = Convert.ToString(MovedSystem.Freq, CultureInfo.InvariantCulture)
            FormatNode(removeZ, 0)

            zone.Expand()
            assign.Expand()
        End If

        ' Assignments are pruned before zones, so a zone emptied by losing its last assignment is
        ' seen as empty in the next loop. GetNodeCount(True) counts all descendants. Moving a node
        ' out of North\Alpha, its only frequency, removes Alpha, and then North too if it has
        ' nothing else and is not the active zone.
        For NumNodes As Integer = 0 To delarrz.Count - 1
            removeA = CType(delarrz(NumNodes), TreeNode)
            'see if the node has children
            If removeA.GetNodeCount(True) = 0 Then
                'See if the assignment is the default and the zone is the active zone
                If removeA.Text = clsParameters.DEFAULTASSIGNMENT And removeA.Parent.Text = Setting.Active_Zone Then
                    ' The default assignment of the active zone stays even when empty.
                    Continue For
                End If
                removeA.Remove()
            End If
        Next NumNodes
        ' The active zone node is never pruned, so it stays in the tree.
        For NumNodes As Integer = 0 To delarra.Count - 1
            removeZ = CType(delarra(NumNodes), TreeNode)
            If removeZ.GetNodeCount(True) = 0 Then
                If removeZ.Text = Setting.Active_Zone Then
                    Continue For
                End If
                removeZ.Remove()
            End If
        Next NumNodes
    End Sub

    ''' <summary>
    ''' Starts a drag with the left button. Untagged nodes are zones or assignments: one whose
    ''' parent is also untagged is sent as "A|zone\assignment|expanded", and one whose parent is
    ''' tagged "root" is sent as "Z|zone|expanded". Tagged nodes other than the reserved ones are
    ''' sent as "F|tag".
    ''' </summary>
    Private Sub TreeView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim TargetNode As TreeNode

        If e.Button = Windows.Forms.MouseButtons.Left Then

            TargetNode = TreeView.GetNodeAt(e.X, e.Y)

            If TargetNode Is Nothing Then Exit Sub

            'Drag a zone or assignment node if the target node has no tag.
            If TargetNode.Tag Is Nothing Then
                ' Assumes an untagged node has a parent; the root itself is tagged "root".
                If TargetNode.Parent.Tag Is Nothing Then
                    TreeView.DoDragDrop("A|" + TargetNode.Parent.Text + "\" + _
                        TargetNode.Text + "|" + CStr(TargetNode.IsExpanded), DragDropEffects.Move)
                Else
                    If CStr(TargetNode.Parent.Tag.ToString) = "root" Then
                        TreeView.DoDragDrop("Z|" + CStr(TargetNode.Text) + "|" + _
                            CStr(TargetNode.IsExpanded), DragDropEffects.Move)
                    End If
                End If
                Exit Sub
            End If


            Select Case CStr(TargetNode.Tag)
                Case "root", "TV Stations", "NTSC", "DTV"
                    'Exit if the target node is a root, TV, DTV or NTSC
                Case Else
                    'perform the drag drop
                    TreeView.DoDragDrop("F|" + CStr(TargetNode.Tag), DragDropEffects.Move)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' The Delete key runs the same removal as the context menu item, with the KeyEventArgs passed
    ''' as the EventArgs.
    ''' </summary>
    Private Sub TreeView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Delete
                Call cmsiTVRemoveEntry_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Exports every non-candidate system of the zone that holds the selected node, whatever the
    ''' depth of the selection.
    ''' </summary>
    Private Sub cmsiTVExportZone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiTVExportZone.Click
        Dim strZone As String 'zone name
        Dim SelectedZone As TreeNode
        Dim CurrentZoneSystems As New colSystem
        Dim ZoneSystem As New clsSystem
        Dim ZoneParts() As String

        If Not (TreeView.SelectedNode Is Nothing) Then
            'get the name of the zone
            SelectedZone = TreeView.SelectedNode
            ' FullPath joins node texts from the root, so element 0 is the root text and element 1
            ' the zone name. A path with fewer than two parts means the root itself is selected.
            ZoneParts = SelectedZone.FullPath.Split("\"c)
            If ZoneParts.Length < 2 Then Exit Sub
            strZone = CStr(ZoneParts(1))
            ' Export_Zone is called only when at least one facility matches.
            For Each ZoneSystem In RFSystems
                If ZoneSystem.Candidate = False AndAlso ZoneSystem.Zone = strZone Then
                    CurrentZoneSystems.Add(ZoneSystem)
                End If
            Next ZoneSystem
            'export these selections
            If CurrentZoneSystems.Count > 0 Then Call Export_Zone(CurrentZoneSystems)
        End If

        ZoneSystem = Nothing
        SelectedZone = Nothing
        CurrentZoneSystems = Nothing

        UpdateFreqCount()
    End Sub

    ''' <summary>
    ''' Deletes the selected zone, assignment or frequency, together with the matching non-candidate
    ''' systems in RFSystems. It does nothing while a label is being edited or when a reserved node
    ''' is selected.
    ''' </summary>
    Private Sub cmsiTVRemoveEntry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiTVRemoveEntry.Click
        Dim i As Integer
        Dim DeletedZone As TreeNode
        Dim tempsystem As clsSystem
        Dim strZone As String
        Dim strAssignment As String
        Dim dummy As TreeNode
        Dim parentNode As TreeNode

        Dim TempSystems As New ArrayList

        If IsNothing(TreeView.SelectedNode) Then Exit Sub
        If TreeView.SelectedNode.IsEditing = True Then
            Exit Sub
        End If
        Select Case CStr(TreeView.SelectedNode.Tag)
            Case "root", "TV Stations", "NTSC", "DTV"
                Exit Sub
        End Select
        If CStr(TreeView.SelectedNode.Parent.Tag) = "root" Then
            'zone is selected

            strZone = CStr(TreeView.SelectedNode.Text)

            'add each facility with this zone to an array for deletion
            For Each tempsystem In RFSystems
                ' Matches are collected first and removed in a second loop, so RFSystems is not
                ' changed while it is being enumerated.
                If tempsystem.Zone = strZone And tempsystem.Candidate = False Then

                    TempSystems.Add(tempsystem)
                End If
            Next tempsystem
            'delete these facilities
            For i = 0 To TempSystems.Count - 1
                RFSystems.Remove(CType(TempSystems(i), clsSystem))
            Next

            DeletedZone = TreeView.SelectedNode
            parentNode = DeletedZone.Parent

            'remove this node
            If TreeView.SelectedNode.Text = Setting.Active_Zone Then
                ' The active zone is removed and rebuilt empty with a default assignment, so it
                ' always stays in the tree.
                TreeView.SelectedNode.Remove()
                parentNode = parentNode.Nodes.Add(Setting.Active_Zone)
                FormatNode(parentNode, 0)

                dummy = parentNode.Nodes.Add(clsParameters.DEFAULTASSIGNMENT)
                FormatNode(dummy, 0)
                parentNode.Expand()
            Else
                TreeView.SelectedNode.Remove()
            End If
            Graph_Display()
            UpdateFreqCount()
            Exit Sub
        ElseIf CStr(TreeView.SelectedNode.Parent.Parent.Tag) = "root" Then
            'get the zone and assignment to remove and all nodes with the assignment
            'and zone
            strZone = CStr(TreeView.SelectedNode.Parent.Text)
            strAssignment = CStr(TreeView.SelectedNode.Text)

            For Each tempsystem In RFSystems
                If tempsystem.Assignment = strAssignment And tempsystem.Zone = strZone And tempsystem.Candidate = False Then
                    TempSystems.Add(tempsystem)
                End If
            Next tempsystem
            'delete these facilities
            For i = 0 To TempSystems.Count - 1
                RFSystems.Remove(CType(TempSystems(i), clsSystem))
            Next
            DeletedZone = TreeView.SelectedNode
            parentNode = DeletedZone.Parent

            'make sure the parent has at least one child;
            'if not add a child
            If TreeView.SelectedNode.Text = clsParameters.DEFAULTASSIGNMENT Then
                ' A deleted default assignment is recreated empty, so the zone keeps its default
                ' slot.
                TreeView.SelectedNode.Remove()
                dummy = parentNode.Nodes.Add(clsParameters.DEFAULTASSIGNMENT)
                FormatNode(dummy, 0)
            Else
                TreeView.SelectedNode.Remove()
            End If
            Graph_Display()
            UpdateFreqCount()
            Exit Sub
        ElseIf CStr(TreeView.SelectedNode.Parent.Parent.Parent.Tag) = "root" Then
            'remove this entry
            RFSystems.Remove(RFSystems.Item(CStr(TreeView.SelectedNode.Tag)))
            ' For a frequency node, the Tag is the RFSystems key, so the system is removed before
            ' its node.
            TreeView.SelectedNode.Remove()
            Graph_Display()
        End If

        UpdateFreqCount()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from scratch.
    ''' </summary>
    Private Sub cmsiTVRefreshList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiTVRefreshList.Click
        Treeview_Init()
    End Sub

    ''' <summary>
    ''' Opens the property editing for the selected node.
    ''' </summary>
    Private Sub cmsiTVProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiTVProperties.Click
        Treeview_Edit_Action()
    End Sub
End Class
End Namespace
