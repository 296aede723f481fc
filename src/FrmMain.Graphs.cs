/*
 * Draws the UHF and VHF frequency graphs, turns mouse actions on them into zooms, start/stop
 * selections and readouts, and drives the graph's right-click menu, tray notifications and the
 * update check. Graph_Display renders both graphs into new bitmaps from the Low settings, the
 * graph ranges and the maximum hit count. Every mouse handler maps a pixel to a frequency as X *
 * Range / (Width - 2) + Low, the same scale the drawing uses. A left press stores gsglPositionX,
 * and MouseUp then rewrites the Low/High settings and redraws. With Shift held, blnNoZoom is set
 * and the drag edits rtbStart/rtbStop instead. MouseMove binds the single system under the cursor
 * to cmsiGraphRangeSearch.Tag and the channel to GraphContextMenuStrip.Tag, and the menu handlers
 * read both tags.
 */
using com.softwarekey.Client.WebService.XmlLicenseService.UpdateCheck;
using System;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace DRALAVIA
{
    public partial class FrmMain : DevExpress.XtraBars.Ribbon.RibbonForm
    {
        #region Notifications

        /// <summary>
        /// Used to trigger the install/display of the notfication
        /// </summary>
        /// <param name="Title"></param>
        /// <param name="Body"></param>
        /// <param name="ActionURL"></param>
        private void Notification(string Title, string Body, string ActionURL)
        {
            // Shows a balloon from the tray icon and keeps the action URL in NotifyIcon.Tag, where
            // the click handler picks it up.
            NotifyIcon.BalloonTipTitle = Title;
            NotifyIcon.BalloonTipText = Body;

            // A blank or whitespace URL is stored as an empty string, so after this call Tag is a
            // string and a later click opens nothing.
            if (!string.IsNullOrWhiteSpace(ActionURL))
                NotifyIcon.Tag = ActionURL;
            else
                NotifyIcon.Tag = string.Empty;

            // The icon is made visible only to carry the balloon; the clicked and closed handlers
            // hide it again.
            NotifyIcon.Visible = true;
            NotifyIcon.ShowBalloonTip(9);
        }

        private void NotifyIcon_Click(object sender, EventArgs e)
        {
            // A click on the tray icon itself is routed to the balloon handler, so both open the
            // same stored URL.
            NotifyIcon_BalloonTipClicked(sender, e);
        }

        private void NotifyIcon_BalloonTipClicked(object sender, EventArgs e)
        {
            // Only a non-empty Tag, as stored by Notification, goes on to the launch step.
            if ((NotifyIcon.Tag.ToString() != null ? NotifyIcon.Tag.ToString().Length : 0) > 0)
            {
                // Launch the browser and take the user to the URL
                Uri actionUri;
                // Only an absolute http or https URI is opened. Any other Tag text fails TryCreate
                // or the scheme test and is ignored; this includes plain release notes, which
                // Check_For_Version_Update passes as the action URL.
                if (Uri.TryCreate(NotifyIcon.Tag.ToString(), UriKind.Absolute, out actionUri)
                    && (actionUri.Scheme == Uri.UriSchemeHttp || actionUri.Scheme == Uri.UriSchemeHttps))
                {
                    // Process.Start with a URL string hands it to the shell, which opens it in the
                    // default browser.
                    Process.Start(actionUri.AbsoluteUri);
                    // Pending window messages are processed before the icon is hidden below.
                    Application.DoEvents();
                }
            }

            // The icon is hidden whether or not a URL was opened.
            NotifyIcon.Visible = false;
        }

        private void NotifyIcon_BalloonTipClosed(object sender, EventArgs e)
        {
            // Hiding the icon when the balloon closes means it appears in the tray only while a
            // message is showing.
            NotifyIcon.Visible = false;
        }
        #endregion Notifications

        #region Updates

        /// <summary>
        /// Version Check, default to supress a confirmation datagram on the result.
        /// </summary>
        private void Check_For_Version_Update()
        {
            // Passes true, so the "no update available" notice is suppressed and only an available
            // update is announced.
            Check_For_Version_Update(true);
        }

        /// <summary>
        /// Surfaces updates during product lifetime.
        /// </summary>
        /// <remarks>This will display a confirmation message if no updates are available, optional.</remarks>
        private void Check_For_Version_Update(bool Supress_Confirmation)
        {
            // These four locals are filled through ref by ppManaged.Check_For_Version_Update and
            // stay at their defaults unless it sets them.
            var updateType = com.softwarekey.Client.WebService.UpdateCheck.UpdateAction.None;
            string strVersion = string.Empty;
            DateTime releaseDate = new DateTime();
            string strNotes = string.Empty;

            // Supress_Confirmation is forwarded to the check as well. When the call returns false,
            // no notification is shown.
            if (ppManaged.Check_For_Version_Update(ref updateType, ref strVersion, ref releaseDate, ref strNotes, Supress_Confirmation))
            {
                if (updateType == com.softwarekey.Client.WebService.UpdateCheck.UpdateAction.None)
                {
                    // The "up to date" notice appears only for an explicit check that did not ask
                    // for suppression.
                    if (!Supress_Confirmation)
                    {
                        Notification(Properties.Resources.frmmainNotificationTitle01, Properties.Resources.frmmainNotificationBody01, string.Empty);
                    }
                }
                else
                {
                    // The body format receives a newline, the version, the release date in the
                    // culture's long-date pattern ("D") and the notes. The notes also become the
                    // action URL, so a click opens them only if they form an absolute http/https
                    // URI.
                    Notification(Properties.Resources.frmmainNotificationTitle02, string.Format(Properties.Resources.frmmainNotificationBody02, Environment.NewLine, strVersion, releaseDate.ToString("D"), strNotes), strNotes);
                }
            }
        }
        #endregion

        /// <summary>
        /// Graph updated
        /// </summary>
        internal void Graph_Display()
        {
            // When graphs are disabled, or updates are suspended or data is loading (next check),
            // the method returns before drawing and the current images stay as they are.
            if (!Properties.Settings.Default.GraphEnable)
                return;

            if (_SuspendGraphUpdates || Coord.isLoadingData)
                return;

            // One maximum hit count scales the vertical axis of both graphs, so equal hit counts
            // have equal heights on UHF and VHF.
            int intMaxHits = Coord.IMD3hits.MaxHits;
            System.Drawing.Drawing2D.Matrix matUHF = new System.Drawing.Drawing2D.Matrix();
            System.Drawing.Drawing2D.Matrix matVHF = new System.Drawing.Drawing2D.Matrix();

            System.Drawing.Bitmap bmpUHF, bmpVHF;
            // The bitmaps take their resolution from each picture box's Graphics. Those Graphics
            // objects are disposed straight away, while the bitmaps live on and are drawn into
            // below.
            using (var BoxUHF = pbUHFGraph.CreateGraphics())
            using (var BoxVHF = pbVHFGraph.CreateGraphics())
            {
                bmpUHF = new System.Drawing.Bitmap(pbUHFGraph.Width, pbUHFGraph.Height, BoxUHF);
                bmpVHF = new System.Drawing.Bitmap(pbVHFGraph.Width, pbVHFGraph.Height, BoxVHF);
            }

            using (var grphVHF = System.Drawing.Graphics.FromImage(bmpVHF))
            {
                using (var grphUHF = System.Drawing.Graphics.FromImage(bmpUHF))
                {
                    // Horizontal scale is pixels per frequency unit, (Width - 2) / range. Vertical
                    // scale is pixels per hit, (Height - 2) / MaxHits. For example, Width 402 with
                    // range 100 gives 4 px per unit, and Height 202 with MaxHits 50 gives 4 px per
                    // hit. The same Width - 2 appears in every mouse conversion, so clicks line up
                    // with what is drawn.
                    matUHF.Scale((float)((pbUHFGraph.Width - 2) / clsCoordination.UHFGraphRange),
                                (pbUHFGraph.Height - 2) / (float)intMaxHits);
                    matVHF.Scale((float)((pbVHFGraph.Width - 2) / clsCoordination.VHFGraphRange),
                                (pbVHFGraph.Height - 2) / (float)intMaxHits);

                    // Draw the background of the graph
                    grphUHF.Clear(Properties.Settings.Default.Graph_Background_Color);
                    pbUHFGraph.Refresh();
                    grphUHF.Transform = matUHF;
                    // TranslateTransform prepends to the scale, so the shift happens in world
                    // units: x = Low lands on pixel 0, and y = 0 lands on the bottom edge (Height
                    // - 2), while y = -MaxHits lands on the top. For example, with Low 470 and 4
                    // px per unit, frequency 520 is drawn at x = 200.
                    grphUHF.TranslateTransform(-(float)Properties.Settings.Default.UHFGraphLow, intMaxHits);

                    grphVHF.Clear(Properties.Settings.Default.Graph_Background_Color);
                    pbVHFGraph.Refresh();
                    grphVHF.Transform = matVHF;
                    // The VHF graph gets the same transform, built from its own range and the
                    // VHFGraphLow setting.
                    grphVHF.TranslateTransform(-(float)Properties.Settings.Default.VHFGraphLow, intMaxHits);

                    using (var clsIMDGraphDraw = new clsGraphDraw())
                    {
                        // Common elements are drawn into both graphs through the transforms set
                        // above, so callers work in frequency and hit units, not pixels.
                        clsIMDGraphDraw.DrawGraphElements(intMaxHits, grphVHF, grphUHF);

                        // Show model range if there is some
                        if (rcboMake.EditValue != null && rcboModel.EditValue != null)
                        {
                            // Model ranges are overlaid only when both a make and a model are
                            // selected, using their display text.
                            clsGraphDraw.Graph_ShowModelRanges(rcboMake.EditValue.ToString(), rcboModel.EditValue.ToString(), grphVHF, grphUHF);
                        }
                    }
                }
            }
            // The new bitmaps are assigned only after all drawing is finished, so the picture
            // boxes never show a half-drawn graph. The bitmaps they replace are released.
            var OldVHF = pbVHFGraph.Image;
            var OldUHF = pbUHFGraph.Image;
            pbVHFGraph.Image = bmpVHF;
            pbUHFGraph.Image = bmpUHF;
            OldVHF?.Dispose();
            OldUHF?.Dispose();
        }

        private void pbUHFGraph_SizeChanged(object sender, EventArgs e)
        {
            // Resizing redraws both graphs, because Graph_Display always renders the pair
            // together.
            Graph_Display();
        }

        #region VHF Graph Implementation
        /// <summary>
        /// Shift with any button sets blnNoZoom, which turns the drag into a start/stop selection
        /// until MouseUp clears it. Only the left button also writes the start field, for example X
        /// 100, Range 50, Width 502, Low 170 gives 100 * 50 / 500 + 170 = 180.000. Without Shift, a
        /// left press records the drag anchor used by MouseMove and MouseUp.
        /// </summary>
        private void pbVHFGraph_MouseDown(object sender, MouseEventArgs e)
        {
            // Check for hot key
            if ((int)(ModifierKeys & Keys.Shift) != 0)
            {
                if (e.Button == MouseButtons.Left)
                    rtbStart.EditValue = ((e.X * clsCoordination.VHFGraphRange / (pbVHFGraph.Width - 2) + (double)DRALAVIA.Properties.Settings.Default.VHFGraphLow)).ToString("###.000");
                blnNoZoom = true;
            }
            else
            {
                if (e.Button == MouseButtons.Left)
                    gsglPositionX = e.X;
            }
        }

        private void pbvHFGraph_MouseMove(object sender, MouseEventArgs e)
        {
            string strChannel = null;
            // The drag anchor pixel is converted to a frequency so the drag readout can show the
            // anchor, the cursor and the span between them.
            float sglOldFrequency = (gsglPositionX * (float)clsCoordination.VHFGraphRange / (pbVHFGraph.Width - 2) + (float)DRALAVIA.Properties.Settings.Default.VHFGraphLow);
            decimal decNewFrequency = Convert.ToDecimal((e.X * clsCoordination.VHFGraphRange / (pbVHFGraph.Width - 2) + (double)DRALAVIA.Properties.Settings.Default.VHFGraphLow));

            // Channel returns "-1" when the cursor frequency falls on no channel, and the branch
            // below tests for that value.
            strChannel = clsCalculations.Channel(decNewFrequency, Coord.AnalogBroadcastType);
            // Besides returning the tooltip text, this call binds or clears the single system used
            // by the right-click menu.
            var sb = getToolTipTextforGraph(e.X, (float)clsCoordination.VHFGraphRange, pbVHFGraph.Width, (float)DRALAVIA.Properties.Settings.Default.VHFGraphLow);
            ToolTip1.SetToolTip(pbVHFGraph, sb);

            // Off-channel positions show only the frequency and hide the NTSC/DTV toggles and
            // their separator.
            if (strChannel == "-1")
            {
                sbPanel2.Caption = string.Format(Properties.Resources.frmmainSbPanel201, decNewFrequency.ToString("0.000"));
                cmsiSetAsNTSC.Visible = false;
                cmsiSetAsDTV.Visible = false;
                cmsiSetAsNTSC.Visible = false;
                cmsiSeparator2.Visible = false;
            }
            else
            {
                sbPanel2.Caption = string.Format(Properties.Resources.frmmainSbPanel202, decNewFrequency.ToString("0.000"), strChannel);
                // Channel 37 never offers the NTSC or DTV toggles on this graph. The UHF graph
                // hides them only for NTSC.
                if (strChannel == "37")
                {
                    cmsiSetAsNTSC.Visible = false;
                    cmsiSetAsDTV.Visible = false;
                    cmsiSetAsNTSC.Visible = false;
                    cmsiSeparator2.Visible = false;
                }
                else
                {
                    cmsiSetAsNTSC.Visible = true;
                    cmsiSetAsDTV.Visible = true;
                    cmsiSetAsNTSC.Visible = true;
                    cmsiSeparator2.Visible = true;
                    // The check marks reflect whether the channel is already in each collection,
                    // and the click handlers flip them from that state.
                    cmsiSetAsDTV.Checked = Coord.DTVCollection.Channel_Exists(strChannel);
                    cmsiSetAsNTSC.Checked = Coord.NTSCCollection.Channel_Exists(strChannel);
                }
            }
            // The channel string, or "-1", is kept on the menu so the NTSC/DTV handlers know which
            // channel to add or remove.
            GraphContextMenuStrip.Tag = strChannel;
            // Cellular blocks are offered on the UHF graph only; both graphs share this menu.
            cmsiToggleCellularBlock.Visible = false;

            // Symbiosis with SweepSignals
            if (Coord.SweepDataCollection.Count > 0)
            {
                // The sweep average over the ±1 pixel window is appended only when it is non-zero,
                // so a window with a zero average adds nothing to the status bar.
                var amplitude = getSweepAmplitudeAverage(e.X, (float)clsCoordination.VHFGraphRange, pbVHFGraph.Width, (float)DRALAVIA.Properties.Settings.Default.VHFGraphLow);
                if (amplitude != 0)
                {
                    sbPanel2.Caption += "  " + amplitude.ToString("#0.#") + "db";
                }
            }

            if (e.Button == MouseButtons.Left)
            {
                if (blnNoZoom)
                {
                    // When the cursor frequency is above the start field, it becomes the stop;
                    // otherwise it replaces the start.
                    if (Convert.ToDecimal(rtbStart.EditValue) - decNewFrequency < 0) // right to left
                    {
                        rtbStop.EditValue = decNewFrequency.ToString("0.000");
                    }
                    else
                    {
                        rtbStart.EditValue = decNewFrequency.ToString("0.000");
                    }

                    rchkSingle_ItemClick(null, null);
                    // The status shows the start, the cursor and cursor minus start, for example
                    // start 180.000 and cursor 182.500 give 2.500.
                    sbPanel1.Caption = string.Format(Properties.Resources.frmmainSbPanel101, Convert.ToDouble(rtbStart.EditValue, System.Globalization.CultureInfo.CurrentCulture).ToString("###.000"), decNewFrequency.ToString("###.000"),
                                                                                              (-((Convert.ToDouble(rtbStart.EditValue) - (double)decNewFrequency))).ToString("###.000"));
                    rtbStop.EditValue = decNewFrequency.ToString("0.000");
                }
                else
                {
                    // A plain drag shows the anchor frequency, the cursor frequency and their
                    // difference without changing anything.
                    sbPanel1.Caption = string.Format(Properties.Resources.frmmainSbPanel102, sglOldFrequency.ToString("0.000"), decNewFrequency.ToString("###.000"), (-(sglOldFrequency - (double)decNewFrequency)).ToString("###.000"));
                }
            }
        }

        private void pbVHFGraph_MouseUp(object sender, MouseEventArgs e)
        {
            double decSelectedFrequency = (e.X * clsCoordination.VHFGraphRange / (pbVHFGraph.Width - 2) + (double)DRALAVIA.Properties.Settings.Default.VHFGraphLow);

            // Ending a Shift selection only clears the flag and redraws; the range settings are
            // left unchanged.
            if (blnNoZoom)
            {
                blnNoZoom = false;
                Graph_Display();
            }
            else
            {
                if (e.Button == MouseButtons.Left)
                {
                    // A drag to the right makes the anchor the new Low and the release point the
                    // new High. For example, Low 170, Range 50, Width 502, anchor 100 and release
                    // 300 give Low 180 and High 200. Equal positions change neither setting but
                    // still redraw.
                    if (gsglPositionX - e.X < 0) // mouse has moved to the right
                    {
                        DRALAVIA.Properties.Settings.Default.VHFGraphLow = Convert.ToDecimal(gsglPositionX * clsCoordination.VHFGraphRange / (pbVHFGraph.Width - 2) + (double)DRALAVIA.Properties.Settings.Default.VHFGraphLow);
                        DRALAVIA.Properties.Settings.Default.VHFGraphHigh = Convert.ToDecimal(decSelectedFrequency);
                    }
                    else if (gsglPositionX - e.X > 0)
                    {
                        // High is assigned before Low because its value is computed from the old
                        // Low. decSelectedFrequency was also taken from the old Low, before either
                        // setting changed.
                        DRALAVIA.Properties.Settings.Default.VHFGraphHigh = Convert.ToDecimal((gsglPositionX * clsCoordination.VHFGraphRange / (pbVHFGraph.Width - 2) + (double)DRALAVIA.Properties.Settings.Default.VHFGraphLow));
                        DRALAVIA.Properties.Settings.Default.VHFGraphLow = Convert.ToDecimal(decSelectedFrequency);
                    }
                    Graph_Display();
                }
            }
        }
        #endregion

        #region Graph Right Click ContextMenu
        /// <summary>
        /// Create a Tooltip string of all systems at this frequency.
        /// </summary>
        private string getToolTipTextforGraph(int X, float GraphRange, float GraphWidth, float GraphStart)
        {
            float LowFreq = 0, HighFreq = 0;
            StringBuilder sb = new StringBuilder();
            // Matches cover a window from one pixel left to one pixel right of the cursor.
            getFreqWindow(X, GraphRange, GraphWidth, GraphStart, ref LowFreq, ref HighFreq);

            // ToList takes a snapshot at once, but Where/OrderBy are deferred, so each
            // list.Count() below filters that snapshot again.
            var list = Coord.RFSystemCollection.ToList()
                .Where(systems => systems.Freq >= (decimal) LowFreq && systems.Freq <= (decimal) HighFreq)
                .OrderBy(systems => systems.Freq);

            foreach (var system in list)
            {
                // Entries are separated by line breaks with none at the end. An empty result
                // returns an empty string.
                if (sb.Length > 0)
                    sb.AppendLine();
                // Each line reads "System_Text [Zone/Assignment]", ordered by frequency.
                sb.Append(string.Format("{0} [{1}/{2}]", system.System_Text, system.Zone, system.Assignment));
                // Only an exact single match is bound to the menu. For zero or several matches,
                // the check after the loop clears the binding, so the binding always follows the
                // latest mouse move.
                if (list.Count() == 1)
                    SetGraphContextMenuForSystem(system); // Associate the system with the context menu for highlight and search if only one entry.
            }

            if (list.Count() != 1)
                SetGraphContextMenuToStandard();

            return sb.ToString();
        }

        /// <summary>
        /// The graph reflects a click that has multiple signals.  Set a standard display for the context menu.
        /// </summary>
        private void SetGraphContextMenuToStandard()
        {
            // A null Tag makes the menu's Opening handler hide the system items and makes the
            // system click handlers do nothing.
            cmsiGraphRangeSearch.Tag = null;
        }

        /// <summary>
        /// The graph reflects a click for a single signal.  Set this signal for highlight and search
        /// </summary>
        /// <param name="System"></param>
        private void SetGraphContextMenuForSystem(clsSystem System)
        {
            // Candidate systems are not bound, so pointing at one acts the same as pointing at no
            // system.
            if (System.isCandidate)
            {
                cmsiGraphRangeSearch.Tag = null;
                return;
            }
            cmsiGraphRangeSearch.Tag = System;

        }

        /// <summary>
        /// Here is what the user sees as they right click on the graph
        /// </summary>
        private void GraphContextMenuStrip_Opening(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The system bound by the last mouse move decides whether the per-system items are
            // shown.
            if (cmsiGraphRangeSearch.Tag is clsSystem)
            {
                var System = (clsSystem)cmsiGraphRangeSearch.Tag;
                cmsiSeparator1.Visible = true;
                // "##0.000##" keeps three to five decimals, for example 470.125 → "470.125",
                // 470.12345 → "470.12345", 5.5 → "5.500".
                string strIndex = System.Freq.ToString("##0.000##");
                cmsiGraphReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVReCalcEntry, strIndex);
                cmsiGraphReCalcEntry.Visible = true;
                cmsiGraphForceReCalcEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVForceReCalcEntry, strIndex);
                cmsiGraphForceReCalcEntry.Visible = true;
                cmsiGraphChangeStatus.Text = string.Format(Properties.Resources.frmmainCmsiTVChangeStatus, strIndex);
                cmsiGraphChangeStatus.Visible = true;
                cmsiGraphRemoveEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVRemoveEntry, strIndex);
                cmsiGraphRemoveEntry.Visible = true;
                ConfigChangeStatusSubMenu(TreeView.SelectedNode);
                cmsiGraphRangeSearch.Text = string.Format(Properties.Resources.frmmainCmsiTVRangeSearch, System.Model, System.Range);
                cmsiGraphRangeSearch.Visible = true;
                // The lock item's text offers the opposite of the system's current isLocked state.
                if (System.isLocked)
                    cmsiGraphLockEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVUnLockEntry, strIndex);
                else
                    cmsiGraphLockEntry.Text = string.Format(Properties.Resources.frmmainCmsiTVLockEntry, strIndex);
                cmsiGraphLockEntry.Visible = true;
                // Exactly one of the three lock checks is set. Any status other than INHERIT or
                // LOCKED checks Unlocked.
                if (System.LockStatus == LockStatus.INHERIT)
                {
                    cmsiGraphLock_Inherit.Checked = true;
                    cmsiGraphLock_Locked.Checked = false;
                    cmsiGraphLock_Unlocked.Checked = false;
                }
                else if (System.LockStatus == LockStatus.LOCKED)
                {
                    cmsiGraphLock_Inherit.Checked = false;
                    cmsiGraphLock_Locked.Checked = true;
                    cmsiGraphLock_Unlocked.Checked = false;
                }
                else
                {
                    cmsiGraphLock_Inherit.Checked = false;
                    cmsiGraphLock_Locked.Checked = false;
                    cmsiGraphLock_Unlocked.Checked = true;
                }
            }
            else
            {
                // With no single system bound, all per-system items and their separator are
                // hidden, and the remaining items stay as they are.
                cmsiGraphRangeSearch.Visible = false;
                cmsiGraphReCalcEntry.Visible = false;
                cmsiGraphForceReCalcEntry.Visible = false;
                cmsiGraphChangeStatus.Visible = false;
                cmsiGraphLockEntry.Visible = false;
                cmsiGraphRemoveEntry.Visible = false;
                cmsiSeparator1.Visible = false;
            }

        }

        private void cmsiGraphReCalcEntry_Click(object sender, EventArgs e)
        {
            bool ForceRecalc = false;
            // This handler serves both the normal and the forced recalculation items; the sender's
            // name tells them apart.
            if (sender is ToolStripMenuItem && ((ToolStripMenuItem)sender).Name == cmsiGraphForceReCalcEntry.Name)
                ForceRecalc = true;

            if (cmsiGraphRangeSearch.Tag is clsSystem)
            {
                var System = (clsSystem)cmsiGraphRangeSearch.Tag;
                // The system is identified to ReCalculate by its frequency converted with the
                // current culture.
                Coord.Calculations.ReCalculate(ref Coord, clsCalculations.System_Level.System, System.Freq.ToString(), ForceRecalc);
            }
        }

        private void cmsiGraphRangeSearch_Click(object sender, EventArgs e)
        {
            if (cmsiGraphRangeSearch.Tag is clsSystem)
            {
                var system = (clsSystem)cmsiGraphRangeSearch.Tag;
                Coord.RangeSearchExistingModel(system);
            }

        }

        /// <summary>
        /// Average amplitude value of spectrum sweep for the selected frequency
        /// </summary>
        private float getSweepAmplitudeAverage(int X, float GraphRange, float GraphWidth, float GraphStart)
        {
            float LowFreq = 0, HighFreq = 0;
            getFreqWindow(X, GraphRange, GraphWidth, GraphStart, ref LowFreq, ref HighFreq);
            // Callers treat a returned 0 as "no sweep data here" and show nothing.
            return Coord.SweepDataCollection.GetAverageAmplitudeInRange(LowFreq, HighFreq);
        }

        private static void getFreqWindow(int X, float GraphRange, float GraphWidth, float GraphStart, ref float sngLowFreq, ref float sngHighFreq)
        {
            // Pixels X-1 and X+1 are mapped with the graph scale, for example X 100, Range 50,
            // Width 502, Start 170 give 179.9 to 180.1.
            sngLowFreq = (X - 1) * GraphRange / (GraphWidth - 2) + GraphStart;
            sngHighFreq = (X + 1) * GraphRange / (GraphWidth - 2) + GraphStart;
        }
        #endregion

        #region UHF Graph Implementation
        /// <summary>
        /// Works like the VHF press handler but converts with the UHF range and UHFGraphLow.
        /// </summary>
        private void pbUHFGraph_MouseDown(object sender, MouseEventArgs e)
        {
            // Check for hot key
            if ((int)(ModifierKeys & Keys.Shift) != 0)
            {
                if (e.Button == MouseButtons.Left)
                    rtbStart.EditValue = ((e.X * clsCoordination.UHFGraphRange / (pbUHFGraph.Width - 2) + (double)DRALAVIA.Properties.Settings.Default.UHFGraphLow)).ToString("###.000");
                blnNoZoom = true;
            }
            else
            {
                if (e.Button == MouseButtons.Left)
                    gsglPositionX = e.X;
            }
        }

        private void pbUHFGraph_MouseMove(object sender, MouseEventArgs e)
        {
            // The status readout here pads frequencies as "000.000", for example 85.5 → "085.500",
            // where the VHF graph uses "0.000".
            decimal decNewFrequency = Convert.ToDecimal((e.X * clsCoordination.UHFGraphRange / (pbUHFGraph.Width - 2) + (double)DRALAVIA.Properties.Settings.Default.UHFGraphLow));
            float sglOldFrequency = (gsglPositionX * (float)clsCoordination.UHFGraphRange / (pbUHFGraph.Width - 2) + (float)DRALAVIA.Properties.Settings.Default.UHFGraphLow);

            string strChannel = clsCalculations.Channel(decNewFrequency, Coord.AnalogBroadcastType);

            var sb = getToolTipTextforGraph(e.X, (float)clsCoordination.UHFGraphRange, pbUHFGraph.Width, (float)DRALAVIA.Properties.Settings.Default.UHFGraphLow);
            ToolTip1.SetToolTip(pbUHFGraph, sb);

            if (strChannel == "-1")
            {
                sbPanel2.Caption = string.Format(Properties.Resources.frmmainSbPanel201, decNewFrequency.ToString("000.000"));
                cmsiSetAsNTSC.Visible = false;
                cmsiSetAsDTV.Visible = false;
                cmsiSetAsNTSC.Visible = false;
                cmsiSeparator2.Visible = false;
            }
            else
            {
                sbPanel2.Caption = string.Format(Properties.Resources.frmmainSbPanel202, decNewFrequency.ToString("000.000"), strChannel);

                // On this graph, channel 37 hides the toggles only under the NTSC analog type;
                // under any other type it gets them like other channels.
                if (strChannel == "37" && (Coord.AnalogBroadcastType == clsCoordination.Analog_Broadcast_Type.NTSC))
                {
                    cmsiSetAsNTSC.Visible = false;
                    cmsiSetAsDTV.Visible = false;
                    cmsiSetAsNTSC.Visible = false;
                    cmsiSeparator2.Visible = false;
                }
                else
                {
                    cmsiSetAsNTSC.Visible = true;
                    cmsiSetAsDTV.Visible = true;
                    cmsiSetAsNTSC.Visible = true;
                    cmsiSeparator2.Visible = true;
                    cmsiSetAsDTV.Checked = Coord.DTVCollection.Channel_Exists(strChannel);
                    cmsiSetAsNTSC.Checked = Coord.NTSCCollection.Channel_Exists(strChannel);
                }
            }
            GraphContextMenuStrip.Tag = strChannel;

            // Cellular Blocks
            if (Coord.CellularBlocks.Count > 0)
            {
                // Item returns the cellular block containing the cursor frequency, or null when
                // there is none.
                clsCellularBlock Block = Coord.CellularBlocks.Item(decNewFrequency);
                if (Block != null)
                {
                    cmsiToggleCellularBlock.Visible = true;
                    cmsiToggleCellularBlock.Tag = Block;
                    // The text names the action, not the state: an enabled block with ShortName
                    // "A" reads "Set Cellular Block A Off".
                    cmsiToggleCellularBlock.Text = string.Format("Set Cellular Block {0} {1}", Block.ShortName, Block.Enabled ? "Off" : "On");
                }
                else
                {
                    // The item is reset and its Tag cleared, so no block from an earlier mouse
                    // position stays bound.
                    cmsiToggleCellularBlock.Visible = false;
                    cmsiToggleCellularBlock.Text = string.Empty;
                    cmsiToggleCellularBlock.CheckState = CheckState.Unchecked;
                    cmsiToggleCellularBlock.Tag = null;
                }
            }
            else
            {
                // With no blocks defined, the item is only hidden.
                cmsiToggleCellularBlock.Visible = false;
            }

            // Symbiosis with SweepSignals
            if (Coord.SweepDataCollection.Count > 0)
            {
                var amplitude = getSweepAmplitudeAverage(e.X, (float)clsCoordination.UHFGraphRange, pbUHFGraph.Width, (float)DRALAVIA.Properties.Settings.Default.UHFGraphLow);
                if (amplitude != 0)
                {
                    sbPanel2.Caption += "  " + amplitude.ToString("#0.#") + "db";
                }
            }

            if (e.Button == MouseButtons.Left)
            {
                if (blnNoZoom)
                {
                    if (Convert.ToDecimal(rtbStart.EditValue) - decNewFrequency < 0) // right to left
                    {
                        rtbStop.EditValue = decNewFrequency.ToString("###.000");
                    }
                    else
                    {
                        rtbStart.EditValue = decNewFrequency.ToString("###.000");
                    }

                    rchkSingle_ItemClick(null, null);
                    // The span in this readout is computed in decimal from the start field, while
                    // the VHF handler converts to double.
                    sbPanel1.Caption = string.Format(Properties.Resources.frmmainSbPanel101, Convert.ToDouble(rtbStart.EditValue, System.Globalization.CultureInfo.CurrentCulture).ToString("###.000"), decNewFrequency.ToString("###.000"),
                                                                                            (-(Convert.ToDecimal(rtbStart.EditValue) - decNewFrequency)).ToString("###.000"));
                    rtbStop.EditValue = decNewFrequency.ToString("###.000");
                }
                else
                {
                    sbPanel1.Caption = string.Format(Properties.Resources.frmmainSbPanel102, sglOldFrequency.ToString("###.000"), decNewFrequency.ToString("###.000"), (-(sglOldFrequency - (double)decNewFrequency)).ToString("###.000"));
                }
            }
        }

        private void pbUHFGraph_MouseUp(object sender, MouseEventArgs e)
        {
            // The release point is computed in float from the Low value in place before the
            // assignments below.
            float decSelectedFrequency = (float)(e.X * clsCoordination.UHFGraphRange / (pbUHFGraph.Width - 2)) + (float)DRALAVIA.Properties.Settings.Default.UHFGraphLow;

            if (blnNoZoom)
            {
                blnNoZoom = false;
                Graph_Display();
            }
            else
            {
                if (e.Button == MouseButtons.Left)
                {
                    if (gsglPositionX - e.X < 0) // mouse has moved to the right
                    {
                        DRALAVIA.Properties.Settings.Default.UHFGraphLow = Convert.ToDecimal((gsglPositionX * clsCoordination.UHFGraphRange / (pbUHFGraph.Width - 2) + (double)DRALAVIA.Properties.Settings.Default.UHFGraphLow));
                        DRALAVIA.Properties.Settings.Default.UHFGraphHigh = Convert.ToDecimal(decSelectedFrequency);
                    }
                    else if (gsglPositionX - e.X > 0)
                    {
                        // As on the VHF graph, High is set before Low so that it is still computed
                        // from the old Low.
                        DRALAVIA.Properties.Settings.Default.UHFGraphHigh = Convert.ToDecimal((gsglPositionX * clsCoordination.UHFGraphRange / (pbUHFGraph.Width - 2) + (double)DRALAVIA.Properties.Settings.Default.UHFGraphLow));
                        DRALAVIA.Properties.Settings.Default.UHFGraphLow = Convert.ToDecimal(decSelectedFrequency);
                    }

                    Graph_Display();
                }
            }
        }
        #endregion

        /// <summary>
        /// Copy the Graph to the user's clipboard.
        /// </summary>
        private void cmsiCopyToClipboard_Click(object sender, EventArgs e)
        {
            // The menu's SourceControl tells which graph was right-clicked. Any other control name
            // copies nothing.
            switch (((ContextMenuStrip)((ToolStripMenuItem)sender).Owner).SourceControl.Name)
            {
                case "pbUHFGraph":
                    Clipboard.SetImage(pbUHFGraph.Image);
                    break;
                case "pbVHFGraph":
                    Clipboard.SetImage(pbVHFGraph.Image);
                    break;
            }
        }

        /// <summary>
        /// Set the graph range configuration back to the calulcation setting.
        /// </summary>
        private void cmsiUnZoom_Click(object sender, EventArgs e)
        {
            var control = ((ContextMenuStrip)((ToolStripMenuItem)sender).Owner).SourceControl;
            // Returns when the menu was not opened over a control.
            if (control == null)
                return;

            switch (control.Name)
            {
                case "pbUHFGraph":
                    // The graph range goes back to the coordination's calculation range; the
                    // settings change in memory and the graph is redrawn.
                    DRALAVIA.Properties.Settings.Default.UHFGraphLow = Coord.RangeUHFStart;
                    DRALAVIA.Properties.Settings.Default.UHFGraphHigh = Coord.RangeUHFEnd;
                    break;
                case "pbVHFGraph":
                        DRALAVIA.Properties.Settings.Default.VHFGraphLow = Coord.RangeVHFStart;
                        DRALAVIA.Properties.Settings.Default.VHFGraphHigh = Coord.RangeVHFEnd;
                    break;
            }
            Graph_Display();
        }

        private void cmsiSetAsNTSC_Click(object sender, EventArgs e)
        {
            // The Tag holds the channel string left by the last mouse move, and "-1" means no
            // channel.
            if (Convert.ToInt16(GraphContextMenuStrip.Tag) == -1)
                return;

            // The check mark is flipped by hand and the NTSC collection is changed to match;
            // MouseMove sets the mark again from membership.
            if (cmsiSetAsNTSC.Checked == true)
            {
                cmsiSetAsNTSC.Checked = false;
                Coord.NTSCCollection.Remove(Convert.ToInt16(GraphContextMenuStrip.Tag));
            }
            else
            {
                cmsiSetAsNTSC.Checked = true;
                Coord.NTSCCollection.Add(Convert.ToInt16(GraphContextMenuStrip.Tag));
            }
        }

        private void cmsiSetAsDTV_Click(object sender, EventArgs e)
        {
            short strTag;

            // Only act on a valid channel number
            if (!short.TryParse(GraphContextMenuStrip.Tag.ToString(), out strTag))
                return;

            if (strTag == -1)
                return;

            // Works like the NTSC toggle but on the DTV collection.
            if (cmsiSetAsDTV.Checked == true)
            {
                cmsiSetAsDTV.Checked = false;
                Coord.DTVCollection.Remove(strTag);
            }
            else
            {
                cmsiSetAsDTV.Checked = true;
                Coord.DTVCollection.Add(strTag);
            }
            
        }

        private void cmsiEditActiveSpectrum_Click(object sender, EventArgs e)
        {
            Coord.Active_Zones.ShowEditForm();
        }

        private void cmsiGraphLockEntry_Click(object sender, EventArgs e)
        {
            var LockStatus = SetLockStatusFromMenu(sender);
            if (cmsiGraphRangeSearch.Tag is clsSystem)
            {
                // Set the current system change status in the collection and apply the formatting to the node
                var System = (clsSystem)cmsiGraphRangeSearch.Tag;
                // The new status comes from the clicked item through SetLockStatusFromMenu, so
                // choosing the current status does nothing.
                if (System.LockStatus != LockStatus) // only change and redraw when a state change has happened.
                {
                    System.LockStatus = LockStatus;
                    var node = SearchTreeview(TreeView.Nodes[0], System);
                    ApplyNodeFormatting(node);
                }
            }
        }

        /// <summary>
        /// The graph's status items do for the system under the cursor what the tree's items do
        /// for a selected system.
        /// </summary>
        private void cMnuGraphSetStatus(object sender, EventArgs e)
        {
            if (cmsiGraphRangeSearch.Tag is clsSystem)
            {
                var System = (clsSystem)cmsiGraphRangeSearch.Tag;
                // Senders are compared by reference, and any item other than the three named ones
                // maps to NORMAL.
                clsSystem.CoordStatus NewStatus = sender == cMnuGraphSetStatusFreqChanged ? clsSystem.CoordStatus.CHANGED
                    : sender == cMnuGraphSetStatusNotCoord ? clsSystem.CoordStatus.NOT_COORDINATED
                    : sender == cMnuGraphSetStatusManuallyAccepted ? clsSystem.CoordStatus.MANUALLY_ACCEPTED
                    : clsSystem.CoordStatus.NORMAL;
                // The frequency key uses the invariant culture, so 470.125 becomes "470.125" with
                // a dot in every locale.
                UpdateStatus(NewStatus, clsCalculations.System_Level.System, Convert.ToString(System.Freq, CultureInfo.InvariantCulture));
            }
        }

        private void cmsiGraphRemoveEntry_Click(object sender, EventArgs e)
        {
            if (cmsiGraphRangeSearch.Tag is clsSystem)
            {
                // SearchTreeview finds the assignment node; the system's node under it is tagged
                // with its key.
                var System = (clsSystem)cmsiGraphRangeSearch.Tag;
                string Key = Convert.ToString(System.Freq, CultureInfo.InvariantCulture);
                // If the assignment node or the matching child is not found, SelectedNode becomes
                // null before the tree's remove handler runs.
                TreeView.SelectedNode = SearchTreeview(TreeView.Nodes[0], System)?.Nodes.Cast<TreeNode>().FirstOrDefault(Node => Convert.ToString(Node.Tag) == Key);
                cmsiTVRemoveEntry_Click(sender, e);
            }
        }

        public void DisplayTVChannels()
        {
            // Display the basic location information for an interactive user, in case they forget where they set it?
            lblLocation.Text = Coord.FCCDataCollection.LocationString;

            // Display the channel information in the labels
            lblNTSC.Text = Coord.NTSCCollection.Count > 0 ? Coord.NTSCCollection.Ch_String : string.Empty;
            // A label is blank when its collection is empty, not showing an empty channel string.
            lblDTV.Text = Coord.DTVCollection.Count > 0 ? Coord.DTVCollection.Ch_String : string.Empty;

            // Display the information in the TVStations subnode under the Root node on the Tree
            Format_TVStations_TreeNodes();
        }

        /// <summary>
        /// Calculate how many 3rd order products for testing/scale.
        /// </summary>
        private void Calculate_3rds_combos()
        {
            // The count n is three per NTSC channel plus one per RF system.
            long iCount = Convert.ToInt32(Coord.NTSCCollection.Count * 3 + Coord.RFSystemCollection.Count);
            // Shows (n^4 - n^2) / 2, for example n = 10 gives (10000 - 100) / 2 = 4950, shown as
            // "4,950".
            sbPanel1.Caption = string.Format(Properties.Resources.frmmainSbPanel103, ((Math.Pow(iCount, 4) - Math.Pow(iCount, 2)) / 2).ToString("###,###,###,##0"));
        }

        /// <summary>
        /// Configure the Tree View for the fccstations collection
        /// </summary>
        private void Format_TVStations_TreeNodes()
        {
            // Setup the TVStations Node and its subnodes
            var root = TreeView.Nodes["Root"];
            // The "TV" node under Root is reused if it exists; otherwise a new one is inserted as
            // Root's first child.
            var TVStationNode = new TreeNode { Name = "TV" };
            if (root.Nodes.ContainsKey("TV"))
                TVStationNode = root.Nodes["TV"];
            else
                root.Nodes.Insert(0, TVStationNode);

            // Children are cleared and rebuilt on each call, so repeated calls do not duplicate
            // the NTSC/DTV entries.
            TVStationNode.Nodes.Clear();
            TVStationNode.Text =  string.Format("TV Stations {0}", Coord.FCCDataCollection.LocationString);
            TVStationNode.Tag = "TV Stations";

            // A child is added only for a non-empty collection, and its Tag "NTSC" or "DTV" marks
            // which collection it shows.
            if (Coord.NTSCCollection.Count > 0)
                TVStationNode.Nodes.Add(Coord.NTSCCollection.Ch_String).Tag = "NTSC";

            if (Coord.DTVCollection.Count > 0)
                TVStationNode.Nodes.Add(Coord.DTVCollection.Ch_String).Tag = "DTV";

            // The node is expanded so its channel lines are visible without a click.
            TVStationNode.Expand();
        }
    }
}
