/*
 * Registers one fixed, built-in wireless system description so the preset catalog can offer it.
 * The method builds a clsSystem with its tuning range, bandwidth, step and a fixed ModelID. It
 * then fills a table of labelled frequencies, hands that table to the model through LoadPresets,
 * and only after that adds the model to Program.PresetModels. The table holds entries 1 to 123 in
 * strictly rising frequency, from exactly the lower range limit to exactly the upper one, and
 * every frequency sits a whole number of 0.025 steps above the lower limit. Nothing is returned;
 * the add call is the only lasting effect.
 */
using System;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        // PSM 300 models
        private static void PSM300_G20()
        {
            // model overview - begin
            var Model = new clsSystem()
            {
                LowerRangeLimit = Convert.ToDecimal("488.15"),
                UpperRangeLimit = Convert.ToDecimal("511.85"),
                Bandwidth = Convert.ToDecimal("0.399"),
                Make = "Shure",
                Model = "PSM-300",
                Range = "G20",
                FreqStep = Convert.ToDecimal("0.025"),
                ModelID = new System.Guid("{3418E9EB-39E8-462D-8495-5A10BE86B7D0}"),
                IsPrebuilt = true,
                IsBasicEdition = true
            };
            // model overview - end

            // presets - begin
            udtPresets[] presets = new udtPresets[124];

            // Filling starts at index 1, so slot 0 of the 124-element array is never assigned and
            // keeps its default value, while the 123 filled slots are written in rising frequency
            // order. This first frequency equals LowerRangeLimit, 488.15, which is zero steps into
            // the range.
            presets[1].Ch = "Gr 1, Ch 1";
            presets[1].Freq = 488.15M;
            // Labels are plain display strings and are not parsed here. Entries from different
            // groups are interleaved because the table is ordered by frequency, not by group.
            // 488.2 is 488.15 + 2 × 0.025, two steps into the range.
            presets[2].Ch = "Gr 8, Ch 1";
            presets[2].Freq = 488.2M;
            presets[3].Ch = "Gr 7, Ch B";
            presets[3].Freq = 488.25M;
            // 488.475 − 488.15 = 0.325, which is 13 steps of 0.025; every Freq in the table works
            // out to a whole step count in the same way.
            presets[4].Ch = "Gr 5, Ch 1";
            presets[4].Freq = 488.475M;
            presets[5].Ch = "Gr 4, Ch 8";
            presets[5].Freq = 488.575M;
            presets[6].Ch = "Gr 3, Ch 8";
            presets[6].Freq = 488.6M;
            presets[7].Ch = "Gr 9, Ch 1";
            presets[7].Freq = 488.9M;
            presets[8].Ch = "Gr 7, Ch C";
            presets[8].Freq = 488.925M;
            // Within group 1 the frequencies also rise with the channel: channels 1, 2 and 3 sit
            // at 488.15, 488.95 and 489.45. The group continues upward through channel 9 and then
            // A to F, giving 15 entries that end at 511.35.
            presets[9].Ch = "Gr 1, Ch 2";
            presets[9].Freq = 488.95M;
            presets[10].Ch = "Gr 6, Ch B";
            presets[10].Freq = 489.075M;
            presets[11].Ch = "Gr 4, Ch 9";
            presets[11].Freq = 489.175M;
            presets[12].Ch = "Gr 3, Ch 9";
            presets[12].Freq = 489.225M;
            presets[13].Ch = "Gr 1, Ch 3";
            presets[13].Freq = 489.45M;
            presets[14].Ch = "Gr 5, Ch 2";
            presets[14].Freq = 489.5M;
            presets[15].Ch = "Gr 2, Ch 8";
            presets[15].Freq = 489.55M;
            presets[16].Ch = "Gr 7, Ch D";
            presets[16].Freq = 489.95M;
            presets[17].Ch = "Gr 9, Ch 2";
            presets[17].Freq = 490.025M;
            presets[18].Ch = "Gr 4, Ch A";
            presets[18].Freq = 490.075M;
            presets[19].Ch = "Gr 5, Ch 3";
            presets[19].Freq = 490.15M;
            presets[20].Ch = "Gr 2, Ch 9";
            presets[20].Freq = 490.325M;
            presets[21].Ch = "Gr 7, Ch F";
            presets[21].Freq = 490.625M;
            presets[22].Ch = "Gr 3, Ch F";
            presets[22].Freq = 490.875M;
            presets[23].Ch = "Gr 6, Ch E";
            presets[23].Freq = 491.5M;
            presets[24].Ch = "Gr 3, Ch A";
            presets[24].Freq = 491.675M;
            presets[25].Ch = "Gr 1, Ch 4";
            presets[25].Freq = 491.85M;
            presets[26].Ch = "Gr 9, Ch 3";
            presets[26].Freq = 491.975M;
            presets[27].Ch = "Gr 8, Ch 4";
            presets[27].Freq = 492.075M;
            presets[28].Ch = "Gr 5, Ch 4";
            presets[28].Freq = 492.15M;
            presets[29].Ch = "Gr 1, Ch 5";
            presets[29].Freq = 492.275M;
            presets[30].Ch = "Gr 9, Ch 4";
            presets[30].Freq = 492.475M;
            presets[31].Ch = "Gr 5, Ch 5";
            presets[31].Freq = 492.55M;
            presets[32].Ch = "Gr 4, Ch B";
            presets[32].Freq = 492.6M;
            presets[33].Ch = "Gr 3, Ch B";
            presets[33].Freq = 492.775M;
            presets[34].Ch = "Gr 8, Ch 5";
            presets[34].Freq = 493.3M;
            presets[35].Ch = "Gr 4, Ch C";
            presets[35].Freq = 493.375M;
            presets[36].Ch = "Gr 1, Ch 6";
            presets[36].Freq = 493.425M;
            presets[37].Ch = "Gr 3, Ch C";
            presets[37].Freq = 493.575M;
            presets[38].Ch = "Gr 1, Ch 7";
            presets[38].Freq = 493.8M;
            presets[39].Ch = "Gr 7, Ch E";
            presets[39].Freq = 493.975M;
            presets[40].Ch = "Gr 2, Ch 1";
            presets[40].Freq = 494.125M;
            presets[41].Ch = "Gr 2, Ch 2";
            presets[41].Freq = 494.55M;
            presets[42].Ch = "Gr 9, Ch 5";
            presets[42].Freq = 494.575M;
            presets[43].Ch = "Gr 6, Ch 1";
            presets[43].Freq = 494.775M;
            presets[44].Ch = "Gr 5, Ch 6";
            presets[44].Freq = 495.275M;
            presets[45].Ch = "Gr 6, Ch 2";
            presets[45].Freq = 495.375M;
            presets[46].Ch = "Gr 2, Ch 3";
            presets[46].Freq = 495.675M;
            // Neighbouring entries can be a single 0.025 step apart when they belong to different
            // groups, as with 496.35 in group 8 and 496.375 in group 9 just below.
            presets[47].Ch = "Gr 8, Ch E";
            presets[47].Freq = 496.35M;
            presets[48].Ch = "Gr 9, Ch 6";
            presets[48].Freq = 496.375M;
            presets[49].Ch = "Gr 8, Ch F";
            presets[49].Freq = 496.875M;
            presets[50].Ch = "Gr 4, Ch D";
            presets[50].Freq = 497.05M;
            presets[51].Ch = "Gr 6, Ch 3";
            presets[51].Freq = 497.075M;
            presets[52].Ch = "Gr 2, Ch 4";
            presets[52].Freq = 497.6M;
            presets[53].Ch = "Gr 9, Ch 7";
            presets[53].Freq = 497.625M;
            presets[54].Ch = "Gr 5, Ch 8";
            presets[54].Freq = 497.7M;
            presets[55].Ch = "Gr 6, Ch 4";
            presets[55].Freq = 497.75M;
            presets[56].Ch = "Gr 2, Ch 5";
            presets[56].Freq = 498.225M;
            presets[57].Ch = "Gr 4, Ch E";
            presets[57].Freq = 498.625M;
            presets[58].Ch = "Gr 4, Ch F";
            presets[58].Freq = 499.125M;
            presets[59].Ch = "Gr 5, Ch 9";
            presets[59].Freq = 499.2M;
            presets[60].Ch = "Gr 2, Ch 6";
            presets[60].Freq = 499.225M;
            presets[61].Ch = "Gr 6, Ch 5";
            presets[61].Freq = 499.7M;
            presets[62].Ch = "Gr 5, Ch A";
            presets[62].Freq = 499.8M;
            presets[63].Ch = "Gr 2, Ch 7";
            presets[63].Freq = 499.85M;
            presets[64].Ch = "Gr 7, Ch 1";
            presets[64].Freq = 500.125M;
            presets[65].Ch = "Gr 3, Ch 1";
            presets[65].Freq = 500.2M;
            presets[66].Ch = "Gr 3, Ch 2";
            presets[66].Freq = 500.6M;
            presets[67].Ch = "Gr 7, Ch 2";
            presets[67].Freq = 500.65M;
            presets[68].Ch = "Gr 7, Ch 3";
            presets[68].Freq = 501.475M;
            presets[69].Ch = "Gr 3, Ch 3";
            presets[69].Freq = 501.625M;
            presets[70].Ch = "Gr 6, Ch 6";
            presets[70].Freq = 501.975M;
            // 502M has no fractional digits but is the same decimal value as 502.000. It lies (502
            // − 488.15) / 0.025 = 554 steps above the lower limit.
            presets[71].Ch = "Gr 3, Ch 4";
            presets[71].Freq = 502M;
            presets[72].Ch = "Gr 1, Ch 8";
            presets[72].Freq = 502.975M;
            presets[73].Ch = "Gr 6, Ch 8";
            presets[73].Freq = 503.35M;
            presets[74].Ch = "Gr 1, Ch 9";
            presets[74].Freq = 504.275M;
            presets[75].Ch = "Gr 7, Ch 4";
            presets[75].Freq = 504.8M;
            presets[76].Ch = "Gr 9, Ch 8";
            presets[76].Freq = 504.925M;
            presets[77].Ch = "Gr 3, Ch 6";
            presets[77].Freq = 505.225M;
            presets[78].Ch = "Gr 6, Ch 9";
            presets[78].Freq = 505.4M;
            presets[79].Ch = "Gr 9, Ch 9";
            presets[79].Freq = 505.65M;
            presets[80].Ch = "Gr 6, Ch A";
            presets[80].Freq = 505.8M;
            presets[81].Ch = "Gr 3, Ch 7";
            presets[81].Freq = 505.85M;
            presets[82].Ch = "Gr 1, Ch A";
            presets[82].Freq = 505.875M;
            presets[83].Ch = "Gr 4, Ch 1";
            presets[83].Freq = 506.15M;
            presets[84].Ch = "Gr 8, Ch 7";
            presets[84].Freq = 506.2M;
            presets[85].Ch = "Gr 1, Ch B";
            presets[85].Freq = 506.5M;
            presets[86].Ch = "Gr 5, Ch B";
            presets[86].Freq = 506.6M;
            presets[87].Ch = "Gr 9, Ch A";
            presets[87].Freq = 506.675M;
            presets[88].Ch = "Gr 4, Ch 2";
            presets[88].Freq = 506.775M;
            presets[89].Ch = "Gr 7, Ch 5";
            presets[89].Freq = 506.975M;
            presets[90].Ch = "Gr 8, Ch 8";
            presets[90].Freq = 507.075M;
            presets[91].Ch = "Gr 2, Ch A";
            presets[91].Freq = 507.25M;
            presets[92].Ch = "Gr 9, Ch B";
            presets[92].Freq = 507.3M;
            presets[93].Ch = "Gr 8, Ch 9";
            presets[93].Freq = 507.625M;
            presets[94].Ch = "Gr 7, Ch 6";
            presets[94].Freq = 507.65M;
            presets[95].Ch = "Gr 2, Ch B";
            presets[95].Freq = 507.725M;
            presets[96].Ch = "Gr 5, Ch C";
            presets[96].Freq = 507.75M;
            presets[97].Ch = "Gr 4, Ch 3";
            presets[97].Freq = 507.775M;
            presets[98].Ch = "Gr 1, Ch C";
            presets[98].Freq = 508.025M;
            presets[99].Ch = "Gr 1, Ch D";
            presets[99].Freq = 508.425M;
            presets[100].Ch = "Gr 7, Ch 7";
            presets[100].Freq = 508.625M;
            presets[101].Ch = "Gr 3, Ch D";
            presets[101].Freq = 509.225M;
            presets[102].Ch = "Gr 9, Ch C";
            presets[102].Freq = 509.35M;
            presets[103].Ch = "Gr 2, Ch C";
            presets[103].Freq = 509.85M;
            presets[104].Ch = "Gr 7, Ch 8";
            presets[104].Freq = 509.95M;
            presets[105].Ch = "Gr 9, Ch D";
            presets[105].Freq = 509.975M;
            presets[106].Ch = "Gr 4, Ch 4";
            presets[106].Freq = 510.025M;
            presets[107].Ch = "Gr 8, Ch B";
            presets[107].Freq = 510.275M;
            presets[108].Ch = "Gr 5, Ch D";
            presets[108].Freq = 510.4M;
            presets[109].Ch = "Gr 4, Ch 5";
            presets[109].Freq = 510.425M;
            presets[110].Ch = "Gr 1, Ch E";
            presets[110].Freq = 510.65M;
            presets[111].Ch = "Gr 3, Ch E";
            presets[111].Freq = 510.775M;
            presets[112].Ch = "Gr 7, Ch 9";
            presets[112].Freq = 510.975M;
            // 511M is likewise a whole-number literal, sitting 22.85 / 0.025 = 914 steps into the
            // range.
            presets[113].Ch = "Gr 9, Ch E";
            presets[113].Freq = 511M;
            presets[114].Ch = "Gr 2, Ch D";
            presets[114].Freq = 511.05M;
            presets[115].Ch = "Gr 1, Ch F";
            presets[115].Freq = 511.35M;
            presets[116].Ch = "Gr 8, Ch C";
            presets[116].Freq = 511.375M;
            presets[117].Ch = "Gr 4, Ch 6";
            presets[117].Freq = 511.475M;
            presets[118].Ch = "Gr 2, Ch E";
            presets[118].Freq = 511.55M;
            presets[119].Ch = "Gr 6, Ch F";
            presets[119].Freq = 511.625M;
            presets[120].Ch = "Gr 7, Ch A";
            presets[120].Freq = 511.7M;
            presets[121].Ch = "Gr 9, Ch F";
            presets[121].Freq = 511.725M;
            presets[122].Ch = "Gr 8, Ch D";
            presets[122].Freq = 511.775M;
            // The last entry, 511.85, equals UpperRangeLimit. Since 511.85 − 488.15 = 23.7, which
            // is 948 steps, the table spans the whole range and no entry falls outside it.
            presets[123].Ch = "Gr 4, Ch 7";
            presets[123].Freq = 511.85M;
            // presets - end

            Model.LoadPresets(presets);
            // LoadPresets runs first, so the model is added with its table already in place. Model
            // is passed by ref, which lets the add method read or replace this local reference.
            Program.PresetModels.add(ref Model);
            // Setting Model to null clears only this local variable; whatever PresetModels.add
            // kept from the call is left untouched.
            Model = null; // just to be sure it's cleared
        }
    }
}
