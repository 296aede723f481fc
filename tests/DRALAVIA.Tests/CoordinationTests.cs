/*
 * xUnit tests that drive the one shared clsCoordination through frequency tests, range searches,
 * recalculation and undo, the IMD, TV carrier, active spectrum and Radcom rules, broadcast channel
 * maths and the main form's system tree. xUnit builds a new instance for each test, so the
 * constructor resets the singleton's broadcast types, spacings, rule switches and windows and
 * empties the static hit list before every test. Place puts a system straight into the collection,
 * while Fits runs the rules and leaves a passing frequency in the collection. TestWithHitList
 * answers the hit list dialog from Application.Idle while TestSingleFreq waits on it.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace DRALAVIA.Tests
{
    /// <summary>
    /// Coordinating through clsCalculations and clsCoordination: the UHF defaults (bandwidth 0.299,
    /// spacings 0.099 3rd, 0.089 5th, 0.049 3-TX 3rd), NTSC/ATSC, the default active spectrum zones.
    /// </summary>
    public class CoordinationTests
    {
        /// <summary>
        /// Holds the singleton, which FrmMain in the tree tests shows as well. It is not readonly
        /// because ReCalculate takes it by ref, and C# allows that for a readonly field only inside
        /// a constructor.
        /// </summary>
        private clsCoordination Coord = clsCoordination.GetSingleton();
        /// <summary>
        /// Property names raised through Coord.PropertyChanged, filled only by tests that
        /// subscribe; the list is new for each test because each test gets a new instance.
        /// </summary>
        private readonly List<string> Events = new List<string>();

        public CoordinationTests()
        {
            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.NTSC;
            Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.ATSC;
            Coord.NewCoordination();
            Coord.UHFBANDWIDTH = 0.299m; Coord.UHFIMD3 = 0.099m; Coord.UHFIMD5 = 0.089m; Coord.UHFIMD3tx3 = 0.049m;
            // Every rule switch is on, so each rule test turns off only the one it checks.
            Coord.TestIMD3 = Coord.TestIMD5 = Coord.TestIMD3tx3 = Coord.TestActiveSpectrum = Coord.TestColorCarrier = true;
            Coord.EnableIMDWindow = false;
            // IMDWindow_3TX3 takes effect even with EnableIMDWindow off: ThreeTx3rd narrows it
            // from 40 to 4 with the switch still off, and its product stops being a hit.
            Coord.IMDWindow = 100m; Coord.IMDWindow_3TX3 = 40m;
            // The picture window runs from picture − 0.75 to picture + 1, so channel 14's picture
            // at 471.25 gives the window that TvCarriers tests.
            Coord.PictureLowSep = 0.75m; Coord.PictureHighSep = 1m; Coord.ColorSep = 0.4m;
            // HitList is static and outlives the instance, so it is emptied here; otherwise hits
            // from an earlier test could show in this test's dialog.
            clsCalculations.HitList.Clear();
        }

        private clsSystem Place(decimal Freq, string Name = "")
        {
            // Adds the system straight to the collection, in the default assignment of the active
            // zone, and returns it so a test can set its bandwidth, zone, lock or IM3 afterwards.
            return Coord.RFSystemCollection.Add(Freq, Name, "Generic", clsCoordination.DEFAULTASSIGNMENT, Coord.ActiveZoneName, false);
        }

        /// <summary>A Generic system at Freq, tested without any dialog.</summary>
        private bool Fits(decimal Freq, bool IsRadcom = false)
        {
            // Only Freq and isRadcom are set, so the other fields keep clsSystem's defaults. A
            // frequency that fits is added to the collection, which is why tests remove it before
            // testing that frequency again.
            return Coord.Calculations.TestSingleFreq(new clsSystem { Freq = Freq, isRadcom = IsRadcom }, Coord, true);
        }

        /// <summary>
        /// Tests Freq with the hit list dialog, which is answered by Press as soon as it shows its
        /// lines; returns the result and the lines shown.
        /// </summary>
        private (bool Result, List<string> Lines) TestWithHitList(decimal Freq, Action<frmHitList> Press)
        {
            // Filled by the Idle handler and returned with the result, so a test can check the
            // text the dialog listed.
            var Lines = new List<string>();
            EventHandler Answer = (s, e) =>
            {
                // While TestSingleFreq waits on the dialog, the message loop raises
                // Application.Idle, and the handler finds the open frmHitList there.
                frmHitList Dialog = Application.OpenForms.OfType<frmHitList>().FirstOrDefault();
                // Idle fires many times: the handler waits until the dialog is visible with its
                // items listed, and Lines.Count == 0 makes it copy and press only once.
                if (Dialog != null && Dialog.Visible && Dialog.lvHitList.Items.Count > 0 && Lines.Count == 0)
                {
                    Lines.AddRange(Dialog.lvHitList.Items.Cast<ListViewItem>().Select(Item => Item.Text));
                    Press(Dialog);
                }
            };
            Application.Idle += Answer;
            try
            {
                return (Coord.Calculations.TestSingleFreq(new clsSystem { Freq = Freq }, Coord, false), Lines);
            }
            finally
            {
                // Unhooked in finally, even when TestSingleFreq throws, so this handler never
                // answers a later test's dialog.
                Application.Idle -= Answer;
            }
        }

        /// <summary>The Generic model: no range, no presets, the coordination's spacings.</summary>
        private static clsSystem GenericModel()
        {
            return new clsSystem { Make = "Generic", Model = "Generic", Range = " " };
        }

        /// <summary>The Shure PGX H6 range with eight of its channels.</summary>
        private static clsSystem PgxH6()
        {
            var Model = new clsSystem { Make = "Shure", Model = "PGX", Range = "H6", LowerRangeLimit = 524.125m, UpperRangeLimit = 541.875m };
            // The first entry is empty with frequency 0, so the channels sit at indexes 1 to 8:
            // SetPresetActive(1) picks Ch 81, and RangeSearch_FromPresets checks for an index
            // above 0. The range limits are the first and last channels.
            var Presets = new[] { ("", 0m), ("Ch 81", 524.125m), ("Ch 21", 524.175m), ("Ch 2", 527.35m), ("Ch 84", 528.375m), ("Ch 3", 529.425m), ("Ch 6", 535.05m), ("Ch 7", 538.3m), ("Ch 99", 541.875m) };
            Model.LoadPresets(Presets.Select(P => new udtPresets { Ch = P.Item1, Freq = P.Item2 }).ToArray());
            return Model;
        }

        private List<clsSystem> Candidates()
        {
            // A copied list, so RangeSearch_FillsTheSpan can remove candidates from the collection
            // while going through it.
            return Coord.RFSystemCollection.Where(S => S.isCandidate).ToList();
        }

        // ---- the jobs ----

        [Fact]
        public void TestOneFrequency_CleanFrequencyBecomesACandidate()
        {
            // Subscribed before the test so the Listview_Update raised during TestSingleFreq is
            // caught.
            Coord.PropertyChanged += (s, e) => Events.Add(e.PropertyName);

            // 500 has nothing near it, so no hit list is shown even with the dialog allowed
            // (false), and the system is added under the key "500".
            Assert.True(Coord.Calculations.TestSingleFreq(new clsSystem { Freq = 500m }, Coord, false));

            Assert.True(Coord.RFSystemCollection["500"].isCandidate);
            Assert.Contains("Listview_Update", Events);
        }

        [Fact]
        public void TestOneFrequency_HitListAcceptAddsItManuallyAccepted_RejectLeavesItOut()
        {
            // Mic A at 500 and Mic B at 501 make third-order products at 2 × 501 − 500 = 502 and 2
            // × 500 − 501 = 499, so both tested frequencies raise the hit list.
            Place(500m, "Mic A");
            Place(501m, "Mic B");

            var Accepted = TestWithHitList(502m, Dialog => Dialog.cmdAccept.PerformClick());
            var Rejected = TestWithHitList(499m, Dialog => Dialog.cmdReject.PerformClick());

            // Accepting keeps 502 as MANUALLY_ACCEPTED; rejecting returns false and adds nothing,
            // so the lookup of "499" gives null.
            Assert.True(Accepted.Result);
            Assert.Equal(clsSystem.CoordStatus.MANUALLY_ACCEPTED, Coord.RFSystemCollection["502"].Status);
            // The hit line names the order, both transmitters and the victim frequency with three
            // decimals.
            Assert.Contains(Accepted.Lines, Line => Line.Contains("3rd") && Line.Contains("Mic A") && Line.Contains("Mic B") && Line.Contains("502.000"));
            Assert.False(Rejected.Result);
            Assert.Null(Coord.RFSystemCollection["499"]);
        }

        [Fact]
        public void TestOneFrequency_HitListClosedByItsBoxShowsOnlyTheNextTestsHits()
        {
            // ATSC channel 16 covers 482.226 to 487.774, so 485 gets a DTV hit, and its dialog is
            // shut by its close box rather than a button.
            Coord.DTVCollection.Add(16);
            Place(500m, "Mic A");
            Place(501m, "Mic B");
            TestWithHitList(485m, Dialog => Dialog.Close());

            var Next = TestWithHitList(502m, Dialog => Dialog.cmdReject.PerformClick());

            // 502 is outside channel 16, so a DTV line here would be a hit left over from the
            // dialog closed above.
            Assert.Contains(Next.Lines, Line => Line.Contains("on 502.000"));
            Assert.DoesNotContain(Next.Lines, Line => Line.Contains("DTV"));
        }

        [Fact]
        public void TestOneFrequency_DuplicateIsRefusedWithoutTheHitList()
        {
            Place(500m);

            // A frequency already in the collection fails without a dialog, leaves blnApproved
            // false and adds no second system.
            Assert.False(Coord.Calculations.TestSingleFreq(new clsSystem { Freq = 500m }, Coord, false));

            Assert.False(clsCalculations.blnApproved);
            Assert.Single(Coord.RFSystemCollection);
        }

        [Fact]
        public void PickModel_PresetChannelIsTested_OffPresetFrequencyIsNotTunable()
        {
            clsSystem Pgx = PgxH6();
            // Index 1 is Ch 81, so the model itself is tested at 524.125.
            Pgx.SetPresetActive(1);
            var Ranges = new List<clsSystem> { GenericModel(), Pgx };

            Assert.True(Coord.Calculations.TestSingleFreq(Pgx, Coord, false));
            Assert.Equal("Ch 81", Coord.RFSystemCollection["524.125"].Channel);
            // 524.175 is H6's Ch 21, so the typed frequency takes that range and channel; 524.130
            // lies within H6's limits but on no channel, and 600 is beyond them, so both come back
            // with a null Range.
            clsSystem Typed = clsCoordination.Determine_Imported_System_Range(524.175m, Ranges);
            Assert.Equal(("H6", "Ch 21", 524.175m), (Typed.Range, Typed.Channel, Typed.Freq));
            Assert.Null(clsCoordination.Determine_Imported_System_Range(524.130m, Ranges).Range);
            Assert.Null(clsCoordination.Determine_Imported_System_Range(600m, Ranges).Range);
        }

        [Fact]
        public void RangeSearch_FillsTheSpanWithCompatibleCandidates()
        {
            // 475 is placed first, so the search has to work around it, and it must not become a
            // candidate itself.
            Place(475m);
            clsSystem Generic = GenericModel();
            Generic.FreqStep = 0.025m;

            Assert.True(Coord.Calculations.RangeSearch(470m, 480m, 0.025m, Coord, string.Empty, Generic, true));

            List<clsSystem> Found = Candidates();
            Assert.True(Found.Count > 5);
            Assert.All(Found, C => Assert.InRange(C.Freq, 470m, 480m));
            Assert.False(Coord.RFSystemCollection["475"].isCandidate);
            // Each candidate is taken out and tested against everything else, the placed 475 and
            // the other candidates included; Fits puts it back when it passes, so the collection
            // is whole again for the next one.
            foreach (clsSystem C in Found)
            {
                Coord.RFSystemCollection.Remove(C);
                Assert.True(Fits(C.Freq), C.Freq + " clashes with the other candidates");
            }
        }

        [Fact]
        public void RangeSearch_FromPresetsTakesOnlyTheModelsChannels()
        {
            clsSystem Pgx = PgxH6();
            Coord.PropertyChanged += (s, e) => Events.Add(e.PropertyName);

            Coord.RangeSearchExistingModel(Pgx);

            Assert.NotEmpty(Candidates());
            // Every candidate must be on a channel (an index above the empty entry at 0) and carry
            // that channel's name and the H6 range.
            Assert.All(Candidates(), C => Assert.True(Pgx.GetPresetIndex(C.Freq) > 0 && C.Channel == Pgx.PresetChannel(Pgx.GetPresetIndex(C.Freq)) && C.Range == "H6"));
            Assert.Contains("Listview_Update", Events);
        }

        [Fact]
        public void CandidateList_ClearKeepsTheSystems_SortIsNumericThenText()
        {
            Place(500m);
            // 510 goes in through Fits and is then marked a candidate by hand, while 500 is only
            // placed, so clearing must drop 510 and keep 500.
            Fits(510m);
            Coord.RFSystemCollection["510"].isCandidate = true;
            Coord.PropertyChanged += (s, e) => Events.Add(e.PropertyName);
            // As plain text "510.000" sorts before "99.500"; this comparer orders numeric texts by
            // value with "Generic" after them when ascending, and reverses the whole order when
            // descending.
            var Sorter = new ListViewItemComparer { Column = 0, SortOrder = SortOrder.Ascending };
            var Items = new[] { "510.000", "99.500", "Generic" }.Select(Text => new ListViewItem(Text)).ToList();

            Coord.ClearIMDHits();
            Items.Sort(Sorter.Compare);
            List<string> Ascending = Items.Select(Item => Item.Text).ToList();
            Sorter.SortOrder = SortOrder.Descending;
            Items.Sort(Sorter.Compare);

            Assert.Equal(new[] { 500m }, Coord.RFSystemCollection.Select(S => S.Freq));
            Assert.Contains("colSystems.CandidatesCleared", Events);
            Assert.Equal(new[] { "99.500", "510.000", "Generic" }, Ascending);
            Assert.Equal(new[] { "Generic", "510.000", "99.500" }, Items.Select(Item => Item.Text));
        }

        [Fact]
        public void Recalculate_LockedKeepTheirFrequency_RangeSystemsMove_OthersNotCoordinated()
        {
            clsSystem Locked = Place(525.5m, "Locked");
            Locked.LockStatus = LockStatus.LOCKED;
            clsSystem Ranged = Place(525.6m, "Ranged");
            // Ranged may sit only at 525.6 or 525.85 (limits 0.25 apart, step 0.25), and 525.6 is
            // just 0.1 from the locked 525.5.
            Ranged.LowerRangeLimit = 525.6m; Ranged.UpperRangeLimit = 525.85m; Ranged.FreqStep = 0.25m;
            // Fixed has no range to move in, and with bandwidth 0.5 at 525.85, where Ranged ends
            // up, it is left NOT_COORDINATED; Apart at 540 keeps its frequency.
            clsSystem Fixed = Place(525.85m, "Fixed");
            Fixed.Bandwidth = 0.5m;
            clsSystem Apart = Place(540m, "Apart");

            Coord.Calculations.ReCalculate(ref Coord);

            var After = Coord.RFSystemCollection.ToDictionary(S => S.Name);
            Assert.Equal(525.5m, After["Locked"].Freq);
            Assert.Equal((525.85m, clsSystem.CoordStatus.CHANGED), (After["Ranged"].Freq, After["Ranged"].Status));
            Assert.Equal(clsSystem.CoordStatus.NOT_COORDINATED, After["Fixed"].Status);
            Assert.Equal((540m, clsSystem.CoordStatus.NORMAL), (After["Apart"].Freq, After["Apart"].Status));
        }

        [Fact]
        public void Recalculate_OneSystemIsFoundByItsFiveDecimalFrequency()
        {
            // The locked 470.2 is only 0.07655 from 470.12345, well inside the 0.299 bandwidth,
            // and the second system has no range to move in.
            Place(470.2m).LockStatus = LockStatus.LOCKED;
            Place(470.12345m);

            // At System level the one system is named by its frequency text with all five
            // decimals, the same text as its key in the collection.
            Coord.Calculations.ReCalculate(ref Coord, clsCalculations.System_Level.System, "470.12345");

            Assert.Equal(clsSystem.CoordStatus.NOT_COORDINATED, Coord.RFSystemCollection["470.12345"].Status);
        }

        [Fact]
        public void Undo_BringsBackTheSystemsBeforeTheRecalculation()
        {
            Place(525.5m).LockStatus = LockStatus.LOCKED;
            clsSystem Ranged = Place(525.6m);
            Ranged.LowerRangeLimit = 525.6m; Ranged.UpperRangeLimit = 525.85m; Ranged.FreqStep = 0.25m;
            Coord.Calculations.ReCalculate(ref Coord);
            // Subscribed after the recalculation, so only the events of the undo and the clearing
            // are collected.
            Coord.PropertyChanged += (s, e) => Events.Add(e.PropertyName);

            // Undo step 1 brings back the frequencies from before the recalculation, and CanUndo
            // is then false.
            Coord.Retrieve_OldRFSystem_from_undo(1);
            Coord.ClearIMDHits();

            Assert.Equal(new[] { 525.5m, 525.6m }, Coord.RFSystemCollection.Select(S => S.Freq));
            Assert.False(Coord.CanUndo);
            Assert.Contains("colSystems.CandidatesCleared", Events);
        }

        // ---- the rules ----

        [Fact]
        public void DirectHit_OverlappingBandsClash_EdgesIncluded_InEveryZone()
        {
            // 500 gets bandwidth 0.2, and 520 goes into Zone 2 to show that direct hits count
            // across zones.
            Place(500m).Bandwidth = 0.2m;
            Place(520m).Zone = "Zone 2";

            // 500.2 with bandwidth 0.2 lies exactly 0.2 from 500, so the two bands touch at 500.1
            // and clash; 500.21 leaves a gap of 0.01 and fits.
            Assert.False(Coord.Calculations.TestSingleFreq(new clsSystem { Freq = 500.2m, Bandwidth = 0.2m }, Coord, true));
            Assert.True(Coord.Calculations.TestSingleFreq(new clsSystem { Freq = 500.21m, Bandwidth = 0.2m }, Coord, true));
            // 520.1 is 0.1 from the system at 520 and still clashes, although that system is in
            // Zone 2.
            Assert.False(Fits(520.1m));
        }

        [Fact]
        public void TwoTx3rd_CandidateAsVictimOrAsTransmitter_SpacingEdgeAndSwitches()
        {
            Place(500m);
            Place(501m);

            Assert.False(Fits(502m));
            // 502.099 is 0.099 from the product 502, exactly the 3rd-order spacing, so the edge is
            // a hit; 502.1 at 0.1 passes and is removed again.
            Assert.False(Fits(502.099m));
            Assert.True(Fits(502.1m));
            Coord.RFSystemCollection.Remove(Coord.RFSystemCollection["502.1"]);
            // 499 is the product 2 × 500 − 501, and as a transmitter with 500 it also makes 2 ×
            // 500 − 499 = 501, on the placed system.
            Assert.False(Fits(499m));
            Coord.TestIMD3 = false;
            Assert.True(Fits(502m));
        }

        [Fact]
        public void TwoTx3rd_CandidateMakesAProductOnAnExistingSystem()
        {
            // Here the candidate is a transmitter: 2 × 502 − 500 = 504 and 2 × 502 − 504 = 500
            // land on the placed systems, and 502 fits only once both have IM3 set to −1.
            Place(500m).IM3 = -1m;
            Place(504m);

            Assert.False(Fits(502m));
            Coord.RFSystemCollection["504"].IM3 = -1m;
            Assert.True(Fits(502m));
        }

        [Fact]
        public void TwoTx5th_ProductIsAHitOnlyWhileTested()
        {
            Place(500m);
            Place(501m);

            // 3 × 501 − 2 × 500 = 503 is a 5th-order product; the 3rd-order product 502 is 1 away,
            // beyond its 0.099 spacing, so only the 5th-order rule refuses 503.
            Assert.False(Fits(503m));
            Coord.TestIMD5 = false;
            Assert.True(Fits(503m));
        }

        [Fact]
        public void ThreeTx3rd_ProductIsAHit_OutsideItsWindowOrSwitchedOffItIsNot()
        {
            Place(500m);
            Place(501.5m);
            Place(504m);

            // 500 + 504 − 501.5 = 502.5 is the three-transmitter product; the nearest 3rd-order
            // product of a pair, 2 × 501.5 − 500 = 503, is 0.5 away, so only that rule and its
            // window decide.
            Assert.False(Fits(502.5m));
            Coord.IMDWindow_3TX3 = 4m;
            Assert.True(Fits(502.5m));
            Coord.RFSystemCollection.Remove(Coord.RFSystemCollection["502.5"]);
            Coord.IMDWindow_3TX3 = 40m;
            Coord.TestIMD3tx3 = false;
            Assert.True(Fits(502.5m));
        }

        [Fact]
        public void ImdWindow_WhenEnabledFarTransmittersAreNotCombined()
        {
            Place(500m);
            Place(501m);
            Coord.EnableIMDWindow = true;
            Coord.IMDWindow = 2m;

            // 502 = 2 × 501 − 500 is a hit with IMDWindow 2.5 but not with 2, and the three
            // frequencies span exactly 2.
            Assert.True(Fits(502m));
            Coord.RFSystemCollection.Remove(Coord.RFSystemCollection["502"]);
            Coord.IMDWindow = 2.5m;
            Assert.False(Fits(502m));
        }

        [Fact]
        public void TvCarriers_PictureColourSoundWindows_ProductsOfTwoCarriers_DtvBand()
        {
            Coord.NTSCCollection.Add(14);  // picture 471.25, colour 474.829, sound 475.75
            Coord.DTVCollection.Add(16);

            Assert.False(Fits(471m));      // picture window 470.5 to 472.25
            Assert.False(Fits(474.8m));    // colour +- 0.4
            Assert.False(Fits(475.6m));    // sound +- 0.25
            Assert.False(Fits(478.408m));  // 2 x colour - picture
            Assert.False(Fits(485m));      // ATSC channel 16: 482.226 to 487.774
            Coord.EnableIMDWindow = true;
            Coord.IMDWindow = 4m;
            Assert.False(Fits(476.671m));  // 2 x sound - colour, all three within the window
            Coord.EnableIMDWindow = false;
            // With the colour carrier off, both its window (474.8) and its products (478.408) stop
            // counting; each frequency that passes stays in the collection, so it is removed
            // before the next check.
            Coord.TestColorCarrier = false;
            Assert.True(Fits(478.408m));
            Coord.RFSystemCollection.Remove(Coord.RFSystemCollection["478.408"]);
            Assert.True(Fits(474.8m));
            Coord.NTSCCollection.Add(18);  // sound 499.75
            Assert.False(Fits(523.75m));   // 2 x sound 18 - sound 14, still tested without the colour carrier
        }

        [Fact]
        public void TvCarriers_CandidateAndCarrierMakeAProductOnASystem()
        {
            Coord.NTSCCollection.Add(14);
            Place(490m);

            Assert.False(Fits(480.625m)); // 2 x 480.625 - picture 471.25 = 490
            // With IM3 −1 on 490, the product of the candidate and the picture carrier no longer
            // refuses 480.625.
            Coord.RFSystemCollection["490"].IM3 = -1m;
            Assert.True(Fits(480.625m));
        }

        [Fact]
        public void ActiveSpectrum_DenyZoneAndOutsideEveryZoneAreRefused_UnlessSwitchedOff()
        {
            Assert.False(Fits(610m));  // Ch 37, RA and Medical
            Assert.False(Fits(700m));  // in no zone
            Assert.True(Fits(520m));
            Coord.TestActiveSpectrum = false;
            Assert.True(Fits(700m));
        }

        [Fact]
        public void Radcom_PairsClashAtThreeTimesTheFrequency()
        {
            clsSystem Radcom = GenericModel();
            Radcom.isRadcom = true;
            Coord.Calculations.RangeSearch(180m, 180m, 1m, Coord, string.Empty, Radcom, true);   // a searched Radcom system at 180
            Place(600m).isRadcom = true;

            // 3 × 180 = 540: 540.004 clashes and 540.006 fits, so the tolerance lies between 0.004
            // and 0.006. A candidate not marked Radcom at 540.004 passes, so the rule only pairs
            // Radcom systems.
            Assert.False(Fits(540.004m, true));   // 3 x 180 = 540
            Assert.False(Fits(200.001m, true));   // 3 x 200.001 = 600.003
            Assert.True(Fits(540.004m, false));
            // The non-Radcom 540.004 passed and was added, so it is removed before the Radcom test
            // at 540.006.
            Coord.RFSystemCollection.Remove(Coord.RFSystemCollection["540.004"]);
            Assert.True(Fits(540.006m, true));
        }

        [Fact]
        public void RangeSearch_BuildsTheImdTablesOfTheZone()
        {
            Place(500m);
            Place(502m);
            Place(510m);
            // 505 is in Zone 2 while the others are in the active zone, so 2 × 505 − 502 = 508
            // must be absent from the 3rd-order table.
            Place(505m).Zone = "Zone 2";

            // A one-point search at 470 with no model is enough to build the tables from 500, 502
            // and 510.
            Coord.Calculations.RangeSearch(470m, 470m, 1m, Coord, string.Empty, null, true);

            Assert.True(Coord.IMD3hits.ContainsHits(504m, 0m));
            // 2 × 500 − 502 = 498: 497.901 is 0.099 away and counts with spacing 0.099, while
            // 497.9 at 0.1 does not.
            Assert.True(Coord.IMD3hits.ContainsHits(497.901m, 0.099m));
            Assert.False(Coord.IMD3hits.ContainsHits(497.9m, 0.099m));
            // 3 × 502 − 2 × 500 = 506 is the 5th-order product.
            Assert.True(Coord.IMD5hits.ContainsHits(506m, 0m));
            Assert.True(Coord.IMD3tx3hits.ContainsHits(508m, 0m));   // 500 + 510 - 502
            Assert.False(Coord.IMD3hits.ContainsHits(508m, 0m));     // 2 x 505 - 502: Zone 2 is left out
        }

        [Fact]
        public void ChannelMath_EachBroadcastStandard()
        {
            // Channel gives two digits: 473 and 476 both fall in NTSC channel 14, and 699 gives
            // -1.
            Assert.Equal(new[] { "14", "14", "05", "51", "-1" }, new[] { 473m, 476m, 76.5m, 697m, 699m }.Select(F => clsCalculations.Channel(F, clsCoordination.Analog_Broadcast_Type.NTSC)));
            Assert.Equal(new[] { "05", "12", "21" }, new[] { 178m, 233m, 474m }.Select(F => clsCalculations.Channel(F, clsCoordination.Analog_Broadcast_Type.PAL_BG)));
            Assert.Equal(new[] { "5A", "27", "28" }, new[] { 140m, 522m, 530m }.Select(F => clsCalculations.Channel(F, clsCoordination.Analog_Broadcast_Type.PAL_Aus)));

            Coord.NTSCCollection.Add(37);
            // After adding 37 and 38, only 38 is in the list.
            Coord.NTSCCollection.Add(38);
            Coord.DTVCollection.Add(14);
            Assert.Equal((short)38, Coord.NTSCCollection.ToList.Single().Channel);
            Assert.Equal((615.25m, 618.829m, 619.75m), (Coord.NTSCCollection[0].Picture, Coord.NTSCCollection[0].Color, Coord.NTSCCollection[0].Sound));
            Assert.Equal((470.226m, 475.774m), (Coord.DTVCollection.ToList[0].Lowbound, Coord.DTVCollection.ToList[0].Highbound));

            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_BG;
            Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.DVB_T_8;
            Coord.NTSCCollection.Add(21);
            Coord.DTVCollection.Add(22);
            Assert.Equal((471.25m, 475.684m, 476.75m), (Coord.NTSCCollection[0].Picture, Coord.NTSCCollection[0].Color, Coord.NTSCCollection[0].Sound));
            Assert.Equal((478m, 486m), (Coord.DTVCollection.ToList[0].Lowbound, Coord.DTVCollection.ToList[0].Highbound));

            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_I;
            Coord.NTSCCollection.Add(13);
            Assert.Equal(247.425m, Coord.NTSCCollection[0].Picture);

            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.PAL_Aus;
            Coord.DigitalBroadcastType = clsCoordination.Digital_Broadcast_Type.ISDB_Tb;
            Coord.NTSCCollection.Add(27);
            Coord.DTVCollection.Add(3);
            // Of ISDB-Tb channels 3 and 28 only 28 is kept; its bounds are rounded to four
            // decimals so they can be compared with four-decimal values.
            Coord.DTVCollection.Add(28);
            Assert.Equal((520m, 526m), (Coord.NTSCCollection[0].LowBound, Coord.NTSCCollection[0].HighBound));
            Assert.Equal((short)28, Coord.DTVCollection.ToList.Single().Channel);
            Assert.Equal((526.3571m, 532.9286m), (Math.Round(Coord.DTVCollection.ToList[0].Lowbound, 4), Math.Round(Coord.DTVCollection.ToList[0].Highbound, 4)));
        }

        /// <summary>Renames the tree node at Path, zone then assignment, by an inline edit.</summary>
        private static void Rename(FrmMain Main, string Label, params string[] Path)
        {
            // Walks from the single root down Path by node text; First throws on a missing name,
            // which fails the test.
            TreeNode Node = Main.TreeView.Nodes[0];
            foreach (string Text in Path) { Node = Node.Nodes.Cast<TreeNode>().First(Child => Child.Text == Text); }
            Main.TreeView.SelectedNode = Node;
            // BeginEdit needs LabelEdit on; EndEdit(false) then commits the typed label instead of
            // cancelling it.
            Main.TreeView.LabelEdit = true;
            Node.BeginEdit();
            Main.TreeView.Controls.OfType<TextBox>().Single().Text = Label;
            Node.EndEdit(false);
        }

        /// <summary>Each assignment node with a system as "Zone/Assignment: frequencies".</summary>
        private static List<string> Assignments(FrmMain Main)
        {
            // Zones are the root's children without a Tag, and a system node's Tag is printed,
            // e.g. "Zone 1/Unassigned: 542.5"; assignments with no systems are left out.
            return Main.TreeView.Nodes[0].Nodes.Cast<TreeNode>().Where(Zone => Zone.Tag == null).SelectMany(Zone => Zone.Nodes.Cast<TreeNode>())
                .Where(Assignment => Assignment.Nodes.Count > 0)
                .Select(Assignment => Assignment.Parent.Text + "/" + Assignment.Text + ": " + string.Join(" ", Assignment.Nodes.Cast<TreeNode>().Select(System => System.Tag))).ToList();
        }

        [Fact]
        public void Tree_RenamingOntoTheActiveZoneOrTheDefaultAssignmentMerges_RenamingTheActiveZoneLeavesOneNode()
        {
            Place(542.5m);
            // Guitar goes into assignment Band of zone Stage Left; 542.5 is in the active zone,
            // Zone 1, under the default assignment, which the tree shows as Unassigned.
            Coord.RFSystemCollection.Add(560.125m, "Guitar", "Generic", "Band", "Stage Left", false);
            var Main = new FrmMain();
            Main.Treeview_Init();

            // Renaming Stage Left to the active zone's name moves its systems into Zone 1 rather
            // than making a second Zone 1.
            Rename(Main, "Zone 1", "Stage Left");
            Assert.Equal(new[] { "Zone 1/Unassigned: 542.5", "Zone 1/Band: 560.125" }, Assignments(Main));

            // Renaming Band to the default assignment's name merges the two assignments.
            Rename(Main, "Unassigned", "Zone 1", "Band");
            Assert.Equal(new[] { "Zone 1/Unassigned: 542.5 560.125" }, Assignments(Main));

            // Renaming the active zone leaves a single Main Stage node, and ActiveZoneName changes
            // with it.
            Rename(Main, "Main Stage", "Zone 1");
            Assert.Equal(new[] { "Main Stage/Unassigned: 542.5 560.125" }, Assignments(Main));
            Assert.Equal(1, Main.TreeView.Nodes[0].Nodes.Cast<TreeNode>().Count(Zone => Zone.Text == "Main Stage"));
            Assert.Equal("Main Stage", Coord.ActiveZoneName);
        }

        [Fact]
        public void Tree_StatusChosenOverEmptySpaceAppliesToEverySystem()
        {
            Place(542.5m).Status = clsSystem.CoordStatus.NOT_COORDINATED;
            Coord.RFSystemCollection.Add(560.125m, "Guitar", "Generic", "Band", "Stage Left", false).Status = clsSystem.CoordStatus.CHANGED;
            var Main = new FrmMain();
            Main.Treeview_Init();
            // No selected node stands for a right click over empty space.
            Main.TreeView.SelectedNode = null;

            // One system starts NOT_COORDINATED and the other CHANGED; both must come out NORMAL.
            Main.cMnuTVSetStatusNormal.PerformClick();
            Assert.All(Coord.RFSystemCollection, System => Assert.Equal(clsSystem.CoordStatus.NORMAL, System.Status));
        }

        [Fact]
        public void Tree_DeleteOnTheRootRemovesNothing_TheGraphStillRedraws()
        {
            Place(542.5m);
            var Main = new FrmMain();
            Main.Treeview_Init();
            Main.TreeView.SelectedNode = Main.TreeView.Nodes[0];

            // With the root selected, removing an entry must leave the system in place.
            Main.cmsiTVRemoveEntry.PerformClick();
            // The image is cleared first, so the NotNull check shows that Graph_Display drew a new
            // one after the removal that did nothing.
            Main.pbUHFGraph.Image = null;
            Main.Graph_Display();

            Assert.Single(Coord.RFSystemCollection);
            Assert.NotNull(Main.pbUHFGraph.Image);
        }
    }
}
