/*
 * Handles the tree view that lists RF systems under a root node, grouped by zone (level 1),
 * assignment (level 2) and system (level 3), with root and TV Stations, NTSC and DTV nodes
 * recognised by their tags. Removal edits both Coord.RFSystemCollection and the tree so the two
 * stay in step, and holds the graph flag until it has finished. The recalculate, status and lock
 * handlers turn the selected node into a depth plus a text key (a zone name, a "zone\assignment"
 * path or a system's collection key). Recalculation passes that pair to Coord, while UpdateStatus
 * and UpdateLockStatus walk the three tree levels to change the matching systems and repaint their
 * nodes. Opening the menu or selecting a node calls cmsiTVConfigureTVContextMenu, which sets item
 * texts and visibility for the node's level, and AfterSelect also loads the properties panel.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Resources;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraEditors;
using System.Xml.Serialization;
using System.Xml.Linq;
using System.Runtime.Serialization.Formatters.Soap;
using ICSharpCode.SharpZipLib.Zip;
using ICSharpCode.SharpZipLib.Core;
using System.Linq;
using System.Globalization;
using DevExpress.XtraBars.Extensions;

namespace DRALAVIA
{
    public partial class FrmMain : DevExpress.XtraBars.Ribbon.RibbonForm
    {
        /// <summary>
        /// The Delete key runs the same removal as the context-menu item. The KeyEventArgs is
        /// passed on as the EventArgs, which the removal handler does not use.
        /// </summary>
        private void TreeView_KeyDown(System.Object sender, System.Windows.Forms.KeyEventArgs e)
        {
            // Handle only the Delete key.
            if (e.KeyCode == Keys.Delete)
            {
                this.cmsiTVRemoveEntry_Click(sender, e);
            }
        }

        /// <summary>
        /// Exports every non-candidate system in the selected node's zone through
        /// Coord.Export_Zone, then refreshes the frequency count. The zone name is element 1 of
        /// FullPath split on a backslash, which is the default TreeView path separator. For a node
        /// whose path is RootText\Zone A\Assign 1\470.125, that element is "Zone A", the same for
        /// any node at or below the zone.
        /// </summary>
        private void cmsiTVExportZone_Click(System.Object sender, System.EventArgs e)
        {
            colSystem rfSystems = new colSystem();
            clsSystem RFSystem = new clsSystem();
            if (TreeView.SelectedNode != null)
            {
                string theZone = TreeView.SelectedNode.FullPath.Split(new char[] { '\\' })[1];
                foreach (clsSystem s in this.Coord.RFSystemCollection)
                {
                    if (s.isCandidate == false)
                    {
                        if (s.Zone == theZone)
                        {
                            rfSystems.Add(s);
                        }
                    }
                }
                // Export_Zone is called only when at least one matching system was found, so an
                // empty zone exports nothing.
                if (rfSystems.Count > 0)
                {
                    Coord.Export_Zone(rfSystems);
                }
                RFSystem = null;
            }

            rfSystems = null;

            this.UpdateFreqCount();
        }

        /// <summary>
        /// Removes the selected zone, assignment or single system from both RFSystemCollection and
        /// the tree, choosing which by how many parents up the "root" tag sits. A missing
        /// selection, a node whose label is being edited, and root or TV station nodes are left
        /// alone. These checks return before the graph flag is set, so they can never leave it set.
        /// </summary>
        private void cmsiTVRemoveEntry_Click(System.Object sender, System.EventArgs e)
        {
            string zoneName = null;
            string assignmentName = null;
            System.Windows.Forms.TreeNode NewNode = null;
            
            ArrayList TemporaryArray = new ArrayList();
            int itemIndex = 0;
            if (this.TreeView.SelectedNode == null)
                return;

            if (this.TreeView.SelectedNode.IsEditing)
                return;
            
            string Tag = Convert.ToString(this.TreeView.SelectedNode.Tag);
            if ((Tag == "root") || (Tag == "TV Stations") || (Tag == "NTSC") || (Tag == "DTV"))
                return;

            // The flag stays true while systems are taken out and is cleared just before the
            // single Graph_Display call at the end.
            this._SuspendGraphUpdates = true;

            // A parent tagged root means the node is a zone. Matching systems are gathered first
            // and removed afterwards, so the collection is not changed while foreach is walking
            // it. Candidate systems in the zone (isCandidate true) are not gathered and stay in
            // the collection.
            if (Convert.ToString(this.TreeView.SelectedNode.Parent.Tag) == "root")
            {
                zoneName = this.TreeView.SelectedNode.Text;
                foreach (clsSystem rfSystem in this.Coord.RFSystemCollection)
                {
                    if ((rfSystem.Zone == zoneName) & (rfSystem.isCandidate == false))
                    {
                        TemporaryArray.Add(rfSystem);
                    }
                }

                for (itemIndex = 0; itemIndex < TemporaryArray.Count; itemIndex++)
                {
                    this.Coord.RFSystemCollection.Remove((clsSystem)TemporaryArray[itemIndex]);
                }
                // NewNode starts as the root, so that a replacement zone node can be added to it
                // below.
                NewNode = this.TreeView.SelectedNode.Parent;

                // The active zone must stay in the tree. Its node is removed, then a fresh node
                // with the same name and an empty default assignment is added at the end of the
                // root's children and expanded.
                if (this.TreeView.SelectedNode.Text == this.Coord.ActiveZoneName)
                {
                    this.TreeView.SelectedNode.Remove();
                    NewNode = NewNode.Nodes.Add(this.Coord.ActiveZoneName);
                    this.FormatNode(NewNode, clsSystem.CoordStatus.NORMAL);
                    System.Windows.Forms.TreeNode tmpNode = NewNode.Nodes.Add(clsCoordination.DEFAULTASSIGNMENT);
                    this.FormatNode(tmpNode, clsSystem.CoordStatus.NORMAL);
                    NewNode.Expand();
                }
                else
                {
                    this.TreeView.SelectedNode.Remove();
                }
                //Assignment
            }
            else if (Convert.ToString(this.TreeView.SelectedNode.Parent.Parent.Tag) == "root")
            {

                // A grandparent tagged root means an assignment. Only non-candidate systems whose
                // zone and assignment names both match are removed.
                zoneName = this.TreeView.SelectedNode.Parent.Text;
                assignmentName = this.TreeView.SelectedNode.Text;

                foreach (clsSystem rfSystem in this.Coord.RFSystemCollection)
                {
                    if ((rfSystem.Assignment == assignmentName) & (rfSystem.Zone == zoneName) & (rfSystem.isCandidate == false))
                    {
                        TemporaryArray.Add(rfSystem);
                    }
                }

                for (itemIndex = 0; itemIndex < TemporaryArray.Count; itemIndex++)
                {
                    this.Coord.RFSystemCollection.Remove((clsSystem)TemporaryArray[itemIndex]);
                }

                // NewNode now holds the zone, so a replacement default assignment can be added
                // under it.
                NewNode = this.TreeView.SelectedNode.Parent;

                // Deleting the default assignment empties it rather than dropping it: a new
                // default assignment node is appended under the same zone.
                if (this.TreeView.SelectedNode.Text == clsCoordination.DEFAULTASSIGNMENT)
                {
                    this.TreeView.SelectedNode.Remove();
                    System.Windows.Forms.TreeNode tmpNode = NewNode.Nodes.Add(clsCoordination.DEFAULTASSIGNMENT);
                    this.FormatNode(tmpNode, clsSystem.CoordStatus.NORMAL);
                }
                else
                {
                    this.TreeView.SelectedNode.Remove();
                }
                //RFSystem
            }
            else if (Convert.ToString(this.TreeView.SelectedNode.Parent.Parent.Parent.Tag) == "root")
            {
                // A great-grandparent tagged root means a single system, whose node Tag is its key
                // in RFSystemCollection. This also covers the children of the NTSC and DTV nodes.
                // Nodes any deeper match no branch, and nothing is removed.
                this.Coord.RFSystemCollection.Remove(this.Coord.RFSystemCollection[Convert.ToString(this.TreeView.SelectedNode.Tag)]);
                this.TreeView.SelectedNode.Remove();
            }

            // The graph and frequency count are refreshed once for the whole removal, not once for
            // each system.
            this._SuspendGraphUpdates = false;
            this.Graph_Display();
            this.UpdateFreqCount();
        }

        /// <summary>
        /// Rebuilds the whole tree through Treeview_Init.
        /// </summary>
        private void cmsiTVRefreshList_Click(System.Object sender, System.EventArgs e)
        {
            this.Treeview_Init();
        }

        private void cmsiTVProperties_Click(System.Object sender, System.EventArgs e)
        {
            this.Treeview_Edit_Action();
        }

        /// <summary>
        /// Menu layout for no selection, or for root and TV station nodes. Recalculate,
        /// force-recalculate and change-status take the Arg01 resource wording, properties is
        /// shown, and export, remove and lock are hidden.
        /// </summary>
        private void cmsiTVConfigureTVContextMenuforDefaultOrNullSelection()
        {
            cmsiTVReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVReCalcEntry, Properties.Resources.cmsiTVReCalcEntryArg01);
            cmsiTVReCalcEntry.Visible = true;
            cmsiTVForceReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVForceReCalcEntry, Properties.Resources.frmmainCmsiTVForceReCalcEntryArg01);
            cmsiTVForceReCalcEntry.Visible = true;
            cmsiTVChangeStatus.Text = string.Format(Properties.Resources.frmmainCmsiTVChangeStatus, Properties.Resources.frmmainCmsiTVChangeStatusArg01);
            // TreeView.SelectedNode may be null here; ConfigChangeStatusSubMenu handles that by
            // offering Normal alone.
            ConfigChangeStatusSubMenu(TreeView.SelectedNode);
            cmsiTVExportZone.Visible = false;
            cmsiTVRemoveEntry.Visible = false;
            cmsiTVAddZone.Visible = false;
            cmsiTVProperties.Visible = true;
            cmsiTVLockEntry.Visible = false;
            // This overrides the false set a few lines up, so Add Zone's visibility follows the
            // collection's Count_in_Zone result.
            cmsiTVAddZone.Visible = this.Coord.RFSystemCollection.Count_in_Zone("") > 0;

            
        }

        /// <summary>
        /// Sets every tree context-menu item for the current selection. Set-active-zone and
        /// range-search are hidden first because only the zone and system branches turn them back
        /// on. A null selection and the special tags fall back to the default layout.
        /// </summary>
        private void cmsiTVConfigureTVContextMenu()
        {
            string sysName;
            cmsiTVSetActiveZone.Visible = false;
            cmsiTVRangeSearch.Visible = false;
            cmsiTVRangeSearch.Enabled = false;
            if (TreeView.SelectedNode == null)
            {
                cmsiTVConfigureTVContextMenuforDefaultOrNullSelection();
                return;
            }

            cmsiTVProperties.Enabled = true;

            sysName = Convert.ToString(TreeView.SelectedNode.Tag);
            if ((sysName == "root") || (sysName == "TV Stations") || (sysName == "DTV") || sysName == "NTSC")
            {
                cmsiTVConfigureTVContextMenuforDefaultOrNullSelection();
                return;
            }
            // From here on the node is a zone, assignment or system, so removal is offered; the
            // zone branch narrows this further.
            cmsiTVAddZone.Visible = this.Coord.RFSystemCollection.Count_in_Zone("") > 0;
            cmsiTVRemoveEntry.Visible = true;

            switch (TreeView.SelectedNode.Level)
            {
                // Zone node: remove is hidden for the active zone, and set-active is shown only
                // for other zones. Export appears only when the zone has systems, and properties
                // and lock are hidden.
                case 1:
                    cmsiTVReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVReCalcEntry, Properties.Resources.cmsiTVReCalcEntryArg02);
                    cmsiTVReCalcEntry.Visible = true;
                    cmsiTVForceReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVForceReCalcEntry, Properties.Resources.frmmainCmsiTVForceReCalcEntryArg02);
                    cmsiTVForceReCalcEntry.Visible = true;
                    cmsiTVChangeStatus.Text = string.Format(Properties.Resources.frmmainCmsiTVChangeStatus, Properties.Resources.frmmainCmsiTVChangeStatusArg02);
                    ConfigChangeStatusSubMenu(TreeView.SelectedNode);
                    cmsiTVRemoveEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVRemoveEntry, Properties.Resources.frmmainZone);
                    cmsiTVRemoveEntry.Visible = TreeView.SelectedNode.Text != Coord.ActiveZoneName;
                    if (TreeView.SelectedNode.Text != Coord.ActiveZoneName)
                    {
                        cmsiTVSetActiveZone.Visible = true;
                    }
                    cmsiTVExportZone.Visible = this.Coord.RFSystemCollection.Count_in_Zone(TreeView.SelectedNode.Text) > 0;
                    cmsiTVProperties.Visible = false;
                    cmsiTVLockEntry.Visible = false;
                    break;
                // Assignment node: remove stays visible even for the default assignment, which the
                // remove handler re-creates empty.
                case 2:
                    cmsiTVReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVReCalcEntry, Properties.Resources.cmsiTVReCalcEntryArg03);
                    cmsiTVReCalcEntry.Visible = true;
                    cmsiTVForceReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVForceReCalcEntry, Properties.Resources.frmmainCmsiTVForceReCalcEntryArg03);
                    cmsiTVForceReCalcEntry.Visible = true;
                    cmsiTVChangeStatus.Text = string.Format(Properties.Resources.frmmainCmsiTVChangeStatus, Properties.Resources.frmmainCmsiTVChangeStatusArg03);
                    ConfigChangeStatusSubMenu(TreeView.SelectedNode);
                    cmsiTVRemoveEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVRemoveEntry, Properties.Resources.frmmainAssignment);
                    cmsiTVProperties.Visible = false;
                    cmsiTVLockEntry.Visible = false;
                    break;
                // Level 3 and deeper: the node Tag is looked up as a system key. If it is not
                // found, nothing below runs, and these items keep the texts and visibility set
                // earlier.
                default:
                    clsSystem RFSystemX = Coord.RFSystemCollection[TreeView.SelectedNode.Tag.ToString()];

                    if (RFSystemX != null)
                    {
                        // The frequency label has three fixed and two optional decimals. For
                        // example, 470.1 shows as 470.100, 470.125 as 470.125, and 470.123456
                        // rounds to 470.12346.
                        string FreqName = RFSystemX.Freq.ToString("##0.000##");
                        cmsiTVReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVReCalcEntry, FreqName);
                        cmsiTVReCalcEntry.Visible = true;
                        cmsiTVForceReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVForceReCalcEntry, FreqName);
                        cmsiTVForceReCalcEntry.Visible = true;
                        cmsiTVChangeStatus.Text = string.Format(Properties.Resources.frmmainCmsiTVChangeStatus, FreqName);
                        ConfigChangeStatusSubMenu(TreeView.SelectedNode);
                        cmsiTVRangeSearch.Text = string.Format(Properties.Resources.frmmainCmsiTVRangeSearch, RFSystemX.Model, RFSystemX.Range);
                        // The system is kept in the item's Tag for cmsiTVRangeSearch_Click to pick
                        // up.
                        cmsiTVRangeSearch.Tag = RFSystemX;
                        cmsiTVRangeSearch.Visible = true;
                        cmsiTVRangeSearch.Enabled = true;
                        cmsiTVRemoveEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVRemoveEntry, FreqName);
                        cmsiTVProperties.Visible = true;
                        // The lock item reads as lock or unlock according to isLocked, while the
                        // three sub-items below are checked from LockStatus. Any value other than
                        // INHERIT or LOCKED checks UnLocked.
                        if (RFSystemX.isLocked)
                        {
                            cmsiTVLockEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVUnLockEntry, FreqName);
                        }
                        else
                        {
                            cmsiTVLockEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVLockEntry, FreqName);
                        }
                        cmsiTVLockEntry.Visible = true;
                        if (RFSystemX.LockStatus == LockStatus.INHERIT)
                        {
                            cmsiTVLock_Inherit.Checked = true; 
                            cmsiTVLock_Locked.Checked = false;
                            cmsiTVLock_UnLocked.Checked = false;
                        }
                        else if (RFSystemX.LockStatus == LockStatus.LOCKED)
                        {
                            cmsiTVLock_Inherit.Checked = false;
                            cmsiTVLock_Locked.Checked = true;
                            
                            cmsiTVLock_UnLocked.Checked = false;
                        }
                        else
                        {
                            cmsiTVLock_Inherit.Checked = false;
                            cmsiTVLock_Locked.Checked = false;
                            cmsiTVLock_UnLocked.Checked = true;
                        }
                    }
                    break;
            }

        }

        /// <summary>
        /// Shows the change-status sub-items and checks the one that matches the node's system. A
        /// null node, a null tag, or a tag that is not a key in RFSystemCollection gets Normal
        /// alone, unchecked.
        /// </summary>
        private void ConfigChangeStatusSubMenu(System.Windows.Forms.TreeNode xNode)
        {
            if (xNode == null)
            {
                cMnuTVSetStatusNormal.Visible = true;
                cMnuTVSetStatusNormal.Checked = false;
                cMnuTVSetStatusNotCoord.Visible = false;
                cMnuTVSetStatusFreqChanged.Visible = false;
                cMnuTVSetStatusManuallyAccepted.Visible = false;
                return;
            }

            if (xNode.Tag == null)
            {
                cMnuTVSetStatusNormal.Visible = true;
                cMnuTVSetStatusNormal.Checked = false;
                cMnuTVSetStatusNotCoord.Visible = false;
                cMnuTVSetStatusFreqChanged.Visible = false;
                cMnuTVSetStatusManuallyAccepted.Visible = false;
                return;
            }

            if (Coord.RFSystemCollection[xNode.Tag.ToString()] == null)
            {
                cMnuTVSetStatusNormal.Visible = true;
                cMnuTVSetStatusNormal.Checked = false;
                cMnuTVSetStatusNotCoord.Visible = false;
                cMnuTVSetStatusFreqChanged.Visible = false;
                cMnuTVSetStatusManuallyAccepted.Visible = false;
                return; 
            }

            // All four items are visible for a system. Each of the four known statuses checks
            // exactly one item; any other status leaves the earlier check marks as they were.
            cMnuTVSetStatusNormal.Visible = true;
            cMnuTVSetStatusFreqChanged.Visible = true;
            cMnuTVSetStatusNotCoord.Visible = true;
            cMnuTVSetStatusManuallyAccepted.Visible = true;
            switch (Coord.RFSystemCollection[xNode.Tag.ToString()].Status)
            {
                case clsSystem.CoordStatus.NORMAL:
                    cMnuTVSetStatusNormal.Checked = true;
                    cMnuTVSetStatusFreqChanged.Checked = false;
                    cMnuTVSetStatusNotCoord.Checked = false;
                    cMnuTVSetStatusManuallyAccepted.Checked = false;
                    break;
                case clsSystem.CoordStatus.CHANGED:
                    cMnuTVSetStatusNormal.Checked = false;
                    cMnuTVSetStatusFreqChanged.Checked = true;
                    cMnuTVSetStatusNotCoord.Checked = false;
                    cMnuTVSetStatusManuallyAccepted.Checked = false;
                    break;
                case clsSystem.CoordStatus.NOT_COORDINATED:
                    cMnuTVSetStatusNormal.Checked = false;
                    cMnuTVSetStatusFreqChanged.Checked = false;
                    cMnuTVSetStatusNotCoord.Checked = true;
                    cMnuTVSetStatusManuallyAccepted.Checked = false;
                    break;
                case clsSystem.CoordStatus.MANUALLY_ACCEPTED:
                    cMnuTVSetStatusNormal.Checked = false;
                    cMnuTVSetStatusFreqChanged.Checked = false;
                    cMnuTVSetStatusNotCoord.Checked = false;
                    cMnuTVSetStatusManuallyAccepted.Checked = true;
                    break;
            }
        }

        /// <summary>
        /// A right-click does not move the selection by itself, so the node under the pointer is
        /// selected first; empty space gives null and the default layout. A change of selection
        /// also raises AfterSelect, which configures the menu too, so the direct call covers a
        /// selection that did not change.
        /// </summary>
        private void TVContextMenuStrip_Opened(object sender, System.EventArgs e)
        {
            TreeView.SelectedNode = TreeView.GetNodeAt(TreeView.PointToClient(Control.MousePosition));
            cmsiTVConfigureTVContextMenu();
        }

        /// <summary>
        /// Reachable only from a zone node that is not already active, since the menu hides the
        /// item otherwise.
        /// </summary>
        private void cmsiTVSetActiveZone_Click(object sender, EventArgs e)
        {
            Coord.ActiveZoneName = TreeView.SelectedNode.Text;
        }

        /// <summary>
        /// Runs a range search for the system that cmsiTVConfigureTVContextMenu stored in the
        /// item's Tag. The new clsSystem only supplies the type for an exact-type comparison, so a
        /// subclass instance in Tag would not pass.
        /// </summary>
        private void cmsiTVRangeSearch_Click(object sender, EventArgs e)
        {
            clsSystem Sys = new clsSystem();
            if (cmsiTVRangeSearch.Tag.GetType().Equals(Sys.GetType()))
            {
                Sys = (clsSystem)cmsiTVRangeSearch.Tag;
                Coord.RangeSearchExistingModel(Sys);
            }
        }

        /// <summary>
        /// Recursively reformats a node and all its descendants. Root and TV station nodes are not
        /// formatted themselves, but their children still are.
        /// </summary>
        public void ApplyNodeFormatting(System.Windows.Forms.TreeNode NodeX)
        {
            if (NodeX == null)
            {
                return;
            }

            string Tag = NodeX.Tag == null ? string.Empty : NodeX.Tag.ToString();

            if (Tag != "root" && Tag != "TV Stations" && Tag != "DTV" && Tag != "NTSC")
            {
                if (NodeX.Level == 1)
                {
                    // Zones with no systems are pruned from the tree, except the active zone,
                    // which stays even when empty.
                    if (Coord.RFSystemCollection.Count_in_Zone(NodeX.Text) == 0 && NodeX.Text != Coord.ActiveZoneName)
                    {
                        NodeX.Remove();
                        TreeView.Refresh();
                    }
                    else
                    {
                        FormatNode(NodeX, clsSystem.CoordStatus.NORMAL);
                    }
                }
                else if (NodeX.Level == 3)
                {
                    // System nodes are painted from their system's status and lock state, so the
                    // Tag must be a key in RFSystemCollection.
                    clsSystem RFSystem = Coord.RFSystemCollection[NodeX.Tag.ToString()];
                    FormatNode(NodeX, RFSystem.Status, RFSystem.isLocked);
                }
                else
                {
                    FormatNode(NodeX, clsSystem.CoordStatus.NORMAL);
                }
            }

            // A copy: a zone node removed above must not make the loop skip the next one.
            foreach (System.Windows.Forms.TreeNode Node in new ArrayList(NodeX.Nodes))
            {
                this.ApplyNodeFormatting(Node);
            }
        }

        /// <summary>
        /// Returns the assignment node a system belongs under, creating its zone and assignment
        /// nodes below the root when they are missing. The system's own node is not added here. If
        /// two zone nodes share the name, the last one found is used.
        /// </summary>
        private System.Windows.Forms.TreeNode CreateNodeTree(clsSystem System)
        {
            System.Windows.Forms.TreeNode assignmentNode = null;
            System.Windows.Forms.TreeNode zoneNode = null;

            foreach (System.Windows.Forms.TreeNode tmpNode in TreeView.Nodes[0].Nodes)
            {
                if (tmpNode.Text == System.Zone)
                {
                    zoneNode = tmpNode;
                }
            }

            // A new zone has no assignments yet, so its assignment node is created at once without
            // a search.
            if (zoneNode == null)
            {
                zoneNode = TreeView.Nodes[0].Nodes.Add(System.Zone);
                this.FormatNode(zoneNode, clsSystem.CoordStatus.NORMAL);
                zoneNode.Expand();
                assignmentNode = zoneNode.Nodes.Add(System.Assignment);
                this.FormatNode(assignmentNode, clsSystem.CoordStatus.NORMAL);
                assignmentNode.Expand();
                return assignmentNode;
            }
            // For an existing zone, the first assignment node with a matching name is reused;
            // otherwise a new one is appended and expanded.
            foreach (System.Windows.Forms.TreeNode tmpNode in zoneNode.Nodes)
            {
                if (tmpNode.Text == System.Assignment)
                {
                    return tmpNode;
                }
            }
            assignmentNode = zoneNode.Nodes.Add(System.Assignment);
            this.FormatNode(assignmentNode, clsSystem.CoordStatus.NORMAL);
            assignmentNode.Expand();
            return assignmentNode;
        }

        /// <summary>
        /// Adds an empty zone with a default assignment and makes it active. The name starts at
        /// DEFAULTZONE and, while Zone_List contains it, moves on to "Zone 2", "Zone 3" and so on.
        /// If DEFAULTZONE and "Zone 2" are both listed, "Zone 3" is chosen. Uniqueness is judged
        /// against Zone_List only.
        /// </summary>
        private void cmsiTVAddZone_Click(System.Object sender, System.EventArgs e)
        {
            string sZoneName = clsCoordination.DEFAULTZONE;
            bool OK = false;
            int Counter = 1;
            while (!OK)
            {
                if (this.Coord.RFSystemCollection.Zone_List.Contains(sZoneName))
                {
                    OK = false;
                    Counter++;
                    sZoneName = "Zone " + Counter.ToString(System.Globalization.CultureInfo.CurrentCulture);
                }
                else
                {
                    OK = true;
                }
            }
            System.Windows.Forms.TreeNode NewNode = TreeView.Nodes[0].Nodes.Add(sZoneName);
            this.FormatNode(NewNode, clsSystem.CoordStatus.NORMAL);
            System.Windows.Forms.TreeNode subNode = NewNode.Nodes.Add(clsCoordination.DEFAULTASSIGNMENT);
            this.FormatNode(subNode, clsSystem.CoordStatus.NORMAL);
            NewNode.Expand();
            TreeView.LabelEdit = false;
            this.Coord.ActiveZoneName = sZoneName;
        }

        /// <summary>
        /// Handles both recalculate items; the force item, told apart by Name, sets reload. With no
        /// selection the root node is used, which gives level 0 and an empty key. The key is the
        /// zone name at level 1, the node Tag at level 3, and "zone\assignment" at level 2, so
        /// "Zone A" with "Assign 1" gives "Zone A\Assign 1".
        /// </summary>
        private void cmsiTVReCalcEntry_Click(System.Object sender, System.EventArgs e)
        {
            bool reload = false;
            if (sender is ToolStripMenuItem && ((ToolStripMenuItem)sender).Name == this.cmsiTVForceReCalcEntry.Name)
            {
                reload = true;
            }

            System.Windows.Forms.TreeNode tmpNode = this.TreeView.SelectedNode ?? this.TreeView.Nodes[0];
            string s = null;

            switch (tmpNode.Level)
            {
                case 1:
                    s = tmpNode.Text;
                    break;
                case 2:
                    s = string.Format("{0}\\{1}", tmpNode.Parent.Text, tmpNode.Text);
                    break;
                case 3:
                    s = tmpNode.Tag.ToString();
                    break;
                default:
                    s = string.Empty;
                    break;
            }
            // The node depth is cast straight to System_Level, so that enum's numeric values stand
            // for tree depths. Coord is passed by ref, which lets ReCalculate replace the form's
            // Coord reference.
            this.Coord.Calculations.ReCalculate(ref this.Coord, (clsCalculations.System_Level)tmpNode.Level, s, reload);
        }

        /// <summary>
        /// Shared click handler for the four status items, building a level and key as
        /// recalculation does. Level 0 passes the root's tag instead. At level 2, an untagged node
        /// gives "zone\assignment" and an NTSC or DTV node gives its tag. Any other tagged level-2
        /// node gives an empty string.
        /// </summary>
        private void cMnuTVSetStatus(object sender, System.EventArgs e)
        {
            System.Windows.Forms.TreeNode tmpNode = this.TreeView.SelectedNode ?? this.TreeView.Nodes[0];
            string theSystemText = string.Empty;

            switch (tmpNode.Level)
            {
                case 0:
                    theSystemText = tmpNode.Tag.ToString();
                    break;
                case 1:
                    theSystemText = tmpNode.Text;
                    break;
                case 2:
                    if (tmpNode.Tag == null)
                    {
                        theSystemText = string.Format("{0}\\{1}", tmpNode.Parent.Text, tmpNode.Text);
                    }
                    else
                      if (tmpNode.Tag.ToString() == "NTSC" || tmpNode.Tag.ToString() == "DTV")
                    {
                        theSystemText = tmpNode.Tag.ToString();
                    }
                    break ; 
                case 3:
                    theSystemText = tmpNode.Tag.ToString();
                    break;
                default:
                    theSystemText = string.Empty;
                    break;



            }
            // The status is chosen by comparing the sender's Name with each menu item, and an
            // unmatched name falls back to NORMAL. A sender that is not a ToolStripMenuItem
            // changes nothing.
            clsSystem.CoordStatus statusToSet = clsSystem.CoordStatus.NORMAL;

            if (sender is ToolStripMenuItem)
            {
                if (((ToolStripMenuItem)sender).Name == this.cMnuTVSetStatusNormal.Name)
                {
                    statusToSet = clsSystem.CoordStatus.NORMAL;
                }
                else if (((ToolStripMenuItem)sender).Name == this.cMnuTVSetStatusFreqChanged.Name)
                {
                    statusToSet = clsSystem.CoordStatus.CHANGED;
                }
                else if (((ToolStripMenuItem)sender).Name == this.cMnuTVSetStatusNotCoord.Name)
                {
                    statusToSet = clsSystem.CoordStatus.NOT_COORDINATED;
                }
                else if (((ToolStripMenuItem)sender).Name == this.cMnuTVSetStatusManuallyAccepted.Name)
                {
                    statusToSet = clsSystem.CoordStatus.MANUALLY_ACCEPTED;
                }
                else
                {
                    statusToSet = clsSystem.CoordStatus.NORMAL;
                }
                UpdateStatus(statusToSet, (clsCalculations.System_Level)tmpNode.Level, theSystemText);
            }
        }

        /// <summary>
        /// Sets NewStatus on the systems chosen by SystemLevel and System_Text and repaints their
        /// tree nodes. Root and TV station texts widen the scope to All.
        /// </summary>
        private void UpdateStatus(clsSystem.CoordStatus NewStatus, clsCalculations.System_Level SystemLevel = clsCalculations.System_Level.All, string System_Text = "")
        {
            if (System_Text == "root" || System_Text == "TV Stations" || System_Text == "DTV" || System_Text == "NTSC")
            {
                SystemLevel = clsCalculations.System_Level.All;
            }

            // Called before any status changes, so whatever it stores reflects the state before
            // this update.
            this.Coord.Store_RFSystems_for_Undo();

            // Single system: every level-3 node whose Tag equals the system's Freq in invariant
            // culture is updated, so Freq 470.125 matches the tag "470.125". Empty or unknown text
            // changes nothing. The status is written even when it is already equal.
            if (SystemLevel == clsCalculations.System_Level.System)
            {
                if (System_Text?.Length > 0)
                {
                    //Single System
                    clsSystem theRFSystem = this.Coord.RFSystemCollection[System_Text];
                    if (theRFSystem != null)
                    {
                        foreach (System.Windows.Forms.TreeNode Node1 in this.TreeView.Nodes[0].Nodes)
                        {
                            foreach (System.Windows.Forms.TreeNode Node2 in Node1.Nodes)
                            {
                                foreach (System.Windows.Forms.TreeNode Node3 in Node2.Nodes)
                                {
                                    if (Convert.ToString(Node3.Tag) == Convert.ToString(theRFSystem.Freq, CultureInfo.InvariantCulture))
                                    {
                                        theRFSystem.Status = NewStatus;
                                        this.FormatNode(Node3, theRFSystem.Status, theRFSystem.isLocked);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else if (SystemLevel == clsCalculations.System_Level.Assignment)
            {
                // Assignment: the text is split at the backslash into zone and assignment names.
                // Only systems under that pair whose status differs are changed and repainted, and
                // each child Tag must be a key in RFSystemCollection.
                if (System_Text?.Length > 0)
                {
                    string[] theSystemArray = System_Text.Split(new char[] { '\\' });
                    foreach (System.Windows.Forms.TreeNode Node1 in this.TreeView.Nodes[0].Nodes)
                    {
                        if (Node1.Text == theSystemArray[0])
                        {
                            foreach (System.Windows.Forms.TreeNode Node2 in Node1.Nodes)
                            {
                                if (Node2.Text == theSystemArray[1])
                                {
                                    foreach (System.Windows.Forms.TreeNode Node3 in Node2.Nodes)
                                    {
                                        clsSystem theRFSystem = this.Coord.RFSystemCollection[Convert.ToString(Node3.Tag)];
                                        if (theRFSystem.Status != NewStatus)
                                        {
                                            theRFSystem.Status = NewStatus;
                                            this.FormatNode(Node3, theRFSystem.Status, theRFSystem.isLocked);
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else if (SystemLevel == clsCalculations.System_Level.Zone)
            {
                // Zone: covers every system under every assignment of the named zone, changing
                // only those whose status differs.
                if (System_Text?.Length > 0)
                {
                    foreach (System.Windows.Forms.TreeNode Node1 in this.TreeView.Nodes[0].Nodes)
                    {
                        if (Node1.Text == System_Text)
                        {
                            foreach (System.Windows.Forms.TreeNode Node2 in Node1.Nodes)
                            {
                                foreach (System.Windows.Forms.TreeNode Node3 in Node2.Nodes)
                                {
                                    clsSystem theRFSystem = this.Coord.RFSystemCollection[Convert.ToString(Node3.Tag)];
                                    if (theRFSystem.Status != NewStatus)
                                    {
                                        theRFSystem.Status = NewStatus;
                                        this.FormatNode(Node3, theRFSystem.Status, theRFSystem.isLocked);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else if (SystemLevel == clsCalculations.System_Level.All)
            {
                // All: covers every zone's systems but skips the root child whose Text is "TV
                // Stations"; this check uses Text, not Tag.
                foreach (System.Windows.Forms.TreeNode Node1 in this.TreeView.Nodes[0].Nodes)
                {
                    if (Node1.Text != "TV Stations")
                    {
                        foreach (System.Windows.Forms.TreeNode Node2 in Node1.Nodes)
                        {
                            foreach (System.Windows.Forms.TreeNode Node3 in Node2.Nodes)
                            {
                                clsSystem theRFSystem = this.Coord.RFSystemCollection[Convert.ToString(Node3.Tag)];
                                if (theRFSystem.Status != NewStatus)
                                {
                                    theRFSystem.Status = NewStatus;
                                    this.FormatNode(Node3, theRFSystem.Status, theRFSystem.isLocked);
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Applies the same scope rules as UpdateStatus to LockStatus. Nodes are repainted from the
        /// system's current Status and its isLocked value read after LockStatus is set.
        /// </summary>
        private void UpdateLockStatus(LockStatus NewStatus, clsCalculations.System_Level SystemLevel = clsCalculations.System_Level.All, string System_Text = "")
        {
            if (System_Text == "root" || System_Text == "TV Stations" || System_Text == "DTV" || System_Text == "NTSC")
            {
                SystemLevel = clsCalculations.System_Level.All;
            }

            // As in UpdateStatus, this runs before any system is touched, even if nothing ends up
            // changing.
            this.Coord.Store_RFSystems_for_Undo();

            if (SystemLevel == clsCalculations.System_Level.System)
            {
                if (System_Text?.Length > 0)
                {
                    //Single System
                    clsSystem theRFSystem = this.Coord.RFSystemCollection[System_Text];
                    if (theRFSystem != null)
                    {
                        foreach (System.Windows.Forms.TreeNode Node1 in this.TreeView.Nodes[0].Nodes)
                        {
                            foreach (System.Windows.Forms.TreeNode Node2 in Node1.Nodes)
                            {
                                foreach (System.Windows.Forms.TreeNode Node3 in Node2.Nodes)
                                {
                                    // Node tags are matched against the invariant-culture Freq
                                    // string, as in UpdateStatus, and LockStatus is written even
                                    // when it is already equal.
                                    if (Convert.ToString(Node3.Tag) == Convert.ToString(theRFSystem.Freq, CultureInfo.InvariantCulture))
                                    {
                                        theRFSystem.LockStatus = NewStatus;
                                        this.FormatNode(Node3, theRFSystem.Status, theRFSystem.isLocked);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else if (SystemLevel == clsCalculations.System_Level.Assignment)
            {
                if (System_Text?.Length > 0)
                {
                    string[] theSystemArray = System_Text.Split(new char[] { '\\' });
                    foreach (System.Windows.Forms.TreeNode Node1 in this.TreeView.Nodes[0].Nodes)
                    {
                        if (Node1.Text == theSystemArray[0])
                        {
                            foreach (System.Windows.Forms.TreeNode Node2 in Node1.Nodes)
                            {
                                if (Node2.Text == theSystemArray[1])
                                {
                                    foreach (System.Windows.Forms.TreeNode Node3 in Node2.Nodes)
                                    {
                                        clsSystem theRFSystem = this.Coord.RFSystemCollection[Convert.ToString(Node3.Tag)];
                                        // Only systems whose LockStatus differs are changed and
                                        // repainted; each child Tag must be a system key.
                                        if (theRFSystem.LockStatus != NewStatus)
                                        {
                                            theRFSystem.LockStatus = NewStatus;
                                            this.FormatNode(Node3, theRFSystem.Status, theRFSystem.isLocked);
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else if (SystemLevel == clsCalculations.System_Level.Zone)
            {
                if (System_Text?.Length > 0)
                {
                    foreach (System.Windows.Forms.TreeNode Node1 in this.TreeView.Nodes[0].Nodes)
                    {
                        if (Node1.Text == System_Text)
                        {
                            foreach (System.Windows.Forms.TreeNode Node2 in Node1.Nodes)
                            {
                                foreach (System.Windows.Forms.TreeNode Node3 in Node2.Nodes)
                                {
                                    clsSystem theRFSystem = this.Coord.RFSystemCollection[Convert.ToString(Node3.Tag)];
                                    if (theRFSystem.LockStatus != NewStatus)
                                    {
                                        theRFSystem.LockStatus = NewStatus;
                                        this.FormatNode(Node3, theRFSystem.Status, theRFSystem.isLocked);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            else if (SystemLevel == clsCalculations.System_Level.All)
            {
                // The All scope skips the root child whose Text is "TV Stations".
                foreach (System.Windows.Forms.TreeNode Node1 in this.TreeView.Nodes[0].Nodes)
                {
                    if (Node1.Text != "TV Stations")
                    {
                        foreach (System.Windows.Forms.TreeNode Node2 in Node1.Nodes)
                        {
                            foreach (System.Windows.Forms.TreeNode Node3 in Node2.Nodes)
                            {
                                clsSystem theRFSystem = this.Coord.RFSystemCollection[Convert.ToString(Node3.Tag)];
                                if (theRFSystem.LockStatus != NewStatus)
                                {
                                    theRFSystem.LockStatus = NewStatus;
                                    this.FormatNode(Node3, theRFSystem.Status, theRFSystem.isLocked);
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Reconfigures the context menu for the new selection, then loads the properties panel.
        /// Properties are enabled only for a node whose tag is not root, TV Stations, DTV or NTSC
        /// and whose level is neither 1 nor 2.
        /// </summary>
        private void TreeView_AfterSelect(object sender, TreeViewEventArgs e)
        {
            cmsiTVConfigureTVContextMenu();

            if (TreeView.SelectedNode == null)
            {
                return;
            }

            bool EnableProps = false;

            switch (Convert.ToString(TreeView.SelectedNode.Tag))
            {
                case "root":
                    EnableProps = false;
                    break;
                case "TV Stations":
                case "DTV":
                case "NTSC":
                    EnableProps = false;
                    break;
                default:
                    switch (TreeView.SelectedNode.Level)
                    {
                        case 1:
                            EnableProps = false;
                            break;
                        case 2:
                            EnableProps = false;
                            break;
                        default:
                            EnableProps = true;
                            break;
                    }
                    break;
            }

            // When enabled, the handler switches to the properties tab and shows the system keyed
            // by the node Tag. Otherwise PropertySystem is set to null, ShowProperties still runs,
            // and the panel is disabled.
            if (EnableProps)
            {
                TabControl1.SelectedTab = TabPageProperties;
                PropertySystem = Coord.RFSystemCollection[Convert.ToString(TreeView.SelectedNode.Tag)];
                this.ShowProperties();
                pnlProperties.Enabled = true;
            }
            else
            {
                PropertySystem = null;
                this.ShowProperties();
                pnlProperties.Enabled = false;
            }
        }

        /// <summary>
        /// Maps a lock menu item to a LockStatus by its Name, for both the tree's and the graph's
        /// lock menus. Anything that is not a Locked or Unlocked item gives INHERIT. The sender
        /// must be a ToolStripMenuItem, or the cast throws.
        /// </summary>
        private LockStatus SetLockStatusFromMenu(object sender)
        {
            string s = ((ToolStripMenuItem)sender).Name;
            if (s == cmsiTVLock_Locked.Name || s == cmsiGraphLock_Locked.Name)
            {
                return LockStatus.LOCKED;
            }
            else if (s == cmsiTVLock_UnLocked.Name || s == cmsiGraphLock_Unlocked.Name)
            {
                return LockStatus.UNLOCKED;
            }
            else
            {
                return LockStatus.INHERIT;
            }
        }

        /// <summary>
        /// Shared handler for the tree's lock sub-items. It builds the level and key as
        /// cMnuTVSetStatus does and passes the LockStatus from SetLockStatusFromMenu to
        /// UpdateLockStatus. Unlike status changes, it does nothing when no node is selected.
        /// </summary>
        private void cMnuTVSetLockStatus(object sender, System.EventArgs e)
        {
            if (this.TreeView.SelectedNode == null)
                return;

            System.Windows.Forms.TreeNode tmpNode = this.TreeView.SelectedNode;
            string theSystemText = string.Empty;
            if (tmpNode == null)
                return;

            switch (tmpNode.Level)
            {
                case 0:
                    theSystemText = tmpNode.Tag.ToString();
                    break;
                case 1:
                    theSystemText = tmpNode.Text;
                    break;
                case 2:
                    if (tmpNode.Tag == null)
                    {
                        theSystemText = string.Format("{0}\\{1}", tmpNode.Parent.Text, tmpNode.Text);
                    }
                    else if (tmpNode.Tag.ToString() == "NTSC" || tmpNode.Tag.ToString() == "DTV")
                    {
                        theSystemText = tmpNode.Tag.ToString();
                    }
                    break;
                case 3:
                    theSystemText = tmpNode.Tag.ToString();
                    break;
                default:
                    theSystemText = string.Empty;
                    break;
            }
            LockStatus statusToSet = SetLockStatusFromMenu(sender);
            // As with status changes, the node depth is cast to System_Level to choose the scope.
            UpdateLockStatus(statusToSet, (clsCalculations.System_Level)tmpNode.Level, theSystemText);
        }
    }

}
