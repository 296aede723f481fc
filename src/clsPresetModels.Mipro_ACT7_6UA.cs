/*
 * Builds the preset description for one wireless model and its frequency groups, then registers
 * it. A clsSystem is first given its tuning range, step, make, model, range label, fixed ID and
 * edition flags. Then an array of udtPresets records is filled, each pairing a channel label with
 * a frequency in MHz. The finished array goes to LoadPresets on that system. Only after that is
 * the system passed to Program.PresetModels.@add, so the table is complete before the model is
 * listed. The method takes no input and returns nothing, and its work shows up only through those
 * two calls.
 */
using System;
using System.Runtime.InteropServices;


namespace DRALAVIA
{
    /// <summary>
    /// Provides functions for loading preset models
    /// </summary>
    public partial class clsPresetModels
    {


        /// <summary>
        /// Preset for: Mipro - ACT-7 - 6UA Groups
        /// </summary>
        static void Mipro_ACT7_6UA_Groups() 
        {
            // Built up locally and handed to the shared preset list only at the end, once its
            // properties and preset table are set.
            clsSystem l_Sys;
            // Holds the channel table as struct records. Each slot is written in place by index,
            // so no record has to be created before its Ch and Freq are assigned.
            udtPresets[] l_Preset;

            // The range limits and step are given in MHz as decimal, so sums of 0.025 stay exact.
            // Double arithmetic would drift on values like 626.275. The upper limit, 697.95,
            // matches the highest entry in the table (G15/C48).
            l_Sys = new clsSystem()
            {
                LowerRangeLimit = 626.05M,
                UpperRangeLimit = 697.95M,
                FreqStep = 0.025M,
                Make = "Mipro",
                Model = "ACT-7",
                Range = "6UA Groups",
                ModelID = new Guid("{CA78E991-7679-4894-BFFF-4685809FD8B6}"),
                IsPrebuilt = true,
                IsBasicEdition = true
            };


            // Slot 0 is left as the default struct (Ch null, Freq 0) and the table fills 1 to 378,
            // so the array is sized 379. Adding an entry means growing this size and appending at
            // 379. Writing past the last slot throws IndexOutOfRangeException at load time.
            l_Preset = new udtPresets[379]; // (1 - 378)
            // One frequency shared by several group/channel labels is stored once, with the labels
            // joined by ", " in Ch. Here G14/C1 sits on G1/C1's 626.275, so group 14 has no entry
            // of its own for C1. This is why some groups below start late or skip channel numbers.
            l_Preset[1].Ch = "G1/C1, G14/C1"; l_Preset[1].Freq = 626.275M;
            // Within a group, C2 lies 0.5 MHz above C1, which is two group steps of 0.25. So for
            // groups 1 to 6, G(n)/C2 lands on G(n+2)/C1. Here 626.275 + 0.5 = 626.775, the same as
            // G3/C1 = 626.275 + 2 × 0.25.
            l_Preset[2].Ch = "G1/C2, G3/C1"; l_Preset[2].Freq = 626.775M;
            l_Preset[3].Ch = "G1/C3"; l_Preset[3].Freq = 628.425M;
            l_Preset[4].Ch = "G1/C4"; l_Preset[4].Freq = 632.2M;
            l_Preset[5].Ch = "G1/C5"; l_Preset[5].Freq = 636.7M;
            l_Preset[6].Ch = "G1/C6"; l_Preset[6].Freq = 642.325M;
            l_Preset[7].Ch = "G1/C7"; l_Preset[7].Freq = 644.675M;
            l_Preset[8].Ch = "G1/C8"; l_Preset[8].Freq = 651.7M;
            l_Preset[9].Ch = "G1/C9"; l_Preset[9].Freq = 665.3M;
            // C9 to C10 spans 18.1 MHz (665.3 to 683.4), the widest gap between neighbours in
            // group 1. The other gaps range down to 0.5.
            l_Preset[10].Ch = "G1/C10"; l_Preset[10].Freq = 683.4M;
            // 686.45 is also where G14/C38 falls, 0.075 above G13/C38 at 686.375. So the two
            // labels share this slot, and group 14 lists no C38 of its own.
            l_Preset[11].Ch = "G1/C11, G14/C38"; l_Preset[11].Freq = 686.45M;
            l_Preset[12].Ch = "G1/C12"; l_Preset[12].Freq = 687.4M;
            l_Preset[13].Ch = "G1/C13"; l_Preset[13].Freq = 690.025M;
            // G12/C43 works out to G11/C43 (694.15) plus 0.075, which is 694.225, this line's
            // value. The group 12 block therefore goes from C42 straight to C44.
            l_Preset[14].Ch = "G1/C14, G12/C43"; l_Preset[14].Freq = 694.225M;
            // Within a group, C15 sits 0.75 MHz above C14, three group steps of 0.25, so G(n)/C15
            // meets G(n+3)/C14. For G1, 694.225 + 0.75 = 694.975, equal to G4/C14. The same rule
            // pairs G2 with G5, G3 with G6, G4 with G7 and G5 with G8 below.
            l_Preset[15].Ch = "G1/C15, G4/C14"; l_Preset[15].Freq = 694.975M;
            l_Preset[16].Ch = "G1/C16"; l_Preset[16].Freq = 696.175M;

            // In groups 1 to 10, a channel number lies 0.25 MHz higher in each following group.
            // For C3: G1 628.425, G2 628.675, G3 628.925. G9 and G10 break this row pattern (G9/C3
            // 629.075, G10/C3 629.725), so each value is entered as given, not computed.
            l_Preset[17].Ch = "G2/C1"; l_Preset[17].Freq = 626.525M;
            // G4/C1 rides here under the two-groups-on rule for C2: 627.025 = 626.525 + 0.5. So
            // the group 4 block later opens at C2.
            l_Preset[18].Ch = "G2/C2, G4/C1"; l_Preset[18].Freq = 627.025M;
            l_Preset[19].Ch = "G2/C3"; l_Preset[19].Freq = 628.675M;
            l_Preset[20].Ch = "G2/C4"; l_Preset[20].Freq = 632.45M;
            l_Preset[21].Ch = "G2/C5"; l_Preset[21].Freq = 636.95M;
            l_Preset[22].Ch = "G2/C6"; l_Preset[22].Freq = 642.575M;
            l_Preset[23].Ch = "G2/C7"; l_Preset[23].Freq = 644.925M;
            l_Preset[24].Ch = "G2/C8"; l_Preset[24].Freq = 651.95M;
            l_Preset[25].Ch = "G2/C9"; l_Preset[25].Freq = 665.55M;
            l_Preset[26].Ch = "G2/C10"; l_Preset[26].Freq = 683.65M;
            l_Preset[27].Ch = "G2/C11"; l_Preset[27].Freq = 686.7M;
            l_Preset[28].Ch = "G2/C12"; l_Preset[28].Freq = 687.65M;
            l_Preset[29].Ch = "G2/C13"; l_Preset[29].Freq = 690.275M;
            l_Preset[30].Ch = "G2/C14"; l_Preset[30].Freq = 694.475M;
            // Three labels meet at 695.225. G5/C14 arrives by the three-group rule (G2/C14 694.475
            // + 0.75). G13/C44 is G11/C44 (695.075) plus two steps of 0.075. Groups 5 and 13
            // therefore skip C14 and C44 in their own blocks.
            l_Preset[31].Ch = "G2/C15, G5/C14, G13/C44"; l_Preset[31].Freq = 695.225M;
            l_Preset[32].Ch = "G2/C16"; l_Preset[32].Freq = 696.425M;

            // Group 3 has no C1 line, because G3/C1 is already folded into G1/C2 at 626.775.
            l_Preset[33].Ch = "G3/C2, G5/C1"; l_Preset[33].Freq = 627.275M;
            l_Preset[34].Ch = "G3/C3"; l_Preset[34].Freq = 628.925M;
            l_Preset[35].Ch = "G3/C4"; l_Preset[35].Freq = 632.7M;
            l_Preset[36].Ch = "G3/C5"; l_Preset[36].Freq = 637.2M;
            l_Preset[37].Ch = "G3/C6"; l_Preset[37].Freq = 642.825M;
            l_Preset[38].Ch = "G3/C7"; l_Preset[38].Freq = 645.175M;
            l_Preset[39].Ch = "G3/C8"; l_Preset[39].Freq = 652.2M;
            l_Preset[40].Ch = "G3/C9"; l_Preset[40].Freq = 665.8M;
            l_Preset[41].Ch = "G3/C10"; l_Preset[41].Freq = 683.9M;
            l_Preset[42].Ch = "G3/C11"; l_Preset[42].Freq = 686.95M;
            l_Preset[43].Ch = "G3/C12"; l_Preset[43].Freq = 687.9M;
            l_Preset[44].Ch = "G3/C13"; l_Preset[44].Freq = 690.525M;
            l_Preset[45].Ch = "G3/C14"; l_Preset[45].Freq = 694.725M;
            // G6/C14 lands here by the three-group rule (G3/C14 694.725 + 0.75 = 695.475), so
            // group 6 has no C14 line.
            l_Preset[46].Ch = "G3/C15, G6/C14"; l_Preset[46].Freq = 695.475M;
            l_Preset[47].Ch = "G3/C16"; l_Preset[47].Freq = 696.675M;

            // Group 4 opens at C2 because its C1 shares 627.025 with G2/C2. Its C2 in turn carries
            // G6/C1.
            l_Preset[48].Ch = "G4/C2, G6/C1"; l_Preset[48].Freq = 627.525M;
            // 629.175 is G1/C3 (628.425) plus three group steps: 628.425 + 3 × 0.25.
            l_Preset[49].Ch = "G4/C3"; l_Preset[49].Freq = 629.175M;
            l_Preset[50].Ch = "G4/C4"; l_Preset[50].Freq = 632.95M;
            l_Preset[51].Ch = "G4/C5"; l_Preset[51].Freq = 637.45M;
            l_Preset[52].Ch = "G4/C6"; l_Preset[52].Freq = 643.075M;
            l_Preset[53].Ch = "G4/C7"; l_Preset[53].Freq = 645.425M;
            l_Preset[54].Ch = "G4/C8"; l_Preset[54].Freq = 652.45M;
            l_Preset[55].Ch = "G4/C9"; l_Preset[55].Freq = 666.05M;
            l_Preset[56].Ch = "G4/C10"; l_Preset[56].Freq = 684.15M;
            l_Preset[57].Ch = "G4/C11"; l_Preset[57].Freq = 687.2M;
            l_Preset[58].Ch = "G4/C12"; l_Preset[58].Freq = 688.15M;
            l_Preset[59].Ch = "G4/C13"; l_Preset[59].Freq = 690.775M;
            // Group 4 skips C14, because G4/C14 is already listed under G1/C15 at 694.975.
            l_Preset[60].Ch = "G4/C15, G7/C14, G11/C45"; l_Preset[60].Freq = 695.725M;
            l_Preset[61].Ch = "G4/C16"; l_Preset[61].Freq = 696.925M;

            // 627.775 is G5/C1 (627.275) plus 0.5. It is equally G1/C1 (626.275) plus 6 × 0.25,
            // which is where G7/C1 falls.
            l_Preset[62].Ch = "G5/C2, G7/C1"; l_Preset[62].Freq = 627.775M;
            l_Preset[63].Ch = "G5/C3"; l_Preset[63].Freq = 629.425M;
            l_Preset[64].Ch = "G5/C4"; l_Preset[64].Freq = 633.2M;
            l_Preset[65].Ch = "G5/C5"; l_Preset[65].Freq = 637.7M;
            l_Preset[66].Ch = "G5/C6"; l_Preset[66].Freq = 643.325M;
            l_Preset[67].Ch = "G5/C7"; l_Preset[67].Freq = 645.675M;
            l_Preset[68].Ch = "G5/C8"; l_Preset[68].Freq = 652.7M;
            l_Preset[69].Ch = "G5/C9"; l_Preset[69].Freq = 666.3M;
            l_Preset[70].Ch = "G5/C10"; l_Preset[70].Freq = 684.4M;
            l_Preset[71].Ch = "G5/C11"; l_Preset[71].Freq = 687.45M;
            l_Preset[72].Ch = "G5/C12"; l_Preset[72].Freq = 688.4M;
            l_Preset[73].Ch = "G5/C13"; l_Preset[73].Freq = 691.025M;
            // Joins G8/C14 (G5/C14 695.225 + 0.75) and G11/C46. G11/C46 is 695.975 on the
            // 0.075-per-group ladder of groups 11 to 15, since G12/C46 is 696.05. Groups 8 and 11
            // lack these channels in their own blocks.
            l_Preset[74].Ch = "G5/C15, G8/C14, G11/C46"; l_Preset[74].Freq = 695.975M;
            // G12/C47 meets G5/C16 at 697.175, which is G11/C47 (697.1) plus 0.075. So group 12
            // moves from C46 to C48.
            l_Preset[75].Ch = "G5/C16, G12/C47"; l_Preset[75].Freq = 697.175M;

            // G8/C1 lands here at 628.025, which is 626.275 + 7 × 0.25. Groups 9 and 10 list their
            // own C1, so no later C1 is folded into a C2 line.
            l_Preset[76].Ch = "G6/C2, G8/C1"; l_Preset[76].Freq = 628.025M;
            l_Preset[77].Ch = "G6/C3"; l_Preset[77].Freq = 629.675M;
            l_Preset[78].Ch = "G6/C4"; l_Preset[78].Freq = 633.45M;
            l_Preset[79].Ch = "G6/C5"; l_Preset[79].Freq = 637.95M;
            l_Preset[80].Ch = "G6/C6"; l_Preset[80].Freq = 643.575M;
            l_Preset[81].Ch = "G6/C7"; l_Preset[81].Freq = 645.925M;
            l_Preset[82].Ch = "G6/C8"; l_Preset[82].Freq = 652.95M;
            l_Preset[83].Ch = "G6/C9"; l_Preset[83].Freq = 666.55M;
            l_Preset[84].Ch = "G6/C10"; l_Preset[84].Freq = 684.65M;
            l_Preset[85].Ch = "G6/C11"; l_Preset[85].Freq = 687.7M;
            l_Preset[86].Ch = "G6/C12"; l_Preset[86].Freq = 688.65M;
            l_Preset[87].Ch = "G6/C13"; l_Preset[87].Freq = 691.275M;
            // G6/C15 stands alone. The three-group rule would pair it with G9/C14, but group 9
            // follows its own offset and puts C14 at 694.875, not 696.225.
            l_Preset[88].Ch = "G6/C15"; l_Preset[88].Freq = 696.225M;
            l_Preset[89].Ch = "G6/C16"; l_Preset[89].Freq = 697.425M;

            // From group 7 on, C1 is carried by earlier lines: G7/C1 under G5/C2 and G8/C1 under
            // G6/C2. So groups 7 and 8 begin at C2.
            l_Preset[90].Ch = "G7/C2"; l_Preset[90].Freq = 628.275M;
            l_Preset[91].Ch = "G7/C3"; l_Preset[91].Freq = 629.925M;
            l_Preset[92].Ch = "G7/C4"; l_Preset[92].Freq = 633.7M;
            l_Preset[93].Ch = "G7/C5"; l_Preset[93].Freq = 638.2M;
            l_Preset[94].Ch = "G7/C6"; l_Preset[94].Freq = 643.825M;
            l_Preset[95].Ch = "G7/C7"; l_Preset[95].Freq = 646.175M;
            l_Preset[96].Ch = "G7/C8"; l_Preset[96].Freq = 653.2M;
            l_Preset[97].Ch = "G7/C9"; l_Preset[97].Freq = 666.8M;
            l_Preset[98].Ch = "G7/C10"; l_Preset[98].Freq = 684.9M;
            l_Preset[99].Ch = "G7/C11"; l_Preset[99].Freq = 687.95M;
            l_Preset[100].Ch = "G7/C12"; l_Preset[100].Freq = 688.9M;
            l_Preset[101].Ch = "G7/C13"; l_Preset[101].Freq = 691.525M;
            // Also unshared for the same reason: G10/C14 is 695.525, not 696.475.
            l_Preset[102].Ch = "G7/C15"; l_Preset[102].Freq = 696.475M;
            l_Preset[103].Ch = "G7/C16"; l_Preset[103].Freq = 697.675M;

            l_Preset[104].Ch = "G8/C2"; l_Preset[104].Freq = 628.525M;
            l_Preset[105].Ch = "G8/C3"; l_Preset[105].Freq = 630.175M;
            l_Preset[106].Ch = "G8/C4"; l_Preset[106].Freq = 633.95M;
            l_Preset[107].Ch = "G8/C5"; l_Preset[107].Freq = 638.45M;
            l_Preset[108].Ch = "G8/C6"; l_Preset[108].Freq = 644.075M;
            l_Preset[109].Ch = "G8/C7"; l_Preset[109].Freq = 646.425M;
            // 653.45 is also G15/C16, which is G14/C16 (653.375) plus 0.075. So the group 15 block
            // jumps from C15 to C17.
            l_Preset[110].Ch = "G8/C8, G15/C16"; l_Preset[110].Freq = 653.45M;
            l_Preset[111].Ch = "G8/C9"; l_Preset[111].Freq = 667.05M;
            // G14/C37 = G13/C37 (685.075) + 0.075 = 685.15, matching G8/C10.
            l_Preset[112].Ch = "G8/C10, G14/C37"; l_Preset[112].Freq = 685.15M;
            l_Preset[113].Ch = "G8/C11"; l_Preset[113].Freq = 688.2M;
            l_Preset[114].Ch = "G8/C12"; l_Preset[114].Freq = 689.15M;
            l_Preset[115].Ch = "G8/C13"; l_Preset[115].Freq = 691.775M;
            l_Preset[116].Ch = "G8/C15"; l_Preset[116].Freq = 696.725M;
            // 697.925 is the top value among groups 1 to 10. Only groups 11 to 15 reach higher, up
            // to the 697.95 limit.
            l_Preset[117].Ch = "G8/C16"; l_Preset[117].Freq = 697.925M;

            // Group 9 lists all 16 channels with no shared labels. Its values sit 0.65 MHz above
            // the same channel in group 1: C1 626.275 becomes 626.925, and C16 696.175 becomes
            // 696.825.
            l_Preset[118].Ch = "G9/C1"; l_Preset[118].Freq = 626.925M;
            l_Preset[119].Ch = "G9/C2"; l_Preset[119].Freq = 627.425M;
            l_Preset[120].Ch = "G9/C3"; l_Preset[120].Freq = 629.075M;
            l_Preset[121].Ch = "G9/C4"; l_Preset[121].Freq = 632.85M;
            l_Preset[122].Ch = "G9/C5"; l_Preset[122].Freq = 637.35M;
            l_Preset[123].Ch = "G9/C6"; l_Preset[123].Freq = 642.975M;
            l_Preset[124].Ch = "G9/C7"; l_Preset[124].Freq = 645.325M;
            l_Preset[125].Ch = "G9/C8"; l_Preset[125].Freq = 652.35M;
            l_Preset[126].Ch = "G9/C9"; l_Preset[126].Freq = 665.95M;
            l_Preset[127].Ch = "G9/C10"; l_Preset[127].Freq = 684.05M;
            l_Preset[128].Ch = "G9/C11"; l_Preset[128].Freq = 687.1M;
            l_Preset[129].Ch = "G9/C12"; l_Preset[129].Freq = 688.05M;
            l_Preset[130].Ch = "G9/C13"; l_Preset[130].Freq = 690.675M;
            l_Preset[131].Ch = "G9/C14"; l_Preset[131].Freq = 694.875M;
            l_Preset[132].Ch = "G9/C15"; l_Preset[132].Freq = 695.625M;
            l_Preset[133].Ch = "G9/C16"; l_Preset[133].Freq = 696.825M;

            // Group 10 steps another 0.65 above group 9 (C1 626.925 to 627.575, C16 696.825 to
            // 697.475), not the 0.25 used among groups 1 to 8.
            l_Preset[134].Ch = "G10/C1"; l_Preset[134].Freq = 627.575M;
            l_Preset[135].Ch = "G10/C2"; l_Preset[135].Freq = 628.075M;
            l_Preset[136].Ch = "G10/C3"; l_Preset[136].Freq = 629.725M;
            l_Preset[137].Ch = "G10/C4"; l_Preset[137].Freq = 633.5M;
            // 638 and, below, 653 are int literals for G10/C5 and G10/C8. Each is group 9's value
            // plus 0.65 (637.35 and 652.35).
            l_Preset[138].Ch = "G10/C5"; l_Preset[138].Freq = 638M;
            l_Preset[139].Ch = "G10/C6"; l_Preset[139].Freq = 643.625M;
            l_Preset[140].Ch = "G10/C7"; l_Preset[140].Freq = 645.975M;
            l_Preset[141].Ch = "G10/C8"; l_Preset[141].Freq = 653M;
            l_Preset[142].Ch = "G10/C9"; l_Preset[142].Freq = 666.6M;
            l_Preset[143].Ch = "G10/C10"; l_Preset[143].Freq = 684.7M;
            l_Preset[144].Ch = "G10/C11"; l_Preset[144].Freq = 687.75M;
            // G11/C40 shares 688.7, which is G12/C40 (688.775) less 0.075.
            l_Preset[145].Ch = "G10/C12, G11/C40"; l_Preset[145].Freq = 688.7M;
            l_Preset[146].Ch = "G10/C13"; l_Preset[146].Freq = 691.325M;
            l_Preset[147].Ch = "G10/C14"; l_Preset[147].Freq = 695.525M;
            // G15/C46 is G14/C46 (696.2) plus 0.075, giving 696.275, so it is listed on this group
            // 10 line.
            l_Preset[148].Ch = "G10/C15, G15/C46"; l_Preset[148].Freq = 696.275M;
            l_Preset[149].Ch = "G10/C16"; l_Preset[149].Freq = 697.475M;

            // Groups 11 to 15 have up to 48 channels, not 16. In these groups a channel number
            // rises 0.075 MHz from one group to the next. For C1: G11 626.05, G12 626.125, G13
            // 626.2, G15 626.35; that is 3 steps of 0.025 each.
            l_Preset[150].Ch = "G11/C1"; l_Preset[150].Freq = 626.05M;
            // Group 11 opens the 48-channel layout. G11/C1 just above, at 626.05, is the lowest
            // value in the table and equals LowerRangeLimit. G1/C1 at 626.275 is 9 steps of 0.025
            // higher.
            l_Preset[151].Ch = "G11/C2"; l_Preset[151].Freq = 626.575M;
            l_Preset[152].Ch = "G11/C3"; l_Preset[152].Freq = 628.15M;
            l_Preset[153].Ch = "G11/C4"; l_Preset[153].Freq = 628.55M;
            l_Preset[154].Ch = "G11/C5"; l_Preset[154].Freq = 629.3M;
            l_Preset[155].Ch = "G11/C6"; l_Preset[155].Freq = 630.75M;
            l_Preset[156].Ch = "G11/C7"; l_Preset[156].Freq = 631.725M;
            l_Preset[157].Ch = "G11/C8"; l_Preset[157].Freq = 634.6M;
            l_Preset[158].Ch = "G11/C9"; l_Preset[158].Freq = 635.7M;
            l_Preset[159].Ch = "G11/C10"; l_Preset[159].Freq = 636.15M;
            l_Preset[160].Ch = "G11/C11"; l_Preset[160].Freq = 637.175M;
            l_Preset[161].Ch = "G11/C12"; l_Preset[161].Freq = 639.1M;
            l_Preset[162].Ch = "G11/C13"; l_Preset[162].Freq = 640.15M;
            l_Preset[163].Ch = "G11/C14"; l_Preset[163].Freq = 641.85M;
            // Neighbouring channels in these groups are spaced unevenly. C3 to C4 is 0.4 MHz
            // (628.15 to 628.55), while C14 to C15 is 8.775 MHz (641.85 to 650.625). So a
            // channel's frequency cannot be worked out from its number.
            l_Preset[164].Ch = "G11/C15"; l_Preset[164].Freq = 650.625M;
            l_Preset[165].Ch = "G11/C16"; l_Preset[165].Freq = 653.15M;
            l_Preset[166].Ch = "G11/C17"; l_Preset[166].Freq = 653.75M;
            l_Preset[167].Ch = "G11/C18"; l_Preset[167].Freq = 654.7M;
            l_Preset[168].Ch = "G11/C19"; l_Preset[168].Freq = 655.45M;
            l_Preset[169].Ch = "G11/C20"; l_Preset[169].Freq = 655.9M;
            l_Preset[170].Ch = "G11/C21"; l_Preset[170].Freq = 657.55M;
            l_Preset[171].Ch = "G11/C22"; l_Preset[171].Freq = 658.325M;
            l_Preset[172].Ch = "G11/C23"; l_Preset[172].Freq = 660.075M;
            l_Preset[173].Ch = "G11/C24"; l_Preset[173].Freq = 660.5M;
            l_Preset[174].Ch = "G11/C25"; l_Preset[174].Freq = 662.375M;
            l_Preset[175].Ch = "G11/C26"; l_Preset[175].Freq = 663.75M;
            l_Preset[176].Ch = "G11/C27"; l_Preset[176].Freq = 667.725M;
            l_Preset[177].Ch = "G11/C28"; l_Preset[177].Freq = 668.45M;
            l_Preset[178].Ch = "G11/C29"; l_Preset[178].Freq = 669.725M;
            l_Preset[179].Ch = "G11/C30"; l_Preset[179].Freq = 670.4M;
            l_Preset[180].Ch = "G11/C31"; l_Preset[180].Freq = 671.35M;
            l_Preset[181].Ch = "G11/C32"; l_Preset[181].Freq = 673.475M;
            l_Preset[182].Ch = "G11/C33"; l_Preset[182].Freq = 676.025M;
            l_Preset[183].Ch = "G11/C34"; l_Preset[183].Freq = 680.925M;
            l_Preset[184].Ch = "G11/C35"; l_Preset[184].Freq = 681.375M;
            l_Preset[185].Ch = "G11/C36"; l_Preset[185].Freq = 684.125M;
            l_Preset[186].Ch = "G11/C37"; l_Preset[186].Freq = 684.925M;
            l_Preset[187].Ch = "G11/C38"; l_Preset[187].Freq = 686.225M;
            l_Preset[188].Ch = "G11/C39"; l_Preset[188].Freq = 687.075M;
            // G11/C40 is missing here because it shares 688.7 with G10/C12 above. C45 and C46 are
            // likewise carried on the G4/C15 and G5/C15 lines.
            l_Preset[189].Ch = "G11/C41"; l_Preset[189].Freq = 689.7M;
            l_Preset[190].Ch = "G11/C42"; l_Preset[190].Freq = 693.55M;
            l_Preset[191].Ch = "G11/C43"; l_Preset[191].Freq = 694.15M;
            l_Preset[192].Ch = "G11/C44"; l_Preset[192].Freq = 695.075M;
            l_Preset[193].Ch = "G11/C47"; l_Preset[193].Freq = 697.1M;
            // 697.65 is group 11's highest. C48 in groups 12 to 15 climbs 0.075 each time:
            // 697.725, 697.8, 697.875 and 697.95.
            l_Preset[194].Ch = "G11/C48"; l_Preset[194].Freq = 697.65M;

            // Group 12 repeats group 11's channel numbers 0.075 MHz higher. For example, C2 goes
            // from 626.575 to 626.65 and C42 from 693.55 to 693.625.
            l_Preset[195].Ch = "G12/C1"; l_Preset[195].Freq = 626.125M;
            l_Preset[196].Ch = "G12/C2"; l_Preset[196].Freq = 626.65M;
            l_Preset[197].Ch = "G12/C3"; l_Preset[197].Freq = 628.225M;
            l_Preset[198].Ch = "G12/C4"; l_Preset[198].Freq = 628.625M;
            l_Preset[199].Ch = "G12/C5"; l_Preset[199].Freq = 629.375M;
            l_Preset[200].Ch = "G12/C6"; l_Preset[200].Freq = 630.825M;
            l_Preset[201].Ch = "G12/C7"; l_Preset[201].Freq = 631.8M;
            l_Preset[202].Ch = "G12/C8"; l_Preset[202].Freq = 634.675M;
            l_Preset[203].Ch = "G12/C9"; l_Preset[203].Freq = 635.775M;
            l_Preset[204].Ch = "G12/C10"; l_Preset[204].Freq = 636.225M;
            l_Preset[205].Ch = "G12/C11"; l_Preset[205].Freq = 637.25M;
            l_Preset[206].Ch = "G12/C12"; l_Preset[206].Freq = 639.175M;
            l_Preset[207].Ch = "G12/C13"; l_Preset[207].Freq = 640.225M;
            l_Preset[208].Ch = "G12/C14"; l_Preset[208].Freq = 641.925M;
            l_Preset[209].Ch = "G12/C15"; l_Preset[209].Freq = 650.7M;
            l_Preset[210].Ch = "G12/C16"; l_Preset[210].Freq = 653.225M;
            l_Preset[211].Ch = "G12/C17"; l_Preset[211].Freq = 653.825M;
            l_Preset[212].Ch = "G12/C18"; l_Preset[212].Freq = 654.775M;
            l_Preset[213].Ch = "G12/C19"; l_Preset[213].Freq = 655.525M;
            l_Preset[214].Ch = "G12/C20"; l_Preset[214].Freq = 655.975M;
            l_Preset[215].Ch = "G12/C21"; l_Preset[215].Freq = 657.625M;
            l_Preset[216].Ch = "G12/C22"; l_Preset[216].Freq = 658.4M;
            l_Preset[217].Ch = "G12/C23"; l_Preset[217].Freq = 660.15M;
            l_Preset[218].Ch = "G12/C24"; l_Preset[218].Freq = 660.575M;
            l_Preset[219].Ch = "G12/C25"; l_Preset[219].Freq = 662.45M;
            l_Preset[220].Ch = "G12/C26"; l_Preset[220].Freq = 663.825M;
            l_Preset[221].Ch = "G12/C27"; l_Preset[221].Freq = 667.8M;
            l_Preset[222].Ch = "G12/C28"; l_Preset[222].Freq = 668.525M;
            l_Preset[223].Ch = "G12/C29"; l_Preset[223].Freq = 669.8M;
            l_Preset[224].Ch = "G12/C30"; l_Preset[224].Freq = 670.475M;
            l_Preset[225].Ch = "G12/C31"; l_Preset[225].Freq = 671.425M;
            l_Preset[226].Ch = "G12/C32"; l_Preset[226].Freq = 673.55M;
            l_Preset[227].Ch = "G12/C33"; l_Preset[227].Freq = 676.1M;
            // Whole-number literals without the M suffix, like 681 here, convert implicitly from
            // int to decimal. They load the same as 681M.
            l_Preset[228].Ch = "G12/C34"; l_Preset[228].Freq = 681;
            l_Preset[229].Ch = "G12/C35"; l_Preset[229].Freq = 681.45M;
            l_Preset[230].Ch = "G12/C36"; l_Preset[230].Freq = 684.2M;
            // 685 is another int literal, equal to G11/C37 (684.925) plus 0.075.
            l_Preset[231].Ch = "G12/C37"; l_Preset[231].Freq = 685;
            l_Preset[232].Ch = "G12/C38"; l_Preset[232].Freq = 686.3M;
            l_Preset[233].Ch = "G12/C39"; l_Preset[233].Freq = 687.15M;
            // Group 12 keeps its own C40 at 688.775. Only group 11's C40 coincides with a group 10
            // value.
            l_Preset[234].Ch = "G12/C40"; l_Preset[234].Freq = 688.775M;
            l_Preset[235].Ch = "G12/C41"; l_Preset[235].Freq = 689.775M;
            l_Preset[236].Ch = "G12/C42"; l_Preset[236].Freq = 693.625M;
            // Group 14 starts at C2, since G14/C1 is folded into G1/C1 at 626.275.
            l_Preset[237].Ch = "G12/C44"; l_Preset[237].Freq = 695.15M;
            l_Preset[238].Ch = "G12/C45"; l_Preset[238].Freq = 695.8M;
            l_Preset[239].Ch = "G12/C46"; l_Preset[239].Freq = 696.05M;
            l_Preset[240].Ch = "G12/C48"; l_Preset[240].Freq = 697.725M;

            // Group 13 continues the ladder. C1 626.2 is 626.125 + 0.075, and C48 697.8 is 697.725
            // + 0.075.
            l_Preset[241].Ch = "G13/C1"; l_Preset[241].Freq = 626.2M;
            l_Preset[242].Ch = "G13/C2"; l_Preset[242].Freq = 626.725M;
            l_Preset[243].Ch = "G13/C3"; l_Preset[243].Freq = 628.3M;
            l_Preset[244].Ch = "G13/C4"; l_Preset[244].Freq = 628.7M;
            l_Preset[245].Ch = "G13/C5"; l_Preset[245].Freq = 629.45M;
            l_Preset[246].Ch = "G13/C6"; l_Preset[246].Freq = 630.9M;
            l_Preset[247].Ch = "G13/C7"; l_Preset[247].Freq = 631.875M;
            l_Preset[248].Ch = "G13/C8"; l_Preset[248].Freq = 634.75M;
            l_Preset[249].Ch = "G13/C9"; l_Preset[249].Freq = 635.85M;
            l_Preset[250].Ch = "G13/C10"; l_Preset[250].Freq = 636.3M;
            l_Preset[251].Ch = "G13/C11"; l_Preset[251].Freq = 637.325M;
            l_Preset[252].Ch = "G13/C12"; l_Preset[252].Freq = 639.25M;
            l_Preset[253].Ch = "G13/C13"; l_Preset[253].Freq = 640.3M;
            l_Preset[254].Ch = "G13/C14"; l_Preset[254].Freq = 642M;
            l_Preset[255].Ch = "G13/C15"; l_Preset[255].Freq = 650.775M;
            l_Preset[256].Ch = "G13/C16"; l_Preset[256].Freq = 653.3M;
            l_Preset[257].Ch = "G13/C17"; l_Preset[257].Freq = 653.9M;
            l_Preset[258].Ch = "G13/C18"; l_Preset[258].Freq = 654.85M;
            l_Preset[259].Ch = "G13/C19"; l_Preset[259].Freq = 655.6M;
            l_Preset[260].Ch = "G13/C20"; l_Preset[260].Freq = 656.05M;
            l_Preset[261].Ch = "G13/C21"; l_Preset[261].Freq = 657.7M;
            l_Preset[262].Ch = "G13/C22"; l_Preset[262].Freq = 658.475M;
            l_Preset[263].Ch = "G13/C23"; l_Preset[263].Freq = 660.225M;
            l_Preset[264].Ch = "G13/C24"; l_Preset[264].Freq = 660.65M;
            l_Preset[265].Ch = "G13/C25"; l_Preset[265].Freq = 662.525M;
            l_Preset[266].Ch = "G13/C26"; l_Preset[266].Freq = 663.9M;
            l_Preset[267].Ch = "G13/C27"; l_Preset[267].Freq = 667.875M;
            l_Preset[268].Ch = "G13/C28"; l_Preset[268].Freq = 668.6M;
            l_Preset[269].Ch = "G13/C29"; l_Preset[269].Freq = 669.875M;
            l_Preset[270].Ch = "G13/C30"; l_Preset[270].Freq = 670.55M;
            // G14/C37 and C38 have no lines of their own; they ride on G8/C10 (685.15) and G1/C11
            // (686.45).
            l_Preset[271].Ch = "G13/C31"; l_Preset[271].Freq = 671.5M;
            l_Preset[272].Ch = "G13/C32"; l_Preset[272].Freq = 673.625M;
            l_Preset[273].Ch = "G13/C33"; l_Preset[273].Freq = 676.175M;
            l_Preset[274].Ch = "G13/C34"; l_Preset[274].Freq = 681.075M;
            l_Preset[275].Ch = "G13/C35"; l_Preset[275].Freq = 681.525M;
            l_Preset[276].Ch = "G13/C36"; l_Preset[276].Freq = 684.275M;
            l_Preset[277].Ch = "G13/C37"; l_Preset[277].Freq = 685.075M;
            l_Preset[278].Ch = "G13/C38"; l_Preset[278].Freq = 686.375M;
            l_Preset[279].Ch = "G13/C39"; l_Preset[279].Freq = 687.225M;
            l_Preset[280].Ch = "G13/C40"; l_Preset[280].Freq = 688.85M;
            l_Preset[281].Ch = "G13/C41"; l_Preset[281].Freq = 689.85M;
            l_Preset[282].Ch = "G13/C42"; l_Preset[282].Freq = 693.7M;
            l_Preset[283].Ch = "G13/C43"; l_Preset[283].Freq = 694.3M;
            // C44 is absent before this line because G13/C44 shares 695.225 with G2/C15.
            l_Preset[284].Ch = "G13/C45"; l_Preset[284].Freq = 695.875M;
            l_Preset[285].Ch = "G13/C46"; l_Preset[285].Freq = 696.125M;
            l_Preset[286].Ch = "G13/C47"; l_Preset[286].Freq = 697.25M;
            l_Preset[287].Ch = "G13/C48"; l_Preset[287].Freq = 697.8M;

            // 626.8 is G13/C2 (626.725) plus 0.075.
            l_Preset[288].Ch = "G14/C2"; l_Preset[288].Freq = 626.8M;
            l_Preset[289].Ch = "G14/C3"; l_Preset[289].Freq = 628.375M;
            l_Preset[290].Ch = "G14/C4"; l_Preset[290].Freq = 628.775M;
            l_Preset[291].Ch = "G14/C5"; l_Preset[291].Freq = 629.525M;
            l_Preset[292].Ch = "G14/C6"; l_Preset[292].Freq = 630.975M;
            l_Preset[293].Ch = "G14/C7"; l_Preset[293].Freq = 631.95M;
            l_Preset[294].Ch = "G14/C8"; l_Preset[294].Freq = 634.825M;
            // G15/C16 is skipped because it shares 653.45 with G8/C8. G15/C46 is also skipped, as
            // it shares 696.275 with G10/C15.
            l_Preset[295].Ch = "G14/C9"; l_Preset[295].Freq = 635.925M;
            l_Preset[296].Ch = "G14/C10"; l_Preset[296].Freq = 636.375M;
            l_Preset[297].Ch = "G14/C11"; l_Preset[297].Freq = 637.4M;
            l_Preset[298].Ch = "G14/C12"; l_Preset[298].Freq = 639.325M;
            l_Preset[299].Ch = "G14/C13"; l_Preset[299].Freq = 640.375M;
            l_Preset[300].Ch = "G14/C14"; l_Preset[300].Freq = 642.075M;
            l_Preset[301].Ch = "G14/C15"; l_Preset[301].Freq = 650.85M;
            l_Preset[302].Ch = "G14/C16"; l_Preset[302].Freq = 653.375M;
            l_Preset[303].Ch = "G14/C17"; l_Preset[303].Freq = 653.975M;
            l_Preset[304].Ch = "G14/C18"; l_Preset[304].Freq = 654.925M;
            l_Preset[305].Ch = "G14/C19"; l_Preset[305].Freq = 655.675M;
            l_Preset[306].Ch = "G14/C20"; l_Preset[306].Freq = 656.125M;
            l_Preset[307].Ch = "G14/C21"; l_Preset[307].Freq = 657.775M;
            l_Preset[308].Ch = "G14/C22"; l_Preset[308].Freq = 658.55M;
            l_Preset[309].Ch = "G14/C23"; l_Preset[309].Freq = 660.3M;
            l_Preset[310].Ch = "G14/C24"; l_Preset[310].Freq = 660.725M;
            l_Preset[311].Ch = "G14/C25"; l_Preset[311].Freq = 662.6M;
            l_Preset[312].Ch = "G14/C26"; l_Preset[312].Freq = 663.975M;
            l_Preset[313].Ch = "G14/C27"; l_Preset[313].Freq = 667.95M;
            l_Preset[314].Ch = "G14/C28"; l_Preset[314].Freq = 668.675M;
            l_Preset[315].Ch = "G14/C29"; l_Preset[315].Freq = 669.95M;
            l_Preset[316].Ch = "G14/C30"; l_Preset[316].Freq = 670.625M;
            l_Preset[317].Ch = "G14/C31"; l_Preset[317].Freq = 671.575M;
            l_Preset[318].Ch = "G14/C32"; l_Preset[318].Freq = 673.7M;
            l_Preset[319].Ch = "G14/C33"; l_Preset[319].Freq = 676.25M;
            l_Preset[320].Ch = "G14/C34"; l_Preset[320].Freq = 681.15M;
            l_Preset[321].Ch = "G14/C35"; l_Preset[321].Freq = 681.6M;
            l_Preset[322].Ch = "G14/C36"; l_Preset[322].Freq = 684.35M;
            // C39 at 687.3 is G13/C39 (687.225) plus 0.075. The ladder holds across the channel
            // numbers skipped before it.
            l_Preset[323].Ch = "G14/C39"; l_Preset[323].Freq = 687.3M;
            l_Preset[324].Ch = "G14/C40"; l_Preset[324].Freq = 688.925M;
            l_Preset[325].Ch = "G14/C41"; l_Preset[325].Freq = 689.925M;
            l_Preset[326].Ch = "G14/C42"; l_Preset[326].Freq = 693.775M;
            l_Preset[327].Ch = "G14/C43"; l_Preset[327].Freq = 694.375M;
            l_Preset[328].Ch = "G14/C44"; l_Preset[328].Freq = 695.3M;
            l_Preset[329].Ch = "G14/C45"; l_Preset[329].Freq = 695.95M;
            l_Preset[330].Ch = "G14/C46"; l_Preset[330].Freq = 696.2M;
            l_Preset[331].Ch = "G14/C47"; l_Preset[331].Freq = 697.325M;
            l_Preset[332].Ch = "G14/C48"; l_Preset[332].Freq = 697.875M;

            // Group 15 is the last ladder step. C1 at 626.35 is G11/C1 (626.05) plus four steps of
            // 0.075.
            l_Preset[333].Ch = "G15/C1"; l_Preset[333].Freq = 626.35M;
            l_Preset[334].Ch = "G15/C2"; l_Preset[334].Freq = 626.875M;
            l_Preset[335].Ch = "G15/C3"; l_Preset[335].Freq = 628.45M;
            l_Preset[336].Ch = "G15/C4"; l_Preset[336].Freq = 628.85M;
            l_Preset[337].Ch = "G15/C5"; l_Preset[337].Freq = 629.6M;
            l_Preset[338].Ch = "G15/C6"; l_Preset[338].Freq = 631.05M;
            l_Preset[339].Ch = "G15/C7"; l_Preset[339].Freq = 632.025M;
            l_Preset[340].Ch = "G15/C8"; l_Preset[340].Freq = 634.9M;
            l_Preset[341].Ch = "G15/C9"; l_Preset[341].Freq = 636M;
            l_Preset[342].Ch = "G15/C10"; l_Preset[342].Freq = 636.45M;
            l_Preset[343].Ch = "G15/C11"; l_Preset[343].Freq = 637.475M;
            l_Preset[344].Ch = "G15/C12"; l_Preset[344].Freq = 639.4M;
            l_Preset[345].Ch = "G15/C13"; l_Preset[345].Freq = 640.45M;
            l_Preset[346].Ch = "G15/C14"; l_Preset[346].Freq = 642.15M;
            l_Preset[347].Ch = "G15/C15"; l_Preset[347].Freq = 650.925M;
            // 654.05 is G14/C17 (653.975) plus 0.075, and follows C15 directly in this block.
            l_Preset[348].Ch = "G15/C17"; l_Preset[348].Freq = 654.05M;
            // 655 is an int literal like 681 and 685 in group 12. It equals G14/C18 (654.925) plus
            // 0.075.
            l_Preset[349].Ch = "G15/C18"; l_Preset[349].Freq = 655;
            l_Preset[350].Ch = "G15/C19"; l_Preset[350].Freq = 655.75M;
            l_Preset[351].Ch = "G15/C20"; l_Preset[351].Freq = 656.2M;
            l_Preset[352].Ch = "G15/C21"; l_Preset[352].Freq = 657.85M;
            l_Preset[353].Ch = "G15/C22"; l_Preset[353].Freq = 658.625M;
            l_Preset[354].Ch = "G15/C23"; l_Preset[354].Freq = 660.375M;
            l_Preset[355].Ch = "G15/C24"; l_Preset[355].Freq = 660.8M;
            l_Preset[356].Ch = "G15/C25"; l_Preset[356].Freq = 662.675M;
            l_Preset[357].Ch = "G15/C26"; l_Preset[357].Freq = 664.05M;
            l_Preset[358].Ch = "G15/C27"; l_Preset[358].Freq = 668.025M;
            l_Preset[359].Ch = "G15/C28"; l_Preset[359].Freq = 668.75M;
            l_Preset[360].Ch = "G15/C29"; l_Preset[360].Freq = 670.025M;
            l_Preset[361].Ch = "G15/C30"; l_Preset[361].Freq = 670.7M;
            l_Preset[362].Ch = "G15/C31"; l_Preset[362].Freq = 671.65M;
            l_Preset[363].Ch = "G15/C32"; l_Preset[363].Freq = 673.775M;
            l_Preset[364].Ch = "G15/C33"; l_Preset[364].Freq = 676.325M;
            l_Preset[365].Ch = "G15/C34"; l_Preset[365].Freq = 681.225M;
            l_Preset[366].Ch = "G15/C35"; l_Preset[366].Freq = 681.675M;
            l_Preset[367].Ch = "G15/C36"; l_Preset[367].Freq = 684.425M;
            l_Preset[368].Ch = "G15/C37"; l_Preset[368].Freq = 685.225M;
            l_Preset[369].Ch = "G15/C38"; l_Preset[369].Freq = 686.525M;
            l_Preset[370].Ch = "G15/C39"; l_Preset[370].Freq = 687.375M;
            // 689M and 690M are whole-number decimal literals. For example, 689 = G14/C40
            // (688.925) + 0.075.
            l_Preset[371].Ch = "G15/C40"; l_Preset[371].Freq = 689M;
            l_Preset[372].Ch = "G15/C41"; l_Preset[372].Freq = 690M;
            l_Preset[373].Ch = "G15/C42"; l_Preset[373].Freq = 693.85M;
            l_Preset[374].Ch = "G15/C43"; l_Preset[374].Freq = 694.45M;
            l_Preset[375].Ch = "G15/C44"; l_Preset[375].Freq = 695.375M;
            l_Preset[376].Ch = "G15/C45"; l_Preset[376].Freq = 696.025M;
            // 697.4 = G14/C47 (697.325) + 0.075. The C46 before it was placed on the G10/C15 line.
            l_Preset[377].Ch = "G15/C47"; l_Preset[377].Freq = 697.4M;
            // Writes the last slot, index 378. With indexes 1 to 378 each assigned once in
            // sequence, slot 0 is the only record left at its default.
            l_Preset[378].Ch = "G15/C48"; l_Preset[378].Freq = 697.95M;

            // Hands over the whole array, slot 0 included. LoadPresets therefore gets 379
            // elements, the first of which has a null Ch and a zero Freq.
            l_Sys.LoadPresets(l_Preset);
            // Registers the finished system in the shared preset list. Every field and the preset
            // table are set before this call, so the list never holds a half-built model. The
            // local is passed by ref, so add may replace what l_Sys refers to.
            Program.PresetModels.@add(ref l_Sys);
            // Drops this method's reference once the system is in the list. Any later use here
            // would see null, not the registered object.
            l_Sys = null;

        }

    }

}
