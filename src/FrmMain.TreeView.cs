using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Helpers;
using System.Globalization;
using static DRALAVIA.clsCoordination;
using DRALAVIA.Properties;

namespace DRALAVIA
{
  public partial class FrmMain : DevExpress.XtraBars.Ribbon.RibbonForm
  {
    #region " Treeview Procedures "

    /// <summary>
    /// Rebuilds the whole tree: root, TV station nodes, then zone, assignment and system levels.
    /// Afterwards the active zone and its DEFAULTASSIGNMENT always exist, even with no systems.
    /// </summary>
    public void Treeview_Init()
    {
      var tnassignment = new TreeNode();
      var tnzone = new TreeNode();
      var tnchannel = new TreeNode();
      var blnZonefound = false;
      var blnassignfound = false;
      var blnsysmatchfound = false;

      TreeView.BeginUpdate();
      TreeView.Nodes.Clear();
      // Sorting is off so the insertion order from the LINQ ordering below is kept.
      TreeView.Sorted = false;

      var tnroot = new TreeNode
      {
        Text = Coord.Customer.ShowName,
        Tag = "root",
        Name = "Root",
        ImageKey = null,        //default settings for imagekey and selectedimagekey
        SelectedImageKey = null //reset back to null just incase in a previous iteration a locked node changed its value and caused the icon to disappear
      };
      TreeView.Nodes.Add(tnroot);
      tnroot.Expand();

      //Build before any systems if they exist
      Format_TVStations_TreeNodes();

      // Ordering by zone, then assignment, then frequency makes each group's channels appear in
      // ascending frequency.
      var orderedRFSystems = Coord.RFSystemCollection.ToList().Cast<clsSystem>()
                                    .Select(system => system)
                                    .OrderBy(system => system.Zone)
                                    .ThenBy(system => system.Assignment)
                                    .ThenBy(system => system.Freq);

      //Loop through the linq of RFsystems              
      if (Coord.RFSystemCollection.Count > 0)                                    //Check and see if any RF systems are present
      {
        foreach (clsSystem RFsystem in orderedRFSystems)
        {
          //Don't display if Candidate is present as this is a array only be used for computing
          if (!RFsystem.isCandidate)
          {
            //Loop through all the Exisitng zones nodes in the treeview
            foreach (TreeNode zonenode in (TreeView.Nodes[0]).Nodes)
            {
              // The TV Stations group added by Format_TVStations_TreeNodes is never a zone.
              if (!(zonenode.Tag != null && zonenode.Tag.ToString() == "TV Stations"))
              {
                //Check for match between RF System and Tree Node
                if (zonenode.Text == RFsystem.Zone)
                {
                  //Loop throught the existing Assignment Nodes
                  foreach (TreeNode assignnode in zonenode.Nodes)
                  {
                    //Check for a match between the RF System and Node Assignment
                    if (assignnode.Text == RFsystem.Assignment)
                    {
                      //If there's a match add the channel node to the Assignment node
                      tnchannel = assignnode.Nodes.Add(RFsystem.System_Text);
                      // The Tag holds the frequency as an invariant-culture string, for example
                      // 512.5 becomes "512.5" even under a decimal-comma locale. It is the key for
                      // RFSystemCollection lookups and the payload of "F|" drag data, so every
                      // place that writes it must use the same format.
                      tnchannel.Tag = RFsystem.Freq.ToString(CultureInfo.InvariantCulture);
                      FormatNode(tnchannel, RFsystem.Status, RFsystem.isLocked);
                      blnsysmatchfound = true;
                    }
                    assignnode.Expand();
                  }

                  //If a match was not found for the assignment in this zone, need to add a new Assignment treenode to this zone
                  if (!blnsysmatchfound)
                  {
                    //Need to add the Assignment Node and the child Channel node to this
                    tnassignment = zonenode.Nodes.Add(RFsystem.Assignment);
                    FormatNode(tnassignment);
                    tnchannel = tnassignment.Nodes.Add(RFsystem.System_Text);
                    tnchannel.Tag = Convert.ToString(RFsystem.Freq, CultureInfo.InvariantCulture);
                    FormatNode(tnchannel, RFsystem.Status, RFsystem.isLocked);
                    tnassignment.Expand();
                    blnsysmatchfound = true;
                  }
                }
              }
              zonenode.Expand();
            }

            if (!blnsysmatchfound)
            {
              //Add a new zone, assingment node and then the channel
              tnzone = tnroot.Nodes.Add(RFsystem.Zone);
              FormatNode(tnzone);
              tnassignment = tnzone.Nodes.Add(RFsystem.Assignment);
              FormatNode(tnassignment);
              tnchannel = tnassignment.Nodes.Add(RFsystem.System_Text);
              tnchannel.Tag = Convert.ToString(RFsystem.Freq, CultureInfo.InvariantCulture);
              FormatNode(tnchannel, RFsystem.Status, RFsystem.isLocked);
              tnassignment.Expand();
              tnzone.Expand();
            }
            // The match flag is reset for the next system.
            blnsysmatchfound = false;
          }
        }
      }
      else
      {
        // With no systems, the pre-made nodes become the active zone and its default assignment.
        // The flags are set so the checks below add no duplicates.
        tnroot.Nodes.Add(tnzone);                                //Add a new zone node
        tnzone.Text = Coord.ActiveZoneName;
        FormatNode(tnzone);
        blnZonefound = true;

        tnzone.Nodes.Add(tnassignment);                          //Add new Assignment node named DefaultAssignment
        tnassignment.Text = DEFAULTASSIGNMENT;
        FormatNode(tnassignment);
        tnassignment.Expand();
        tnzone.Expand();
        blnassignfound = true;
      }

      //Check for the existence of Current zone and default assignment for quality check
      //Loop through first level nodes,
      foreach (TreeNode zonenode in (TreeView.Nodes[0]).Nodes)
      {
        if (zonenode.Text == Coord.ActiveZoneName)
        {
          blnZonefound = true;
          tnzone = zonenode;
          break;
        }
      }
      // The active zone is missing when every system sits in other zones.
      if (!blnZonefound)
      {
        tnzone = tnroot.Nodes.Add(Coord.ActiveZoneName);
        FormatNode(tnzone);
        tnzone.Expand();
      }

      foreach (TreeNode assignnode in tnzone.Nodes)
      {
        if (assignnode.Text == DEFAULTASSIGNMENT)
        {
          blnassignfound = true;
          break;
        }
      }
      // An active zone without a default assignment gets one here.
      if (!blnassignfound)
      {
        tnassignment = tnzone.Nodes.Add(DEFAULTASSIGNMENT);
        FormatNode(tnassignment);
        tnassignment.Expand();
        tnzone.Expand();
      }

      tnroot.Expand();
      UpdateFreqCount();
      TreeView.EndUpdate();

      //Fill the Assignment Drop Down used when doing a bulk edit
      Calculate_3rds_combos();
    }

    /// <summary>
    /// Only nodes whose Tag finds a system get a lock icon. Index 1 is a lock in the active zone
    /// and 3 a lock in another zone. A null Tag clears the icon.
    /// </summary>
    private void SetNodeLockedImage(TreeNode Node)
    {
      if (Node.Tag == null)
      {
        Node.ImageKey = null;        //remove the image key if its in this state --edge case occurance
        Node.SelectedImageKey = null;
        return;
      }

      var thisRFSystem = Coord.RFSystemCollection[Node.Tag.ToString()];

      if (thisRFSystem != null)
      {
        if (thisRFSystem.isLocked)
        {
          if (thisRFSystem.Zone == Coord.ActiveZoneName)
          {
            Node.ImageIndex = 1;
            Node.SelectedImageIndex = 1;
          }
          else
          {
            Node.ImageIndex = 3;   //Non current zone selected imagery locking
            Node.SelectedImageIndex = 3;
          }
        }
        else
        {
          Node.ImageKey = null;        //remove the image key if its in this state --edge case occurance
          Node.SelectedImageKey = null;
        }
      }
    }

    private void FormatNode(TreeNode Node, clsSystem.CoordStatus Status = clsSystem.CoordStatus.NORMAL, bool isLocked = false)
    {
      string[] splitStr = new[] { "\\" };
      // FullPath throws for a node that is not attached to a TreeView, so detached nodes are left
      // unstyled.
      if (Node.TreeView == null)
      {
        return;
      }

      //Handles null zone nodes - Occurs when the user deletes the first or current zone node
      var nodelist = Node.FullPath.Split(splitStr, StringSplitOptions.None);
      // Only the root has a single-element path.
      if (nodelist.Count() <= 1)
      {
        Node.ForeColor = Color.Black;
        Node.NodeFont = new Font(TreeView.Font, FontStyle.Regular);     //Set to it's default state
        return;
      }

      //If in current zone set to regular nonzone=italic
      if (nodelist[1] == Coord.ActiveZoneName)
      {
        Node.ForeColor = SystemColors.WindowText;
        Node.NodeFont = new Font(TreeView.Font, FontStyle.Regular);
        SetNodeLockedImage(Node);
      }
      else
      {
        Node.ForeColor = SystemColors.GrayText;
        Node.NodeFont = new Font(TreeView.Font, FontStyle.Italic);
        SetNodeLockedImage(Node);
      }

      //Out of spec state change
      if (Status == clsSystem.CoordStatus.NORMAL)
      {
        if (nodelist[1] == Coord.ActiveZoneName)
        {
          Node.ForeColor = SystemColors.WindowText;
        }
        else
        {
          Node.ForeColor = SystemColors.GrayText;
        }
      }
      else if (Status == clsSystem.CoordStatus.CHANGED)
      {
        Node.ForeColor = Color.DarkGoldenrod;
      }
      else if (Status == clsSystem.CoordStatus.NOT_COORDINATED)
      {
        Node.ForeColor = Color.Red;
      }
      else if (Status == clsSystem.CoordStatus.MANUALLY_ACCEPTED)
      {
        Node.ForeColor = Color.Blue;
      }

      //Test for outlier state
      var tmpFont = Node.NodeFont;

      if (nodelist.Count() == 4)
      {
        var thisRFSystem = new clsSystem();
        thisRFSystem = Coord.RFSystemCollection[Convert.ToString(Node.Tag)];

        if (thisRFSystem == null)
        {
          return;
        }

        // A zero lower or upper limit means no range is set, so the range check is skipped.
        // Example: limits 470 and 608 with Freq 612 marks the node underlined on orange.
        if (!(thisRFSystem.LowerRangeLimit == 0) && !(thisRFSystem.UpperRangeLimit == 0))
        {
          if (thisRFSystem.Freq < thisRFSystem.LowerRangeLimit || thisRFSystem.Freq > thisRFSystem.UpperRangeLimit)
          {
            Node.NodeFont = new Font(TreeView.Font, FontStyle.Underline);
            Node.BackColor = Color.Orange;
            return;
          }
        }
        // Restoring the font and clearing the back colour removes an outlier mark left from an
        // earlier formatting of this node.
        Node.NodeFont = tmpFont;
        Node.BackColor = Color.Empty;
      }
    }

    private void UpdateFreqCount()
    {
      // Only non-candidate systems are counted.
      lblTreeView.Text = string.Format(Resources.frmmainUpdateFreqCount, Coord.RFSystemCollection.NonCandidate_Count);
    }

    private void TreeView_AfterLabelEdit(object sender, NodeLabelEditEventArgs e)
    {
      if (TreeView.SelectedNode == null)
      {
        return;
      }

      var oldLabel = TreeView.SelectedNode.Text;
      string oldZone = null;
      TreeNode tnNode = null;

      // Label is null when the edit is cancelled or nothing was typed.
      if (e.Label == null)
      {
        return;
      }

      if (e.Label == TreeView.SelectedNode.Text)
      {                                      //If for whatever reason this node gets this event fired but nothing changed exit the procedure.
        return;                              //Necessary because drag/drop operation fires this event
      }

      // Empty names are refused and the old text is kept.
      if (string.IsNullOrEmpty(e.Label))
      {
        e.CancelEdit = true;
        return;
      }

      //Different edits based upon levels
      if (System.Convert.ToString(TreeView.SelectedNode.Tag) == "root")
      {
        // The root's text is the show name, which Treeview_Edit_Action uses to find node levels.
        Coord.Customer.ShowName = e.Label;
        UpdateTitle();
        return;
      }

      //Modifying a zone node
      if (System.Convert.ToString(TreeView.SelectedNode.Parent.Tag) == "root")
      {                 //If its a first level node disallow | and \
        // '|' separates drag-data fields and '\' is both the tree path separator and the
        // zone/assignment separator in drag data. Either character would break FormatNode's path
        // split and the drag-drop parsing.
        if (e.Label.IndexOfAny(new[] { '|', '\\' }) >= 0)
        {
          MessageBox.Show(this, Resources.frmmainTreeViewAfterLabelEditMsgboxValue, string.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning);
          e.CancelEdit = true;
          return;
        }

        //If the user is renaming over the current zone, we'll need to merge the renamed zone into the current zone
        if (e.Label == Coord.ActiveZoneName)
        {
          e.CancelEdit = true;
          foreach (clsSystem rfsys in Coord.RFSystemCollection.ToList().Where(system => !system.isCandidate && system.Zone == oldLabel))
          {
            Treeview_Move_Node(Convert.ToString(rfsys.Freq, CultureInfo.InvariantCulture), e.Label, rfsys.Assignment);
          }
          e.Node.Remove();
          return;
        }

        //Move all systems to new name and delete node
        foreach (clsSystem RFSystem in Coord.RFSystemCollection)
        {
          if (!RFSystem.isCandidate)
          {
            if (RFSystem.Zone == oldLabel)
            {
              RFSystem.Zone = e.Label;
            }
          }
        }

        //If the user is renaming the first zone, only in this case will it be promoted as the current zone
        if (TreeView.SelectedNode.Text == Coord.ActiveZoneName)
        {
          tnNode = TreeView.Nodes[0].Nodes.Add(e.Label);
          tnNode.Nodes.Add(DEFAULTASSIGNMENT).Tag = string.Empty;
          tnNode.Expand();

          //Force a refresh on all the channels because the nodes got promoted to active zone
          foreach (clsSystem rfsysytem in Coord.RFSystemCollection.ToList().Where(system => !system.isCandidate && system.Zone == e.Label))
          {
            // Each system in the renamed zone is re-added through Treeview_Move_Node so its node
            // is rebuilt under the new zone node.
            Treeview_Move_Node(Convert.ToString(rfsysytem.Freq, CultureInfo.InvariantCulture), e.Label, rfsysytem.Assignment);
          }
          // Inline editing is switched off here. TreeView_MouseDown turns it back on at the next
          // click.
          TreeView.LabelEdit = false;
          Coord.ActiveZoneName = e.Label;
        }
      }
      else                 //It must be a assignment edit but, need to restrict rename if changing level 4
      {
        oldZone = TreeView.SelectedNode.Parent.Text;

        //If its a second level node disallow | and \
        if (e.Label.IndexOfAny(new[] { '|', '\\' }) >= 0)
        {
          e.CancelEdit = true;
          MessageBox.Show(Resources.frmmainTreeViewAfterLabelEditMsgboxValue, string.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information);
          // Editing is reopened so the user can correct the name.
          e.Node.BeginEdit();
          return;
        }

        //If the user is renaming over the default assignment, we'll need to merge this assignment into the existing default assignment
        if (e.Label == DEFAULTASSIGNMENT)
        {
          foreach (TreeNode assignnode in TreeView.SelectedNode.Parent.Nodes)     //Find the existing default assignment node to merge into
          {
            if (assignnode.Text == DEFAULTASSIGNMENT)
            {
              tnNode = assignnode;
              break;
            }
          }

          // Renaming onto an existing default assignment moves these systems under that node.
          if (tnNode != null)
          {
            e.CancelEdit = true;
            foreach (clsSystem rfsys in Coord.RFSystemCollection.ToList().Where(system => !system.isCandidate && system.Zone == oldZone && system.Assignment == oldLabel))
            {
              Treeview_Move_Node(Convert.ToString(rfsys.Freq, CultureInfo.InvariantCulture), oldZone, e.Label);
            }
            e.Node.Remove();
            return;
          }
        }

        //Same setup as above, if we delete the default assignment sometimes the label edit code breaks
        if (oldLabel == DEFAULTASSIGNMENT && oldZone == Coord.ActiveZoneName)
        {
          e.Node.EndEdit(true);
          tnNode = TreeView.SelectedNode.Parent;
          FormatNode(tnNode);
          tnNode = tnNode.Nodes.Add(DEFAULTASSIGNMENT);
          FormatNode(tnNode);
          TreeView.LabelEdit = false;
        }

        //Loop through the rfsystem collection
        foreach (clsSystem rfsystem in Coord.RFSystemCollection.Cast<clsSystem>())
        {
          if (!rfsystem.isCandidate)
          {
            if (rfsystem.Zone == oldZone)
            {
              if (rfsystem.Assignment == oldLabel)
              {
                rfsystem.Assignment = e.Label;
              }
            }
          }
        }
      }
    }

    private void Treeview_Edit_Action()
    {
      string tmpOldZoneName = null;
      string tmpOldAssignmentName = null;
      if (TreeView.SelectedNode == null)  //need to exit condition checking against null values seems to still follow during event
      {
        return;
      }
      var tmptag = Convert.ToString(TreeView.SelectedNode.Tag);
      switch (tmptag)
      {
        case "TV Stations":

          using (var frm = new frmTVStations())
          {
            frm.ShowDialog(this);
          }

          break;

        case "NTSC":

          using (var frm = new frmTVStations())
          {
            frm.sstTVStations.SelectedTab = frm.sstTVStations.TabPages[0];
            frm.ShowDialog(this);
          }
          break;

        case "DTV":

          using (var frm = new frmTVStations())
          {
            frm.sstTVStations.SelectedTab = frm.sstTVStations.TabPages[1];
            frm.ShowDialog(this);
          }
          break;

        case "root":
          Coord.Customer.ShowEditForm();
          return;
        default:
          // Levels are found by matching ancestor text against ShowName, which is the root node's
          // text. Zone and assignment nodes toggle expansion, and system nodes open the editor.
          if (TreeView.SelectedNode.Parent.Text == Coord.Customer.ShowName)
          { //Second level Node                         
            if (TreeView.SelectedNode.IsExpanded)
            {
              TreeView.SelectedNode.Collapse();
            }
            else
            {
              TreeView.SelectedNode.Expand();
            }
          }
          else if (TreeView.SelectedNode.Parent.Parent.Text == Coord.Customer.ShowName)
          { //Third level Node                
            if (TreeView.SelectedNode.IsExpanded)
            {
              TreeView.SelectedNode.Collapse();
            }
            else
            {
              TreeView.SelectedNode.Expand();
            }
          }
          else if (TreeView.SelectedNode.Parent.Parent.Parent.Text == Coord.Customer.ShowName)
          { //Fourth level Node

            var frmEdit = new frmEditUnit();

            var tmpRFEdit = Coord.RFSystemCollection[Convert.ToString(TreeView.SelectedNode.Tag)];
            frmEdit.UnitBeingEdited = tmpRFEdit;
            tmpOldZoneName = tmpRFEdit.Zone;
            tmpOldAssignmentName = tmpRFEdit.Assignment;

            frmEdit.ShowDialog(this);

            // A null UnitBeingEdited after the dialog means the unit was removed, so only its node
            // is dropped.
            if (frmEdit.UnitBeingEdited == null)
            {
              //Call treeview remove node based off channel number
              TreeView.SelectedNode.Remove();
            }
            else
            {
              // tmpRFEdit is the same collection entry looked up by this Tag, so System_Text, Zone
              // and Assignment read after CopyTo are the edited values.
              frmEdit.UnitBeingEdited.CopyTo(Coord.RFSystemCollection[Convert.ToString(TreeView.SelectedNode.Tag)]);
              TreeView.SelectedNode.Text = tmpRFEdit.System_Text;

              // The zone and assignment captured before the dialog are compared to decide whether
              // the node must move to another group.
              if (tmpOldZoneName != tmpRFEdit.Zone || tmpOldAssignmentName != tmpRFEdit.Assignment)
              {
                Treeview_Move_Node(Convert.ToString(tmpRFEdit.Freq, CultureInfo.InvariantCulture), tmpRFEdit.Zone, tmpRFEdit.Assignment);
              }
              else
              {
                FormatNode(TreeView.SelectedNode, frmEdit.UnitBeingEdited.Status);
              }
            }
            frmEdit.Dispose();
          }
          break;
      }
    }

    private void TreeView_KeyPress(object sender, KeyPressEventArgs e)
    {
      if (e.KeyChar == '\r')
      {
        // Marking Enter handled keeps the control from processing the key itself.
        e.Handled = true;
        Treeview_Edit_Action();
      }
      else if (e.KeyChar == '.')
      {
        System.Media.SystemSounds.Beep.Play();
      }
    }

    private void TreeView_DoubleClick(object sender, EventArgs e)
    {
      Treeview_Edit_Action();
    }

    private void TreeView_BeforeLabelEdit(object sender, NodeLabelEditEventArgs e)
    {
      if (TreeView.SelectedNode == null)
      {
        e.CancelEdit = true;
        return;
      }

      var tmpTag = Convert.ToString(TreeView.SelectedNode.Tag);
      if (tmpTag == "TV Stations")                                        //Stop inline label edit on TV station nodes
      {
        e.CancelEdit = true;
      }

      if (tmpTag == "NTSC")
      {
        e.CancelEdit = true;
      }

      if (tmpTag == "DTV")
      {
        e.CancelEdit = true;
      }

      // Levels are counted through parents until the "root" tag is met. The && short-circuits
      // before reaching a missing Parent, and only system nodes (level 3) reach the cancel. Their
      // text comes from System_Text, not from inline edits.
      if (!(System.Convert.ToString(TreeView.SelectedNode.Tag) == "root") &&
          !(System.Convert.ToString(TreeView.SelectedNode.Parent.Tag) == "root") &&
          !(System.Convert.ToString(TreeView.SelectedNode.Parent.Parent.Tag) == "root") &&
          System.Convert.ToString(TreeView.SelectedNode.Parent.Parent.Parent.Tag) == "root")
      {
        e.CancelEdit = true;
      }
    }

    /// <summary>
    /// Depth-first search for the first node whose text equals the system's assignment and whose
    /// parent's text equals its zone. Returns null when there is none.
    /// </summary>
    private static TreeNode SearchTreeview(TreeNode n, clsSystem RFSystem)
    {
      TreeNode child;
      TreeNode childmatch = null;

      foreach (TreeNode tmpnode in n.Nodes)
      {
        //Leaf node is an assignment..
        if (tmpnode.Text == RFSystem.Assignment && tmpnode.Parent.Text == RFSystem.Zone)
        {
          return tmpnode;
        }

        child = SearchTreeview(tmpnode, RFSystem);

        if (child != null)
        {
          return child;
        }
      }

      return childmatch;
    }

    #endregion

    private void TreeView_MouseDown(object sender, MouseEventArgs e)
    {
      var tn = TreeView.GetNodeAt(e.X, e.Y);
      // LabelEdit is re-enabled on every click, because some renames turn it off. Clicking an
      // already selected node starts an inline rename.
      TreeView.LabelEdit = true;
      if (tn == null)
      {
        return;
      }

      if (tn.IsSelected)
      {
        tn.BeginEdit();
      }
    }

    private void TreeView_DragEnter(object sender, DragEventArgs e)
    {
      if (e.Data.GetDataPresent(DataFormats.StringFormat, true))
      {
        var str = Convert.ToString(e.Data.GetData(DataFormats.StringFormat)).Substring(0, 2);
        // Only the drag types this tree handles are accepted: assignment, system, zone, and
        // list-view system.
        if (str == "A|" || str == "F|" || str == "Z|" || str == "C|")
        {
          e.Effect = DragDropEffects.Move;
        }
      }
      else
      {
        e.Effect = DragDropEffects.None;
      }
    }

    private void TreeView_DragOver(object sender, DragEventArgs e)
    {
      if (!e.Data.GetDataPresent(DataFormats.StringFormat, true))
      {
        e.Effect = DragDropEffects.None;
        return;
      }
      var tmpLoc = TreeView.PointToClient(new Point(e.X, e.Y));
      var dNode = TreeView.GetNodeAt(tmpLoc);
      // Empty space, the root and TV station nodes refuse drops.
      if (dNode == null)
      {
        e.Effect = DragDropEffects.None;
        return;
      }
      //If its the root, a TV Station or a NTSC / DTV deny the drag and drop
      if (Convert.ToString(dNode.Tag) == "root")
      {
        e.Effect = DragDropEffects.None;
        return;
      }
      if (Convert.ToString(dNode.Tag) == "TV Stations")
      {
        e.Effect = DragDropEffects.None;
        return;
      }
      if (Convert.ToString(dNode.Tag) == "DTV")
      {
        e.Effect = DragDropEffects.None;
        return;
      }
      if (Convert.ToString(dNode.Tag) == "NTSC")
      {
        e.Effect = DragDropEffects.None;
        return;
      }
      e.Effect = DragDropEffects.Move;
    }

    /// <summary>
    /// When drag and dropping, a popup needs to appear based if it's a cross zone move or not.
    /// </summary>
    /// <param name="SourceZone"></param>
    /// <param name="TargetZone"></param>
    /// <returns></returns>
    private DialogResult GetUserApprovalToCrossZone(string SourceZone, string TargetZone)
    {
      // Ignore is returned for same-zone moves. Callers only stop on Cancel, so a move within a
      // zone proceeds without a prompt.
      if (SourceZone != TargetZone)
      {
        return MessageBox.Show(this, Resources.frmmainTreeViewDragDropMsgboxValue, Resources.frmmainTreeViewDragDropMsgboxTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning);
      }
      return DialogResult.Ignore;
    }

    private void Treeview_DragDrop_MoveSystemNode(TreeNode Dropnode, string[] strResult)
    {
      string tmpZone = string.Empty;
      string tmpAssignment = string.Empty;
      string Freq = strResult[1];

      var tmpSystem = Coord.RFSystemCollection[Freq];
      if (tmpSystem == null) { return; }                          //The system is no longer present in the collection

      switch (Dropnode.Level)
      {
        //Handled exception for drag drop on first level node
        case 0:
          return;

        //If the dropnode is a second level, we want to move the selected Node to that zone, with "DefaultAssignment";
        case 1:
          tmpZone = Dropnode.Text;
          tmpAssignment = DEFAULTASSIGNMENT;
          break;

        //If the dropnode is a third level, we want to move the selected Node to that zone and Assignment;
        case 2:
          if (strResult[0] == "F" && tmpSystem.Assignment == Dropnode.Text && tmpSystem.Zone == Dropnode.Parent.Text) { return; }
          tmpZone = Dropnode.Parent.Text;
          tmpAssignment = Dropnode.Text;
          break;
        default:
          // Dropping a system onto its own node does nothing.
          if (System.Convert.ToString(Dropnode.Tag) == Freq) { return; }                                             //Stop drag drop from treeview back onto itself
          tmpZone = Dropnode.Parent.Parent.Text;
          tmpAssignment = Dropnode.Parent.Text;
          break;
      }

      if (GetUserApprovalToCrossZone(tmpSystem.Zone, tmpZone) == DialogResult.Cancel) { return; }


      //Move the system
      Treeview_Move_Node(Freq, tmpZone, tmpAssignment);

      // A "C" drop came from the list view. The list item is removed and the counts refreshed only
      // when Basic_Edition_Limit(true) returns false.
      if (strResult[0] == "C")                                    //Remove from the listview control if it was present
      {
        if (!Basic_Edition_Limit(true))
        {
          foreach (ListViewItem lviSystem in lvListView.Items)
          {
            if (lviSystem.Tag.ToString() == Freq)
            {
              lviSystem.Remove();
              lblListView.Text = string.Format(Resources.frmmainLblListView01, lvListView.Items.Count);
              UpdateFreqCount();
              break;
            }
          }
        }
      }
    }

    private void Treeview_DragDrop_MoveAssignment(TreeNode Dropnode, string[] strResult)
    {
      // The payload is "Zone\Assignment" and is split only at the first '\'. Zone names may not
      // contain '\', so the first part is always the zone.
      var strSplit = strResult[1].Split(new char[] { '\\' }, 2);
      var strZone = strSplit[0];
      var strAssignment = strSplit[1];

      var tmpZone = string.Empty;
      var tmpAssignment = string.Empty;

      //If they're dragging a assignment node over a zone node or another assignment node, we need to delete the old node merge the systems under the new node.  
      //PossibleCollision created under a differernt zone when operating between zones

      switch (Dropnode.Level)
      {
        //Handled exception for drag drop on first level node
        case 0:
          return;      //If the dropnode is a first level, a assignment node can't be dragged onto it

        //If the dropnode is a second level, we want to move the selected Node to that zone, keeping its assignment;
        case 1:
          // An assignment dropped on its own zone does nothing. Dropped on another zone, it keeps
          // its name in that zone.
          if (strZone == Dropnode.Text) { return; }
          tmpAssignment = strAssignment;
          tmpZone = Dropnode.Text;
          break;

        //If the dropnode is a third level, we want to move the selected Node to that zone and Assignment;
        case 2:
          if (Dropnode.Parent.Text == strZone && Dropnode.Text == strAssignment) { return; }
          tmpZone = Dropnode.Parent.Text;
          tmpAssignment = Dropnode.Text;
          break;
        // Dropped on a channel node, the assignment merges into that channel's assignment.
        default:
          tmpZone = Dropnode.Parent.Parent.Text;                                  //If its a channel node - we're rehoming it
          tmpAssignment = Dropnode.Parent.Text;
          if (strZone == tmpZone && strAssignment == tmpAssignment) { return; }   //Stop drag drop from treeview back onto itself
          break;
      }

      if (GetUserApprovalToCrossZone(strZone, tmpZone) == DialogResult.Cancel) { return; }

      // The loop iterates over a copy of the collection, since each pass reassigns a system's zone
      // and assignment.
      foreach (clsSystem rfsys in Coord.RFSystemCollection.ToList().Where(system => system.Zone == strZone && system.Assignment == strAssignment))
      {
        Treeview_Move_Node(Convert.ToString(rfsys.Freq, CultureInfo.InvariantCulture), tmpZone, tmpAssignment);
      }
    }

    private void Treeview_DragDrop_MoveZone(TreeNode Dropnode, string[] strResult)
    {
      //If they're dragging a zone node over a zone node, we need to delete the old node merge the systems under the new node.  
      //Nothing comes before zones so...  first level do nothing.
      //Second level just remove dragged node and transfer all systems to secondlevel zone node.
      //First level dragged to a channel node, need to merge all system into the parent node of dropped onto channel node.
      var strZone = strResult[1];
      string tmpZone = string.Empty;
      string tmpAssignment = string.Empty;

      switch (Dropnode.Level)
      {
        case 0:
          //Root can't be dragged trip main loop.
          return;
        case 1:
          if (strZone == Dropnode.Text) { return; }  //Stop drag drop from treeview back onto itself
          tmpZone = Dropnode.Text;
          break;
        case 2:
          //Move over a assignment node - need to move this node to parent zone
          tmpZone = Dropnode.Parent.Text;
          tmpAssignment = Dropnode.Text;
          break;
        // Dropped on a channel, the zone's systems merge into that channel's zone and assignment.
        default:
          //Move the below zone below a channel node.. move the node to parent.parent location.
          tmpZone = Dropnode.Parent.Parent.Text;
          tmpAssignment = Dropnode.Parent.Text;
          break;
      }

      if (GetUserApprovalToCrossZone(strZone, tmpZone) == DialogResult.Cancel) { return; }

      // Every system of the dragged zone is moved, whatever assignment it had.
      foreach (clsSystem rfsys in Coord.RFSystemCollection.ToList().Where(system => system.Zone == strZone))
      {
        Treeview_Move_Node(Convert.ToString(rfsys.Freq, CultureInfo.InvariantCulture), tmpZone, string.IsNullOrEmpty(tmpAssignment) ? rfsys.Assignment : tmpAssignment);
      }
    }

    private void TreeView_DragDrop(object sender, DragEventArgs e)
    {
      // Extract the string from e.Data.
      string[] strResult = null;
      TreeNode Dropnode = null;
      Point tmpLoc;
      tmpLoc = default(Point);
      string StrType = e.Data.GetData(DataFormats.StringFormat).ToString();
      // Drag data is split into at most 3 fields on '|': type, payload, expanded flag. A zone or
      // assignment name containing '|' would shift the fields, which is why label edits refuse
      // that character.
      strResult = StrType.Split(new[] { '|' }, 3);   //The way this would be parsed "A|Zone\Assignment|That node is Expanded"
      tmpLoc = TreeView.PointToClient(new Point(e.X, e.Y));
      Dropnode = TreeView.GetNodeAt(tmpLoc);

      var strTag = Convert.ToString(Dropnode.Tag);
      // Drops on the root or on TV station nodes are ignored.
      if (strTag == "root" || strTag == "TV Stations" || strTag == "DTV" || strTag == "NTSC") { return; }
      switch (strResult[0])
      {
        //Zone
        case "Z":
          Treeview_DragDrop_MoveZone(Dropnode, strResult);    //moves everything below zone
          break;

        //Assignment
        case "A":
          Treeview_DragDrop_MoveAssignment(Dropnode, strResult);
          break;

        //Individual System Node / Listview Drag Drop
        case "F":
        case "C":
          Treeview_DragDrop_MoveSystemNode(Dropnode, strResult);
          break;
      }

      // The graph is redrawn after any accepted drop.
      Graph_Display();
    }

    /// <summary>
    /// Moves one system, keyed by its frequency string, to NewZone/NewAssignment. Its old channel
    /// node is removed, the target zone and assignment nodes are found or created, and any old
    /// assignment or zone node left empty is pruned. The pruning runs after the insert, so when the
    /// source and target assignment are the same node, it already has the new child and is kept.
    /// </summary>
    private void Treeview_Move_Node(string Freq, string NewZone, string NewAssignment)
    {
      clsSystem rfSelectedsys;

      //Get RFSystem Referenc obj.
      rfSelectedsys = Coord.RFSystemCollection[Freq];

      //Create a handle to the old assignment node and system node selected in the treeview for later cleanup
      TreeNode tmpZoneNode = null;                       //Initialize some of the variables, set to nothing, assign to something
      TreeNode tmpAssignnode = null;                     //These two are used for later searching to figure out if any Assignment or Zone removal
      TreeNode tmpSysnode = null;                        // are neccessary for cleaning up the treeview, later after deletetions
      TreeNode tmpChannelnode = null;
      TreeNode tmpAssignment = null;
      var blnAssignfound = false;
      var tmpAssignCol = new ArrayList();
      var tmpZoneCol = new ArrayList();
      var t = 0;
      TreeNode delnode = null;

      foreach (TreeNode tn in TreeView.Nodes[0].Nodes)
      {
        tmpZoneNode = tn;
        foreach (TreeNode tn2 in tn.Nodes)
        {
          tmpAssignnode = tn2;
          foreach (TreeNode tn3 in tn2.Nodes)
          {
            tmpSysnode = tn3;
            if (System.Convert.ToString(tn3.Tag) == Freq)
            {
              delnode = tn3;
              tmpAssignCol.Add(tn2);                         //Add the assignment node,zone node into the collection for removal later if empty
              tmpZoneCol.Add(tn);
            }
          }
        }
      }

      //Remove System
      if ((delnode) != null) { delnode.Remove(); }

      //If transferring from a candidate - TV-Combo box selection this ensures that the user still has room to add a system
      rfSelectedsys.Zone = NewZone;
      rfSelectedsys.Assignment = NewAssignment;
      if (rfSelectedsys.isCandidate)
      {
        if (Basic_Edition_Limit(false)) { return; }
        rfSelectedsys.isCandidate = false;
      }

      //Search for a matching zone node assignment node, to place this system
      foreach (TreeNode tn in TreeView.Nodes[0].Nodes)
      {
        tmpZoneNode = tn;
        if (tn.Text == rfSelectedsys.Zone)
        {
          foreach (TreeNode tn2 in tn.Nodes)
          {
            tmpAssignnode = tn2;
            if (tn2.Text == rfSelectedsys.Assignment)
            {
              tmpChannelnode = tn2.Nodes.Add(rfSelectedsys.System_Text);
              tmpChannelnode.Tag = Convert.ToString(rfSelectedsys.Freq, CultureInfo.InvariantCulture);
              FormatNode(tmpChannelnode, rfSelectedsys.Status, rfSelectedsys.isLocked);
              tn2.Expand();
              blnAssignfound = true;
            }
          }

          //Assignment found was not found for this system in the searched zone
          if (!blnAssignfound)
          {
            tmpAssignnode = tn.Nodes.Add(rfSelectedsys.Assignment);
            FormatNode(tmpAssignnode, rfSelectedsys.Status, rfSelectedsys.isLocked);
            tmpChannelnode = tmpAssignnode.Nodes.Add(rfSelectedsys.System_Text);
            tmpChannelnode.Tag = Convert.ToString(rfSelectedsys.Freq, CultureInfo.InvariantCulture);
            FormatNode(tmpChannelnode, rfSelectedsys.Status, rfSelectedsys.isLocked);
            blnAssignfound = true;
            tmpAssignnode.Expand();
          }
        }
      }

      //Zone found was not found for this system, create a new level 1 node for it
      if (!blnAssignfound)
      {
        tmpZoneNode = TreeView.Nodes[0].Nodes.Add(rfSelectedsys.Zone);
        FormatNode(tmpZoneNode);
        tmpAssignnode = tmpZoneNode.Nodes.Add(rfSelectedsys.Assignment);
        FormatNode(tmpAssignnode, rfSelectedsys.Status, rfSelectedsys.isLocked);
        tmpChannelnode = tmpAssignnode.Nodes.Add(rfSelectedsys.System_Text);
        tmpChannelnode.Tag = Convert.ToString(rfSelectedsys.Freq, CultureInfo.InvariantCulture);
        FormatNode(tmpChannelnode, rfSelectedsys.Status, rfSelectedsys.isLocked);
        tmpZoneNode.Expand();
        tmpAssignnode.Expand();
      }

      //Must delete unneccesary assignment nodes
      for (t = 0; t < tmpAssignCol.Count; t++)
      {
        tmpAssignment = (TreeNode)tmpAssignCol[t];
        // GetNodeCount(true) counts all descendants, so zero means no channel is left under this
        // node.
        if (tmpAssignment.GetNodeCount(true) == 0)
        {
          // An empty assignment is removed unless it is DEFAULTASSIGNMENT inside the active zone.
          // This keeps the rule from Treeview_Init that the active zone always has a default
          // assignment.
          if (!(tmpAssignment.Text == DEFAULTASSIGNMENT) || !(tmpAssignment.Parent.Text == Coord.ActiveZoneName))
          {
            tmpAssignment.Remove();
          }
        }
      }

      //Must delete unneccesary zone nodes
      for (t = 0; t < tmpZoneCol.Count; t++)
      {
        tmpZoneNode = (TreeNode)tmpZoneCol[t];
        if (tmpZoneNode.GetNodeCount(true) == 0)
        {
          // The active zone node is never pruned, even when it is empty.
          if (!(tmpZoneNode.Text == Coord.ActiveZoneName))
          {
            tmpZoneNode.Remove();
          }
        }
      }
    }

    private void TreeView_ItemDrag(object sender, ItemDragEventArgs e)
    {
      if (e.Button == MouseButtons.Left && e.Item is TreeNode)
      {
        var tn = (TreeNode)e.Item;
        if (tn == null) { return; }
        TreeView.SelectedNode = tn;
        // Zone and assignment nodes built by Treeview_Init carry no Tag. If the parent also has no
        // Tag, the node is an assignment, whose parent is a zone. If the parent's Tag is "root",
        // it is a zone. The third field records whether the node was expanded.
        if (tn.Tag == null)                                            //Move whole assignment & zones
        {
          if (tn.Parent.Tag == null)
          {
            TreeView.DoDragDrop(String.Format("A|{0}\\{1}|{2}", System.Convert.ToString(tn.Parent.Text), System.Convert.ToString(tn.Text), System.Convert.ToString(tn.IsExpanded)), DragDropEffects.Move);
          }
          else if (tn.Parent.Tag.ToString() == "root")                  //Zone
          {
            TreeView.DoDragDrop(String.Format("Z|{0}|{1}", System.Convert.ToString(tn.Text), System.Convert.ToString(tn.IsExpanded)), DragDropEffects.Move);
          }
        }
        else
        {
          if (System.Convert.ToString(tn.Tag) == "root") { return; }
          if (System.Convert.ToString(tn.Tag) == "TV Stations") { return; }                                         //Who needs to move a linked tv stations(Catches all tv station badges)
          if (System.Convert.ToString(tn.Tag) == "NTSC") { return; }
          if (System.Convert.ToString(tn.Tag) == "DTV") { return; }
          // System nodes are dragged as "F|<freq>". The list view supplies "C|<freq>".
          TreeView.DoDragDrop("F|" + System.Convert.ToString(tn.Tag), DragDropEffects.Move);             //Individual System
        }
      }
    }
  }
}
