/*
 * Registers built-in equipment models. Each private static method creates one clsSystem and sets
 * its tuning range, channel bandwidth, tuning step, make, model, range label and fixed ModelID,
 * and marks it as prebuilt and basic edition. It then fills a udtPresets array, hands that array
 * to LoadPresets and passes the object by ref to Program.PresetModels.add. Four methods copy a
 * fixed table of 32 named channels in two groups of sixteen, labelled 0 to F. The last method
 * computes an unnamed list on a 0.025 MHz grid with one block skipped. Slot 0 of every preset
 * array keeps its default, and LoadPresets runs before add, so each registered object already
 * carries its presets.
 */
using System;
using System.Windows.Forms;
using ICSharpCode.SharpZipLib.Zip;

namespace DRALAVIA
{
public partial class clsPresetModels
    {

        /// <summary>
        /// Model with a 524.2 to 553.8 MHz range; its Grp 1 Ch 0 sits on the lower limit and its
        /// Grp 2 Ch 0 on the upper limit.
        /// </summary>
        private static void PSM700_500()
        {
            //Local:
            clsSystem objSys1 = new clsSystem();

            //PSM 700 500MHz 15-800584-01
            objSys1.LowerRangeLimit = 524.2m;
            // Every preset below lies between these two limits, inclusive.
            objSys1.UpperRangeLimit = 553.8m;
            objSys1.Bandwidth = 0.399m; //MHz
            objSys1.Make = "Shure";
            objSys1.Model = "PSM-700";
            objSys1.Range = "500 MHz (H3)";
            // Every frequency in this table is a multiple of 0.005 MHz, so each lies on this
            // tuning grid; for example, 525.15 is 105030 steps of 0.005.
            objSys1.FreqStep = 0.005m; //MHz
            // Each method in this class uses a different fixed GUID, so the five models can be
            // told apart by ModelID.
            objSys1.ModelID = new Guid("{382B58D1-7CE6-4e4a-9050-B78F84C47110}");
            objSys1.IsPrebuilt = true;
            objSys1.IsBasicEdition = true;
            // Length 33 gives indices 0 to 32, but only 1 to 32 are filled, so slot 0 keeps the
            // default struct value (Ch null, Freq 0). The index for a label is 16 × (group − 1) +
            // channel + 1, with the channel read as a hex digit; for example, Grp 2 Ch A gives 16
            // + 10 + 1 = 27.
            udtPresets[] arrPreset1 = new udtPresets[33];
            //Grp 1
            arrPreset1[1].Ch = "Grp 1, Ch 0";
            // Equal to LowerRangeLimit, so this preset sits exactly on the edge of the range.
            arrPreset1[1].Freq = 524.2m;
            arrPreset1[2].Ch = "Grp 1, Ch 1";
            arrPreset1[2].Freq = 525.15m;
            arrPreset1[3].Ch = "Grp 1, Ch 2";
            arrPreset1[3].Freq = 526.825m;
            arrPreset1[4].Ch = "Grp 1, Ch 3";
            arrPreset1[4].Freq = 530.375m;
            arrPreset1[5].Ch = "Grp 1, Ch 4";
            arrPreset1[5].Freq = 531.0m;
            arrPreset1[6].Ch = "Grp 1, Ch 5";
            arrPreset1[6].Freq = 533.3m;
            arrPreset1[7].Ch = "Grp 1, Ch 6";
            arrPreset1[7].Freq = 538.15m;
            arrPreset1[8].Ch = "Grp 1, Ch 7";
            arrPreset1[8].Freq = 545.625m;
            arrPreset1[9].Ch = "Grp 1, Ch 8";
            arrPreset1[9].Freq = 546.925m;
            arrPreset1[10].Ch = "Grp 1, Ch 9";
            arrPreset1[10].Freq = 550.15m;
            arrPreset1[11].Ch = "Grp 1, Ch A";
            arrPreset1[11].Freq = 551.625m;
            arrPreset1[12].Ch = "Grp 1, Ch B";
            arrPreset1[12].Freq = 553.575m;
            arrPreset1[13].Ch = "Grp 1, Ch C";
            // From Ch C on, Grp 1 is no longer ascending (537.325 follows 553.575), so the table
            // cannot be assumed sorted by frequency.
            arrPreset1[13].Freq = 537.325m;
            arrPreset1[14].Ch = "Grp 1, Ch D";
            arrPreset1[14].Freq = 527.975m;
            arrPreset1[15].Ch = "Grp 1, Ch E";
            arrPreset1[15].Freq = 540.675m;
            arrPreset1[16].Ch = "Grp 1, Ch F";
            arrPreset1[16].Freq = 542.725m;
            //Grp 2
            arrPreset1[17].Ch = "Grp 2, Ch 0";
            // Equal to UpperRangeLimit, the mirror of Grp 1 Ch 0.
            arrPreset1[17].Freq = 553.8m;
            arrPreset1[18].Ch = "Grp 2, Ch 1";
            arrPreset1[18].Freq = 552.85m;
            arrPreset1[19].Ch = "Grp 2, Ch 2";
            arrPreset1[19].Freq = 551.175m;
            arrPreset1[20].Ch = "Grp 2, Ch 3";
            arrPreset1[20].Freq = 547.625m;
            arrPreset1[21].Ch = "Grp 2, Ch 4";
            arrPreset1[21].Freq = 547.0m;
            arrPreset1[22].Ch = "Grp 2, Ch 5";
            arrPreset1[22].Freq = 544.7m;
            arrPreset1[23].Ch = "Grp 2, Ch 6";
            arrPreset1[23].Freq = 539.85m;
            arrPreset1[24].Ch = "Grp 2, Ch 7";
            arrPreset1[24].Freq = 532.375m;
            arrPreset1[25].Ch = "Grp 2, Ch 8";
            arrPreset1[25].Freq = 531.075m;
            arrPreset1[26].Ch = "Grp 2, Ch 9";
            arrPreset1[26].Freq = 527.85m;
            arrPreset1[27].Ch = "Grp 2, Ch A";
            arrPreset1[27].Freq = 535.025m;
            arrPreset1[28].Ch = "Grp 2, Ch B";
            arrPreset1[28].Freq = 541.65m;
            arrPreset1[29].Ch = "Grp 2, Ch C";
            arrPreset1[29].Freq = 536.35m;
            arrPreset1[30].Ch = "Grp 2, Ch D";
            arrPreset1[30].Freq = 543.25m;
            arrPreset1[31].Ch = "Grp 2, Ch E";
            arrPreset1[31].Freq = 551.125m;
            arrPreset1[32].Ch = "Grp 2, Ch F";
            arrPreset1[32].Freq = 553.375m;
            // The array is passed whole, unset slot 0 included, with the 32 entries in label order
            // rather than frequency order.
            objSys1.LoadPresets(arrPreset1);
            //Clean
            Program.PresetModels.add(ref objSys1);
            objSys1 = null;
        }


        /// <summary>
        /// Same layout as the 524.2 to 553.8 MHz model, shifted up by exactly 108 MHz. Every limit
        /// and preset here is the matching value there plus 108; for example, 524.2 + 108 = 632.2,
        /// 537.325 + 108 = 645.325 and 553.8 + 108 = 661.8.
        /// </summary>
        private static void PSM700_600()
        {
            //Local:
            clsSystem objSys2 = new clsSystem();

            //PSM 700 600MHz 15-800585-01
            objSys2.LowerRangeLimit = 632.2m;
            objSys2.UpperRangeLimit = 661.8m;
            objSys2.Bandwidth = 0.399m; //MHz
            objSys2.Make = "Shure";
            objSys2.Model = "PSM-700";
            objSys2.Range = "600 MHz (L2)";
            objSys2.FreqStep = 0.005m; //MHz
            objSys2.ModelID = new Guid("{D8C34BF0-0084-4189-A508-D398760F8ECA}");
            objSys2.IsPrebuilt = true;
            objSys2.IsBasicEdition = true;
            // Slots 1 to 16 hold Grp 1 and slots 17 to 32 hold Grp 2; slot 0 stays unset.
            udtPresets[] arrPreset2 = new udtPresets[33];
            //Grp 1
            arrPreset2[1].Ch = "Grp 1, Ch 0";
            arrPreset2[1].Freq = 632.2m;
            arrPreset2[2].Ch = "Grp 1, Ch 1";
            arrPreset2[2].Freq = 633.15m;
            arrPreset2[3].Ch = "Grp 1, Ch 2";
            arrPreset2[3].Freq = 634.825m;
            arrPreset2[4].Ch = "Grp 1, Ch 3";
            arrPreset2[4].Freq = 638.375m;
            arrPreset2[5].Ch = "Grp 1, Ch 4";
            arrPreset2[5].Freq = 639.0m;
            arrPreset2[6].Ch = "Grp 1, Ch 5";
            arrPreset2[6].Freq = 641.3m;
            arrPreset2[7].Ch = "Grp 1, Ch 6";
            arrPreset2[7].Freq = 646.15m;
            arrPreset2[8].Ch = "Grp 1, Ch 7";
            arrPreset2[8].Freq = 653.625m;
            arrPreset2[9].Ch = "Grp 1, Ch 8";
            arrPreset2[9].Freq = 654.925m;
            arrPreset2[10].Ch = "Grp 1, Ch 9";
            arrPreset2[10].Freq = 658.15m;
            arrPreset2[11].Ch = "Grp 1, Ch A";
            arrPreset2[11].Freq = 659.625m;
            arrPreset2[12].Ch = "Grp 1, Ch B";
            arrPreset2[12].Freq = 661.575m;
            arrPreset2[13].Ch = "Grp 1, Ch C";
            arrPreset2[13].Freq = 645.325m;
            arrPreset2[14].Ch = "Grp 1, Ch D";
            arrPreset2[14].Freq = 635.975m;
            arrPreset2[15].Ch = "Grp 1, Ch E";
            arrPreset2[15].Freq = 648.675m;
            arrPreset2[16].Ch = "Grp 1, Ch F";
            arrPreset2[16].Freq = 650.725m;
            //Grp 2
            arrPreset2[17].Ch = "Grp 2, Ch 0";
            arrPreset2[17].Freq = 661.8m;
            arrPreset2[18].Ch = "Grp 2, Ch 1";
            arrPreset2[18].Freq = 660.85m;
            arrPreset2[19].Ch = "Grp 2, Ch 2";
            arrPreset2[19].Freq = 659.175m;
            arrPreset2[20].Ch = "Grp 2, Ch 3";
            arrPreset2[20].Freq = 655.625m;
            arrPreset2[21].Ch = "Grp 2, Ch 4";
            arrPreset2[21].Freq = 655.0m;
            arrPreset2[22].Ch = "Grp 2, Ch 5";
            arrPreset2[22].Freq = 652.7m;
            arrPreset2[23].Ch = "Grp 2, Ch 6";
            arrPreset2[23].Freq = 647.85m;
            arrPreset2[24].Ch = "Grp 2, Ch 7";
            arrPreset2[24].Freq = 640.375m;
            arrPreset2[25].Ch = "Grp 2, Ch 8";
            arrPreset2[25].Freq = 639.075m;
            arrPreset2[26].Ch = "Grp 2, Ch 9";
            arrPreset2[26].Freq = 635.85m;
            arrPreset2[27].Ch = "Grp 2, Ch A";
            arrPreset2[27].Freq = 643.025m;
            arrPreset2[28].Ch = "Grp 2, Ch B";
            arrPreset2[28].Freq = 649.65m;
            arrPreset2[29].Ch = "Grp 2, Ch C";
            arrPreset2[29].Freq = 644.35m;
            arrPreset2[30].Ch = "Grp 2, Ch D";
            arrPreset2[30].Freq = 651.25m;
            arrPreset2[31].Ch = "Grp 2, Ch E";
            arrPreset2[31].Freq = 659.125m;
            arrPreset2[32].Ch = "Grp 2, Ch F";
            arrPreset2[32].Freq = 661.375m;
            objSys2.LoadPresets(arrPreset2);
            //Clean
            Program.PresetModels.add(ref objSys2);
            objSys2 = null;
        }

        /// <summary>
        /// Neither group touches the range limits here: presets run from 722.325 to 745.675 inside
        /// 722.0 to 746.0. Grp 1 ascends from Ch 0 to Ch F, while Grp 2 descends from 745.5 down to
        /// 722.775.
        /// </summary>
        private static void PSM700_700()
        {
            //Local:
            clsSystem objSys3 = new clsSystem();

            //PSM 700 700MHz 15-800586-01
            objSys3.LowerRangeLimit = 722.0m;
            objSys3.UpperRangeLimit = 746.0m;
            objSys3.Bandwidth = 0.399m; //MHz
            objSys3.Make = "Shure";
            objSys3.Model = "PSM-700";
            objSys3.Range = "700 MHz (HF)";
            objSys3.FreqStep = 0.005m; //MHz
            objSys3.ModelID = new Guid("{F52A04C1-EED8-4f4d-902F-305C4266458E}");
            objSys3.IsPrebuilt = true;
            objSys3.IsBasicEdition = true;
            udtPresets[] arrPreset3 = new udtPresets[33];
            //Grp 1
            arrPreset3[1].Ch = "Grp 1, Ch 0";
            arrPreset3[1].Freq = 722.325m;
            arrPreset3[2].Ch = "Grp 1, Ch 1";
            arrPreset3[2].Freq = 723.1m;
            arrPreset3[3].Ch = "Grp 1, Ch 2";
            arrPreset3[3].Freq = 724.5m;
            arrPreset3[4].Ch = "Grp 1, Ch 3";
            arrPreset3[4].Freq = 725.55m;
            arrPreset3[5].Ch = "Grp 1, Ch 4";
            arrPreset3[5].Freq = 726.125m;
            arrPreset3[6].Ch = "Grp 1, Ch 5";
            arrPreset3[6].Freq = 728.45m;
            arrPreset3[7].Ch = "Grp 1, Ch 6";
            arrPreset3[7].Freq = 730.45m;
            arrPreset3[8].Ch = "Grp 1, Ch 7";
            arrPreset3[8].Freq = 731.525m;
            arrPreset3[9].Ch = "Grp 1, Ch 8";
            arrPreset3[9].Freq = 734.175m;
            arrPreset3[10].Ch = "Grp 1, Ch 9";
            arrPreset3[10].Freq = 738.225m;
            arrPreset3[11].Ch = "Grp 1, Ch A";
            arrPreset3[11].Freq = 739.625m;
            arrPreset3[12].Ch = "Grp 1, Ch B";
            arrPreset3[12].Freq = 740.35m;
            arrPreset3[13].Ch = "Grp 1, Ch C";
            arrPreset3[13].Freq = 741.6m;
            arrPreset3[14].Ch = "Grp 1, Ch D";
            arrPreset3[14].Freq = 743.225m;
            arrPreset3[15].Ch = "Grp 1, Ch E";
            arrPreset3[15].Freq = 744.275m;
            arrPreset3[16].Ch = "Grp 1, Ch F";
            arrPreset3[16].Freq = 745.675m;
            //Grp 2
            arrPreset3[17].Ch = "Grp 2, Ch 0";
            arrPreset3[17].Freq = 745.5m;
            arrPreset3[18].Ch = "Grp 2, Ch 1";
            arrPreset3[18].Freq = 744.45m;
            arrPreset3[19].Ch = "Grp 2, Ch 2";
            arrPreset3[19].Freq = 743.7m;
            arrPreset3[20].Ch = "Grp 2, Ch 3";
            arrPreset3[20].Freq = 742.225m;
            arrPreset3[21].Ch = "Grp 2, Ch 4";
            arrPreset3[21].Freq = 741.25m;
            arrPreset3[22].Ch = "Grp 2, Ch 5";
            arrPreset3[22].Freq = 739.675m;
            arrPreset3[23].Ch = "Grp 2, Ch 6";
            arrPreset3[23].Freq = 737.575m;
            arrPreset3[24].Ch = "Grp 2, Ch 7";
            arrPreset3[24].Freq = 736.525m;
            arrPreset3[25].Ch = "Grp 2, Ch 8";
            arrPreset3[25].Freq = 732.125m;
            arrPreset3[26].Ch = "Grp 2, Ch 9";
            arrPreset3[26].Freq = 730.35m;
            arrPreset3[27].Ch = "Grp 2, Ch A";
            arrPreset3[27].Freq = 728.225m;
            arrPreset3[28].Ch = "Grp 2, Ch B";
            arrPreset3[28].Freq = 727.2m;
            arrPreset3[29].Ch = "Grp 2, Ch C";
            arrPreset3[29].Freq = 725.675m;
            arrPreset3[30].Ch = "Grp 2, Ch D";
            arrPreset3[30].Freq = 725.125m;
            arrPreset3[31].Ch = "Grp 2, Ch E";
            arrPreset3[31].Freq = 723.625m;
            arrPreset3[32].Ch = "Grp 2, Ch F";
            arrPreset3[32].Freq = 722.775m;
            objSys3.LoadPresets(arrPreset3);
            //Clean
            Program.PresetModels.add(ref objSys3);
            objSys3 = null;
        }

        /// <summary>
        /// The lower limit 800.375 is Grp 2 Ch F and the upper limit 829.7 is Grp 2 Ch 0, so the
        /// second group spans the whole range. Grp 1 ascends from 800.6 and Grp 2 descends.
        /// </summary>
        private static void PSM700_800()
        {
            //Local:
            clsSystem objSys4 = new clsSystem();

            //PSM 700 800MHz 15-800587-01
            objSys4.LowerRangeLimit = 800.375m;
            objSys4.UpperRangeLimit = 829.7m;
            objSys4.Bandwidth = 0.399m; //MHz
            objSys4.Make = "Shure";
            objSys4.Model = "PSM-700";
            objSys4.Range = "800 MHz (MN)";
            objSys4.FreqStep = 0.005m; //MHz
            objSys4.ModelID = new Guid("{EDFF3030-EC9D-4c9f-9EE9-81FD0F72C7C2}");
            objSys4.IsPrebuilt = true;
            objSys4.IsBasicEdition = true;
            udtPresets[] arrPreset4 = new udtPresets[33];
            //Grp 1
            arrPreset4[1].Ch = "Grp 1, Ch 0";
            arrPreset4[1].Freq = 800.6m;
            arrPreset4[2].Ch = "Grp 1, Ch 1";
            arrPreset4[2].Freq = 801.1m;
            arrPreset4[3].Ch = "Grp 1, Ch 2";
            arrPreset4[3].Freq = 802.325m;
            arrPreset4[4].Ch = "Grp 1, Ch 3";
            arrPreset4[4].Freq = 805.05m;
            arrPreset4[5].Ch = "Grp 1, Ch 4";
            arrPreset4[5].Freq = 808.6m;
            arrPreset4[6].Ch = "Grp 1, Ch 5";
            arrPreset4[6].Freq = 810.55m;
            arrPreset4[7].Ch = "Grp 1, Ch 6";
            arrPreset4[7].Freq = 811.6m;
            arrPreset4[8].Ch = "Grp 1, Ch 7";
            arrPreset4[8].Freq = 813.3m;
            arrPreset4[9].Ch = "Grp 1, Ch 8";
            arrPreset4[9].Freq = 813.8m;
            arrPreset4[10].Ch = "Grp 1, Ch 9";
            arrPreset4[10].Freq = 815.425m;
            arrPreset4[11].Ch = "Grp 1, Ch A";
            arrPreset4[11].Freq = 822.875m;
            arrPreset4[12].Ch = "Grp 1, Ch B";
            arrPreset4[12].Freq = 823.475m;
            arrPreset4[13].Ch = "Grp 1, Ch C";
            arrPreset4[13].Freq = 824.625m;
            arrPreset4[14].Ch = "Grp 1, Ch D";
            arrPreset4[14].Freq = 827.7m;
            arrPreset4[15].Ch = "Grp 1, Ch E";
            arrPreset4[15].Freq = 828.775m;
            arrPreset4[16].Ch = "Grp 1, Ch F";
            arrPreset4[16].Freq = 829.175m;
            //Grp 2
            arrPreset4[17].Ch = "Grp 2, Ch 0";
            arrPreset4[17].Freq = 829.7m;
            arrPreset4[18].Ch = "Grp 2, Ch 1";
            arrPreset4[18].Freq = 828.725m;
            arrPreset4[19].Ch = "Grp 2, Ch 2";
            arrPreset4[19].Freq = 827.5m;
            arrPreset4[20].Ch = "Grp 2, Ch 3";
            arrPreset4[20].Freq = 826.825m;
            arrPreset4[21].Ch = "Grp 2, Ch 4";
            arrPreset4[21].Freq = 824.425m;
            arrPreset4[22].Ch = "Grp 2, Ch 5";
            arrPreset4[22].Freq = 823.35m;
            arrPreset4[23].Ch = "Grp 2, Ch 6";
            arrPreset4[23].Freq = 822.75m;
            arrPreset4[24].Ch = "Grp 2, Ch 7";
            arrPreset4[24].Freq = 821.7m;
            arrPreset4[25].Ch = "Grp 2, Ch 8";
            arrPreset4[25].Freq = 814.25m;
            arrPreset4[26].Ch = "Grp 2, Ch 9";
            arrPreset4[26].Freq = 812.725m;
            arrPreset4[27].Ch = "Grp 2, Ch A";
            arrPreset4[27].Freq = 812.15m;
            arrPreset4[28].Ch = "Grp 2, Ch B";
            arrPreset4[28].Freq = 809.775m;
            arrPreset4[29].Ch = "Grp 2, Ch C";
            arrPreset4[29].Freq = 808.95m;
            arrPreset4[30].Ch = "Grp 2, Ch D";
            arrPreset4[30].Freq = 803.35m;
            arrPreset4[31].Ch = "Grp 2, Ch E";
            arrPreset4[31].Freq = 802.925m;
            arrPreset4[32].Ch = "Grp 2, Ch F";
            arrPreset4[32].Freq = 800.375m;
            objSys4.LoadPresets(arrPreset4);
            //Clean
            Program.PresetModels.add(ref objSys4);
            objSys4 = null;
        }


        /// <summary>
        /// Builds the preset list by arithmetic instead of from a named table. Frequencies run
        /// 0.025 MHz apart from 554.125 to 625.875, leaving out the block strictly between 607.875
        /// and 614.125. It also sets the three IM values that the other models in this class leave
        /// unset.
        /// </summary>
        private static void Shure_PSM1000_J8()
        {
            decimal d = 554.125m;
            clsSystem objSys5 = new clsSystem();
            // LowerRangeLimit copies d here, before the loop raises d, so the stored limit stays
            // 554.125.
            objSys5.LowerRangeLimit = d;
            objSys5.UpperRangeLimit = 625.875m;
            // Matches the spacing the loop adds, so every generated preset lies on this grid.
            objSys5.FreqStep = 0.025m;
            objSys5.Bandwidth = 0.374m;
            objSys5.IM3 = 0.149m;
            objSys5.IM3tx3 = 0.049m;
            objSys5.IM5 = 0.049m;
            objSys5.Make = "Shure";
            objSys5.Model = "PSM-1000";
            objSys5.Range = "J8";
            objSys5.ModelID = new Guid("{1272919C-6087-4947-8396-6B0B8F365E8F}");
            objSys5.IsPrebuilt = true;
            objSys5.IsBasicEdition = true;
            // Sized for the gapped list plus the unused slot 0: (625.875 − 554.125 − 6.2) / 0.025
            // = 65.55 / 0.025 = 2622, plus 1 gives length 2623. Decimal arithmetic keeps the
            // quotient exactly 2622, so Convert.ToInt32 has nothing to round.
            udtPresets[] arrPreset = new udtPresets[Convert.ToInt32((objSys5.UpperRangeLimit - d - 6.2m) / 0.025m) + 1];
            // GetUpperBound(0) is 2622, so indices 1 to 2622 are filled; no entry gets a Ch label.
            for (int c = 1; c <= arrPreset.GetUpperBound(0); c++)
            {
                // Index c is c − 1 steps above d: c = 1 gives 554.125 and c = 2151 gives 554.125 +
                // 2150 × 0.025 = 607.875.
                arrPreset[c].Freq = d + (c - 1) * 0.025m;
                // Exact decimal equality works because every value is built from exact decimal
                // literals. If this target were never hit, d would never move, so the list would
                // have no gap and would stop at 554.125 + 2621 × 0.025 = 619.65 instead of
                // reaching 625.875.
                if ((arrPreset[c].Freq == 607.875m))
                {
                    // Raising d to 560.35 makes the next entry land 6.25 above 607.875: c = 2152
                    // gives 560.35 + 2151 × 0.025 = 614.125. The last entry, c = 2622, gives
                    // 560.35 + 2621 × 0.025 = 625.875, exactly UpperRangeLimit. Every later value
                    // is above 607.875, so the condition fires only once.
                    d = d + 6.225m;
                }
            }

            // Passes 2622 generated frequencies after the default slot 0.
            objSys5.LoadPresets(arrPreset);

            //Clean

            Program.PresetModels.add(ref objSys5);
            objSys5 = null;
        }

    }
}
