/*
 * Checks wireless frequencies for conflicts and adds the accepted ones to the coordination's
 * system collection. Each candidate is first tested for direct hits: active spectrum zones, DTV
 * stations, analog TV carriers, overlap with other systems, and the Radcom triple-frequency rule.
 * It is then tested for 3rd-order, 5th-order and three-transmitter intermodulation, both against
 * hit lists built by IMDxHits and Add_New_IMDHit and against products worked out on the fly.
 * RangeSearch and TestSingleFreq place frequencies, and ReCalculate rebuilds the whole collection
 * by running systems back through them. The static flag blnApproveFreq makes every test either
 * stop at its first hit or keep going and write each hit into the static HitList for a dialog. The
 * rest of the class turns frequencies into TV channel labels, builds channel edges and carriers
 * for each broadcast standard, and computes distance, bearing and compass direction.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Media;
using System.Windows.Forms;
using DRALAVIA.Properties;

namespace DRALAVIA
{
    /// <summary>
    /// Instance state is only the progress counters and the two status-bar captions. The approval
    /// flags and the hit list are static, so every instance and every calculation shares them.
    /// RangeSearch and TestSingleFreq reset them when they start.
    /// </summary>
    internal class clsCalculations : INotifyPropertyChanged
    {
        #region Events

        /// <summary>
        /// Own delegate type with the framework handler's signature. Handlers read the percentage
        /// from ProgressPercentage. A value of 0 is sent at the start and end of a run so the bar
        /// resets.
        /// </summary>
        public delegate void ProgressChangedEventHandler(object sender, ProgressChangedEventArgs e);

        /// <summary>
        /// Raised for the two caption properties and also used as a message channel. The
        /// pseudo-names Listview_Update, Treeview_Init, Calculation_Started and
        /// Calculation_Finished must be matched by listeners as plain strings.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// Raised by IncrementProgressBar with a whole percentage, and raised directly with 0 to
        /// reset the bar.
        /// </summary>
        public event ProgressChangedEventHandler ProgressChanged;

        #endregion

        #region Methods

        /// <summary>
        /// Same search with the UI path on: progress events and status-bar text are updated while
        /// it runs.
        /// </summary>
        internal bool RangeSearch(decimal RangeLow, decimal RangeHigh, decimal RangeStep, clsCoordination Coord,
            string sZone, clsSystem RangeSystem)
        {
            return RangeSearch(RangeLow, RangeHigh, RangeStep, Coord, sZone, RangeSystem, false);
        }

        /// <summary>
        /// Builds a set of candidate frequencies, then draws them one at a time in random order.
        /// Each one is tested for direct hits and IMD, and every clear one is added to
        /// Coord.RFSystemCollection. An accepted frequency records its own IMD products through
        /// Add_New_IMDHit before the next draw, so later candidates are tested against earlier
        /// acceptances and the random order decides which subset wins. Returns false only when the
        /// user cancels the count-limit prompt.
        /// </summary>
        internal bool RangeSearch(decimal RangeLow, decimal RangeHigh, decimal RangeStep,
            clsCoordination Coord, string sZone, clsSystem RangeSystem, bool NoUI)
        {
            // Raises Calculation_Started through the property setter. It is set back to false
            // before the final return.
            CalculationInProgress = true;

            var decTestFreq = default(decimal);
            var decTotalCount = default(decimal);
            var TestFreqs = new colTestFreq();
            clsSystem NewSystem = null;
            var i = 0;
            var sStatusBar = string.Empty;

            var Timer = new Stopwatch();
            Timer.Start();

            // Turns off hit-text collection, so every test below returns at its first hit; each
            // candidate only needs a yes/no answer.
            blnApproveFreq = false;

            // Cleared first, then refilled by IMDxHits below from the systems currently in the
            // zone.
            Coord.ClearIMDHits();

            // A null or empty zone falls back to the active zone name. The tests below treat an
            // empty zone as every zone, so this narrows the search to a named zone when there is
            // one.
            if (sZone == null || sZone.Length == 0)
                sZone = Coord.ActiveZoneName;

            // Precomputes the 3rd, 5th and three-transmitter products of the existing systems and
            // TV carriers into Coord's hit lists. testIMDx checks each candidate against these
            // lists first when TestRange is true.
            IMDxHits(ref sZone, ref Coord);

            var GeneratedCount = 0; // keep a count of testfreqs generated.
            // Validate that we don't have a range search going wild.

            var Candidate = new clsTestFreq(clsCoordination.GetSingleton().VHFIMD3, clsCoordination.GetSingleton().UHFIMD3,
                clsCoordination.GetSingleton().VHFIMD3tx3, clsCoordination.GetSingleton().UHFIMD3tx3,
                clsCoordination.GetSingleton().VHFIMD5, clsCoordination.GetSingleton().UHFIMD5,
                clsCoordination.GetSingleton().VHFIMD7, clsCoordination.GetSingleton().UHFIMD7,
                clsCoordination.GetSingleton().VHFBANDWIDTH, clsCoordination.GetSingleton().UHFBANDWIDTH, false);
            // Plain range: every step from RangeLow to RangeHigh inclusive becomes a candidate
            // through the one-argument Add. Example: 470.000 to 470.100 by 0.025 gives 470.000,
            // 470.025, 470.050, 470.075 and 470.100, five candidates. A RangeLow above RangeHigh
            // gives none, and the method returns true with nothing placed.
            if (RangeSystem == null)
            {
                // Decimal steps are exact, so RangeHigh itself is reached when the span is a whole
                // number of steps. A step of zero or less never moves decTestFreq past RangeHigh,
                // so the count limit below is then what ends the loop.
                for (decTestFreq = RangeLow; decTestFreq <= RangeHigh; decTestFreq += RangeStep)
                {
                    // Caps the number of candidates. At the cap the user either keeps what was
                    // generated (OK breaks out and the search goes on) or abandons the search
                    // (Cancel).
                    if (GeneratedCount < int.MaxValue)
                    {
                        GeneratedCount++;
                        Candidate = TestFreqs.Add(decTestFreq);
                    }
                    else
                    {
                        if (MessageBox.Show(
                            string.Format(Resources.bascalculationsRangeSearchMessageBoxVal, Environment.NewLine, GeneratedCount),
                            Resources.bascalculationsRangeSearchMessageBoxTitle,
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Question) == DialogResult.Cancel)
                        {
                            // Cancel leaves before anything is tested. Clearing the flag raises
                            // Calculation_Finished for listeners.
                            CalculationInProgress = false;

                            return false;
                        }
                        break;
                    }
                }
            }
            else
            {
                // A system with no presets takes the preset array of its model from
                // Program.PresetModels, looked up by ModelID. A new system of a preset model
                // therefore searches that model's presets instead of a stepped range.
                if (RangeSystem.PresetCount == 0)
                {
                    clsSystem ModelSystem;

                    // probably a new system so grab the defaults
                    ModelSystem = Program.PresetModels[RangeSystem.ModelID];

                    // Only a model with at least one preset replaces the array. Otherwise the
                    // system falls through to the stepped range below.
                    if (ModelSystem != null)
                    {
                        if (ModelSystem.PresetCount > 0)
                            RangeSystem.Preset_Array = ModelSystem.Preset_Array;
                    }
                }

                // Preset list: each preset with a non-zero frequency becomes a candidate carrying
                // its channel and the system's bandwidth, IMD spacings, model and Radcom flag.
                // Indices run from 1 to PresetCount, and zero entries are skipped. RangeLow,
                // RangeHigh and RangeStep are not used on this path.
                if (RangeSystem.PresetCount > 0)
                {
                    // sample can be up to 2000 frequencies long, start by checking those
                    // We'll test the rest after we've found space for the sample.

                    for (i = 1; i <= RangeSystem.PresetCount; i++)
                        if (RangeSystem.PresetFreq(i) > 0m)
                        {
                            Candidate = TestFreqs.Add(RangeSystem.PresetFreq(i),
                                RangeSystem.PresetChannel(i),
                                RangeSystem.Bandwidth,
                                RangeSystem.IM3, RangeSystem.IM3tx3,
                                RangeSystem.IM5, RangeSystem.IM7,
                                RangeSystem.Model,
                                RangeSystem.isRadcom);

                            // Preset candidates carry both the system's ModelID and its status.
                            // The stepped branch below sets only ModelID.
                            Candidate.Guid = RangeSystem.ModelID;
                            Candidate.Status = RangeSystem.Status;
                        }
                }
                else
                {
                    // Stepped range for a system without presets: it steps by
                    // RangeSystem.FreqStep, not RangeStep, and leaves the channel empty.
                    // Recalc_ProcessRetestItems passes the system's own FreqStep as RangeStep too,
                    // so the two agree there.
                    for (decTestFreq = RangeLow; decTestFreq <= RangeHigh; decTestFreq += RangeSystem.FreqStep)
                    {
                        // Same int.MaxValue cap and OK/Cancel prompt as the plain range.
                        if (GeneratedCount < int.MaxValue)
                            GeneratedCount++;
                        else
                        {
                            if (MessageBox.Show(
                                string.Format(Resources.bascalculationsRangeSearchMessageBoxVal, Environment.NewLine, GeneratedCount),
                                Resources.bascalculationsRangeSearchMessageBoxTitle,
                                MessageBoxButtons.OKCancel, MessageBoxIcon.Question) == DialogResult.Cancel)

                                return false;

                            break;
                        }

                        Candidate = TestFreqs.Add(decTestFreq, string.Empty,
                            RangeSystem.Bandwidth, RangeSystem.IM3, RangeSystem.IM3tx3,
                            RangeSystem.IM5, RangeSystem.IM7, RangeSystem.Model, RangeSystem.isRadcom);
                        Candidate.Guid = RangeSystem.ModelID;
                    }
                }
            }

            // The candidate count sets the progress maximum: one IncrementProgressBar call per
            // candidate drawn.
            decTotalCount = TestFreqs.Count;

            // In NoUI mode, used by ReCalculate, no progress or status-bar changes are made. The
            // caller's progress maximum is left as it was.
            if (!NoUI)
            {
                MaxProgressValue = (int)decTotalCount;

                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(0, null));

                // The current status text is saved here and put back when the search ends.
                sStatusBar = StatusBar1Caption;
                StatusBar1Caption = Resources.bascalculationsSbPanel101;
            }

            // The loop ends only when TestFreqs.Count reaches zero, and nothing else in the loop
            // removes entries. Each RandomFreq call therefore has to take its candidate out of the
            // collection.
            while (TestFreqs.Count != 0)
            {
                // Grab a frequency at random.
                Candidate = TestFreqs.RandomFreq;

                // Test the candidate frequency to see if it's interfering with anything.
                if (!(testDirectHit(Candidate, ref Coord) || testIMDx(Candidate.Freq, Candidate.IM3, Candidate.IM3tx3,
                    Candidate.IM5, Coord, sZone, true)))
                {
                    // No problem so add the candidate to the current list.

                    NewSystem = Coord.RFSystemCollection.Add(Candidate.Freq, string.Empty,
                        string.Empty, string.Empty, sZone, true);

                    // The new system gets the candidate's bandwidth, channel, model, IMD spacings
                    // and Radcom flag. Later candidates are then tested against its real bandwidth
                    // and spacings.
                    NewSystem.Bandwidth = Candidate.Bandwidth;
                    NewSystem.Channel = Candidate.Channel;
                    NewSystem.Model = Candidate.Model;
                    NewSystem.IM3 = Candidate.IM3;
                    NewSystem.IM3tx3 = Candidate.IM3tx3;
                    NewSystem.IM5 = Candidate.IM5;
                    NewSystem.IM7 = Candidate.IM7;
                    NewSystem.isRadcom = Candidate.IsRadcom;

                    // When placing for a given system, the new entry inherits that system's
                    // limits, step, presets, zone, assignment and status. A later ReCalculate can
                    // then treat it as a range system again. Zone comes from RangeSystem and
                    // replaces the sZone given to Add.
                    if (RangeSystem != null)
                    {
                        NewSystem.UpperRangeLimit = RangeSystem.UpperRangeLimit;
                        NewSystem.LowerRangeLimit = RangeSystem.LowerRangeLimit;
                        NewSystem.FreqStep = RangeSystem.FreqStep;
                        NewSystem.Range = RangeSystem.Range;
                        NewSystem.Make = RangeSystem.Make;
                        NewSystem.ModelID = RangeSystem.ModelID;
                        NewSystem.Name = RangeSystem.Name;
                        NewSystem.Zone = RangeSystem.Zone;
                        NewSystem.Color = RangeSystem.Color;
                        NewSystem.Assignment = RangeSystem.Assignment;
                        NewSystem.IsPrebuilt = RangeSystem.IsPrebuilt;
                        NewSystem.Preset_Array = RangeSystem.Preset_Array;
                        NewSystem.Status = RangeSystem.Status;

                    }

                    // Records the IMD products the new frequency forms with the TV carriers and
                    // the existing systems. The remaining candidates meet these products through
                    // the TestRange path of testIMDx.
                    Add_New_IMDHit(ref sZone, NewSystem.Freq, ref Coord);
                }

                // One tick per candidate tested, whether or not it was accepted.
                if (!NoUI) IncrementProgressBar();
            }

            Timer.Stop();

            if (!NoUI)
            {
                // Shows the elapsed time as a TimeSpan string after the resource prefix.
                StatusBar2Caption = Resources.bascalculationsSbPanel2 + Timer.Elapsed;
                StatusBar1Caption = sStatusBar;
                // Listview_Update asks listeners to refresh their list of systems. The progress
                // event with 0 then resets the bar.
                PropertyChanged?.Invoke(this,
                    new PropertyChangedEventArgs("Listview_Update"));
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(0, null));
            }

            Candidate = null;
            NewSystem = null;
            TestFreqs = null;
            CalculationInProgress = false;

            return true;
        }

        /// <summary>
        /// Tests one system and, if it passes, adds a clone of it to Coord.RFSystemCollection. With
        /// NoUI false, hits are collected and shown in frmHitList; a conflicting frequency is still
        /// added, as MANUALLY_ACCEPTED, when blnApproved is true after the dialog closes. With NoUI
        /// true, any direct or IMD hit returns false. Returns true only when the system was added.
        /// </summary>
        internal bool TestSingleFreq(clsSystem TestFreq, clsCoordination Coord, bool NoUI = false)
        {
            clsSystem NewSystem = null;

            CalculationInProgress = true;

            // Collects hit descriptions only when a dialog will show them. With the flag false,
            // the tests stop at the first hit.
            blnApproveFreq = (!NoUI)?true:false;
            // Reset before testing. testDirectHit clears it when an existing system sits on
            // exactly the same frequency, and the checks below read it to tell that case apart.
            blnApproved = true;
            // The static list is shared, so entries from the previous test must go before new ones
            // are gathered.
            HitList.Clear();

            // A fresh clsTestFreq is built from the system's frequency, channel, bandwidth, IMD
            // spacings, model and Radcom flag, because testDirectHit works on test-frequency
            // objects.
            if (testDirectHit(clsTestFreq.NewObject(TestFreq.Freq, TestFreq.Channel, 
                TestFreq.Bandwidth, TestFreq.IM3, TestFreq.IM3tx3, TestFreq.IM5, TestFreq.IM7, TestFreq.Model, TestFreq.isRadcom), ref Coord))
            {
                if (!NoUI)
                {
                    // An exact frequency duplicate has already cleared blnApproved, so no dialog
                    // is offered for it. Other direct hits show the collected list.
                    if (blnApproved)
                    {
                        using (var frmHitList = new frmHitList())
                        {
                            frmHitList.ShowDialog();
                        }
                    }
                }
                else
                {
                    CalculationInProgress = false;

                    return false;
                }
            }

            // Refuses the frequency with a beep and a status message whenever blnApproved is false
            // here, as it is after an exact duplicate. In NoUI mode any direct hit has already
            // returned false above.
            if (!blnApproved && !NoUI)
            {
                SystemSounds.Beep.Play();
                StatusBar1Caption = Resources.bascalculationsSbPanel102;
                CalculationInProgress = false;

                return false;
            }


            // IMD test without TestRange, so the precomputed hit lists are not consulted. Only
            // products worked out from the current collection and the TV carriers count, using the
            // system's own Zone.
            if (testIMDx(TestFreq.Freq,
                TestFreq.IM3, TestFreq.IM3tx3,
                TestFreq.IM5, Coord, TestFreq.Zone))
            {
                if (NoUI)
                {
                    CalculationInProgress = false;

                    return false;
                }

                // The collected IMD hits are shown. The frequency goes ahead only if blnApproved
                // is still true when the dialog closes.
                using (var frmHitList = new frmHitList())
                {
                    frmHitList.ShowDialog();
                }

                if (!blnApproved)
                {
                    CalculationInProgress = false;

                    return false;
                }

                // Marks the system as accepted despite IMD conflicts. The clone below is taken
                // before the status reset, so the stored entry keeps this status.
                TestFreq.Status = clsSystem.CoordStatus.MANUALLY_ACCEPTED;
            }

            // Stores TestFreq.Clone() rather than the object passed in, taken while any
            // MANUALLY_ACCEPTED status is still set.
            NewSystem = Coord.RFSystemCollection.Add(TestFreq.Clone());

            // Puts the caller's object back to NORMAL, whatever it held before, now that the clone
            // exists.
            TestFreq.Status = clsSystem.CoordStatus.NORMAL;

            if (!NoUI)
            {
                // Only interactive additions are flagged as candidates.
                NewSystem.isCandidate = true;
            }

            // IMD products are recorded against the active zone name. The name is passed by
            // reference and written back afterwards.
            var sZone = Coord.ActiveZoneName;
            Add_New_IMDHit(ref sZone, NewSystem.Freq, ref Coord);
            Coord.ActiveZoneName = sZone;

            if (!NoUI)
            {
                PropertyChanged?.Invoke(this,
                    new PropertyChangedEventArgs("Listview_Update"));

                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(0, null));
            }

            CalculationInProgress = false;

            return true;
        }

        #endregion // END METHODS

        #region Properties / Fields

        /// <summary>
        /// When true, every test writes a description of each hit to HitList and keeps testing
        /// instead of returning at the first hit. RangeSearch sets it false, and TestSingleFreq
        /// sets it to !NoUI. Being static, it is shared by all instances.
        /// </summary>
        private static bool blnApproveFreq;
        
        /// <summary>
        /// Expected number of IncrementProgressBar calls for the current run. Zero turns progress
        /// reporting off.
        /// </summary>
        private int MaxProgressValue { get; set; }

        /// <summary>
        /// Calls counted since the last reset. Divided by MaxProgressValue, it gives the
        /// percentage.
        /// </summary>
        private int ProgressCounter { get; set; }

        private string _StatusBar1Caption;

        /// <summary>
        /// Start off with a blank caption
        /// </summary>
        public string StatusBar1Caption
        {
            get => _StatusBar1Caption;
            set
            {
                // An equal value returns early, so no PropertyChanged is raised for an unchanged
                // caption.
                if (_StatusBar1Caption == value)
                    return;

                _StatusBar1Caption = value;

                PropertyChanged?.Invoke(this,
                    new PropertyChangedEventArgs(nameof(StatusBar1Caption)));
            }
        }

        private string _StatusBar2Caption;

        /// <summary>
        /// Second status-bar caption, used for elapsed times. Like the first caption, it notifies
        /// only on a real change.
        /// </summary>
        public string StatusBar2Caption
        {
            get => _StatusBar2Caption;
            set
            {
                if (_StatusBar2Caption == value)
                    return;

                _StatusBar2Caption = value;

                PropertyChanged?.Invoke(this,
                    new PropertyChangedEventArgs(nameof(StatusBar2Caption)));
            }
        }

        /// <summary>
        /// One entry for the hit dialog. Order is 0 for direct hits (active zone, DTV, analog
        /// carrier, adjacent system, Radcom). For intermodulation hits it is the IMD order: 3, 5,
        /// or 1 for three-transmitter. Text is a formatted resource string.
        /// </summary>
        public struct HitListItem
        {
            public int Order;
            public string Text;
        }

        private bool _CalculationInProgress;

        /// <summary>
        /// Changes of value raise the pseudo-names Calculation_Started or Calculation_Finished, not
        /// nameof(CalculationInProgress). Setting the same value twice raises nothing.
        /// </summary>
        public bool CalculationInProgress
        {
            get => _CalculationInProgress;
            set
            {
                if (_CalculationInProgress == value)
                    return;

                _CalculationInProgress = value;

                if (value)
                    OnPropertyChanged("Calculation_Started");

                if (!value)
                    OnPropertyChanged("Calculation_Finished");
            }
        }

        protected void OnPropertyChanged(string name)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(name));
        }
        #endregion PROPERTIES / FIELDS

        #region Methods

        #region ReCalculate

        /// <summary>
        /// Static flag read by TestSingleFreq. It is set true before a test, set false by
        /// testDirectHit when an existing system sits on exactly the same frequency, and read again
        /// after frmHitList closes.
        /// </summary>
        public static bool blnApproved;

        /// <summary>
        /// Static, shared list of hit descriptions. It is filled only while blnApproveFreq is true,
        /// and TestSingleFreq clears it at the start of each test.
        /// </summary>
        public static List<HitListItem> HitList = new List<HitListItem>();

        /// <summary>
        /// Scope of a ReCalculate, which also decides what System_Text means. All takes everything,
        /// Zone one zone name, Assignment one zone\assignment pair, and System one frequency
        /// written as text.
        /// </summary>
        public enum System_Level : int
        {
            All = 0,
            Zone,
            Assignment,
            System
        }

        /// <summary>
        /// Takes a copy of the current systems, then clears the collection and the IMD hits. Locked
        /// systems and systems outside the chosen scope are put back untouched. Each remaining
        /// system is retested with TestSingleFreq in NoUI mode; with Force true, all of them go
        /// straight to the retest step. Failed systems that have a range or presets get a range
        /// search. Those still unplaced are kept as NOT_COORDINATED.
        /// </summary>
        internal void ReCalculate(ref clsCoordination Coord, System_Level SystemLevel = System_Level.All,
            string System_Text = "", bool Force = false)
        {
            var Timer = new Stopwatch();
            Timer.Start();
            Coord.SuspendGraphUpdates(true);

            // Save the old collection, we will need it.
            var OriginalCollection = Coord.Store_RFSystems_for_Undo().Clone();

            // blank out the summary and main grids
            Coord.RFSystemCollection.ClearAll();
            // The hit lists are emptied along with the systems. Each RangeSearch in the retest
            // step rebuilds them from the refilled collection through IMDxHits.
            Coord.ClearIMDHits();

            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("Listview_Update"));

            // This is the same object as Coord.RFSystemCollection, so systems added through it
            // land in the live collection.
            var CurrentSystemCollection = Coord.RFSystemCollection;

            // Order matters. Locked systems are moved first, so a locked system is kept even when
            // it lies inside the recalculated scope. What remains in OriginalCollection after both
            // calls is exactly the set to retest.
            ReCalc_RetainLockedItems(OriginalCollection, CurrentSystemCollection);
            ReCalc_SelectItemsToRecalc(SystemLevel, System_Text, OriginalCollection, CurrentSystemCollection);

            // This lets us clone the specific zone/assignment/system to the new collection
            var ReTest = new List<clsSystem>();

            // Fills ReTest with the systems that could not simply be re-added at their old
            // frequency, or with all of them when Force is true.
            Recalc_OriginalCollection(Force, ReTest, OriginalCollection, ref Coord);

            ProgressCounter = 0;

            // Progress restarts for the retest phase. Example: 10 systems back in the collection
            // and 5 to retest give 15 * (int)(15 / 1.5) = 15 * 10 = 150.
            MaxProgressValue = (Coord.RFSystemCollection.Count + ReTest.Count) * (int)((Coord.RFSystemCollection.Count + ReTest.Count) / 1.5);

            // Range systems that find a new frequency are taken out of ReTest inside this call.
            // Whatever is left is added back below.
            Recalc_ProcessRetestItems(OriginalCollection, ReTest, ref Coord);

            foreach (var system in ReTest)
            {
                // Systems that could not be placed are still kept, marked NOT_COORDINATED; one whose
                // frequency a moved range system took is shifted by 0.1 kHz, as Import_Zone does.
                var Kept = system.Clone();
                // The collection is keyed by frequency (Items.ContainsKey), so a second entry at
                // the same value would collide; the loop shifts until the key is free.
                while (Coord.RFSystemCollection.Items.ContainsKey(Kept.Freq))
                    Kept.Increment_Freq_by_Offset();
                Coord.RFSystemCollection.Add(Kept).Status = clsSystem.CoordStatus.NOT_COORDINATED;
            }

            Timer.Stop();
            StatusBar2Caption = $@"{Resources.bascalculationsSbPanel2}{Timer.Elapsed}";

            ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(0, null));

            // Treeview_Init is raised as a pseudo property name so listeners rebuild their tree
            // from the new collection.
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("Treeview_Init"));

            Coord.SuspendGraphUpdates(false);
        } // END ReCalculate

        /// <summary>
        /// Puts every locked system straight into the new collection without testing it. It is then
        /// dropped from OriginalCollection, so the later steps never retest or move it.
        /// </summary>
        private static void ReCalc_RetainLockedItems(colSystem OriginalCollection, colSystem CurrentSystemCollection)
        {
            // Find all the locked frequencies, copy them to the new (empty) collection
            // Make a list of the ones we transfer.

            var tmpList = new List<clsSystem>();

            foreach (var system in OriginalCollection)
                if (system.isLocked)
                {
                    CurrentSystemCollection.Add(system);

                    tmpList.Add(system);
                }

            // Now remove the selected items from the original list
            // They won't be passed to the recalc process if they're locked.

            RemoveItemsFromCollection(OriginalCollection, tmpList);
        } // END ReCalc_RetainLockedItems

        /// <summary>
        /// Puts back every system outside the chosen scope unchanged and removes it from
        /// OriginalCollection, leaving only in-scope systems to retest. With All, nothing is moved.
        /// Example: Zone with System_Text "Main" puts back every system whose Zone is not exactly
        /// "Main".
        /// </summary>
        private static void ReCalc_SelectItemsToRecalc(System_Level SystemLevel, string System_Text, colSystem OriginalCollection, colSystem CurrentSystemCollection)
        {
            if (SystemLevel != System_Level.All)
            {
                var tmpList = new List<clsSystem>();

                if (SystemLevel == System_Level.Zone)
                {
                    foreach (var system in OriginalCollection)
                    {
                        if (system.Zone != System_Text)
                        {
                            CurrentSystemCollection.Add(system);

                            tmpList.Add(system);
                        }
                    }
                }
                else if (SystemLevel == System_Level.Assignment)
                {
                    // System_Text must be a zone and an assignment joined by a backslash, for
                    // example "Main\Wireless". Text without a backslash leaves splitResult with
                    // one element, and reading [1] then throws IndexOutOfRangeException. Text
                    // after a second backslash is ignored.
                    string[] path = { @"\" };

                    var splitResult = System_Text.Split(path, StringSplitOptions.None);
                    var Zone = splitResult[0];
                    var Assignment = splitResult[1];

                    foreach (var system in OriginalCollection)
                    {
                        // A system is in scope only when both zone and assignment match; either
                        // mismatch puts it back.
                        if (!(system.Zone == Zone & system.Assignment == Assignment))
                        {
                            CurrentSystemCollection.Add(system);

                            tmpList.Add(system);
                        }
                    }
                }
                else if (SystemLevel == System_Level.System)
                {
                    foreach (var system in OriginalCollection)
                    {
                        // System_Text is parsed with the invariant culture, so the decimal point
                        // must be '.', as in "470.125". It is parsed again for each system, and a
                        // non-numeric value throws FormatException. Every system at a different
                        // frequency is put back.
                        if (system.Freq != decimal.Parse(System_Text, CultureInfo.InvariantCulture))
                        {
                            CurrentSystemCollection.Add(system);

                            tmpList.Add(system);
                        }
                    }
                }

                // Removal happens after the loops, so OriginalCollection is not changed while it
                // is being enumerated.
                RemoveItemsFromCollection(OriginalCollection, tmpList);
            }
        } // END ReCalc_SelectItemsToRecalc

        private static void RemoveItemsFromCollection(colSystem OriginalCollection, List<clsSystem> tmpList)
        {
            foreach (var system in tmpList)
            {
                OriginalCollection.Remove(system);
            }
        } // END RemoveItemsFromCollection

        /// <summary>
        /// Splits the remaining systems. With Force, every one goes to ReTest untested. Otherwise
        /// each runs through TestSingleFreq in NoUI mode, which re-adds a clone at the old
        /// frequency when it passes, and only failures go to ReTest. Systems are tested in
        /// collection order, so earlier ones claim their frequency first.
        /// </summary>
        private void Recalc_OriginalCollection(bool Force, List<clsSystem> ReTest, colSystem OriginalCollection,
            ref clsCoordination Coord)
        {
            if (Force)
            {
                // copy everything to retest
                foreach (var system in OriginalCollection)
                    ReTest.Add(system);
            }
            else
            {
                // Test each system against the current list
                foreach (var system in OriginalCollection)
                {
                    // The status is set to NORMAL for the test and put back only on failure. A
                    // passing system's stored clone is therefore taken while it is NORMAL.
                    var oCoordStatus = system.Status;

                    system.Status = clsSystem.CoordStatus.NORMAL;

                    if (!TestSingleFreq(system, Coord, true))
                    {
                        system.Status = oCoordStatus;

                        ReTest.Add(system);
                    }
                    IncrementProgressBar();
                }
            }
        } // END Recalc_OriginalCollection

        /// <summary>
        /// Tries to place each failed system anew. Range and preset systems get a NoUI RangeSearch
        /// over their own limits and step; plain systems stay in ReTest untouched. Systems placed
        /// successfully are removed from ReTest at the end, so the caller adds only the rest back
        /// as NOT_COORDINATED.
        /// </summary>
        private void Recalc_ProcessRetestItems(colSystem OriginalCollection, List<clsSystem> ReTest,
            ref clsCoordination Coord)
        {
            //Retests frequencies

            // sort the frequencies in ascending order
            ReTest.Sort(OriginalCollection);

            var removeSystems = new List<clsSystem>();

            foreach (var system in ReTest)
            {
                // Don't want the user to undelete settings, so they get changed too
                // therefore we need to save the old status to keep the state the same
                var oCoordStatus = system.Status;

                // RangeSearch copies RangeSystem.Status onto every system it places, so the new
                // entries come out as CHANGED. The saved status is put back on the ReTest entry
                // afterwards.
                system.Status = clsSystem.CoordStatus.CHANGED;


                // A system counts as a range when its limits differ, its step is non-zero and the
                // limits aren't both zero; 470 to 608 by 0.025 qualifies. A single-frequency
                // system with equal limits does not. Any preset makes it a range regardless.
                var isRange = false;
                if (system.LowerRangeLimit != system.UpperRangeLimit)
                    isRange = (system.FreqStep != 0m) && (!(system.LowerRangeLimit == 0m & system.UpperRangeLimit == 0m));

                if (system.PresetCount > 0m)
                    isRange = true;

                if (isRange)
                {
                    clsSystem RangeSystem = system;

                    // NoUI search from LowerRangeLimit to UpperRangeLimit with the system's own
                    // step. Passing the system as RangeSystem means its presets are used when it
                    // has any. Every clear candidate is placed, not just one.
                    var testResult = RangeSearch(system.LowerRangeLimit, system.UpperRangeLimit,
                        system.FreqStep, Coord, system.Zone, RangeSystem, true);


                    // Success needs both a true result and a Candidate_Count above zero. Then one
                    // candidate, picked by Random_Candidate, has its isCandidate flag cleared, the
                    // IMD hit lists are cleared, and the system is queued for removal from ReTest.
                    if (testResult && Coord.RFSystemCollection.Candidate_Count > 0)
                    {
                        Coord.RFSystemCollection.Random_Candidate().isCandidate = false;
                        Coord.ClearIMDHits();
                        removeSystems.Add(system);
                    }
                }

                system.Status = oCoordStatus;

                IncrementProgressBar();
            }

            //If no errors found, no need to keep on testing, so remove any systems that were found
            foreach (var system in removeSystems)
            {
                // Removal waits until after the foreach, because List<T> throws
                // InvalidOperationException if it is changed during enumeration.
                ReTest.RemoveAt(ReTest.IndexOf(system));
            }
        } // END Recalc_ProcessRetestItems

        /// <summary>
        /// Raises ProgressChanged only when the percentage is a multiple of onevery and the call
        /// count is a multiple of 10. Example: MaxProgressValue 150 makes onevery 10. Counter 30
        /// gives (int)(30 / 150 * 100) = 20, both conditions hold, and 20 is reported. Counter 15
        /// gives 10%, but 15 is not a multiple of 10, so nothing is raised.
        /// </summary>
        private void IncrementProgressBar()
        {
            if (MaxProgressValue == 0)
                return;

            ProgressCounter++;

            var onevery = MaxProgressValue > 10000 ? 100 : 10;  ////Let 10 ticks by first, then use 100th part

            var currentprogress = (int)((double)ProgressCounter / MaxProgressValue * 100);

            if (currentprogress % onevery == 0 && ProgressCounter % 10 == 0)
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(currentprogress, null));
        }
        #endregion ReCalculate

        #region testIMD

        /// <summary>
        /// Overload used by TestSingleFreq. It skips the precomputed hit lists and uses only
        /// products worked out from the current systems and TV carriers.
        /// </summary>
        private static bool testIMDx(decimal TestFreq, decimal TestIMD3, decimal TestIMD3TX3, decimal TestIMD5,
            clsCoordination Coord, string sZone)
        {
            return testIMDx(TestFreq, TestIMD3, TestIMD3TX3, TestIMD5, Coord, sZone, false);
        }

        /// <summary>
        /// Returns true when TestFreq suffers or causes intermodulation with the systems in sZone
        /// or the TV carriers. Checks run in this order: precomputed hit lists (TestRange only),
        /// TV-with-TV products on the candidate, candidate-with-TV products on existing systems,
        /// then for each existing system inside the window its TV products on the candidate,
        /// two-transmitter products with every other system, and three-transmitter products with
        /// every pair. With blnApproveFreq false the first hit returns true; otherwise every check
        /// runs and the accumulated flag is returned.
        /// </summary>
        private static bool testIMDx(decimal TestFreq, decimal TestIMD3, decimal TestIMD3TX3, decimal TestIMD5,
            clsCoordination Coord, string sZone,
            bool TestRange)
        {
            // Set by reference inside every helper that finds a hit. It is what the method returns
            // when blnApproveFreq lets testing run to the end.
            var value = false;

            clsSystem SearchSystem = null;
            clsSystem objIMDXHit = null;

            // Get a list of the working frequencies from the spectrum grid.
            var SpectrumFreqs = Coord.RFSystemCollection.ToList();

            int i;
            int j;
            var k = 0;

            // The hit lists hold product frequencies built from existing systems, and each lookup
            // passes the candidate's own spacing for that order. These returns ignore
            // blnApproveFreq and add nothing to HitList. RangeSearch is the caller that passes
            // TestRange true.
            if (TestRange)
            {
                if (Coord.TestIMD3)
                    if (Coord.IMD3hits.ContainsHits(TestFreq, TestIMD3))
                        return true; // forget the rest
                if (Coord.TestIMD3tx3)
                    if (Coord.IMD3tx3hits.ContainsHits(TestFreq, TestIMD3TX3))
                        return true; // forget the rest
                if (Coord.TestIMD5)
                    if (Coord.IMD5hits.ContainsHits(TestFreq, TestIMD5))
                        return true; // forget the rest
            }


            // Products of two TV carriers landing on the candidate.
            if (Test_TV1_and_TV2_on_Candidate(ref value, TestFreq, TestIMD3, TestIMD5, ref Coord))
                if (!blnApproveFreq)
                    return true; // forget the rest

            // Products of the candidate and a TV carrier landing on an existing system in the
            // zone.
            if (Test_Candidate_and_TV_on_Existing_Freqs(ref value, TestFreq, sZone, ref Coord))
                if (!blnApproveFreq)
                    return true; // forget the rest

            SearchSystem = new clsSystem();

            decimal SearchFreq = default;

            // Outer loop: each existing system (SearchSystem) as one partner of the candidate.
            // Systems in other zones are skipped only when sZone has a value; a null or empty zone
            // compares against every system.
            for (i = 0; i < SpectrumFreqs.Count; i++)
            {
                SearchSystem = SpectrumFreqs[i];
                SearchFreq = SearchSystem.Freq;

                if (SearchSystem.Zone != sZone)
                    if (sZone != null && sZone.Length != 0)
                        continue;

                // Only systems inside the candidate's IMD window go on. With the window disabled,
                // testIMDWindow returns true for every pair, so every system does.
                if (testIMDWindow(TestFreq, SearchFreq, Coord.EnableIMDWindow, Coord.IMDWindow,
                    Coord.IMDWindow_3TX3))
                {
                    // A TV carrier and this system forming a product on the candidate. The
                    // model-and-name string is built for the hit text.
                    if (Test_Existing_and_TV_on_Candidate_Freqs(ref value, TestFreq, TestIMD3, TestIMD5, SearchFreq,
                        " (" + SearchSystem.Model + ") " + SearchSystem.Name, ref Coord))
                        if (!blnApproveFreq)
                            return true; // forget the rest


                    var GhostSearchFreq = default(decimal);

                    objIMDXHit = new clsSystem();

                    // Inner loop: every system again as a second partner (GhostSearchFreq),
                    // SearchSystem included. The helpers reject equal frequencies.
                    for (j = 0; j < SpectrumFreqs.Count; j++)
                    {
                        objIMDXHit = SpectrumFreqs[j];

                        GhostSearchFreq = objIMDXHit.Freq;

                        if (objIMDXHit.Zone != sZone)
                            if (sZone != null && sZone.Length != 0)
                                continue;

                        // The candidate, search and ghost frequencies must all lie within one
                        // window of each other before two-transmitter products are worked out.
                        if (testIMDWindow(TestFreq, SearchFreq, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3, GhostSearchFreq))
                        {
                            // Candidate as victim: 2*Search - Ghost must land within TestIMD3 of
                            // it. Example: Search 470.500 and Ghost 470.000 give 471.000, a hit
                            // for a candidate at 471.010 with spacing 0.025.
                            if (Coord.TestIMD3)
                            {
                                if (Discrete_TwoTX_IMDxTest(ref value, 3, TestFreq, TestIMD3, " Test", SearchFreq,
                                    " (" + SearchSystem.Model + ") " + SearchSystem.Name, GhostSearchFreq,
                                    " (" + objIMDXHit.Model + ") " + objIMDXHit.Name))
                                    if (!blnApproveFreq)
                                        return true; // forget the rest
                            }

                            // Fifth-order version, 3*Search - 2*Ghost. Search 470.500 and Ghost
                            // 470.000 give 471.500.
                            if (Coord.TestIMD5)
                            {
                                if (Discrete_TwoTX_IMDxTest(ref value, 5, TestFreq, TestIMD5, " Test", SearchFreq,
                                    " (" + SearchSystem.Model + ") " + SearchSystem.Name, GhostSearchFreq,
                                    " (" + objIMDXHit.Model + ") " + objIMDXHit.Name))
                                    if (!blnApproveFreq)
                                        return true; // forget the rest
                            }

                            // Ghost as victim: 2*Test - Search and 2*Search - Test are both
                            // checked against GhostSearchFreq with the ghost's own IM3 spacing. A
                            // candidate that would hurt an existing system is caught here.
                            if (Coord.TestIMD3)
                            {
                                if (Dual_TwoTX_IMDxTest(ref value, 3, GhostSearchFreq, objIMDXHit.IM3,
                                    " (" + objIMDXHit.Model + ") " + objIMDXHit.Name, TestFreq, " Test", SearchFreq,
                                    " (" + SearchSystem.Model + ") " + SearchSystem.Name))
                                    if (!blnApproveFreq)
                                        return true; // forget the rest
                            }

                            // Fifth-order version with the ghost's IM5 spacing: 3*Test - 2*Search
                            // and 3*Search - 2*Test.
                            if (Coord.TestIMD5)
                            {
                                if (Dual_TwoTX_IMDxTest(ref value, 5, GhostSearchFreq, objIMDXHit.IM5,
                                    " (" + objIMDXHit.Model + ") " + objIMDXHit.Name, TestFreq, " Test", SearchFreq,
                                    " (" + SearchSystem.Model + ") " + SearchSystem.Name))
                                    if (!blnApproveFreq)
                                        return true; // forget the rest
                            }

                            if (Coord.TestIMD3)
                            {
                                if (Discrete_TwoTX_IMDxTest(ref value, 3, GhostSearchFreq, objIMDXHit.IM3,
                                    " (" + objIMDXHit.Model + ") " + objIMDXHit.Name, GhostSearchFreq,
                                    " (" + objIMDXHit.Model + ") " + objIMDXHit.Name, TestFreq, " Test"))
                                    if (!blnApproveFreq)
                                        return true; // forget the rest
                            }

                            if (Coord.TestIMD5)
                            {
                                if (Discrete_TwoTX_IMDxTest(ref value, 5, GhostSearchFreq, objIMDXHit.IM5,
                                    " (" + objIMDXHit.Model + ") " + objIMDXHit.Name, GhostSearchFreq,
                                    " (" + objIMDXHit.Model + ") " + objIMDXHit.Name, TestFreq, " Test"))
                                    if (!blnApproveFreq)
                                        return true; // forget the rest
                            }
                        }

                        var GhostIMDFreq3TX3 = default(decimal);

                        // Three-transmitter products need a third existing system (k2). They run
                        // only when 3TX3 testing is on, which makes a triple loop over the
                        // collection for each candidate.
                        if (Coord.TestIMD3tx3)
                        {
                            var k2 = new clsSystem();

                            for (k = 0; k < SpectrumFreqs.Count; k++)
                            {
                                k2 = SpectrumFreqs[k];

                                GhostIMDFreq3TX3 = k2.Freq;

                                // All three existing frequencies must differ; any repeat skips
                                // this k2.
                                if (!(SearchFreq == GhostSearchFreq || SearchFreq == GhostIMDFreq3TX3 ||
                                      GhostSearchFreq == GhostIMDFreq3TX3))
                                {
                                    if (k2.Zone != sZone)
                                        if (sZone != null && sZone.Length != 0)
                                            continue;

                                    // Order 1 selects IMDWindow_3TX3, and the window is checked
                                    // even when the normal window is disabled. All four
                                    // frequencies must fit inside it.
                                    if (testIMDWindow(TestFreq, SearchFreq, Coord.EnableIMDWindow,
                                        Coord.IMDWindow, Coord.IMDWindow_3TX3, GhostSearchFreq, 1,
                                        GhostIMDFreq3TX3))
                                    {
                                        // Search system as victim with its IM3tx3 spacing: Test +
                                        // Ghost - k2. Example: 470 + 472 - 471 = 471, a hit for a
                                        // search system at 471.000.
                                        if (Discrete_ThreeTX_IMDxTest(ref value, 1, SearchFreq, SearchSystem.IM3tx3,
                                            " (" + SearchSystem.Model + ") " + SearchSystem.Name, TestFreq,
                                            " Test", GhostSearchFreq, " (" + objIMDXHit.Model + ") " + objIMDXHit.Name,
                                            GhostIMDFreq3TX3, " (" + k2.Model + ") " + k2.Name))
                                            if (!blnApproveFreq)
                                                return true; // forget the rest

                                        // Search system as victim of Ghost + k2 - Test, tried only
                                        // when k2 is below the ghost.
                                        if (k2.Freq < GhostSearchFreq)
                                            if (Discrete_ThreeTX_IMDxTest(ref value, 1, SearchFreq,
                                                SearchSystem.IM3tx3, " (" + SearchSystem.Model + ") " + SearchSystem.Name,
                                                GhostSearchFreq, " (" + objIMDXHit.Model + ") " + objIMDXHit.Name,
                                                GhostIMDFreq3TX3, " (" + k2.Model + ") " + k2.Name, TestFreq, " Test"))
                                                if (!blnApproveFreq)
                                                    return true; // forget the rest
                                        // Candidate as victim with TestIMD3TX3: Search + Ghost -
                                        // k2, tried only when the search system is below the
                                        // ghost.
                                        if (SearchSystem.Freq < GhostSearchFreq)
                                            if (Discrete_ThreeTX_IMDxTest(ref value, 1, TestFreq, TestIMD3TX3,
                                                " Test", SearchFreq, " (" + SearchSystem.Model + ") " + SearchSystem.Name,
                                                GhostSearchFreq, " (" + objIMDXHit.Model + ") " + objIMDXHit.Name,
                                                GhostIMDFreq3TX3, " (" + k2.Model + ") " + k2.Name))
                                                if (!blnApproveFreq)
                                                    return true; // forget the rest
                                    } // END testIMDWindow
                                } // END SearchFreq / GhostSearchFreq / GhostIMDFreq3TX3 test
                            }
                            k2 = null;
                        } // END Coord.TestIMD3tx3
                    } // END For GhostSearch
                } // END testIMDWindow
            }

            SearchSystem = null;
            objIMDXHit = null;

            return value;
        }

        #region Direct Hit

        /// <summary>
        /// Direct hit against the active spectrum plan, checked only when TestActiveSpectrum is on.
        /// A frequency inside any deny zone is a hit; otherwise a frequency inside no zone at all
        /// is a hit. Zone edges are inclusive. With testing on and no zones defined, every
        /// frequency counts as outside and is reported.
        /// </summary>
        private static bool testIsOutsideActiveZone(decimal TestFreq, colActiveSpectrumZones Active_Zones,
            bool TestActiveSpectrum)
        {
            // Search for Active Spectrum collision
            // all negative carriers
            var returnVal = false;

            if (TestActiveSpectrum)
            {
                // Deny zones win: a frequency inside both a deny zone and an allow zone is a hit.
                // The hit text names the first matching deny zone.
                var Denies = from clsActiveSpectrumZone Zone in Active_Zones.ToList
                             where TestFreq >= Zone.StartFreq & TestFreq <= Zone.EndFreq & Zone.Deny == true
                             select Zone;

                if (Denies.Count() > 0)
                {
                    returnVal = true;

                    // Add to an array
                    // that gets passed back to frmHitlist.
                    // AV hit is the top hit.
                    if (blnApproveFreq)
                    {
                        var objHitList = new HitListItem();

                        objHitList.Order = 0;
                        objHitList.Text = string.Format(Resources.bascalculationsInDenyRange,
                            TestFreq.ToString("##0.000##"), Denies.First().Name);

                        HitList.Add(objHitList);
                    }
                }
                
                // Allowed Inside Active Zone: 
                if (!returnVal)
                {
                    // Search for Active Spectrum collision
                    var results = from clsActiveSpectrumZone Zone in Active_Zones.ToList
                                  where TestFreq >= Zone.StartFreq & TestFreq <= Zone.EndFreq
                                  select Zone;

                    // No zone of any kind contains the frequency.
                    if (results.Count() <= 0)
                    {
                        returnVal = true;

                        // Add to an array
                        // that gets passed back to frmHitlist.
                        // AV hit is the top hit.
                        if (blnApproveFreq)
                        {
                            var objHitList = new HitListItem();

                            objHitList.Order = 0;
                            objHitList.Text = string.Format(Resources.bascalculationsNotInActiveRange,
                                TestFreq.ToString("##0.000##"));

                            HitList.Add(objHitList);
                        }
                    }
                }
            }


            return returnVal;
            // Return True Means Not Allowed on a Deny or outside Active Zones
        }

        /// <summary>
        /// Hit when the candidate's band, TestFreq ± TestBandwidth/2, touches any DTV station's
        /// Lowbound..Highbound, edges included. Example: 470.100 with bandwidth 0.200 spans
        /// 470.000..470.200 and misses a station starting at 470.226. With bandwidth 0.300 it
        /// reaches 470.250 and hits. The text names the first matching station's channel.
        /// </summary>
        private static bool testIsDTVDirectHit(decimal TestFreq, decimal TestBandwidth, ref colDTV DTVCollection)
        {
            var returnVal = false;


            var results = from clsDTV station in DTVCollection.ToList
                          where TestFreq + TestBandwidth / 2 >= station.Lowbound &&
                                TestFreq - TestBandwidth / 2 <= station.Highbound
                          select station;

            if (results.Count() > 0)
            {
                returnVal = true;

                // Add to an array
                // that gets passed back to frmHitlist.
                // DTV hit is the top hit.
                if (blnApproveFreq)
                {
                    var objHitList = new HitListItem();

                    objHitList.Order = 0;
                    objHitList.Text = string.Format(Resources.bascalculationsHit01, TestFreq.ToString("##0.000##"),
                        results.First().Channel);

                    HitList.Add(objHitList);
                }
            }


            return returnVal;
        }

        /// <summary>
        /// For each analog channel, the candidate's band is compared with guard bands around the
        /// picture carrier (PictureLowSep below, PictureHighSep above), the color carrier
        /// (±ColorSep) and the sound carrier (±clsNTSC.SoundBandwidth). Without blnApproveFreq the
        /// first hit returns. With it, every channel and carrier is checked and each hit recorded.
        /// </summary>
        private static bool testIsNTSCDirectHit(ref decimal TestFreq, decimal TestFreqLow, decimal TestFreqHigh,
            ref colNTSC NTSCCollection, ref clsCoordination Coord)
        {
            var returnVal = false;

            foreach (clsNTSC oNTSC in NTSCCollection.ToList)
            {
                var SearchFreqLow = oNTSC.Picture - Coord.PictureLowSep;
                var SearchFreqHigh = oNTSC.Picture + Coord.PictureHighSep;

                var blnTestIsBad = false; // a flag to hit the exit statement

                // Together, the four endpoint tests mean the two closed intervals overlap: one
                // contains an end of the other. Example: search 59.65..59.85 and test 59.80..60.00
                // overlap because 59.85 lies in the test band. Touching edges also count.
                if (SearchFreqLow >= TestFreqLow && SearchFreqLow <= TestFreqHigh)
                    blnTestIsBad = true;

                if (SearchFreqHigh >= TestFreqLow && SearchFreqHigh <= TestFreqHigh)
                    blnTestIsBad = true;

                if (TestFreqLow >= SearchFreqLow && TestFreqLow <= SearchFreqHigh)
                    blnTestIsBad = true;

                if (TestFreqHigh >= SearchFreqLow && TestFreqHigh <= SearchFreqHigh)
                    blnTestIsBad = true;

                if (blnTestIsBad)
                {
                    returnVal = true;

                    // Add to an array
                    // that gets passed back to frmHitlist.
                    // NTSC hit is the top hit.
                    if (blnApproveFreq)
                    {
                        var objHitList = new HitListItem();

                        objHitList.Order = 0;
                        objHitList.Text = string.Format(Resources.bascalculationsHit02, oNTSC.Picture.ToString("###.000"), oNTSC.Channel,
                            TestFreq.ToString("##0.000##"), (TestFreq - oNTSC.Picture).ToString("###.000"));

                        HitList.Add(objHitList);
                    }
                    else
                    {
                        return returnVal;
                    }
                }


                // The color guard band is tested only when color-carrier testing is on. Picture
                // and sound bands are tested regardless of that setting.
                if (Coord.TestColorCarrier)
                {
                    SearchFreqLow = oNTSC.Color - Coord.ColorSep;
                    SearchFreqHigh = oNTSC.Color + Coord.ColorSep;

                    blnTestIsBad = false; // a flag to hit the exit statement

                    if (SearchFreqLow >= TestFreqLow && SearchFreqLow <= TestFreqHigh)
                        blnTestIsBad = true;

                    if (SearchFreqHigh >= TestFreqLow && SearchFreqHigh <= TestFreqHigh)
                        blnTestIsBad = true;

                    if (TestFreqLow >= SearchFreqLow && TestFreqLow <= SearchFreqHigh)
                        blnTestIsBad = true;

                    if (TestFreqHigh >= SearchFreqLow && TestFreqHigh <= SearchFreqHigh)
                        blnTestIsBad = true;

                    if (blnTestIsBad)
                    {
                        returnVal = true;

                        // Add to an array
                        // that gets passed back to frmHitlist.
                        // NTSC Color hit is the top hit.
                        if (blnApproveFreq)
                        {
                            var objHitList = new HitListItem();

                            objHitList.Order = 0;
                            objHitList.Text = string.Format(Resources.bascalculationsHit03, oNTSC.Color.ToString("###.000"), 
                                oNTSC.Channel, TestFreq.ToString("##0.000##"), (oNTSC.Color - TestFreq).ToString("##0.000##"));

                            HitList.Add(objHitList);
                        }
                        else
                        {
                            return returnVal;
                        }
                    }
                }


                SearchFreqLow = oNTSC.Sound - clsNTSC.SoundBandwidth;
                SearchFreqHigh = oNTSC.Sound + clsNTSC.SoundBandwidth;

                blnTestIsBad = false; // a flag to hit the exit statement

                if (SearchFreqLow >= TestFreqLow && SearchFreqLow <= TestFreqHigh)
                    blnTestIsBad = true;

                if (SearchFreqHigh >= TestFreqLow && SearchFreqHigh <= TestFreqHigh)
                    blnTestIsBad = true;

                if (TestFreqLow >= SearchFreqLow && TestFreqLow <= SearchFreqHigh)
                    blnTestIsBad = true;

                if (TestFreqHigh >= SearchFreqLow && TestFreqHigh <= SearchFreqHigh)
                    blnTestIsBad = true;

                if (blnTestIsBad)
                {
                    returnVal = true;

                    // Add to an array
                    // that gets passed back to frmHitlist.
                    // NTSC Sound hit is the top hit.
                    if (blnApproveFreq)
                    {
                        var objHitList = new HitListItem();

                        objHitList.Order = 0;
                        objHitList.Text = string.Format(Resources.bascalculationsHit04, oNTSC.Sound.ToString("###.000"), oNTSC.Channel,
                            TestFreq.ToString("##0.000##"), (oNTSC.Sound - TestFreq).ToString("##0.000##"));

                        HitList.Add(objHitList);
                    }
                    else
                    {
                        return returnVal;
                    }
                }
            }

            return returnVal;
        }

        /// <summary>
        /// Radcom pairs conflict when one frequency is three times the other within ±0.005, checked
        /// both ways round. Example: for 150.000 and 450.003, 3 * 150.000 = 450.000 lies within
        /// 449.998..450.008, so the flag becomes true. The text gives the lower frequency, the
        /// offset |450.003 - 450.000| = 0.003, and the higher frequency.
        /// </summary>
        private static bool testDirectHit_Radcom(clsTestFreq TestSystem, clsSystem SearchSystem)
        {
            //returns true when it finds one.  Used to call other DirectHit functions
            var blnApproved_Radcom = false;

            if (TestSystem.Freq * 3 >= SearchSystem.Freq - 0.005m &&
                TestSystem.Freq * 3 <= SearchSystem.Freq + 0.005m)
                blnApproved_Radcom = true;

            if (SearchSystem.Freq * 3 >= TestSystem.Freq - 0.005m &&
                SearchSystem.Freq * 3 <= TestSystem.Freq + 0.005m)
                blnApproved_Radcom = true;

            if (blnApproveFreq & blnApproved_Radcom)
            {
                decimal LowFreq;
                decimal HighFreq;

                // The hit text always puts the lower frequency first, whichever side it came from.
                if (TestSystem.Freq < SearchSystem.Freq)
                {
                    LowFreq = TestSystem.Freq;
                    HighFreq = SearchSystem.Freq;
                }
                else
                {
                    LowFreq = SearchSystem.Freq;
                    HighFreq = TestSystem.Freq;
                }

                var objHitList = new HitListItem();

                objHitList.Order = 0;
                objHitList.Text = string.Format(Resources.bascalculationsHit_Radcom, LowFreq.ToString("##0.000##"), 
                    Math.Abs(HighFreq - LowFreq * 3).ToString("##0.000##"), HighFreq.ToString("##0.000##"));

                HitList.Add(objHitList);
            } // END blnApproveFreq And blnApproved_Radcom

            return blnApproved_Radcom;
        } // END testDirectHit_Radcom

        /// <summary>
        /// Runs the non-IMD checks on one test frequency and returns true if any of them hits. The
        /// checks are the active-zone plan, DTV stations, analog carriers, then every existing
        /// system in every zone by bandwidth overlap, plus the Radcom rule when both sides are
        /// Radcom. Every category runs even after a hit; blnApproveFreq only decides whether
        /// descriptions are added to HitList.
        /// </summary>
        private static bool testDirectHit(clsTestFreq TestSystem, ref clsCoordination Coord)
        {
            //Low / High Bounds of test frequency
            var TestFreq = default(decimal);
            var TestFreqLow = default(decimal);
            var TestFreqHigh = default(decimal);

            var TestBW = default(decimal);

            // Bandwidth and Step Frequency
            decimal SearchFreq = default;
            decimal SearchBW;

            var SearchFreqLow = default(decimal);
            var SearchFreqHigh = default(decimal);

            clsSystem SearchSystem;

            var i = 0;
            var SpectrumFreqCount = 0;


            var testIMDx_NTSC = false;
            var testIMDx_DTV = false;
            var testIMDx_Direct = false;
            var testResult = false;

            TestFreq = TestSystem.Freq;
            TestBW = TestSystem.Bandwidth;

            // Starting value of the combined result; each later check can only turn it on.
            testIMDx_Direct = testIsOutsideActiveZone(TestFreq, Coord.Active_Zones, Coord.TestActiveSpectrum);

            // Copied to a local because the helper takes the collection by ref, and a property
            // can't be passed by ref.
            var DTVCollection = Coord.DTVCollection;
            testIMDx_DTV = testIsDTVDirectHit(TestFreq, TestBW, ref DTVCollection);
            if (testIMDx_DTV == true) testIMDx_Direct = true;

            // FCC Rule to move start of NTSC +/- 1 frequency at +/- 1/2 bandwidth.

            decimal TestBW_HalfBandwidth = TestBW / 2;

            // The test band is centred on the frequency. Example: 500.000 with bandwidth 0.150
            // spans 499.925..500.075.
            TestFreqLow = TestFreq - TestBW_HalfBandwidth;
            TestFreqHigh = TestFreq + TestBW_HalfBandwidth;


            var NTSCCollection = Coord.NTSCCollection;
            testIMDx_NTSC = testIsNTSCDirectHit(ref TestFreq, TestFreqLow, TestFreqHigh, ref NTSCCollection,
                ref Coord);

            if (testIMDx_NTSC)
                testIMDx_Direct = true;


            SearchSystem = new clsSystem();

            // Snapshot of every system in every zone; direct hits use no zone filter.
            var SearchSystemCollection_ToList = Coord.RFSystemCollection.ToList();

            SpectrumFreqCount = SearchSystemCollection_ToList.Count;


            for (i = 0; i < SpectrumFreqCount; i++)
            {
                testResult = false;

                SearchSystem = SearchSystemCollection_ToList[i];

                SearchFreq = SearchSystem.Freq;

                // An exact frequency match is a hit of its own kind. It clears the static
                // blnApproved, which TestSingleFreq reads to refuse the frequency, skips the
                // overlap checks and adds no text to HitList.
                if (SearchFreq == TestFreq)
                {
                    blnApproved = false;


                    testIMDx_Direct = true;
                }
                else
                {
                    SearchBW = SearchSystem.Bandwidth;


                    // + / - 1 step at 1/2 bandwidths
                    SearchFreqLow = SearchFreq - SearchBW / 2;
                    SearchFreqHigh = SearchFreq + SearchBW / 2;

                    // Adjacent-system hit when the two bands overlap, edges included. Example: an
                    // existing 500.100 with bandwidth 0.100 spans 500.050..500.150, which overlaps
                    // a test band of 499.925..500.075.
                    if (SearchFreqLow >= TestFreqLow && SearchFreqLow <= TestFreqHigh)
                        testResult = true;

                    if (SearchFreqHigh >= TestFreqLow && SearchFreqHigh <= TestFreqHigh)
                        testResult = true;

                    if (TestFreqLow >= SearchFreqLow && TestFreqLow <= SearchFreqHigh)
                        testResult = true;

                    if (TestFreqHigh >= SearchFreqLow && TestFreqHigh <= SearchFreqHigh)
                        testResult = true;

                    if (testResult)
                        testIMDx_Direct = true;

                    if (blnApproveFreq & testResult)
                    {
                        var objHitList = new HitListItem();

                        objHitList.Order = 0;
                        objHitList.Text = string.Format(Resources.bascalculationsHit05,
                            TestFreq.ToString("##0.000##"), SearchFreq.ToString("##0.000##"), 
                            (SearchFreq - TestFreq).ToString("##0.000##"), SearchSystem.Zone, SearchSystem.Assignment);

                        HitList.Add(objHitList);
                    }
                }

                // The Radcom rule runs only when both the candidate and the existing system are
                // Radcom.
                if (TestSystem.IsRadcom)
                {
                    if (SearchSystem.isRadcom)
                    {
                        testIMDx_Direct |= testDirectHit_Radcom(TestSystem, SearchSystem);
                    }
                }
            }

            SearchSystem = null;

            return testIMDx_Direct;
        }

        #endregion

        /// <summary>
        /// True when all the given frequencies lie within one window of each other; a pair exactly
        /// one window apart fails. F3 or F4 of zero means not given, and F4 counts only when F3 is
        /// given. Order 1 uses IMDWindow_3tx3 and is checked even when EnableIMDWindow is false;
        /// any other order returns true at once when the window is disabled. Example: window 10
        /// with 470, 475 and 481 fails, because 481 - 470 = 11.
        /// </summary>
        private static bool testIMDWindow(decimal F1, decimal F2, bool EnableIMDWindow, decimal IMDWindow,
            decimal IMDWindow_3tx3, decimal F3 = 0m, int Order = 0, decimal F4 = 0m)
        {
            if (EnableIMDWindow == false && Order != 1)
                return true;

            var wVal = Order == 1 ? IMDWindow_3tx3 : IMDWindow;

            if (F1 - F2 >= wVal)
                return false;
            if (F2 - F1 >= wVal)
                return false;

            //3TX3 IMD

            if (F3 != decimal.Zero)
            {
                if (F1 - F3 >= wVal)
                    return false;
                if (F3 - F1 >= wVal)
                    return false;

                if (F2 - F3 >= wVal)
                    return false;
                if (F3 - F2 >= wVal)
                    return false;
            }

            if (F4 != decimal.Zero && F3 != decimal.Zero)
            {
                if (F1 - F4 >= wVal)
                    return false;
                if (F4 - F1 >= wVal)
                    return false;
                if (F2 - F4 >= wVal)
                    return false;
                if (F4 - F2 >= wVal)
                    return false;
                if (F3 - F4 >= wVal)
                    return false;
                if (F4 - F3 >= wVal)
                    return false;
            }

            return true;
        }

        /// <summary>
        /// Fills the IMD hit lists from what already exists: TV-with-TV products, products of each
        /// system in the zone with the TV carriers, and products of every ordered pair of distinct
        /// systems inside the window, plus three-transmitter products. Each pair is visited in both
        /// directions, so both 2*A - B and 2*B - A are added. Example: systems at 470 and 471 give
        /// third-order hits 469 and 472 and fifth-order hits 468 and 473.
        /// </summary>
        private void IMDxHits(ref string sZone, ref clsCoordination Coord)
        {
            var n = default(decimal);

            clsSystem GhostSystem = null;

            // TV-with-TV products are added once per call, whatever the zone.
            Test_NTSC_against_NTSC_for_IMDx(ref Coord);

            var SearchSystem = new clsSystem();
            foreach (var SearchSystemTemp in Coord.RFSystemCollection)
            {
                var SearchSystemFreq = SearchSystemTemp.Freq;
                // Progress ticks once per system, before the zone filter, so skipped systems are
                // counted too.
                IncrementProgressBar();
                if (SearchSystemTemp.Zone != sZone)
                    if (sZone != null && sZone.Length != 0)
                        continue;

                // Products of this system with each TV carrier.
                Test_NTSC_against_TestFreq_for_IMDX(SearchSystemFreq, ref Coord);

                GhostSystem = new clsSystem();
                foreach (var GhostSearch in Coord.RFSystemCollection)
                {
                    GhostSystem = GhostSearch;

                    if (GhostSearch.Zone != sZone)
                        if (sZone != null && sZone.Length != 0)
                            continue;

                    // A system never pairs with one at the same frequency, itself included.
                    if (SearchSystemFreq != GhostSearch.Freq)
                        if (testIMDWindow(SearchSystemFreq, GhostSearch.Freq, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3))
                        {
                            // The third-order product 2*Ghost - Search is recorded only for
                            // systems with a positive IM3 spacing. It must also lie within the
                            // window of both transmitters.
                            if (Coord.TestIMD3 && SearchSystemTemp.IM3 > 0)
                            {
                                n = 2 * GhostSystem.Freq - SearchSystemFreq;
                                if (testIMDWindow(SearchSystemFreq, GhostSearch.Freq, Coord.EnableIMDWindow,
                                    Coord.IMDWindow, Coord.IMDWindow_3TX3, n))
                                    Coord.IMD3hits.Add(n);
                            }

                            // Fifth order, 3*Ghost - 2*Search, with the same gating on a positive
                            // IM5.
                            if (Coord.TestIMD5 && SearchSystemTemp.IM5 > 0)
                            {
                                n = 3 * GhostSystem.Freq - 2 * SearchSystemFreq;
                                if (testIMDWindow(SearchSystemFreq, GhostSearch.Freq, Coord.EnableIMDWindow,
                                    Coord.IMDWindow, Coord.IMDWindow_3TX3, n))
                                    Coord.IMD5hits.Add(n);
                            }

                            // Three-transmitter products of this pair with every third system in
                            // the zone.
                            if (SearchSystemTemp.IM3tx3 > 0 && Coord.TestIMD3tx3)
                                Gen_3TX_3rd_hits(sZone, SearchSystemTemp.Freq, GhostSearch.Freq, ref Coord);
                        }
                }
            }

            SearchSystem = null;
            GhostSystem = null;
        }

        /// <summary>
        /// Adds three-transmitter products formed by F1, F2 and each third system X in the zone: F1
        /// + X - F2 (only when F1 &lt; X) and F1 + F2 - X. Example: F1 470, F2 472 and X 475 give
        /// 473 and 467. Each is kept only if it differs from the frequency it is compared with and
        /// X, F1, the product and F2 all fit inside IMDWindow_3TX3.
        /// </summary>
        private static void Gen_3TX_3rd_hits(string sZone, decimal F1, decimal F2, ref clsCoordination Coord)
        {
            var n = default(decimal);

            clsSystem GhostSystem = null;

            foreach (var SearchSystem in Coord.RFSystemCollection)
            {
                GhostSystem = SearchSystem;

                if (SearchSystem.Zone != sZone)
                    if (sZone != null && sZone.Length != 0)
                        continue;
                //3RD order IMD

                if (F1 == SearchSystem.Freq || F2 == SearchSystem.Freq || F1 == F2)
                    continue;

                // When F1 is not below X, n becomes 0, which the check below treats as no product.
                n = F1 < GhostSystem.Freq ? F1 + GhostSystem.Freq - F2 : 0;
                if (n != 0)
                    if (n != F2)
                        if (testIMDWindow(SearchSystem.Freq, F1, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3, n, 1, F2))
                            Coord.IMD3tx3hits.Add(n);

                n = F1 + F2 - GhostSystem.Freq;
                if (n != 0)
                    if (n != SearchSystem.Freq)
                        if (testIMDWindow(SearchSystem.Freq, F1, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3, n, 1, F2))
                            Coord.IMD3tx3hits.Add(n);
            }

            GhostSystem = null;
        }

        /// <summary>
        /// Adds the IMD products of one newly placed frequency. With each TV carrier, 3rd and 5th
        /// order both ways go through AddIMDxHitToCollection. With each other system in the zone
        /// inside the window it adds 2*New - Other, 2*Other - New, 3*New - 2*Other, 3*Other - 2*New
        /// and the three-transmitter products. The gates on IM3, IM5 and IM3tx3 use the existing
        /// system's spacing.
        /// </summary>
        private static void Add_New_IMDHit(ref string sZone, decimal NewFreq, ref clsCoordination Coord)
        {
            decimal n = default;
            clsNTSC NTSChit = null;

            NTSChit = new clsNTSC();

            // Copied to locals because AddIMDxHitToCollection takes the collection by ref, and a
            // property can't be passed by ref.
            var IMD3hits = Coord.IMD3hits;
            var IMD5hits = Coord.IMD5hits;

            // TV carriers are used whatever the zone.
            foreach (clsNTSC NTSCGhost in Coord.NTSCCollection.ToList)
            {
                if (Coord.TestIMD3)
                {
                    if (testIMDWindow(NewFreq, NTSCGhost.Picture, Coord.EnableIMDWindow, Coord.IMDWindow,
                        Coord.IMDWindow_3TX3))
                        AddIMDxHitToCollection(ref IMD3hits, NTSCGhost.Picture, NewFreq, ref Coord);
                    if (Coord.TestColorCarrier && testIMDWindow(NewFreq, NTSCGhost.Color, Coord.EnableIMDWindow,
                        Coord.IMDWindow, Coord.IMDWindow_3TX3))
                        AddIMDxHitToCollection(ref IMD3hits, NTSCGhost.Color, NewFreq, ref Coord);
                    if (testIMDWindow(NewFreq, NTSCGhost.Sound, Coord.EnableIMDWindow, Coord.IMDWindow,
                        Coord.IMDWindow_3TX3))
                        AddIMDxHitToCollection(ref IMD3hits, NTSCGhost.Sound, NewFreq, ref Coord);
                }

                if (Coord.TestIMD5)
                {
                    if (testIMDWindow(NewFreq, NTSCGhost.Picture, Coord.EnableIMDWindow, Coord.IMDWindow,
                        Coord.IMDWindow_3TX3))
                        AddIMDxHitToCollection(ref IMD5hits, NTSCGhost.Picture, NewFreq, ref Coord);
                    if (Coord.TestColorCarrier && testIMDWindow(NewFreq, NTSCGhost.Color, Coord.EnableIMDWindow,
                        Coord.IMDWindow, Coord.IMDWindow_3TX3))
                        AddIMDxHitToCollection(ref IMD5hits, NTSCGhost.Color, NewFreq, ref Coord);

                    if (testIMDWindow(NewFreq, NTSCGhost.Sound, Coord.EnableIMDWindow, Coord.IMDWindow,
                        Coord.IMDWindow_3TX3))
                        AddIMDxHitToCollection(ref IMD5hits, NTSCGhost.Sound, NewFreq, ref Coord);
                }
            }


            clsSystem RFSystemGhost = null;

            RFSystemGhost = new clsSystem();
            foreach (var SearchSystem in Coord.RFSystemCollection)
            {
                RFSystemGhost = SearchSystem;

                if (SearchSystem.Zone != sZone)
                    if (sZone != null && sZone.Length != 0)
                        continue;

                // RangeSearch and TestSingleFreq add the new frequency to the collection before
                // calling here, so it is skipped to avoid pairing with itself.
                if (SearchSystem.Freq == NewFreq)
                    continue;

                if (testIMDWindow(NewFreq, SearchSystem.Freq, Coord.EnableIMDWindow, Coord.IMDWindow,
                    Coord.IMDWindow_3TX3))
                {
                    if (Coord.TestIMD3 && SearchSystem.IM3 > 0)
                    {
                        // Example: New 471 and Other 470 give 472 and 469. Each is stored only if
                        // it lies within the window of both transmitters.
                        n = 2 * NewFreq - RFSystemGhost.Freq;
                        if (testIMDWindow(NewFreq, SearchSystem.Freq, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3, n))
                            Coord.IMD3hits.Add(n);

                        n = 2 * RFSystemGhost.Freq - NewFreq;
                        if (testIMDWindow(NewFreq, SearchSystem.Freq, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3, n))
                            Coord.IMD3hits.Add(n);
                    }

                    if (Coord.TestIMD5 && SearchSystem.IM5 > 0)
                    {
                        // Example: New 471 and Other 470 give 473 and 468.
                        n = 3 * NewFreq - 2 * RFSystemGhost.Freq;
                        if (testIMDWindow(NewFreq, SearchSystem.Freq, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3, n))
                            Coord.IMD5hits.Add(n);

                        n = 3 * RFSystemGhost.Freq - 2 * NewFreq;
                        if (testIMDWindow(NewFreq, SearchSystem.Freq, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3, n))
                            Coord.IMD5hits.Add(n);
                    }

                    if (Coord.TestIMD3tx3 && SearchSystem.IM3tx3 > 0)
                        Gen_3TX_3rd_hits(sZone, SearchSystem.Freq, NewFreq, ref Coord);
                }
            }

            RFSystemGhost = null;
        }

        /// <summary>
        /// Maps an IMD order to the coefficient of the dominant transmitter: 3 gives 2 (2*F1 - F2),
        /// 5 gives 3 (3*F1 - 2*F2), and any other order gives 0. Order is passed by reference but
        /// not changed.
        /// </summary>
        private static int GetBaseCoeff(ref int Order)
        {
            var BaseCoeff = 0;

            if (Order == 3)
                BaseCoeff = 2;
            else if (Order == 5)
                BaseCoeff = 3;

            return BaseCoeff;
        }

        /// <summary>
        /// Adds the two products of F1 and F2 at the collection's order, one with each as the
        /// dominant transmitter, when the pair is inside the IMD window. Example: F1 470 and F2 472
        /// give 468 and 474 at order 3, and 466 and 476 at order 5. Equal frequencies add nothing.
        /// </summary>
        private static void AddIMDxHitToCollection(ref colIMDHits Collection, decimal F1, decimal F2,
            ref clsCoordination Coord)
        {
            if (F1 == F2)
                return;
            // Copied to a local because GetBaseCoeff takes it by reference; the value written back
            // is unchanged.
            var strOrder = Collection.Order;

            var BaseCoeff = GetBaseCoeff(ref strOrder);
            Collection.Order = strOrder;

            if (testIMDWindow(F1, F2, Coord.EnableIMDWindow, Coord.IMDWindow, Coord.IMDWindow_3TX3))
            {
                Collection.Add(BaseCoeff * F1 - (BaseCoeff - 1) * F2);
                Collection.Add(BaseCoeff * F2 - (BaseCoeff - 1) * F1);
            }
        }

        /// <summary>
        /// Adds 3rd and 5th order products between the carriers of every ordered pair of analog
        /// channels, a channel with itself included. Pairs at the same frequency are dropped inside
        /// AddIMDxHitToCollection. One progress tick per outer channel.
        /// </summary>
        private void Test_NTSC_against_NTSC_for_IMDx(ref clsCoordination Coord)
        {
            var tempFreq = default(decimal);

            clsNTSC NTSCGhost;

            var IMD3hits = Coord.IMD3hits;
            var IMD5hits = Coord.IMD5hits;

            foreach (clsNTSC NTSChit in Coord.NTSCCollection.ToList)
            {
                IncrementProgressBar();
                NTSCGhost = new clsNTSC();
                foreach (clsNTSC NTSCBase in Coord.NTSCCollection.ToList)
                    for (var i = 1; i <= 3; i++)
                    {
                        // Takes the base channel's picture, color and sound in turn as the second
                        // frequency.
                        switch (i)
                        {
                            case 1:
                                tempFreq = NTSCBase.Picture;
                                break;
                            case 2:
                                tempFreq = NTSCBase.Color;
                                break;
                            case 3:
                                tempFreq = NTSCBase.Sound;
                                break;
                        }

                        if (Coord.TestIMD3)
                        {
                            AddIMDxHitToCollection(ref IMD3hits, NTSChit.Picture, tempFreq, ref Coord);
                            if (Coord.TestColorCarrier)
                                AddIMDxHitToCollection(ref IMD3hits, NTSChit.Color, tempFreq, ref Coord);
                            AddIMDxHitToCollection(ref IMD3hits, NTSChit.Sound, tempFreq, ref Coord);
                        }

                        if (Coord.TestIMD5)
                        {
                            AddIMDxHitToCollection(ref IMD5hits, NTSChit.Picture, tempFreq, ref Coord);
                            if (Coord.TestColorCarrier)
                                AddIMDxHitToCollection(ref IMD5hits, NTSChit.Color, tempFreq, ref Coord);
                            AddIMDxHitToCollection(ref IMD5hits, NTSChit.Sound, tempFreq, ref Coord);
                        }
                    }
            }
        }

        /// <summary>
        /// Adds 3rd and 5th order products between one system frequency and each analog carrier,
        /// the color carrier only when color testing is on.
        /// </summary>
        private static void Test_NTSC_against_TestFreq_for_IMDX(decimal SearchSystemFreq, ref clsCoordination Coord)
        {
            var NTSCGhost = new clsNTSC();

            var IMD3hits = Coord.IMD3hits;
            var IMD5hits = Coord.IMD5hits;

            foreach (clsNTSC NTSCBase in Coord.NTSCCollection.ToList)
            {
                if (Coord.TestIMD3)
                {
                    AddIMDxHitToCollection(ref IMD3hits, SearchSystemFreq, NTSCBase.Picture, ref Coord);
                    if (Coord.TestColorCarrier)
                        AddIMDxHitToCollection(ref IMD3hits, SearchSystemFreq, NTSCBase.Color, ref Coord);
                    AddIMDxHitToCollection(ref IMD3hits, SearchSystemFreq, NTSCBase.Sound, ref Coord);
                }


                if (Coord.TestIMD5)
                {
                    AddIMDxHitToCollection(ref IMD5hits, SearchSystemFreq, NTSCBase.Picture, ref Coord);
                    if (Coord.TestColorCarrier)
                        AddIMDxHitToCollection(ref IMD5hits, SearchSystemFreq, NTSCBase.Color, ref Coord);
                    AddIMDxHitToCollection(ref IMD5hits, SearchSystemFreq, NTSCBase.Sound, ref Coord);
                }
            }
        }

        /// <summary>
        /// Checks whether the two-transmitter product with F2 dominant, BaseCoeff*F2 - (BaseCoeff -
        /// 1)*F3, lands within ±F1_IMDxSpacing of F1, edges included. A hit sets testIMDx and
        /// returns true in both modes, adding a description in approve mode. Example at order 5: F2
        /// 470.5 and F3 470.0 give 3*470.5 - 2*470.0 = 471.5, a hit for F1 471.49 with spacing
        /// 0.025.
        /// </summary>
        private static bool Discrete_TwoTX_IMDxTest(ref bool testIMDx, int IMDxOrder, decimal F1,
            decimal F1_IMDxSpacing, string F1Name, decimal F2, string F2Name, decimal F3, string F3Name)
        {
            if (F1_IMDxSpacing < 0)
                return false; //Use -1 to disable the test.


            // Equal partner frequencies form no product, and a victim that is itself the dominant
            // transmitter is not counted.
            if (F2 == F3 || F1 == F2)
                return false;

            var BaseCoeff = GetBaseCoeff(ref IMDxOrder);

            string OrderText;

            // Determine the order text "5th", "3rd", or blank.
            if (IMDxOrder == 3)
                OrderText = "3rd";
            else if (IMDxOrder == 5)
                OrderText = "  5th";
            else
                OrderText = string.Empty;

            var TestFreq = BaseCoeff * F2 - (BaseCoeff - 1) * F3;

            if (TestFreq >= F1 - F1_IMDxSpacing & TestFreq <= F1 + F1_IMDxSpacing)
            {
                testIMDx = true;

                if (blnApproveFreq)
                {
                    // Add to an array
                    // that gets passed back to frmHitlist.
                    // (F2 * BaseCoeff - F3 * (BaseCoeff - 1)) IMD collides with F1

                    var objHitList = new HitListItem();

                    objHitList.Order = IMDxOrder;
                    objHitList.Text = string.Format(Resources.bascalculationsHit06,
                       OrderText, F2.ToString("##0.000##"), F2Name.TrimEnd(), F3.ToString("##0.000##"), F3Name.TrimEnd(),
                        F1.ToString("##0.000##"), F1Name.TrimEnd());

                    HitList.Add(objHitList);
                    return true;
                }

                return true;
            }

            return false;
        }

        /// <summary>
        /// Checks the three-transmitter product F2 + F3 - F4 against F1 ± spacing; the three
        /// transmitters must all differ. Example: 470 + 472 - 471 = 471 hits F1 471.01 with spacing
        /// 0.025. OrderText is filled only for order 1.
        /// </summary>
        private static bool Discrete_ThreeTX_IMDxTest(ref bool testIMDx, int IMDxOrder, decimal F1,
            decimal F1_IMDxSpacing, string F1Name, decimal F2, string F2Name, decimal F3, string F3Name, decimal F4,
            string F4Name)
        {
            // f(2) + f(3) – f(4)


            if (F1_IMDxSpacing < 0)
                return false; //Use -1 to disable the test.

            if (F2 == F4 || F3 == F4 || F2 == F3)
                return false;

            string OrderText;

            // Determine the order text, or blank.
            if (IMDxOrder == 1)
                OrderText = string.Format(CultureInfo.InvariantCulture,
                    Resources.bascalculationsDiscreteThreeTXIMDxTestStrOrder, new string(' ', 3));
            else
                OrderText = string.Empty;

            var TestFreq = F2 + F3 - F4;

            if (TestFreq >= F1 - F1_IMDxSpacing & TestFreq <= F1 + F1_IMDxSpacing)
                // 2 + 3 - 4 = 1
            {
                testIMDx = true;

                if (blnApproveFreq)
                {
                    // Add to an array
                    // that gets passed back to frmHitlist.
                    // (F2 + F3 - F4) IMD collides with F1

                    var objHitList = new HitListItem();

                    objHitList.Order = IMDxOrder;
                    objHitList.Text = string.Format(CultureInfo.CurrentCulture, Resources.bascalculationsHit07, OrderText, F2.ToString("##0.000##"),
                        F2Name.TrimEnd(), F3.ToString("##0.000##"), F3Name.TrimEnd(), F4.ToString("##0.000##"), F4Name.TrimEnd(),
                        F1.ToString("##0.000##"), F1Name.TrimEnd());

                    HitList.Add(objHitList);
                    return true;
                }

                return true;
            }

            return false;
        }

        /// <summary>
        /// Checks both two-transmitter products of F2 and F3 on F1, first with F2 dominant, then
        /// with F3 dominant. It returns true only when blnApproveFreq is false. In approve mode,
        /// hits are recorded and flagged through testIMDx but false is returned, so callers keep
        /// testing.
        /// </summary>
        private static bool Dual_TwoTX_IMDxTest(ref bool testIMDx, int IMDxOrder, decimal F1, decimal F1_IMDxSpacing,
            string F1Name, decimal F2, string F2Name, decimal F3, string F3Name)
        {
            if (F1_IMDxSpacing < 0)
                return false; //Use -1 to disable the test.


            if (Discrete_TwoTX_IMDxTest(ref testIMDx, IMDxOrder, F1, F1_IMDxSpacing, F1Name, F2, F2Name, F3, F3Name))
                if (!blnApproveFreq)
                    return true; // Forget the rest

            if (Discrete_TwoTX_IMDxTest(ref testIMDx, IMDxOrder, F1, F1_IMDxSpacing, F1Name, F3, F3Name, F2, F2Name))
                if (!blnApproveFreq)
                    return true; // Forget the rest


            return false;
        }

        /// <summary>
        /// Pairs every analog channel (NTSCQuery2) with every analog channel (NTSCQuery). Each
        /// NTSCQuery carrier inside the candidate's window is matched with NTSCQuery2's picture,
        /// color and sound carriers. The 3rd and 5th order products of each pair are tested against
        /// the candidate with its own spacings. The result lands in testIMDx; the return value is
        /// true only for an early exit.
        /// </summary>
        private static bool Test_TV1_and_TV2_on_Candidate(ref bool testIMDx, decimal CandidateFreq, decimal CandidateIMD3,
            decimal CandidateIMD5, ref clsCoordination Coord)
        {
            // Creates 2nd and 3rd Order Spurs from companded NTSC (TX1) against NTSC (Tx2) for specific systems

            // Video (TV)
            var NTSCTestFreq = default(decimal);
            var NTSCTestName = string.Empty;

            var Colors = false;

            foreach (clsNTSC NTSCQuery2 in Coord.NTSCCollection.ToList)
            foreach (clsNTSC NTSCQuery in Coord.NTSCCollection.ToList)
            {
                for (var i = 1; i <= 3; i++)
                {
                    Colors = true;
                    switch (i)
                    {
                        case 1:
                            NTSCTestFreq = NTSCQuery.Picture;
                            NTSCTestName = " (" + NTSCQuery.Channel + "P)";
                            break;
                        case 2:
                            NTSCTestFreq = NTSCQuery.Color;
                            NTSCTestName = " (" + NTSCQuery.Channel + "C)";
                            // With color testing off, NTSCQuery's color carrier is skipped as the
                            // first partner.
                            if (!Coord.TestColorCarrier)
                                Colors = false;
                            break;
                        case 3:
                            NTSCTestFreq = NTSCQuery.Sound;
                            NTSCTestName = " (" + NTSCQuery.Channel + "S)";
                            break;
                    }

                    if (Colors)
                        if (testIMDWindow(CandidateFreq, NTSCTestFreq, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3))
                        {
                            // The candidate, the NTSCQuery carrier and NTSCQuery2's picture must
                            // share one window.
                            if (testIMDWindow(CandidateFreq, NTSCQuery2.Picture, Coord.EnableIMDWindow, Coord.IMDWindow,
                                Coord.IMDWindow_3TX3, NTSCTestFreq))
                            {
                                var NTSCBaseVideoName = " (" + NTSCQuery2.Channel + "P)";

                                //NTSC(2TX) -> NTSC(1TX) -> NTSC(test Video)
                                if (Coord.TestIMD3)
                                    if (Dual_TwoTX_IMDxTest(ref testIMDx, 3, CandidateFreq, CandidateIMD3, " Test",
                                        NTSCQuery2.Picture, NTSCBaseVideoName, NTSCTestFreq, NTSCTestName))
                                        if (!blnApproveFreq)
                                            return true; // Forget the rest

                                if (Coord.TestIMD5)
                                    if (Dual_TwoTX_IMDxTest(ref testIMDx, 5, CandidateFreq, CandidateIMD5, " Test",
                                        NTSCQuery2.Picture, NTSCBaseVideoName, NTSCTestFreq, NTSCTestName))
                                        if (!blnApproveFreq)
                                            return true; // Forget the rest
                            }

                            //Color Carrier (TV)
                            if (Coord.TestColorCarrier)
                                if (testIMDWindow(CandidateFreq, NTSCQuery2.Color, Coord.EnableIMDWindow,
                                    Coord.IMDWindow, Coord.IMDWindow_3TX3, NTSCTestFreq))
                                {
                                    var SearchName = " (" + NTSCQuery2.Channel + "C)";

                                    //NTSC(2TX) -> NTSC(1TX) -> NTSC(test Video)
                                    if (Coord.TestIMD3)
                                        if (Dual_TwoTX_IMDxTest(ref testIMDx, 3, CandidateFreq, CandidateIMD3,
                                            " Test", NTSCQuery2.Color, SearchName, NTSCTestFreq, NTSCTestName))
                                            if (!blnApproveFreq)
                                                return true; // Forget the rest

                                    if (Coord.TestIMD5)
                                        if (Dual_TwoTX_IMDxTest(ref testIMDx, 5, CandidateFreq, CandidateIMD5,
                                            " Test", NTSCQuery2.Color, SearchName, NTSCTestFreq, NTSCTestName))
                                            if (!blnApproveFreq)
                                                return true; // Forget the rest
                                } // END testIMD

                            // END Color Carrier (TV)
                            // Audio (TV)
                            if (testIMDWindow(CandidateFreq, NTSCQuery2.Sound, Coord.EnableIMDWindow,
                                Coord.IMDWindow, Coord.IMDWindow_3TX3, NTSCTestFreq))
                            {
                                var SearchName = " (" + NTSCQuery2.Channel + "S)";

                                //NTSC(2TX) -> NTSC(1TX) -> NTSC(test Video)
                                if (Coord.TestIMD3)
                                    if (Dual_TwoTX_IMDxTest(ref testIMDx, 3, CandidateFreq, CandidateIMD3, " Test",
                                        NTSCQuery2.Sound, SearchName, NTSCTestFreq, NTSCTestName))
                                        if (!blnApproveFreq)
                                            return true; // Forget the rest

                                if (Coord.TestIMD5)
                                    if (Dual_TwoTX_IMDxTest(ref testIMDx, 5, CandidateFreq, CandidateIMD5, " Test",
                                        NTSCQuery2.Sound, SearchName, NTSCTestFreq, NTSCTestName))
                                        if (!blnApproveFreq)
                                            return true; // Forget the rest
                            } // END testIMDWindow
                            // END Audio (TV)
                        } // END  testIMDWindow
                } // END varT
            } // END FOR NTSCQuery2 / NTSCQuery to NTSC

            return false;
        }

        /// <summary>
        /// Checks products of the candidate with each TV carrier that land on an existing system,
        /// using that system's IM3 and IM5 spacing. Only systems whose Zone equals sZone are used;
        /// this loop has no case in which an empty zone means every zone.
        /// </summary>
        private static bool Test_Candidate_and_TV_on_Existing_Freqs(ref bool testIMDx, decimal CandidateFreq,
            string sZone, ref clsCoordination Coord)
        {
            // Video (TV)

            var NTSCQuery = new clsNTSC();

            foreach (clsNTSC NTSCQueryTemp in Coord.NTSCCollection.ToList)
            {
                NTSCQuery = NTSCQueryTemp;
                foreach (var SpectrumQuery in Coord.RFSystemCollection)
                {
                    if (SpectrumQuery.Zone != sZone)
                        continue;

                    // Existing systems outside the candidate's window are skipped before any
                    // carrier is tried.
                    if (!testIMDWindow(CandidateFreq, SpectrumQuery.Freq, Coord.EnableIMDWindow, Coord.IMDWindow,
                        Coord.IMDWindow_3TX3))
                        continue;

                    if (testIMDWindow(CandidateFreq, NTSCQuery.Picture, Coord.EnableIMDWindow, Coord.IMDWindow,
                        Coord.IMDWindow_3TX3, SpectrumQuery.Freq))
                    {
                        var NTSCTestName = " (" + NTSCQuery.Channel + "P)";

                        //NTSC(2TX) -> NTSC(1TX) -> NTSC(test Video)
                        if (Coord.TestIMD3)
                            if (Dual_TwoTX_IMDxTest(ref testIMDx, 3, SpectrumQuery.Freq, SpectrumQuery.IM3,
                                " (" + SpectrumQuery.Model + ") " + SpectrumQuery.Name, CandidateFreq, " Test",
                                NTSCQuery.Picture, NTSCTestName))
                                if (!blnApproveFreq)
                                    return true; // Forget the rest

                        if (Coord.TestIMD5)
                            if (Dual_TwoTX_IMDxTest(ref testIMDx, 5, SpectrumQuery.Freq, SpectrumQuery.IM5,
                                " (" + SpectrumQuery.Model + ") " + SpectrumQuery.Name, CandidateFreq, " Test",
                                NTSCQuery.Picture, NTSCTestName))
                                if (!blnApproveFreq)
                                    return true; // Forget the rest
                    }

                    //Color Carrier (TV)
                    if (Coord.TestColorCarrier)
                        if (testIMDWindow(CandidateFreq, NTSCQuery.Color, Coord.EnableIMDWindow, Coord.IMDWindow,
                            Coord.IMDWindow_3TX3, SpectrumQuery.Freq))
                        {
                            var NTSCTestName = " (" + NTSCQuery.Channel + "C)";

                            //NTSC(2TX) -> NTSC(1TX) -> NTSC(test Video)
                            if (Coord.TestIMD3)
                                if (Dual_TwoTX_IMDxTest(ref testIMDx, 3, SpectrumQuery.Freq, SpectrumQuery.IM3,
                                    " (" + SpectrumQuery.Model + ") " + SpectrumQuery.Name, CandidateFreq, " Test",
                                    NTSCQuery.Color, NTSCTestName))
                                    if (!blnApproveFreq)
                                        return true; // Forget the rest

                            if (Coord.TestIMD5)
                                if (Dual_TwoTX_IMDxTest(ref testIMDx, 5, SpectrumQuery.Freq, SpectrumQuery.IM5,
                                    " (" + SpectrumQuery.Model + ") " + SpectrumQuery.Name, CandidateFreq, " Test",
                                    NTSCQuery.Color, NTSCTestName))
                                    if (!blnApproveFreq)
                                        return true; // Forget the rest
                        } // END testIMD

                    // END Color Carrier (TV)
                    // Audio (TV)
                    if (testIMDWindow(CandidateFreq, NTSCQuery.Sound, Coord.EnableIMDWindow, Coord.IMDWindow,
                        Coord.IMDWindow_3TX3, SpectrumQuery.Freq))
                    {
                        var NTSCTestName = " (" + NTSCQuery.Channel + "S)";

                        //NTSC(2TX) -> NTSC(1TX) -> NTSC(test Video)
                        if (Coord.TestIMD3)
                            if (Dual_TwoTX_IMDxTest(ref testIMDx, 3, SpectrumQuery.Freq, SpectrumQuery.IM3,
                                " (" + SpectrumQuery.Model + ") " + SpectrumQuery.Name, CandidateFreq, " Test",
                                NTSCQuery.Sound, NTSCTestName))
                                if (!blnApproveFreq)
                                    return true; // Forget the rest

                        if (Coord.TestIMD5)
                            if (Dual_TwoTX_IMDxTest(ref testIMDx, 5, SpectrumQuery.Freq, SpectrumQuery.IM5,
                                " (" + SpectrumQuery.Model + ") " + SpectrumQuery.Name, CandidateFreq, " Test",
                                NTSCQuery.Sound, NTSCTestName))
                                if (!blnApproveFreq)
                                    return true; // Forget the rest
                    }
                    // END Audio (TV)
                } // END FOR NTSCQuery2 / NTSCQuery to NTSC
            }

            NTSCQuery = null;

            return false;
        }

        /// <summary>
        /// Checks products of one existing system (F2) with each TV carrier that land on the
        /// candidate, using the candidate's spacings. testIMDx calls it once per system inside the
        /// window.
        /// </summary>
        private static bool Test_Existing_and_TV_on_Candidate_Freqs(ref bool testIMDx, decimal CandidateFreq,
            decimal CandidateIMD3, decimal CandidateIMD5, decimal F2, string F2Name, ref clsCoordination Coord)
        {
            // Video (TV)


            var NTSCQuery = new clsNTSC();
            foreach (clsNTSC NTSCQueryTemp in Coord.NTSCCollection.ToList)
            {
                var NTSCTestName = default(string);

                NTSCQuery = NTSCQueryTemp;

                if (testIMDWindow(CandidateFreq, NTSCQuery.Picture, Coord.EnableIMDWindow, Coord.IMDWindow,
                    Coord.IMDWindow_3TX3, F2))
                {
                    NTSCTestName = " (" + NTSCQuery.Channel + "P)";

                    //NTSC(2TX) -> NTSC(1TX) -> NTSC(test Video)
                    if (Coord.TestIMD3)
                        if (Dual_TwoTX_IMDxTest(ref testIMDx, 3, CandidateFreq, CandidateIMD3, " Test",
                            NTSCQuery.Picture, NTSCTestName, F2, F2Name))
                            if (!blnApproveFreq)
                                return true; // Forget the rest

                    if (Coord.TestIMD5)
                        if (Dual_TwoTX_IMDxTest(ref testIMDx, 5, CandidateFreq, CandidateIMD5, " Test",
                            NTSCQuery.Picture, NTSCTestName, F2, F2Name))
                            if (!blnApproveFreq)
                                return true; // Forget the rest
                }

                //Color Carrier (TV)
                if (Coord.TestColorCarrier)
                    if (testIMDWindow(CandidateFreq, NTSCQuery.Color, Coord.EnableIMDWindow, Coord.IMDWindow,
                        Coord.IMDWindow_3TX3, F2))
                    {
                        NTSCTestName = " (" + NTSCQuery.Channel + "C)";

                        //NTSC(2TX) -> NTSC(1TX) -> NTSC(test Video)
                        if (Coord.TestIMD3)
                            if (Dual_TwoTX_IMDxTest(ref testIMDx, 3, CandidateFreq, CandidateIMD3, " Test",
                                NTSCQuery.Color, NTSCTestName, F2, F2Name))
                                if (!blnApproveFreq)
                                    return true; // Forget the rest

                        if (Coord.TestIMD5)
                            if (Dual_TwoTX_IMDxTest(ref testIMDx, 5, CandidateFreq, CandidateIMD5, " Test",
                                NTSCQuery.Color, NTSCTestName, F2, F2Name))
                                if (!blnApproveFreq)
                                    return true; // Forget the rest
                    } // END testIMD

                // END Color Carrier (TV)
                // Audio (TV)
                if (testIMDWindow(CandidateFreq, NTSCQuery.Sound, Coord.EnableIMDWindow, Coord.IMDWindow,
                    Coord.IMDWindow_3TX3, F2))
                {
                    NTSCTestName = " (" + NTSCQuery.Channel + "S)";

                    //NTSC(2TX) -> NTSC(1TX) -> NTSC(test Video)
                    if (Coord.TestIMD3)
                        if (Dual_TwoTX_IMDxTest(ref testIMDx, 3, CandidateFreq, CandidateIMD3, " Test",
                            NTSCQuery.Sound, NTSCTestName, F2, F2Name))
                            if (!blnApproveFreq)
                                return true; // Forget the rest

                    if (Coord.TestIMD5)
                        if (Dual_TwoTX_IMDxTest(ref testIMDx, 5, CandidateFreq, CandidateIMD5, " Test", NTSCQuery.Sound,
                            NTSCTestName, F2, F2Name))
                            if (!blnApproveFreq)
                                return true; // Forget the rest
                }
            } // END testIMD

            NTSCQuery = null;

            return false;
        }
        #region "Channel"
        /// <summary>
        /// Maps a frequency to a channel label for the given analog standard. Returns "-1" for a
        /// frequency outside every band or for an unlisted standard.
        /// </summary>
        public static string Channel(decimal x, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            string tmpResult = null;
            tmpResult = "-1";
            switch (AnalogBroadcastType)
            {
                case clsCoordination.Analog_Broadcast_Type.NTSC:
                    {
                        tmpResult = Channel_Analog_NTSC(x, AnalogBroadcastType);
                        break;
                    }
                case clsCoordination.Analog_Broadcast_Type.PAL_BG:
                    {
                        tmpResult = Channel_Analog_PAL_BG(x, AnalogBroadcastType);
                        break;
                    }
                case clsCoordination.Analog_Broadcast_Type.PAL_Aus:
                    {
                        tmpResult = Channel_Analog_PAL_Australia(x, AnalogBroadcastType);
                        break;
                    }
                case clsCoordination.Analog_Broadcast_Type.PAL_NM:
                    {
                        tmpResult = Channel_Analog_PAL_NM(x, AnalogBroadcastType);
                        break;
                    }
                case clsCoordination.Analog_Broadcast_Type.PAL_I:
                    {
                        tmpResult = Channel_Analog_PAL_I(x, AnalogBroadcastType);
                        break;
                    }
                case clsCoordination.Analog_Broadcast_Type.PAL_DK:
                    {
                        tmpResult = Channel_Analog_PAL_DK(x, AnalogBroadcastType);
                        break;
                    }
            }

            return tmpResult;
        }

        /// <summary>
        /// Channel = floor((f - Freq_Base) / (width + 0.000001) + CH_Base), formatted with at least
        /// two digits. The small addition keeps a band's top edge in its last channel: NTSC 72
        /// gives 18 / 6.000001 = 2.9999995, so "04" and not 5. An exact boundary inside a band
        /// likewise goes to the lower channel: 60 gives "02".
        /// </summary>
        static string Channel_Math(decimal CH_Width, int CH_Base, int Freq_Base, decimal FreqToTest)
        {
            return string.Format("{0:00}", Math.Floor(((FreqToTest - Freq_Base) / (CH_Width + (decimal)0.000001)) + CH_Base));
        }

        /// <summary>
        /// NTSC bands, all inclusive: 54-72 from channel 2, 76-88 from 5, 174-216 from 7, 470-698
        /// from 14. Example: 473.25 gives floor(3.25 / 6.000001 + 14) = 14.
        /// </summary>
        static string Channel_Analog_NTSC(decimal x, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            if (x >= 54 & x <= 72)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 2, 54, x);
            }
            else if (x >= 76 & x <= 88)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 5, 76, x);
            }
            else if (x >= 174 & x <= 216)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 7, 174, x);
            }
            else if (x >= 470 & x <= 698)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 14, 470, x);
            }
            else
            {
                return "-1";
            }
        }

        /// <summary>
        /// PAL B/G, width 8: 47-71 from 2, 174-238 from 5, 470-862 from 21. Example: 71 gives
        /// floor(24 / 8.000001 + 2) = 4.
        /// </summary>
        static string Channel_Analog_PAL_BG(decimal x, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            if (x >= 47 & x <= 71)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 2, 47, x);
            }
            else if (x >= 174 & x <= 238)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 5, 174, x);
            }
            else if (x >= 470 & x <= 862)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 21, 470, x);
            }
            else
            {
                return "-1";
            }
        }

        /// <summary>
        /// The Australian plan mixes computed and fixed labels. Branches are tried in order, so a
        /// frequency on a shared edge takes the first match. 202 gives the computed "09", 208 gives
        /// "9A", and 215 gives "10" with the Resources.stringOld suffix. A value between 215 and
        /// 216 falls through to "11" with that suffix, while 216 gives "11".
        /// </summary>
        static string Channel_Analog_PAL_Australia(decimal x, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            if (x >= 45 & x <= 52)
            {
                return "0";
            }
            else if (x >= 56 & x <= 70)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 1, 56, x);
            }
            else if (x >= 85 & x <= 92)
            {
                return "3";
            }
            else if (x >= 94 & x <= 108)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 4, 94, x); // 94-108 -> 4-5
            }
            else if (x >= 137 & x <= 144)
            {
                return "5A";
            }
            else if (x >= 174 & x <= 202)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 6, 174, x);
            }
            else if (x >= 202 & x <= 208)
            {
                return "9A";
            }
            else if (x >= 208 & x <= 215)
            {
                return "10 " + Resources.stringOld;
            }
            else if (x >= 216 & x <= 223)
            {
                return "11";
            }
            else if (x >= 215 & x <= 222)
            {
                return "11 " + Resources.stringOld;
            }
            else if (x >= 223 & x <= 230)
            {
                return "12";
            }
            else if (x >= 520 & x <= 526)
            {
                return "27";
            }
            else if (x >= 526 & x <= 820)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 28, 526, x);
            }
            else
            {
                return "-1";
            }
        }

        /// <summary>
        /// PAL N/M, width 6: 54-84 from 2, 174-216 from 7, 470-806 from 14.
        /// </summary>
        static string Channel_Analog_PAL_NM(decimal x, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            if (x >= 54 & x <= 84)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 2, 54, x);
            }
            else if (x >= 174 & x <= 216)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 7, 174, x);
            }
            else if (x >= 470 & x <= 806)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 14, 470, x);
            }
            else
            {
                return "-1";
            }
        }

        /// <summary>
        /// PAL I: 174-254 from channel 4, and 470-862 from 21.
        /// </summary>
        static string Channel_Analog_PAL_I(decimal x, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            if (x >= 174 & x <= 254)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 4, 174, x);
            }
            else if (x >= 470 & x <= 862)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 21, 470, x);
            }
            else
            {
                return "-1";
            }
        }

        /// <summary>
        /// PAL D/K has only 470-790, from channel 21.
        /// </summary>
        static string Channel_Analog_PAL_DK(decimal x, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            if (x >= 470 & x <= 790)
            {
                return Channel_Math(Channel_Width(AnalogBroadcastType), 21, 470, x);
            }
            else
            {
                return "-1";
            }
        }

        /// <summary>
        /// Lower edge of an NTSC channel: 54 + (Ch-2)*width up to 4, 76 + (Ch-5)*width for 5-6, 174
        /// + (Ch-7)*width for 7-13, 470 + (Ch-14)*width for 14-36, and 614 + (Ch-38)*width from 38.
        /// Example: channel 7 gives 174 and channel 38 gives 614. Channel 37 and anything outside
        /// these ranges give 0, which Set_Channel_Components treats as no such channel.
        /// </summary>
        static decimal NTSC_LowBound(short Ch, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            var NTSC_LowBound = default(decimal);

            if (Ch >= clsCoordination.GetSingleton().NTSCCollection.LowestChannel && Ch <= 4)
            {
                NTSC_LowBound = (decimal)(54 + ((decimal)Ch - 2) * Channel_Width(AnalogBroadcastType));
            }
            else if (Ch >= 5 && Ch <= 6)
            {
                NTSC_LowBound = (decimal)(76 + (Ch - 5) * Channel_Width(AnalogBroadcastType));
            }
            else if (Ch >= 7 && Ch <= 13)
            {
                NTSC_LowBound = (decimal)(174 + (Ch - 7) * Channel_Width(AnalogBroadcastType));
            }
            else if (Ch >= 14 && Ch <= 36)
            {
                NTSC_LowBound = (decimal)(470 + (Ch - 14) * Channel_Width(AnalogBroadcastType));
            }
            else if (Ch >= 38 && Ch <= clsCoordination.GetSingleton().NTSCCollection.HighestChannel)
            {
                NTSC_LowBound = (decimal)(614 + (Ch - 38) * Channel_Width(AnalogBroadcastType));
            }
            else
            {
                NTSC_LowBound = default;
            }

            return NTSC_LowBound;
        }

        /// <summary>
        /// PAL B/G lower edge: 47 + (Ch-2)*8 up to 4, 174 + (Ch-5)*8 for 5-12, and 470 + (Ch-21)*8
        /// from 21. Channels 13-20 and out-of-range channels give 0. The outer limits here come
        /// from the DTV collection.
        /// </summary>
        static decimal PAL_BG_LowBound(short Ch, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            var PAL_BG_LowBound = default(decimal);


            if (Ch >= clsCoordination.GetSingleton().DTVCollection.LowestChannel && Ch <= 4)
            {
                PAL_BG_LowBound = (decimal)(47 + (Ch - 2) * Channel_Width(AnalogBroadcastType));
            }
            else if (Ch >= 5 && Ch <= 12)
            {
                PAL_BG_LowBound = 174 + (Ch - 5) * Channel_Width(AnalogBroadcastType);
            }
            else if (Ch >= 21 && Ch <= clsCoordination.GetSingleton().DTVCollection.HighestChannel)
            {
                PAL_BG_LowBound = 470 + (Ch - 21) * Channel_Width(AnalogBroadcastType);
            }
            else
            {
                PAL_BG_LowBound = default;
            }

            return PAL_BG_LowBound;
        }

        /// <summary>
        /// Australian lower edges. Several channels have fixed values, and the negative numbers -1
        /// to -4 give 137, 202, 208 and 215: the starts of the 5A, 9A and two suffixed bands in
        /// Channel_Analog_PAL_Australia. Example: channel 6 gives 174 and channel 28 gives 526.
        /// </summary>
        static decimal PAL_AUS_LowBound(short Ch, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            var PAL_AUS_LowBound = default(decimal);

            if (Ch == 0)
            {
                PAL_AUS_LowBound = 45;
            }
            else if (Ch >= 1 && Ch <= 2)
            {
                PAL_AUS_LowBound = 56 + (Ch - 1) * Channel_Width(AnalogBroadcastType);
            }
            else if (Ch == 3)
            {
                PAL_AUS_LowBound = 85;
            }
            else if (Ch >= 4 && Ch <= 5)
            {
                PAL_AUS_LowBound = (decimal)(94 + (Ch - 4) * Channel_Width(AnalogBroadcastType));
            }
            else if (Ch == -1)
            {
                PAL_AUS_LowBound = (decimal)137;
            }
            else if (Ch >= 6 && Ch <= 9)
            {
                PAL_AUS_LowBound = 174 + (Ch - 6) * Channel_Width(AnalogBroadcastType);
            }
            else if (Ch == -2)
            {
                PAL_AUS_LowBound = (decimal)202;
            }
            else if (Ch == -3)
            {
                PAL_AUS_LowBound = (decimal)208;
            }
            else if (Ch == -4)
            {
                PAL_AUS_LowBound = (decimal)215;
            }
            else if (Ch >= 10 && Ch <= 11)
            {
                PAL_AUS_LowBound = 209 + (Ch - 10) * Channel_Width(AnalogBroadcastType);
            }
            else if (Ch == 12)
            {
                PAL_AUS_LowBound = (decimal)223;
            }
            else if (Ch == 27)
            {
                PAL_AUS_LowBound = (decimal)520;
            }
            else if (Ch >= 28 && Ch <= clsCoordination.GetSingleton().DTVCollection.HighestChannel)
            {
                PAL_AUS_LowBound = 526 + (Ch - 28) * Channel_Width(AnalogBroadcastType);
            }
            else
            {
                PAL_AUS_LowBound = default;
            }

            return PAL_AUS_LowBound;
        }

        static decimal PAL_I_LowBound(short Ch, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            var PAL_I_LowBound = default(decimal);

            if (Ch >= clsCoordination.GetSingleton().DTVCollection.LowestChannel && Ch <= 12)
            {
                PAL_I_LowBound = (decimal)(174 + (Ch - 4) * Channel_Width(AnalogBroadcastType));
            }
            else if (Ch == 13)
            {
                PAL_I_LowBound = (decimal)246;
            }
            else if (Ch >= 21 && Ch <= clsCoordination.GetSingleton().DTVCollection.HighestChannel)
            {
                PAL_I_LowBound = (decimal)(470 + (Ch - 21) * Channel_Width(AnalogBroadcastType));
            }
            else
            {
                PAL_I_LowBound = default;
            }

            return PAL_I_LowBound;
        }

        /// <summary>
        /// PAL N/M lower edge: 54 + (Ch-2)*6 up to 6, 174 + (Ch-7)*6 for 7-13, and 470 + (Ch-14)*6
        /// from 14.
        /// </summary>
        static decimal PAL_NM_LowBound(short Ch, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            var PAL_NM_LowBound = default(decimal);

            if (Ch >= clsCoordination.GetSingleton().DTVCollection.LowestChannel && Ch <= 6)
            {
                PAL_NM_LowBound = (decimal)(54 + (Ch - 2) * Channel_Width(AnalogBroadcastType));
            }
            else if (Ch >= 7 && Ch <= 13)
            {
                PAL_NM_LowBound = (decimal)(174 + (Ch - 7) * Channel_Width(AnalogBroadcastType));
            }
            else if (Ch >= 14 && Ch <= clsCoordination.GetSingleton().DTVCollection.HighestChannel)
            {
                PAL_NM_LowBound = (decimal)(470 + (Ch - 14) * Channel_Width(AnalogBroadcastType));
            }
            else
            {
                PAL_NM_LowBound = default;
            }

            return PAL_NM_LowBound;
        }

        /// <summary>
        /// PAL D/K has only the band from channel 21; any other channel gives 0.
        /// </summary>
        static decimal PAL_DK_LowBound(short Ch, clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            decimal PAL_DK_LowBound;

            if (Ch >= 21 && Ch <= clsCoordination.GetSingleton().DTVCollection.HighestChannel)
            {
                PAL_DK_LowBound = (decimal)(470 + (Ch - 21) * Channel_Width(AnalogBroadcastType));
            }
            else
            {
                PAL_DK_LowBound = default(decimal);
            }

            return PAL_DK_LowBound;
        }

        /// <summary>
        /// Sets a DTV station's channel, Lowbound and Highbound. The analog standard supplies the
        /// channel's raster edges, and the occupied band is then centred in that channel with the
        /// digital standard's width. Example: NTSC channel 7 with ATSC spans 174..180, centre 177,
        /// band 177 ± 2.774 = 174.226..179.774. A lower edge of 0 sets objNewMember to null through
        /// the reference, so the caller's variable loses the object.
        /// </summary>
        public static void Set_Channel_Components(short Ch, ref clsDTV objNewMember,
            clsCoordination.Analog_Broadcast_Type AnalogBroadcastType,
            clsCoordination.Digital_Broadcast_Type DigitalBroadcastType)
        {
            var LowBound = default(decimal);
            var HighBound = default(decimal);


            switch (AnalogBroadcastType)
            {
                case clsCoordination.Analog_Broadcast_Type.NTSC:
                {
                    LowBound = NTSC_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;
                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    break;
                }
                case clsCoordination.Analog_Broadcast_Type.PAL_BG:
                {
                    LowBound = PAL_BG_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;
                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    break;
                }
                case clsCoordination.Analog_Broadcast_Type.PAL_Aus:
                {
                    LowBound = PAL_AUS_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0) objNewMember = null;
                    // In the Australian plan, channels -4 to 5 other than -2 are also rejected for
                    // DTV.
                    if (Ch >= -4 && Ch <= 5 && Ch != -2)
                        objNewMember = null;
                    // Channel 27 is 6 wide instead of the usual 7.
                    if (Ch == 27)
                        HighBound = LowBound + 6m;
                    else
                        HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    break;
                }
                case clsCoordination.Analog_Broadcast_Type.PAL_I:
                {
                    LowBound = PAL_I_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;
                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    break;
                }
                case clsCoordination.Analog_Broadcast_Type.PAL_NM:
                {
                    LowBound = PAL_NM_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;
                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    break;
                }
                case clsCoordination.Analog_Broadcast_Type.PAL_DK:
                {
                    LowBound = PAL_DK_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;
                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    break;
                }
            }

            // Figure out channel center frequency

            decimal ChannelBW = default;

            // Occupied bandwidth for each digital standard. An unlisted standard leaves 0, which
            // makes Lowbound and Highbound both equal the centre.
            switch (DigitalBroadcastType)
            {
                case clsCoordination.Digital_Broadcast_Type.ATSC:
                {
                    ChannelBW = 5.548m;
                    break;
                }
                case clsCoordination.Digital_Broadcast_Type.DVB_T_6:
                {
                    ChannelBW = 6m;
                    break;
                }
                case clsCoordination.Digital_Broadcast_Type.DVB_T_7:
                {
                    ChannelBW = 7m;
                    break;
                }

                case clsCoordination.Digital_Broadcast_Type.DVB_T_8:
                {
                    ChannelBW = 8m;
                    break;
                }
                case clsCoordination.Digital_Broadcast_Type.ISDB_Tb:
                {
                    ChannelBW = 5.572m;
                    break;
                }
                case clsCoordination.Digital_Broadcast_Type.ISDB_T_6:
                {
                    ChannelBW = 5.572m;
                    break;
                }
                case clsCoordination.Digital_Broadcast_Type.ISDB_T_7:
                {
                    ChannelBW = 6.5m;
                    break;
                }
                case clsCoordination.Digital_Broadcast_Type.ISDB_T_8:
                {
                    ChannelBW = 7.42m;
                    break;
                }
            }

            var CenterFrequency = (HighBound - LowBound) / 2 + LowBound;
            // ISDB-Tb is not centred: the raster edges are pulled in by fixed amounts, and
            // ChannelBW is not used.
            if (DigitalBroadcastType == clsCoordination.Digital_Broadcast_Type.ISDB_Tb)
            {
                LowBound = LowBound + 0.3571428571428571428571428571m;
                HighBound = HighBound - 0.0714285714285714285714285714m;
            }
            else
            {
                LowBound = CenterFrequency - ChannelBW / 2;
                HighBound = CenterFrequency + ChannelBW / 2;
            }

            // Nothing is written when the channel was rejected above.
            if (objNewMember != null)
            {
                // All ok, so copy it
                objNewMember.Lowbound = LowBound;
                objNewMember.Highbound = HighBound;
                objNewMember.Channel = Ch;
            }
        }

        /// <summary>
        /// Sets an analog channel's edges and its picture, color and sound carriers from fixed
        /// offsets for each standard. Example: NTSC channel 2 gives 54..60 with picture 55.25,
        /// color 58.829 and sound 59.75. As in the DTV overload, a lower edge of 0 sets the
        /// caller's reference to null.
        /// </summary>
        public static void Set_Channel_Components(short Ch, ref clsNTSC objNewMember,
            clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            var LowBound = default(decimal);
            var HighBound = default(decimal);
            var Picture = default(decimal);
            var Color = default(decimal);
            var Sound = default(decimal);

            switch (AnalogBroadcastType)
            {
                case clsCoordination.Analog_Broadcast_Type.NTSC:
                    LowBound = NTSC_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;
                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    Picture = LowBound + 1.25m;
                    Color = LowBound + 4.829m;
                    Sound = LowBound + 5.75m;
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_BG:
                    LowBound = PAL_BG_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;
                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    Picture = LowBound + 1.25m;
                    // The color carrier is offset from the picture carrier, not from the lower
                    // edge. Channel 5 gives picture 175.25, color 179.684 and sound 180.75.
                    Color = Picture + 4.434m;
                    Sound = LowBound + 6.75m;
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_Aus:
                    LowBound = PAL_AUS_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;

                    if (Ch == 27)
                        HighBound = LowBound + 6m;
                    else
                        HighBound = LowBound + Channel_Width(AnalogBroadcastType);

                    Picture = LowBound + 1.25m;
                    Color = Picture + 4.434m;
                    Sound = LowBound + 6.75m;
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_I:
                    LowBound = PAL_I_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;

                    // Channel 13 uses fixed carrier values instead of offsets from its lower edge.
                    if (Ch == 13)
                    {
                        Picture = 247.425m;
                        Color = 250.434m;
                        Sound = 253.425m;
                    }
                    else
                    {
                        Picture = LowBound + 1.25m;
                        Color = Picture + 4.434m;
                        Sound = LowBound + 7.25m;
                    }

                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);

                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_NM:
                    LowBound = PAL_NM_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;
                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    Picture = LowBound + 1.25m;
                    Color = Picture + 3.575m;
                    Sound = LowBound + 5.75m;
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_DK:
                    LowBound = PAL_DK_LowBound(Ch, AnalogBroadcastType);
                    if (LowBound == 0)
                        objNewMember = null;
                    HighBound = LowBound + Channel_Width(AnalogBroadcastType);
                    Picture = LowBound + 1.25m;
                    Color = Picture + 4.434m;
                    Sound = LowBound + 7.75m;
                    break;
            }

            if (objNewMember != null)
            {
                objNewMember.LowBound = LowBound;
                objNewMember.HighBound = HighBound;
                objNewMember.Picture = Picture;
                objNewMember.Color = Color;
                objNewMember.Sound = Sound;
                objNewMember.Channel = Ch;
            }
        }

        /// <summary>
        /// Raster width for each analog standard; an unlisted standard gives 0.
        /// </summary>
        internal static decimal Channel_Width(clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            var ChannelWidth = default(decimal);

            switch (AnalogBroadcastType)
            {
                case clsCoordination.Analog_Broadcast_Type.NTSC:
                    ChannelWidth = 6m;
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_BG:
                    ChannelWidth = 8m;
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_Aus:
                    ChannelWidth = 7m;
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_DK:
                    ChannelWidth = 8m;
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_I:
                    ChannelWidth = 8m;
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_NM:
                    ChannelWidth = 6m;
                    break;
            }

            return ChannelWidth;
        }

        #endregion

        #region Bearing and Distance Calculations

        /// <summary>
        /// Places both points on a sphere of radius r as Cartesian coordinates and takes the
        /// straight chord between them. It turns the chord into w = 1 - chord²/(2r²), the cosine of
        /// the angle between the points. The result is sqrt(1 - w²) * r * π/2, divided by the final
        /// constant. Identical points give a chord of 0 and w = 1, which returns 0.
        /// </summary>
        public static double Distance(decimal Base_Lat, decimal Base_Long, decimal Target_Lat, decimal Target_Long)
        {
            const double r = 3958.761316;
            var F1 = default(double);
            var F2 = default(double);
            var F3 = default(double);
            var C1 = default(double);
            var C2 = default(double);
            var C3 = default(double);
            double w;
            double dist;
            double distance = default;

            F3 = r * Math.Sin((double)Base_Lat / 180 * Math.PI);
            F2 = r * Math.Sin((double)Base_Long / 180 * Math.PI) * Math.Cos((double)Base_Lat / 180 * Math.PI);
            F1 = -r * Math.Cos((double)Base_Long / 180 * Math.PI) * Math.Cos((double)Base_Lat / 180 * Math.PI);

            C3 = r * Math.Sin((double)Target_Lat / 180 * Math.PI);
            C2 = r * Math.Sin((double)Target_Long / 180 * Math.PI) * Math.Cos((double)Target_Lat / 180 * Math.PI);
            C1 = -r * Math.Cos((double)Target_Long / 180 * Math.PI) * Math.Cos((double)Target_Lat / 180 * Math.PI);

            dist = Math.Sqrt(Math.Pow(F2 - C2, 2) + Math.Pow(F3 - C3, 2) + Math.Pow(F1 - C1, 2));
            w = 1 - Math.Pow(dist, 2) / (2 * Math.Pow(r, 2));

            if (w == 1 | w == -1)
            {
                distance = 0;
            }
            else
            {
                distance = Math.Sqrt(1 - Math.Pow(w, 2)) * r * Math.PI / 2 / 1.609347219;
            }

            return distance;
        }

        /// <summary>
        /// Inputs are in degrees, and the constant converts them to radians. The bearing is
        /// measured clockwise from north, from 0 up to 360.
        /// </summary>
        public static double Azimuth(decimal Latitude, decimal Longitude, decimal Target_Lat, decimal Target_Long)
        {
            //Bearing Angle
            var ConvertLat = (double)(Latitude * 0.0174532925199433m);
            var ConvertLong = (double)(Longitude * 0.0174532925199433m);
            var ConvertTargetLat = (double)(Target_Lat * 0.0174532925199433m);
            var ConvertTargetLong = (double)(Target_Long * 0.0174532925199433m);

            // Atan2 returns -π..π; adding 2π and taking % 2π maps it to 0..2π before the
            // conversion to degrees. Example: a target due west gives Atan2 of about -π/2, so
            // (-π/2 + 2π) % 2π = 3π/2, which is 270 degrees.
            return ((Math.Atan2(Math.Sin(ConvertTargetLong - ConvertLong) * Math.Cos(ConvertTargetLat),
                                Math.Cos(ConvertLat) * Math.Sin(ConvertTargetLat) -
                                        Math.Sin(ConvertLat) * Math.Cos(ConvertTargetLat) *
                                        Math.Cos(ConvertTargetLong - ConvertLong)) + 2 * Math.PI) %
                            (2 * Math.PI) * 180 / Math.PI);
        }

        /// <summary>
        /// Maps a bearing in degrees to one of 16 compass-point resource strings, each sector 22.5
        /// degrees wide. Branches are tried in order, so a bearing on a boundary takes the earlier
        /// sector: 33.75 is NNE, not NE. A bearing below 0 or above 360 returns an empty string.
        /// </summary>
        public static string Direction(double Bearing)
        {
            var functionReturnValue = string.Empty;

            if (Bearing >= 0 & Bearing <= 11.5 || Bearing >= 348.75 & Bearing <= 360)
                functionReturnValue = Resources.Direction_NORTH;
            else if (Bearing >= 11.25 & Bearing <= 33.75)
                functionReturnValue = Resources.Direction_NNE;
            else if (Bearing >= 33.75 & Bearing <= 56.25)
                functionReturnValue = Resources.Direction_NE;
            else if (Bearing >= 56.25 & Bearing <= 78.75)
                functionReturnValue = Resources.Direction_ENE;
            else if (Bearing >= 78.75 & Bearing <= 101.25)
                functionReturnValue = Resources.Direction_EAST;
            else if (Bearing >= 101.25 & Bearing <= 123.75)
                functionReturnValue = Resources.Direction_ESE;
            else if (Bearing >= 123.75 & Bearing <= 146.25)
                functionReturnValue = Resources.Direction_SE;
            else if (Bearing >= 146.25 & Bearing <= 168.75)
                functionReturnValue = Resources.Direction_SSE;
            else if (Bearing >= 168.75 & Bearing <= 191.25)
                functionReturnValue = Resources.Direction_SOUTH;
            else if (Bearing >= 191.25 & Bearing <= 213.75)
                functionReturnValue = Resources.Direction_SSW;
            else if (Bearing >= 213.75 & Bearing <= 236.25)
                functionReturnValue = Resources.Direction_SW;
            else if (Bearing >= 236.25 & Bearing <= 258.75)
                functionReturnValue = Resources.Direction_WSW;
            else if (Bearing >= 258.75 & Bearing <= 281.25)
                functionReturnValue = Resources.Direction_WEST;
            else if (Bearing >= 281.25 & Bearing <= 303.75)
                functionReturnValue = Resources.Direction_WNW;
            else if (Bearing >= 303.75 & Bearing <= 326.25)
                functionReturnValue = Resources.Direction_NW;
            else if (Bearing >= 326.25 & Bearing <= 348.75)
                functionReturnValue = Resources.Direction_NNW;

            return functionReturnValue;
        }

        #endregion
        #endregion
        #endregion
    }
}
