/*
 * Registers three prebuilt preset models for one receiver, covering the adjacent bands 620–644,
 * 644–668 and 668–692. Each private static method builds its own clsSystem and sets the band
 * limits, step, labels, a fixed ModelID and edition flags. It then fills slots 1–48 of a 49-slot
 * udtPresets array with six groups of eight channels, passes the array to LoadPresets and adds the
 * object to Program.PresetModels. The three methods share no state except that registry, so they
 * can run in any order. Each band is the previous one shifted up by exactly 24, both its limits
 * and every preset.
 */
#region Class Import Section

using System;

#endregion

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        #region 6A / 6B / 6C Groups

        /// <summary>
        /// Sets up the preset data for the ACT 311 6A Groups receiver, the lowest of the three
        /// bands. It follows the same fixed sequence as the other two methods: configure, fill
        /// presets, load, register.
        /// </summary>
        private static void Mipro_ACT311_6A_Groups()
        {
            // A new instance is created on every call, so nothing is shared with the 6B or 6C
            // objects.
            clsSystem objData = new clsSystem();

            // The band is 24 wide. Every preset below falls inside it: the lowest is G5/C1 at
            // 620.1 and the highest is G5/C8 at 643.6.
            objData.LowerRangeLimit = 620M;
            objData.UpperRangeLimit = 644M;
            // Every preset in this band is a whole number of steps above the lower limit. For
            // example, 621.275 = 620 + 51 × 0.025 and 628.4 = 620 + 336 × 0.025.
            objData.FreqStep = 0.025M;

            objData.Make = "Mipro";
            objData.Model = "ACT-311/312";
            objData.Range = "6A Groups";

            // Each of the three methods uses a different literal here, so the registered models
            // carry distinct identifiers.
            objData.ModelID = new System.Guid("{1FB358FD-E196-49D3-8E51-268A267B7A06}");
            objData.IsPrebuilt = true;
            objData.IsBasicEdition = true;

            // Slots 1–48 are filled and slot 0 is never assigned, so it keeps its default values.
            // Because the elements are set field by field without construction, udtPresets has to
            // be a value type; a reference type would leave null elements here.
            var Presets = new udtPresets[49];

            // Groups 1–4 share one layout: each channel in group n+1 sits 0.25 above the same
            // channel in group n. For C1 that gives 621.275, 621.525, 621.775 and 622.025.
            Presets[1].Ch = "G1/C1"; Presets[1].Freq = 621.275M;
            Presets[2].Ch = "G1/C2"; Presets[2].Freq = 622.075M;
            Presets[3].Ch = "G1/C3"; Presets[3].Freq = 628.4M;
            Presets[4].Ch = "G1/C4"; Presets[4].Freq = 633.225M;
            Presets[5].Ch = "G1/C5"; Presets[5].Freq = 636.8M;
            Presets[6].Ch = "G1/C6"; Presets[6].Freq = 639.125M;
            Presets[7].Ch = "G1/C7"; Presets[7].Freq = 640.9M;
            Presets[8].Ch = "G1/C8"; Presets[8].Freq = 642.125M;

            Presets[9].Ch = "G2/C1"; Presets[9].Freq = 621.525M;
            Presets[10].Ch = "G2/C2"; Presets[10].Freq = 622.325M;
            Presets[11].Ch = "G2/C3"; Presets[11].Freq = 628.65M;
            Presets[12].Ch = "G2/C4"; Presets[12].Freq = 633.475M;
            Presets[13].Ch = "G2/C5"; Presets[13].Freq = 637.05M;
            Presets[14].Ch = "G2/C6"; Presets[14].Freq = 639.375M;
            Presets[15].Ch = "G2/C7"; Presets[15].Freq = 641.15M;
            Presets[16].Ch = "G2/C8"; Presets[16].Freq = 642.375M;

            Presets[17].Ch = "G3/C1"; Presets[17].Freq = 621.775M;
            Presets[18].Ch = "G3/C2"; Presets[18].Freq = 622.575M;
            Presets[19].Ch = "G3/C3"; Presets[19].Freq = 628.9M;
            Presets[20].Ch = "G3/C4"; Presets[20].Freq = 633.725M;
            Presets[21].Ch = "G3/C5"; Presets[21].Freq = 637.3M;
            Presets[22].Ch = "G3/C6"; Presets[22].Freq = 639.625M;
            Presets[23].Ch = "G3/C7"; Presets[23].Freq = 641.4M;
            Presets[24].Ch = "G3/C8"; Presets[24].Freq = 642.625M;

            Presets[25].Ch = "G4/C1"; Presets[25].Freq = 622.025M;
            Presets[26].Ch = "G4/C2"; Presets[26].Freq = 622.825M;
            Presets[27].Ch = "G4/C3"; Presets[27].Freq = 629.15M;
            Presets[28].Ch = "G4/C4"; Presets[28].Freq = 633.975M;
            Presets[29].Ch = "G4/C5"; Presets[29].Freq = 637.55M;
            Presets[30].Ch = "G4/C6"; Presets[30].Freq = 639.875M;
            Presets[31].Ch = "G4/C7"; Presets[31].Freq = 641.65M;
            Presets[32].Ch = "G4/C8"; Presets[32].Freq = 642.875M;

            // Group 5 does not follow the 0.25 offset. All of its values have a single decimal
            // place, from 620.1 up to 643.6.
            Presets[33].Ch = "G5/C1"; Presets[33].Freq = 620.1M;
            Presets[34].Ch = "G5/C2"; Presets[34].Freq = 621.7M;
            Presets[35].Ch = "G5/C3"; Presets[35].Freq = 627.1M;
            Presets[36].Ch = "G5/C4"; Presets[36].Freq = 629.2M;
            Presets[37].Ch = "G5/C5"; Presets[37].Freq = 635.6M;
            Presets[38].Ch = "G5/C6"; Presets[38].Freq = 639.3M;
            Presets[39].Ch = "G5/C7"; Presets[39].Freq = 640.4M;
            Presets[40].Ch = "G5/C8"; Presets[40].Freq = 643.6M;

            // Group 6 values all end in .175 or .675, so they lie on a 0.5 grid starting at
            // 620.175. For example, 621.675 − 620.175 = 1.5.
            Presets[41].Ch = "G6/C1"; Presets[41].Freq = 621.675M;
            Presets[42].Ch = "G6/C2"; Presets[42].Freq = 623.175M;
            Presets[43].Ch = "G6/C3"; Presets[43].Freq = 627.175M;
            Presets[44].Ch = "G6/C4"; Presets[44].Freq = 630.675M;
            Presets[45].Ch = "G6/C5"; Presets[45].Freq = 633.675M;
            Presets[46].Ch = "G6/C6"; Presets[46].Freq = 638.675M;
            Presets[47].Ch = "G6/C7"; Presets[47].Freq = 640.675M;
            Presets[48].Ch = "G6/C8"; Presets[48].Freq = 643.175M;

            // The presets are loaded before registration, so the object handed to the registry
            // already holds its channel list.
            objData.LoadPresets(Presets);

            // The object is passed by ref, so add is able to replace the caller's variable.
            Program.PresetModels.add(ref objData);
            // This only drops the local reference; any reassignment made by add is discarded along
            // with it.
            objData = null;
        }

        /// <summary>
        /// Sets up the preset data for the ACT 311 6B Groups Receiver
        /// </summary>
        private static void Mipro_ACT311_6B_Groups()
        {
            clsSystem objData = new clsSystem();

            // Both limits are the 6A limits plus 24. Every preset in this method is likewise the
            // matching 6A preset plus 24, for example 621.275 + 24 = 645.275 for G1/C1.
            objData.LowerRangeLimit = 644M;
            objData.UpperRangeLimit = 668M;
            objData.FreqStep = 0.025M;

            objData.Make = "Mipro";
            objData.Model = "ACT-311/312";
            objData.Range = "6B Groups";

            // A different literal from 6A and 6C, so this model's identifier stays distinct.
            objData.ModelID = new System.Guid("{AC40FEFD-D073-435B-A543-631866477357}");
            objData.IsPrebuilt = true;
            objData.IsBasicEdition = true;

            // As in 6A, only slots 1–48 are used and slot 0 keeps its default values.
            var Presets = new udtPresets[49];

            // Groups 1–4 again step by 0.25 per group for each channel: 645.275, 645.525, 645.775
            // and 646.025 for C1.
            Presets[1].Ch = "G1/C1"; Presets[1].Freq = 645.275M;
            Presets[2].Ch = "G1/C2"; Presets[2].Freq = 646.075M;
            Presets[3].Ch = "G1/C3"; Presets[3].Freq = 652.4M;
            Presets[4].Ch = "G1/C4"; Presets[4].Freq = 657.225M;
            Presets[5].Ch = "G1/C5"; Presets[5].Freq = 660.8M;
            Presets[6].Ch = "G1/C6"; Presets[6].Freq = 663.125M;
            Presets[7].Ch = "G1/C7"; Presets[7].Freq = 664.9M;
            Presets[8].Ch = "G1/C8"; Presets[8].Freq = 666.125M;

            Presets[9].Ch = "G2/C1"; Presets[9].Freq = 645.525M;
            Presets[10].Ch = "G2/C2"; Presets[10].Freq = 646.325M;
            Presets[11].Ch = "G2/C3"; Presets[11].Freq = 652.65M;
            Presets[12].Ch = "G2/C4"; Presets[12].Freq = 657.475M;
            Presets[13].Ch = "G2/C5"; Presets[13].Freq = 661.05M;
            Presets[14].Ch = "G2/C6"; Presets[14].Freq = 663.375M;
            Presets[15].Ch = "G2/C7"; Presets[15].Freq = 665.15M;
            Presets[16].Ch = "G2/C8"; Presets[16].Freq = 666.375M;

            Presets[17].Ch = "G3/C1"; Presets[17].Freq = 645.775M;
            Presets[18].Ch = "G3/C2"; Presets[18].Freq = 646.575M;
            Presets[19].Ch = "G3/C3"; Presets[19].Freq = 652.9M;
            Presets[20].Ch = "G3/C4"; Presets[20].Freq = 657.725M;
            Presets[21].Ch = "G3/C5"; Presets[21].Freq = 661.3M;
            Presets[22].Ch = "G3/C6"; Presets[22].Freq = 663.625M;
            Presets[23].Ch = "G3/C7"; Presets[23].Freq = 665.4M;
            Presets[24].Ch = "G3/C8"; Presets[24].Freq = 666.625M;

            Presets[25].Ch = "G4/C1"; Presets[25].Freq = 646.025M;
            Presets[26].Ch = "G4/C2"; Presets[26].Freq = 646.825M;
            Presets[27].Ch = "G4/C3"; Presets[27].Freq = 653.15M;
            Presets[28].Ch = "G4/C4"; Presets[28].Freq = 657.975M;
            Presets[29].Ch = "G4/C5"; Presets[29].Freq = 661.55M;
            Presets[30].Ch = "G4/C6"; Presets[30].Freq = 663.875M;
            Presets[31].Ch = "G4/C7"; Presets[31].Freq = 665.65M;
            Presets[32].Ch = "G4/C8"; Presets[32].Freq = 666.875M;

            // Group 5 shifted by 24 starts at 644.1, just 0.1 above this band's lower limit, and
            // ends at 667.6, below the upper limit of 668.
            Presets[33].Ch = "G5/C1"; Presets[33].Freq = 644.1M;
            Presets[34].Ch = "G5/C2"; Presets[34].Freq = 645.7M;
            Presets[35].Ch = "G5/C3"; Presets[35].Freq = 651.1M;
            Presets[36].Ch = "G5/C4"; Presets[36].Freq = 653.2M;
            Presets[37].Ch = "G5/C5"; Presets[37].Freq = 659.6M;
            Presets[38].Ch = "G5/C6"; Presets[38].Freq = 663.3M;
            Presets[39].Ch = "G5/C7"; Presets[39].Freq = 664.4M;
            Presets[40].Ch = "G5/C8"; Presets[40].Freq = 667.6M;

            // Group 6 keeps the .175/.675 endings after the shift, for example 621.675 + 24 =
            // 645.675.
            Presets[41].Ch = "G6/C1"; Presets[41].Freq = 645.675M;
            Presets[42].Ch = "G6/C2"; Presets[42].Freq = 647.175M;
            Presets[43].Ch = "G6/C3"; Presets[43].Freq = 651.175M;
            Presets[44].Ch = "G6/C4"; Presets[44].Freq = 654.675M;
            Presets[45].Ch = "G6/C5"; Presets[45].Freq = 657.675M;
            Presets[46].Ch = "G6/C6"; Presets[46].Freq = 662.675M;
            Presets[47].Ch = "G6/C7"; Presets[47].Freq = 664.675M;
            Presets[48].Ch = "G6/C8"; Presets[48].Freq = 667.175M;

            // Load happens before registration, in the same order as 6A.
            objData.LoadPresets(Presets);

            // Passed by ref, as in the other methods.
            Program.PresetModels.add(ref objData);
            objData = null;
        }

        /// <summary>
        /// Sets up the preset data for the ACT 311 6C Groups Receiver
        /// </summary>
        private static void Mipro_ACT311_6C_Groups()
        {
            clsSystem objData = new clsSystem();

            // The limits are 6B plus 24, or 6A plus 48. Each preset follows the same rule, for
            // example 621.275 + 48 = 669.275 for G1/C1.
            objData.LowerRangeLimit = 668M;
            objData.UpperRangeLimit = 692M;
            objData.FreqStep = 0.025M;

            objData.Make = "Mipro";
            objData.Model = "ACT-311/312";
            objData.Range = "6C Groups";

            // The third distinct literal among the three methods.
            objData.ModelID = new System.Guid("{C5E7F7A3-46D8-482D-8FF9-43F94D2106DC}");
            objData.IsPrebuilt = true;
            objData.IsBasicEdition = true;

            // The same 49-slot layout with slot 0 unused.
            var Presets = new udtPresets[49];

            // The 0.25 per-group step holds here too: 669.275, 669.525, 669.775 and 670.025 for
            // C1.
            Presets[1].Ch = "G1/C1"; Presets[1].Freq = 669.275M;
            Presets[2].Ch = "G1/C2"; Presets[2].Freq = 670.075M;
            Presets[3].Ch = "G1/C3"; Presets[3].Freq = 676.4M;
            Presets[4].Ch = "G1/C4"; Presets[4].Freq = 681.225M;
            Presets[5].Ch = "G1/C5"; Presets[5].Freq = 684.8M;
            Presets[6].Ch = "G1/C6"; Presets[6].Freq = 687.125M;
            Presets[7].Ch = "G1/C7"; Presets[7].Freq = 688.9M;
            Presets[8].Ch = "G1/C8"; Presets[8].Freq = 690.125M;

            Presets[9].Ch = "G2/C1"; Presets[9].Freq = 669.525M;
            Presets[10].Ch = "G2/C2"; Presets[10].Freq = 670.325M;
            Presets[11].Ch = "G2/C3"; Presets[11].Freq = 676.65M;
            Presets[12].Ch = "G2/C4"; Presets[12].Freq = 681.475M;
            Presets[13].Ch = "G2/C5"; Presets[13].Freq = 685.05M;
            Presets[14].Ch = "G2/C6"; Presets[14].Freq = 687.375M;
            Presets[15].Ch = "G2/C7"; Presets[15].Freq = 689.15M;
            Presets[16].Ch = "G2/C8"; Presets[16].Freq = 690.375M;

            Presets[17].Ch = "G3/C1"; Presets[17].Freq = 669.775M;
            Presets[18].Ch = "G3/C2"; Presets[18].Freq = 670.575M;
            Presets[19].Ch = "G3/C3"; Presets[19].Freq = 676.9M;
            Presets[20].Ch = "G3/C4"; Presets[20].Freq = 681.725M;
            Presets[21].Ch = "G3/C5"; Presets[21].Freq = 685.3M;
            Presets[22].Ch = "G3/C6"; Presets[22].Freq = 687.625M;
            Presets[23].Ch = "G3/C7"; Presets[23].Freq = 689.4M;
            Presets[24].Ch = "G3/C8"; Presets[24].Freq = 690.625M;

            Presets[25].Ch = "G4/C1"; Presets[25].Freq = 670.025M;
            Presets[26].Ch = "G4/C2"; Presets[26].Freq = 670.825M;
            Presets[27].Ch = "G4/C3"; Presets[27].Freq = 677.15M;
            Presets[28].Ch = "G4/C4"; Presets[28].Freq = 681.975M;
            Presets[29].Ch = "G4/C5"; Presets[29].Freq = 685.55M;
            Presets[30].Ch = "G4/C6"; Presets[30].Freq = 687.875M;
            Presets[31].Ch = "G4/C7"; Presets[31].Freq = 689.65M;
            Presets[32].Ch = "G4/C8"; Presets[32].Freq = 690.875M;

            Presets[33].Ch = "G5/C1"; Presets[33].Freq = 668.1M;
            Presets[34].Ch = "G5/C2"; Presets[34].Freq = 669.7M;
            Presets[35].Ch = "G5/C3"; Presets[35].Freq = 675.1M;
            Presets[36].Ch = "G5/C4"; Presets[36].Freq = 677.2M;
            Presets[37].Ch = "G5/C5"; Presets[37].Freq = 683.6M;
            Presets[38].Ch = "G5/C6"; Presets[38].Freq = 687.3M;
            Presets[39].Ch = "G5/C7"; Presets[39].Freq = 688.4M;
            // G5/C8 at 691.6 is the highest preset in this band and stays below the upper limit of
            // 692.
            Presets[40].Ch = "G5/C8"; Presets[40].Freq = 691.6M;

            Presets[41].Ch = "G6/C1"; Presets[41].Freq = 669.675M;
            Presets[42].Ch = "G6/C2"; Presets[42].Freq = 671.175M;
            Presets[43].Ch = "G6/C3"; Presets[43].Freq = 675.175M;
            Presets[44].Ch = "G6/C4"; Presets[44].Freq = 678.675M;
            Presets[45].Ch = "G6/C5"; Presets[45].Freq = 681.675M;
            Presets[46].Ch = "G6/C6"; Presets[46].Freq = 686.675M;
            Presets[47].Ch = "G6/C7"; Presets[47].Freq = 688.675M;
            // G6/C8 at 691.175 is 643.175 + 48, so it keeps the .175 ending of the 6A value.
            Presets[48].Ch = "G6/C8"; Presets[48].Freq = 691.175M;

            // The presets are loaded before the object is added to the registry.
            objData.LoadPresets(Presets);

            Program.PresetModels.add(ref objData);
            // Only the local reference is cleared; the registered entry is whatever add stored.
            objData = null;
        }
        #endregion

    }

}
