/*
 * Builds one prebuilt equipment model and registers it. The model is the "PSM-300" in range "J13",
 * with its range limits, bandwidth, tuning step and a fixed model ID, and it carries a table of
 * named channel presets. The private static method creates a clsSystem, fills a one-based array of
 * udtPresets with channel labels and frequencies, and passes the array to the system through
 * LoadPresets. It then adds the system to the shared Program.PresetModels collection. The method
 * is one part of the partial clsPresetModels class, and the method itself decides nothing about
 * when it runs.
 */
using System;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        #region"PSM-300 J13"
        /// <summary>
        /// Each call creates a new clsSystem and a new preset array and hands them to
        /// Program.PresetModels. The method does nothing to stop the same model from being added
        /// twice, so any guard against duplicates has to sit in its caller or in the collection.
        /// </summary>
        private static void PSM300_J13()
        {
            // The range limits match the lowest and highest preset frequencies below, 566.175 and
            // 589.85. Every preset frequency lies on the FreqStep grid counted from
            // LowerRangeLimit. For example, 574 − 566.175 = 7.825, and 7.825 / 0.025 = 313 whole
            // steps; the top limit is 947 steps up. The values are decimal literals (suffix M), so
            // these sums are exact and have no binary rounding error. ModelID comes from a fixed
            // GUID literal, so every run gives this model the same ID.
            clsSystem S = new clsSystem() {LowerRangeLimit = 566.175M, UpperRangeLimit = 589.85M, Bandwidth = .399M, Make = "Shure", Model = "PSM-300" , Range = "J13", FreqStep = .025M, ModelID = new Guid("{3690E934-F973-4B11-B7F1-DC95502B2A76}"), IsPrebuilt = true, IsBasicEdition = true};
            // The array holds 124 slots, but only indexes 1 to 123 are filled, so the table is
            // one-based. Slot 0 keeps its default values, which means a null label and a zero
            // frequency. If you add or remove a preset, change this size to match, or the last
            // index will be out of range or an extra default slot will be left at the end.
            udtPresets[] U = new udtPresets[124];
            // Entries are in strictly rising frequency order, and each index is one more than the
            // one before. The labels do not follow that order; they are interleaved across groups
            // exactly as written. Index 1 sits on the lower limit, and index 2 is one step above
            // it: 566.175 + 0.025 = 566.2.
            U[1].Ch = "Gr 1, Ch 1";
            U[1].Freq = 566.175M;
            U[2].Ch = "Gr 3, Ch 8";
            U[2].Freq = 566.2M;
            U[3].Ch = "Gr 5, Ch 1";
            U[3].Freq = 566.475M;
            U[4].Ch = "Gr 4, Ch 8";
            U[4].Freq = 566.55M;
            U[5].Ch = "Gr 7, Ch B";
            U[5].Freq = 566.825M;
            U[6].Ch = "Gr 6, Ch C";
            U[6].Freq = 566.85M;
            U[7].Ch = "Gr 9, Ch 1";
            U[7].Freq = 566.9M;
            U[8].Ch = "Gr 2, Ch 8";
            U[8].Freq = 566.925M;
            U[9].Ch = "Gr 1, Ch 2";
            U[9].Freq = 567.05M;
            U[10].Ch = "Gr 7, Ch C";
            U[10].Freq = 567.2M;
            U[11].Ch = "Gr 8, Ch 2";
            U[11].Freq = 567.225M;
            U[12].Ch = "Gr 4, Ch 9";
            U[12].Freq = 567.3M;
            U[13].Ch = "Gr 5, Ch 2";
            U[13].Freq = 567.5M;
            U[14].Ch = "Gr 1, Ch 3";
            U[14].Freq = 567.625M;
            U[15].Ch = "Gr 3, Ch 9";
            U[15].Freq = 567.7M;
            U[16].Ch = "Gr 9, Ch 2";
            U[16].Freq = 568.025M;
            U[17].Ch = "Gr 5, Ch 3";
            U[17].Freq = 568.15M;
            U[18].Ch = "Gr 4, Ch A";
            // Some gaps between neighbours are many steps wide, not one. Here 568.15 to 568.6 is
            // 0.45, which is 18 steps. The code does not require the spacing to be even; it only
            // keeps the order.
            U[18].Freq = 568.6M;
            U[19].Ch = "Gr 6, Ch D";
            U[19].Freq = 568.675M;
            U[20].Ch = "Gr 3, Ch A";
            U[20].Freq = 568.7M;
            U[21].Ch = "Gr 7, Ch D";
            U[21].Freq = 568.725M;
            U[22].Ch = "Gr 2, Ch F";
            U[22].Freq = 569.125M;
            U[23].Ch = "Gr 4, Ch B";
            U[23].Freq = 569.15M;
            U[24].Ch = "Gr 8, Ch 3";
            U[24].Freq = 569.675M;
            U[25].Ch = "Gr 1, Ch 4";
            U[25].Freq = 569.875M;
            U[26].Ch = "Gr 9, Ch 3";
            U[26].Freq = 569.975M;
            U[27].Ch = "Gr 3, Ch B";
            U[27].Freq = 570.075M;
            U[28].Ch = "Gr 5, Ch 4";
            U[28].Freq = 570.15M;
            U[29].Ch = "Gr 1, Ch 5";
            U[29].Freq = 570.325M;
            U[30].Ch = "Gr 9, Ch 4";
            U[30].Freq = 570.475M;
            U[31].Ch = "Gr 3, Ch C";
            U[31].Freq = 570.5M;
            U[32].Ch = "Gr 5, Ch 5";
            U[32].Freq = 570.55M;
            U[33].Ch = "Gr 8, Ch 5";
            U[33].Freq = 571.3M;
            U[34].Ch = "Gr 1, Ch 6";
            U[34].Freq = 571.425M;
            U[35].Ch = "Gr 4, Ch C";
            U[35].Freq = 571.45M;
            U[36].Ch = "Gr 3, Ch D";
            U[36].Freq = 571.75M;
            U[37].Ch = "Gr 8, Ch 6";
            U[37].Freq = 571.8M;
            U[38].Ch = "Gr 1, Ch 7";
            U[38].Freq = 571.825M;
            U[39].Ch = "Gr 2, Ch 1";
            U[39].Freq = 572.15M;
            U[40].Ch = "Gr 4, Ch D";
            U[40].Freq = 572.175M;
            U[41].Ch = "Gr 6, Ch 1";
            U[41].Freq = 572.35M;
            U[42].Ch = "Gr 2, Ch 2";
            U[42].Freq = 572.55M;
            U[43].Ch = "Gr 9, Ch 5";
            U[43].Freq = 572.575M;
            U[44].Ch = "Gr 5, Ch 6";
            U[44].Freq = 573.275M;
            U[45].Ch = "Gr 4, Ch E";
            U[45].Freq = 573.3M;
            U[46].Ch = "Gr 6, Ch 2";
            U[46].Freq = 573.375M;
            U[47].Ch = "Gr 2, Ch 3";
            U[47].Freq = 573.65M;
            U[48].Ch = "Gr 6, Ch 3";
            // Whole-megahertz values are written without a decimal part, as in 574M. They are
            // still decimal values on the same step grid as the rest of the table.
            U[48].Freq = 574M;
            U[49].Ch = "Gr 2, Ch 4";
            U[49].Freq = 574.1M;
            U[50].Ch = "Gr 7, Ch F";
            U[50].Freq = 574.325M;
            U[51].Ch = "Gr 8, Ch E";
            U[51].Freq = 574.35M;
            U[52].Ch = "Gr 9, Ch 6";
            U[52].Freq = 574.375M;
            U[53].Ch = "Gr 4, Ch F";
            U[53].Freq = 574.825M;
            U[54].Ch = "Gr 8, Ch F";
            U[54].Freq = 574.875M;
            U[55].Ch = "Gr 5, Ch 7";
            U[55].Freq = 575.05M;
            U[56].Ch = "Gr 9, Ch 7";
            U[56].Freq = 575.625M;
            U[57].Ch = "Gr 5, Ch 8";
            U[57].Freq = 575.7M;
            U[58].Ch = "Gr 7, Ch 1";
            U[58].Freq = 576.125M;
            U[59].Ch = "Gr 2, Ch 5";
            U[59].Freq = 576.35M;
            U[60].Ch = "Gr 3, Ch F";
            U[60].Freq = 576.5M;
            U[61].Ch = "Gr 2, Ch 6";
            U[61].Freq = 576.9M;
            U[62].Ch = "Gr 6, Ch 4";
            U[62].Freq = 576.95M;
            U[63].Ch = "Gr 5, Ch 9";
            U[63].Freq = 577.2M;
            U[64].Ch = "Gr 6, Ch 5";
            U[64].Freq = 577.55M;
            U[65].Ch = "Gr 2, Ch 7";
            U[65].Freq = 577.8M;
            U[66].Ch = "Gr 3, Ch 1";
            U[66].Freq = 578.225M;
            U[67].Ch = "Gr 6, Ch 6";
            U[67].Freq = 578.55M;
            U[68].Ch = "Gr 3, Ch 2";
            U[68].Freq = 578.625M;
            U[69].Ch = "Gr 6, Ch 7";
            U[69].Freq = 578.95M;
            U[70].Ch = "Gr 7, Ch 3";
            U[70].Freq = 579.475M;
            U[71].Ch = "Gr 3, Ch 3";
            U[71].Freq = 579.625M;
            U[72].Ch = "Gr 7, Ch 4";
            U[72].Freq = 580.3M;
            U[73].Ch = "Gr 1, Ch 8";
            U[73].Freq = 581M;
            U[74].Ch = "Gr 3, Ch 4";
            U[74].Freq = 581.825M;
            U[75].Ch = "Gr 6, Ch 8";
            U[75].Freq = 582.075M;
            U[76].Ch = "Gr 3, Ch 5";
            U[76].Freq = 582.2M;
            U[77].Ch = "Gr 1, Ch 9";
            U[77].Freq = 582.25M;
            U[78].Ch = "Gr 6, Ch 9";
            U[78].Freq = 582.45M;
            U[79].Ch = "Gr 1, Ch A";
            U[79].Freq = 582.7M;
            U[80].Ch = "Gr 7, Ch 5";
            U[80].Freq = 582.8M;
            U[81].Ch = "Gr 9, Ch 8";
            U[81].Freq = 582.925M;
            U[82].Ch = "Gr 7, Ch 6";
            U[82].Freq = 583.275M;
            U[83].Ch = "Gr 3, Ch 6";
            U[83].Freq = 583.325M;
            U[84].Ch = "Gr 6, Ch A";
            U[84].Freq = 583.4M;
            U[85].Ch = "Gr 9, Ch 9";
            U[85].Freq = 583.65M;
            U[86].Ch = "Gr 3, Ch 7";
            U[86].Freq = 583.725M;
            U[87].Ch = "Gr 1, Ch B";
            U[87].Freq = 583.825M;
            U[88].Ch = "Gr 8, Ch 7";
            U[88].Freq = 584.2M;
            U[89].Ch = "Gr 2, Ch 9";
            U[89].Freq = 584.25M;
            U[90].Ch = "Gr 4, Ch 1";
            U[90].Freq = 584.375M;
            U[91].Ch = "Gr 5, Ch B";
            U[91].Freq = 584.6M;
            U[92].Ch = "Gr 9, Ch A";
            U[92].Freq = 584.675M;
            U[93].Ch = "Gr 7, Ch 7";
            U[93].Freq = 584.925M;
            U[94].Ch = "Gr 2, Ch A";
            U[94].Freq = 584.975M;
            U[95].Ch = "Gr 8, Ch 8";
            U[95].Freq = 585.075M;
            U[96].Ch = "Gr 9, Ch B";
            U[96].Freq = 585.3M;
            U[97].Ch = "Gr 8, Ch 9";
            U[97].Freq = 585.625M;
            U[98].Ch = "Gr 5, Ch C";
            U[98].Freq = 585.75M;
            U[99].Ch = "Gr 4, Ch 3";
            U[99].Freq = 585.875M;
            U[100].Ch = "Gr 4, Ch 4";
            U[100].Freq = 586.475M;
            U[101].Ch = "Gr 1, Ch C";
            U[101].Freq = 587.275M;
            U[102].Ch = "Gr 9, Ch C";
            U[102].Freq = 587.35M;
            U[103].Ch = "Gr 2, Ch B";
            U[103].Freq = 587.6M;
            U[104].Ch = "Gr 1, Ch D";
            U[104].Freq = 587.85M;
            U[105].Ch = "Gr 9, Ch D";
            U[105].Freq = 587.975M;
            U[106].Ch = "Gr 7, Ch 8";
            U[106].Freq = 588.025M;
            U[107].Ch = "Gr 2, Ch C";
            U[107].Freq = 588.05M;
            U[108].Ch = "Gr 4, Ch 5";
            U[108].Freq = 588.275M;
            U[109].Ch = "Gr 5, Ch D";
            U[109].Freq = 588.4M;
            U[110].Ch = "Gr 1, Ch E";
            U[110].Freq = 588.725M;
            U[111].Ch = "Gr 7, Ch 9";
            U[111].Freq = 588.75M;
            U[112].Ch = "Gr 6, Ch E";
            U[112].Freq = 588.925M;
            U[113].Ch = "Gr 9, Ch E";
            U[113].Freq = 589M;
            U[114].Ch = "Gr 1, Ch F";
            U[114].Freq = 589.275M;
            U[115].Ch = "Gr 8, Ch C";
            U[115].Freq = 589.375M;
            U[116].Ch = "Gr 2, Ch D";
            U[116].Freq = 589.45M;
            U[117].Ch = "Gr 5, Ch E";
            U[117].Freq = 589.475M;
            U[118].Ch = "Gr 6, Ch F";
            U[118].Freq = 589.55M;
            U[119].Ch = "Gr 4, Ch 7";
            U[119].Freq = 589.675M;
            U[120].Ch = "Gr 9, Ch F";
            U[120].Freq = 589.725M;
            U[121].Ch = "Gr 8, Ch D";
            U[121].Freq = 589.775M;
            U[122].Ch = "Gr 2, Ch E";
            U[122].Freq = 589.825M;
            // The final entry, index 123, sits exactly on UpperRangeLimit, 589.85. Any change to
            // the top preset should keep that limit in line with it, or the table and the model's
            // range will disagree.
            U[123].Ch = "Gr 3, Ch E";
            U[123].Freq = 589.85M;
            // The presets are loaded into the system before it is added to the shared collection.
            // That way the model is already complete when Program.PresetModels receives it.
            S.LoadPresets(U);
            // S is passed by ref, so add is able to change the caller's variable as well as read
            // the object. The clsSystem object itself is still referenced from the collection
            // after this call.
            Program.PresetModels.add(ref S);
            // Setting S to null clears only this local reference. It does not affect the object
            // that was handed to Program.PresetModels.
            S = null;
        }
        #endregion
    }
}
