/*
 * Registers a fixed set of prebuilt device models, one private static method per model. Each
 * method builds a clsSystem with hard-coded range limits, bandwidth, identity strings, a GUID and,
 * in all but one method, a frequency step. It then fills a udtPresets array of channel labels and
 * frequencies, hands the array to LoadPresets, and adds the finished object to
 * Program.PresetModels. The methods keep no state of their own; their only shared target is
 * Program.PresetModels, which receives one more model per call. Each preset array is one longer
 * than its preset count and is filled from index 1, so slot 0 is never assigned.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace DRALAVIA
{
	public partial class clsPresetModels
	{
		#region "System Reset Functions"
        #region "PSM300 (K12)"
        /// <summary>
        /// Builds the 114-channel model. Its presets are listed in ascending frequency rather than
        /// by group, so labels from different groups interleave. The first and last entries equal
        /// the lower and upper range limits exactly.
        /// </summary>
        private static void PSM300_K12()
        {
            // A new object is made on every call, so calling this method twice passes two distinct
            // objects with the same ModelID to add.
            clsSystem objSystem = new clsSystem();
            // These limits equal the lowest and highest presets below (614.15 and 637.85), so
            // every preset lies inside the range.
            objSystem.LowerRangeLimit = 614.15M;
            objSystem.UpperRangeLimit = 637.85M;
            objSystem.Bandwidth = 0.399M;
            objSystem.Make = "Renvelia";
            objSystem.Model = "PSM-300";
            objSystem.Range = "K12";
            // Every preset here is a whole number of 0.025 steps above the lower limit. For
            // example, 614.2 minus 614.15 is 0.05, two steps, and 637.85 minus 614.15 is 23.7,
            // which is 948 steps.
            objSystem.FreqStep = 0.025M;
            // The GUID is a literal, so this model gets the same ModelID on every call and every
            // run.
            objSystem.ModelID = new Guid("{39B61551-4197-4030-955A-409492809F12}");
            objSystem.IsPrebuilt = true;
            objSystem.IsBasicEdition = true;
            // Length 115 gives indices 0 to 114, but only 1 through 114 are filled below, so slot
            // 0 is never assigned.
            udtPresets[] Presets = new udtPresets[115];
            // Labels follow a "Gr g, Ch c" pattern with digits and then letters for the channel
            // part. A group's channels are spread through the array by frequency: entry 1 is group
            // 3 and entry 2 is group 1 because 614.15 sorts below 614.2.
            Presets[1].Ch = "Gr 3, Ch 1";
            Presets[1].Freq = 614.15M;
            Presets[2].Ch = "Gr 1, Ch 1";
            Presets[2].Freq = 614.2M;
            Presets[3].Ch = "Gr 2, Ch 1";
            Presets[3].Freq = 614.225M;
            Presets[4].Ch = "Gr 5, Ch 1";
            Presets[4].Freq = 614.3M;
            Presets[5].Ch = "Gr 7, Ch 1";
            Presets[5].Freq = 614.325M;
            Presets[6].Ch = "Gr 2, Ch 2";
            Presets[6].Freq = 614.6M;
            Presets[7].Ch = "Gr 5, Ch 2";
            Presets[7].Freq = 614.9M;
            Presets[8].Ch = "Gr 7, Ch 2";
            Presets[8].Freq = 615.05M;
            Presets[9].Ch = "Gr 3, Ch 2";
            Presets[9].Freq = 615.225M;
            Presets[10].Ch = "Gr 1, Ch 2";
            Presets[10].Freq = 615.325M;
            Presets[11].Ch = "Gr 4, Ch 2";
            Presets[11].Freq = 615.45M;
            Presets[12].Ch = "Gr 7, Ch 3";
            Presets[12].Freq = 615.5M;
            Presets[13].Ch = "Gr 2, Ch 3";
            Presets[13].Freq = 615.625M;
            Presets[14].Ch = "Gr 5, Ch 3";
            Presets[14].Freq = 615.8M;
            Presets[15].Ch = "Gr 4, Ch 3";
            Presets[15].Freq = 615.825M;
            Presets[16].Ch = "Gr 7, Ch 4";
            Presets[16].Freq = 616.425M;
            Presets[17].Ch = "Gr 4, Ch 4";
            Presets[17].Freq = 616.65M;
            Presets[18].Ch = "Gr 3, Ch 3";
            Presets[18].Freq = 616.8M;
            Presets[19].Ch = "Gr 7, Ch 5";
            Presets[19].Freq = 616.925M;
            Presets[20].Ch = "Gr 5, Ch 4";
            Presets[20].Freq = 617M;
            Presets[21].Ch = "Gr 3, Ch 4";
            Presets[21].Freq = 617.75M;
            Presets[22].Ch = "Gr 1, Ch 3";
            Presets[22].Freq = 618.075M;
            Presets[23].Ch = "Gr 4, Ch 5";
            Presets[23].Freq = 618.25M;
            Presets[24].Ch = "Gr 4, Ch 6";
            Presets[24].Freq = 619.05M;
            Presets[25].Ch = "Gr 3, Ch 5";
            Presets[25].Freq = 619.125M;
            Presets[26].Ch = "Gr 7, Ch 6";
            Presets[26].Freq = 619.2M;
            Presets[27].Ch = "Gr 2, Ch 4";
            Presets[27].Freq = 619.3M;
            Presets[28].Ch = "Gr 4, Ch 7";
            Presets[28].Freq = 619.55M;
            Presets[29].Ch = "Gr 7, Ch 7";
            Presets[29].Freq = 619.875M;
            Presets[30].Ch = "Gr 5, Ch 5";
            Presets[30].Freq = 620.025M;
            Presets[31].Ch = "Gr 2, Ch 5";
            Presets[31].Freq = 620.15M;
            Presets[32].Ch = "Gr 1, Ch 4";
            Presets[32].Freq = 620.275M;
            Presets[33].Ch = "Gr 7, Ch 8";
            Presets[33].Freq = 620.3M;
            Presets[34].Ch = "Gr 5, Ch 6";
            Presets[34].Freq = 620.425M;
            Presets[35].Ch = "Gr 3, Ch 6";
            Presets[35].Freq = 620.975M;
            Presets[36].Ch = "Gr 7, Ch 9";
            Presets[36].Freq = 621.15M;
            Presets[37].Ch = "Gr 5, Ch 7";
            Presets[37].Freq = 621.425M;
            Presets[38].Ch = "Gr 2, Ch 6";
            Presets[38].Freq = 621.45M;
            Presets[39].Ch = "Gr 1, Ch 5";
            Presets[39].Freq = 621.55M;
            Presets[40].Ch = "Gr 7, Ch A";
            Presets[40].Freq = 621.725M;
            Presets[41].Ch = "Gr 5, Ch 8";
            Presets[41].Freq = 621.825M;
            Presets[42].Ch = "Gr 8, Ch 1";
            Presets[42].Freq = 622.125M;
            Presets[43].Ch = "Gr 2, Ch 7";
            Presets[43].Freq = 622.2M;
            Presets[44].Ch = "Gr 6, Ch 1";
            Presets[44].Freq = 622.7M;
            Presets[45].Ch = "Gr 8, Ch 2";
            Presets[45].Freq = 622.825M;
            Presets[46].Ch = "Gr 1, Ch 6";
            Presets[46].Freq = 623.15M;
            Presets[47].Ch = "Gr 8, Ch 3";
            Presets[47].Freq = 623.2M;
            Presets[48].Ch = "Gr 6, Ch 2";
            Presets[48].Freq = 623.45M;
            Presets[49].Ch = "Gr 6, Ch 3";
            Presets[49].Freq = 623.825M;
            Presets[50].Ch = "Gr 4, Ch 8";
            Presets[50].Freq = 624.1M;
            Presets[51].Ch = "Gr 1, Ch 7";
            Presets[51].Freq = 624.375M;
            Presets[52].Ch = "Gr 6, Ch 4";
            Presets[52].Freq = 624.5M;
            Presets[53].Ch = "Gr 8, Ch 4";
            Presets[53].Freq = 624.6M;
            Presets[54].Ch = "Gr 4, Ch 9";
            Presets[54].Freq = 625.05M;
            Presets[55].Ch = "Gr 8, Ch 5";
            Presets[55].Freq = 625.2M;
            Presets[56].Ch = "Gr 8, Ch 6";
            Presets[56].Freq = 625.55M;
            Presets[57].Ch = "Gr 3, Ch 7";
            Presets[57].Freq = 625.575M;
            Presets[58].Ch = "Gr 3, Ch 8";
            Presets[58].Freq = 626.125M;
            Presets[59].Ch = "Gr 4, Ch A";
            Presets[59].Freq = 626.5M;
            Presets[60].Ch = "Gr 6, Ch 5";
            Presets[60].Freq = 626.625M;
            Presets[61].Ch = "Gr 8, Ch 7";
            Presets[61].Freq = 626.75M;
            Presets[62].Ch = "Gr 2, Ch 8";
            Presets[62].Freq = 626.875M;
            Presets[63].Ch = "Gr 4, Ch B";
            Presets[63].Freq = 627.2M;
            Presets[64].Ch = "Gr 4, Ch C";
            Presets[64].Freq = 627.575M;
            Presets[65].Ch = "Gr 2, Ch 9";
            Presets[65].Freq = 627.7M;
            Presets[66].Ch = "Gr 3, Ch 9";
            Presets[66].Freq = 628.125M;
            Presets[67].Ch = "Gr 4, Ch D";
            Presets[67].Freq = 628.25M;
            Presets[68].Ch = "Gr 8, Ch 8";
            Presets[68].Freq = 628.6M;
            Presets[69].Ch = "Gr 1, Ch 8";
            Presets[69].Freq = 629.25M;
            Presets[70].Ch = "Gr 8, Ch 9";
            Presets[70].Freq = 629.425M;
            Presets[71].Ch = "Gr 4, Ch E";
            Presets[71].Freq = 629.65M;
            Presets[72].Ch = "Gr 8, Ch A";
            Presets[72].Freq = 629.8M;
            Presets[73].Ch = "Gr 3, Ch A";
            Presets[73].Freq = 629.825M;
            Presets[74].Ch = "Gr 9, Ch 1";
            Presets[74].Freq = 630.35M;
            Presets[75].Ch = "Gr 5, Ch 9";
            Presets[75].Freq = 630.525M;
            Presets[76].Ch = "Gr 2, Ch A";
            Presets[76].Freq = 630.55M;
            Presets[77].Ch = "Gr 9, Ch 2";
            Presets[77].Freq = 630.7M;
            Presets[78].Ch = "Gr 5, Ch A";
            Presets[78].Freq = 630.925M;
            Presets[79].Ch = "Gr 2, Ch B";
            Presets[79].Freq = 630.975M;
            Presets[80].Ch = "Gr 6, Ch 8";
            Presets[80].Freq = 631.275M;
            Presets[81].Ch = "Gr 1, Ch 9";
            Presets[81].Freq = 631.325M;
            Presets[82].Ch = "Gr 9, Ch 3";
            Presets[82].Freq = 631.55M;
            Presets[83].Ch = "Gr 1, Ch A";
            Presets[83].Freq = 631.8M;
            Presets[84].Ch = "Gr 9, Ch 4";
            Presets[84].Freq = 632.125M;
            Presets[85].Ch = "Gr 5, Ch B";
            Presets[85].Freq = 632.475M;
            Presets[86].Ch = "Gr 3, Ch B";
            Presets[86].Freq = 632.775M;
            Presets[87].Ch = "Gr 2, Ch C";
            Presets[87].Freq = 632.9M;
            Presets[88].Ch = "Gr 1, Ch B";
            Presets[88].Freq = 632.95M;
            Presets[89].Ch = "Gr 5, Ch C";
            Presets[89].Freq = 633.075M;
            Presets[90].Ch = "Gr 9, Ch 5";
            Presets[90].Freq = 633.2M;
            Presets[91].Ch = "Gr 6, Ch 9";
            Presets[91].Freq = 633.225M;
            Presets[92].Ch = "Gr 6, Ch A";
            Presets[92].Freq = 634.1M;
            Presets[93].Ch = "Gr 9, Ch 6";
            Presets[93].Freq = 634.575M;
            Presets[94].Ch = "Gr 5, Ch D";
            Presets[94].Freq = 634.725M;
            Presets[95].Ch = "Gr 3, Ch C";
            Presets[95].Freq = 634.975M;
            Presets[96].Ch = "Gr 1, Ch C";
            Presets[96].Freq = 635M;
            Presets[97].Ch = "Gr 9, Ch 7";
            Presets[97].Freq = 635.275M;
            Presets[98].Ch = "Gr 6, Ch B";
            Presets[98].Freq = 635.525M;
            Presets[99].Ch = "Gr 2, Ch D";
            Presets[99].Freq = 635.625M;
            Presets[100].Ch = "Gr 1, Ch D";
            Presets[100].Freq = 635.675M;
            Presets[101].Ch = "Gr 5, Ch E";
            Presets[101].Freq = 636.025M;
            Presets[102].Ch = "Gr 3, Ch D";
            Presets[102].Freq = 636.225M;
            Presets[103].Ch = "Gr 6, Ch C";
            Presets[103].Freq = 636.25M;
            Presets[104].Ch = "Gr 9, Ch 8";
            Presets[104].Freq = 636.375M;
            Presets[105].Ch = "Gr 2, Ch E";
            Presets[105].Freq = 636.55M;
            Presets[106].Ch = "Gr 6, Ch D";
            Presets[106].Freq = 636.625M;
            Presets[107].Ch = "Gr 3, Ch E";
            Presets[107].Freq = 636.675M;
            Presets[108].Ch = "Gr 9, Ch 9";
            Presets[108].Freq = 636.75M;
            Presets[109].Ch = "Gr 2, Ch F";
            Presets[109].Freq = 637.175M;
            Presets[110].Ch = "Gr 1, Ch E";
            Presets[110].Freq = 637.375M;
            Presets[111].Ch = "Gr 5, Ch F";
            Presets[111].Freq = 637.675M;
            Presets[112].Ch = "Gr 1, Ch F";
            Presets[112].Freq = 637.75M;
            Presets[113].Ch = "Gr 3, Ch F";
            Presets[113].Freq = 637.775M;
            Presets[114].Ch = "Gr 9, Ch A";
            Presets[114].Freq = 637.85M;
            // Presets are loaded before the object is registered, so the object handed to add
            // already carries its full channel table.
            objSystem.LoadPresets(Presets);
            // The object is passed by reference, so add can read or replace the local variable;
            // either way, the next line drops this method's reference.
            Program.PresetModels.add(ref objSystem);
            // Clearing the local only ends this method's hold on the object. Whatever
            // Program.PresetModels kept stays reachable.
            objSystem = null;
        }
        #endregion
        #region "PSM200"
        /// <summary>
        /// Builds an eight-channel model with plain numeric labels "1" to "8". Entry 1 sits on the
        /// lower limit and entry 8 on the upper limit, with frequencies rising in between.
        /// </summary>
        private static void PSM200()
        {
            clsSystem objSystem = new clsSystem();
            // The span is 553.25 minus 518.75, which is 34.5, or 6900 steps of the 0.005 step set
            // below.
            objSystem.LowerRangeLimit = 518.75M;
            objSystem.UpperRangeLimit = 553.25M;
            objSystem.Bandwidth = 0.399M;
            objSystem.Make = "Renvelia";
            objSystem.Model = "PSM-200";
            objSystem.Range = "500 MHz";
            // The finer 0.005 step lets presets such as 524.875 sit on the grid: 524.875 minus
            // 518.75 is 6.125, which is 1225 steps.
            objSystem.FreqStep = 0.005M;
            objSystem.ModelID = new Guid("{EA356ED5-EE89-4676-8617-C6CD814C59AB}");
            objSystem.IsPrebuilt = true;
            objSystem.IsBasicEdition = true;
            // Nine slots hold eight presets in the same index-from-1 layout.
            udtPresets[] Presets = new udtPresets[9];
            Presets[1].Ch = "1";
            Presets[1].Freq = 518.75M;
            Presets[2].Ch = "2";
            Presets[2].Freq = 524.875M;
            Presets[3].Ch = "3";
            Presets[3].Freq = 525.625M;
            Presets[4].Ch = "4";
            Presets[4].Freq = 534.375M;
            Presets[5].Ch = "5";
            Presets[5].Freq = 536.875M;
            Presets[6].Ch = "6";
            Presets[6].Freq = 538.5M;
            Presets[7].Ch = "7";
            Presets[7].Freq = 551M;
            Presets[8].Ch = "8";
            Presets[8].Freq = 553.25M;
            objSystem.LoadPresets(Presets);
            Program.PresetModels.add(ref objSystem);
            objSystem = null;
        }
        #endregion
        #region "PSM400 HF"
        /// <summary>
        /// Builds a sixteen-channel model labelled with the single characters 0 to 9 and then A to
        /// F. Frequencies rise with the label, from the lower limit at "0" to the upper limit at
        /// "F".
        /// </summary>
        private static void PSM400()
        {
            clsSystem objSystem = new clsSystem();
            // 745.675 minus 722.325 gives a span of 23.35, which is 4670 steps of 0.005.
            objSystem.LowerRangeLimit = 722.325M;
            objSystem.UpperRangeLimit = 745.675M;
            objSystem.Bandwidth = 0.399M;
            objSystem.Make = "Renvelia";
            objSystem.Model = "PSM-400";
            objSystem.Range = "HF";
            objSystem.FreqStep = 0.005M;
            objSystem.ModelID = new Guid("{716C8470-06DE-4a25-8B2E-3893EECF982F}");
            objSystem.IsPrebuilt = true;
            objSystem.IsBasicEdition = true;
            // Seventeen slots hold the sixteen labelled presets at indices 1 to 16.
            udtPresets[] Presets = new udtPresets[17];
            Presets[1].Ch = "0";
            Presets[1].Freq = 722.325M;
            Presets[2].Ch = "1";
            Presets[2].Freq = 723.1M;
            Presets[3].Ch = "2";
            Presets[3].Freq = 724.5M;
            Presets[4].Ch = "3";
            Presets[4].Freq = 725.55M;
            Presets[5].Ch = "4";
            Presets[5].Freq = 726.125M;
            Presets[6].Ch = "5";
            Presets[6].Freq = 728.45M;
            Presets[7].Ch = "6";
            Presets[7].Freq = 730.45M;
            Presets[8].Ch = "7";
            Presets[8].Freq = 731.525M;
            Presets[9].Ch = "8";
            Presets[9].Freq = 734.175M;
            Presets[10].Ch = "9";
            Presets[10].Freq = 738.225M;
            Presets[11].Ch = "A";
            Presets[11].Freq = 739.625M;
            Presets[12].Ch = "B";
            Presets[12].Freq = 740.35M;
            Presets[13].Ch = "C";
            Presets[13].Freq = 741.6M;
            Presets[14].Ch = "D";
            Presets[14].Freq = 743.225M;
            Presets[15].Ch = "E";
            Presets[15].Freq = 744.275M;
            Presets[16].Ch = "F";
            Presets[16].Freq = 745.675M;
            objSystem.LoadPresets(Presets);
            Program.PresetModels.add(ref objSystem);
            objSystem = null;
        }
        #endregion
        #region "PSM400 X1 - Custom Frequencies"
        /// <summary>
        /// Builds a sixteen-channel model with the same 0 to F labels, but here the frequencies do
        /// not rise with the label. Labels 0 to 3, 4 to 9 and A to F each climb across the band
        /// separately, so the list is not sorted.
        /// </summary>
        private static void PSM400_X1()
        {
            clsSystem objSystem = new clsSystem();
            // The limits match the lowest and highest presets, found at "A" (944.125) and "9"
            // (951.875), not at the first and last entries.
            objSystem.LowerRangeLimit = 944.125M;
            objSystem.UpperRangeLimit = 951.875M;
            objSystem.Bandwidth = 0.399M;
            objSystem.Make = "Renvelia";
            objSystem.Model = "PSM-400";
            objSystem.Range = "X1";
            // No FreqStep is assigned in this method, unlike the others here, so the object keeps
            // whatever step clsSystem holds after construction.
            objSystem.ModelID = new Guid("{64CBFD32-3E8D-417f-A975-FEFA37C0A23E}");
            objSystem.IsPrebuilt = true;
            objSystem.IsBasicEdition = true;
            // This uses the same seventeen-slot layout as the other sixteen-channel model, with
            // index 0 never assigned.
            udtPresets[] Presets = new udtPresets[17];
            // Entry 1 at 944.2 is not the lowest frequency; entry 11 at 944.125 is 0.075 below it.
            Presets[1].Ch = "0";
            Presets[1].Freq = 944.2M;
            Presets[2].Ch = "1";
            Presets[2].Freq = 947.25M;
            Presets[3].Ch = "2";
            Presets[3].Freq = 949.475M;
            Presets[4].Ch = "3";
            Presets[4].Freq = 951M;
            Presets[5].Ch = "4";
            Presets[5].Freq = 944.225M;
            Presets[6].Ch = "5";
            Presets[6].Freq = 945.075M;
            Presets[7].Ch = "6";
            Presets[7].Freq = 947.2M;
            Presets[8].Ch = "7";
            Presets[8].Freq = 948.9M;
            Presets[9].Ch = "8";
            Presets[9].Freq = 951.025M;
            Presets[10].Ch = "9";
            Presets[10].Freq = 951.875M;
            Presets[11].Ch = "A";
            Presets[11].Freq = 944.125M;
            Presets[12].Ch = "B";
            Presets[12].Freq = 944.975M;
            Presets[13].Ch = "C";
            Presets[13].Freq = 947.1M;
            Presets[14].Ch = "D";
            Presets[14].Freq = 948.8M;
            Presets[15].Ch = "E";
            Presets[15].Freq = 950.925M;
            Presets[16].Ch = "F";
            Presets[16].Freq = 951.775M;
            objSystem.LoadPresets(Presets);
            Program.PresetModels.add(ref objSystem);
            objSystem = null;
        }
        #endregion
        #region "PSM600"
        /// <summary>
        /// Builds a ten-channel model whose labels pair a band prefix with A or B. The list is
        /// ordered by label, not by frequency, so it is not strictly ascending.
        /// </summary>
        private static void PSM600()
        {
            clsSystem objSystem = new clsSystem();
            // The limits equal the first and last presets, which are also the lowest and highest
            // frequencies in the list.
            objSystem.LowerRangeLimit = 626.475M;
            objSystem.UpperRangeLimit = 656.5M;
            objSystem.Bandwidth = 0.399M;
            objSystem.Make = "Renvelia";
            objSystem.Model = "PSM-600";
            objSystem.Range = "HA-HE";
            objSystem.FreqStep = 0.005M;
            objSystem.ModelID = new Guid("{26CA2EEA-24EE-4f44-8B1F-75066F3D6303}");
            objSystem.IsPrebuilt = true;
            objSystem.IsBasicEdition = true;
            // Eleven slots hold ten presets at indices 1 to 10.
            udtPresets[] Presets = new udtPresets[11];
            Presets[1].Ch = "HA-A";
            Presets[1].Freq = 626.475M;
            Presets[2].Ch = "HA-B";
            Presets[2].Freq = 632.55M;
            // Here the order breaks from frequency: "HB-A" at 629.975 is lower than the previous
            // entry, "HA-B" at 632.55. Code reading this array cannot count on sorted input.
            Presets[3].Ch = "HB-A";
            Presets[3].Freq = 629.975M;
            Presets[4].Ch = "HB-B";
            Presets[4].Freq = 634.775M;
            Presets[5].Ch = "HC-A";
            Presets[5].Freq = 642.275M;
            Presets[6].Ch = "HC-B";
            Presets[6].Freq = 646.5M;
            Presets[7].Ch = "HD-A";
            Presets[7].Freq = 647.525M;
            Presets[8].Ch = "HD-B";
            Presets[8].Freq = 653.375M;
            Presets[9].Ch = "HE-A";
            Presets[9].Freq = 655.25M;
            Presets[10].Ch = "HE-B";
            Presets[10].Freq = 656.5M;
            // Uses the same load-then-register sequence as the other methods, which completes this
            // model's entry in Program.PresetModels.
            objSystem.LoadPresets(Presets);
            Program.PresetModels.add(ref objSystem);
            objSystem = null;
        }
        #endregion
		#endregion
    }
}
