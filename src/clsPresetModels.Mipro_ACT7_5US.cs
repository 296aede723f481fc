/*
 * Registers one fixed preset radio model, the Mipro ACT-7 "5US Groups" range, with the
 * program-wide Program.PresetModels collection. Its single private static method takes no input.
 * It builds a clsSystem holding the tuning limits, the 0.025 MHz step and identity fields, and
 * fills a local udtPresets array with group/channel labels and their frequencies in MHz. It then
 * passes that array to LoadPresets and hands the model by ref to Program.PresetModels.add. The
 * array must be complete before LoadPresets, and the model loaded before add. Nothing is kept
 * between calls apart from what add itself records.
 */
using System;
using System.Runtime.InteropServices;

namespace DRALAVIA
{

    /// <summary> The public class containing the preset radio model information.
    /// </summary>
    public partial class clsPresetModels
    {
        #region Mipro ACT-7 5US Groups

        /// <summary>
        /// Registers the built-in preset for the Mipro ACT-7 "5US Groups" range: its tuning limits
        /// and step, then every factory group/channel with its frequency. It is private and static,
        /// so it is reached only from inside clsPresetModels, and each call builds a fresh
        /// clsSystem and a fresh preset array.
        /// </summary>
        private static void Mipro_ACT7_5US_Groups()
        {
            // The limits and step are decimal literals (M suffix), so values such as 0.025 are
            // held exactly and multiples of the step compare without binary rounding error. For
            // example, 554.275 / 0.025 = 22171 exactly. The factory frequencies below fall on this
            // same 0.025 MHz grid.
            var SystemModel = new clsSystem()
            {
                LowerRangeLimit = 554.275M,
                UpperRangeLimit = 625.9M,
                FreqStep = 0.025M,
                Make = "Mipro",
                Model = "ACT-7",
                Range = "5US Groups",
                ModelID = new Guid("{8EDF689A-7CDD-4BB6-A267-C9DE0D38542D}"),
                IsPrebuilt = true,
                IsBasicEdition = true
            };

            // ReSharper disable once InconsistentNaming
            udtPresets[] Presets = new udtPresets[379 + 1];
            // The array is sized 379 + 1 so that entries can be numbered from 1 to 379. Slot 0 is
            // never assigned and keeps the default udtPresets value. Any new entry must take the
            // next index and the size expression must grow with it, or the last assignment throws
            // IndexOutOfRangeException. Several labels can share one row: a frequency used by more
            // than one group/channel gets a single entry whose Ch lists every user, separated by
            // ", ". Here G1/C1 and G14/C1 both sit at 554.275 MHz. Because of this, a frequency is
            // entered once rather than once per channel. A channel folded into another row is then
            // absent from its own group's run; G14/C1 does not appear in the G14 block below.
            Presets[1].Ch = "G1/C1, G14/C1"; Presets[1].Freq = 554.275M;
            // G1/C2 lies 0.5 MHz above G1/C1 (554.275 + 0.5 = 554.775). G3 starts 0.5 MHz above
            // G1, so G3/C1 lands on the same value and shares this row. The same pairing holds for
            // GN/C2 and G(N+2)/C1 with N from 1 to 6; for example, the G2/C2 row at 555.025 MHz
            // also carries G4/C1.
            Presets[2].Ch = "G1/C2, G3/C1"; Presets[2].Freq = 554.775M;
            Presets[3].Ch = "G1/C3"; Presets[3].Freq = 556.425M;
            Presets[4].Ch = "G1/C4"; Presets[4].Freq = 560.2M;
            // For G1 to G8, every channel except C10 sits exactly 0.25 MHz above the same channel
            // of the group before it. Taking C5, G1/C5 is 564.7, G2/C5 is 564.95 and G8/C5 is
            // 564.7 + 7 × 0.25 = 566.45 MHz. Keeping that ladder means a changed value in one
            // group implies matching changes in the others, including any copy that sits on a
            // shared row.
            Presets[5].Ch = "G1/C5"; Presets[5].Freq = 564.7M;
            Presets[6].Ch = "G1/C6"; Presets[6].Freq = 570.325M;
            Presets[7].Ch = "G1/C7"; Presets[7].Freq = 572.675M;
            Presets[8].Ch = "G1/C8"; Presets[8].Freq = 579.7M;
            Presets[9].Ch = "G1/C9"; Presets[9].Freq = 593.3M;
            // C10 is the one column outside the ladder and outside the fixed offsets used by G9
            // and G10. G1 to G8 place it at 602.55, 604.375, 603.85, 602.175, 603.475, 604.075,
            // 603.775 and 607.025 MHz, so no group's C10 can be worked out from another's.
            Presets[10].Ch = "G1/C10"; Presets[10].Freq = 602.55M;
            // G1/C11 and G14/C38 share 614.45 MHz, so G14/C38 has no row of its own in the G14
            // block.
            Presets[11].Ch = "G1/C11, G14/C38"; Presets[11].Freq = 614.45M;
            Presets[12].Ch = "G1/C12"; Presets[12].Freq = 615.4M;
            Presets[13].Ch = "G1/C13"; Presets[13].Freq = 618.025M;
            Presets[14].Ch = "G1/C14, G12/C43"; Presets[14].Freq = 622.225M;
            // Through G5, each C15 is 0.75 MHz above its own C14, which is where the ladder puts
            // C14 of the group three places later. Here 622.225 + 0.75 = 622.975, and G4/C14 is
            // 622.225 + 3 × 0.25 = 622.975, so both labels share the row.
            Presets[15].Ch = "G1/C15, G4/C14"; Presets[15].Freq = 622.975M;
            // Within every group, a higher channel number always means a higher frequency; G1
            // climbs from 554.275 at C1 to 624.175 at C16. Across the array, though, rows are
            // ordered by group and then channel, not by frequency, so the lowest value, 554.05 at
            // G11/C1, sits down at index 150.
            Presets[16].Ch = "G1/C16"; Presets[16].Freq = 624.175M;
            // G2 takes indices 17 to 32, straight after G1's sixteen. Each index is written out by
            // hand, so inserting a row anywhere means renumbering every later row and raising the
            // array size by one.
            Presets[17].Ch = "G2/C1"; Presets[17].Freq = 554.525M;
            Presets[18].Ch = "G2/C2, G4/C1"; Presets[18].Freq = 555.025M;
            Presets[19].Ch = "G2/C3"; Presets[19].Freq = 556.675M;
            Presets[20].Ch = "G2/C4"; Presets[20].Freq = 560.45M;
            Presets[21].Ch = "G2/C5"; Presets[21].Freq = 564.95M;
            Presets[22].Ch = "G2/C6"; Presets[22].Freq = 570.575M;
            Presets[23].Ch = "G2/C7"; Presets[23].Freq = 572.925M;
            Presets[24].Ch = "G2/C8"; Presets[24].Freq = 579.95M;
            Presets[25].Ch = "G2/C9"; Presets[25].Freq = 593.55M;
            Presets[26].Ch = "G2/C10"; Presets[26].Freq = 604.375M;
            Presets[27].Ch = "G2/C11"; Presets[27].Freq = 614.7M;
            Presets[28].Ch = "G2/C12"; Presets[28].Freq = 615.65M;
            Presets[29].Ch = "G2/C13"; Presets[29].Freq = 618.275M;
            Presets[30].Ch = "G2/C14"; Presets[30].Freq = 622.475M;
            // Three labels share one row here. G2/C15, G5/C14 and G13/C44 all use 623.225 MHz,
            // which is why G5/C14 and G13/C44 are skipped in their own blocks.
            Presets[31].Ch = "G2/C15, G5/C14, G13/C44"; Presets[31].Freq = 623.225M;
            Presets[32].Ch = "G2/C16"; Presets[32].Freq = 624.425M;
            // From G3 onward, a group's first channel is missing from its block whenever it is
            // already listed on an earlier row. For example, G3/C1 is carried on the G1/C2 row at
            // 554.775 MHz.
            Presets[33].Ch = "G3/C2, G5/C1"; Presets[33].Freq = 555.275M;
            // G3 is G1 shifted up by 0.5 MHz at every channel except C10; for example, G3/C3 is
            // 556.425 + 0.5 = 556.925. Its rows take indices 33 to 47.
            Presets[34].Ch = "G3/C3"; Presets[34].Freq = 556.925M;
            Presets[35].Ch = "G3/C4"; Presets[35].Freq = 560.7M;
            Presets[36].Ch = "G3/C5"; Presets[36].Freq = 565.2M;
            Presets[37].Ch = "G3/C6"; Presets[37].Freq = 570.825M;
            Presets[38].Ch = "G3/C7"; Presets[38].Freq = 573.175M;
            Presets[39].Ch = "G3/C8"; Presets[39].Freq = 580.2M;
            Presets[40].Ch = "G3/C9"; Presets[40].Freq = 593.8M;
            Presets[41].Ch = "G3/C10"; Presets[41].Freq = 603.85M;
            Presets[42].Ch = "G3/C11"; Presets[42].Freq = 614.95M;
            Presets[43].Ch = "G3/C12"; Presets[43].Freq = 615.9M;
            Presets[44].Ch = "G3/C13"; Presets[44].Freq = 618.525M;
            Presets[45].Ch = "G3/C14"; Presets[45].Freq = 622.725M;
            // G3/C15 (622.725 + 0.75 = 623.475) is also where the ladder places G6/C14 (622.225 +
            // 5 × 0.25), so the G6 block has no C14 row.
            Presets[46].Ch = "G3/C15, G6/C14"; Presets[46].Freq = 623.475M;
            Presets[47].Ch = "G3/C16"; Presets[47].Freq = 624.675M;
            // A label can appear only after the ", " separator, as G6/C1 does on this row and
            // nowhere else, so finding a channel by its label means searching the whole Ch text
            // and not just its start.
            Presets[48].Ch = "G4/C2, G6/C1"; Presets[48].Freq = 555.525M;
            Presets[49].Ch = "G4/C3"; Presets[49].Freq = 557.175M;
            Presets[50].Ch = "G4/C4"; Presets[50].Freq = 560.95M;
            Presets[51].Ch = "G4/C5"; Presets[51].Freq = 565.45M;
            Presets[52].Ch = "G4/C6"; Presets[52].Freq = 571.075M;
            Presets[53].Ch = "G4/C7"; Presets[53].Freq = 573.425M;
            // From here on, G6 to G8 give C15 and C16 their own rows. Their C14 is already carried
            // by an earlier G3, G4 or G5 row.
            Presets[54].Ch = "G4/C8"; Presets[54].Freq = 580.45M;
            Presets[55].Ch = "G4/C9"; Presets[55].Freq = 594.05M;
            Presets[56].Ch = "G4/C10"; Presets[56].Freq = 602.175M;
            Presets[57].Ch = "G4/C11"; Presets[57].Freq = 615.2M;
            Presets[58].Ch = "G4/C12"; Presets[58].Freq = 616.15M;
            Presets[59].Ch = "G4/C13"; Presets[59].Freq = 618.775M;
            // Three labels meet at 623.725 MHz: G4/C15 (622.975 + 0.75), G7/C14 on the 0.25 MHz
            // ladder (622.225 + 6 × 0.25), and G11/C45 from the 48-channel series. The same kind
            // of meeting follows at index 74 for G5/C15, G8/C14 and G11/C46 at 623.975.
            Presets[60].Ch = "G4/C15, G7/C14, G11/C45"; Presets[60].Freq = 623.725M;
            // G4 ends here at index 61 with fourteen rows, because its C1 and C14 were folded into
            // the G2/C2 and G1/C15 rows.
            Presets[61].Ch = "G4/C16"; Presets[61].Freq = 624.925M;
            // G5 runs from index 62 to 75, fourteen rows, since its C1 is on the G3/C2 row and its
            // C14 on the G2/C15 row. This row in turn carries G7/C1 at 555.275 + 0.5 = 555.775.
            Presets[62].Ch = "G5/C2, G7/C1"; Presets[62].Freq = 555.775M;
            Presets[63].Ch = "G5/C3"; Presets[63].Freq = 557.425M;
            Presets[64].Ch = "G5/C4"; Presets[64].Freq = 561.2M;
            Presets[65].Ch = "G5/C5"; Presets[65].Freq = 565.7M;
            Presets[66].Ch = "G5/C6"; Presets[66].Freq = 571.325M;
            Presets[67].Ch = "G5/C7"; Presets[67].Freq = 573.675M;
            Presets[68].Ch = "G5/C8"; Presets[68].Freq = 580.7M;
            Presets[69].Ch = "G5/C9"; Presets[69].Freq = 594.3M;
            Presets[70].Ch = "G5/C10"; Presets[70].Freq = 603.475M;
            Presets[71].Ch = "G5/C11"; Presets[71].Freq = 615.45M;
            Presets[72].Ch = "G5/C12"; Presets[72].Freq = 616.4M;
            Presets[73].Ch = "G5/C13"; Presets[73].Freq = 619.025M;
            Presets[74].Ch = "G5/C15, G8/C14, G11/C46"; Presets[74].Freq = 623.975M;
            // G5/C16 at 625.175 is the ladder value 624.175 + 4 × 0.25. It is also G12/C47, which
            // is G11/C47 at 625.1 plus the 0.075 MHz step between G11 and G12, so a ladder group
            // and a 48-channel group share this row.
            Presets[75].Ch = "G5/C16, G12/C47"; Presets[75].Freq = 625.175M;
            // G6 takes indices 76 to 89, fourteen rows, with its C1 on the G4/C2 row and its C14
            // on the G3/C15 row.
            Presets[76].Ch = "G6/C2, G8/C1"; Presets[76].Freq = 556.025M;
            Presets[77].Ch = "G6/C3"; Presets[77].Freq = 557.675M;
            Presets[78].Ch = "G6/C4"; Presets[78].Freq = 561.45M;
            Presets[79].Ch = "G6/C5"; Presets[79].Freq = 565.95M;
            Presets[80].Ch = "G6/C6"; Presets[80].Freq = 571.575M;
            Presets[81].Ch = "G6/C7"; Presets[81].Freq = 573.925M;
            Presets[82].Ch = "G6/C8"; Presets[82].Freq = 580.95M;
            Presets[83].Ch = "G6/C9"; Presets[83].Freq = 594.55M;
            // G9 and G10 start with their own C1 rows because none of their frequencies coincide
            // with an earlier group's first channels.
            Presets[84].Ch = "G6/C10"; Presets[84].Freq = 604.075M;
            Presets[85].Ch = "G6/C11"; Presets[85].Freq = 615.7M;
            Presets[86].Ch = "G6/C12"; Presets[86].Freq = 616.65M;
            Presets[87].Ch = "G6/C13"; Presets[87].Freq = 619.275M;
            Presets[88].Ch = "G6/C15"; Presets[88].Freq = 624.225M;
            Presets[89].Ch = "G6/C16"; Presets[89].Freq = 625.425M;
            // G7/C2 at 556.275 carries a single label. The C2/C1 pairing would need a G9/C1 here,
            // but G9/C1 is 554.925, so the pairing stops with G6/C2 and G8/C1 at index 76. G7
            // keeps indices 90 to 103.
            Presets[90].Ch = "G7/C2"; Presets[90].Freq = 556.275M;
            Presets[91].Ch = "G7/C3"; Presets[91].Freq = 557.925M;
            Presets[92].Ch = "G7/C4"; Presets[92].Freq = 561.7M;
            Presets[93].Ch = "G7/C5"; Presets[93].Freq = 566.2M;
            Presets[94].Ch = "G7/C6"; Presets[94].Freq = 571.825M;
            Presets[95].Ch = "G7/C7"; Presets[95].Freq = 574.175M;
            Presets[96].Ch = "G7/C8"; Presets[96].Freq = 581.2M;
            Presets[97].Ch = "G7/C9"; Presets[97].Freq = 594.8M;
            Presets[98].Ch = "G7/C10"; Presets[98].Freq = 603.775M;
            Presets[99].Ch = "G7/C11"; Presets[99].Freq = 615.95M;
            Presets[100].Ch = "G7/C12"; Presets[100].Freq = 616.9M;
            Presets[101].Ch = "G7/C13"; Presets[101].Freq = 619.525M;
            Presets[102].Ch = "G7/C15"; Presets[102].Freq = 624.475M;
            Presets[103].Ch = "G7/C16"; Presets[103].Freq = 625.675M;
            // G8 keeps fourteen rows, indices 104 to 117, because C1 is on the G6/C2 row and C14
            // on the G5/C15 row.
            Presets[104].Ch = "G8/C2"; Presets[104].Freq = 556.525M;
            Presets[105].Ch = "G8/C3"; Presets[105].Freq = 558.175M;
            Presets[106].Ch = "G8/C4"; Presets[106].Freq = 561.95M;
            Presets[107].Ch = "G8/C5"; Presets[107].Freq = 566.45M;
            Presets[108].Ch = "G8/C6"; Presets[108].Freq = 572.075M;
            Presets[109].Ch = "G8/C7"; Presets[109].Freq = 574.425M;
            // G8/C8 (579.7 + 7 × 0.25 = 581.45) coincides with G15/C16, which is G11/C16 at 581.15
            // plus 4 × 0.075. This row and the G10/C15 row are the only places a G15 label appears
            // outside its own block.
            Presets[110].Ch = "G8/C8, G15/C16"; Presets[110].Freq = 581.45M;
            Presets[111].Ch = "G8/C9"; Presets[111].Freq = 595.05M;
            // G8/C10 at 607.025 is the highest C10 in the table, 4.475 MHz above G1/C10.
            Presets[112].Ch = "G8/C10"; Presets[112].Freq = 607.025M;
            Presets[113].Ch = "G8/C11"; Presets[113].Freq = 616.2M;
            Presets[114].Ch = "G8/C12"; Presets[114].Freq = 617.15M;
            Presets[115].Ch = "G8/C13"; Presets[115].Freq = 619.775M;
            // G11 to G15 are larger plans numbered up to C48 rather than C16, with much closer
            // spacing. Gaps in the numbering mark channels already listed under an earlier row.
            // For example, G11/C40 is on the G10/C12 row at 616.7 MHz, and G11/C45 and G11/C46 are
            // on the G4/C15 and G5/C15 rows.
            Presets[116].Ch = "G8/C15"; Presets[116].Freq = 624.725M;
            // G8/C16 at 624.175 + 7 × 0.25 = 625.925 is the top of the ladder and closes the eight
            // ladder groups at index 117.
            Presets[117].Ch = "G8/C16"; Presets[117].Freq = 625.925M;
            // G9 is G1 shifted up by 0.65 MHz at every channel except C10. G9/C1 is 554.275 + 0.65
            // = 554.925 and G9/C16 is 624.175 + 0.65 = 624.825, while G9/C10 at 602.075 is instead
            // 0.475 below G1/C10. G9 takes indices 118 to 133.
            Presets[118].Ch = "G9/C1"; Presets[118].Freq = 554.925M;
            Presets[119].Ch = "G9/C2"; Presets[119].Freq = 555.425M;
            Presets[120].Ch = "G9/C3"; Presets[120].Freq = 557.075M;
            Presets[121].Ch = "G9/C4"; Presets[121].Freq = 560.85M;
            Presets[122].Ch = "G9/C5"; Presets[122].Freq = 565.35M;
            Presets[123].Ch = "G9/C6"; Presets[123].Freq = 570.975M;
            Presets[124].Ch = "G9/C7"; Presets[124].Freq = 573.325M;
            Presets[125].Ch = "G9/C8"; Presets[125].Freq = 580.35M;
            Presets[126].Ch = "G9/C9"; Presets[126].Freq = 593.95M;
            Presets[127].Ch = "G9/C10"; Presets[127].Freq = 602.075M;
            Presets[128].Ch = "G9/C11"; Presets[128].Freq = 615.1M;
            Presets[129].Ch = "G9/C12"; Presets[129].Freq = 616.05M;
            Presets[130].Ch = "G9/C13"; Presets[130].Freq = 618.675M;
            Presets[131].Ch = "G9/C14"; Presets[131].Freq = 622.875M;
            Presets[132].Ch = "G9/C15"; Presets[132].Freq = 623.625M;
            Presets[133].Ch = "G9/C16"; Presets[133].Freq = 624.825M;
            // G10 is G1 shifted up by 1.3 MHz, again except at C10. G10/C4 is 560.2 + 1.3 = 561.5,
            // while G10/C10 at 603.825 is 1.275 above G1/C10. G10 takes indices 134 to 149.
            Presets[134].Ch = "G10/C1"; Presets[134].Freq = 555.575M;
            Presets[135].Ch = "G10/C2"; Presets[135].Freq = 556.075M;
            Presets[136].Ch = "G10/C3"; Presets[136].Freq = 557.725M;
            Presets[137].Ch = "G10/C4"; Presets[137].Freq = 561.5M;
            // Whole values such as 566M are written without a fraction. As decimals they compare
            // equal to 566.000M, so equality tests are unaffected. Decimal does keep the written
            // scale, though, so ToString gives 566 here and not 566.000.
            Presets[138].Ch = "G10/C5"; Presets[138].Freq = 566M;
            Presets[139].Ch = "G10/C6"; Presets[139].Freq = 571.625M;
            Presets[140].Ch = "G10/C7"; Presets[140].Freq = 573.975M;
            Presets[141].Ch = "G10/C8"; Presets[141].Freq = 581M;
            Presets[142].Ch = "G10/C9"; Presets[142].Freq = 594.6M;
            Presets[143].Ch = "G10/C10"; Presets[143].Freq = 603.825M;
            Presets[144].Ch = "G10/C11"; Presets[144].Freq = 615.75M;
            Presets[145].Ch = "G10/C12, G11/C40"; Presets[145].Freq = 616.7M;
            Presets[146].Ch = "G10/C13"; Presets[146].Freq = 619.325M;
            Presets[147].Ch = "G10/C14"; Presets[147].Freq = 623.525M;
            // G10/C15 (622.975 + 1.3 = 624.275) is also G15/C46, which is G11/C46 at 623.975 plus
            // 4 × 0.075 = 0.3 MHz.
            Presets[148].Ch = "G10/C15, G15/C46"; Presets[148].Freq = 624.275M;
            // Rows 1 to 149 hold the ten 16-channel groups; every later row belongs to the
            // 48-channel series.
            Presets[149].Ch = "G10/C16"; Presets[149].Freq = 625.475M;
            // G12 to G15 repeat G11's 48 values, each group shifted 0.075 MHz above the one
            // before. G11/C1 at 554.05 becomes 554.125, 554.2, 554.275 and 554.35 in G12 to G15.
            // Where a shifted value lands on a G1 to G10 channel, that label is folded into the
            // earlier row. G11 takes indices 150 to 194.
            Presets[150].Ch = "G11/C1"; Presets[150].Freq = 554.05M;
            Presets[151].Ch = "G11/C2"; Presets[151].Freq = 554.575M;
            Presets[152].Ch = "G11/C3"; Presets[152].Freq = 556.15M;
            Presets[153].Ch = "G11/C4"; Presets[153].Freq = 556.55M;
            Presets[154].Ch = "G11/C5"; Presets[154].Freq = 557.3M;
            // C40 is skipped here because G11/C40 shares 616.7 MHz with G10/C12 and is listed on
            // that row.
            Presets[155].Ch = "G11/C6"; Presets[155].Freq = 558.75M;
            Presets[156].Ch = "G11/C7"; Presets[156].Freq = 559.725M;
            Presets[157].Ch = "G11/C8"; Presets[157].Freq = 562.6M;
            Presets[158].Ch = "G11/C9"; Presets[158].Freq = 563.7M;
            Presets[159].Ch = "G11/C10"; Presets[159].Freq = 564.15M;
            Presets[160].Ch = "G11/C11"; Presets[160].Freq = 565.175M;
            Presets[161].Ch = "G11/C12"; Presets[161].Freq = 567.1M;
            Presets[162].Ch = "G11/C13"; Presets[162].Freq = 568.15M;
            Presets[163].Ch = "G11/C14"; Presets[163].Freq = 569.85M;
            // Spacing within the 48-channel layout is uneven. It runs from 0.25 MHz between C45
            // and C46 (623.725 to 623.975) to 8.775 MHz between C14 and C15 here (569.85 to
            // 578.625). A missing channel therefore cannot be filled in from its neighbours, only
            // from the same channel in another of G11 to G15.
            Presets[164].Ch = "G11/C15"; Presets[164].Freq = 578.625M;
            Presets[165].Ch = "G11/C16"; Presets[165].Freq = 581.15M;
            Presets[166].Ch = "G11/C17"; Presets[166].Freq = 581.75M;
            Presets[167].Ch = "G11/C18"; Presets[167].Freq = 582.7M;
            Presets[168].Ch = "G11/C19"; Presets[168].Freq = 583.45M;
            Presets[169].Ch = "G11/C20"; Presets[169].Freq = 583.9M;
            Presets[170].Ch = "G11/C21"; Presets[170].Freq = 585.55M;
            Presets[171].Ch = "G11/C22"; Presets[171].Freq = 586.325M;
            Presets[172].Ch = "G11/C23"; Presets[172].Freq = 588.075M;
            Presets[173].Ch = "G11/C24"; Presets[173].Freq = 588.5M;
            Presets[174].Ch = "G11/C25"; Presets[174].Freq = 590.375M;
            // G12/C48 at 625.65 + 0.075 = 625.725 ends G12 at index 240. With C43 and C47 folded
            // into earlier rows, G12 has 46 rows.
            Presets[175].Ch = "G11/C26"; Presets[175].Freq = 591.75M;
            Presets[176].Ch = "G11/C27"; Presets[176].Freq = 595.725M;
            Presets[177].Ch = "G11/C28"; Presets[177].Freq = 596.45M;
            Presets[178].Ch = "G11/C29"; Presets[178].Freq = 597.725M;
            Presets[179].Ch = "G11/C30"; Presets[179].Freq = 598.4M;
            Presets[180].Ch = "G11/C31"; Presets[180].Freq = 599.35M;
            Presets[181].Ch = "G11/C32"; Presets[181].Freq = 601.475M;
            Presets[182].Ch = "G11/C33"; Presets[182].Freq = 604.025M;
            Presets[183].Ch = "G11/C34"; Presets[183].Freq = 608.925M;
            Presets[184].Ch = "G11/C35"; Presets[184].Freq = 609.375M;
            Presets[185].Ch = "G11/C36"; Presets[185].Freq = 612.125M;
            Presets[186].Ch = "G11/C37"; Presets[186].Freq = 612.925M;
            Presets[187].Ch = "G11/C38"; Presets[187].Freq = 614.225M;
            Presets[188].Ch = "G11/C39"; Presets[188].Freq = 615.075M;
            Presets[189].Ch = "G11/C41"; Presets[189].Freq = 617.7M;
            Presets[190].Ch = "G11/C42"; Presets[190].Freq = 621.55M;
            Presets[191].Ch = "G11/C43"; Presets[191].Freq = 622.15M;
            Presets[192].Ch = "G11/C44"; Presets[192].Freq = 623.075M;
            // G11/C45 and G11/C46 are skipped here because each is carried on an earlier row.
            Presets[193].Ch = "G11/C47"; Presets[193].Freq = 625.1M;
            Presets[194].Ch = "G11/C48"; Presets[194].Freq = 625.65M;
            // G12/C1 at 554.125 matches no G1 to G10 channel, so G12 opens with its own C1. Its
            // folded labels follow from the 0.075 MHz shift: C43 is 622.15 + 0.075 = 622.225, and
            // C47 is 625.1 + 0.075 = 625.175.
            Presets[195].Ch = "G12/C1"; Presets[195].Freq = 554.125M;
            Presets[196].Ch = "G12/C2"; Presets[196].Freq = 554.65M;
            Presets[197].Ch = "G12/C3"; Presets[197].Freq = 556.225M;
            Presets[198].Ch = "G12/C4"; Presets[198].Freq = 556.625M;
            Presets[199].Ch = "G12/C5"; Presets[199].Freq = 557.375M;
            Presets[200].Ch = "G12/C6"; Presets[200].Freq = 558.825M;
            Presets[201].Ch = "G12/C7"; Presets[201].Freq = 559.8M;
            Presets[202].Ch = "G12/C8"; Presets[202].Freq = 562.675M;
            // G12/C43 and G12/C47 are carried on the G1/C14 and G5/C16 rows, so the G12 numbering
            // jumps over them.
            Presets[203].Ch = "G12/C9"; Presets[203].Freq = 563.775M;
            Presets[204].Ch = "G12/C10"; Presets[204].Freq = 564.225M;
            Presets[205].Ch = "G12/C11"; Presets[205].Freq = 565.25M;
            Presets[206].Ch = "G12/C12"; Presets[206].Freq = 567.175M;
            Presets[207].Ch = "G12/C13"; Presets[207].Freq = 568.225M;
            Presets[208].Ch = "G12/C14"; Presets[208].Freq = 569.925M;
            Presets[209].Ch = "G12/C15"; Presets[209].Freq = 578.7M;
            Presets[210].Ch = "G12/C16"; Presets[210].Freq = 581.225M;
            Presets[211].Ch = "G12/C17"; Presets[211].Freq = 581.825M;
            Presets[212].Ch = "G12/C18"; Presets[212].Freq = 582.775M;
            Presets[213].Ch = "G12/C19"; Presets[213].Freq = 583.525M;
            Presets[214].Ch = "G12/C20"; Presets[214].Freq = 583.975M;
            Presets[215].Ch = "G12/C21"; Presets[215].Freq = 585.625M;
            Presets[216].Ch = "G12/C22"; Presets[216].Freq = 586.4M;
            Presets[217].Ch = "G12/C23"; Presets[217].Freq = 588.15M;
            Presets[218].Ch = "G12/C24"; Presets[218].Freq = 588.575M;
            Presets[219].Ch = "G12/C25"; Presets[219].Freq = 590.45M;
            Presets[220].Ch = "G12/C26"; Presets[220].Freq = 591.825M;
            Presets[221].Ch = "G12/C27"; Presets[221].Freq = 595.8M;
            Presets[222].Ch = "G12/C28"; Presets[222].Freq = 596.525M;
            Presets[223].Ch = "G12/C29"; Presets[223].Freq = 597.8M;
            Presets[224].Ch = "G12/C30"; Presets[224].Freq = 598.475M;
            Presets[225].Ch = "G12/C31"; Presets[225].Freq = 599.425M;
            Presets[226].Ch = "G12/C32"; Presets[226].Freq = 601.55M;
            Presets[227].Ch = "G12/C33"; Presets[227].Freq = 604.1M;
            Presets[228].Ch = "G12/C34"; Presets[228].Freq = 609M;
            Presets[229].Ch = "G12/C35"; Presets[229].Freq = 609.45M;
            Presets[230].Ch = "G12/C36"; Presets[230].Freq = 612.2M;
            Presets[231].Ch = "G12/C37"; Presets[231].Freq = 613M;
            Presets[232].Ch = "G12/C38"; Presets[232].Freq = 614.3M;
            Presets[233].Ch = "G12/C39"; Presets[233].Freq = 615.15M;
            Presets[234].Ch = "G12/C40"; Presets[234].Freq = 616.775M;
            Presets[235].Ch = "G12/C41"; Presets[235].Freq = 617.775M;
            Presets[236].Ch = "G12/C42"; Presets[236].Freq = 621.625M;
            Presets[237].Ch = "G12/C44"; Presets[237].Freq = 623.15M;
            Presets[238].Ch = "G12/C45"; Presets[238].Freq = 623.8M;
            Presets[239].Ch = "G12/C46"; Presets[239].Freq = 624.05M;
            Presets[240].Ch = "G12/C48"; Presets[240].Freq = 625.725M;
            // G13 is G11 shifted by 2 × 0.075 = 0.15 MHz, so G13/C1 is 554.05 + 0.15 = 554.2. Its
            // only folded label is C44 (623.075 + 0.15 = 623.225), so G13 keeps 47 rows, indices
            // 241 to 287.
            Presets[241].Ch = "G13/C1"; Presets[241].Freq = 554.2M;
            Presets[242].Ch = "G13/C2"; Presets[242].Freq = 554.725M;
            Presets[243].Ch = "G13/C3"; Presets[243].Freq = 556.3M;
            Presets[244].Ch = "G13/C4"; Presets[244].Freq = 556.7M;
            Presets[245].Ch = "G13/C5"; Presets[245].Freq = 557.45M;
            Presets[246].Ch = "G13/C6"; Presets[246].Freq = 558.9M;
            Presets[247].Ch = "G13/C7"; Presets[247].Freq = 559.875M;
            Presets[248].Ch = "G13/C8"; Presets[248].Freq = 562.75M;
            Presets[249].Ch = "G13/C9"; Presets[249].Freq = 563.85M;
            // G13/C44 is carried on the G2/C15 row at 623.225 MHz.
            Presets[250].Ch = "G13/C10"; Presets[250].Freq = 564.3M;
            Presets[251].Ch = "G13/C11"; Presets[251].Freq = 565.325M;
            Presets[252].Ch = "G13/C12"; Presets[252].Freq = 567.25M;
            Presets[253].Ch = "G13/C13"; Presets[253].Freq = 568.3M;
            Presets[254].Ch = "G13/C14"; Presets[254].Freq = 570M;
            Presets[255].Ch = "G13/C15"; Presets[255].Freq = 578.775M;
            Presets[256].Ch = "G13/C16"; Presets[256].Freq = 581.3M;
            Presets[257].Ch = "G13/C17"; Presets[257].Freq = 581.9M;
            Presets[258].Ch = "G13/C18"; Presets[258].Freq = 582.85M;
            Presets[259].Ch = "G13/C19"; Presets[259].Freq = 583.6M;
            Presets[260].Ch = "G13/C20"; Presets[260].Freq = 584.05M;
            Presets[261].Ch = "G13/C21"; Presets[261].Freq = 585.7M;
            Presets[262].Ch = "G13/C22"; Presets[262].Freq = 586.475M;
            Presets[263].Ch = "G13/C23"; Presets[263].Freq = 588.225M;
            Presets[264].Ch = "G13/C24"; Presets[264].Freq = 588.65M;
            Presets[265].Ch = "G13/C25"; Presets[265].Freq = 590.525M;
            Presets[266].Ch = "G13/C26"; Presets[266].Freq = 591.9M;
            Presets[267].Ch = "G13/C27"; Presets[267].Freq = 595.875M;
            Presets[268].Ch = "G13/C28"; Presets[268].Freq = 596.6M;
            Presets[269].Ch = "G13/C29"; Presets[269].Freq = 597.875M;
            Presets[270].Ch = "G13/C30"; Presets[270].Freq = 598.55M;
            Presets[271].Ch = "G13/C31"; Presets[271].Freq = 599.5M;
            Presets[272].Ch = "G13/C32"; Presets[272].Freq = 601.625M;
            Presets[273].Ch = "G13/C33"; Presets[273].Freq = 604.175M;
            Presets[274].Ch = "G13/C34"; Presets[274].Freq = 609.075M;
            Presets[275].Ch = "G13/C35"; Presets[275].Freq = 609.525M;
            Presets[276].Ch = "G13/C36"; Presets[276].Freq = 612.275M;
            Presets[277].Ch = "G13/C37"; Presets[277].Freq = 613.075M;
            Presets[278].Ch = "G13/C38"; Presets[278].Freq = 614.375M;
            Presets[279].Ch = "G13/C39"; Presets[279].Freq = 615.225M;
            Presets[280].Ch = "G13/C40"; Presets[280].Freq = 616.85M;
            Presets[281].Ch = "G13/C41"; Presets[281].Freq = 617.85M;
            Presets[282].Ch = "G13/C42"; Presets[282].Freq = 621.7M;
            Presets[283].Ch = "G13/C43"; Presets[283].Freq = 622.3M;
            Presets[284].Ch = "G13/C45"; Presets[284].Freq = 623.875M;
            Presets[285].Ch = "G13/C46"; Presets[285].Freq = 624.125M;
            Presets[286].Ch = "G13/C47"; Presets[286].Freq = 625.25M;
            Presets[287].Ch = "G13/C48"; Presets[287].Freq = 625.8M;
            // The G14 block starts at C2 because G14/C1 shares the G1/C1 row. G14/C38 is likewise
            // carried on the G1/C11 row.
            Presets[288].Ch = "G14/C2"; Presets[288].Freq = 554.8M;
            // G14 is G11 shifted by 3 × 0.075 = 0.225 MHz. G14/C2 is 554.575 + 0.225 = 554.8, and
            // the same shift puts C1 at 554.05 + 0.225 = 554.275, exactly G1/C1. G14 holds 46
            // rows, indices 288 to 333.
            Presets[289].Ch = "G14/C3"; Presets[289].Freq = 556.375M;
            Presets[290].Ch = "G14/C4"; Presets[290].Freq = 556.775M;
            Presets[291].Ch = "G14/C5"; Presets[291].Freq = 557.525M;
            Presets[292].Ch = "G14/C6"; Presets[292].Freq = 558.975M;
            Presets[293].Ch = "G14/C7"; Presets[293].Freq = 559.95M;
            Presets[294].Ch = "G14/C8"; Presets[294].Freq = 562.825M;
            Presets[295].Ch = "G14/C9"; Presets[295].Freq = 563.925M;
            Presets[296].Ch = "G14/C10"; Presets[296].Freq = 564.375M;
            Presets[297].Ch = "G14/C11"; Presets[297].Freq = 565.4M;
            Presets[298].Ch = "G14/C12"; Presets[298].Freq = 567.325M;
            Presets[299].Ch = "G14/C13"; Presets[299].Freq = 568.375M;
            Presets[300].Ch = "G14/C14"; Presets[300].Freq = 570.075M;
            Presets[301].Ch = "G14/C15"; Presets[301].Freq = 578.85M;
            Presets[302].Ch = "G14/C16"; Presets[302].Freq = 581.375M;
            Presets[303].Ch = "G14/C17"; Presets[303].Freq = 581.975M;
            Presets[304].Ch = "G14/C18"; Presets[304].Freq = 582.925M;
            Presets[305].Ch = "G14/C19"; Presets[305].Freq = 583.675M;
            Presets[306].Ch = "G14/C20"; Presets[306].Freq = 584.125M;
            Presets[307].Ch = "G14/C21"; Presets[307].Freq = 585.775M;
            Presets[308].Ch = "G14/C22"; Presets[308].Freq = 586.55M;
            Presets[309].Ch = "G14/C23"; Presets[309].Freq = 588.3M;
            Presets[310].Ch = "G14/C24"; Presets[310].Freq = 588.725M;
            Presets[311].Ch = "G14/C25"; Presets[311].Freq = 590.6M;
            Presets[312].Ch = "G14/C26"; Presets[312].Freq = 591.975M;
            Presets[313].Ch = "G14/C27"; Presets[313].Freq = 595.95M;
            Presets[314].Ch = "G14/C28"; Presets[314].Freq = 596.675M;
            // G15/C16 and G15/C46 are carried on the G8/C8 and G10/C15 rows, so they are skipped
            // in this block.
            Presets[315].Ch = "G14/C29"; Presets[315].Freq = 597.95M;
            Presets[316].Ch = "G14/C30"; Presets[316].Freq = 598.625M;
            Presets[317].Ch = "G14/C31"; Presets[317].Freq = 599.575M;
            Presets[318].Ch = "G14/C32"; Presets[318].Freq = 601.7M;
            Presets[319].Ch = "G14/C33"; Presets[319].Freq = 604.25M;
            Presets[320].Ch = "G14/C34"; Presets[320].Freq = 609.15M;
            Presets[321].Ch = "G14/C35"; Presets[321].Freq = 609.6M;
            Presets[322].Ch = "G14/C36"; Presets[322].Freq = 612.35M;
            Presets[323].Ch = "G14/C37"; Presets[323].Freq = 613.15M;
            // C38 is absent between C37 and C39 because 614.225 + 0.225 = 614.45, the value of
            // G1/C11.
            Presets[324].Ch = "G14/C39"; Presets[324].Freq = 615.3M;
            Presets[325].Ch = "G14/C40"; Presets[325].Freq = 616.925M;
            Presets[326].Ch = "G14/C41"; Presets[326].Freq = 617.925M;
            Presets[327].Ch = "G14/C42"; Presets[327].Freq = 621.775M;
            Presets[328].Ch = "G14/C43"; Presets[328].Freq = 622.375M;
            Presets[329].Ch = "G14/C44"; Presets[329].Freq = 623.3M;
            Presets[330].Ch = "G14/C45"; Presets[330].Freq = 623.95M;
            Presets[331].Ch = "G14/C46"; Presets[331].Freq = 624.2M;
            Presets[332].Ch = "G14/C47"; Presets[332].Freq = 625.325M;
            Presets[333].Ch = "G14/C48"; Presets[333].Freq = 625.875M;
            // G15 is G11 shifted by 4 × 0.075 = 0.3 MHz. G15/C1 is 554.05 + 0.3 = 554.35, and
            // G15/C48 ends at 625.65 + 0.3 = 625.95, the highest frequency in the table.
            Presets[334].Ch = "G15/C1"; Presets[334].Freq = 554.35M;
            Presets[335].Ch = "G15/C2"; Presets[335].Freq = 554.875M;
            Presets[336].Ch = "G15/C3"; Presets[336].Freq = 556.45M;
            Presets[337].Ch = "G15/C4"; Presets[337].Freq = 556.85M;
            Presets[338].Ch = "G15/C5"; Presets[338].Freq = 557.6M;
            Presets[339].Ch = "G15/C6"; Presets[339].Freq = 559.05M;
            Presets[340].Ch = "G15/C7"; Presets[340].Freq = 560.025M;
            Presets[341].Ch = "G15/C8"; Presets[341].Freq = 562.9M;
            Presets[342].Ch = "G15/C9"; Presets[342].Freq = 564M;
            Presets[343].Ch = "G15/C10"; Presets[343].Freq = 564.45M;
            Presets[344].Ch = "G15/C11"; Presets[344].Freq = 565.475M;
            Presets[345].Ch = "G15/C12"; Presets[345].Freq = 567.4M;
            Presets[346].Ch = "G15/C13"; Presets[346].Freq = 568.45M;
            Presets[347].Ch = "G15/C14"; Presets[347].Freq = 570.15M;
            Presets[348].Ch = "G15/C15"; Presets[348].Freq = 578.925M;
            // G15/C17 follows C15 directly because C16 (581.15 + 0.3 = 581.45) is carried on the
            // G8/C8 row.
            Presets[349].Ch = "G15/C17"; Presets[349].Freq = 582.05M;
            Presets[350].Ch = "G15/C18"; Presets[350].Freq = 583M;
            Presets[351].Ch = "G15/C19"; Presets[351].Freq = 583.75M;
            Presets[352].Ch = "G15/C20"; Presets[352].Freq = 584.2M;
            Presets[353].Ch = "G15/C21"; Presets[353].Freq = 585.85M;
            Presets[354].Ch = "G15/C22"; Presets[354].Freq = 586.625M;
            Presets[355].Ch = "G15/C23"; Presets[355].Freq = 588.375M;
            Presets[356].Ch = "G15/C24"; Presets[356].Freq = 588.8M;
            Presets[357].Ch = "G15/C25"; Presets[357].Freq = 590.675M;
            Presets[358].Ch = "G15/C26"; Presets[358].Freq = 592.05M;
            Presets[359].Ch = "G15/C27"; Presets[359].Freq = 596.025M;
            Presets[360].Ch = "G15/C28"; Presets[360].Freq = 596.75M;
            Presets[361].Ch = "G15/C29"; Presets[361].Freq = 598.025M;
            Presets[362].Ch = "G15/C30"; Presets[362].Freq = 598.7M;
            Presets[363].Ch = "G15/C31"; Presets[363].Freq = 599.65M;
            Presets[364].Ch = "G15/C32"; Presets[364].Freq = 601.775M;
            Presets[365].Ch = "G15/C33"; Presets[365].Freq = 604.325M;
            Presets[366].Ch = "G15/C34"; Presets[366].Freq = 609.225M;
            Presets[367].Ch = "G15/C35"; Presets[367].Freq = 609.675M;
            Presets[368].Ch = "G15/C36"; Presets[368].Freq = 612.425M;
            Presets[369].Ch = "G15/C37"; Presets[369].Freq = 613.225M;
            Presets[370].Ch = "G15/C38"; Presets[370].Freq = 614.525M;
            Presets[371].Ch = "G15/C39"; Presets[371].Freq = 615.375M;
            Presets[372].Ch = "G15/C40"; Presets[372].Freq = 617M;
            Presets[373].Ch = "G15/C41"; Presets[373].Freq = 618M;
            Presets[374].Ch = "G15/C42"; Presets[374].Freq = 621.85M;
            Presets[375].Ch = "G15/C43"; Presets[375].Freq = 622.45M;
            Presets[376].Ch = "G15/C44"; Presets[376].Freq = 623.375M;
            Presets[377].Ch = "G15/C45"; Presets[377].Freq = 624.025M;
            Presets[378].Ch = "G15/C47"; Presets[378].Freq = 625.4M;
            // Index 379 is the last row and matches the 379 in the array size. The 379 rows carry
            // 400 labels: 15 rows hold two and 3 hold three, which adds 21 to the row count. That
            // total equals ten 16-channel groups plus five 48-channel groups.
            Presets[379].Ch = "G15/C48"; Presets[379].Freq = 625.95M;
            // Every row must be filled before this call, since the whole array is handed over in
            // one step. Rows added after this line would not reach the model.
            SystemModel.LoadPresets(Presets);
            // The model is passed by ref, so add can see and rebind the caller's variable itself,
            // not just the object it refers to.
            Program.PresetModels.add(ref SystemModel);
            // This clears only the local variable. The object stays reachable through whatever add
            // stored, so the registered preset is unaffected.
            SystemModel = null;
        }

        #endregion
    }
}
